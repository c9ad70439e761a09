' Prints price labels, one per grid row copy, as a PrintPage handler. For each label it picks the
' row's tax rate and builds the net, tax and total strings. It then draws an optional company
' line, an optional barcode, up to three configurable text lines and an optional date, stacking
' them downward with offY. Progress is kept in form fields (linea, PorActual, ItemsActuales,
' ItemsImpresos) between page events, so each call resumes where the previous page stopped. The
' counters are reset only once maximoTotal labels have been printed.
Imports System
Imports System.Net.Mail
Imports System.Net.Mime.MediaTypeNames
Imports System.Text

Imports System.Drawing

Imports System.Drawing.Printing
Imports System.Data.Odbc
Imports System.Drawing.Text
Imports System.Drawing.Imaging 'añadimos librerias para poder guardar imagenes como jpg, jpeg, png, gif, bmp
Imports System.Resources

Partial Public Class etiquet
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Draws one page of labels in cells 160 units wide and 100 high, starting at x 20 and y 46. It
    ''' stops when the page holds maxItems labels or the whole job reaches maximoTotal, and sets
    ''' HasMorePages from which limit stopped it.
    ''' </summary>
    Private Sub rs2(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim yPos As Integer
        Dim leftMargin As Integer
        Dim FS As FontStyle
        Dim lineaPrecio As Integer
        Dim offY As Integer
        Dim sc As New StringFormat
        Dim rc As New StringFormat(StringFormatFlags.NoClip)
        Dim lc As New StringFormat(StringFormatFlags.NoClip)
        Dim F As System.Drawing.Font
        Dim res As String

        leftMargin = 20
        ' yPos is the top of the current label row, and offY is the running offset inside one
        ' label, so every element is drawn at yPos + offY.
        yPos = 46

        F = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        sc.Alignment = StringAlignment.Far
        ' Every text line is centred with rc inside a rectangle Vwidth - 10 wide that starts at
        ' the cell's left margin.
        rc.Alignment = StringAlignment.Center
        lc.Alignment = StringAlignment.Near
        ' The default caption for the total line, used unless chkreconer replaces it with the
        ' shorter "Total" form.
        res = "TOTAL A PAGAR " & Mone.ToString

        ' Both counters are fields, so the loop continues from the row and copy where the previous
        ' page ended.
        Do While ItemsActuales < maxItems And ItemsImpresos < maximoTotal
            Dim Tot As Double
            ' Column 6 holds the row's tax code, and each code selects its form-level rate; any
            ' other code, EXENTO included, gives a rate of 0.
            If db1(6, linea).Value = "IVA1" Then
                Tot = Iva1
            ElseIf db1(6, linea).Value = "IVA2" Then
                Tot = Iva2
            ElseIf db1(6, linea).Value = "IVA3" Then
                Tot = Iva3
            Else
                Tot = 0
            End If
            Dim ress As String
            Dim tota As String = ""
            Dim dolar As String
            Dim resT As String
            Dim TotX As Double
            Dim IvaX As Double
            Dim TotalX As Double
            ' With tax display on, dolar becomes the net-price line with the tax text appended,
            ' and resT becomes a separate total line drawn under it.
            If chkiva.CheckState = CheckState.Checked Then
                ' Exempt rows use the grid price unchanged as both net and total, and are marked
                ' "(E)".
                If db1(6, linea).Value = "EXENTO" Then
                    ress = "(E) "
                    TotX = db1(2, linea).Value
                    IvaX = 0
                    TotalX = TotX
                    dolar = Me.txtprex.Text & " " & Mone.ToString & Format(TotX, "#,##0.00") & ress
                Else
                    If yesIva = True Then
                        ' Column 2 already includes tax here, so the net is backed out. A rate of
                        ' 16 builds the divisor 1.16, so a price of 116 gives net 100, tax 16 and
                        ' total 116. The two-digit format makes a rate of 8 give 1.08, not 1.8.
                        ' Stripping the comma and the dot makes either decimal mark read the same.
                        TotX = Math.Round((CDbl(db1(2, linea).Value) / Val("1." & (Replace(Replace(Format(Tot, "00.00"), ",", ""), ".", "")))), decTot)
                        ' The tax is worked out from the net: net 100 at rate 16 gives 100 * 16 /
                        ' 100 = 16.
                        IvaX = Math.Round(((TotX * Format(Tot, "00.00")) / 100), decTot)
                        TotalX = Math.Round(CDbl(db1(2, linea).Value), decTot)
                    Else
                        ' Here column 2 is treated as the net price and the tax is added on top,
                        ' so 100 at rate 16 gives tax 16 and total 116.
                        TotX = Math.Round(CDbl(db1(2, linea).Value), decTot)
                        IvaX = Math.Round(((TotX * Format(Tot, "00.00")) / 100), decTot)
                        TotalX = Math.Round(TotX + IvaX, decTot)

                    End If

                    ' IvaX is concatenated without the thousands format used for the net and
                    ' total.
                    ress = IVApais.ToString & " " & Tot & "% " & Mone.ToString & IvaX

                    dolar = Me.txtprex.Text & " " & Mone.ToString & Format(TotX, "#,##0.00") & ress
                End If

                ' Adds the total converted into the other currency: Bs. amounts are divided by
                ' 100000 and Bs.S. amounts multiplied by 100000, so a Bs. total of 500000 also
                ' shows as 5 Bs.S.
                If chkreconer.CheckState = CheckState.Checked Then
                    res = "Total " & Mone.ToString
                    If Mone.ToString = "Bs." Then tota = " / Bs.S. " & My_Formati(TotalX / 100000, decTot, 1)
                    If Mone.ToString = "Bs.S." Then tota = " / Bs." & My_Formati(TotalX * 100000, decTot, 1)
                End If
                resT = res & " " & Format(TotalX, "#,##0.00") & tota
            Else       'sin IVA
                TotX = Math.Round(CDbl(db1(2, linea).Value), decTot)

                If chkreconer.CheckState = CheckState.Checked Then
                    res = "Total " & Mone.ToString
                    If Mone.ToString = "Bs." Then tota = " / Bs.S. " & My_Formati(TotX / 100000, decTot, 1)
                    If Mone.ToString = "Bs.S." Then tota = " / Bs." & My_Formati(TotX * 100000, decTot, 1)
                End If
                dolar = Me.txtprex.Text & " " & Mone.ToString & " " & Format(TotX, "#,##0.00") & tota
                ress = ""
                resT = ""
            End If
            ' The company line is drawn at 4 points and pushes everything below it down by one
            ' line height.
            If chkdatos.CheckState = CheckState.Checked Then
                F.Dispose()
                F = New System.Drawing.Font("Arial", 4, FontStyle.Regular)
                Dim r2 As New Rectangle(leftMargin, yPos + offY, Vwidth - 10, F.GetHeight(ev.Graphics)) 'imprimo nombre de la Empresa
                ev.Graphics.DrawString((NombreEmpresa.ToString & " " & RifEmpresa.ToString), F, Brushes.Black, r2, rc)
                offY = offY + F.GetHeight(ev.Graphics)
            End If
            ' The side margin is a tenth of the label width, and the barcode fills the rest at
            ' half the label height. With Vwidth 150, the margin is 15 and the width is 120.
            Dim cantX As Integer
            cantX = Vwidth / 10
            ' sizecodeW and sizecodeH are fields, so the barcode size follows the current Vwidth
            ' and Vheigh on every label.
            sizecodeW = Vwidth - (cantX * 2)
            sizecodeH = (Vheigh / 2)

            ' After the barcode, offY advances by less than the image height (2 units less, or 10
            ' less for Code128), so the next text overlaps the bottom of the bars.
            If chkbarra.CheckState = CheckState.Checked Then
                If ComboBox1.Text = "Code39" Then
                    Dim generate3_9 As New Code39()
                    Using imgCode As System.Drawing.Image = generate3_9.Generate(db1(0, linea).Value)
                        ev.Graphics.DrawImage(imgCode, leftMargin + cantX, yPos + offY, sizecodeW, sizecodeH)
                    End Using
                    offY = offY + (sizecodeH - 2)
                ElseIf ComboBox1.Text = "Ean13" Then
                    ' A value that is not numeric or has fewer than 13 characters is printed as
                    ' Code128 even when Ean13 is selected.
                    If Not IsNumeric(db1(0, linea).Value) Or CStr(db1(0, linea).Value).Length < 13 Then
                        Dim generateB As New Code128_CharacterSetB()
                        Using imgCode As System.Drawing.Image = generateB.Generate(db1(0, linea).Value, True)
                            ev.Graphics.DrawImage(imgCode, leftMargin + cantX, yPos + offY, sizecodeW, sizecodeH)
                        End Using
                        offY = offY + (sizecodeH - 10)
                    Else
                        Dim generate3_9 As New EAN13()
                        Using imgCode As System.Drawing.Image = generate3_9.Generate(db1(0, linea).Value)
                            ev.Graphics.DrawImage(imgCode, leftMargin + cantX, yPos + offY, sizecodeW, sizecodeH)
                        End Using
                        offY = offY + (sizecodeH - 2)
                    End If
                Else
                    ' Any choice other than Code39 or Ean13 is reset to Code128 on the form before
                    ' drawing.
                    ComboBox1.Text = "Code128"
                    Dim generateB As New Code128_CharacterSetB()
                    Using imgCode As System.Drawing.Image = generateB.Generate(db1(0, linea).Value, True)
                        ev.Graphics.DrawImage(imgCode, leftMargin + cantX, yPos + offY, sizecodeW, sizecodeH)
                    End Using
                    offY = offY + (sizecodeH - 10)
                End If
            End If

            ' One builder is reused for all three text lines and for the date, and each choice
            ' clears it by setting Length to 0.
            Dim l1 As New StringBuilder()
            If chkl1.CheckState = CheckState.Checked Then
                Dim l1p1 As String = ""
                Dim l1p2 As String = ""
                If txtli1.Text = "Codigo" Then
                    l1.Length = 0
                    l1.Append(db1(0, linea).Value())
                    FS = FontStyle.Bold
                ElseIf txtli1.Text = "Descripción" Then
                    l1.Length = 0
                    l1.Append(Strings.Left(db1(1, linea).Value(), 30))
                    FS = FontStyle.Regular
                ElseIf txtli1.Text = "Referencia" Then
                    l1.Length = 0
                    l1.Append("Ref: " & Strings.Left(db1(4, linea).Value(), 30))
                    FS = FontStyle.Regular
                ElseIf txtli1.Text = "Precio" Then
                    l1.Length = 0
                    l1.Append(dolar)
                    FS = FontStyle.Bold
                    l1p1 = ress
                    l1p2 = resT
                    ' lineaPrecio records which slot showed the price, so the total line resT is
                    ' drawn only under that slot.
                    lineaPrecio = 1
                End If
                F.Dispose()
                ' Each line's font size comes from its own numeric control, here nu1; the previous
                ' font is disposed first.
                F = New System.Drawing.Font("Arial", nu1.Value, FS)
                Dim r2 As New Rectangle(leftMargin, yPos + offY, Vwidth - 10, F.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(l1.ToString(), F, Brushes.Black, r2, rc)
                offY = offY + F.GetHeight(ev.Graphics)
                If lineaPrecio = 1 Then
                    ' l1p2 is empty when tax display is off, so in that case the price slot takes
                    ' a single line.
                    If l1p2.Length > 0 Then
                        Dim r3 As New Rectangle(leftMargin, yPos + offY, Vwidth - 10, F.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(l1p2, F, Brushes.Black, r3, rc)
                        offY = offY + F.GetHeight(ev.Graphics)
                    End If
                End If
            End If

            If chkl2.CheckState = CheckState.Checked Then
                Dim l1p1 As String = ""
                Dim l1p2 As String = ""
                If txtli2.Text = "Codigo" Then
                    l1.Length = 0
                    l1.Append(db1(0, linea).Value())
                    FS = FontStyle.Bold
                ElseIf txtli2.Text = "Descripción" Then
                    l1.Length = 0
                    l1.Append(Strings.Left(db1(1, linea).Value(), 30))
                    FS = FontStyle.Regular
                ElseIf txtli2.Text = "Referencia" Then
                    l1.Length = 0
                    l1.Append("Ref: " & Strings.Left(db1(4, linea).Value(), 30))
                    FS = FontStyle.Regular
                ElseIf txtli2.Text = "Precio" Then
                    l1.Length = 0
                    l1.Append(dolar)
                    FS = FontStyle.Bold
                    l1p1 = ress
                    l1p2 = resT
                    lineaPrecio = 2
                End If
                F.Dispose()
                F = New System.Drawing.Font("Arial", nu2.Value, FS)
                Dim r2 As New Rectangle(leftMargin, yPos + offY, Vwidth - 10, F.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(l1.ToString(), F, Brushes.Black, r2, rc)
                offY = offY + F.GetHeight(ev.Graphics)
                If lineaPrecio = 2 Then
                    If l1p2.Length > 0 Then
                        Dim r3 As New Rectangle(leftMargin, yPos + offY, Vwidth - 10, F.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(l1p2, F, Brushes.Black, r3, rc)
                        offY = offY + F.GetHeight(ev.Graphics)
                    End If
                End If
            End If

            If chkl3.CheckState = CheckState.Checked Then
                Dim l1p1 As String = ""
                Dim l1p2 As String = ""
                If txtli3.Text = "Codigo" Then
                    l1.Length = 0
                    l1.Append(db1(0, linea).Value())
                    FS = FontStyle.Bold
                ElseIf txtli3.Text = "Descripción" Then
                    l1.Length = 0
                    l1.Append(Strings.Left(db1(1, linea).Value(), 30))
                    FS = FontStyle.Regular
                ElseIf txtli3.Text = "Referencia" Then
                    l1.Length = 0
                    l1.Append("Ref: " & Strings.Left(db1(4, linea).Value(), 30))
                    FS = FontStyle.Regular
                ElseIf txtli3.Text = "Precio" Then
                    l1.Length = 0
                    l1.Append(dolar)
                    FS = FontStyle.Bold
                    l1p1 = ress
                    l1p2 = resT
                    lineaPrecio = 3
                End If
                F.Dispose()
                F = New System.Drawing.Font("Arial", nu3.Value, FS)
                Dim r2 As New Rectangle(leftMargin, yPos + offY, Vwidth - 10, F.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(l1.ToString(), F, Brushes.Black, r2, rc)
                offY = offY + F.GetHeight(ev.Graphics)
                If lineaPrecio = 3 Then
                    If l1p2.Length > 0 Then
                        Dim r3 As New Rectangle(leftMargin, yPos + offY, Vwidth - 10, F.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(l1p2, F, Brushes.Black, r3, rc)
                        offY = offY + F.GetHeight(ev.Graphics)
                    End If
                End If
            End If


            If chkfecha.CheckState = CheckState.Checked Then
                F.Dispose()
                F = New System.Drawing.Font("Arial", 5, FontStyle.Regular)
                Dim da As String
                ' The date is taken from column 5, cut to 12 characters, and falls back to
                ' main.lblfecaja.Text when that cell is empty.
                If db1(5, linea).Value <> "" Then
                    da = Strings.Left(db1(5, linea).Value, 12)
                Else
                    da = main.lblfecaja.Text
                End If
                l1.Length = 0
                ' For country code 862 only two pieces are printed, characters 4-5 and 9-10 of the
                ' date string, joined by a slash; other countries get the first 12 characters.
                If MyCodeCountry = 862 Then
                    l1.Append("Fecha: " & Mid(da, 4, 2) & "/" & Mid(da, 9, 2))
                Else
                    l1.Append("Fecha: " & Strings.Left(da, 12))
                End If

                Dim r1 As New Rectangle(leftMargin, yPos + offY, Vwidth - 10, F.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(l1.ToString(), F, Brushes.Black, r1, rc)
                offY = offY + F.GetHeight(ev.Graphics)
            End If

            ' Resetting offY makes the next label start at the top of its own cell.
            offY = 0

            If chkcut.CheckState = CheckState.Checked Then
                ' The horizontal cut guide is drawn 90 units below the row top, which falls inside
                ' the 100-unit row pitch.
                ev.Graphics.DrawLine(Pens.LightGray, 1, yPos + 90, 800, yPos + 90)
            End If

            ' Column 3 is the number of copies for the row. With a value of 3, PorActual runs 0,
            ' 1, 2, and at 2 (>= 3 - 1) the next row starts, so three labels are printed.
            If PorActual >= (Val(db1(3, linea).Value) - 1) Then
                linea = linea + 1
                PorActual = 0
            Else
                PorActual = PorActual + 1
            End If

            ' Cells sit at x 20, 180, 340, 500 and 660; after the label at 660 the position wraps
            ' to x 20 of the next row, 100 units lower, giving five labels per row.
            If leftMargin >= 640 Then
                yPos = yPos + 100
                leftMargin = 20
            Else
                If chkcut.CheckState = CheckState.Checked Then
                    ' The vertical cut guide runs at the cell's right edge, x + 150, down to y
                    ' 1020.
                    ev.Graphics.DrawLine(Pens.LightGray, leftMargin + 150, yPos + offY, leftMargin + 150, 1020)
                End If
                leftMargin = leftMargin + 160
            End If
            ' ItemsImpresos counts the whole job and ItemsActuales counts the current page.
            ItemsImpresos = ItemsImpresos + 1
            ItemsActuales = ItemsActuales + 1
        Loop
        F.Dispose()


        ' When the job total is reached, every counter is cleared so that a new print starts from
        ' zero, and printing stops. Otherwise only the per-page count is cleared and another page
        ' is requested, which resumes at the same linea and PorActual.
        If ItemsImpresos >= maximoTotal Then
            ItemsImpresos = 0
            ItemsActuales = 0
            yPos = 46
            leftMargin = 20
            ev.HasMorePages = False
        Else
            yPos = yPos + 20
            ItemsActuales = 0
            yPos = 46
            leftMargin = 20
            ev.HasMorePages = True
        End If

    End Sub

End Class
