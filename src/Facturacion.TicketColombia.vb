' Draws one page of a receipt-width ticket for an invoice, credit note or debit note from a
' PrintPage event. Each call lays out the header, document number, date, customer block and column
' titles, then prints item rows from the grid objtt, starting at the shared counter ItemsImpresos.
' Cory, CorX and ItemsImpresos are class fields, so they carry over between calls. When the rows
' run past maximoTotal, the call adds totals and footer, resets that state and ends the job.
' Otherwise it sets HasMorePages so the next call redraws the header and continues from the saved
' row. tipoTicket chooses both the ticket width and the kind of document.
Imports System.Net.Mail
Imports System.Drawing.Printing
Imports System.Text
Partial Public Class Facturacion

    ''' <summary>
    ''' Handler for a PrintDocument PrintPage event. It draws everything with ev.Graphics and
    ''' decides, through ev.HasMorePages, whether another page follows.
    ''' </summary>
    Private Sub FlegalTicket_CO(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)


        ' Despite its name, formatoCentrado uses Far alignment. Text drawn at point (WidthText,
        ' Cory) with it ends at x = WidthText, so it is right-aligned to the ticket edge.
        ' formatText centers text inside a rectangle, and formatLeft left-aligns it.
        Dim Fuente As New Font("Consolas", 8, FontStyle.Bold)
        Dim formatoCentrado As New StringFormat
        Dim formatText As New StringFormat(StringFormatFlags.NoClip)
        Dim formatLeft As New StringFormat(StringFormatFlags.NoClip)
        formatText.Alignment = StringAlignment.Center
        formatLeft.Alignment = StringAlignment.Near
        formatoCentrado.Alignment = StringAlignment.Far
        ' The top margin is the template value t1 times 20 units. For example, t1 = 3 starts the
        ' page at y = 60.
        Cory = (CInt(plantilla.t1.Value) * 20)
        CorX = 0
        ' Width defaults to 40 characters on 255 units. Odd tipoTicket values 1, 3 and 5 narrow it
        ' to 30 characters on 200 units. Any value outside 0 to 5 keeps the defaults.
        Dim MuestraCaracteres As Short = 40
        Dim WidthText As Integer = 255
        If tipoTicket = 0 Then
            MuestraCaracteres = 40
        ElseIf tipoTicket = 1 Then
            MuestraCaracteres = 30
            WidthText = 200
        ElseIf tipoTicket = 2 Then
            MuestraCaracteres = 40
        ElseIf tipoTicket = 3 Then
            MuestraCaracteres = 30
            WidthText = 200
        ElseIf tipoTicket = 4 Then
            MuestraCaracteres = 40
        ElseIf tipoTicket = 5 Then
            MuestraCaracteres = 30
            WidthText = 200
        End If

        ' TituloFacturaTicket_Best draws the title block and returns the y position below it.
        If plantilla.chktitulo.CheckState = CheckState.Checked Then
            Cory = TituloFacturaTicket_Best(ev, Cory, CorX, MuestraCaracteres, WidthText)
        End If

        ' The loop estimates how many wrapped lines the message needs, counting one line per
        ' MuestraCaracteres characters plus a spare. For an 85-character message at width 40, the
        ' count hits 40 at iii = 40 and iii = 81, and the end at iii = 85, giving 3; the extra
        ' line makes 4 in total. Messages of one character or less are skipped here.
        If mensajeNuevo1.Length > 1 Then
            Dim Lineas As Integer
            Dim CantColjas As Integer
            Dim cont As Integer = 0, iii As Integer = 0
            CantColjas = 0
            Lineas = Len(mensajeNuevo1.ToString())
            For iii = 0 To Lineas
                If cont = MuestraCaracteres Or iii = mensajeNuevo1.ToString().Length Then
                    CantColjas = CantColjas + 1
                    cont = 0
                Else
                    cont = cont + 1
                End If
            Next
            CantColjas = CantColjas + 1
            ' The previous font is disposed before a new one replaces it. The same swap recurs
            ' throughout, and the final font is disposed at the end.
            Fuente.Dispose()
            Fuente = New Font("Arial", 9, FontStyle.Regular)
            Dim rectText As New Rectangle(CorX, Cory, WidthText, CantColjas * Fuente.GetHeight(ev.Graphics))
            ev.Graphics.DrawString(mensajeNuevo1.ToString(), Fuente, Brushes.Black, rectText, formatText)
            Cory = Cory + CantColjas * Fuente.GetHeight(ev.Graphics)
        End If

        Fuente.Dispose()
        Fuente = New Font("Consolas", 9, FontStyle.Bold)
        If plantilla.Chkserie.CheckState = CheckState.Checked Then
            ev.Graphics.DrawString("Serie # " + plantilla.txtserie.Text.ToUpper, Fuente, Brushes.Black, WidthText, Cory, formatoCentrado)
            Cory = Cory + Fuente.GetHeight(ev.Graphics)
        End If

        ' The prefix is empty unless the template enables it. It is placed between the label and
        ' the document number.
        Dim num_prefijo As String = ""
        If plantilla.chkprefijo.CheckState = CheckState.Checked Then
            num_prefijo = plantilla.txtprefijo.Text
        End If
        ' tipoTicket 2 and 3 are credit notes, and 4 and 5 are debit notes; every other value
        ' prints DocSTR with the invoice number. Strings.Left cuts the line to the ticket width.
        If tipoTicket = 2 Or tipoTicket = 3 Then
            If plantilla.chkblack.CheckState = CheckState.Checked Then
                ev.Graphics.DrawString(Strings.Left("Nota de Crédito # " + num_prefijo + NCreditoGeneral, MuestraCaracteres), Fuente, Brushes.Black, WidthText, Cory, formatoCentrado)
            End If
        ElseIf tipoTicket = 4 Or tipoTicket = 5 Then
            If plantilla.chkblack.CheckState = CheckState.Checked Then
                ev.Graphics.DrawString(Strings.Left("Nota de Dédito # " + num_prefijo + NDebitogeneral, MuestraCaracteres), Fuente, Brushes.Black, WidthText, Cory, formatoCentrado)
            End If
        Else
            If plantilla.chkblack.CheckState = CheckState.Checked Then
                ev.Graphics.DrawString(Strings.Left(DocSTR.ToString() + " " + num_prefijo + NFacturaGeneral, MuestraCaracteres), Fuente, Brushes.Black, WidthText, Cory, formatoCentrado)
            End If
        End If

        ' The line space is reserved even when chkblack hides the number.
        Cory = Cory + (Fuente.GetHeight(ev.Graphics) + 2)
        Fuente.Dispose()
        Fuente = New Font("Consolas", 8, FontStyle.Regular)
        ev.Graphics.DrawString(Strings.Left("Fecha: " + FechaEmite1.ToString() + " " + HoraEmite1.ToString(), MuestraCaracteres), Fuente, Brushes.Black, WidthText, Cory, formatoCentrado)
        Cory = Cory + (Fuente.GetHeight(ev.Graphics) + 2)

        ' Notes print the referenced invoice number and its date. Invoices print either a credit
        ' line with the due date, when Cond_pago1 is True, or CONTADO. The second note line has no
        ' advance of its own; the advance after the branch covers it.
        If tipoTicket = 2 Or tipoTicket = 3 Then
            ev.Graphics.DrawString("  Vinculada a la Factura # " + NdocAfectado1.ToString(), Fuente, Brushes.Black, WidthText, Cory, formatoCentrado)
            Cory = Cory + (Fuente.GetHeight(ev.Graphics) + 2)
            ev.Graphics.DrawString("  De Fecha " + FechaAfecta1.ToString(), Fuente, Brushes.Black, WidthText, Cory, formatoCentrado)

        ElseIf tipoTicket = 4 Or tipoTicket = 5 Then
            ev.Graphics.DrawString("  Vinculada a la Factura # " + NdocAfectado1.ToString(), Fuente, Brushes.Black, WidthText, Cory, formatoCentrado)
            Cory = Cory + (Fuente.GetHeight(ev.Graphics) + 2)
            ev.Graphics.DrawString("  De Fecha " + FechaAfecta1.ToString(), Fuente, Brushes.Black, WidthText, Cory, formatoCentrado)
        Else
            If Cond_pago1 = True Then
                ev.Graphics.DrawString(Strings.Left("  CREDITO - Vence: " + FechaVence1.ToString(), MuestraCaracteres), Fuente, Brushes.Black, WidthText, Cory, formatoCentrado)
            Else
                ev.Graphics.DrawString(Strings.Left("  CONTADO", MuestraCaracteres), Fuente, Brushes.Black, WidthText, Cory, formatoCentrado)
            End If
        End If

        Cory = Cory + (Fuente.GetHeight(ev.Graphics) + 2)

        ' In VB, comparing a String with Nothing treats Nothing as an empty string. An empty
        ' customer name therefore also skips the whole customer block.
        If clinti1.ToString() <> Nothing Then
            ev.Graphics.DrawString(Strings.Left(ClienteSTR.ToString(), MuestraCaracteres), Fuente, Brushes.Black, 0, Cory)
            Cory = Cory + (Fuente.GetHeight(ev.Graphics) + 2)
            ev.Graphics.DrawString(Strings.Left(clinti1.ToString().ToUpper(), MuestraCaracteres), Fuente, Brushes.Black, 0, Cory)
            Cory = Cory + (Fuente.GetHeight(ev.Graphics) + 2)
            ev.Graphics.DrawString(Strings.Left(IDpais.ToString() + " " + cii1.ToString().ToUpper(), MuestraCaracteres), Fuente, Brushes.Black, 0, Cory)
            Cory = Cory + (Fuente.GetHeight(ev.Graphics) + 2)
            If diri1.ToString() <> Nothing Then
                ev.Graphics.DrawString(Strings.Left("DIRECCION: " + diri1.ToString(), MuestraCaracteres), Fuente, Brushes.Black, 0, Cory)
                Cory = Cory + (Fuente.GetHeight(ev.Graphics) + 2)
                ' The first address line holds "DIRECCION: " (11 characters) plus
                ' MuestraCaracteres - 11 characters of the address. Mid then continues from the
                ' next character. At width 40, the first line shows characters 1 to 29 and the
                ' second shows up to 40 more, starting at character 30.
                If Len(diri1.ToString()) > MuestraCaracteres - 11 Then
                    ev.Graphics.DrawString(Mid(diri1.ToString(), MuestraCaracteres - 10, MuestraCaracteres), Fuente, Brushes.Black, 0, Cory)
                    Cory = Cory + Fuente.GetHeight(ev.Graphics)
                End If
            End If
            If tili1.ToString() <> Nothing Then
                ev.Graphics.DrawString(Strings.Left("TELEFONO: " + tili1.ToString(), MuestraCaracteres), Fuente, Brushes.Black, 0, Cory)
                Cory = Cory + (Fuente.GetHeight(ev.Graphics) + 2)
            End If
        End If

        ' This line prints only the first MuestraCaracteres characters of the same message that
        ' the header may already have shown wrapped, left-aligned at x = 0.
        If mensajeNuevo1.ToString() <> Nothing Then
            ev.Graphics.DrawString(Strings.Left(mensajeNuevo1.ToString(), MuestraCaracteres), Fuente, Brushes.Black, 0, Cory)
            Cory = Cory + (Fuente.GetHeight(ev.Graphics) + 2)
        End If

        If Vendedor1.ToString() <> Nothing And plantilla.chkvended.CheckState = CheckState.Checked Then
            ev.Graphics.DrawString(Strings.Left("Mesonero: " + Vendedor1.ToString().ToUpper(), MuestraCaracteres), Fuente, Brushes.Black, 0, Cory)
            Cory = Cory + (Fuente.GetHeight(ev.Graphics) + 2)
        End If


        ev.Graphics.DrawString(StrDup(MuestraCaracteres, "-"), Fuente, Brushes.Black, 0, Cory)
        Cory = Cory + (Fuente.GetHeight(ev.Graphics) + 2)
        ' The title is padded and cut to MuestraCaracteres - 7 characters so that "PRECIOS" (7
        ' characters) ends exactly at the ticket width. At width 40 that is 33 + 7.
        ev.Graphics.DrawString(Strings.Left("DESCRIPCION " + Space(MuestraCaracteres - 7), MuestraCaracteres - 7) + "PRECIOS", Fuente, Brushes.Black, 0, Cory)
        Cory = Cory + Fuente.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(StrDup(MuestraCaracteres, "-"), Fuente, Brushes.Black, 0, Cory)
        Cory = Cory + (Fuente.GetHeight(ev.Graphics) + 2)

        ' Each row takes two or more lines. The first is grid columns 0 and 3 with the currency
        ' and "C/U". The second is columns 1 and 2 joined with "-", cut to MuestraCaracteres - 13
        ' characters, then a space and column 4 right-aligned in 12 characters. At width 40 that
        ' is 27 + 1 + 12.
        Do
            ' maximoTotal is the index of the last row to print, so the loop stops once the
            ' counter passes it.
            If ItemsImpresos > maximoTotal Then Exit Do
            Dim Descripcion As String = objtt.Item(1, ItemsImpresos).Value & "-" & objtt.Item(2, ItemsImpresos).Value
            ev.Graphics.DrawString(Strings.Left(objtt.Item(0, ItemsImpresos).Value & " X " & Mone.ToString() & " " & objtt.Item(3, ItemsImpresos).Value & " C/U", MuestraCaracteres), Fuente, Brushes.Black, 0, Cory)
            Cory = Cory + Fuente.GetHeight(ev.Graphics)
            ev.Graphics.DrawString(Strings.Left(Descripcion.ToUpper + Space(MuestraCaracteres - 13), MuestraCaracteres - 13) + " " + Strings.Right(Space(12) & objtt.Item(4, ItemsImpresos).Value, 12), Fuente, Brushes.Black, 0, Cory)
            ' A longer description continues on an extra line from character MuestraCaracteres -
            ' 12, which is character 28 at width 40.
            If Descripcion.Length > MuestraCaracteres - 13 Then
                Cory = Cory + Fuente.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(Mid(Descripcion, MuestraCaracteres - 12, MuestraCaracteres), Fuente, Brushes.Black, 0, Cory)
            End If
            Cory = Cory + Fuente.GetHeight(ev.Graphics)
            ' Columns 12 to 14 hold optional "|"-separated values. For each non-empty one, the
            ' second field is printed with a "***" mark, cut to 40 characters whatever the ticket
            ' width.
            If CStr(objtt.Item(12, ItemsImpresos).Value) <> "" Then
                Dim char1() As String = Split(objtt.Item(12, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " + Strings.Left(char1(1), 40), Fuente, Brushes.Black, 0, Cory)
                Cory = Cory + Fuente.GetHeight(ev.Graphics)
            End If

            If CStr(objtt.Item(13, ItemsImpresos).Value) <> "" Then
                Dim char1() As String = Split(objtt.Item(13, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " + Strings.Left(char1(1), 40), Fuente, Brushes.Black, 0, Cory)
                Cory = Cory + Fuente.GetHeight(ev.Graphics)
            End If

            If CStr(objtt.Item(14, ItemsImpresos).Value) <> "" Then
                Dim char1() As String = Split(objtt.Item(14, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " + Strings.Left(char1(1), 40), Fuente, Brushes.Black, 0, Cory)
                Cory = Cory + Fuente.GetHeight(ev.Graphics)
            End If

            ' The counter is a class field, so a page break leaves it pointing at the next row to
            ' print.
            ItemsImpresos = ItemsImpresos + 1

            'preguntó si el punto Y esta por debajo del margen inferior de 
        Loop Until Cory >= ev.MarginBounds.Bottom OrElse ItemsImpresos >= maximoTotal + 1

        ' Totals and footer are drawn once the row counter passes maximoTotal; otherwise the page
        ' ends and HasMorePages asks for another call, which redraws the whole header before the
        ' next rows.
        If ItemsImpresos > maximoTotal Then
            ' Every amount is formatted by My_Formati with decTot, then padded on the left and cut
            ' to 15 characters so the figures share one right-hand column. These lines are drawn
            ' against x = WidthText with Far alignment, so they end at the ticket edge.
            ev.Graphics.DrawString(StrDup(MuestraCaracteres, "-"), Fuente, Brushes.Black, 0, Cory)
            Cory = Cory + Fuente.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("SUB TOTAL " + Mone.ToString() + " " + Strings.Right(Space(15) + My_Formati(montoSub, decTot, 1), 15), Fuente, Brushes.Black, WidthText, Cory, formatoCentrado)
            Cory = Cory + Fuente.GetHeight(ev.Graphics)

            ' Discount, exempt and tax lines appear only when their amount is positive.
            If Tot_Desc1 > 0 Then
                ev.Graphics.DrawString("DESCUENTOS " + CStr(prdes1) + " % " + Strings.Right(Space(15) + My_Formati(Tot_Desc1, decTot, 1), 15), Fuente, Brushes.Black, WidthText, Cory, formatoCentrado)
                Cory = Cory + Fuente.GetHeight(ev.Graphics)
            End If
            If be > 0 Then
                ev.Graphics.DrawString("TOTAL EXENTO " + Strings.Right(Space(15) + My_Formati(be, decTot, 1), 15), Fuente, Brushes.Black, WidthText, Cory, formatoCentrado)
                Cory = Cory + Fuente.GetHeight(ev.Graphics)
            End If
            ' Up to three tax rates each print their base and their tax amount. The fourth tax,
            ' i4, prints only its amount, labelled with OtrImpuesto.
            If i1 > 0 Then
                ev.Graphics.DrawString("BASE IMPONIBLE " + CStr(Iva1) + " % " + Strings.Right(Space(15) + My_Formati(b1, decTot, 1), 15), Fuente, Brushes.Black, WidthText, Cory, formatoCentrado)
                Cory = Cory + Fuente.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(IVApais.ToString() + " " + CStr(Iva1) + " % " + Strings.Right(Space(15) + My_Formati(i1, decTot, 1), 15), Fuente, Brushes.Black, WidthText, Cory, formatoCentrado)
                Cory = Cory + Fuente.GetHeight(ev.Graphics)
            End If
            If i2 > 0 Then
                ev.Graphics.DrawString("BASE IMPONIBLE " + CStr(Iva2) + " % " + Strings.Right(Space(15) + My_Formati(b2, decTot, 1), 15), Fuente, Brushes.Black, WidthText, Cory, formatoCentrado)
                Cory = Cory + Fuente.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(IVApais.ToString() + " " + CStr(Iva2) + " % " + Strings.Right(Space(15) + My_Formati(i2, decTot, 1), 15), Fuente, Brushes.Black, WidthText, Cory, formatoCentrado)
                Cory = Cory + Fuente.GetHeight(ev.Graphics)
            End If
            If i3 > 0 Then
                ev.Graphics.DrawString("BASE IMPONIBLE " + CStr(Iva3) + " % " + Strings.Right(Space(15) + My_Formati(b3, decTot, 1), 15), Fuente, Brushes.Black, WidthText, Cory, formatoCentrado)
                Cory = Cory + Fuente.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(IVApais.ToString() + " " + CStr(Iva3) + " % " + Strings.Right(Space(15) + My_Formati(i3, decTot, 1), 15), Fuente, Brushes.Black, WidthText, Cory, formatoCentrado)
                Cory = Cory + Fuente.GetHeight(ev.Graphics)
            End If
            If i4 > 0 Then
                ev.Graphics.DrawString(OtrImpuesto.ToString() + " " + CStr(Iva4) + " % " + Strings.Right(Space(15) + My_Formati(i4, decTot, 1), 15), Fuente, Brushes.Black, WidthText, Cory, formatoCentrado)
                Cory = Cory + Fuente.GetHeight(ev.Graphics)
            End If
            ' TOTAL leaves out the surcharge. For example, montoApagar1 = 110 with Tot_Recargo1 =
            ' 10 prints TOTAL 100, followed by the tip line and TOTAL A PAGAR 110. Those last two
            ' lines appear only when the surcharge is positive.
            ev.Graphics.DrawString("TOTAL " + Mone.ToString() + " " + Strings.Right(Space(15) + My_Formati(montoApagar1 - Tot_Recargo1, decTot, 1), 15), Fuente, Brushes.Black, WidthText, Cory, formatoCentrado)
            Cory = Cory + Fuente.GetHeight(ev.Graphics)
            ev.Graphics.DrawString(StrDup(MuestraCaracteres, "="), Fuente, Brushes.Black, 0, Cory)
            Cory = Cory + Fuente.GetHeight(ev.Graphics)
            If Tot_Recargo1 > 0 Then
                ev.Graphics.DrawString("PROPINA VOLUNTARIA " + CStr(prRec1) + " % " + Strings.Right(Space(15) + My_Formati(Tot_Recargo1, decTot, 1), 15), Fuente, Brushes.Black, WidthText, Cory, formatoCentrado)
                Cory = Cory + Fuente.GetHeight(ev.Graphics)

                ev.Graphics.DrawString("TOTAL A PAGAR " + Mone.ToString() + " " + Strings.Right(Space(15) + My_Formati(montoApagar1, decTot, 1), 15), Fuente, Brushes.Black, WidthText, Cory, formatoCentrado)
                Cory = Cory + Fuente.GetHeight(ev.Graphics)
            End If
            ev.Graphics.DrawString(StrDup(MuestraCaracteres, "="), Fuente, Brushes.Black, 0, Cory)
            Cory = Cory + Fuente.GetHeight(ev.Graphics)
            ' The amount in words from Num2Text is drawn in a two-line rectangle, and Cory
            ' advances by two lines whatever its length.
            If plantilla.chktotal.CheckState = CheckState.Checked Then
                Dim rectText As New Rectangle(CorX, Cory, WidthText, Fuente.GetHeight(ev.Graphics) * 2)
                ev.Graphics.DrawString("Son " + Mone.ToString() + " " + Num2Text(montoApagar1), Fuente, Brushes.Black, rectText, formatLeft)
                Cory = Cory + (Fuente.GetHeight(ev.Graphics) * 2)
            End If
            If plantilla.chkmedios.CheckState = CheckState.Checked Then

                ' The payment breakdown needs both the template checkbox and eTipoDoc = 0.
                If eTipoDoc = 0 Then
                    Dim rectText1 As New Rectangle(CorX, Cory, WidthText, Fuente.GetHeight(ev.Graphics))
                    ev.Graphics.DrawString("Pagado en: " + MontosPagos1.ToString(), Fuente, Brushes.Black, rectText1, formatLeft)
                    Cory = Cory + Fuente.GetHeight(ev.Graphics)
                End If

            End If

            ' The footer message uses the same line estimate as the header message and is centered
            ' in a rectangle of that height.
            If mensajeFac.ToString() <> "" Then

                Dim Lineas As Integer
                Dim CantColjas As Integer
                Dim cont As Integer = 0, iii As Integer = 0
                CantColjas = 0
                Lineas = Len(mensajeFac.ToString())
                For iii = 0 To Lineas
                    If cont = MuestraCaracteres Or iii = mensajeFac.ToString().Length Then
                        CantColjas = CantColjas + 1
                        cont = 0
                    Else
                        cont = cont + 1
                    End If
                Next
                CantColjas = CantColjas + 1
                Fuente.Dispose()
                Fuente = New Font("Arial", 9, FontStyle.Regular)
                Dim rectText As New Rectangle(CorX, Cory, WidthText, CantColjas * Fuente.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(mensajeFac.ToString(), Fuente, Brushes.Black, rectText, formatText)
                Cory = Cory + CantColjas * Fuente.GetHeight(ev.Graphics)

            End If

            ' Val reads the template's blank-line count t4. Cory then moves down that many lines
            ' of the current font.
            Cory = Cory + (Val(plantilla.t4.Value) * Fuente.GetHeight(ev.Graphics))

            ' Drawing a dash at the final position puts a printed mark after the blank feed space.
            ev.Graphics.DrawString("-", Fuente, Brushes.Black, 0, Cory)

            ' The shared counters and position are reset so the next print job starts again at row
            ' 0 and the top of the page. HasMorePages = False ends the job.
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            Cory = 0
            ev.HasMorePages = False
        Else
            ' The page filled before the last row. Cory is reset to the top margin for the next
            ' call, and ItemsImpresos is kept so printing resumes at the next row.
            Fuente.Dispose()
            Fuente = New Font("Arial", 9, FontStyle.Regular)
            CorX = 0
            Cory = (CInt(plantilla.t1.Value) * 20)

            ev.HasMorePages = True

        End If
        ' The font and the three StringFormat objects are created on every call and released here
        ' before the event returns.
        Fuente.Dispose()
        formatoCentrado.Dispose()
        formatText.Dispose()
        formatLeft.Dispose()
    End Sub


End Class
