' Draws one page of a delivery order as a PrintPage handler of Facturacion, and the print document
' calls OrdendeEntrega1 again for each page until it sets HasMorePages to False. Positions, column
' offsets, the address font size and which sections appear all come from numeric and checkbox
' controls on plantilla, while the header, receiver and total values come from class fields and
' modMaster. Cond_pago1 switches between a transfer layout with no prices and an invoice-linked
' layout with prices, tax codes and totals, and it also changes which objtt column holds each item
' value. Cory is the shared vertical cursor, and ItemsImpresos and ItemsActuales carry paging
' state from one call to the next.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Font
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Drawing.PointF

Imports System.Data.SqlClient

Imports JalvaFen.modMaster


Partial Public Class Facturacion

    ''' <summary>
    ''' Uses page-level state instead of local variables. ItemsImpresos is the next objtt column to
    ''' print across the whole job, ItemsActuales counts lines used on the current page, and Cory
    ''' moves down the page in steps of 20 units per text row.
    ''' </summary>
    Private Sub OrdendeEntrega1(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        ' With Far alignment, the x passed to DrawString is the right edge of the text, so every
        ' string drawn with this format ends at that x, for example at e2 or at a column offset.
        Dim textoformateado2 As New StringFormat
        textoformateado2.Alignment = StringAlignment.Far
        Dim strFormat As New StringFormat(StringFormatFlags.NoClip)
        strFormat.Alignment = StringAlignment.Near
        Dim rectf1 As Rectangle
        ' t1 is the top margin counted in rows, so t1 = 3 starts the page at y = 60.
        Cory = CInt(plantilla.t1.Value) * 20
        If plantilla.chktitulo.CheckState = CheckState.Checked Then

            ev.Graphics.DrawString(modMaster.NombreEmpresa.ToString(), New Font("Arial", 12, FontStyle.Bold), Brushes.Blue, 20, Cory)
            Cory += 20
            ev.Graphics.DrawString(modMaster.IDpais.ToString() & ": " & modMaster.RifEmpresa.ToString(), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, 20, Cory)
            Cory += 20
            ' The rule runs from x = 20 to e2, which is the same right edge the right-aligned
            ' header lines below use.
            ev.Graphics.DrawLine(Pens.Gray, 20, Cory, CSng(plantilla.e2.Value), Cory)
            Cory += 5
            ev.Graphics.DrawString(modMaster.DirEmpresa.ToString(), New Font("Arial", 6, FontStyle.Regular), Brushes.Black, 20, Cory)
            Cory += 10
            ev.Graphics.DrawString(modMaster.TelEmpresa.ToString(), New Font("Arial", 6, FontStyle.Regular), Brushes.Black, 20, Cory)
            Cory += 20

        End If
        If plantilla.chkblack.CheckState = CheckState.Checked Then
            ' Drawn one row below Cory without moving it. The Cory += 20 that follows runs whether
            ' or not the title is shown, so the lines below keep the same place either way.
            ev.Graphics.DrawString("ORDEN DE ENTREGA # " & modMaster.NordenEntrega, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, CSng(plantilla.e2.Value), Cory + 20, textoformateado2)
        End If
        Cory += 20

        ' Lines in this block are placed at offsets from a single Cory (+20, +40, +60…) rather
        ' than by moving the cursor after each one. Cory only advances by 140 once the whole
        ' receiver block has been drawn.
        ev.Graphics.DrawString("Fecha Emisión: " & FechaEmite1.ToString(), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, CSng(plantilla.e2.Value), Cory + 20, textoformateado2)
        ' In transfer mode the order is labelled as not being a sale. Otherwise it names the
        ' invoice number held in modMaster.NFacturaGeneral.
        If Cond_pago1 = True Then
            ev.Graphics.DrawString("Traslado, No Representa ninguna venta", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, CSng(plantilla.e2.Value), Cory + 40, textoformateado2)
        Else
            ev.Graphics.DrawString("Correpondiente a la Factura # " & modMaster.NFacturaGeneral, New Font("Arial", 8, FontStyle.Regular), Brushes.Black, CSng(plantilla.e2.Value), Cory + 40, textoformateado2)

        End If
        Cory += 20
        ' After the Cory += 20 above, Cory + 40 places the reason one row below the transfer or
        ' invoice line. It shares that row with the "Receptor" label, which is drawn on the left
        ' at e1.
        ev.Graphics.DrawString("Motivo: " & MontosPagos1.ToString() & ", " & mensajeNuevo1.ToString(), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, CSng(plantilla.e2.Value), Cory + 40, textoformateado2)

        ev.Graphics.DrawString("Receptor: ", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, CSng(plantilla.e1.Value), Cory + 40)
        ev.Graphics.DrawString(modMaster.ClienteSTR.ToString(), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, CSng(plantilla.e1.Value), Cory + 60)

        ' The label column starts at e1 and the value column starts 80 units to the right of it.
        ' Phone and seller fields sit at fixed offsets from e1 on the same row.
        ev.Graphics.DrawString(clinti1.ToString(), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, CInt(plantilla.e1.Value) + 80, Cory + 60)
        ev.Graphics.DrawString(modMaster.IDpais.ToString() & ": ", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, CSng(plantilla.e1.Value), Cory + 80)
        ev.Graphics.DrawString(cii1.ToString(), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, CInt(plantilla.e1.Value) + 80, Cory + 80)
        If tili1.ToString() <> vbNullString Then
            ev.Graphics.DrawString("Telefono:", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, CInt(plantilla.e1.Value) + 250, Cory + 80)
            ev.Graphics.DrawString(tili1.ToString(), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, CInt(plantilla.e1.Value) + 330, Cory + 80)

        End If

        If Vendedor1.ToString() <> vbNullString Then
            ' In transfer mode the person is always shown under "Atención" when present. In
            ' invoice mode the same value is shown as "Vendedor" only if chkvended is checked.
            If Cond_pago1 = True Then
                ev.Graphics.DrawString("Atención: ", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, CInt(plantilla.e1.Value) + 520, Cory + 80)
                ev.Graphics.DrawString(Vendedor1.ToString(), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, CInt(plantilla.e1.Value) + 580, Cory + 80)
            Else
                If Vendedor1.ToString() <> vbNullString And plantilla.chkvended.CheckState = CheckState.Checked Then
                    ev.Graphics.DrawString("Vendedor:", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, CInt(plantilla.e1.Value) + 500, Cory + 80)
                    ev.Graphics.DrawString(Vendedor1.ToString, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, CInt(plantilla.e1.Value) + 580, Cory + 80)
                End If

            End If

        End If
        ev.Graphics.DrawString("Dirección:", New Font("Arial", CInt(Val(plantilla.tf1.Value)), FontStyle.Regular), Brushes.Black, CSng(plantilla.e1.Value), Cory + 100)

        ' The address box starts at the value column and ends at e2, and its height is twice the
        ' tf1 font size. Text wraps at the box width, and the NoClip flag lets text reaching
        ' outside the box still be drawn.
        rectf1 = New Rectangle(CInt(plantilla.e1.Value) + 80, Cory + 100, Val(plantilla.e2.Value) - Val(CInt(plantilla.e1.Value) + 80), Val(plantilla.tf1.Value) * 2)
        ev.Graphics.DrawString(diri1.ToString(), New Font("Arial", CInt(Val(plantilla.tf1.Value))), Brushes.Black, rectf1, strFormat)

        If Transportes1.ToString() <> vbNullString Then
            ev.Graphics.DrawString("Transporte: ", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, CInt(plantilla.e1.Value), Cory + 120)
            ' Only the first 50 characters of the transport are shown here. The transfer block
            ' further down prints the full string.
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Transportes1.ToString(), 50), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, CInt(plantilla.e1.Value) + 130, Cory + 120)
        End If
        Cory += 140
        ' Extra transfer-only rows hold origin (det_pago1), destination (FechaVence1), total with
        ' currency, item count (prdes1), transport and approximate weight. Their values are drawn
        ' as the fields hold them, without My_Formati.
        If Cond_pago1 = True Then


            ev.Graphics.DrawString("Origen:", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, CInt(plantilla.e1.Value), Cory)
            ev.Graphics.DrawString(det_pago1.ToString(), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, CInt(plantilla.e1.Value) + 80, Cory)
            ev.Graphics.DrawString("Destino: ", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, CInt(plantilla.e1.Value) + 300, Cory)
            ev.Graphics.DrawString(FechaVence1.ToString(), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, CInt(plantilla.e1.Value) + 380, Cory)
            Cory += 20
            ev.Graphics.DrawString("Total Traslado: " & modMaster.Mone.ToString, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, CInt(plantilla.e1.Value), Cory)
            ev.Graphics.DrawString(CStr(montoApagar1), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, CInt(plantilla.e1.Value) + 120, Cory)
            ev.Graphics.DrawString("Cantidad de Items: ", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, CInt(plantilla.e1.Value) + 300, Cory)
            ev.Graphics.DrawString(CStr(prdes1), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, CInt(plantilla.e1.Value) + 450, Cory)
            Cory += 20
            ev.Graphics.DrawString("Transporte: ", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, CInt(plantilla.e1.Value), Cory)
            ev.Graphics.DrawString(Transportes1.ToString(), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, CInt(plantilla.e1.Value) + 100, Cory)
            ev.Graphics.DrawString("Peso Aprox: ", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, CInt(plantilla.e1.Value) + 350, Cory)
            ev.Graphics.DrawString(cajasbulticos1.ToString(), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, CInt(plantilla.e1.Value) + 450, Cory)

        End If

        ' t2 adds that many blank rows before the column headings.
        Cory += 20 * CInt(plantilla.t2.Value)
        ' Each heading uses its column's x from plantilla (c1…c7). Quantity, price, subtotal and
        ' tax are right-aligned at that x, and the text columns are left-aligned. Code and
        ' guarantee columns appear only when chk2 or chk4 is checked.
        ev.Graphics.DrawString("Cantidad", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, CSng(plantilla.c1.Value), Cory, textoformateado2)
        If plantilla.chk2.CheckState = CheckState.Checked Then
            ev.Graphics.DrawString("Código", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, CSng(plantilla.c2.Value), Cory)
        End If

        ev.Graphics.DrawString("Descripción", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, CSng(plantilla.c3.Value), Cory)
        If plantilla.chk4.CheckState = CheckState.Checked Then
            ev.Graphics.DrawString("Garantía", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, CSng(plantilla.c4.Value), Cory)
        End If
        ' Price, subtotal and tax headings only exist in invoice mode, and they match the item
        ' cells drawn in the same mode below.
        If Cond_pago1 = False Then
            ev.Graphics.DrawString("Precio", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, CSng(plantilla.c5.Value), Cory, textoformateado2)
            ev.Graphics.DrawString("Sub Total", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, CSng(plantilla.c6.Value), Cory, textoformateado2)
            If plantilla.chk7.CheckState = CheckState.Checked Then
                ev.Graphics.DrawString(modMaster.IVApais.ToString(), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, CSng(plantilla.c7.Value), Cory, textoformateado2)
            End If
        End If

        Cory += 20
        ' One font is shared by all item cells and disposed after the loop, instead of creating a
        ' new font for each cell.
        Dim fuenteItem As New Font("Arial", 8, FontStyle.Regular)
        ' The loop stops when the page has used maxItems lines or when ItemsImpresos passes
        ' maximoTotal, the last objtt column to print. Because ItemsImpresos survives between
        ' calls, the next page resumes at the first item not yet printed.
        While ItemsActuales < maxItems And ItemsImpresos <= maximoTotal
            ' In invoice mode objtt rows are 0 quantity, 1 code, 2 description, 3 price, 4
            ' subtotal, 5 tax code and 7 guarantee. The transfer branch reads a different row for
            ' each value.
            If Cond_pago1 = False Then
                ' Quantity, price, subtotal and tax cells are drawn only when the quantity is
                ' above zero, so a zero-quantity entry shows just its code, description and
                ' guarantee.
                If CDbl(objtt(0, ItemsImpresos).Value) > 0 Then
                    ev.Graphics.DrawString(CStr(objtt(0, ItemsImpresos).Value), fuenteItem, Brushes.Black, CSng(plantilla.c1.Value), Cory, textoformateado2)
                End If

                If plantilla.chk2.CheckState = CheckState.Checked Then
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left(objtt(1, ItemsImpresos).Value, CInt(plantilla.nc2.Value)), fuenteItem, Brushes.Black, CSng(plantilla.c2.Value), Cory)
                End If

                ' The description is cut to nc3 characters. A longer one gets a second line
                ' holding characters nc3+1 to 2·nc3, and that extra line is counted in
                ' ItemsActuales. With nc3 = 40 and a 95-character text, characters 1–40 and 41–80
                ' print and 81–95 are not drawn.
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(objtt(2, ItemsImpresos).Value, CInt(plantilla.nc3.Value)), fuenteItem, Brushes.Black, CSng(plantilla.c3.Value), Cory)
                If Len(objtt(2, ItemsImpresos).Value) > CInt(plantilla.nc3.Value) Then
                    ItemsActuales += 1
                    Cory += 20
                    ev.Graphics.DrawString(Mid(objtt(2, ItemsImpresos).Value, CInt(plantilla.nc3.Value) + 1, CInt(plantilla.nc3.Value)), fuenteItem, Brushes.Black, CSng(plantilla.c3.Value), Cory)
                End If
                If plantilla.chk4.CheckState = CheckState.Checked Then
                    ev.Graphics.DrawString(CStr(objtt(7, ItemsImpresos).Value), fuenteItem, Brushes.Black, CSng(plantilla.c4.Value), Cory)
                End If
                If CDbl(objtt(0, ItemsImpresos).Value) > 0 Then
                    ev.Graphics.DrawString(modMaster.My_Formati(objtt(3, ItemsImpresos).Value, decTot, 1), fuenteItem, Brushes.Black, CSng(plantilla.c5.Value), Cory, textoformateado2)
                    ev.Graphics.DrawString(modMaster.My_Formati(objtt(4, ItemsImpresos).Value, decTot, 1), fuenteItem, Brushes.Black, CSng(plantilla.c6.Value), Cory, textoformateado2)
                    If plantilla.chk7.CheckState = CheckState.Checked Then
                        ' The tax code in row 5 picks the rate shown: IVA1, IVA2 or IVA3 map to
                        ' modMaster.Iva1, Iva2 or Iva3. Any other value prints "(E)".
                        If objtt(5, ItemsImpresos).Value = "IVA1" Then
                            ev.Graphics.DrawString(CStr(modMaster.Iva1), fuenteItem, Brushes.Black, CSng(plantilla.c7.Value), Cory, textoformateado2)
                        ElseIf objtt(5, ItemsImpresos).Value = "IVA2" Then
                            ev.Graphics.DrawString(CStr(modMaster.Iva2), fuenteItem, Brushes.Black, CSng(plantilla.c7.Value), Cory, textoformateado2)
                        ElseIf objtt(5, ItemsImpresos).Value = "IVA3" Then
                            ev.Graphics.DrawString(CStr(modMaster.Iva3), fuenteItem, Brushes.Black, CSng(plantilla.c7.Value), Cory, textoformateado2)

                        Else
                            ev.Graphics.DrawString("(E)", fuenteItem, Brushes.Black, CSng(plantilla.c7.Value), Cory, textoformateado2)


                        End If
                    End If
                End If
            Else
                ' Transfer mode reads quantity from row 6, code from row 0, description from row
                ' 1, the two amounts from rows 2 and 3, and guarantee from row 7. The quantity is
                ' drawn without the greater-than-zero check.
                ev.Graphics.DrawString(CStr(objtt(6, ItemsImpresos).Value), fuenteItem, Brushes.Black, CSng(plantilla.c1.Value), Cory, textoformateado2)
                If plantilla.chk2.CheckState = CheckState.Checked Then
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left(objtt(0, ItemsImpresos).Value, CInt(plantilla.nc2.Value)), fuenteItem, Brushes.Black, CSng(plantilla.c2.Value), Cory)
                End If
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(objtt(1, ItemsImpresos).Value, CInt(plantilla.nc3.Value)), fuenteItem, Brushes.Black, CSng(plantilla.c3.Value), Cory)
                ' Uses the same two-line wrap as the invoice branch, applied to the description in
                ' row 1.
                If Len(objtt(1, ItemsImpresos).Value) > CInt(plantilla.nc3.Value) Then
                    ItemsActuales += 1
                    Cory += 20
                    ev.Graphics.DrawString(Mid(objtt(1, ItemsImpresos).Value, CInt(plantilla.nc3.Value) + 1, CInt(plantilla.nc3.Value)), fuenteItem, Brushes.Black, CSng(plantilla.c3.Value), Cory)
                End If
                If plantilla.chk4.CheckState = CheckState.Checked Then
                    ev.Graphics.DrawString(CStr(objtt(7, ItemsImpresos).Value), fuenteItem, Brushes.Black, CSng(plantilla.c4.Value), Cory)
                End If
                ev.Graphics.DrawString(modMaster.My_Formati(objtt(2, ItemsImpresos).Value, decTot, 1), fuenteItem, Brushes.Black, CSng(plantilla.c5.Value), Cory, textoformateado2)
                ev.Graphics.DrawString(modMaster.My_Formati(objtt(3, ItemsImpresos).Value, decTot, 1), fuenteItem, Brushes.Black, CSng(plantilla.c6.Value), Cory, textoformateado2)


            End If
            ' ItemsImpresos moves on to the next objtt column, while ItemsActuales and Cory
            ' account for the row just used.
            ItemsImpresos += 1
            ItemsActuales += 1
            Cory += 20
        End While
        fuenteItem.Dispose()
        ' The separator spans a fixed width from x = 20 to x = 800, not the e2 page width used by
        ' the header.
        ev.Graphics.DrawLine(Pens.Black, 20, Cory, 800, Cory)
        Cory += 20
        ' True only once every item has been printed, so the totals and footer appear on the last
        ' page only.
        If ItemsImpresos > maximoTotal Then
            ' Pads the cursor as if the page had been filled with maxItems lines, so the totals
            ' land at the same height whatever the item count. With maxItems = 25 and 10 lines
            ' used, Cory moves down 300.
            Cory += (maxItems - ItemsActuales) * 20

            If plantilla.chkmaxitems.CheckState = CheckState.Checked Then
                ev.Graphics.DrawString("Total Items " & ItemsImpresos, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, CSng(plantilla.e3.Value), Cory)
            End If
            If Cond_pago1 = False Then

                Cory += 20
                If plantilla.chkmedios.CheckState = CheckState.Checked Then
                    ev.Graphics.DrawString("Pagado en : " & det_pago1.ToString(), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, CSng(plantilla.e3.Value), Cory)
                End If

                Cory += 20
                ev.Graphics.DrawString("SUB TOTAL ", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, CSng(plantilla.e4.Value), Cory)
                ' Amounts are right-aligned at e4 + 250 while their labels start at e4, so every
                ' total lines up on one right edge.
                ev.Graphics.DrawString(modMaster.My_Formati(montoSub, decTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, CSng(plantilla.e4.Value + 250), Cory, textoformateado2)


                Cory += 20
                ev.Graphics.DrawString("DESCUENTOS " & prdes1 & " % ", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, CSng(plantilla.e4.Value), Cory)
                ev.Graphics.DrawString(modMaster.My_Formati(Tot_Desc1, decTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, CSng(plantilla.e4.Value + 250), Cory, textoformateado2)
                Cory += 20
                ev.Graphics.DrawString("RECARGOS " & prRec1 & " % ", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, CSng(plantilla.e4.Value), Cory)
                ev.Graphics.DrawString(modMaster.My_Formati(Tot_Recargo1, decTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, CSng(plantilla.e4.Value + 250), Cory, textoformateado2)
                Cory += 20
                ' The exempt line appears only when be is above zero.
                If be > 0 Then
                    ev.Graphics.DrawString("TOTAL EXENTO ", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, CSng(plantilla.e4.Value), Cory)
                    ev.Graphics.DrawString(modMaster.My_Formati(be, decTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, CSng(plantilla.e4.Value + 250), Cory, textoformateado2)
                    Cory += 20
                End If
                ' The tax line appears only when b1 is above zero. It shows the rate
                ' modMaster.Iva1 and the base b1, and prints i1 as the tax amount.
                If b1 > 0 Then
                    ev.Graphics.DrawString(modMaster.IVApais.ToString() & " " & modMaster.Iva1 & " % Sobre " & modMaster.PalabraBase.ToString() & " " & My_Formati(b1, decTot, 1), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, CSng(plantilla.e4.Value), Cory)
                    ev.Graphics.DrawString(modMaster.My_Formati(i1, decTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, CSng(plantilla.e4.Value + 250), Cory, textoformateado2)
                    Cory += 20
                End If
                ev.Graphics.DrawString("TOTAL " & modMaster.Mone.ToString(), New Font("Arial", 14, FontStyle.Bold), Brushes.Black, CSng(plantilla.e4.Value), Cory)
                ev.Graphics.DrawString(modMaster.My_Formati(montoApagar1, decTot, 1), New Font("Arial", 14, FontStyle.Bold), Brushes.Black, CSng(plantilla.e4.Value + 250), Cory, textoformateado2)
                Cory += 20

                If plantilla.chktotal.CheckState = CheckState.Checked Then
                    ' "Son" is followed by the currency and by the text modMaster.Num2Text returns
                    ' for montoApagar1. It is drawn only if chktotal is checked.
                    ev.Graphics.DrawString("Son " & Mone.ToString & " " & modMaster.Num2Text(montoApagar1), New Font("Arial", 10, FontStyle.Regular), Brushes.Black, CSng(plantilla.e3.Value), Cory)
                End If
                Cory += 20
            End If
            ' The chktotal checkbox also decides whether mensajeNuevo1 is printed. This line is
            ' outside the invoice-only block, so it applies in both modes.
            If plantilla.chktotal.CheckState = CheckState.Checked And mensajeNuevo1.ToString <> vbNullString Then

                ev.Graphics.DrawString(mensajeNuevo1.ToString, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, CSng(plantilla.e3.Value), Cory)
            End If
            Cory += 20
            If mensajeFac.ToString <> vbNullString Then
                ev.Graphics.DrawString(mensajeFac.ToString, New Font("Arial", 8, FontStyle.Regular), Brushes.Black, CSng(plantilla.e3.Value), Cory)
            End If


            Cory += 20
            Cory += Val(plantilla.t4.Value) * 20
            ' Clearing the paging counters and the cursor lets a new print job start again from
            ' the first item. HasMorePages = False ends the job after this page.
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            Cory = 20
            ev.HasMorePages = False

        Else
            ' An intermediate page notes how many lines it holds and that the order continues on
            ' the next page.
            If plantilla.chkmaxitems.CheckState = CheckState.Checked Then
                ev.Graphics.DrawString("Items Impresos " & ItemsActuales & ",  Continua en la siguiente página ", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, CSng(plantilla.e3.Value), Cory)
            End If
            ' Only the per-page counter is cleared. ItemsImpresos is kept so the next call
            ' continues from where this page stopped, and HasMorePages = True makes the print
            ' document call this handler again.
            ItemsActuales = 0
            Cory = 20
            ev.HasMorePages = True
        End If

    End Sub

End Class
