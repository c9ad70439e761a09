' Draws one page of an invoice, credit note or debit note straight onto a printed page, placing
' each element from the positions, font sizes and check boxes held in plantilla. Flegal handles
' PrintPage: each call draws the header block, then as many item rows from objtt as fit, tracking
' the vertical position in the shared Cory field. ItemsImpresos and ItemsActuales persist between
' calls, so while HasMorePages is True the next call resumes at the first unprinted row. The
' totals block is drawn only once all rows are out, after which the counters are reset for the
' next job.
Imports System.Drawing.Printing

Partial Public Class Facturacion
    
    ''' <summary>
    ''' Reads form-level state (document numbers, client data, the bases b1..b3 and be, the taxes
    ''' i1..i4, montoApagar1) that must be filled before printing starts, and updates the Cory,
    ''' CorX, ItemsImpresos and ItemsActuales fields.
    ''' </summary>
    Private Sub Flegal(ByVal sender As Object, ByVal ev As PrintPageEventArgs)

        'Impresión directa de la factura

        Dim xmoneda As Boolean
        Dim Rct As Rectangle
        Dim driF As Font
        Dim sfD As StringFormat
        Dim Titdoc As String
        
        Dim NDoc As String
        Dim StF As New StringFormat

        driF = New Font("Arial", 8, FontStyle.Bold)

        Dim PreF As String

        Dim E5 As Integer = CInt(plantilla.tf1.Value) + 8
        Dim E6 As Integer = CInt(plantilla.tf2.Value) + 7

        ' sfD wraps text inside a rectangle without clipping, so text longer than its box can draw
        ' past it; StF right-aligns, so any x passed with StF is where the text ends, not where it
        ' starts.
        sfD = New StringFormat(StringFormatFlags.NoClip)
        sfD.Alignment = StringAlignment.Near
        StF.Alignment = StringAlignment.Far
        ' Recomputed on every call, so each page, continuation pages included, starts its header
        ' t1 * 20 units down whatever Cory held before.
        Cory = CInt(plantilla.t1.Value) * 20
        CorX = ev.MarginBounds.Left - (70)

        If plantilla.chktitulo.CheckState = CheckState.Checked Then
            ' TituloFactura draws the title block and returns the y where the next line may go.
            Cory = TituloFactura(ev, Cory, CorX)
        End If

        If plantilla.Chkserie.CheckState = CheckState.Checked Then
            Cory = Cory + E5
            ' Right-aligned at e2, the same edge used for the document number, date and payment
            ' lines below.
            ev.Graphics.DrawString("Serie " & plantilla.txtserie.Text.ToUpper, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, plantilla.e2.Value, Cory, StF)
        End If

        Cory = Cory + E5

        Titdoc = modMaster.DocSTR.ToString + " "
        NDoc = NFacturaGeneral
        ' eTipoDoc chooses the heading and number: 1 is a credit note, 2 a debit note, anything
        ' else the regular document named by DocSTR.
        If eTipoDoc = 1 Then
            Titdoc = "Nota de Crédito "
            NDoc = NCreditoGeneral
        ElseIf eTipoDoc = 2 Then
            Titdoc = "Nota de Débito "
            NDoc = NDebitogeneral
        Else
            Titdoc = modMaster.DocSTR.ToString + " "
            NDoc = NFacturaGeneral
        End If

        PreF = ""
        ' The prefix is used only when its box is checked and its text is non-empty, and it goes
        ' between the heading and the number.
        If plantilla.chkprefijo.CheckState = CheckState.Checked And plantilla.txtprefijo.Text.Length > 0 Then PreF = plantilla.txtprefijo.Text

        ' With chkblack unchecked no heading or number is drawn, but Cory still advances so the
        ' rest of the layout keeps its place.
        If plantilla.chkblack.CheckState = CheckState.Checked Then ev.Graphics.DrawString(Titdoc & PreF & NDoc, New Font("Arial", 12, FontStyle.Bold), Brushes.Black, plantilla.e2.Value, Cory, StF)

        Cory = Cory + (E5 + 5)
        ev.Graphics.DrawString("Fecha: " & FechaEmite1.ToString, New Font("Arial", CInt(Val(plantilla.tf1.Value)), FontStyle.Regular), Brushes.Black, plantilla.e2.Value, Cory, StF)

        Cory = Cory + E5
        ' Only the regular document shows payment terms; notes instead name the document they
        ' modify and its date.
        If eTipoDoc = 0 Then
            If Cond_pago1 = True Then
                ev.Graphics.DrawString("Condición de Pago: CREDITO,   Vence: " & FechaVence1.ToString, New Font("Arial", CInt(Val(plantilla.tf1.Value)), FontStyle.Regular), Brushes.Black, plantilla.e2.Value, Cory, StF)
            Else
                ev.Graphics.DrawString("Condición de Pago: CONTADO,   Vence: " & FechaVence1.ToString, New Font("Arial", CInt(Val(plantilla.tf1.Value)), FontStyle.Regular), Brushes.Black, plantilla.e2.Value, Cory, StF)
            End If
        Else
            ev.Graphics.DrawString(Titdoc & " Vinculada a la " & modMaster.DocSTR.ToString & " " & NdocAfectado1.ToString & ", de Fecha: " & FechaAfecta1.ToString, New Font("Arial", CInt(Val(plantilla.tf1.Value)), FontStyle.Regular), Brushes.Black, plantilla.e2.Value, Cory, StF)
        End If

        Cory = Cory + E5
        ' Labels sit at e1 and values 90 units to the right; later fields on the same row use
        ' fixed offsets of 250/330 and 500/580 from e1.
        ev.Graphics.DrawString(modMaster.ClienteSTR.ToString, New Font("Arial", CInt(Val(plantilla.tf1.Value)), FontStyle.Regular), Brushes.Black, plantilla.e1.Value, Cory)
        ev.Graphics.DrawString(clinti1.ToString, New Font("Arial", CInt(Val(plantilla.tf1.Value)), FontStyle.Bold), Brushes.Black, CInt(plantilla.e1.Value) + 90, Cory)

        Cory = Cory + E5
        ev.Graphics.DrawString(modMaster.IDpais.ToString & ":", New Font("Arial", CInt(Val(plantilla.tf1.Value)), FontStyle.Regular), Brushes.Black, plantilla.e1.Value, Cory)
        ev.Graphics.DrawString(cii1.ToString, New Font("Arial", CInt(Val(plantilla.tf1.Value)), FontStyle.Bold), Brushes.Black, CInt(plantilla.e1.Value) + 90, Cory)
        ' Comparing a String with Nothing in VB treats Nothing as the empty string, so this is
        ' true only when a phone number is present; the vendor and message checks below work the
        ' same way.
        If tili1.ToString <> Nothing Then
            ev.Graphics.DrawString("Telefono:", New Font("Arial", CInt(Val(plantilla.tf1.Value)), FontStyle.Regular), Brushes.Black, CInt(plantilla.e1.Value) + 250, Cory)
            ev.Graphics.DrawString(tili1.ToString, New Font("Arial", CInt(Val(plantilla.tf1.Value)), FontStyle.Bold), Brushes.Black, CInt(plantilla.e1.Value) + 330, Cory)
        End If
        If Vendedor1.ToString <> Nothing And plantilla.chkvended.CheckState = CheckState.Checked Then
            ev.Graphics.DrawString("Vendedor:", New Font("Arial", CInt(Val(plantilla.tf1.Value)), FontStyle.Regular), Brushes.Black, CInt(plantilla.e1.Value) + 500, Cory)
            ' The vendor name is cut to 25 characters so it stays within its slot.
            ev.Graphics.DrawString(Strings.Left(Vendedor1.ToString, 25), New Font("Arial", CInt(Val(plantilla.tf1.Value)), FontStyle.Bold), Brushes.Black, CInt(plantilla.e1.Value) + 580, Cory)
        End If

        Cory = Cory + E5
        ev.Graphics.DrawString("Dirección:", New Font("Arial", CInt(Val(plantilla.tf1.Value)), FontStyle.Regular), Brushes.Black, plantilla.e1.Value, Cory)

        ' The address box runs from the value column to e2 and is twice tf1 high; Cory then
        ' advances by tf1 here and by E5 on the next row.
        Rct = New Rectangle(CInt(plantilla.e1.Value) + 90, Cory, Val(plantilla.e2.Value) - Val(CInt(plantilla.e1.Value) + 90), Val(plantilla.tf1.Value) * 2)
        ev.Graphics.DrawString(diri1.ToString, New Font("Arial", CInt(Val(plantilla.tf1.Value))), Brushes.Black, Rct, sfD)
        Cory = Cory + Val(plantilla.tf1.Value)
        xmoneda = False

        If plantilla.chkcajasbul.CheckState = CheckState.Checked Then
            Cory = Cory + E5
            xmoneda = True
            ev.Graphics.DrawString(mensajeNuevo1.ToString, New Font("Arial", CInt(Val(plantilla.tf1.Value)), FontStyle.Regular), Brushes.Black, CInt(plantilla.e1.Value), Cory)
        End If

        
        ' One step plus t2 extra steps of blank space before the column titles; with E5 = 16 and
        ' t2 = 2, Cory moves 48.
        Cory = Cory + E5
        Cory = Cory + (E5 * CInt(plantilla.t2.Value))

        ' Quantity, price, subtotal and tax columns are right-aligned at c1, c5, c6 and c7; code,
        ' description and warranty are left-aligned at c2, c3 and c4, and code, warranty and tax
        ' appear only when chk2, chk4 and chk7 are checked.
        ev.Graphics.DrawString("Cantidad", New Font("Arial", CInt(Val(plantilla.tf2.Value)), FontStyle.Bold), Brushes.Black, plantilla.c1.Value, Cory, StF)
        If plantilla.chk2.CheckState = CheckState.Checked Then ev.Graphics.DrawString("Código", New Font("Arial", CInt(Val(plantilla.tf2.Value)), FontStyle.Bold), Brushes.Black, plantilla.c2.Value, Cory)
        ev.Graphics.DrawString("Descripción", New Font("Arial", CInt(Val(plantilla.tf2.Value)), FontStyle.Bold), Brushes.Black, plantilla.c3.Value, Cory)
        If plantilla.chk4.CheckState = CheckState.Checked Then ev.Graphics.DrawString("Garantía", New Font("Arial", CInt(Val(plantilla.tf2.Value)), FontStyle.Bold), Brushes.Black, plantilla.c4.Value, Cory)
        ev.Graphics.DrawString("Precio " & modMaster.Mone.ToString, New Font("Arial", CInt(Val(plantilla.tf2.Value)), FontStyle.Bold), Brushes.Black, plantilla.c5.Value, Cory, StF)
        ev.Graphics.DrawString("Sub Total " & modMaster.Mone.ToString, New Font("Arial", CInt(Val(plantilla.tf2.Value)), FontStyle.Bold), Brushes.Black, plantilla.c6.Value, Cory, StF)
        
        If plantilla.chk7.CheckState = CheckState.Checked Then ev.Graphics.DrawString(modMaster.IVApais.ToString, New Font("Arial", CInt(Val(plantilla.tf2.Value)), FontStyle.Bold), Brushes.Black, plantilla.c7.Value, Cory, StF)

        Cory = Cory + E6

        ' ItemsActuales counts lines used on this page against maxItems, while ItemsImpresos is
        ' the grid row index carried over between pages; rows 0 through maximoTotal are printed,
        ' so the loop stops once ItemsImpresos passes maximoTotal.
        Do While ItemsActuales < maxItems
            If ItemsImpresos > maximoTotal Then
                Exit Do
            End If
            ' objtt is indexed (column, row): 0 quantity, 1 code, 2 description, 3 price, 4
            ' subtotal, 5 tax code, 6 unit, 7 warranty. Rows whose quantity is not above zero
            ' print as text only, without quantity, amounts or tax.
            If CDbl(objtt(0, ItemsImpresos).Value) > 0 Then
                Dim U1 As String = ""
                If plantilla.chktipouni.CheckState = CheckState.Checked Then U1 = "  " & objtt(6, ItemsImpresos).Value
                ev.Graphics.DrawString(objtt(0, ItemsImpresos).Value & U1, New Font("Arial", CInt(Val(plantilla.tf2.Value)), FontStyle.Regular), Brushes.Black, plantilla.c1.Value, Cory, StF)
            End If

            ' Code and description are cut to nc2 and nc3 characters.
            If plantilla.chk2.CheckState = CheckState.Checked Then ev.Graphics.DrawString(Strings.Left(objtt(1, ItemsImpresos).Value, plantilla.nc2.Value), New Font("Arial", CInt(Val(plantilla.tf2.Value)), FontStyle.Regular), Brushes.Black, plantilla.c2.Value, Cory)
            ev.Graphics.DrawString(Strings.Left(objtt(2, ItemsImpresos).Value, plantilla.nc3.Value), New Font("Arial", CInt(Val(plantilla.tf2.Value)), FontStyle.Regular), Brushes.Black, plantilla.c3.Value, Cory)
            ' A description longer than nc3 continues on a second line holding characters nc3+1 to
            ' 2*nc3; anything further is dropped. With nc3 = 30 and 45 characters, the lines hold
            ' 1-30 and 31-45. The extra line counts against maxItems, and the row's warranty,
            ' amounts and tax then print on that second line because Cory has already moved.
            If Len(objtt(2, ItemsImpresos).Value) > CInt(plantilla.nc3.Value) Then
                ItemsActuales += 1
                Cory = Cory + E6
                ev.Graphics.DrawString(Mid(objtt(2, ItemsImpresos).Value, CInt(plantilla.nc3.Value) + 1, plantilla.nc3.Value), New Font("Arial", CInt(Val(plantilla.tf2.Value)), FontStyle.Regular), Brushes.Black, plantilla.c3.Value, Cory)
            End If


            If plantilla.chk4.CheckState = CheckState.Checked Then ev.Graphics.DrawString(objtt(7, ItemsImpresos).Value, New Font("Arial", CInt(Val(plantilla.tf2.Value)), FontStyle.Regular), Brushes.Black, plantilla.c4.Value, Cory)

            If CDbl(objtt(0, ItemsImpresos).Value) > 0 Then
                ' Price and subtotal go through My_Formati with decTot decimals, as do all amounts
                ' in the totals block.
                ev.Graphics.DrawString(My_Formati(objtt(3, ItemsImpresos).Value, decTot, 1), New Font("Arial", CInt(Val(plantilla.tf2.Value)), FontStyle.Regular), Brushes.Black, plantilla.c5.Value, Cory, StF)
                ev.Graphics.DrawString(My_Formati(objtt(4, ItemsImpresos).Value, decTot, 1), New Font("Arial", CInt(Val(plantilla.tf2.Value)), FontStyle.Regular), Brushes.Black, plantilla.c6.Value, Cory, StF)

            End If
            If plantilla.chk7.CheckState = CheckState.Checked Then
                If CDbl(objtt(0, ItemsImpresos).Value) > 0 Then
                    ' The tax code picks the rate Iva1, Iva2 or Iva3 to show; any other code
                    ' prints "(E)".
                    If objtt(5, ItemsImpresos).Value = "IVA1" Then
                        ev.Graphics.DrawString(modMaster.Iva1, New Font("Arial", CInt(Val(plantilla.tf2.Value)), FontStyle.Regular), Brushes.Black, plantilla.c7.Value, Cory, StF)
                    ElseIf objtt(5, ItemsImpresos).Value = "IVA2" Then
                        ev.Graphics.DrawString(modMaster.Iva2, New Font("Arial", CInt(Val(plantilla.tf2.Value)), FontStyle.Regular), Brushes.Black, plantilla.c7.Value, Cory, StF)
                    ElseIf objtt(5, ItemsImpresos).Value = "IVA3" Then
                        ev.Graphics.DrawString(modMaster.Iva3, New Font("Arial", CInt(Val(plantilla.tf2.Value)), FontStyle.Regular), Brushes.Black, plantilla.c7.Value, Cory, StF)
                    Else
                        ev.Graphics.DrawString("(E)", New Font("Arial", CInt(Val(plantilla.tf2.Value)), FontStyle.Regular), Brushes.Black, plantilla.c7.Value, Cory, StF)
                    End If
                End If
            End If
            ' Move to the next grid row and the next printed line.
            ItemsImpresos += 1
            ItemsActuales += 1
            Cory = Cory + E6

        Loop

        ' Totals are printed only on the page where the last item was printed. Otherwise the page
        ' ends with a continuation note.
        If (ItemsImpresos) > maximoTotal Then
            ' Skips the unused item lines so the totals land at the same height as on a full page;
            ' with maxItems = 20, 12 lines used and E6 = 15, Cory moves 120.
            Cory = Cory + ((maxItems - ItemsActuales) * E6)
            If plantilla.chkmaxitems.CheckState = CheckState.Checked Then
                ' Here ItemsImpresos is one past the last index printed, the number of rows
                ' printed across all pages.
                ev.Graphics.DrawString("Total Items " & ItemsImpresos, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, plantilla.e3.Value, Cory)
            End If

            If plantilla.chkmedios.CheckState = CheckState.Checked Then

                Cory = Cory + E5

                ' The payment breakdown gets a fixed 50-high box at e3 in 6-point text, wrapped by
                ' sfD, and Cory then advances by a fixed 22 whatever the text height.
                Rct = New Rectangle(plantilla.e3.Value, Cory, (800) - Val(plantilla.e4.Value) + 100, 50)
                driF = New Font("Arial", 6, FontStyle.Regular)
                ev.Graphics.DrawString("Forma de Pago/Cobro: " & MontosPagos1.ToString, driF, Brushes.Black, Rct, sfD)

                Cory = Cory + 22

            End If
            Cory = Cory + E5
            ' Each totals row puts its label at e4 and its amount right-aligned to end 250 units
            ' to the right.
            ev.Graphics.DrawString("SUB TOTAL ", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, plantilla.e4.Value, Cory)
            ev.Graphics.DrawString(My_Formati(montoSub, decTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, plantilla.e4.Value + 250, Cory, StF)
            Cory = Cory + E5
            ev.Graphics.DrawString("DESCUENTOS " & prdes1 & " % ", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, plantilla.e4.Value, Cory)
            ev.Graphics.DrawString(My_Formati(Tot_Desc1, decTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, plantilla.e4.Value + 250, Cory, StF)
            Cory = Cory + E5
            ev.Graphics.DrawString("RECARGOS " & prRec1 & " % ", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, plantilla.e4.Value, Cory)
            ev.Graphics.DrawString(My_Formati(Tot_Recargo1, decTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, plantilla.e4.Value + 250, Cory, StF)
            Cory = Cory + E5

            ' The exempt line and each rate line appear only when their base is positive, so a
            ' document using one rate shows one tax line.
            If be > 0 Then
                ev.Graphics.DrawString("TOTAL EXENTO ", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, plantilla.e4.Value, Cory)
                ev.Graphics.DrawString(My_Formati(be, decTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, plantilla.e4.Value + 250, Cory, StF)
                Cory = Cory + E5
            End If

            ' Each rate line shows the rate and its taxable base in the label and the tax amount
            ' at the right.
            If b1 > 0 Then
                ev.Graphics.DrawString(modMaster.IVApais.ToString & " " & modMaster.Iva1 & " % Sobre B.I. " & My_Formati(b1, decTot, 1), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, plantilla.e4.Value, Cory)
                ev.Graphics.DrawString(My_Formati(i1, decTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, plantilla.e4.Value + 250, Cory, StF)
                Cory = Cory + E5
            End If

            If b2 > 0 Then
                ev.Graphics.DrawString(modMaster.IVApais.ToString & " " & modMaster.Iva2 & " % Sobre B.I. " & My_Formati(b2, decTot, 1), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, plantilla.e4.Value, Cory)
                ev.Graphics.DrawString(My_Formati(i2, decTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, plantilla.e4.Value + 250, Cory, StF)
                Cory = Cory + E5
            End If

            If b3 > 0 Then
                ev.Graphics.DrawString(modMaster.IVApais.ToString & " " & modMaster.Iva3 & " % Sobre B.I. " & My_Formati(b3, decTot, 1), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, plantilla.e4.Value, Cory)
                ev.Graphics.DrawString(My_Formati(i3, decTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, plantilla.e4.Value + 250, Cory, StF)
                Cory = Cory + E5
            End If

            ' The further tax line appears when its amount i4 is positive, labelled with
            ' OtrImpuesto, rate Iva4 and PalabraBase.
            If i4 > 0 Then
                ev.Graphics.DrawString(modMaster.OtrImpuesto.ToString & " " & modMaster.Iva4 & " % Sobre " & modMaster.PalabraBase.ToString & " " & My_Formati(b1, decTot, 1), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, plantilla.e4.Value, Cory)
                ev.Graphics.DrawString(My_Formati(i4, decTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, plantilla.e4.Value + 250, Cory, StF)
                Cory = Cory + E5
            End If

            ' Grand total in 14-point bold, the largest text on the page.
            ev.Graphics.DrawString("TOTAL " & modMaster.Mone.ToString, New Font("Arial", 14, FontStyle.Bold), Brushes.Black, plantilla.e4.Value, Cory)
            ev.Graphics.DrawString(My_Formati(montoApagar1, decTot, 1), New Font("Arial", 14, FontStyle.Bold), Brushes.Black, plantilla.e4.Value + 250, Cory, StF)
            Cory = Cory + E5

            If plantilla.chktotal.CheckState = CheckState.Checked Then
                Cory = Cory + E5
                ' Num2Text writes the amount in words after the currency name.
                ev.Graphics.DrawString("Son " & modMaster.Mone.ToString & " " & modMaster.Num2Text(montoApagar1), New Font("Arial", 10, FontStyle.Regular), Brushes.Black, plantilla.e3.Value, Cory)
            End If

            ' The fiscal message and the invoice message each add a line only when not empty.
            If modMaster.FisMsgDynamic.ToString <> Nothing Then
                Cory = Cory + E5
                driF = New Font("Arial", 8, FontStyle.Bold)
                ev.Graphics.DrawString(modMaster.FisMsgDynamic.ToString, driF, Brushes.Black, plantilla.e3.Value, Cory)
            End If
            If modMaster.mensajeFac.ToString <> Nothing Then
                Cory = Cory + E5
                ev.Graphics.DrawString(modMaster.mensajeFac.ToString, New Font("Arial", 8, FontStyle.Regular), Brushes.Black, plantilla.e3.Value, Cory)
            End If

            Cory = Cory + Val(plantilla.t4.Value) * 20

            ' COnsideraciones para imprimir si se pasa de la página
            ItemsImpresos = 0
            ' Resetting both counters and the coordinates readies the next print job to start
            ' again from row 0.
            ItemsActuales = 0
            CorX = 0
            Cory = 20 'reinicia el cory del margen superior

            ' No more pages: the print job ends with this page.
            ev.HasMorePages = False
        Else
            If plantilla.chkmaxitems.CheckState = CheckState.Checked Then
                Cory = Cory + E5
                ' The count shown is ItemsActuales, the lines used on this page including wrapped
                ' description lines.
                ev.Graphics.DrawString("Items Impresos " & ItemsActuales & ",  Continua en la siguiente página ", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, plantilla.e3.Value, Cory)
            End If
            ' Only the page counter is cleared; ItemsImpresos keeps its value so the next call
            ' resumes at the first unprinted row.
            ItemsActuales = 0
            Cory = 20 'reinicia el cory del margen superior
            ' Asks for another PrintPage call, which redraws the whole header before the remaining
            ' rows.
            ev.HasMorePages = True
        End If

    End Sub

End Class
