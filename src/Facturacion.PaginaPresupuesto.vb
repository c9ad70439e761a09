' Prints a quote ("Presupuesto") as a PrintPage handler, one page per call: an optional title, the
' quote number and date, a client block, a column header, item rows read from objtt, and on the
' last page only, the tax and total block. Every position, font size and visible column comes from
' the plantilla controls. Paging depends on the fields ItemsImpresos (row index into objtt across
' all pages) and ItemsActuales (lines used on the current page), which keep their values between
' calls. HasMorePages stays True until the row index passes maximoTotal, and then both counters
' are reset. When mensajeNuevo1 is "Tipo 3", boxes and rules are drawn around the header, table
' and totals.
Imports MySql.Data.MySqlClient
Imports System.Math
Imports TfhkaNet
Imports System.ServiceModel
Imports System.IO.Ports

Partial Public Class Facturacion
    ''' <summary>
    ''' Expects the item data, totals and paging counters to be set before printing starts; it reads
    ''' them and changes only Cory, CorX and the two item counters.
    ''' </summary>
    Private Sub FpresuPuesto(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim CorY1 As Integer
        Dim a As Integer
        Dim SC1 As String
        Dim f1 As Integer
        Dim r As Rectangle
        Dim RectF1 As New System.Drawing.StringFormat()
        ' NoClip lets address text that is taller than its layout rectangle still be drawn, rather
        ' than being cut off at the rectangle's bottom edge.
        Dim format1 As New System.Drawing.StringFormat(Drawing.StringFormatFlags.NoClip)

        format1.Alignment = StringAlignment.Near
        ' With Far alignment and a point origin, the text ends at the given x, so labels drawn
        ' with RectF1 are right-aligned against that point.
        RectF1.Alignment = StringAlignment.Far

        ' Sets the top offset in steps of 20, for example t1 = 3 starts drawing at y = 60.
        Cory = CInt(plantilla.t1.Value) * 20
        CorX = ev.MarginBounds.Left - 70
        a = ev.MarginBounds.Top

        If plantilla.chktitulo.CheckState = CheckState.Checked Then
            ' TituloFactura draws the title and returns the y where the next content should start.
            Cory = TituloFactura(ev, Cory, CorX)
        End If

        ' a keeps the top y of the area that later vertical rules start from; the Tipo 3 branch
        ' moves it down to the table header.
        a = Cory

        If plantilla.chkblack.CheckState = CheckState.Checked Then
            ev.Graphics.DrawString("Presupuesto # " + NFacturaGeneral, New Font("Arial", 12, FontStyle.Bold), Brushes.Black, plantilla.e2.Value, Cory, RectF1)
            Cory += 20
        End If

        ev.Graphics.DrawString("Fecha: " + FechaEmite1.ToString, New Font("Arial", 8, FontStyle.Regular), Brushes.Black, plantilla.e2.Value, Cory, RectF1)

        Cory += 15
        ' f1 stores the top of the client block so the Tipo 3 box at a fixed height of 67 can be
        ' drawn around it.
        f1 = Cory
        Cory += 2

        ' Each label is right-aligned at e1 + 75 and its value starts at e1 + 80, leaving a 5-unit
        ' gap between them.
        ev.Graphics.DrawString(ClienteSTR.ToString, New Font("Arial", CInt(Val(plantilla.tf1.Value)), FontStyle.Regular), Brushes.Black, plantilla.e1.Value + 75, Cory, RectF1)

        ev.Graphics.DrawString(clinti1.ToString, New Font("Arial", CInt(Val(plantilla.tf1.Value)) + 1, FontStyle.Bold), Brushes.Black, CInt(plantilla.e1.Value) + 80, Cory)
        Cory += 15

        ev.Graphics.DrawString(IDpais.ToString + ": ", New Font("Arial", CInt(Val(plantilla.tf1.Value)), FontStyle.Regular), Brushes.Black, plantilla.e1.Value + 75, Cory, RectF1)

        ev.Graphics.DrawString(cii1.ToString, New Font("Arial", CInt(Val(plantilla.tf1.Value)) + 1, FontStyle.Bold), Brushes.Black, CInt(plantilla.e1.Value) + 80, Cory)

        ' In Visual Basic, comparing a string to Nothing with = is also true for an empty string,
        ' so the seller line appears only when Vendedor1 has text.
        If Not Vendedor1.ToString = Nothing Then
            ev.Graphics.DrawString("Vendedor:", New Font("Arial", CInt(Val(plantilla.tf1.Value)), FontStyle.Regular), Brushes.Black, CInt(plantilla.e1.Value) + 325, Cory, RectF1)
            ev.Graphics.DrawString(Vendedor1.ToString, New Font("Arial", CInt(Val(plantilla.tf1.Value)), FontStyle.Bold), Brushes.Black, CInt(plantilla.e1.Value) + 330, Cory)
        End If

        Cory += 15
        ev.Graphics.DrawString("Dirección:", New Font("Arial", CInt(Val(plantilla.tf1.Value) - 1), FontStyle.Bold), Brushes.Black, plantilla.e1.Value + 75, Cory, RectF1)
        ' The address wraps inside a box running from e1 + 80 to e2, two font sizes high; for
        ' example, e1 = 20, e2 = 500 and tf1 = 9 give x = 100, width 400 and height 18.
        r = New Rectangle(CInt(plantilla.e1.Value) + 80, Cory, CInt(Val(plantilla.e2.Value) - Val(CInt(plantilla.e1.Value) + 80)), CInt(Val(plantilla.tf1.Value) * 2))

        ev.Graphics.DrawString(diri1.ToString, New Font("Arial", CInt(Val(plantilla.tf1.Value) - 1), FontStyle.Regular), Brushes.Black, r, format1)

        Cory += 20
        ev.Graphics.DrawString("Teléfono:", New Font("Arial", CInt(Val(plantilla.tf1.Value) - 1), FontStyle.Bold), Brushes.Black, CInt(plantilla.e1.Value) + 75, Cory, RectF1)
        ev.Graphics.DrawString(tili1.ToString, New Font("Arial", CInt(Val(plantilla.tf1.Value) - 1), FontStyle.Regular), Brushes.Black, CInt(plantilla.e1.Value) + 80, Cory)
        Cory += 5

        If mensajeNuevo1.ToString = "Tipo 3" Then
            ev.Graphics.DrawRectangle(Pens.Black, CorX, f1, ev.MarginBounds.Width + 160 - CorX, 67)
            Cory += 5
        End If

        ' Adds t2 blank rows of 16 units between the client block and the table.
        Cory += 16 * CInt(plantilla.t2.Value)

        ''''''CUADRAR FACTURA
        If mensajeNuevo1.ToString = "Tipo 3" Then
            ' In Tipo 3 this rule is the top of the table box, and a is moved here so the column
            ' rules start at the header.
            ev.Graphics.DrawLine(Pens.Black, ev.MarginBounds.Left - 70, Cory, ev.MarginBounds.Width + 160, Cory)
            a = Cory
            Cory += 2
        End If

        If plantilla.chk1.CheckState = CheckState.Checked Then
            ev.Graphics.DrawString("Cantidad", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, plantilla.c1.Value, Cory, RectF1)
        End If

        If plantilla.chk2.CheckState = CheckState.Checked Then
            ev.Graphics.DrawString("Código", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, plantilla.c2.Value, Cory)
        End If

        ev.Graphics.DrawString("Descripción", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, plantilla.c3.Value, Cory)

        If plantilla.chk4.CheckState = CheckState.Checked Then
            ev.Graphics.DrawString("Garantía", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, plantilla.c4.Value, Cory)
        End If

        If plantilla.chk5.CheckState = CheckState.Checked Then
            ev.Graphics.DrawString("Precio " + Mone.ToString, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, plantilla.c5.Value, Cory, RectF1)
        End If

        If plantilla.chk6.CheckState = CheckState.Checked Then
            ev.Graphics.DrawString("Sub Total " + Mone.ToString, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, plantilla.c6.Value, Cory, RectF1)
        End If

        If plantilla.chk7.CheckState = CheckState.Checked Then
            ev.Graphics.DrawString(IVApais.ToString, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, plantilla.c7.Value, Cory, RectF1)
        End If

        ''''''CUADRAR FACTURA
        Cory += 15
        If mensajeNuevo1.ToString = "Tipo 3" Then
            ev.Graphics.DrawLine(Pens.Black, ev.MarginBounds.Left - 70, Cory, ev.MarginBounds.Width + 160, Cory)
            Cory += 3
        End If

        ' Fills rows until the per-page limit maxItems is reached; ItemsImpresos selects the objtt
        ' row and is not reset between pages.
        While ItemsActuales < maxItems

            ' Stops as soon as the last row has been printed, even if the page still has room.
            If ItemsImpresos > maximoTotal Then
                Exit While
            End If

            If plantilla.chk1.CheckState = CheckState.Checked Then

                Dim stUni As String = ""
                If plantilla.chktipouni.CheckState = CheckState.Checked Then
                    ' The unit text in column 6 is added after the quantity only when the unit
                    ' option is checked.
                    stUni = "  " & objtt(6, ItemsImpresos).Value
                End If

                ev.Graphics.DrawString(objtt(0, ItemsImpresos).Value & stUni, New Font("Arial", 8, FontStyle.Regular), Brushes.Black, plantilla.c1.Value, Cory, RectF1)

            End If

            If plantilla.chk2.CheckState = CheckState.Checked Then
                ' Codes are cut to nc2 characters so they do not overlap the description column.
                ev.Graphics.DrawString(Strings.Left(objtt(1, ItemsImpresos).Value, CInt(plantilla.nc2.Value)), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, plantilla.c2.Value, Cory)

            End If

            SC1 = objtt(2, ItemsImpresos).Value
            ev.Graphics.DrawString(Strings.Left(SC1, CInt(plantilla.nc3.Value)), New Font("Arial", CInt(Val(plantilla.tf2.Value)), FontStyle.Regular), Brushes.Black, plantilla.c3.Value, Cory)

            ' A description longer than nc3 wraps once and uses an extra page line; with nc3 = 30
            ' and 70 characters, characters 1–30 and 31–60 are printed and 61–70 are dropped.
            If SC1.Length > CInt(plantilla.nc3.Value) Then
                ItemsActuales += 1
                Cory += 15
                ' The remaining columns of this row are drawn on the second description line,
                ' because Cory has already moved down.
                ev.Graphics.DrawString(Mid(SC1, CInt(plantilla.nc3.Value) + 1, CInt(plantilla.nc3.Value)), New Font("Arial", CInt(Val(plantilla.tf2.Value)), FontStyle.Regular), Brushes.Black, plantilla.c3.Value, Cory)
            End If

            If plantilla.chk4.CheckState = CheckState.Checked Then
                ev.Graphics.DrawString(objtt(7, ItemsImpresos).Value, New Font("Arial", 8, FontStyle.Regular), Brushes.Black, plantilla.c4.Value, Cory)
            End If

            If plantilla.chk5.CheckState = CheckState.Checked Then
                ev.Graphics.DrawString(My_Formati(objtt(3, ItemsImpresos).Value, decTot, 1), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, plantilla.c5.Value, Cory, RectF1)
            End If

            If plantilla.chk6.CheckState = CheckState.Checked Then
                ev.Graphics.DrawString(My_Formati(objtt(4, ItemsImpresos).Value, decTot, 1), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, plantilla.c6.Value, Cory, RectF1)
            End If

            If plantilla.chk7.CheckState = CheckState.Checked Then

                ' Column 5 holds a rate code that picks Iva1, Iva2 or Iva3; any other code prints
                ' "(E)".
                If objtt(5, ItemsImpresos).Value = "IVA1" Then
                    ev.Graphics.DrawString(Iva1, New Font("Arial", 8, FontStyle.Regular), Brushes.Black, plantilla.c7.Value, Cory, RectF1)
                ElseIf objtt(5, ItemsImpresos).Value = "IVA2" Then
                    ev.Graphics.DrawString(Iva2, New Font("Arial", 8, FontStyle.Regular), Brushes.Black, plantilla.c7.Value, Cory, RectF1)
                ElseIf objtt(5, ItemsImpresos).Value = "IVA3" Then
                    ev.Graphics.DrawString(Iva3, New Font("Arial", 8, FontStyle.Regular), Brushes.Black, plantilla.c7.Value, Cory, RectF1)
                Else
                    ev.Graphics.DrawString("(E)", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, plantilla.c7.Value, Cory, RectF1)
                End If

            End If

            ItemsImpresos += 1
            ItemsActuales += 1
            Cory += 15

        End While

        ' Passing maximoTotal (the last row index) means this is the last page, so totals are
        ' printed. Otherwise the table is closed and another page is requested.
        If ItemsImpresos > maximoTotal Then

            ' Pads the last page to the full table height; for example, maxItems = 20 with 12
            ' lines used adds 8 × 15 = 120, so the totals keep the same position.
            Cory += Max(0, maxItems - ItemsActuales) * 15
            If mensajeNuevo1.ToString = "Tipo 3" Then
                ev.Graphics.DrawLine(Pens.Black, ev.MarginBounds.Left - 70, Cory, ev.MarginBounds.Width + 160, Cory)
                ' Vertical rules run from a (the table header) to the bottom of the table; only
                ' the quantity, price and subtotal columns get a separator, placed at their x + 5.
                ev.Graphics.DrawLine(Pens.Black, ev.MarginBounds.Left - 70, a, ev.MarginBounds.Left - 70, Cory)

                If plantilla.chk1.CheckState = CheckState.Checked Then ev.Graphics.DrawLine(Pens.Black, plantilla.c1.Value + 5, a, plantilla.c1.Value + 5, Cory)
                If plantilla.chk5.CheckState = CheckState.Checked Then ev.Graphics.DrawLine(Pens.Black, plantilla.c5.Value + 5, a, plantilla.c5.Value + 5, Cory)
                If plantilla.chk6.CheckState = CheckState.Checked Then ev.Graphics.DrawLine(Pens.Black, plantilla.c6.Value + 5, a, plantilla.c6.Value + 5, Cory)
                ev.Graphics.DrawLine(Pens.Black, ev.MarginBounds.Width + 160, a, ev.MarginBounds.Width + 160, Cory)

                ' a moves to the table bottom so the totals box rules start here.
                a = Cory

            End If
            Cory += 20

            If plantilla.chkmaxitems.CheckState = CheckState.Checked Then
                ev.Graphics.DrawString("Total Items " & ItemsImpresos, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, plantilla.e3.Value, Cory)
                Cory += 20
            End If

            ' CorY1 is a second cursor for the retention lines at e3, while Cory continues down
            ' the totals at e4, so the two blocks print side by side from the same y.
            CorY1 = Cory

            If retIva > 0 Then
                ' Printed only when retIva is positive; the "(75%)" text is fixed and is not
                ' calculated here.
                ev.Graphics.DrawString("Total Monto " + IVApais.ToString + " a Retener (75%) " + Mone.ToString + "   " + My_Formati(retIva, decTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, plantilla.e3.Value, CorY1)
                CorY1 += 18
            End If

            If retIslr > 0 Then
                ev.Graphics.DrawString("Total Monto ISLR a Retener " + Mone.ToString + "   " + My_Formati(retIslr, decTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, plantilla.e3.Value, CorY1)
                CorY1 += 18
            End If

            ' The subtotal label sits at e4 and its amount is right-aligned at e4 + 250; the lines
            ' that follow use the same two positions.
            ev.Graphics.DrawString("SUB TOTAL ", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, plantilla.e4.Value, Cory)
            ev.Graphics.DrawString(My_Formati(montoSub, decTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, plantilla.e4.Value + 250, Cory, RectF1)
            Cory += 20

            ' The exempt line is skipped when be is zero or negative.
            If be > 0 Then


                ev.Graphics.DrawString("TOTAL EXENTO ", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, plantilla.e4.Value, Cory)
                ev.Graphics.DrawString(My_Formati(be, decTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, plantilla.e4.Value + 250, Cory, RectF1)
                Cory += 20
            End If

            If b1 > 0 Then
                ' Each rate line shows the rate and its base from b1 on the left, and the matching
                ' amount from i1 on the right; lines with a zero base are left out.
                ev.Graphics.DrawString(IVApais.ToString & " " & Iva1 & " % Sobre B.I. " & My_Formati(b1, decTot, 1), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, plantilla.e4.Value, Cory)
                ev.Graphics.DrawString(My_Formati(i1, decTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, plantilla.e4.Value + 250, Cory, RectF1)
                Cory += 20
            End If

            If b2 > 0 Then
                ev.Graphics.DrawString(IVApais.ToString & " " & Iva2 & " % Sobre B.I. " & My_Formati(b2, decTot, 1), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, plantilla.e4.Value, Cory)
                ev.Graphics.DrawString(My_Formati(i2, decTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, plantilla.e4.Value + 250, Cory, RectF1)
                Cory += 20
            End If

            If b3 > 0 Then
                ev.Graphics.DrawString(IVApais.ToString & " " & Iva3 & " % Sobre B.I. " & My_Formati(b3, decTot, 1), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, plantilla.e4.Value, Cory)
                ev.Graphics.DrawString(My_Formati(i3, decTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, plantilla.e4.Value + 250, Cory, RectF1)
                Cory += 20
            End If

            ev.Graphics.DrawString("TOTAL " + Mone.ToString, New Font("Arial", 14, FontStyle.Bold), Brushes.Black, plantilla.e4.Value, Cory)
            ' montoApagar1 is the printed total and is also passed to Num2Text below.
            ev.Graphics.DrawString(My_Formati(montoApagar1, decTot, 1), New Font("Arial", 14, FontStyle.Bold), Brushes.Black, plantilla.e4.Value + 250, Cory, RectF1)
            Cory += 20

            ''''''CUADRAR FACTURA
            If mensajeNuevo1.ToString = "Tipo 3" Then
                Cory += 10
                ev.Graphics.DrawLine(Pens.Black, ev.MarginBounds.Left - 70, a, ev.MarginBounds.Left - 70, Cory)
                ' This rule at e4 − 5 separates the left notes column from the totals column
                ' inside the box.
                ev.Graphics.DrawLine(Pens.Black, plantilla.e4.Value - 5, a, plantilla.e4.Value - 5, Cory)
                ev.Graphics.DrawLine(Pens.Black, ev.MarginBounds.Width + 160, a, ev.MarginBounds.Width + 160, Cory)
                ev.Graphics.DrawLine(Pens.Black, ev.MarginBounds.Left - 70, Cory, ev.MarginBounds.Width + 160, Cory)
            End If

            If plantilla.chktotal.CheckState = CheckState.Checked Then
                Cory += 10

                ' Num2Text turns the total into words after the currency name.
                ev.Graphics.DrawString("Son " + Mone.ToString + " " + Num2Text(montoApagar1), New Font("Arial", 10, FontStyle.Regular), Brushes.Black, plantilla.e3.Value, Cory)

            End If

            If Not mensajePre.ToString = Nothing Then
                Cory += 20
                ' The message prints 140 characters on the first line; Mid with no length puts all
                ' of the rest on one second line, however long it is.
                ev.Graphics.DrawString(Strings.Left(mensajePre.ToString, 140), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, plantilla.e3.Value, Cory)

                If mensajePre.Length > 140 Then
                    Cory += 18
                    ev.Graphics.DrawString(Mid(mensajePre.ToString, 141), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, plantilla.e3.Value, Cory)
                End If

            End If

            Cory = Cory + (Val(plantilla.t4.Value) * 20)

            ' The counters are reset so the next print job starts again from row 0.
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            Cory = 20

            ' Ends the print job, because every row and the totals have been printed.
            ev.HasMorePages = False

            Exit Sub

        Else

            ''''''CUADRAR FACTURA
            If mensajeNuevo1.ToString = "Tipo 3" Then

                ' Closes the table box on this continued page using the same rules as the last
                ' page, without the totals.
                ev.Graphics.DrawLine(Pens.Black, ev.MarginBounds.Left - 70, Cory, ev.MarginBounds.Width + 160, Cory)
                ev.Graphics.DrawLine(Pens.Black, ev.MarginBounds.Left - 70, a, ev.MarginBounds.Left - 70, Cory)
                If plantilla.chk1.CheckState = CheckState.Checked Then ev.Graphics.DrawLine(Pens.Black, plantilla.c1.Value + 5, a, plantilla.c1.Value + 5, Cory)
                If plantilla.chk5.CheckState = CheckState.Checked Then ev.Graphics.DrawLine(Pens.Black, plantilla.c5.Value + 5, a, plantilla.c5.Value + 5, Cory)
                If plantilla.chk6.CheckState = CheckState.Checked Then ev.Graphics.DrawLine(Pens.Black, plantilla.c6.Value + 5, a, plantilla.c6.Value + 5, Cory)
                ev.Graphics.DrawLine(Pens.Black, ev.MarginBounds.Width + 160, a, ev.MarginBounds.Width + 160, Cory)
                Cory += 5

            End If

            ' The count shown is the number of rows printed so far across all pages, not just this
            ' page.
            If plantilla.chkmaxitems.CheckState = CheckState.Checked Then
                ev.Graphics.DrawString("Items Impresos " & ItemsImpresos & ",  Continua en la siguiente página ", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, plantilla.e3.Value, Cory)
            End If

            ' Only the per-page count is reset; ItemsImpresos is kept so the next page continues
            ' from the next unprinted row.
            ItemsActuales = 0
            Cory = 20

            ' Makes the print engine call this handler again for the next page.
            ev.HasMorePages = True

        End If

    End Sub

End Class
