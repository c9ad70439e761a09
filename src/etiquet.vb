' Prints price labels from the rows of grid db1 through one PrintPage handler, rs1, which lays
' labels out three to a row and keeps its place across pages in form-level counters. For each
' label it reads the tax category, works out net price, tax and total, and can add an amount
' converted between two currency labels. It then draws an optional company line, a barcode, up to
' three configurable text lines and a date, moving down by each font's height. Each grid row is
' repeated as many times as its column 3 says, and pages are requested until maximoTotal labels
' are drawn.
Imports System.Drawing.Printing

Partial Public Class etiquet
    Inherits System.Windows.Forms.Form

#Region "line print"
    ''' <summary>
    ''' Largest number of labels drawn on one page; the loop in rs1 stops once ItemsActuales reaches
    ''' it.
    ''' </summary>
    Dim maxItems As Integer
    ''' <summary>
    ''' Labels drawn so far in the whole print run; it survives across pages and is cleared only
    ''' when it reaches maximoTotal.
    ''' </summary>
    Dim ItemsImpresos As Integer
    ''' <summary>
    ''' Labels drawn on the current page; it is reset to 0 at the end of every page.
    ''' </summary>
    Dim ItemsActuales As Integer
    ''' <summary>
    ''' Total labels to print in the run; reaching it ends the job with HasMorePages = False.
    ''' </summary>
    Dim maximoTotal As Integer
    ''' <summary>
    ''' Copies already drawn of the current grid row, counted from 0 and compared against column 3
    ''' of that row.
    ''' </summary>
    Dim PorActual As Integer
    ''' <summary>
    ''' Index of the grid row being printed; it carries over between pages, and rs1 itself never
    ''' resets it.
    ''' </summary>
    Dim linea As Integer
    ''' <summary>
    ''' Barcode image width and height, recomputed for each label from Vwidth and Vheigh.
    ''' </summary>
    Dim sizecodeW As Short
    Dim sizecodeH As Short
    ''' <summary>
    ''' Label width and height in page units; rs1 sets them to 200 and 80 on every call.
    ''' </summary>
    Dim Vwidth As Integer
    Dim Vheigh As Integer

    Private Sub rs1(ByVal sender As Object, ByVal ev As PrintPageEventArgs)

        Dim YPos As Integer
        ' XPos is the label's left edge and ancho its top edge; YPos is the offset down from ancho
        ' inside the current label.
        Dim XPos As Integer = 20
        Dim ancho As Integer = 40
        Dim theFont As Font
        Dim format1 As New StringFormat()
        Dim format2 As New StringFormat(StringFormatFlags.NoClip)
        Dim format3 As New StringFormat(StringFormatFlags.NoClip)
        theFont = New Font("Arial", 8, FontStyle.Regular)
        format1.Alignment = StringAlignment.Far
        format2.Alignment = StringAlignment.Center
        format3.Alignment = StringAlignment.Near
        ' The heading for the total line; once the reconversion option replaces it, the new
        ' heading stays for the rest of the page.
        Dim tit As String = "TOTAL A PAGAR " + Mone.ToString
        Dim txt As String
        Dim valIva As Double
        Dim itm As Double
        Dim ivva As String
        Dim totales As Double
        Dim total As Double
        Dim xtotal As String
        Dim reconer As String
        'altura y ancho etiquetas
        Vwidth = 200
        Vheigh = 80
        ' Each pass draws one label and stops at the per-page limit or at the run total, whichever
        ' comes first.
        While ItemsActuales < maxItems And ItemsImpresos < maximoTotal
            'iva
            If db1.Item(6, linea).Value = "IVA1" Then
                valIva = Iva1
            ElseIf db1.Item(6, linea).Value = "IVA2" Then
                valIva = Iva2
            ElseIf db1.Item(6, linea).Value = "IVA3" Then
                valIva = Iva3
            Else
                valIva = 0
            End If
            ' Cleared for each label so a conversion text from the previous label is never carried
            ' over.
            reconer = ""
            ' With tax shown, the price text holds the net amount and separate tax and total lines
            ' are prepared; without it, only the price is printed.
            If chkiva.CheckState = CheckState.Checked Then
                If db1.Item(6, linea).Value = "EXENTO" Then
                    ivva = "PRODUCTO EXENTO"
                    ' Exempt items print the grid price unchanged as both price and total, with
                    ' zero tax.
                    itm = CDbl(db1.Item(2, linea).Value)
                    totales = 0
                    total = itm
                    txt = txtprex.Text + " " + Mone.ToString + " " + Format(itm, "#,##0.00")
                Else
                    If yesIva = True Then
                        ' Divides a tax-inclusive price by 1 plus the rate. The rate is
                        ' formatted as two digits and two decimals, any comma or dot is
                        ' dropped, and "1." is put in front, so 16 gives "1.1600", read as 1.16,
                        ' and 12.5 gives 1.125. A price of 116 then yields 100 net and 16 tax.
                        ' Only rates below 100 fit this two-digit pattern.
                        itm = Math.Round(CDbl(db1.Item(2, linea).Value) / Val("1." & Replace(Replace(Format(valIva, "00.00"), ",", ""), ".", "")), decTot)
                        ' Tax is the net price times the rate over 100, so a net price of 100 at
                        ' 16 gives 16, and the total stays the grid price of 116.
                        totales = Math.Round((itm * CDbl(Format(valIva, "00.00"))) / 100, decTot)
                        total = Math.Round(CDbl(db1.Item(2, linea).Value), decTot)
                    Else
                        ' Here the grid price is taken as net, and tax is added on top: 50 at a
                        ' rate of 12 gives tax 6 and total 56.
                        itm = Math.Round(CDbl(db1.Item(2, linea).Value), decTot)
                        totales = Math.Round((itm * CDbl(Format(valIva, "00.00"))) / 100, decTot)
                        total = Math.Round(itm + totales, decTot)
                    End If
                    ' Builds the tax line as tax label, rate with two decimals, percent sign,
                    ' currency and tax amount.
                    ivva = " " + IVApais.ToString & " " & Format(valIva, "0.00") & "% " + Mone.ToString + " " & totales
                    txt = txtprex.Text + " " + Mone.ToString + " " + Format(itm, "#,##0.00")
                End If
                ' The conversion option appends the total expressed in the other currency label,
                ' using a fixed factor of 100000.
                If chkreconer.CheckState = CheckState.Checked Then
                    tit = "Total " + Mone.ToString
                    If Mone.ToString = "Bs." Then
                        ' Dividing by 100000 turns a total of 250000 into 2.5 in the second label.
                        reconer = " / Bs.S. " & My_Formati(total / 100000, decTot, 1)
                    End If
                    If Mone.ToString = "Bs.S." Then
                        ' The reverse case multiplies, so 2.5 becomes 250000.
                        reconer = " / Bs." & My_Formati(total * 100000, decTot, 1)
                    End If
                End If
                xtotal = tit + " " + Format(total, "#,##0.00") + reconer

            Else
                ' Without tax, the conversion text is joined straight onto the price line, and the
                ' tax and total lines are left empty so nothing extra is drawn.
                itm = Math.Round(CDbl(db1.Item(2, linea).Value), decTot)
                If chkreconer.CheckState = CheckState.Checked Then
                    tit = "Total " + Mone.ToString
                    If Mone.ToString = "Bs." Then
                        reconer = " / Bs.S. " & My_Formati(itm / 100000, decTot, 1)
                    End If
                    If Mone.ToString = "Bs.S." Then
                        reconer = " / Bs." & My_Formati(itm * 100000, decTot, 1)
                    End If
                End If
                txt = txtprex.Text + " " + Mone.ToString + " " + Format(itm, "#,##0.00") + reconer
                ivva = ""
                xtotal = ""
            End If
            ' Records which of the three text lines shows the price, so the tax and total lines
            ' are drawn directly under that line only.
            Dim Tpaso As Short
            'datos de la empresa
            If chkdatos.CheckState = CheckState.Checked Then
                ' Each section disposes the previous font before creating its own, so only one
                ' Font is held at a time.
                theFont.Dispose()
                theFont = New Font("Arial", 4, FontStyle.Regular)
                'Definimos un rectadungulo que será en el que mostraremos el item
                Dim pNombreEmpresa As New Rectangle(XPos, ancho + (YPos), Vwidth - 10, theFont.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(NombreEmpresa.ToString & " " + RifEmpresa.ToString, theFont, Brushes.Black, pNombreEmpresa, format2)
                'Pasar a siguiente posicion del PTR
                YPos += theFont.GetHeight(ev.Graphics)
            End If


            ' With a width of 200, auxW is 20 and the barcode is 160 wide and 40 high, drawn 20 in
            ' from the left so it sits centred in the label.
            Dim auxW As Integer = Vwidth / 10
            sizecodeW = Vwidth - (auxW * 2)
            sizecodeH = Vheigh / 2
            'Barras
            If chkbarra.CheckState = CheckState.Checked Then
                ' Column 0 supplies the barcode value; the vertical step after the image differs
                ' by symbology, 38 for Code39 and EAN13 and 30 for Code128.
                If ComboBox1.Text = "Code39" Then
                    Dim b As New Code39
                    Using imgCode As Image = b.Generate(CStr(db1.Item(0, linea).Value))
                        ev.Graphics.DrawImage(imgCode, XPos + auxW, ancho + (YPos), sizecodeW, sizecodeH)
                    End Using
                    YPos = YPos + (sizecodeH - 2)
                Else
                    If ComboBox1.Text = "Ean13" Then
                        ' The EAN13 choice falls back to Code128 when the value is not numeric or
                        ' has fewer than 13 characters.
                        If Not IsNumeric(db1.Item(0, linea).Value) Or (CStr(db1.Item(0, linea).Value)).Length < 13 Then
                            Dim b As New Code128_CharacterSetB
                            Using imgCode As Image = b.Generate(CStr(db1.Item(0, linea).Value), True)
                                ev.Graphics.DrawImage(imgCode, XPos + auxW, ancho + (YPos), sizecodeW, sizecodeH)
                            End Using
                            YPos = YPos + (sizecodeH - 10)
                        Else
                            Dim b As New EAN13
                            Using imgCode As Image = b.Generate(CStr(db1.Item(0, linea).Value))
                                ev.Graphics.DrawImage(imgCode, XPos + auxW, ancho + (YPos), sizecodeW, sizecodeH)
                            End Using
                            YPos = YPos + (sizecodeH - 2)
                        End If

                    Else
                        ' Any other combo text is overwritten with Code128 and printed that way.
                        ComboBox1.Text = "Code128"
                        Dim b As New Code128_CharacterSetB
                        Using imgCode As Image = b.Generate(CStr(db1.Item(0, linea).Value), True)
                            ev.Graphics.DrawImage(imgCode, XPos + auxW, ancho + (YPos), sizecodeW, sizecodeH)
                        End Using
                        YPos = YPos + (sizecodeH - 10)
                    End If
                End If
            End If
            Dim theString As New System.Text.StringBuilder
            Dim Ltype As FontStyle
            'linea 1
            If chkl1.CheckState = CheckState.Checked Then
                Dim Tiva As String = ""
                Dim Ttot As String = ""
                If txtli1.Text = "Codigo" Then
                    theString.Length = 0
                    theString.Append(db1.Item(0, linea).Value)
                    Ltype = FontStyle.Bold
                ElseIf txtli1.Text = "Descripción" Then
                    theString.Length = 0
                    theString.Append(Strings.Left(CStr(db1.Item(1, linea).Value), 30))
                    Ltype = FontStyle.Regular
                ElseIf txtli1.Text = "Referencia" Then
                    theString.Length = 0
                    theString.Append("Ref: " + Strings.Left(CStr(db1.Item(4, linea).Value), 30))
                    Ltype = FontStyle.Regular
                ElseIf txtli1.Text = "Precio" Then
                    theString.Length = 0
                    theString.Append(txt)
                    Ltype = FontStyle.Bold
                    Tiva = ivva
                    Ttot = xtotal
                    Tpaso = 1
                End If

                ' Font style is bold for code and price and regular for the other fields.
                theFont.Dispose()
                theFont = New Font("Arial", CSng(nu1.Value), Ltype)
                'Definimos un rectadungulo que será en el que mostraremos el item
                Dim p As New Rectangle(XPos, ancho + (YPos), Vwidth - 10, theFont.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(theString.ToString, theFont, Brushes.Black, p, format2)
                'Pasar a siguiente posicion del PTR
                YPos += theFont.GetHeight(ev.Graphics)
                ' The tax and total lines reuse this line's font and are skipped when empty, as in
                ' the untaxed and exempt cases.
                If Tpaso = 1 Then
                    If Tiva.Length > 0 Then
                        'Definimos un rectadungulo que será en el que mostraremos el item
                        Dim p3 As New Rectangle(XPos, ancho + (YPos), Vwidth - 10, theFont.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(Tiva, theFont, Brushes.Black, p3, format2)
                        'Pasar a siguiente posicion del PTR
                        YPos += theFont.GetHeight(ev.Graphics)
                    End If
                    If Ttot.Length > 0 Then
                        Dim p4 As New Rectangle(XPos, ancho + (YPos), Vwidth - 10, theFont.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(Ttot, theFont, Brushes.Black, p4, format2)
                        'Pasar a siguiente posicion del PTR
                        YPos += theFont.GetHeight(ev.Graphics)
                    End If
                End If
            End If

            'linea 2
            If chkl2.CheckState = CheckState.Checked Then
                Dim Tiva As String = ""
                Dim Ttot As String = ""
                If txtli2.Text = "Codigo" Then
                    theString.Length = 0
                    theString.Append(db1.Item(0, linea).Value)
                    Ltype = FontStyle.Bold
                ElseIf txtli2.Text = "Descripción" Then
                    theString.Length = 0
                    theString.Append(Strings.Left(CStr(db1.Item(1, linea).Value), 30))
                    Ltype = FontStyle.Regular
                ElseIf txtli2.Text = "Referencia" Then
                    theString.Length = 0
                    theString.Append("Ref: " + Strings.Left(CStr(db1.Item(4, linea).Value), 30))
                    Ltype = FontStyle.Regular
                ElseIf txtli2.Text = "Precio" Then
                    theString.Length = 0
                    theString.Append(txt)
                    Ltype = FontStyle.Bold
                    Tiva = ivva
                    Ttot = xtotal
                    Tpaso = 2
                End If

                theFont.Dispose()
                theFont = New Font("Arial", CSng(nu2.Value), Ltype)
                'Definimos un rectadungulo que será en el que mostraremos el item
                Dim p As New Rectangle(XPos, ancho + (YPos), Vwidth - 10, theFont.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(theString.ToString, theFont, Brushes.Black, p, format2)
                'Pasar a siguiente posicion del PTR
                YPos += theFont.GetHeight(ev.Graphics)
                If Tpaso = 2 Then
                    If Tiva.Length > 0 Then
                        'Definimos un rectadungulo que será en el que mostraremos el item
                        Dim p3 As New Rectangle(XPos, ancho + (YPos), Vwidth - 10, theFont.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(Tiva, theFont, Brushes.Black, p3, format2)
                        'Pasar a siguiente posicion del PTR
                        YPos += theFont.GetHeight(ev.Graphics)
                    End If
                    If Ttot.Length > 0 Then
                        Dim p4 As New Rectangle(XPos, ancho + (YPos), Vwidth - 10, theFont.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(Ttot, theFont, Brushes.Black, p4, format2)
                        'Pasar a siguiente posicion del PTR
                        YPos += theFont.GetHeight(ev.Graphics)
                    End If
                End If
            End If

            'linea3
            If chkl3.CheckState = CheckState.Checked Then
                Dim Tiva As String = ""
                Dim Ttot As String = ""
                If txtli3.Text = "Codigo" Then
                    theString.Length = 0
                    theString.Append(db1.Item(0, linea).Value)
                    Ltype = FontStyle.Bold
                ElseIf txtli3.Text = "Descripción" Then
                    theString.Length = 0
                    theString.Append(Strings.Left(CStr(db1.Item(1, linea).Value), 30))
                    Ltype = FontStyle.Regular
                ElseIf txtli3.Text = "Referencia" Then
                    theString.Length = 0
                    theString.Append("Ref: " + Strings.Left(CStr(db1.Item(4, linea).Value), 30))
                    Ltype = FontStyle.Regular
                ElseIf txtli3.Text = "Precio" Then
                    theString.Length = 0
                    theString.Append(txt)
                    Ltype = FontStyle.Bold
                    Tiva = ivva
                    Ttot = xtotal
                    Tpaso = 3
                End If

                theFont.Dispose()
                theFont = New Font("Arial", CSng(nu3.Value), Ltype)
                'Definimos un rectadungulo que será en el que mostraremos el item
                Dim p As New Rectangle(XPos, ancho + (YPos), Vwidth - 10, theFont.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(theString.ToString, theFont, Brushes.Black, p, format2)
                'Pasar a siguiente posicion del PTR
                YPos += theFont.GetHeight(ev.Graphics)
                If Tpaso = 3 Then
                    If Tiva.Length > 0 Then
                        'Definimos un rectadungulo que será en el que mostraremos el item
                        Dim p3 As New Rectangle(XPos, ancho + (YPos), Vwidth - 10, theFont.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(Tiva, theFont, Brushes.Black, p3, format2)
                        'Pasar a siguiente posicion del PTR
                        YPos += theFont.GetHeight(ev.Graphics)
                    End If
                    If Ttot.Length > 0 Then
                        Dim p4 As New Rectangle(XPos, ancho + (YPos), Vwidth - 10, theFont.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(Ttot, theFont, Brushes.Black, p4, format2)
                        'Pasar a siguiente posicion del PTR
                        YPos += theFont.GetHeight(ev.Graphics)
                    End If
                End If
            End If

            If chkfecha.CheckState = CheckState.Checked Then
                theFont.Dispose()
                theFont = New Font("Arial", 5, FontStyle.Regular)
                Dim elvalor As String
                ' The date comes from column 5, cut to 12 characters, or from main.lblfecaja when
                ' the cell is empty.
                If db1.Item(5, linea).Value <> "" Then
                    elvalor = Strings.Left(CStr(db1.Item(5, linea).Value), 12)
                Else
                    elvalor = main.lblfecaja.Text
                End If
                theString.Length = 0
                ' For country code 862 only two 2-character pieces are kept, from positions 4 and
                ' 9; a value laid out as 25/03/2024 prints 03/24.
                If MyCodeCountry = 862 Then
                    theString.Append("Fecha: " + Mid(elvalor, 4, 2) + "/" + Mid(elvalor, 9, 2))
                Else
                    theString.Append("Fecha: " + Strings.Left(elvalor, 12))
                End If
                'Definimos un rectadungulo que será en el que mostraremos el item
                Dim p5 As New Rectangle(XPos, ancho + (YPos), Vwidth - 10, theFont.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(theString.ToString, theFont, Brushes.Black, p5, format2)
                'Pasar a siguiente posicion del PTR
                YPos += theFont.GetHeight(ev.Graphics)
            End If


            ' YPos goes back to 0 so the next label starts at its own top edge.
            YPos = 0
            If chkcut.CheckState = CheckState.Checked Then
                ' The horizontal cut line sits 90 below the row's top, just above the next row,
                ' which starts 100 lower.
                ev.Graphics.DrawLine(System.Drawing.Pens.LightGray, 1, ancho + 90, 800, ancho + 90)
            End If

            'horizontal
            If PorActual >= Val(db1.Item(3, linea).Value) - 1 Then
                linea += 1
                PorActual = 0
            Else
                PorActual += 1
            End If
            ' Columns sit at X = 20, 300 and 580; after the third, the next label wraps to a new
            ' row 100 lower.
            If XPos >= 560 Then
                ancho += 100
                XPos = 20
            Else
                If chkcut.CheckState = CheckState.Checked Then
                    ' Vertical cut lines are drawn only between columns, 250 to the right of the
                    ' label's left edge, down to 1020.
                    ev.Graphics.DrawLine(System.Drawing.Pens.LightGray, XPos + 250, ancho + YPos, XPos + 250, 1020)
                End If
                XPos += 280
            End If
            ItemsImpresos += 1
            ItemsActuales += 1

        End While
        theFont.Dispose()
        'VerticalId
        If ItemsImpresos >= maximoTotal Then
            ItemsImpresos = 0
            ItemsActuales = 0
            ancho = 40
            XPos = 20
            ev.HasMorePages = False
        Else
            ancho += 20
            ItemsActuales = 0
            XPos = 20
            ancho = 40
            ev.HasMorePages = True
        End If
    End Sub
#End Region

End Class
