' Prints product labels from the rows of db1 onto printed pages as a PrintPage handler, laying out
' one bordered label per copy in a grid. Each label gets a price computed from the row and the tax
' settings, then, as the form's checkboxes select, issuer data, a logo, a barcode, a date and up
' to three text lines. Progress lives in shared members (linea, PorActual, ItemsActuales,
' ItemsImpresos) that persist between calls. Each call fills one page and sets HasMorePages, so
' the printing framework keeps calling until maximoTotal labels are out.
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Text

Partial Public Class etiquet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws labels until the page quota maxItems or the job total maximoTotal is reached. It
    ''' resumes from linea and PorActual left by the previous page, so those fields must be reset by
    ''' the caller before a new job starts.
    ''' </summary>
    Private Sub rs3(ByVal sender As Object, ByVal ev As PrintPageEventArgs)

        ' y is passed as the horizontal coordinate and x as the vertical one in every Draw call,
        ' so y moves across columns and x down rows.
        Dim y As Integer = 30
        Dim x As Integer = 50

        ' Vertical offset inside the current label; each drawn element adds its height so the next
        ' one stacks below it.
        Dim rowInt = 0

        Dim fnt As Font

        Dim textFormat1 As StringFormat
        Dim textFormat2 As StringFormat
        Dim sFormat As StringFormat
        sFormat = New StringFormat()

        textFormat1 = New StringFormat(StringFormatFlags.NoClip)
        textFormat2 = New StringFormat(StringFormatFlags.NoClip)

        fnt = New Font("Arial", 8, FontStyle.Regular)

        sFormat.Alignment = StringAlignment.Far
        textFormat1.Alignment = StringAlignment.Center
        textFormat2.Alignment = StringAlignment.Near

        ' Default total caption; once the dual-currency option replaces it, the new caption stays
        ' for the rest of this page.
        Dim VarTotLetra As String = "TOTAL A PAGAR " & Mone.ToString

        ' Both counters must be below their limits; whichever limit is hit first ends the page.
        While (ItemsActuales < maxItems) And (ItemsImpresos < maximoTotal)

            ' The border starts 5 units above x, so elements drawn at x + 5 sit inside it.
            ev.Graphics.DrawRectangle(Pens.Gray, y, x - 5, Vwidth, Vheigh)

            Dim ival As Double = 0

            ' Column 6 holds the tax code; only IVA1, IVA2 and IVA3 map to a rate, and any other
            ' code, including EXENTO, gets 0.
            Select Case db1.Item(6, linea).Value
                Case "IVA1"
                    ival = Iva1
                Case "IVA2"
                    ival = Iva2
                Case "IVA3"
                    ival = Iva3
                Case Else
                    ival = 0
            End Select
            Dim imp As String = ""

            Dim descunit As String
            Dim pUnit As String
            Dim iPapply As String
            Dim CalculoPUnit As Double
            Dim CalculoIVA As Double
            Dim CalculoTotal As Double
            ' With tax shown there are three paths: exempt rows print the stored price untaxed,
            ' yesIva treats the stored price as tax-inclusive, and otherwise tax is added on top.
            If chkiva.CheckState = CheckState.Checked = True Then

                'DESCRIPCION
                If db1.Item(6, linea).Value = "EXENTO" Then
                    ' Exempt rows skip rate math entirely, so net and total are both the stored
                    ' price.
                    descunit = "PRODUCTO EXENTO"
                    CalculoPUnit = db1.Item(2, linea).Value
                    CalculoIVA = 0
                    CalculoTotal = CalculoPUnit
                    pUnit = txtprex.Text & " " & Mone.ToString & " " & Format(CalculoPUnit, "#,##0.00")
                Else
                    If yesIva = True Then
                        ' With a tax-inclusive price, the rate becomes a divisor. Format "00.00"
                        ' pads it to two integer digits, so 8 becomes 1.08 and 16 becomes 1.16.
                        ' The decimal separator is stripped because Val only reads a period as the
                        ' decimal point. Example: 116.00 / 1.16 gives 100.00 net and 16.00 tax, and the
                        ' total stays the stored 116.00.
                        CalculoPUnit = Math.Round((CType(db1.Item(2, linea).Value, Double) / Val("1." & Replace(Replace(Format(ival, "00.00"), ",", ""), ".", ""))), decTot)
                        CalculoIVA = Math.Round(CalculoPUnit * (Format(ival, "00.00")) / 100, decTot)
                        CalculoTotal = Math.Round(CDbl(db1.Item(2, linea).Value), decTot)
                    Else
                        ' Tax-exclusive example: stored 100.00 at rate 16 gives tax 100.00 × 16 /
                        ' 100 = 16.00 and total 116.00, each rounded to decTot places.
                        CalculoPUnit = Math.Round(CDbl(db1.Item(2, linea).Value), decTot)
                        CalculoIVA = Math.Round(CalculoPUnit * (Format(ival, "00.00")) / 100, decTot)
                        CalculoTotal = Math.Round(CalculoPUnit + CalculoIVA, decTot)
                    End If

                    ' Tax line shows the rate with two decimals followed by the tax amount in the
                    ' current currency.
                    descunit = " " & IVApais.ToString & " " & Format(ival, "0.00") & "% " & Mone.ToString & " " & CalculoIVA

                    'ARMANDO P/U
                    pUnit = txtprex.Text & " " & Mone.ToString & " " & Format(CalculoPUnit, "#,##0.00")

                End If

                ' Dual-currency mode appends the total in the other unit, using a factor of
                ' 100000: 500000 Bs. is shown as 5 Bs.S., and 5 Bs.S. as 500000 Bs.
                If chkreconer.CheckState = CheckState.Checked = True Then
                    VarTotLetra = "Total " & Mone.ToString
                    If Mone.ToString = "Bs." Then imp = " / Bs.S. " & My_Formati(CalculoTotal / 100000, decTot, 1)
                    If Mone.ToString = "Bs.S." Then imp = " / Bs." & My_Formati(CalculoTotal * 100000, decTot, 1)
                End If

                iPapply = VarTotLetra & " " & Format(CalculoTotal, "#,##0.00") & imp
            Else
                ' Without tax display the stored price is the total, and the price line carries it
                ' directly, so the tax and total lines stay empty.
                CalculoTotal = Math.Round(CDbl(db1.Item(2, linea).Value), decTot)

                If chkreconer.CheckState = CheckState.Checked = True Then
                    VarTotLetra = "Total " & Mone.ToString
                    If Mone.ToString = "Bs." Then imp = " / Bs.S. " & My_Formati(CalculoTotal / 100000, decTot, 1)
                    If Mone.ToString = "Bs.S." Then imp = " / Bs." & My_Formati(CalculoTotal * 100000, decTot, 1)
                End If

                'Imprimiendo Precio Unitario
                pUnit = txtprex.Text & " " & Mone.ToString & " " & Format(CalculoTotal, "#,##0.00") & imp
                descunit = ""
                iPapply = ""
            End If

            'datosFiscales
            If chkdatos.CheckState = CheckState.Checked = True Then
                ' The previous font is disposed before each replacement so only one Font is alive
                ' at a time; the last one is disposed after the loop.
                fnt.Dispose()
                fnt = New Font("Arial", 4, FontStyle.Regular)
                Dim rcode As New Rectangle(y, x + rowInt, Vwidth - 10, fnt.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(NombreEmpresa.ToString & " " & RifEmpresa.ToString, fnt, Brushes.Black, rcode, textFormat1)
                rowInt += fnt.GetHeight(ev.Graphics)
            End If

            'Logo pequeño
            Dim logoWid As Integer = 0
            ' The logo is loaded from disk for every label, and only when the file exists; Using
            ' releases the file after drawing.
            If My.Computer.FileSystem.FileExists(RGlobaL + Empfolder + "Servicios\logo.jpg") Then
                Using logoImg As Image = Image.FromFile(RGlobaL + Empfolder + "Servicios\logo.jpg")
                    ev.Graphics.DrawImage(logoImg, y + 10, (x + (rowInt + 5)), 50, 50)
                End Using
                ' 70 reserves the 50-unit logo plus a gap; the barcode is shifted right by it and
                ' narrowed to Vwidth minus 80.
                logoWid = 70
            End If

            'barcode
            sizecodeW = Vwidth - (logoWid + 10)
            sizecodeH = 50

            ' Barcode encodes column 0; each type advances rowInt by slightly less than its
            ' 50-unit height, 48 or 40, so the following text overlaps its bottom margin.
            If chkbarra.CheckState = CheckState.Checked = True Then
                If ComboBox1.Text = "Code39" Then
                    Dim Codigo As New Code39()
                    Using imgCode As Image = Codigo.Generate(db1.Item(0, linea).Value)
                        ev.Graphics.DrawImage(imgCode, y + logoWid, (x + (rowInt + 5)), sizecodeW, sizecodeH)
                    End Using
                    rowInt += (sizecodeH - 2)
                ElseIf ComboBox1.Text = "Ean13" Then
                    ' Ean13 is used only for numeric codes of at least 13 characters; anything
                    ' else is printed as Code128 instead.
                    If Not IsNumeric(db1.Item(0, linea).Value) Or CStr(db1.Item(0, linea).Value).Length < 13 Then
                        Dim Codigo As New Code128_CharacterSetB()
                        Using imgCode As Image = Codigo.Generate(db1.Item(0, linea).Value, True)
                            ev.Graphics.DrawImage(imgCode, y + logoWid, x + (rowInt + 5), sizecodeW, sizecodeH)
                        End Using
                        rowInt += (sizecodeH - 10)
                    Else
                        Dim Codigo As New EAN13()
                        Using imgCode As Image = Codigo.Generate(db1.Item(0, linea).Value)
                            ev.Graphics.DrawImage(imgCode, y + logoWid, (x + (rowInt + 5)), sizecodeW, sizecodeH)
                        End Using
                        rowInt += (sizecodeH - 2)
                    End If
                Else
                    ' Any selection other than Code39 or Ean13 is treated as Code128, and the
                    ' combo text is overwritten to show that.
                    ComboBox1.Text = "Code128"
                    Dim Codigo As New Code128_CharacterSetB()
                    Using imgCode As Image = Codigo.Generate(db1.Item(0, linea).Value, True)
                        ev.Graphics.DrawImage(imgCode, y + logoWid, x + (rowInt + 5), sizecodeW, sizecodeH)
                    End Using
                    rowInt += (sizecodeH - 10)
                End If
            Else
                ' With a logo but no barcode, rowInt still skips 40 units so the text lines clear
                ' the logo image.
                If logoWid > 0 Then
                    rowInt += 40
                End If
            End If

            Dim vnlinea As New System.Text.StringBuilder()

            'dibujando fecha
            If chkfecha.CheckState = CheckState.Checked = True Then
                fnt.Dispose()
                fnt = New Font("Arial", 8, FontStyle.Bold)

                'Si es edicion
                Dim fecha As String
                ' Column 5 holds a stored date, used when present; otherwise the date is taken
                ' from the label on main.
                If db1.Item(5, linea).Value <> "" Then
                    fecha = Strings.Left(db1.Item(5, linea).Value, 12)
                Else
                    fecha = main.lblfecaja.Text
                End If

                vnlinea.Length = 0
                ' For this country code, characters 4–5 and 9–10 of the date text are joined with
                ' a slash; elsewhere up to the first 12 characters are printed.
                If MyCodeCountry = &H35E Then
                    vnlinea.Append("Fecha: " & Mid(fecha, 4, 2) & "/" & Mid(fecha, 9, 2))
                Else
                    vnlinea.Append("Fecha: " & Strings.Left(fecha, 12))
                End If

                ' The date rectangle starts after the logo and is narrowed by its width again, so
                ' it stays beside the image.
                Dim rcode As New Rectangle(y + logoWid, x + rowInt, sizecodeW - logoWid, fnt.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(vnlinea.ToString, fnt, Brushes.Black, rcode, textFormat2)
                rowInt += fnt.GetHeight(ev.Graphics)
            End If

            Dim FStyle As FontStyle

            'dibujando Linea1
            If chkl1.CheckState = CheckState.Checked = True Then
                Dim l1str1 As String = ""
                Dim l1str2 As String = ""
                Dim donde As Integer = 0
                If txtli1.Text = "Codigo" Then
                    vnlinea.Length = 0
                    vnlinea.Append("Código: " & db1.Item(0, linea).Value)
                    FStyle = FontStyle.Bold
                ElseIf txtli1.Text = "Descripción" Then
                    vnlinea.Length = 0
                    vnlinea.Append(db1.Item(1, linea).Value)
                    FStyle = FontStyle.Regular
                ElseIf txtli1.Text = "Referencia" Then
                    vnlinea.Length = 0
                    vnlinea.Append("Ref: " & Strings.Left(db1.Item(4, linea).Value, 30))
                    FStyle = FontStyle.Regular
                ElseIf txtli1.Text = "Precio" Then
                    vnlinea.Length = 0
                    vnlinea.Append(pUnit)
                    FStyle = FontStyle.Bold
                    l1str1 = descunit
                    l1str2 = iPapply
                    donde = 1
                End If

                ' Each text line gets its own font size from its numeric control, with the style
                ' set by the chosen field.
                fnt.Dispose()
                fnt = New Font("Arial", nu1.Value, FStyle)
                Dim rcode As New Rectangle(y, x + rowInt, Vwidth - 10, fnt.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(vnlinea.ToString, fnt, Brushes.Black, rcode, textFormat1)
                rowInt += fnt.GetHeight(ev.Graphics)

                ' Only a price line draws the tax line and total line beneath it, at the same
                ' size, and each is skipped when empty.
                If donde = 1 Then

                    If l1str1.Length > 0 Then
                        Dim rcodel1 As New Rectangle(y, x + rowInt, Vwidth - 10, fnt.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(l1str1, fnt, Brushes.Black, rcodel1, textFormat1)
                        rowInt += fnt.GetHeight(ev.Graphics)
                    End If


                    If l1str2.Length > 0 Then
                        Dim rcodel2 As New Rectangle(y, x + rowInt, Vwidth - 10, fnt.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(l1str2, fnt, Brushes.Black, rcodel2, textFormat1)
                        rowInt += fnt.GetHeight(ev.Graphics)
                    End If

                End If
            End If

            If chkl2.CheckState = CheckState.Checked = True Then
                Dim l2str1 As String = ""
                Dim l2str2 As String = ""
                Dim donde As Integer = 0
                If txtli2.Text = "Codigo" Then
                    vnlinea.Length = 0
                    vnlinea.Append("Código: " & db1.Item(0, linea).Value)
                    FStyle = FontStyle.Bold
                ElseIf txtli2.Text = "Descripción" Then
                    vnlinea.Length = 0
                    vnlinea.Append(db1.Item(1, linea).Value)
                    FStyle = FontStyle.Regular
                ElseIf txtli2.Text = "Referencia" Then
                    vnlinea.Length = 0
                    vnlinea.Append("Ref: " & Strings.Left(db1.Item(4, linea).Value, 30))
                    FStyle = FontStyle.Regular
                ElseIf txtli2.Text = "Precio" Then
                    vnlinea.Length = 0
                    vnlinea.Append(pUnit)
                    FStyle = FontStyle.Bold
                    l2str1 = descunit
                    l2str2 = iPapply
                    donde = 2
                End If

                fnt.Dispose()
                fnt = New Font("Arial", nu2.Value, FStyle)
                Dim rcode As New Rectangle(y, x + rowInt, Vwidth - 10, fnt.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(vnlinea.ToString, fnt, Brushes.Black, rcode, textFormat1)
                rowInt += fnt.GetHeight(ev.Graphics)

                If donde = 2 Then
                    If l2str1.Length > 0 Then
                        Dim rcodel1 As New Rectangle(y, x + rowInt, Vwidth - 10, fnt.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(l2str1, fnt, Brushes.Black, rcodel1, textFormat1)
                        rowInt += fnt.GetHeight(ev.Graphics)
                    End If


                    If l2str2.Length > 0 Then
                        Dim rcodel2 As New Rectangle(y, x + rowInt, Vwidth - 10, fnt.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(l2str2, fnt, Brushes.Black, rcodel2, textFormat1)
                        rowInt += fnt.GetHeight(ev.Graphics)
                    End If

                End If
            End If


            If chkl3.CheckState = CheckState.Checked = True Then
                Dim l3str1 As String = ""
                Dim l3str2 As String = ""
                Dim donde As Integer = 0
                If txtli3.Text = "Codigo" Then
                    vnlinea.Length = 0
                    vnlinea.Append("Código: " & db1.Item(0, linea).Value)
                    FStyle = FontStyle.Bold
                ElseIf txtli3.Text = "Descripción" Then
                    vnlinea.Length = 0
                    vnlinea.Append(db1.Item(1, linea).Value)
                    FStyle = FontStyle.Regular
                ElseIf txtli3.Text = "Referencia" Then
                    vnlinea.Length = 0
                    vnlinea.Append("Ref: " & Strings.Left(db1.Item(4, linea).Value, 30))
                    FStyle = FontStyle.Regular
                ElseIf txtli3.Text = "Precio" Then
                    vnlinea.Length = 0
                    vnlinea.Append(pUnit)
                    FStyle = FontStyle.Bold
                    l3str1 = descunit
                    l3str2 = iPapply
                    donde = 3
                End If

                fnt.Dispose()
                fnt = New Font("Arial", nu3.Value, FStyle)
                Dim rcode As New Rectangle(y, x + rowInt, Vwidth - 10, fnt.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(vnlinea.ToString, fnt, Brushes.Black, rcode, textFormat1)
                rowInt += fnt.GetHeight(ev.Graphics)

                If donde = 3 Then
                    If l3str1.Length > 0 Then
                        Dim rcodel1 As New Rectangle(y, x + rowInt, Vwidth - 10, fnt.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(l3str1, fnt, Brushes.Black, rcodel1, textFormat1)
                        rowInt += fnt.GetHeight(ev.Graphics)
                    End If


                    If l3str2.Length > 0 Then
                        Dim rcodel2 As New Rectangle(y, x + rowInt, Vwidth - 10, fnt.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(l3str2, fnt, Brushes.Black, rcodel2, textFormat1)
                        rowInt += fnt.GetHeight(ev.Graphics)
                    End If

                End If
            End If


            ' The offset restarts at 0 so the next label lays out from its own top edge.
            rowInt = 0

            ' Column 3 is the number of copies. For 3 copies, PorActual goes 0, 1, 2, and at 2 (≥
            ' 3 − 1) linea advances. An empty or zero count gives −1, so the row still prints
            ' exactly once.
            If PorActual >= Val(db1.Item(3, linea).Value) - 1 Then
                linea = linea + 1
                PorActual = 0
            Else
                PorActual = PorActual + 1
            End If

            ' Columns step 260 apart: y goes 30, 290, 550, and after 550 it wraps to 30 with x
            ' moving down 165, giving three labels per row.
            If y >= 500 Then
                x = x + 165
                y = 30
            Else
                y = y + 260
            End If

            ' ItemsImpresos counts across pages for the whole job; ItemsActuales counts only this
            ' page.
            ItemsImpresos = ItemsImpresos + 1
            ItemsActuales = ItemsActuales + 1

        End While

        fnt.Dispose()

        ' Job finished: both counters are reset so a later print starts from zero, and no further
        ' page is requested.
        If ItemsImpresos >= maximoTotal Then
            ItemsImpresos = 0
            ItemsActuales = 0
            x = 50
            y = 30
            ev.HasMorePages = False
        Else
            x = x + 20
            ' Only the per-page counter is reset; ItemsImpresos, linea and PorActual carry over so
            ' the next page resumes at the same row and copy.
            ItemsActuales = 0
            x = 50
            y = 30
            ev.HasMorePages = True
        End If

    End Sub
End Class
