' Draws one page of a sales ticket for a PrintDocument, laying out text top to bottom while the
' running vertical position Cory grows after each line. On each page it first redraws the header:
' an optional title, the messages, the series and document number, the date, the linked document
' or payment terms, the client block and the seller. It then prints item rows from the objtt grid,
' starting at the shared ItemsImpresos index. Totals, taxes and closing messages are printed only
' once the last row has been drawn. Otherwise HasMorePages asks for another call, which resumes
' from the saved index.
Imports System.Drawing.Font
Imports System.Drawing.Printing
Imports System.Text

Partial Public Class Facturacion

    ''' <summary>
    ''' Called once per printed page, so ItemsImpresos, Cory and CorX must keep their values between
    ''' calls; they are reset only after the final page.
    ''' </summary>
    Private Sub FlegalTicket_VE(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim printFont As New Font("Consolas", 8, FontStyle.Bold)

        Dim centeredFormat As New StringFormat(StringFormatFlags.NoClip)
        Dim leftJustifyFormat As New StringFormat(StringFormatFlags.NoClip)
        Dim rightJustifyFormat As New StringFormat()

        centeredFormat.Alignment = StringAlignment.Center
        leftJustifyFormat.Alignment = StringAlignment.Near
        rightJustifyFormat.Alignment = StringAlignment.Far

        ' The top margin is set in steps of 20 units, so t1 = 3 starts drawing at y = 60.
        Cory = CInt(plantilla.t1.Value) * 20
        CorX = 0

        Dim textoLenght As Short = 40

        Dim anchoPage As Integer = 255

        ' The odd types 1, 3 and 5 use a narrow layout of 30 characters in 200 units; 0, 2 and 4
        ' use 40 characters in 255 units. Any other value keeps the 40/255 defaults.
        If tipoTicket = 0 Then
            textoLenght = 40
        ElseIf tipoTicket = 1 Then
            textoLenght = 30
            anchoPage = 200
        ElseIf tipoTicket = 2 Then
            textoLenght = 40
        ElseIf tipoTicket = 3 Then
            textoLenght = 30
            anchoPage = 200
        ElseIf tipoTicket = 4 Then
            textoLenght = 40
        ElseIf tipoTicket = 5 Then
            textoLenght = 30
            anchoPage = 200
        End If

        If plantilla.chktitulo.CheckState = 1 Then
            ' The title helper draws with the current position and returns the new y, which
            ' replaces Cory.
            Cory = TituloFacturaTicket_Best(ev, Cory, CorX, textoLenght, anchoPage)
        End If

        ' Messages of zero or one character are skipped here. The loop estimates the wrapped line
        ' count: Med counts characters, and j goes up each time Med reaches textoLenght and once
        ' more at the end. For 85 characters at width 40, j reaches 1 at i = 40, 2 at i = 81 and 3
        ' at i = 85, and the later j += 1 makes it 4.
        If mensajeNuevo1.Length > 1 Then
            Dim i, j As Integer
            Dim Med, N_lineas As Integer
            i = 0
            Med = 0
            N_lineas = Len(mensajeNuevo1.ToString)
            For i = i To N_lineas
                If Med = textoLenght Or i = mensajeNuevo1.ToString.Length Then
                    j = j + 1
                    Med = 0
                Else
                    Med = Med + 1
                End If
            Next
            j += 1
            printFont.Dispose()
            printFont = New Font("Arial", 9, FontStyle.Regular)
            ' The rectangle is j lines tall in the 9-point Arial, so DrawString wraps and centres
            ' the message inside it. Cory then moves down by the same height.
            Dim nuevoespacio As New Rectangle(CorX, Cory, anchoPage, CInt(j * printFont.GetHeight(ev.Graphics)))
            ev.Graphics.DrawString(mensajeNuevo1.ToString, printFont, Brushes.Black, nuevoespacio, centeredFormat)
            Cory += j * printFont.GetHeight(ev.Graphics)
        End If
        printFont.Dispose()
        printFont = New Font("Consolas", 9, FontStyle.Bold)
        If plantilla.Chkserie.CheckState = 1 Then
            ' Drawing at x = anchoPage with Far alignment makes the text end at the right edge of
            ' the ticket.
            ev.Graphics.DrawString("Serie # " + plantilla.txtserie.Text.ToUpper, printFont, Brushes.Black, anchoPage, Cory, rightJustifyFormat)
            Cory += printFont.GetHeight(ev.Graphics)
        End If

        Dim prefix As String = ""
        If plantilla.chkprefijo.CheckState = 1 Then
            prefix = plantilla.txtprefijo.Text
        End If

        ' Types 2 and 3 print a credit-note number, 4 and 5 a debit-note number, and all others
        ' the invoice label from DocSTR. Each is shown only when chkblack is checked, but Cory
        ' advances regardless.
        If tipoTicket = 2 Or tipoTicket = 3 Then
            If plantilla.chkblack.CheckState = 1 Then
                ev.Graphics.DrawString(Left("Nota de Crédito # " & prefix & NCreditoGeneral, textoLenght), printFont, Brushes.Black, anchoPage, Cory, rightJustifyFormat)
            End If
        ElseIf tipoTicket = 4 Or tipoTicket = 5 Then
            If plantilla.chkblack.CheckState = 1 Then
                ev.Graphics.DrawString(Left("Nota de Dédito # " & prefix & NDebitogeneral, textoLenght), printFont, Brushes.Black, anchoPage, Cory, rightJustifyFormat)
            End If
        Else
            If plantilla.chkblack.CheckState = 1 Then
                ev.Graphics.DrawString(Left(DocSTR.ToString & " " & prefix & NFacturaGeneral, textoLenght), printFont, Brushes.Black, anchoPage, Cory, rightJustifyFormat)
            End If
        End If

        Cory += printFont.GetHeight(ev.Graphics) + 2
        printFont.Dispose()
        printFont = New Font("Consolas", 8, FontStyle.Regular)

        ev.Graphics.DrawString(Left("Fecha: " & FechaEmite1.ToString & " " & HoraEmite1.ToString, textoLenght), printFont, Brushes.Black, anchoPage, Cory, rightJustifyFormat)


        Cory += printFont.GetHeight(ev.Graphics) + 2
        ' Credit and debit notes show the affected document and its date on two lines. Invoices
        ' instead show CREDITO with the due date when Cond_pago1 is true, or CONTADO otherwise.
        If tipoTicket = 2 Or tipoTicket = 3 Then
            ev.Graphics.DrawString("  Vinculada a la Factura # " & NdocAfectado1.ToString, printFont, Brushes.Black, anchoPage, Cory, rightJustifyFormat)
            Cory += printFont.GetHeight(ev.Graphics) + 2
            ev.Graphics.DrawString("  De Fecha " & FechaAfecta1.ToString, printFont, Brushes.Black, anchoPage, Cory, rightJustifyFormat)
        ElseIf tipoTicket = 4 Or tipoTicket = 5 Then
            ev.Graphics.DrawString("  Vinculada a la Factura # " & NdocAfectado1.ToString, printFont, Brushes.Black, anchoPage, Cory, rightJustifyFormat)
            Cory += printFont.GetHeight(ev.Graphics) + 2
            ev.Graphics.DrawString("  De Fecha " & FechaAfecta1.ToString, printFont, Brushes.Black, anchoPage, Cory, rightJustifyFormat)
        Else
            If Cond_pago1 = True Then
                ev.Graphics.DrawString(Left("  CREDITO - Vence: " & FechaVence1.ToString, textoLenght), printFont, Brushes.Black, anchoPage, Cory, rightJustifyFormat)
            Else
                ev.Graphics.DrawString(Left("  CONTADO", textoLenght), printFont, Brushes.Black, anchoPage, Cory, rightJustifyFormat)
            End If
        End If

        Cory += printFont.GetHeight(ev.Graphics) + 2

        ' In Visual Basic a string compared with Nothing is treated like a comparison with "", so
        ' this tests for a non-empty client name. The same test is used for the address, phone,
        ' message, seller and fiscal message.
        If clinti1.ToString <> Nothing Then
            ev.Graphics.DrawString(Left(ClienteSTR.ToString, textoLenght), printFont, Brushes.Black, 0, Cory)
            Cory += printFont.GetHeight(ev.Graphics) + 2
            ev.Graphics.DrawString(Left(clinti1.ToString.ToUpper, textoLenght), printFont, Brushes.Black, 0, Cory)
            Cory += printFont.GetHeight(ev.Graphics) + 2
            ev.Graphics.DrawString(Left(IDpais.ToString & " " & cii1.ToString.ToUpper, textoLenght), printFont, Brushes.Black, 0, Cory) 'cedula
            Cory += printFont.GetHeight(ev.Graphics) + 2
            If diri1.ToString <> Nothing Then
                ev.Graphics.DrawString(Left("DIRECCION: " & diri1.ToString, textoLenght), printFont, Brushes.Black, 0, Cory)
                Cory += printFont.GetHeight(ev.Graphics) + 2
                ' "DIRECCION: " takes 11 characters, so the first line holds textoLenght - 11
                ' characters of the address. At width 40 that is 29 characters, and Mid then
                ' continues from character 30, printing up to 40 more.
                If Len(diri1.ToString) > textoLenght - 11 Then
                    ev.Graphics.DrawString(Mid(diri1.ToString, textoLenght - 10, textoLenght), printFont, Brushes.Black, 0, Cory)
                    Cory += printFont.GetHeight(ev.Graphics)
                End If
            End If
            If tili1.ToString <> Nothing Then
                ev.Graphics.DrawString(Left("TELEFONO: " & tili1.ToString, textoLenght), printFont, Brushes.Black, 0, Cory)
                Cory += printFont.GetHeight(ev.Graphics) + 2
            End If
        End If 'condicion

        If mensajeNuevo1.ToString <> Nothing Then
            ' The same message drawn centred above is printed again here, cut to a single line of
            ' textoLenght characters.
            ev.Graphics.DrawString(Left(mensajeNuevo1.ToString, textoLenght), printFont, Brushes.Black, 0, Cory) 'mensaje
            Cory += printFont.GetHeight(ev.Graphics) + 2
        End If

        If Vendedor1.ToString <> Nothing And plantilla.chkvended.CheckState = 1 Then
            ev.Graphics.DrawString(Left("Mesonero: " & Vendedor1.ToString.ToUpper, textoLenght), printFont, Brushes.Black, 0, Cory)
            Cory += printFont.GetHeight(ev.Graphics) + 2
        End If


        ev.Graphics.DrawString(StrDup(textoLenght, "-"), printFont, Brushes.Black, 0, Cory)
        Cory += printFont.GetHeight(ev.Graphics) + 2

        ' The label is padded and cut to textoLenght - 7 characters, so the 7-letter "PRECIOS"
        ' ends exactly at the line width: 33 + 7 = 40.
        ev.Graphics.DrawString(Left("DESCRIPCION " & Space(textoLenght - 7), textoLenght - 7) & "PRECIOS", printFont, Brushes.Black, 0, Cory)
        Cory += printFont.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(StrDup(textoLenght, "-"), printFont, Brushes.Black, 0, Cory)
        Cory += printFont.GetHeight(ev.Graphics) + 2

        ' The loop starts from the saved index, so a continuation page prints the next unprinted
        ' row; maximoTotal is the last row index and is included.
        Do Until ItemsImpresos > maximoTotal
            Dim SL As String

            ' Grid columns 1 and 2, joined by "-", form the row text. Column 0, the currency and
            ' column 3 go on the line above.
            SL = objtt.Item(1, ItemsImpresos).Value & "-" & objtt.Item(2, ItemsImpresos).Value

            ev.Graphics.DrawString(Left(CType(objtt.Item(0, ItemsImpresos).Value & " X " & Mone.ToString & " " & objtt.Item(3, ItemsImpresos).Value & " C/U", String), textoLenght), printFont, Brushes.Black, 0, Cory)
            Cory += printFont.GetHeight(ev.Graphics)

            ' The row text is padded and cut to textoLenght - 13 characters, then a space and
            ' column 4 right-aligned in 12 characters, giving 27 + 1 + 12 = 40 at width 40.
            ev.Graphics.DrawString(Left(SL.ToUpper & Space(textoLenght - 13), textoLenght - 13) & " " & Microsoft.VisualBasic.Right(Space(12) & objtt.Item(4, ItemsImpresos).Value, 12), printFont, Brushes.Black, 0, Cory)

            ' Text longer than the description column continues on a new line from character
            ' textoLenght - 12, which is the first character that was cut off.
            If SL.Length > textoLenght - 13 Then
                Cory += printFont.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(Mid(SL, textoLenght - 12, textoLenght), printFont, Brushes.Black, 0, Cory)
            End If

            Cory += printFont.GetHeight(ev.Graphics)


            ' A non-empty value in columns 12 to 14 must contain at least one "|", because the
            ' second field is read and printed after "***", cut to 40 characters.
            If objtt.Item(12, ItemsImpresos).Value <> "" Then
                Dim Prod = Split(objtt.Item(12, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " & Left(Prod(1), 40), printFont, Brushes.Black, 0, Cory)
                Cory += printFont.GetHeight(ev.Graphics)
            End If

            If objtt.Item(13, ItemsImpresos).Value <> "" Then
                Dim Prod = Split(objtt.Item(13, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " & Left(Prod(1), 40), printFont, Brushes.Black, 0, Cory)
                Cory += printFont.GetHeight(ev.Graphics)
            End If

            If objtt.Item(14, ItemsImpresos).Value <> "" Then
                Dim Prod = Split(objtt.Item(14, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " & Left(Prod(1), 40), printFont, Brushes.Black, 0, Cory)
                Cory += printFont.GetHeight(ev.Graphics)
            End If

            ItemsImpresos += 1

            ' The loop stops when the page bottom is reached or when the last row is done; the
            ' second condition repeats the loop's own Until test.
            If Cory >= ev.MarginBounds.Bottom OrElse ItemsImpresos >= maximoTotal + 1 Then
                Exit Do
            End If
        Loop


        ' Only a call that has printed the final row reaches the totals, so totals appear once, on
        ' the last page.
        If ItemsImpresos > maximoTotal Then

            ev.Graphics.DrawString(StrDup(textoLenght, "-"), printFont, Brushes.Black, 0, Cory)
            Cory += printFont.GetHeight(ev.Graphics)
            ' Amounts are formatted by My_Formati with decTot decimals and left-padded with spaces
            ' to 15 characters, so right alignment lines up their last digits.
            ev.Graphics.DrawString("SUB TOTAL " & Mone.ToString & " " & Microsoft.VisualBasic.Right(Space(15) & My_Formati(montoSub, decTot, 1), 15), printFont, Brushes.Black, anchoPage, Cory, rightJustifyFormat)
            Cory += printFont.GetHeight(ev.Graphics)

            If Tot_Desc1 > 0 Then
                ev.Graphics.DrawString("DESCUENTOS " & prdes1 & " % " & Microsoft.VisualBasic.Right(Space(15) & My_Formati(Tot_Desc1, decTot, 1), 15), printFont, Brushes.Black, anchoPage, Cory, rightJustifyFormat)
                Cory += printFont.GetHeight(ev.Graphics)
            End If

            If Tot_Recargo1 > 0 Then
                ev.Graphics.DrawString("RECARGOS " & prRec1 & " % " & Microsoft.VisualBasic.Right(Space(15) & My_Formati(Tot_Recargo1, decTot, 1), 15), printFont, Brushes.Black, anchoPage, Cory, rightJustifyFormat)
                Cory += printFont.GetHeight(ev.Graphics)
            End If

            ' Each tax block is printed only when its amount is positive. Rates 1 to 3 print a
            ' taxable base line and a tax line; rate 4 prints only its tax line, under the
            ' OtrImpuesto label.
            If be > 0 Then ' solo si la cantidad de iten es mayor que cero
                ev.Graphics.DrawString("TOTAL EXENTO " & Right(Space(15) & My_Formati(be, decTot, 1), 15), printFont, Brushes.Black, anchoPage, Cory, rightJustifyFormat)
                Cory += printFont.GetHeight(ev.Graphics)
            End If

            If i1 > 0 Then
                ev.Graphics.DrawString("BASE IMPONIBLE " & Iva1 & " % " & Microsoft.VisualBasic.Right(Space(15) & My_Formati(b1, decTot, 1), 15), printFont, Brushes.Black, anchoPage, Cory, rightJustifyFormat)
                Cory += printFont.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(IVApais.ToString & " " & Iva1 & " % " & Microsoft.VisualBasic.Right(Space(15) & My_Formati(i1, decTot, 1), 15), printFont, Brushes.Black, anchoPage, Cory, rightJustifyFormat)
                Cory += printFont.GetHeight(ev.Graphics)
            End If

            If i2 > 0 Then
                ev.Graphics.DrawString("BASE IMPONIBLE " & Iva2 & " % " & Microsoft.VisualBasic.Right(Space(15) & My_Formati(b2, decTot, 1), 15), printFont, Brushes.Black, anchoPage, Cory, rightJustifyFormat)
                Cory += printFont.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(IVApais.ToString & " " & Iva2 & " % " & Microsoft.VisualBasic.Right(Space(15) & My_Formati(i2, decTot, 1), 15), printFont, Brushes.Black, anchoPage, Cory, rightJustifyFormat)
                Cory += printFont.GetHeight(ev.Graphics)
            End If

            If i3 > 0 Then
                ev.Graphics.DrawString("BASE IMPONIBLE " & Iva3 & " % " & Microsoft.VisualBasic.Right(Space(15) & My_Formati(b3, decTot, 1), 15), printFont, Brushes.Black, anchoPage, Cory, rightJustifyFormat)
                Cory += printFont.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(IVApais.ToString & " " & Iva3 & " % " & Microsoft.VisualBasic.Right(Space(15) & My_Formati(i3, decTot, 1), 15), printFont, Brushes.Black, anchoPage, Cory, rightJustifyFormat)
                Cory += printFont.GetHeight(ev.Graphics)
            End If

            If i4 > 0 Then
                ev.Graphics.DrawString(OtrImpuesto.ToString & " " & Iva4 & " % " & Microsoft.VisualBasic.Right(Space(15) & My_Formati(i4, decTot, 1), 15), printFont, Brushes.Black, anchoPage, Cory, rightJustifyFormat)
                Cory += printFont.GetHeight(ev.Graphics)
            End If

            ev.Graphics.DrawString("TOTAL " & Mone.ToString & " " & Microsoft.VisualBasic.Right(Space(15) & My_Formati(montoApagar1, decTot, 1), 15), printFont, Brushes.Black, anchoPage, Cory, rightJustifyFormat)
            Cory += printFont.GetHeight(ev.Graphics)

            ev.Graphics.DrawString(StrDup(textoLenght, "="), printFont, Brushes.Black, 0, Cory)
            Cory += printFont.GetHeight(ev.Graphics)

            If plantilla.chktotal.CheckState = 1 Then 'cantidad
                ' The amount in words gets a rectangle two lines tall, so a long text can wrap
                ' once.
                Dim cantidad As New Rectangle(CorX, Cory, anchoPage, CInt(printFont.GetHeight(ev.Graphics) * 2))
                ev.Graphics.DrawString("Son " & Mone.ToString & " " & Num2Text(montoApagar1), printFont, Brushes.Black, cantidad, leftJustifyFormat)
                Cory += printFont.GetHeight(ev.Graphics) * 2
            End If

            If plantilla.chkmedios.CheckState = 1 Then 'pagado en
                ' The payment breakdown is shown only when chkmedios is checked and eTipoDoc is 0.
                If eTipoDoc = 0 Then
                    Dim pagoEn As New Rectangle(CorX, Cory, anchoPage, CInt(printFont.GetHeight(ev.Graphics)))
                    ev.Graphics.DrawString("Pagado en: " & MontosPagos1.ToString, printFont, Brushes.Black, pagoEn, leftJustifyFormat)
                    Cory += printFont.GetHeight(ev.Graphics)
                End If
            End If

            ' The fiscal message is preceded by one blank line and uses 8-point bold Arial, which
            ' stays active for the spacing computed below.
            If FisMsgDynamic.ToString <> Nothing Then
                Cory += printFont.GetHeight(ev.Graphics)
                printFont.Dispose()
                printFont = New Font("Arial", 8, FontStyle.Bold)
                ev.Graphics.DrawString(FisMsgDynamic.ToString, printFont, Brushes.Black, 0, Cory)
                Cory += printFont.GetHeight(ev.Graphics)
            End If

            ' The closing message uses the same line-count estimate and centred rectangle as the
            ' opening message.
            If mensajeFac.ToString <> "" Then
                Dim i, j As Integer
                Dim Med, N_lineas As Integer
                i = 0
                Med = 0
                N_lineas = Len(mensajeFac.ToString)
                For i = i To N_lineas
                    If Med = textoLenght Or i = mensajeFac.ToString.Length Then
                        j = j + 1
                        Med = 0
                    Else
                        Med = Med + 1
                    End If
                Next
                j += 1
                printFont.Dispose()
                printFont = New Font("Arial", 9, FontStyle.Regular)
                Dim nuevoespacio As New Rectangle(CorX, Cory, anchoPage, CInt(j * printFont.GetHeight(ev.Graphics)))
                ev.Graphics.DrawString(mensajeFac.ToString, printFont, Brushes.Black, nuevoespacio, centeredFormat)
                Cory += j * printFont.GetHeight(ev.Graphics)
            End If

            ' The final "-" is drawn t4 lines below the last text, so the printed area reaches
            ' that far; the line height comes from whichever font is current at this point.
            Cory = Cory + Val(plantilla.t4.Value) * printFont.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("-", printFont, Brushes.Black, 0, Cory)
            ' Resetting the shared position and index lets the next print job start from the first
            ' row and the top of the page.
            ItemsImpresos = 0 ' resetear 
            CorX = 0
            Cory = 0 'linea actual
            ev.HasMorePages = False
        Else
            ' The 9-point Arial set here is disposed right after the If, and the next page
            ' recreates its fonts from the start. The top margin is recomputed from t1 before the
            ' next call.
            printFont.Dispose()
            printFont = New Font("Arial", 9, FontStyle.Regular)
            CorX = 0
            Cory = CInt(plantilla.t1.Value) * 20
            ev.HasMorePages = True
        End If

        ' Each font was disposed before it was replaced, so only the last one and the three
        ' formats remain to release here.
        printFont.Dispose()
        centeredFormat.Dispose()
        leftJustifyFormat.Dispose()
        rightJustifyFormat.Dispose()

    End Sub

End Class
