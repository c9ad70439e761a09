' Draws a sales receipt, credit note or debit note on a print page as fixed-width text lines for a
' narrow receipt printer. The handler reads its content from class fields, from the checkboxes and
' numeric inputs of plantilla, and from the rows of the objtt grid. It writes the header, document
' number, dates, customer block, one group of lines per item row, the tax and tip totals and the
' footer messages. Cory, the shared vertical position, moves down by h after each line. Every item
' row goes on this one page, and afterwards the handler resets its shared state and sets
' HasMorePages to False.
Imports System.Drawing.Printing
Imports System.Text

Partial Public Class Facturacion

    ''' <summary>
    ''' Meant for a PrintPage event. ItemsImpresos must hold the first objtt row to print (zero
    ''' after a previous run) and maximoTotal the last one. Cory, CorX, ItemsImpresos and
    ''' ItemsActuales are class fields that this handler both reads and resets.
    ''' </summary>
    Private Sub FlegalTicket_SF_CO(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Dim fc As New StringFormat(StringFormatFlags.NoClip)
        ' Consolas is monospaced, so every column computation below counts characters rather than
        ' measuring text; the font is disposed at the end of the handler.
        Dim courier As New Font("Consolas", 8, FontStyle.Regular)
        Dim IMP As Integer = 0
        Dim IMP1 As Integer = 0
        ' fil is the line width in characters; every truncation with Left, padding with Space and
        ' dash or star rule below is sized from it.
        Dim fil As Short = 40
        ' h is the fixed vertical step, in page units, between printed lines.
        Dim h As Integer = 15
        Dim nom As String

        ' Odd ticket types get a 30-character line and even ones a 40-character line; any value
        ' outside 0 to 5 keeps the default of 40.
        If tipoTicket = 0 Then
            fil = 40
        ElseIf tipoTicket = 1 Then
            fil = 30
        ElseIf tipoTicket = 2 Then
            fil = 40
        ElseIf tipoTicket = 3 Then
            fil = 30
        ElseIf tipoTicket = 4 Then
            fil = 40
        ElseIf tipoTicket = 5 Then
            fil = 30
        End If

        ' The top margin comes from plantilla.t1 in steps of 20, so a value of 3 starts printing
        ' at y = 60.
        Cory = Convert.ToInt32(plantilla.t1.Value) * 20
        CorX = 0

        If plantilla.chktitulo.CheckState = CheckState.Checked Then
            ' TituloFacturaTicket returns the y position after the title lines it draws, so its
            ' result replaces Cory.
            Cory = TituloFacturaTicket(ev, Cory, CorX, fil, h)
        End If

        Cory = Cory + h

        ' mensajeNuevo1 is printed here unconditionally, and again under the customer block when
        ' it is not empty.
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(mensajeNuevo1.ToString, fil), courier, Brushes.Black, 0, Cory)

        If plantilla.Chkserie.CheckState = CheckState.Checked Then
            Cory = Cory + h
            ev.Graphics.DrawString("      Serie " + plantilla.txtserie.Text.ToUpper, courier, Brushes.Black, 0, Cory)
        End If

        Dim sNumeroPref As String
        sNumeroPref = ""

        ' The prefix sits directly before the document number with no separator.
        If plantilla.chkprefijo.CheckState = CheckState.Checked Then
            sNumeroPref = plantilla.txtprefijo.Text
        End If

        ' Types 2 and 3 print the credit note number, types 4 and 5 the debit note number, and any
        ' other type prints DocSTR with the invoice number, each only when chkblack is checked.
        If tipoTicket = 2 Or tipoTicket = 3 Then
            If plantilla.chkblack.CheckState = CheckState.Checked Then
                Cory = Cory + h
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("  " + "Nota de Crédito" + " # " + sNumeroPref + NCreditoGeneral, fil), courier, Brushes.Black, 0, Cory)
            End If
        ElseIf tipoTicket = 4 Or tipoTicket = 5 Then
            If plantilla.chkblack.CheckState = CheckState.Checked Then
                Cory = Cory + h
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("  " + "Nota de Débito" + " # " + sNumeroPref + NDebitogeneral, fil), courier, Brushes.Black, 0, Cory)
            End If
        Else
            If plantilla.chkblack.CheckState = CheckState.Checked Then
                Cory = Cory + h
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("  " + DocSTR.ToString + " " + sNumeroPref + NFacturaGeneral, fil), courier, Brushes.Black, 0, Cory)
            End If
        End If


        Cory = Cory + h
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("  " + "Fecha: " + FechaEmite1.ToString, fil), courier, Brushes.Black, 0, Cory)

        Cory = Cory + h
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("  " + "Hora: " + HoraEmite1.ToString, fil), courier, Brushes.Black, 0, Cory)

        ' Cory advances once here for whichever branch draws; the credit and debit note branches
        ' add a second line with the date of the linked invoice.
        Cory = Cory + h
        If tipoTicket = 2 Or tipoTicket = 3 Then
            ev.Graphics.DrawString("  Vinculada a la Factura # " + NdocAfectado1.ToString, courier, Brushes.Black, 0, Cory)
            Cory = Cory + h
            ev.Graphics.DrawString("  De Fecha " + FechaAfecta1.ToString, courier, Brushes.Black, 0, Cory)

        ElseIf tipoTicket = 4 Or tipoTicket = 5 Then
            ev.Graphics.DrawString("  Vinculada a la Factura # " + NdocAfectado1.ToString, courier, Brushes.Black, 0, Cory)
            Cory = Cory + h
            ev.Graphics.DrawString("  De Fecha " + FechaAfecta1.ToString, courier, Brushes.Black, 0, Cory)

        Else
            If Cond_pago1 = True Then
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("  " + "CREDITO - Vence: " + FechaVence1.ToString, fil), courier, Brushes.Black, 0, Cory)
            Else
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("  " + "CONTADO", fil), courier, Brushes.Black, 0, Cory)
            End If
        End If

        Cory = Cory + (h + 3)

        ' The whole customer block, with name, ID and the optional address and phone, is skipped
        ' when clinti1 is empty.
        If clinti1.ToString = vbNullString Then
        Else
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(ClienteSTR.ToString, fil), courier, Brushes.Black, 0, Cory)

            Cory = Cory + h

            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(clinti1.ToString.ToUpper, fil), courier, Brushes.Black, 0, Cory)

            Cory = Cory + h
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(IDpais.ToString + " " + cii1.ToString.ToUpper, fil), courier, Brushes.Black, 0, Cory)

            Cory = Cory + h

            If diri1.ToString = vbNullString Then
            Else
                ' The label takes 11 characters, so this first line holds fil - 11 characters of
                ' the address.
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("DIRECCION: " + diri1.ToString, fil), courier, Brushes.Black, 0, Cory)
                Cory = Cory + h
                ' With fil = 40, the first line shows address characters 1 to 29 and Mid(diri1,
                ' 30, 40) continues from character 30; characters past 69 are not printed.
                If Microsoft.VisualBasic.Len(diri1.ToString) > (fil - 11) Then
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Mid(diri1.ToString, fil - 10, fil), courier, Brushes.Black, 0, Cory)
                    Cory = Cory + h
                End If
            End If

            If tili1.ToString = vbNullString Then
            Else
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("TELEFONO: " + tili1.ToString, fil), courier, Brushes.Black, 0, Cory)
                Cory = Cory + h
            End If

        End If


        ' This line advances by the font's own height plus 2 instead of h.
        If mensajeNuevo1.ToString <> vbNullString Then
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(mensajeNuevo1.ToString, fil), courier, Brushes.Black, 0, Cory)
            Cory = Cory + (courier.GetHeight(ev.Graphics) + 2)
        End If

        If Vendedor1.ToString <> vbNullString And plantilla.chkvended.CheckState = CheckState.Checked Then
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Mesonero: " + Vendedor1.ToString.ToUpper, fil), courier, Brushes.Black, 0, Cory)
            Cory = Cory + h
        End If

        ev.Graphics.DrawString(StrDup(fil, "-"), courier, Brushes.Black, 0, Cory)
        Cory = Cory + h

        ' DESCRIPCION is padded to fil - 7 columns, so PRECIOS (7 characters) ends exactly at
        ' column fil.
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("DESCRIPCION " + Microsoft.VisualBasic.Space(fil - 7), fil - 7) + "PRECIOS", courier, Brushes.Black, 0, Cory)
        Cory = Cory + h

        ev.Graphics.DrawString(StrDup(fil, "-"), courier, Brushes.Black, 0, Cory)
        Cory = Cory + h

        ' The bound is inclusive, so maximoTotal is the index of the last row printed. All
        ' remaining rows are drawn on this page with no page break.
        Do While ItemsImpresos <= maximoTotal
            nom = objtt.Item(1, ItemsImpresos).Value & "-" & objtt.Item(2, ItemsImpresos).Value
            ' Grid cells are addressed as (column, row): column 0 is printed before "X" and column
            ' 3 as the per-unit price.
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(objtt.Item(0, ItemsImpresos).Value & " X " & Mone.ToString & " " & objtt.Item(3, ItemsImpresos).Value & " C/U", fil), courier, Brushes.Black, 0, Cory)
            Cory = Cory + h

            ' The name is padded and cut to fil - 13 columns, then comes a space and the column 4
            ' value right-aligned in 12 columns, which fills exactly fil characters; with fil = 30
            ' that is 17 + 1 + 12.
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(nom.ToUpper + Microsoft.VisualBasic.Space(fil - 13), fil - 13) + " " + Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(12) & objtt.Item(4, ItemsImpresos).Value, 12), courier, Brushes.Black, 0, Cory)
            ' A longer name continues on a second line from character fil - 12, the first
            ' character cut off above.
            If nom.Length > (fil - 13) Then
                Cory = Cory + h
                ev.Graphics.DrawString(Microsoft.VisualBasic.Mid(nom, fil - 12, fil), courier, Brushes.Black, 0, Cory)
            End If
            Cory = Cory + h

            ' Columns 12, 13 and 14 hold pipe-separated text. Only the part after the first "|" is
            ' printed, cut to 40 characters, so a non-empty value must contain at least one "|"
            ' for index 1 to exist.
            If CStr(objtt.Item(12, ItemsImpresos).Value) <> "" Then
                Dim lotes() As String = Split(objtt.Item(12, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " + Microsoft.VisualBasic.Left(lotes(1), 40), courier, Brushes.Black, 0, Cory)
                Cory = Cory + h
            End If

            If CStr(objtt.Item(13, ItemsImpresos).Value) <> "" Then
                Dim serial() As String = Split(objtt.Item(13, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " + Microsoft.VisualBasic.Left(serial(1), 40), courier, Brushes.Black, 0, Cory)
                Cory = Cory + h
            End If

            If CStr(objtt.Item(14, ItemsImpresos).Value) <> "" Then
                Dim codigo() As String = Split(objtt.Item(14, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " + Microsoft.VisualBasic.Left(codigo(1), 40), courier, Brushes.Black, 0, Cory)
                Cory = Cory + h
            End If

            ItemsImpresos += 1
            ItemsActuales += 1
        Loop

        ' The loop only ends once ItemsImpresos exceeds maximoTotal, so the totals block runs
        ' right after it.
        If ItemsImpresos >= maximoTotal Then
            ev.Graphics.DrawString(StrDup(fil, "-"), courier, Brushes.Black, 0, Cory)
            Cory = Cory + h
            ' Each total line pads its label to fil - 15 columns and right-aligns the My_Formati
            ' amount in 15 columns, so it fills exactly fil characters.
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" SUB TOTAL " + Microsoft.VisualBasic.Space(fil - 15), fil - 15) + Microsoft.VisualBasic.Right(Space(15) + My_Formati(montoSub, decTot, 1), 15), courier, Brushes.Black, 0, Cory)
            Cory = Cory + h
            ' The discount line, with its percentage prdes1, appears only for a positive discount.
            If Tot_Desc1 > 0 Then
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("  DESCUENTOS " & prdes1 & " % " & Microsoft.VisualBasic.Space(fil - 15), fil - 15) + Microsoft.VisualBasic.Right(Space(15) + My_Formati(Tot_Desc1, decTot, 1), 15), courier, Brushes.Black, 0, Cory)
                Cory = Cory + h
            End If

            If be > 0 Then
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" TOTAL EXENTO " + Microsoft.VisualBasic.Space(fil - 15), fil - 15) + Microsoft.VisualBasic.Right(Space(15) + My_Formati(be, decTot, 1), 15), courier, Brushes.Black, 0, Cory)
                Cory = Cory + h
            End If

            ' Each tax rate prints its taxable base and tax amount only when that tax amount is
            ' positive, so a rate with a base but zero tax is not shown.
            If i1 > 0 Then
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" BASE IMPONIBLE " & Iva1 & " % " & Microsoft.VisualBasic.Space(fil - 15), fil - 15) + Microsoft.VisualBasic.Right(Space(15) + My_Formati(b1, decTot, 1), 15), courier, Brushes.Black, 0, Cory)
                Cory = Cory + h
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" " & IVApais.ToString & " " & Iva1 & " % " & Microsoft.VisualBasic.Space(fil - 15), fil - 15) + Microsoft.VisualBasic.Right(Space(15) + My_Formati(i1, decTot, 1), 15), courier, Brushes.Black, 0, Cory)
                Cory = Cory + h
            End If
            If i2 > 0 Then
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" BASE IMPONIBLE " & Iva2 & " % " & Microsoft.VisualBasic.Space(fil - 15), fil - 15) + Microsoft.VisualBasic.Right(Space(15) + My_Formati(b2, decTot, 1), 15), courier, Brushes.Black, 0, Cory)
                Cory = Cory + h
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" " & IVApais.ToString & " " & Iva2 & " % " & Microsoft.VisualBasic.Space(fil - 15), fil - 15) + Microsoft.VisualBasic.Right(Space(15) + My_Formati(i2, decTot, 1), 15), courier, Brushes.Black, 0, Cory)
                Cory = Cory + h
            End If
            If i3 > 0 Then
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" BASE IMPONIBLE " & Iva3 & " % " & Microsoft.VisualBasic.Space(fil - 15), fil - 15) + Microsoft.VisualBasic.Right(Space(15) + My_Formati(b3, decTot, 1), 15), courier, Brushes.Black, 0, Cory)
                Cory = Cory + h
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" " & IVApais.ToString & " " & Iva3 & " % " & Microsoft.VisualBasic.Space(fil - 15), fil - 15) + Microsoft.VisualBasic.Right(Space(15) + My_Formati(i3, decTot, 1), 15), courier, Brushes.Black, 0, Cory)
                Cory = Cory + h
            End If
            If i4 > 0 Then
                ' The other tax has no base line, and its rate is right-aligned in 4 columns.
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" " + OtrImpuesto.ToString + " " + Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(4) & Iva4, 4) + " % " + Microsoft.VisualBasic.Space(fil - 15), fil - 15) + Microsoft.VisualBasic.Right(Space(15) + My_Formati(i4, decTot, 1), 15), courier, Brushes.Black, 0, Cory)
                Cory = Cory + h
            End If

            ' montoApagar1 already includes the tip Tot_Recargo1, so this line subtracts it. With
            ' 110.00 to pay and a 10.00 tip, it shows 100.00 and the final total shows 110.00.
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" TOTAL  S/PROPINA  " + Microsoft.VisualBasic.Space(fil - 15), fil - 15) + Microsoft.VisualBasic.Right(Space(15) + My_Formati(montoApagar1 - Tot_Recargo1, decTot, 1), 15), courier, Brushes.Black, 0, Cory)
            Cory = Cory + h
            ev.Graphics.DrawString(StrDup(fil, "*"), courier, Brushes.Black, 0, Cory)
            Cory = Cory + h

            If Tot_Recargo1 > 0 Then
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("  PROPINA VOLUNTARIA " & prRec1 & " % " & Microsoft.VisualBasic.Space(fil - 15), fil - 15) + Microsoft.VisualBasic.Right(Space(15) + My_Formati(Tot_Recargo1, decTot, 1), 15), courier, Brushes.Black, 0, Cory)
                Cory = Cory + h
            End If

            ev.Graphics.DrawString(Microsoft.VisualBasic.Left("TOTAL CON PROPINA VOL " + Microsoft.VisualBasic.Space(fil - 15), fil - 15) + Microsoft.VisualBasic.Right(Space(15) + My_Formati(montoApagar1, decTot, 1), 15), courier, Brushes.Black, 0, Cory)
            Cory = Cory + h
            ev.Graphics.DrawString(StrDup(fil, "*"), courier, Brushes.Black, 0, Cory)
            Cory = Cory + h
            If plantilla.chktotal.CheckState = CheckState.Checked Then
                ' The amount in words comes from Num2Text, preceded by the currency name and cut
                ' to fil characters.
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Son " + Mone.ToString + " " + Num2Text(montoApagar1), fil), courier, Brushes.Black, 0, Cory)
                Cory = Cory + h
            End If

            If plantilla.chkmedios.CheckState = CheckState.Checked Then


                ' The payment breakdown prints only when chkmedios is checked and eTipoDoc is 0,
                ' in a smaller Arial font released by the Using block.
                If eTipoDoc = 0 Then
                    Using fPago As New Font("Arial", 6, FontStyle.Bold)
                        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Pagado en: " + MontosPagos1.ToString, fil), fPago, Brushes.Black, 0, Cory)
                    End Using
                    Cory = Cory + h
                End If

            End If

            ' The first fil characters of the footer message go on this line and the rest follow
            ' in slices of fil characters.
            If mensajeFac.ToString <> "" Then
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(mensajeFac.ToString, fil), courier, Brushes.Black, 0, Cory)
                Cory = Cory + h
                If mensajeFac.ToString.Length > fil Then

                    Dim inicio As Integer = fil + 1

                    ' With fil = 30 and a 75-character message, the first line shows characters 1
                    ' to 30. The loop then draws 31 to 60 when z reaches 60 and 61 to 75 at the
                    ' last character.
                    For z As Integer = fil + 1 To mensajeFac.ToString.Length

                        ' The slice is drawn once the counter reaches fil - 1 or at the last
                        ' character. Mid starts from inicio, so the text of each slice does not
                        ' depend on that lag.
                        If IMP1 = fil - 1 Or z = mensajeFac.ToString.Length Then
                            IMP = 1
                            IMP1 = 0
                        Else
                            IMP1 += 1
                        End If

                        If IMP = 1 Then
                            ev.Graphics.DrawString(Microsoft.VisualBasic.Mid(mensajeFac.ToString, inicio, fil), courier, Brushes.Black, 0, Cory)
                            Cory = Cory + h
                            IMP = 0
                            inicio += fil
                        End If
                    Next

                End If
            End If

            ' plantilla.t4 sets how many line heights of feed follow, plus one unit, and the lone
            ' "-" marks the end of the printed area.
            Cory = Cory + ((Val(plantilla.t4.Value) * h) + 1)

            ev.Graphics.DrawString("-", courier, Brushes.Black, 0, Cory)
            ' Resetting the shared counters and position lets the next run of this handler start
            ' at row 0 at the top, and HasMorePages = False ends the job after this page.
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            Cory = h
            ev.HasMorePages = False
        End If

        courier.Dispose()
    End Sub
End Class
