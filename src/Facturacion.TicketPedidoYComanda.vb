' Draws two kinds of printed tickets with PrintPage handlers, which read shared class fields
' rather than parameters. APedidoTicket draws a 40-column order ticket: a header, an optional
' customer block, grid rows from objtt up to maximoTotal, and a totals block, all on one page.
' PrtComanda clears and refills the shared StringBuilder fields from its arguments and takes a new
' sequence number or reuses the given one. It then picks a layout handler and a 32/40-column mode
' in tipoTicket from the exact text of TipModelCMD, and prints. CommandAFull is one of those
' layouts and lists only the grid rows whose column 10 matches aleCMD. Cory, CorX, ItemsImpresos
' and ItemsActuales live across calls, and each handler resets them when it finishes its page.
Imports TfhkaNet
Imports System.Text
Imports System.ServiceModel.Channels
Imports System.Drawing.Printing
Imports System.ServiceModel
Imports System.Drawing

Imports System.Data.OleDb
Imports MySql
Imports MySql.Data.MySqlClient
Imports TM_FISCAL
Imports TFHKADIR
Imports PrtFiscal_DevPrSeInst






Partial Public Class Facturacion

    'MEDIDA DE 3 PULGADAS EQUIVALE A 40 CARACTERES
    'MEDIDA DE 2.5 PULGADAS EQUIVALE A 32 CARACTERES

    'SE UTILIZA PARA DETERMINAR EL TIPO DE COLOCAR DE EL NUMERO DE CAR 0=40,1=32

    Private Sub APedidoTicket(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        'ESTA FUNCION IMPRIME UN TICKET SIMPLE 40 CAR DE NUMERO DE PEDIDO
        Dim aFormato As StringFormat = New StringFormat()

        ' Far alignment makes x = 280 the right edge of the header text, so the order number and
        ' date end flush at that point.
        aFormato.Alignment = StringAlignment.Far

        ' Each printed line moves the drawing position down by 20 units.
        Dim SaltoDeLinea As Integer = 20
        Dim fuenteTitulo As New System.Drawing.Font("Lucida Sans Typewriter", 10, FontStyle.Regular)
        Dim fuenteNormal As New System.Drawing.Font("Lucida Sans Typewriter", 8, FontStyle.Regular)
        Dim fuenteNegrita As New System.Drawing.Font("Lucida Sans Typewriter", 8, FontStyle.Bold)

        ' The top offset comes from plantilla.t1 in steps of 20, so a value of 3 starts the ticket
        ' at 60.
        Cory = Convert.ToInt32(plantilla.t1.Value) * 20

        ev.Graphics.DrawString("Pedido # " & PedNum1, fuenteTitulo, Brushes.Black, 280, Cory, aFormato)
        Cory = Cory + SaltoDeLinea

        ' The date is drawn 20 units below Cory, and Cory then jumps 60, which leaves a blank gap
        ' before the customer block.
        ev.Graphics.DrawString("Fecha " & FechaEmite1.ToString, fuenteNormal, Brushes.Black, 280, Cory + 20, aFormato)
        Cory = Cory + 60

        ' In VB string comparison an empty string equals vbNullString, so the whole customer block
        ' is skipped when clinti1 is empty.
        If clinti1.ToString <> vbNullString Then
            ev.Graphics.DrawString(ClienteSTR.ToString, fuenteNegrita, Brushes.Black, 0, Cory)
            Cory = Cory + SaltoDeLinea
            ev.Graphics.DrawString(UCase(clinti1.ToString), fuenteNormal, Brushes.Black, 0, Cory)
            Cory = Cory + SaltoDeLinea
            ev.Graphics.DrawString(IDpais.ToString & ": " & UCase(cii1.ToString), fuenteNormal, Brushes.Black, 0, Cory)
            Cory = Cory + SaltoDeLinea
            If diri1.ToString <> vbNullString Then

                ' The 11-character label plus 28 address characters fill 39 columns. Characters 29
                ' to 68 go on a second line and anything longer is dropped. A 50-character address
                ' prints as 28 characters, then 22.
                ev.Graphics.DrawString("DIRECCION: " & Left(diri1.ToString, 28), fuenteNormal, Brushes.Black, 0, Cory)
                Cory = Cory + SaltoDeLinea
                If Len(diri1.ToString) > 28 Then
                    ev.Graphics.DrawString(Mid(diri1.ToString, 29, 40), fuenteNormal, Brushes.Black, 0, Cory)
                    Cory = Cory + SaltoDeLinea
                End If

            End If
            If tili1.ToString <> vbNullString Then
                ' The 10-character label plus at most 27 characters keeps the phone line under 40
                ' columns. Longer numbers are cut.
                ev.Graphics.DrawString("TELEFONO: " & Left(tili1.ToString, 27), fuenteNormal, Brushes.Black, 0, Cory)
                Cory = Cory + SaltoDeLinea
            End If
        End If

        If mensajeNuevo1.ToString <> vbNullString Then
            ev.Graphics.DrawString(Left(mensajeNuevo1.ToString, 50), fuenteNormal, Brushes.Black, 0, Cory)
            Cory = Cory + SaltoDeLinea
        End If
        If Vendedor1.ToString <> vbNullString Then
            ev.Graphics.DrawString("Vendedor: " & Vendedor1.ToString, fuenteNormal, Brushes.Black, 0, Cory)
            Cory = Cory + SaltoDeLinea
        End If

        ev.Graphics.DrawString(StrDup(40, "-"), fuenteNegrita, Brushes.Black, 0, Cory)
        Cory = Cory + SaltoDeLinea

        ' Rows from ItemsImpresos through maximoTotal inclusive are drawn on this page with no
        ' page-break check. ItemsImpresos must therefore be 0, or the first wanted row, when
        ' printing starts.
        Do While ItemsImpresos <= maximoTotal
            Dim falla As String = objtt.Item(1, ItemsImpresos).Value & " " & objtt.Item(2, ItemsImpresos).Value

            ' Right(Space(n) & value, n) left-pads to a fixed width so the numbers line up in the
            ' monospaced font. Quantity "2" becomes six spaces then "2", and a value longer than n
            ' keeps only its last n characters.
            ev.Graphics.DrawString("Cant. " & Right(Space(7) & objtt.Item(0, ItemsImpresos).Value, 7) & " X  Precio " & Right(Space(12) & objtt.Item(3, ItemsImpresos).Value, 12), fuenteNormal, Brushes.Black, 0, Cory)
            Cory = Cory + SaltoDeLinea
            ' A 27-column description, a space and a 12-column amount make exactly 40 columns.
            ' When the joined columns 1 and 2 exceed 27 characters, characters 28 to 67 go on the
            ' next line.
            ev.Graphics.DrawString(Left(falla & Space(27), 27) & " " & Right(Space(12) & objtt.Item(4, ItemsImpresos).Value, 12), fuenteNormal, Brushes.Black, 0, Cory)
            If falla.Length > 27 Then
                Cory = Cory + SaltoDeLinea
                ev.Graphics.DrawString(Mid(falla, 28, 40), fuenteNormal, Brushes.Black, 0, Cory)
            End If
            ItemsImpresos = ItemsImpresos + 1
            ItemsActuales += 1
            Cory = Cory + SaltoDeLinea
        Loop

        ' The loop only ends once ItemsImpresos is past maximoTotal, so this test holds and the
        ' totals always follow the items on the same page.
        If ItemsImpresos >= maximoTotal Then

            ev.Graphics.DrawString(StrDup(40, "-"), fuenteNegrita, Brushes.Black, 0, Cory)

            Cory = Cory + SaltoDeLinea
            ' The 16-character label plus a 24-wide amount make 40 columns. The amount is
            ' formatted by My_Formati with decTot.
            ev.Graphics.DrawString("     SUB TOTAL  " & Right(Space(24) & My_Formati(montoSub, decTot, 1), 24), fuenteNormal, Brushes.Black, 0, Cory)

            Cory = Cory + SaltoDeLinea
            ' The row is 16 label columns, a 4-column percent, 4 for " %  " and a 16-column
            ' amount, which makes 40.
            ev.Graphics.DrawString("     DESCUENTOS " & Right(Space(4) & prdes1, 4) & " %  " & Right(Space(16) & My_Formati(Tot_Desc1, decTot, 1), 16), fuenteNormal, Brushes.Black, 0, Cory)
            Cory = Cory + SaltoDeLinea
            ev.Graphics.DrawString("     RECARGOS   " & Right(Space(4) & prRec1, 4) & " %  " & Right(Space(16) & My_Formati(Tot_Recargo1, decTot, 1), 16), fuenteNormal, Brushes.Black, 0, Cory)
            Cory = Cory + SaltoDeLinea
            ' The exempt line prints only when be is positive. The taxable base and tax lines
            ' below print only when b1 is positive.
            If be > 0 Then
                ev.Graphics.DrawString("     TOTAL EXENTO       " & Right(Space(16) & My_Formati(be, decTot, 1), 16), fuenteNormal, Brushes.Black, 0, Cory)
                Cory = Cory + SaltoDeLinea
            End If
            If b1 > 0 Then

                ev.Graphics.DrawString("     BASE IMPONIBLE " & Right(Space(4) & Iva1, 4) & " %  " & Right(Space(12) & My_Formati(b1, decTot, 1), 12), fuenteNormal, Brushes.Black, 0, Cory)
                Cory = Cory + SaltoDeLinea

                ev.Graphics.DrawString("     IVA   " & Right(Space(4) & Iva1, 4) & " %  " & Right(Space(21) & My_Formati(i1, decTot, 1), 21), fuenteNormal, Brushes.Black, 0, Cory)
                Cory = Cory + SaltoDeLinea
            End If

            ev.Graphics.DrawString("     TOTAL    " & Right(Space(26) & My_Formati(montoApagar1, decTot, 1), 26), fuenteNormal, Brushes.Black, 0, Cory)

            Cory = Cory + SaltoDeLinea
            If plantilla.chktotal.CheckState = CheckState.Checked Then

                ' The total is spelled out through Num2Text only when the chktotal box is checked.
                ev.Graphics.DrawString("Son " & Mone.ToString & " " & Num2Text(montoApagar1), fuenteNormal, Brushes.Black, 0, Cory)
                Cory = Cory + SaltoDeLinea
            End If

            If plantilla.chktotal.CheckState = CheckState.Checked And mensajeNuevo1.ToString <> vbNullString Then
                ev.Graphics.DrawString(mensajeNuevo1.ToString, fuenteNegrita, Brushes.Black, 0, Cory)
                Cory = Cory + SaltoDeLinea
            End If

            If mensajeFac.ToString <> vbNullString Then
                ev.Graphics.DrawString(mensajeFac.ToString, fuenteNormal, Brushes.Black, 0, Cory)
            End If

            Cory = Cory + SaltoDeLinea

            ev.Graphics.DrawString(vbCrLf, fuenteNormal, Brushes.Black, 0, Cory)
            Cory = Cory + SaltoDeLinea
            ev.Graphics.DrawString("Aprobado  ...................... ", fuenteNormal, Brushes.Black, 0, Cory)
            Cory = Cory + SaltoDeLinea
            ev.Graphics.DrawString(vbCrLf, fuenteNormal, Brushes.Black, 0, Cory)
            Cory = Cory + SaltoDeLinea
            ev.Graphics.DrawString("-", fuenteNormal, Brushes.Black, 0, Cory)

            ' Clearing the counters and position lets the next job start at the first row.
            ' HasMorePages = False ends the job after this page.
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            Cory = 20
            ev.HasMorePages = False
        End If

        ' The three fonts are created anew on every page, so they are released here.
        fuenteTitulo.Dispose()
        fuenteNormal.Dispose()
        fuenteNegrita.Dispose()

    End Sub


    ''' <summary>
    ''' Returns True when Print returned without an exception. SinAumentarNumero = 0 takes the next
    ''' number from counter "o". Any other value is reused as the sequence number without touching
    ''' the counter.
    ''' </summary>
    Friend Function PrtComanda(ByVal SinAumentarNumero As Integer, ByVal ImpresoraAsignada As String, ByVal numerocmd As Short,
                               ByVal Obji As Object, ByVal ffecha As String, ByVal hhora As String, ByVal tipolugar As String,
                               ByVal ndochere As String, ByVal nummesa As String, ByVal nclinte As String, ByVal nmesonero As String) As Boolean
        'funcion que se usa para imprimir en la Cocina o Barra
        Dim pDocument As Printing.PrintDocument
        Dim DialogoImpresion As New PrintDialog
        pDocument = New Printing.PrintDocument
        ControladorImpresion.Usar(pDocument)
        Dim Principio As Boolean

        ' CommandAFull prints only the grid rows whose column 10 equals this number.
        aleCMD = numerocmd

        If SinAumentarNumero = 0 Then
            NlocalDoc1 = AumentarNumbers("o")
        Else
            NlocalDoc1 = CStr(SinAumentarNumero)
        End If
        objtt = Obji

        ' Each builder is emptied with Length = 0 before the append, so nothing from an earlier
        ' ticket carries over. The handlers read these fields: FechaVence1 holds the time,
        ' cajasbulticos1 the place type, cii1 the document number and diri1 the table.
        FechaEmite1.Length = 0 : FechaEmite1.Append(ffecha)
        FechaVence1.Length = 0 : FechaVence1.Append(hhora)
        cajasbulticos1.Length = 0 : cajasbulticos1.Append(tipolugar)
        cii1.Length = 0 : cii1.Append(ndochere)
        diri1.Length = 0 : diri1.Append(nummesa)
        ' When ltrue is False the customer name gets a "DEMO " prefix.
        clinti1.Length = 0 : Dim tttttt As String = "" : If Not ltrue Then tttttt = "DEMO "
        clinti1.Append(tttttt & nclinte.ToUpper())
        Vendedor1.Length = 0 : Vendedor1.Append(nmesonero)


        Try
            'FORMATOS (MINI, MEDIA, FULL)
            If TipModelCMD.ToString = "Mini sin Formato 32" Then
                tipoTicket = 1
                AddHandler pDocument.PrintPage, AddressOf CommandAMinis
            ElseIf TipModelCMD.ToString = "Mini sin Formato 40" Then
                tipoTicket = 0
                AddHandler pDocument.PrintPage, AddressOf CommandAMinis
            ElseIf TipModelCMD.ToString = "Media sin Formato 32" Then
                tipoTicket = 1
                AddHandler pDocument.PrintPage, AddressOf CommandAMedia
            ElseIf TipModelCMD.ToString = "Media sin Formato 40" Then
                tipoTicket = 0
                AddHandler pDocument.PrintPage, AddressOf CommandAMedia
            ElseIf TipModelCMD.ToString = "Full con Formato 32" Then
                tipoTicket = 1
                AddHandler pDocument.PrintPage, AddressOf CommandAFull
            Else
                tipoTicket = 0
                AddHandler pDocument.PrintPage, AddressOf CommandAFull
            End If

            ' The assigned printer is used only when ValPrinter accepts its name. Otherwise the
            ' document keeps the default printer.
            If (ValPrinter(ImpresoraAsignada)) Then
                pDocument.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
            End If

            ' Print raises PrintPage on this thread, so an exception thrown in a layout handler
            ' reaches the Catch below.
            pDocument.Print()

            Principio = True
        Catch ex As Exception
            ' Any exception raised while setting up or printing steps counter "o" back when a new
            ' number was taken from it, and makes the function return False.
            If SinAumentarNumero = 0 Then DisminuirNumbers("o")
            Principio = False
        End Try

        Return Principio
    End Function

    'MODELOS DE COMANDAS

    Private Sub CommandAFull(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim aFormato As StringFormat = New StringFormat()
        Dim noClip As StringFormat = New StringFormat(StringFormatFlags.NoClip)

        Dim SaltoDeLinea As Integer = 15
        Dim max_car As Short = 40

        ' The array has indices 0 to 2. Index 0 is the emphasized font size and index 1 the normal
        ' size.
        Dim cant_lin_class(2) As Integer

        ' Mode 0 gives 40 columns, a 15-unit line step and 12/10-point fonts. Mode 1 gives 32
        ' columns, a 10-unit step and 10/8-point fonts.
        If tipoTicket = 0 Then
            max_car = 40 '32 u 40 caracteres
            SaltoDeLinea = 15 'separacion de las lineas en el ticket
            cant_lin_class(0) = 12 ' tamaño emp
            cant_lin_class(1) = 10 ' tamaño normal
        ElseIf tipoTicket = 1 Then
            max_car = 32 '32 u 40 caracteres
            SaltoDeLinea = 10 'separacion de las lineas en el ticket
            cant_lin_class(0) = 10 ' tamaño emp
            cant_lin_class(1) = 8 ' tamaño normal
        End If


        ' miFuente is swapped many times below, and each old font is disposed before the new one
        ' is assigned.
        Dim miFuente As Font = New Font("Consolas", cant_lin_class(1), FontStyle.Regular)

        ' The position restarts at one line step, whatever value Cory held before.
        Cory = SaltoDeLinea


        ev.Graphics.DrawString("SECUENCIA # " & NlocalDoc1, miFuente, Brushes.Black, 0, Cory)
        Cory = Cory + SaltoDeLinea

        ev.Graphics.DrawString(VipArea.ToString.ToUpper, miFuente, Brushes.Black, 0, Cory)

        Cory = Cory + SaltoDeLinea

        miFuente.Dispose()
        miFuente = New Font("Consolas", cant_lin_class(0), FontStyle.Bold)
        ev.Graphics.DrawString("PREPARAR ESTA ORDEN ", miFuente, Brushes.Black, 0, Cory)

        Cory = Cory + SaltoDeLinea

        Cory = Cory + SaltoDeLinea

        miFuente.Dispose()
        miFuente = New Font("Consolas", cant_lin_class(1), FontStyle.Regular)
        ev.Graphics.DrawString("Fecha: " & FechaEmite1.ToString & "   Hora: " & FechaVence1.ToString, miFuente, Brushes.Black, 0, Cory)
        Cory = Cory + SaltoDeLinea

        'SECCION 'UNO'

        If diri1.ToString = "0" Then
            'SIGNIFICA QUE NO HAY MESA O BARRA
            ev.Graphics.DrawString("Venta " & cajasbulticos1.ToString & "  (Factura # " & cii1.ToString & ")", miFuente, Brushes.Black, 0, Cory)
        Else
            ' A table value of "0" takes the branch above, which prints a sale line with the
            ' document number from cii1. Any other value prints the place type followed by the
            ' table.
            ev.Graphics.DrawString(cajasbulticos1.ToString & "  " & diri1.ToString, miFuente, Brushes.Black, 0, Cory)
        End If

        Cory = Cory + SaltoDeLinea
        ev.Graphics.DrawString("Equipo: " & YoSoy, miFuente, Brushes.Black, 0, Cory)

        Cory = Cory + SaltoDeLinea
        ev.Graphics.DrawString("Cliente: " & clinti1.ToString, miFuente, Brushes.Black, 0, Cory)

        Cory = Cory + SaltoDeLinea

        ' The server line and its line step appear only when Vendedor1 is not empty.
        If Vendedor1.ToString <> "" Then
            ev.Graphics.DrawString(MesoneroName.ToString & ": " & Vendedor1.ToString, miFuente, Brushes.Black, 0, Cory)

            Cory = Cory + SaltoDeLinea
        End If

        ev.Graphics.DrawString(StrDup(max_car, "-"), miFuente, Brushes.Black, 0, Cory)

        Cory = Cory + SaltoDeLinea

        ev.Graphics.DrawString("Cant.  Productos a Preparar", miFuente, Brushes.Black, 0, Cory)

        Cory = Cory + SaltoDeLinea
        ev.Graphics.DrawString(StrDup(max_car, "-"), miFuente, Brushes.Black, 0, Cory)
        Cory = Cory + SaltoDeLinea

        'SECCION 'DOS'
        Dim i As Short
        ' Every grid row is scanned. A row prints only if column 10 is nonzero, column 11 is not
        ' "i", and column 10 equals aleCMD. Val of an empty cell is 0, so such rows are skipped.
        For i = 0 To objtt.RowCount - 1

            If Val(objtt.Item(10, i).Value) <> 0 And objtt.Item(11, i).Value <> "i" Then
                If Val(objtt.Item(10, i).Value) = aleCMD Then
                    miFuente.Dispose()
                    miFuente = New Font("Consolas", cant_lin_class(1), FontStyle.Bold)

                    'CANTIDAD Y PRODUCTOS INVOLUCRADOS
                    Dim falla As String = Right(Space(5) & objtt.Item(0, i).Value, 5) & "  " & objtt.Item(1, i).Value & "-" & objtt.Item(2, i).Value
                    ' The line is the quantity right-aligned in 5 columns, two spaces, then
                    ' columns 1 and 2 joined by "-". When it is longer than max_car, characters
                    ' max_car+1 to 2*max_car are drawn again on the next line, which at 40 columns
                    ' means characters 41 to 80.
                    ev.Graphics.DrawString(falla, miFuente, Brushes.Black, 0, Cory)

                    If falla.Length > max_car Then
                        Cory = Cory + SaltoDeLinea
                        ev.Graphics.DrawString(Mid(falla, max_car + 1, max_car), miFuente, Brushes.Black, 0, Cory)
                    End If


                    ' Columns 12, 13 and 14 hold text split on "|". Each is printed as "  ***
                    ' (first)second" only when the first part is not empty, with the bracketed
                    ' text cut to max_car characters.
                    If objtt.Item(12, i).Value <> "" Then
                        Dim falla12(5) As String

                        falla12 = Split(objtt.Item(12, i).Value, "|")
                        If falla12(0) <> "" Then
                            Cory = Cory + SaltoDeLinea
                            miFuente.Dispose()
                            miFuente = New Font("Consolas", cant_lin_class(1), FontStyle.Regular)
                            ev.Graphics.DrawString("  *** " & Left("(" & falla12(0) & ")" & falla12(1), max_car), miFuente, Brushes.Black, 0, Cory)

                        End If

                    End If


                    If objtt.Item(13, i).Value <> "" Then
                        Dim falla13(5) As String

                        falla13 = Split(objtt.Item(13, i).Value, "|")
                        If falla13(0) <> "" Then
                            Cory = Cory + SaltoDeLinea
                            miFuente.Dispose()
                            miFuente = New Font("Consolas", cant_lin_class(1), FontStyle.Regular)
                            ev.Graphics.DrawString("  *** " & Left("(" & falla13(0) & ")" & falla13(1), max_car), miFuente, Brushes.Black, 0, Cory)

                        End If

                    End If


                    If objtt.Item(14, i).Value <> "" Then
                        Dim falla14(5) As String

                        falla14 = Split(objtt.Item(14, i).Value, "|")
                        If falla14(0) <> "" Then
                            Cory = Cory + SaltoDeLinea
                            miFuente.Dispose()
                            miFuente = New Font("Consolas", cant_lin_class(1), FontStyle.Regular)
                            ev.Graphics.DrawString("  *** " & Left("(" & falla14(0) & ")" & falla14(1), max_car), miFuente, Brushes.Black, 0, Cory)

                        End If

                    End If

                    If objtt.Item(15, i).Value <> "" Then

                        Dim var_largo As String

                        ' The note from column 15 is wrapped in the markers shown and drawn in
                        ' whatever font miFuente holds at this point.
                        var_largo = "<¡- " & objtt.Item(15, i).Value & "-!>"

                        Dim largo_punto, m As Integer

                        ' Do...Loop While runs at least once, so a non-empty note always gets at
                        ' least one line.
                        largo_punto = Len(var_largo)
                        m = 0
                        Do

                            Cory = Cory + SaltoDeLinea
                            ev.Graphics.DrawString(Mid(var_largo, m + 1, max_car), miFuente, Brushes.Black, 0, Cory)
                            ' Each line starts max_car characters after the previous one and shows
                            ' up to max_car characters. At 40 columns a 70-character note prints
                            ' lines starting at characters 1 and 41.
                            m = m + max_car
                        Loop While m < largo_punto

                    End If

                    'espacio entre productos <franja para ticket full>
                    Cory = Cory + SaltoDeLinea

                End If
            End If

        Next

        'SECCION 'TRES'
        ev.Graphics.DrawString(StrDup(max_car, "-"), miFuente, Brushes.Black, 0, Cory)
        ' After the closing rule, the blank strings and line steps push the final dash five steps
        ' further down the ticket.
        Cory = Cory + SaltoDeLinea

        'espacio entre productos <franja para ticket mini y media>
        ev.Graphics.DrawString("  ", miFuente, Brushes.Black, 0, Cory)

        Cory = Cory + SaltoDeLinea
        ev.Graphics.DrawString(" ", miFuente, Brushes.Black, 0, Cory)

        Cory = Cory + SaltoDeLinea
        ev.Graphics.DrawString("  ", miFuente, Brushes.Black, 0, Cory)

        Cory = Cory + SaltoDeLinea
        ev.Graphics.DrawString(" ", miFuente, Brushes.Black, 0, Cory)

        Cory = Cory + SaltoDeLinea
        ev.Graphics.DrawString(" ", miFuente, Brushes.Black, 0, Cory)

        Cory = Cory + SaltoDeLinea

        ev.Graphics.DrawString("-", miFuente, Brushes.Black, 0, Cory)
        miFuente.Dispose()

        ' The shared position is left at 20 for whichever handler prints next. This layout always
        ' ends after one page, however many rows matched.
        CorX = 0
        Cory = 20
        ev.HasMorePages = False


    End Sub


End Class
