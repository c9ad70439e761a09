' Draws product labels for a thermal printer, one page per call of the PrintPage handler Term1,
' from the rows of the db1 grid. Each label stacks an optional company line, an optional barcode,
' up to three user-chosen text lines and an optional date, and a running vertical offset moves
' down after each element. Row position, copy count, label size, tax rates and the page and job
' counters are all class or module state, so each PrintPage call carries on from where the
' previous page stopped. When the job finishes the handler resets ItemsImpresos and ItemsActuales,
' but not linea or PorActual.
Imports System.Math
Imports System.Text

Partial Public Class etiquet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws labels onto one page until the page quota maxItems or the job total maximoTotal is
    ''' reached. It then sets HasMorePages so that the printing framework either calls it again for
    ''' the next page or ends the job. Grid columns read are 0 code, 1 description, 2 price, 3
    ''' copies, 4 reference, 5 date and 6 tax type.
    ''' </summary>
    Private Sub Term1(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim mifa As Drawing.FontStyle
        Dim miprecio As Int16
        ' event1a is the left edge shared by every element drawn. event2 is the running top
        ' offset, which starts at 0 on each page and grows with each element and each label.
        Dim event1a As Int32 = 0
        Dim event2 As Int32 = 0
        Dim Fnt2 As Drawing.Font
        Dim formatoC As StringFormat
        Dim formatoL As StringFormat
        Dim cadenatotal As String
        Dim formato As New StringFormat
        formatoC = New StringFormat(StringFormatFlags.NoClip)
        formatoL = New StringFormat(StringFormatFlags.NoClip)
        Fnt2 = New Font("Arial", 8, FontStyle.Regular)
        formato.Alignment = StringAlignment.Far
        formatoC.Alignment = StringAlignment.Center
        formatoL.Alignment = StringAlignment.Near
        ' Conversion to Int32 rounds the result, so with a Vwidth of 220 the value 103.935 - 100 =
        ' 3.935 becomes 4.
        event1a = (103.935 - (Vwidth / 2.2))
        cadenatotal = "TOTAL A PAGAR " & Mone.ToString
        ' Each pass prints one label for the current row linea. The same row repeats until its
        ' copy count from column 3 is used up.
        Do While (ItemsActuales < maxItems And ItemsImpresos < maximoTotal)
            Dim tot As Double
            Dim sb As StringBuilder
            Dim cadenaprecio As String
            Dim cadenadatos As String
            Dim cadenaprecioi As String
            Dim vNume As Double
            Dim vsubt As Double
            Dim vTotal As Double
            Dim vrecone As String
            ' Selects the tax rate for the row from its tax-type text. EXENTO and any unrecognised
            ' type get a rate of 0.
            If db1.Item(6, linea).Value = "IVA1" Then
                tot = Iva1
            ElseIf db1.Item(6, linea).Value = "IVA2" Then
                tot = modMaster.Iva2
            ElseIf db1.Item(6, linea).Value = "IVA3" Then
                tot = modMaster.Iva3
            Else
                tot = 0
            End If
            vrecone = ""
            ' With the tax box checked, the label shows a price line with a tax breakdown and a
            ' separate total line. Otherwise it shows a single plain price line.
            If chkiva.CheckState = CheckState.Checked Then
                If db1.Item(6, linea).Value = "EXENTO" Then
                    ' For an exempt product the price line shows the prefix and the exempt marker
                    ' but no amount. The total line built later still shows the price, because
                    ' vTotal equals the price.
                    cadenadatos = "PRODUCTO (E) "
                    vNume = db1.Item(2, linea).Value
                    vsubt = 0
                    vTotal = vNume
                    cadenaprecio = txtprex.Text + " " + cadenadatos
                Else
                    If yesIva Then
                        ' This branch treats the stored price as tax-included and strips the tax
                        ' out. With a rate of 16, "1.1600" is built and Val reads it as 1.16, so a
                        ' price of 116 gives 100. Val always reads "." as the decimal point, so the
                        ' rate's own comma or dot is dropped, and the rate needs at most two
                        ' integer digits.
                        vNume = Round(CDbl(db1.Item(2, linea).Value) / Val("1." & Replace(Replace(Format((tot), "00.00"), ",", ""), ".", "")), decTot)
                        vsubt = Round(vNume * Format((tot), "00.00") / 100, decTot)
                        vTotal = Round(CDbl(db1.Item(2, linea).Value), decTot)
                    Else
                        ' The stored price is treated as net here, so tax is added on top. With a
                        ' price of 100 and a rate of 16, vsubt = 100 * 16 / 100 = 16 and vTotal =
                        ' 116.
                        vNume = Round(CDbl(db1.Item(2, linea).Value), decTot)
                        vsubt = Round(vNume * Format((tot), "00.00") / 100, decTot)
                        vTotal = Round(vNume + vsubt, decTot)
                    End If
                    ' Tax label, rate and tax amount, for example " <IVApais> 16% <currency>16".
                    ' This same text is appended to the price line.
                    cadenadatos = " " & IVApais.ToString & " " & tot & "% " & Mone.ToString & vsubt
                    cadenaprecio = txtprex.Text & " " & Mone.ToString & Format(vNume, "#,##0.00") & cadenadatos
                End If
                ' With reconversion checked, the total gains a second amount in the other currency
                ' unit. Bs. amounts are divided by 100000 and Bs.S. amounts are multiplied by it,
                ' so 500000 Bs. is shown next to 5 Bs.S.
                If chkreconer.CheckState = CheckState.Checked Then
                    cadenatotal = "Total " & Mone.ToString
                    If Mone.ToString = "Bs." Then
                        vrecone = " / Bs.S. " & My_Formati(vTotal / (100000), decTot, 1)
                    End If
                    If Mone.ToString = "Bs.S." Then
                        vrecone = " / Bs." & My_Formati(vTotal * (100000), decTot, 1)
                    End If
                End If
                ' This total line is printed under the price line only when Precio is one of the
                ' chosen text lines.
                cadenaprecioi = cadenatotal & " " & Format(vTotal, "#,##0.00") & vrecone
            Else
                ' Without the tax breakdown the raw price is used unchanged. cadenaprecioi is
                ' cleared, so a Precio line prints no second total line.
                vNume = Round(CDbl(db1.Item(2, linea).Value), decTot)
                If chkreconer.CheckState = CheckState.Checked Then
                    cadenatotal = "Total " & Mone.ToString
                    If Mone.ToString = "Bs." Then
                        vrecone = " / Bs.S. " & My_Formati(vNume / (100000), decTot, 1)
                    End If
                    If Mone.ToString = "Bs.S." Then
                        vrecone = " / Bs." & My_Formati(vNume * (100000), decTot, 1)
                    End If
                End If
                cadenaprecio = txtprex.Text & " " & Mone.ToString & " " & Format(vNume, "#,##0.00") & vrecone
                cadenadatos = ""
                cadenaprecioi = ""
            End If
            If chkdatos.CheckState = CheckState.Checked Then
                ' The previous font is disposed before each new one is created, so only one Font
                ' object is alive at a time. The last one is disposed after the loop.
                Fnt2.Dispose()
                Fnt2 = New Font("Arial", 4, FontStyle.Regular)
                Dim rec As New Rectangle(event1a, event2, Vwidth - 10, Fnt2.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(NombreEmpresa.ToString & " " & RifEmpresa.ToString, Fnt2, Brushes.Black, rec, formatoC)
                event2 = event2 + Fnt2.GetHeight(ev.Graphics)
            End If
            ' Barcode geometry comes from the label size. The bar image is eight tenths of Vwidth
            ' wide and sits half a tenth in from the left edge. For a Vwidth of 200 that gives
            ' sizecode 20, a width of 160 and an offset of 10. The height is half of Vheigh.
            Dim sizecode As Int32
            sizecode = Vwidth / 10
            sizecodeW = sizecode * 8
            sizecodeH = Vheigh / 2
            Dim posx As Int32
            posx = sizecode / 2
            If chkbarra.CheckState = CheckState.Checked Then
                If ComboBox1.Text = "Code39" Then
                    Dim b39 As New Code39
                    Using img As Image = b39.Generate(db1.Item(0, linea).Value)
                        ev.Graphics.DrawImage(img, (event1a + posx), event2, sizecodeW, sizecodeH)
                    End Using
                    ' Code39 moves down by its height less 2. The other symbologies move down by
                    ' their height less 10, so the following text starts slightly inside the
                    ' barcode image area.
                    event2 = event2 + (sizecodeH - 2)
                ElseIf ComboBox1.Text = "Ean13" Then
                    ' EAN13 is used only for a code that is numeric and at least 13 characters
                    ' long. Any other code falls back to Code128 character set B.
                    If Not IsNumeric(db1.Item(0, linea).Value) Or CStr(db1.Item(0, linea).Value).Length < 13 Then
                        Dim itf As New Code128_CharacterSetB
                        Using img As Image = itf.Generate(db1.Item(0, linea).Value, True)
                            ev.Graphics.DrawImage(img, (event1a + posx), event2, sizecodeW, sizecodeH)
                        End Using
                        event2 = event2 + (sizecodeH - 10)
                    Else
                        Dim ean13 As New EAN13
                        Using img As Image = ean13.Generate(db1.Item(0, linea).Value)
                            ev.Graphics.DrawImage(img, (event1a + posx), event2, sizecodeW, sizecodeH)
                        End Using
                        event2 = event2 + (sizecodeH - 10)
                    End If
                Else
                    ' Any combo text other than Code39 or Ean13 is overwritten to Code128, and the
                    ' label is drawn as Code128 set B.
                    ComboBox1.Text = "Code128"
                    Dim code128B As New Code128_CharacterSetB
                    Using img As Image = code128B.Generate(db1.Item(0, linea).Value, True)
                        ev.Graphics.DrawImage(img, (event1a + posx), event2, sizecodeW, sizecodeH)
                    End Using
                    event2 = event2 + (sizecodeH - 10)
                End If
            End If
            ' One builder per label is reused by the text lines and the date. Each branch clears
            ' it with Length = 0 before appending.
            sb = New System.Text.StringBuilder()

            If chkl1.CheckState = CheckState.Checked Then
                Dim com1 As String
                Dim com2 As String
                com1 = ""
                com2 = ""
                ' The text-line choice picks the field shown and its style. Code and price are
                ' bold. Description and reference are cut to 30 characters.
                If txtli1.Text = "Codigo" Then
                    sb.Length = 0
                    sb.Append(db1.Item(0, linea).Value)
                    mifa = FontStyle.Bold
                ElseIf txtli1.Text = "Descripción" Then
                    sb.Length = 0
                    sb.Append(Microsoft.VisualBasic.Left(db1.Item(1, linea).Value, 30))
                    mifa = FontStyle.Regular
                ElseIf txtli1.Text = "Referencia" Then
                    sb.Length = 0
                    sb.Append("Ref: " & Microsoft.VisualBasic.Left(db1.Item(4, linea).Value, 30))
                    mifa = FontStyle.Regular
                ElseIf txtli1.Text = "Precio" Then
                    sb.Length = 0
                    sb.Append(cadenaprecio)
                    mifa = FontStyle.Bold
                    com1 = cadenadatos
                    com2 = cadenaprecioi
                    ' miprecio records which text line holds the price, so that only that line
                    ' goes on to draw the total line beneath it.
                    miprecio = 1
                End If
                Fnt2.Dispose()
                ' The size of each text line comes from its own numeric control: nu1, nu2 or nu3.
                Fnt2 = New Font("Arial", nu1.Value, mifa)
                Dim rec As New Rectangle(event1a, event2, Vwidth - 10, Fnt2.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(sb.ToString(), Fnt2, Brushes.Black, rec, formatoC)
                event2 = event2 + Fnt2.GetHeight(ev.Graphics)
                If miprecio = 1 Then
                    ' The total line is drawn only when it is non-empty. It is empty when the tax
                    ' box is unchecked.
                    If com2.Length > 0 Then
                        Dim rec2 As New Rectangle(event1a, event2, Vwidth - 10, Fnt2.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(com2, Fnt2, Brushes.Black, rec2, formatoC)
                        event2 = event2 + Fnt2.GetHeight(ev.Graphics)
                    End If
                End If
            End If

            ' Second text line. It follows the same rules as the first but uses txtli2 and nu2.
            If chkl2.CheckState = CheckState.Checked Then
                Dim com21 As String
                Dim com22 As String
                com21 = ""
                com22 = ""
                If txtli2.Text = "Codigo" Then
                    sb.Length = 0
                    sb.Append(db1.Item(0, linea).Value)
                    mifa = FontStyle.Bold
                ElseIf txtli2.Text = "Descripción" Then
                    sb.Length = 0
                    sb.Append(Microsoft.VisualBasic.Left(db1.Item(1, linea).Value, 30))
                    mifa = FontStyle.Regular
                ElseIf txtli2.Text = "Referencia" Then
                    sb.Length = 0
                    sb.Append("Ref: " & Microsoft.VisualBasic.Left(db1.Item(4, linea).Value, 30))
                    mifa = FontStyle.Regular
                ElseIf txtli2.Text = "Precio" Then
                    sb.Length = 0
                    sb.Append(cadenaprecio)
                    mifa = FontStyle.Bold
                    com21 = cadenadatos
                    com22 = cadenaprecioi
                    miprecio = 2
                End If
                Fnt2.Dispose()
                Fnt2 = New Font("Arial", nu2.Value, mifa)
                Dim rec As New Rectangle(event1a, event2, Vwidth - 10, Fnt2.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(sb.ToString(), Fnt2, Brushes.Black, rec, formatoC)
                event2 = event2 + Fnt2.GetHeight(ev.Graphics)
                If miprecio = 2 Then
                    If com22.Length > 0 Then
                        Dim rec2 As New Rectangle(event1a, event2, Vwidth - 10, Fnt2.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(com22, Fnt2, Brushes.Black, rec2, formatoC)
                        event2 = event2 + Fnt2.GetHeight(ev.Graphics)
                    End If
                End If
            End If
            ' Third text line. It follows the same rules as the first but uses txtli3 and nu3.
            If chkl3.CheckState = CheckState.Checked Then
                Dim com31 As String
                Dim com32 As String
                com31 = ""
                com32 = ""
                If txtli3.Text = "Codigo" Then
                    sb.Length = 0
                    sb.Append(db1.Item(0, linea).Value)
                    mifa = FontStyle.Bold
                ElseIf txtli3.Text = "Descripción" Then
                    sb.Length = 0
                    sb.Append(Microsoft.VisualBasic.Left(db1.Item(1, linea).Value, 30))
                    mifa = FontStyle.Regular
                ElseIf txtli3.Text = "Referencia" Then
                    sb.Length = 0
                    sb.Append("Ref: " & Microsoft.VisualBasic.Left(db1.Item(4, linea).Value, 30))
                    mifa = FontStyle.Regular
                ElseIf txtli3.Text = "Precio" Then
                    sb.Length = 0
                    sb.Append(cadenaprecio)
                    mifa = FontStyle.Bold
                    com31 = cadenadatos
                    com32 = cadenaprecioi
                    miprecio = 3
                End If
                Fnt2.Dispose()
                Fnt2 = New Font("Arial", nu3.Value, mifa)
                Dim rec As New Rectangle(event1a, event2, Vwidth - 10, Fnt2.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(sb.ToString(), Fnt2, Brushes.Black, rec, formatoC)
                event2 = event2 + Fnt2.GetHeight(ev.Graphics)
                If miprecio = 3 Then
                    If com32.Length > 0 Then
                        Dim rec2 As New Rectangle(event1a, event2, Vwidth - 10, Fnt2.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(com32, Fnt2, Brushes.Black, rec2, formatoC)
                        event2 = event2 + Fnt2.GetHeight(ev.Graphics)
                    End If
                End If
            End If

            If chkfecha.CheckState = CheckState.Checked Then
                Fnt2.Dispose()
                Fnt2 = New Font("Arial", 5, FontStyle.Regular)
                Dim fecha As String
                ' Uses the row's date from column 5, cut to 12 characters. When that cell is empty
                ' it falls back to the text of main.lblfecaja.
                If db1.Item(5, linea).Value <> "" Then
                    fecha = Microsoft.VisualBasic.Left(db1.Item(5, linea).Value, 12)
                Else
                    fecha = main.lblfecaja.Text
                End If
                sb.Length = 0
                ' When MyCodeCountry is 862, only characters 4-5 and 9-10 of the date are printed.
                ' For text in dd/mm/yyyy form, that is the month and the last two digits of the
                ' year.
                If MyCodeCountry = 862 Then
                    sb.Append("Fecha: " & Mid(fecha, 4, 2) & "/" & Mid(fecha, 9, 2))
                Else
                    sb.Append("Fecha: " & Microsoft.VisualBasic.Left(fecha, 12))
                End If
                Dim rec As New Rectangle(event1a, event2, Vwidth - 10, Fnt2.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(sb.ToString(), Fnt2, Brushes.Black, rec, formatoC)
                event2 = event2 + Fnt2.GetHeight(ev.Graphics)
            End If
            ' PorActual counts the copies already printed of the current row. With a count of 3,
            ' the values 0, 1 and 2 print three labels before linea advances. A blank or zero
            ' count still prints one label, because Val gives 0 and the test becomes PorActual >=
            ' -1.
            If PorActual >= Val(db1.Item(3, linea).Value) - 1 Then
                linea = linea + 1
                PorActual = 0
            Else
                PorActual = PorActual + 1
            End If
            ' ItemsImpresos counts labels over the whole job, and ItemsActuales counts labels on
            ' the current page only.
            ItemsImpresos += 1
            ItemsActuales += 1
        Loop
        Fnt2.Dispose()
        ' Once the job total is reached, both counters are zeroed for the next job and printing
        ' stops. Otherwise only the page counter is zeroed and another page is requested, which
        ' continues from the current linea and PorActual.
        If ItemsImpresos >= maximoTotal Then
            ItemsImpresos = 0
            ItemsActuales = 0
            event2 = 4
            event1a = 10
            ev.HasMorePages = False
        Else
            ItemsActuales = 0
            event2 = 4
            event1a = 10
            ev.HasMorePages = True
        End If
    End Sub

End Class
