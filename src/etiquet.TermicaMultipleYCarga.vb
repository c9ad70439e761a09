' Prints product labels from the grid db1, several to a row, and sets up the label form.
' TermMultiple is a PrintPage handler that walks grid rows using the shared fields linea,
' PorActual, ItemsActuales and ItemsImpresos, so these carry over from one page to the next. Each
' label is stacked from top to bottom: an optional company line, a barcode, three configurable
' text lines and a date, with prices worked out from the row's tax category. The load handler
' fills the selection lists and then loads the template list and saved settings, and the combo
' handlers make those lists selection-only.
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.IO
Imports System.Data.OleDb
Imports System.Text

Partial Public Class etiquet
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Draws as many labels as fit across one page, side by side. posXe advances one label width
    ''' per label, and posYe goes back to the top for each one. The loop stops when the row holds
    ''' maxItems labels or when maximoTotal labels have been printed in the whole job. The printing
    ''' system calls this again for as long as HasMorePages is True.
    ''' </summary>
    Private Sub TermMultiple(ByVal sender As System.Object, ByVal ev As PrintPageEventArgs)
        Dim posXe = 0 'posicion eje x;
        Dim posYe = 0 'posicion eje y
        Dim espacio As Integer ' ancho de 1 etiqueta
        ' Declared outside the loop, so the value set by a "Precio" line persists from one label
        ' to the next.
        Dim linetipo2 As Integer 'saber si la linea es precio para centrar en todo el ancho 
        Dim myF1 As Font
        Dim sf1 As New StringFormat
        Dim sfr As New StringFormat(StringFormatFlags.NoClip)
        Dim sfl As New StringFormat(StringFormatFlags.NoClip)
        Dim myRom As Drawing.Font
        Dim sDrectangle, sFrectangle, sLrectangle As Rectangle
        Dim strIVA As String
        Dim impuestox As Double
        Dim stri1X, stri2X, stri3X, stri4X, stri5X, strP, strUNO As String


        Dim strStyle As FontStyle
        Dim strF, strR As String
        Dim newPosX As Integer

        myRom = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        sf1.Alignment = StringAlignment.Far
        sfr.Alignment = StringAlignment.Center
        sfl.Alignment = StringAlignment.Near
        posXe = 15
        ' Default caption for the second price line. It is replaced by "Total " plus the currency
        ' when chkreconer is checked.
        strF = "TOTAL A PAGAR " & Mone.ToString

        ' Each label gets an equal share of the printable width. With Vwidth 300 and maxItems 3,
        ' espacio is 100 and newPosX below is 100 / 100 * 3 = 3, so each text box is 97 wide.
        ' Assigning these Doubles to Integer rounds them to whole numbers.
        espacio = Vwidth / maxItems
        newPosX = espacio / 100 * 3 ' nueva posicion en eje X para que quede centrado

        ' Both limits are checked on every pass, so a short final run stops partway across the
        ' row.
        While ItemsActuales < maxItems And ItemsImpresos < maximoTotal
            Dim py As Double
            Dim l1currency As String
            Dim ImprimirL1 As StringBuilder
            Dim strDescuento As String
            Dim stDscto As String = ""
            Dim IVA1p, PXcalc As Double


            ' Column 6 holds the tax category and picks the rate percentage. Any other value,
            ' "EXENTO" included, gives a rate of 0.
            Select Case db1.Item(6, linea).Value
                Case Is = "IVA1"
                    py = Iva1
                Case Is = "IVA2"
                    py = Iva2
                Case Is = "IVA3"
                    py = Iva3
                Case Else
                    py = 0.0
            End Select

            ' There are three price modes when tax is shown. Exempt rows print their grid price as
            ' is, yesIva treats grid prices as already including tax, and otherwise tax is added
            ' on top. Example for the last mode: price 100 at rate 16 gives net 100, tax 16 and
            ' total 116.
            If chkiva.CheckState = CheckState.Checked Then
                If db1.Item(6, linea).Value = "EXENTO" Then
                    strIVA = "PRODUCTO (E) "
                    ' Exempt items carry no tax, so the net and the total are both the grid price.
                    impuestox = CDbl(db1.Item(2, linea).Value)
                    IVA1p = 0.0
                    PXcalc = impuestox
                    l1currency = txtprex.Text & " " & strIVA

                ElseIf yesIva Then
                    ' Grid prices already include tax, so the net is taken out. The price is
                    ' divided by one plus the rate over 100: rate 16 gives 1.16, and
                    ' 116 / 1.16 = 100. The divisor is computed numerically, so it does not
                    ' depend on the decimal separator.
                    impuestox = Math.Round(CDbl(db1.Item(2, linea).Value) / (1 + py / 100), decTot)
                    IVA1p = Math.Round(impuestox * Format(py, "00.00") / 100, decTot)
                    ' In this mode the total is the grid price itself, and only the net and the
                    ' tax amount are derived from it.
                    PXcalc = Math.Round(CDbl(db1.Item(2, linea).Value), decTot)
                    strIVA = " " & IVApais.ToString & " " & py & "% " & Mone.ToString & IVA1p
                    l1currency = txtprex.Text & " " & Mone.ToString & Format(impuestox, "#,##0.00") & strIVA
                Else
                    impuestox = Math.Round(CDbl(db1.Item(2, linea).Value), decTot)
                    IVA1p = Math.Round(impuestox * Format(py, "00.00") / 100, decTot)
                    PXcalc = Math.Round(impuestox + IVA1p, decTot)
                    strIVA = " " & IVApais.ToString & " " & py & "% " & Mone.ToString & IVA1p
                    l1currency = txtprex.Text & " " & Mone.ToString & Format(impuestox, "#,##0.00") & strIVA
                End If

                ' Appends the same total in the other currency label. Amounts in "Bs." are divided
                ' by 100000 and amounts in "Bs.S." are multiplied by it, so a total of 500000 in
                ' "Bs." shows 5 after the slash.
                If chkreconer.CheckState = CheckState.Checked Then
                    strF = "Total " & Mone.ToString
                    If Mone.ToString = "Bs." Then
                        stDscto = " / Bs.S. " & My_Formati(PXcalc / 100000, decTot, 1)
                    End If
                    If Mone.ToString = "Bs.S." Then
                        stDscto = " / Bs." & My_Formati(PXcalc * 100000, decTot, 1)
                    End If
                End If

                ' strP is filled only in this branch. The extra price line under a "Precio" line
                ' is therefore printed only when tax is included.
                strP = strF & " " & Format(PXcalc, "#,##0.00") & stDscto

            Else
                ' Without tax, the grid price is rounded to decTot decimals and the converted
                ' amount is appended to the same line instead of getting a line of its own.
                impuestox = Math.Round(CDbl(db1.Item(2, linea).Value), decTot)
                If chkreconer.CheckState = CheckState.Checked Then
                    strF = "Total " & Mone.ToString
                    If Mone.ToString = "Bs." Then
                        stDscto = " / Bs.S. " & My_Formati(impuestox / 100000, decTot, 1)
                    End If
                    If Mone.ToString = "Bs.S." Then
                        stDscto = " / Bs." & My_Formati(impuestox * 100000, decTot, 1)
                    End If
                End If

                l1currency = txtprex.Text & " " & Mone.ToString & " " & Format(impuestox, "#,##0.00") & stDscto
                strIVA = ""
                strP = ""
            End If


            'EAR LINEA1
            If chkdatos.CheckState = CheckState.Checked Then
                ' Company name and ID go in a 4-point line centred across the label. posYe then
                ' moves down by the font's line height so later lines stack below it.
                myF1 = New Font("Arial", 4, FontStyle.Regular)
                sDrectangle = New Rectangle(posXe, posYe, espacio - newPosX, myF1.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(NombreEmpresa.ToString & " " & RifEmpresa.ToString, myF1, Brushes.Black, sDrectangle, sfr)
                posYe = myF1.GetHeight(ev.Graphics) + posYe
                myF1.Dispose()
            End If
            'FIN  LINEA1
            Dim espaciocodeW As Integer


            ' The barcode is eight tenths of the label width and starts half a tenth in from the
            ' label's left edge. With espacio 100 the code is 80 wide, starts 5 units in, and is
            ' half of Vheigh tall.
            espaciocodeW = espacio / 10

            sizecodeW = espaciocodeW * 8
            sizecodeH = Vheigh / 2


            Dim compx As Integer


            compx = espaciocodeW / 2

            ' After drawing, posYe moves down by the barcode height minus a small overlap: 2 for
            ' Code39 and 10 for the others. The next text line therefore starts slightly inside
            ' the image area.
            If chkbarra.CheckState = CheckState.Checked Then
                If ComboBox1.Text = "Code39" Then
                    Dim imgs As Code39
                    imgs = New Code39
                    ' Column 0 is the product code, encoded in every barcode type. Using disposes
                    ' each generated image right after it is drawn.
                    Using imgCode As Image = imgs.Generate(db1.Item(0, linea).Value)
                        ev.Graphics.DrawImage(imgCode, posXe + compx, posYe, sizecodeW, sizecodeH)
                    End Using

                    posYe = posYe + (sizecodeH - 2)
                ElseIf ComboBox1.Text = "Ean13" Then

                    ' EAN13 is used only for numeric values of at least 13 characters. Anything
                    ' else falls back to Code128, so the label still gets a barcode.
                    If Not IsNumeric(db1.Item(0, linea).Value) Or CStr(db1.Item(0, linea).Value).Length < 13 Then
                        Dim imgs128 As Code128_CharacterSetB
                        imgs128 = New Code128_CharacterSetB
                        Using imgCode As Image = imgs128.Generate(db1.Item(0, linea).Value, True)
                            ev.Graphics.DrawImage(imgCode, posXe + compx, posYe, sizecodeW, sizecodeH)
                        End Using

                        posYe = posYe + (sizecodeH - 10)
                    Else

                        Dim imgs1 As EAN13
                        imgs1 = New EAN13
                        Using imgCode As Image = imgs1.Generate(db1.Item(0, linea).Value)
                            ev.Graphics.DrawImage(imgCode, posXe + compx, posYe, sizecodeW, sizecodeH)
                        End Using

                        posYe = posYe + (sizecodeH - 10)
                    End If
                Else
                    ' Any selection other than Code39 or Ean13 is treated as Code128, and the
                    ' combo is set to show that.
                    ComboBox1.Text = "Code128"
                    Dim imgs128 As Code128_CharacterSetB
                    imgs128 = New Code128_CharacterSetB
                    Using imgCode As Image = imgs128.Generate(db1.Item(0, linea).Value, True)
                        ev.Graphics.DrawImage(imgCode, posXe + compx, posYe, sizecodeW, sizecodeH)
                    End Using

                    posYe = posYe + (sizecodeH - 10)
                End If
            End If


            ' One builder is reused for every text line, and setting Length to 0 clears it before
            ' each append. If a line's selection matches none of the four choices, the builder and
            ' strStyle keep whatever the previous line left in them.
            ImprimirL1 = New StringBuilder
            'linea 2
            If chkl1.CheckState = CheckState.Checked Then

                Dim stri1 As String = ""
                Dim stri1p As String = ""

                If txtli1.Text = "Codigo" Then
                    ImprimirL1.Length = 0
                    ImprimirL1.Append(db1.Item(0, linea).Value)
                    strStyle = FontStyle.Bold
                ElseIf txtli1.Text = "Descripción" Then
                    ImprimirL1.Length = 0
                    ' Descriptions and references are cut to their first 30 characters.
                    ImprimirL1.Append(Microsoft.VisualBasic.Left(db1.Item(1, linea).Value, 30))
                    strStyle = FontStyle.Regular
                ElseIf txtli1.Text = "Referencia" Then
                    ImprimirL1.Length = 0
                    ImprimirL1.Append("Ref: " & Microsoft.VisualBasic.Left(db1.Item(4, linea).Value, 30))
                    strStyle = FontStyle.Regular
                ElseIf txtli1.Text = "Precio" Then
                    ImprimirL1.Length = 0
                    ' A "Precio" line prints the net price text built above. It also keeps strP so
                    ' that a second centred line with the total can follow in the same font, and
                    ' linetipo2 records which of the three lines did this.
                    ImprimirL1.Append(l1currency)
                    strStyle = FontStyle.Bold
                    stri1 = strIVA
                    stri1p = strP
                    linetipo2 = 1
                End If


                ' Font size comes from this line's numeric control. Each font is disposed after
                ' its line is drawn.
                myF1 = New Font("Arial", nu1.Value, strStyle)

                sDrectangle = New Rectangle(posXe, posYe, espacio - newPosX, myF1.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(ImprimirL1.ToString, myF1, Brushes.Black, sDrectangle, sfr)
                posYe = myF1.GetHeight(ev.Graphics) + posYe
                If linetipo2 = 1 Then
                    ' stri1p starts empty for every label, so a linetipo2 left over from an
                    ' earlier label adds nothing here.
                    If stri1p.Length > 0 Then
                        sFrectangle = New Rectangle(posXe, posYe, espacio - newPosX, myF1.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(stri1p, myF1, Brushes.Black, sFrectangle, sfr)
                        posYe = myF1.GetHeight(ev.Graphics) + posYe
                    End If
                End If
                myF1.Dispose()

            End If
            'fin l1

            'linea 3
            If chkl2.CheckState = CheckState.Checked Then

                Dim stri2 As String = ""
                Dim stri2p As String = ""


                ' Same choices and layout as the first text line, sized by nu2.
                If txtli2.Text = "Codigo" Then
                    ImprimirL1.Length = 0
                    ImprimirL1.Append(db1.Item(0, linea).Value)
                    strStyle = FontStyle.Bold
                ElseIf txtli2.Text = "Descripción" Then
                    ImprimirL1.Length = 0
                    ImprimirL1.Append(Microsoft.VisualBasic.Left(db1.Item(1, linea).Value, 30))
                    strStyle = FontStyle.Regular
                ElseIf txtli2.Text = "Referencia" Then
                    ImprimirL1.Length = 0
                    ImprimirL1.Append("Ref: " & Microsoft.VisualBasic.Left(db1.Item(4, linea).Value, 30))
                    strStyle = FontStyle.Regular
                ElseIf txtli2.Text = "Precio" Then
                    ImprimirL1.Length = 0
                    ImprimirL1.Append(l1currency)
                    strStyle = FontStyle.Bold
                    stri2 = strIVA
                    stri2p = strP
                    linetipo2 = 2
                End If

                myF1 = New Font("Arial", nu2.Value, strStyle)

                sDrectangle = New Rectangle(posXe, posYe, espacio - newPosX, myF1.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(ImprimirL1.ToString, myF1, Brushes.Black, sDrectangle, sfr)
                posYe = myF1.GetHeight(ev.Graphics) + posYe
                If linetipo2 = 2 Then
                    If stri2p.Length > 0 Then
                        sFrectangle = New Rectangle(posXe, posYe, espacio - newPosX, myF1.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(stri2p, myF1, Brushes.Black, sFrectangle, sfr)
                        posYe = myF1.GetHeight(ev.Graphics) + posYe

                    End If
                End If
                myF1.Dispose()

            End If
            'fin l2

            'linea 4 
            If chkl3.CheckState = CheckState.Checked Then

                Dim stri3 As String = ""
                Dim stri3p As String = ""

                ' Same choices and layout again for the third text line, sized by nu3.
                If txtli3.Text = "Codigo" Then
                    ImprimirL1.Length = 0
                    ImprimirL1.Append(db1.Item(0, linea).Value)
                    strStyle = FontStyle.Bold
                ElseIf txtli3.Text = "Descripción" Then
                    ImprimirL1.Length = 0
                    ImprimirL1.Append(Microsoft.VisualBasic.Left(db1.Item(1, linea).Value, 30))
                    strStyle = FontStyle.Regular
                ElseIf txtli3.Text = "Referencia" Then
                    ImprimirL1.Length = 0
                    ImprimirL1.Append("Ref: " & Microsoft.VisualBasic.Left(db1.Item(4, linea).Value, 30))
                    strStyle = FontStyle.Regular
                ElseIf txtli3.Text = "Precio" Then
                    ImprimirL1.Length = 0
                    ImprimirL1.Append(l1currency)
                    strStyle = FontStyle.Bold
                    stri3 = strIVA
                    stri3p = strP
                    linetipo2 = 3
                End If


                myF1 = New Font("Arial", nu3.Value, strStyle)

                sDrectangle = New Rectangle(posXe, posYe, espacio - newPosX, myF1.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(ImprimirL1.ToString, myF1, Brushes.Black, sDrectangle, sfr)
                posYe = myF1.GetHeight(ev.Graphics) + posYe
                If linetipo2 = 3 Then
                    If stri3p.Length > 0 Then
                        sLrectangle = New Rectangle(posXe, posYe, espacio - newPosX, myF1.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(stri3p, myF1, Brushes.Black, sLrectangle, sfr)
                        posYe = myF1.GetHeight(ev.Graphics) + posYe
                    End If
                End If
                myF1.Dispose()

            End If
            ' fin l3

            If chkfecha.CheckState = CheckState.Checked Then

                Dim Fechac As String

                ' The date line always uses a fixed 5-point font, whatever the line size controls
                ' say.
                myF1 = New Font("Arial", 5, FontStyle.Regular)
                ' Column 5 holds the product date. When it is empty, the date shown on the main
                ' form is used instead.
                If db1.Item(5, linea).Value <> "" Then
                    Fechac = Microsoft.VisualBasic.Left(db1.Item(5, linea).Value, 12)
                Else
                    Fechac = main.lblfecaja.Text
                End If

                ImprimirL1.Length = 0
                ' For this country code only characters 4-5 and 9-10 are kept, so a "dd/MM/yyyy"
                ' value becomes "MM/yy". Other codes print the first 12 characters.
                If MyCodeCountry = 862 Then
                    ImprimirL1.Append("Fecha: " & Mid(Fechac, 4, 2) & "/" & Mid(Fechac, 9, 2))
                Else
                    ImprimirL1.Append("Fecha: " & Microsoft.VisualBasic.Left(Fechac, 12))
                End If

                sFrectangle = New Rectangle(posXe, posYe, espacio - newPosX, myF1.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(ImprimirL1.ToString, myF1, Brushes.Black, sFrectangle, sfr)
                posYe = myF1.GetHeight(ev.Graphics) + posYe
                myF1.Dispose()
            End If


            ' PorActual counts the copies printed of the current row against the quantity in
            ' column 3. With quantity 3 it goes 0, 1, 2, and then linea moves to the next row. A
            ' quantity of 0 or 1 gives a single label, and Val reads non-numeric text as 0.
            If PorActual >= Val(db1.Item(3, linea).Value) - 1 Then 'si es la ultima etiqueta del producto pasa al sgte producto
                linea = linea + 1
                PorActual = 0
            Else
                PorActual = PorActual + 1
            End If

            'contadores
            If ItemsActuales < maxItems Then 'posicion si sobra esta condicion en 0 se salta a siguiente pagina
                ' The next label starts one label width plus a 15-unit gap to the right, back at
                ' the top.
                posXe = posXe + (espacio + 15)
                posYe = 0
            End If
            ItemsImpresos = ItemsImpresos + 1
            ItemsActuales = ItemsActuales + 1
        End While


        ' When the job total is reached, both counters are cleared so the next print run starts
        ' from zero, and no further page is requested. Otherwise only the per-page count is
        ' cleared and another page is requested. linea and PorActual are left as they are in both
        ' cases.
        If ItemsImpresos >= maximoTotal Then
            ItemsImpresos = 0
            ItemsActuales = 0
            posYe = 4
            posXe = 15
            ev.HasMorePages = False
        Else
            ItemsActuales = 0
            posYe = 4
            posXe = 15
            ev.HasMorePages = True
        End If
        myRom.Dispose()
    End Sub

    Private Sub etiquet_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Local_Cierra()
    End Sub

    ''' <summary>
    ''' All selection lists are filled first. The template folder, the configuration named in
    ''' lblplantilla and Reserva.prc are loaded at the end.
    ''' </summary>
    Private Sub etiquet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lbldress.Text = ""
        Local_inicia()
        Label34.Text = IVApais.ToString
        chkiva.Text = "Incluir Impuesto (" & IVApais.ToString & ")"
        cmbiva.Items.Clear()
        ' Non-contributors can only choose "EXENTO". Contributors get IVA1, plus IVA2 and IVA3
        ' only when those rates are above 0. These names match the categories TermMultiple reads
        ' from column 6.
        If IsContribuyente = False Then
            cmbiva.Items.Add("EXENTO")
        Else
            cmbiva.Items.Add("IVA1")
            If Iva2 > 0.0 Then
                cmbiva.Items.Add("IVA2")
            End If
            If Iva3 > 0.0 Then
                cmbiva.Items.Add("IVA3")
            End If
            cmbiva.Items.Add("EXENTO")
        End If


        ' For this country code, the caption "P.M.V.P" is prepared and the currency-conversion
        ' option chkreconer is shown. For other codes the caption is left empty.
        If MyCodeCountry = 862 Then
            evenezuela.Length = 0
            evenezuela.Append("P.M.V.P")
            chkreconer.Visible = True
        Else
            evenezuela.Length = 0
        End If

        Label2.Text = "Precio " & Mone.ToString

        cmbcombo.Items.Add("Carta I 30 Etiq. Hoja (5 x 2.5 cm)")
        cmbcombo.Items.Add("Carta II 50 Etiq. Hoja (3.7 x 2.5 cm)")
        cmbcombo.Items.Add("Carta III 18 Etiq. Hoja (6,7 x 4.2 cm)")
        cmbcombo.Items.Add("Termica 1 Rollo (5,5 cm x 3 cm)")
        cmbcombo.Items.Add("Termica 1 Rollo (5,5 cm x 1,5 cm)")
        cmbcombo.Items.Add("Termica 1 Rollo (3,18 cm x 2,54 cm)")
        cmbcombo.Items.Add("Termica 1 Rollo (2,5 cm x 1,5 cm)")
        cmbcombo.Items.Add("Termica Personalizada")

        ComboBox1.Items.Add("Code128")
        ComboBox1.Items.Add("Code39")
        ComboBox1.Items.Add("Ean13")

        cmbpre.Items.Add("Personalizada")
        cmbpre.Items.Add("Estilo 1")
        cmbpre.Items.Add("Estilo 2")

        txtli1.Items.Add("Codigo")
        txtli1.Items.Add("Descripción")
        txtli1.Items.Add("Referencia")
        txtli1.Items.Add("Precio")

        txtli2.Items.Add("Codigo")
        txtli2.Items.Add("Descripción")
        txtli2.Items.Add("Referencia")
        txtli2.Items.Add("Precio")

        txtli3.Items.Add("Codigo")
        txtli3.Items.Add("Descripción")
        txtli3.Items.Add("Referencia")
        txtli3.Items.Add("Precio")

        ' Template names come from the services folder under RGlobaL and Empfolder. The working
        ' file Reserva.prc is opened from RLocaL.
        mostrarFiles(RGlobaL & Empfolder & "Servicios\cde\")
        AplicaRConf(lblplantilla.Text)
        EtiquetasOpen(RLocaL & "Reserva.prc")
        lblreserva.Text = "Reserva.prc"


        Location = New Point(4, 7)
    End Sub

    ''' <summary>
    ''' Lists the names of the .prc files directly inside the given folder, creating the folder
    ''' first if it does not exist. Any exception ends the method quietly, and the list keeps
    ''' whatever was added before the failure.
    ''' </summary>
    Public Sub mostrarFiles(ByVal dataChet As String)
        Dim tareas As FileInfo
        Dim filepath As String
        list1.Items.Clear()
        Try

            If Not My.Computer.FileSystem.DirectoryExists(dataChet) Then
                My.Computer.FileSystem.CreateDirectory(dataChet)
            End If


            For Each filepath In My.Computer.FileSystem.GetFiles(dataChet, FileIO.SearchOption.SearchTopLevelOnly, "*.prc")
                tareas = New FileInfo(filepath)
                list1.Items.Add(tareas.Name)

            Next
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Clears the system clipboard when the combo gets focus. Its KeyPress handler replaces every
    ''' typed key except Enter with a null character, so the combo can only be changed by selecting
    ''' an item. The same pair is repeated for each combo box below.
    ''' </summary>
    Private Sub txtli1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtli1.GotFocus
        My.Computer.Clipboard.Clear()
    End Sub

    Private Sub txtli1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtli1.KeyPress
        Select Case e.KeyChar
            Case Microsoft.VisualBasic.ChrW(Keys.Enter)
                Exit Sub
            Case Else
                e.KeyChar = Chr(0)
        End Select
    End Sub

    Private Sub txtli2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtli2.GotFocus
        My.Computer.Clipboard.Clear()
    End Sub

    Private Sub txtli2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtli2.KeyPress
        Select Case e.KeyChar
            Case Microsoft.VisualBasic.ChrW(Keys.Enter)
                Exit Sub
            Case Else
                e.KeyChar = Chr(0)
        End Select
    End Sub

    Private Sub txtli3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtli3.GotFocus
        My.Computer.Clipboard.Clear()
    End Sub

    Private Sub txtli3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtli3.KeyPress
        Select Case e.KeyChar
            Case Microsoft.VisualBasic.ChrW(Keys.Enter)
                Exit Sub
            Case Else
                e.KeyChar = Chr(0)
        End Select
    End Sub

    Private Sub cmbpre_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbpre.GotFocus
        My.Computer.Clipboard.Clear()
    End Sub

    Private Sub cmbpre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbpre.KeyPress
        Select Case e.KeyChar
            Case Microsoft.VisualBasic.ChrW(Keys.Enter)
                Exit Sub
            Case Else
                e.KeyChar = Chr(0)
        End Select
    End Sub

    Private Sub comboBOX1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.GotFocus
        My.Computer.Clipboard.Clear()
    End Sub

    Private Sub combobox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox1.KeyPress
        Select Case e.KeyChar
            Case Microsoft.VisualBasic.ChrW(Keys.Enter)
                Exit Sub
            Case Else
                e.KeyChar = Chr(0)
        End Select
    End Sub

    Private Sub cmbcombo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbcombo.GotFocus
        My.Computer.Clipboard.Clear()
    End Sub

    Private Sub cmbcombo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbcombo.KeyPress
        Select Case e.KeyChar
            Case Microsoft.VisualBasic.ChrW(Keys.Enter)
                Exit Sub
            Case Else
                e.KeyChar = Chr(0)
        End Select
    End Sub

    ''' <summary>
    ''' An empty selection is ignored. The chosen layout name is passed to AplicaRConf, and only
    ''' "Termica Personalizada" unlocks the width and height boxes. adjustetiquet runs after the
    ''' configuration and the enabled state have been set.
    ''' </summary>
    Private Sub cmbcombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbcombo.SelectedIndexChanged
        If cmbcombo.Text = "" Then
            Exit Sub
        End If
        AplicaRConf(cmbcombo.Text)
        ' Shows the barcode type currently selected in ComboBox1.
        Label13.Text = ComboBox1.Text

        If cmbcombo.Text = "Termica Personalizada" Then
            txtw.Enabled = True
            txth.Enabled = True
        Else
            txtw.Enabled = False
            txth.Enabled = False
        End If
        adjustetiquet()
    End Sub

End Class
