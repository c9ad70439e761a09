' Prints one fiscal document on the printer: a sale invoice through Pantum_Legal, or a credit note
' through Pantum_LegNotaCr. Each sends a fixed sequence of text commands through
' Impr_thfka.SendCmd. Both follow the same path: read the printer status and the shared PFNerror
' flag, send customer header lines, send one command per grid row, then an optional service
' surcharge and the "3" command. After that come an optional barcode and discount, numbered footer
' lines, and finally the credit code or the payment breakdown. Most failure exits call
' BIO_CancelTR before returning False. The two methods differ in the prefix placed after "G" in
' item commands and in the header and footer fields they send.
Partial Public Class Bixolon

    ''' <summary>
    ''' Returns True only when every checked send succeeded and PFNerror is still False at the end.
    ''' Obji must be a DataGridView: each row supplies column 0 (quantity), 1 (code), 2
    ''' (description), 3 (unit price), 5 (tax label) and 12 to 14 (extra note lines).
    ''' </summary>
    Friend Function Pantum_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, _
                                ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, _
                                ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, _
                                ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, _
                                ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, _
                                ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, _
                                ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String) As Boolean

        Dim iva As Char

        Dim Reiniciar1 As Boolean
        Dim tbl As DataGridView = Obji

        Dim linea As String
        ' Item text is cut at 127 characters. When fis3 is set, a longer description continues on
        ' one extra "@" line.
        Dim largoimpun As Integer = 127
        Dim punto As String = "F+"

        Dim salida As Boolean

        ' VB's Or evaluates both operands, so both status reads always run, and either one
        ' reporting true marks the shared PFNerror flag.
        Reiniciar1 = BIO_GetReadStatus() Or BIO_StatusEstado()

        If Reiniciar1 Then
            PFNerror = True
        End If

        System.Threading.Thread.Sleep(100)

        ' Nothing in this method sets PFNerror back to False. Once it is set here or in the Catch
        ' block, later calls stop at this point until other code resets it.
        If PFNerror Then
            BIO_CancelTR()
            Return False
        End If


        Try
            Dim fila As Integer
            Dim Qtty, preBase As String
            Dim cantTot, preUnit As Double
            Dim textLine As String
            Dim texto As String

            Dim i1 As Short
            Dim i2 As Short

            Dim longdesc As Integer
            Dim orden As String

            ' 40 is the width used for every numbered header and footer line.
            longdesc = 40

            Dim Arraytext As String()
            Dim Arraytext1 As String()
            Dim Arraytext2 As String()

            'CLIENTE    / NOTAS EXTRAS
            If clinti <> Nothing And cii <> Nothing Then

                ' This block runs only when both name and ID are non-empty, because VB compares a
                ' String with Nothing as if it were "". The ID is cut to 30 characters.
                salida = Impr_thfka.SendCmd("iR*" & Left(cii, 30))
                If salida = False Then BIO_CancelTR() : Return False
                salida = Impr_thfka.SendCmd("iS*" & Left(clinti, longdesc - 13))
                If salida = False Then BIO_CancelTR() : Return False
                ' The name line holds 27 characters (40 - 13). For example, a 35-character name
                ' sends characters 1 to 27 with "iS*" and characters 28 to 35, upper-cased, on
                ' line "i00".
                If clinti.Length > longdesc - 13 Then salida = Impr_thfka.SendCmd("i00" & Mid(UCase(clinti), longdesc - 13 + 1, longdesc))
                If diri <> Nothing Then
                    ' i1 starts at 0, so the first customer line is numbered 01. An address longer
                    ' than 40 characters is split at character 41 onto a second line.
                    i1 += 1
                    salida = Impr_thfka.SendCmd("i" & Format(i1, "00") & Left(diri, longdesc))
                    If diri.Length > longdesc Then
                        i1 += 1
                        salida = Impr_thfka.SendCmd("i" & Format(i1, "00") & Mid(diri, longdesc + 1, longdesc))
                    End If
                End If

                If tili <> Nothing Then
                    i1 += 1
                    salida = Impr_thfka.SendCmd("i" & Format(i1, "00") & Left("Tlf: " & tili, longdesc))
                End If

            End If


            System.Threading.Thread.Sleep(50)

            If PFNerror Then BIO_CancelTR() : Return False

            For fila = 0 To tbl.Rows.Count - 1
                ' The labels EXENTO, IVA1, IVA2 and IVA3 map to the digits 0 to 3. Any other
                ' value, including an empty cell, falls back to 0.
                If tbl.Item(5, fila).Value = "EXENTO" Then
                    iva = "0"
                ElseIf tbl.Item(5, fila).Value = "IVA1" Then
                    iva = "1"
                ElseIf tbl.Item(5, fila).Value = "IVA2" Then
                    iva = "2"
                ElseIf tbl.Item(5, fila).Value = "IVA3" Then
                    iva = "3"
                Else
                    iva = "0"
                End If

                preUnit = CDbl(tbl.Item(3, fila).Value)

                ' This line total is used only if the item send finally fails, when it is stored
                ' in TotalWorkBs.
                cantTot = preUnit * CDbl(tbl.Item(0, fila).Value)

                textLine = tbl.Item(2, fila).Value

                ' With fis1 set, the code from column 1 is put in front of the description between
                ' bars, for example "|A12|Cable".
                If fis1 Then
                    textLine = "|" & tbl.Item(1, fila).Value.ToString & "|" & tbl.Item(2, fila).Value
                End If

                ' A row with quantity zero or below is printed as a plain "@" text line with no
                ' price or tax.
                If CDbl(tbl.Item(0, fila).Value) <= 0 Then
                    salida = Impr_thfka.SendCmd("@" & Left(textLine, largoimpun))
                Else
                    preBase = Format(preUnit, "0.00")
                    Qtty = Format(CDbl(tbl.Item(0, fila).Value), "0.000")

                    ' For example, tax IVA1, price 12.5, quantity 2 and description "Cable" give
                    ' "GF+112.50||2.000||" followed by Reemp("Cable") cut to 127 characters.
                    ' Format fixes two decimals for the price and three for the quantity.
                    texto = "G" & punto & iva & preBase & "||" & Qtty & "||" & _
                    Left(Reemp(textLine), largoimpun)

                    ' A failed send is repeated every 50 ms, up to 15 passes. If it still fails,
                    ' this reads the printer status, cancels and returns False.
                    Dim contador As Integer = 0
                    salida = Impr_thfka.SendCmd(texto)
                    Do
                        System.Threading.Thread.Sleep(50)
                        contador += 1
                        If salida = False Then salida = Impr_thfka.SendCmd(texto)
                    Loop Until salida Or contador = 15
                    If contador = 15 And salida = False Then
                        ' Before reading the status again and cancelling, the line total of the
                        ' failing row is kept in TotalWorkBs.
                        TotalWorkBs = cantTot
                        BIO_GetReadStatus()
                        BIO_StatusEstado()
                        BIO_CancelTR()
                        Return False
                    End If
                End If

                If fis3 And textLine.Length > largoimpun Then
                    salida = Impr_thfka.SendCmd("@" & Mid(textLine, largoimpun + 1, largoimpun))
                End If

                ' Each non-empty value in columns 12 to 14 must contain a "|", and the text after
                ' the first bar is printed as a "@*** " line. Without a bar, index 1 is out of
                ' range, the exception reaches the Catch block and the document is cancelled. The
                ' results of these sends are not checked.
                If tbl.Item(12, fila).Value <> "" Then
                    Arraytext = Split(tbl.Item(12, fila).Value, "|")
                    salida = Impr_thfka.SendCmd("@*** " & Left(Arraytext(1), largoimpun))
                End If
                If tbl.Item(13, fila).Value <> "" Then
                    Arraytext1 = Split(tbl.Item(13, fila).Value, "|")
                    salida = Impr_thfka.SendCmd("@*** " & Left(Arraytext1(1), largoimpun))
                End If
                If tbl.Item(14, fila).Value <> "" Then
                    Arraytext2 = Split(tbl.Item(14, fila).Value, "|")
                    salida = Impr_thfka.SendCmd("@*** " & Left(Arraytext2(1), largoimpun))
                End If
            Next

            'RECARGO POR SERVICIO
            If Tot_Recargo > 0 Then
                Dim cant As String
                Dim Montdesc As String
                Dim rec As String

                ' The surcharge is sent as one exempt item with quantity 1. For example, prRec 10
                ' and Tot_Recargo 5 give "GF+05.00||1||" followed by Reemp("SERVICIO (10.00 %)").
                rec = Format(prRec, "0.00")
                Montdesc = Format(Tot_Recargo, "0.00")
                cant = "1"
                texto = "G" & punto & "0" & (Montdesc) & "||" & cant & "||" & _
                Left(Reemp("SERVICIO (" & rec & " %)"), largoimpun)
                salida = Impr_thfka.SendCmd(texto)
                System.Threading.Thread.Sleep(90)
            End If

            ' "3" is sent after all items and the surcharge. If it fails, the document is
            ' cancelled; the barcode, discount and footer are sent only after it.
            salida = Impr_thfka.SendCmd("3")
            System.Threading.Thread.Sleep(50)
            If salida = False Then BIO_CancelTR() : Return False


            'IMPRIMIR CODIGO BARRA
            If fis5 Then
                If SIcodigobarra = True Then
                    Dim strbarra As String
                    ' A barcode is sent only when fis5 and SIcodigobarra are both set and
                    ' BIO_CodigoBarra returns non-empty text. The result of that send is ignored.
                    strbarra = BIO_CodigoBarra(PedNum, "y")
                    If strbarra <> "" Then
                        salida = Impr_thfka.SendCmd(strbarra)

                    End If
                End If
            End If

            'MONTO DESCUENTO
            If prdes > 0 Then
                Dim montodesc As String
                montodesc = Format(prdes, "0.00")
                ' The discount is sent only when prdes is positive, with two decimals: prdes 5
                ' gives "GP-*5.00".
                salida = Impr_thfka.SendCmd("GP-*" & montodesc)
                System.Threading.Thread.Sleep(90)
                If salida = False Then BIO_CancelTR() : Return False
            End If

            'FORMA DE PAGO
            linea = "CONTADO"
            If Cond_pago Then
                ' The credit text is cut to 40 characters, and the joined order line is cut to 40
                ' again when sent.
                linea = Left("CREDITO, Vence: " & FechaVence, longdesc)
            End If
            orden = ""

            orden = "Pedido: " & PedNum & " " & linea & " "

            ' Footer lines use their own counter, which starts at 0, so the order line is numbered
            ' 01. For example, "i01Pedido: 57 CONTADO ".
            i2 += 1
            salida = Impr_thfka.SendCmd("i" & Format(i2, "00") & Left(orden, longdesc))
            ' The seller line needs more than two characters. A Nothing value throws here and ends
            ' in the Catch block.
            If vendedor.Length > 2 Then
                i2 += 1
                salida = Impr_thfka.SendCmd("i" & Format(i2, "00") & Left("Vendedor: " & vendedor, longdesc))
            End If
            orden = ""

            If CajasBul <> Nothing Then
                ' The parcels part is at most 15 characters plus a space, and the transport part
                ' at most 24 (40 - 16). Together they fit one 40-character line.
                orden = Left("Bultos: " & CajasBul, 15) & " "
            End If
            If Transporte <> "" Then orden = orden & Left("Transp: " & Transporte, longdesc - 16)

            ' A length above 1 means at least one of the two parts was added.
            If orden.Length > 1 Then
                i2 += 1
                salida = Impr_thfka.SendCmd("i" & Format(i2, "00") & Left(orden, longdesc))
            End If
            ' Len treats Nothing as 0, so a missing note is simply skipped.
            If Len(nota1) > 2 Then
                i2 += 1
                salida = Impr_thfka.SendCmd("i" & Format(i2, "00") & Left(nota1, longdesc))
            End If

            ' FisMsgDynamic is shared state outside this method and uses the same
            ' more-than-two-characters rule.
            If FisMsgDynamic.Length > 2 Then
                i2 += 1
                salida = Impr_thfka.SendCmd("i" & Format(i2, "00") & Left(FisMsgDynamic.ToString, longdesc))
                ' Text beyond 40 characters continues on the next footer line, for up to 40 more
                ' characters.
                If FisMsgDynamic.Length > longdesc Then
                    i2 += 1
                    salida = Impr_thfka.SendCmd("i" & Format(i2, "00") & Mid(FisMsgDynamic.ToString, longdesc + 1, longdesc))
                End If
            End If

            If Cond_pago Then
                ' A credit sale sends "111" instead of a payment breakdown. A cash sale passes the
                ' amounts to BIO_MediosdePagos, and a False result from it cancels the document.
                salida = Impr_thfka.SendCmd("111")
                System.Threading.Thread.Sleep(50)
                If salida = False Then BIO_CancelTR() : Return False
            Else
                If Not BIO_MediosdePagos(det_Pago, OtroLoco, Mipago1, MontoApagar) Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            ' A PFNerror set while the sequence ran turns a completed run into False.
            If Not PFNerror Then
                Return True
            End If

            ' In that case the status is read again, and the document is cancelled only if a
            ' status read reports a problem.
            If BIO_GetReadStatus() Or BIO_StatusEstado() Then
                BIO_CancelTR()
            End If
            Return False

        Catch er As Exception
            ' Any exception shows the message, cancels, and sets PFNerror, so the next call stops
            ' at its first check.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Runs the same sequence as Pantum_Legal with "C+" items. The differences: the customer header
    ''' is always sent, three reference lines come from nota1, nota2 and serialprt1, the address
    ''' takes one line, and mensajeNuevo replaces nota1 and FisMsgDynamic in the footer.
    ''' </summary>
    Friend Function Pantum_LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, _
                                ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, _
                                ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, _
                                ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, _
                                ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, _
                                ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, _
                                ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean

        Dim iva As Char

        Dim Reiniciar1 As Boolean
        Dim tbl As DataGridView = Obji

        Dim linea As String
        Dim largoimpun As Integer = 127
        ' This prefix goes after "G" in every item and surcharge command of the credit note.
        Dim punto As String = "C+"

        Dim salida As Boolean

        Reiniciar1 = BIO_GetReadStatus() Or BIO_StatusEstado()

        If Reiniciar1 Then
            PFNerror = True
        End If

        System.Threading.Thread.Sleep(100)

        If PFNerror Then
            BIO_CancelTR()
            Return False
        End If


        Try
            Dim fila As Integer
            Dim Qtty, preBase As String
            Dim cantTot, preUnit As Double
            Dim textLine As String
            Dim texto As String

            Dim i1 As Short
            Dim i2 As Short

            Dim longdesc As Integer
            Dim orden As String

            longdesc = 40

            Dim Arraytext As String()
            Dim Arraytext1 As String()
            Dim Arraytext2 As String()

            'CLIENTE    / NOTAS EXTRAS
            If clinti = "" Then
                ' Empty values are replaced with "No Aplica", so the name and ID commands are
                ' always sent here.
                clinti = "No Aplica"
            End If

            If cii = "" Then
                cii = "No Aplica"
            End If
            salida = Impr_thfka.SendCmd("iR*" & Left(cii, 30))
            If salida = False Then BIO_CancelTR() : Return False

            salida = Impr_thfka.SendCmd("iS*" & Left(clinti, longdesc - 13))
            If salida = False Then BIO_CancelTR() : Return False
            If clinti.Length > longdesc - 13 Then salida = Impr_thfka.SendCmd("i00" & Mid(UCase(clinti), longdesc - 13 + 1, longdesc))

            If serialprt1 = "" Then
                serialprt1 = "N/A"
            End If

            ' A failure in these three sends sets PFNerror instead of returning. All three are
            ' still attempted, and the PFNerror check after the 50 ms pause cancels.
            salida = Impr_thfka.SendCmd("iF*" & Left(nota1, 15))
            If salida = False Then
                PFNerror = True
            End If
            ' Sends the first six characters of nota2 plus its last two. "ABCDEFGHIJ" gives
            ' "ABCDEFIJ", eight characters pass unchanged, and "ABCDE" gives "ABCDEDE".
            salida = Impr_thfka.SendCmd("iD*" & Left(nota2, 6) & Right(nota2, 2))
            If salida = False Then
                PFNerror = True
            End If
            ' An empty printer serial is replaced with "N/A" and is cut to 32 characters.
            salida = Impr_thfka.SendCmd("iI*" & Left(serialprt1, 32))
            If salida = False Then
                PFNerror = True
            End If

            ' Unlike the invoice, the address is cut to a single 40-character line with no
            ' continuation.
            If diri <> Nothing Then
                i1 += 1
                salida = Impr_thfka.SendCmd("i" & Format(i1, "00") & Left(diri, longdesc))
            End If
            If tili <> Nothing Then
                i1 += 1
                salida = Impr_thfka.SendCmd("i" & Format(i1, "00") & Left("Tlf: " & tili, longdesc))
            End If

            System.Threading.Thread.Sleep(50)

            If PFNerror Then BIO_CancelTR() : Return False

            For fila = 0 To tbl.Rows.Count - 1
                If tbl.Item(5, fila).Value = "EXENTO" Then
                    iva = "0"
                ElseIf tbl.Item(5, fila).Value = "IVA1" Then
                    iva = "1"
                ElseIf tbl.Item(5, fila).Value = "IVA2" Then
                    iva = "2"
                ElseIf tbl.Item(5, fila).Value = "IVA3" Then
                    iva = "3"
                Else
                    iva = "0"
                End If

                preUnit = CDbl(tbl.Item(3, fila).Value)

                cantTot = preUnit * CDbl(tbl.Item(0, fila).Value)

                textLine = tbl.Item(2, fila).Value

                If fis1 Then
                    textLine = "|" & tbl.Item(1, fila).Value.ToString & "|" & tbl.Item(2, fila).Value
                End If

                If CDbl(tbl.Item(0, fila).Value) <= 0 Then
                    salida = Impr_thfka.SendCmd("@" & Left(textLine, largoimpun))
                Else
                    preBase = Format(preUnit, "0.00")
                    Qtty = Format(CDbl(tbl.Item(0, fila).Value), "0.000")

                    texto = "G" & punto & iva & preBase & "||" & Qtty & "||" & _
                    Left(Reemp(textLine), largoimpun)

                    ' Counting the first send, an item can be sent up to 16 times, with 15 pauses
                    ' of 50 ms (750 ms) before giving up. A success on the fifteenth pass still
                    ' counts.
                    Dim contador As Integer = 0
                    salida = Impr_thfka.SendCmd(texto)
                    Do
                        System.Threading.Thread.Sleep(50)
                        contador += 1
                        If salida = False Then salida = Impr_thfka.SendCmd(texto)
                    Loop Until salida Or contador = 15
                    If contador = 15 And salida = False Then
                        TotalWorkBs = cantTot
                        BIO_GetReadStatus()
                        BIO_StatusEstado()
                        BIO_CancelTR()
                        Return False
                    End If
                End If

                ' When fis3 is set, characters 128 to 254 of a long description go on one extra
                ' "@" line.
                If fis3 And textLine.Length > largoimpun Then
                    salida = Impr_thfka.SendCmd("@" & Mid(textLine, largoimpun + 1, largoimpun))
                End If

                If tbl.Item(12, fila).Value <> "" Then
                    Arraytext = Split(tbl.Item(12, fila).Value, "|")
                    salida = Impr_thfka.SendCmd("@*** " & Left(Arraytext(1), largoimpun))
                End If
                If tbl.Item(13, fila).Value <> "" Then
                    Arraytext1 = Split(tbl.Item(13, fila).Value, "|")
                    salida = Impr_thfka.SendCmd("@*** " & Left(Arraytext1(1), largoimpun))
                End If
                If tbl.Item(14, fila).Value <> "" Then
                    Arraytext2 = Split(tbl.Item(14, fila).Value, "|")
                    salida = Impr_thfka.SendCmd("@*** " & Left(Arraytext2(1), largoimpun))
                End If
            Next

            'RECARGO POR SERVICIO
            If Tot_Recargo > 0 Then
                Dim cant As String
                Dim Montdesc As String
                Dim rec As String

                rec = Format(prRec, "0.00")
                Montdesc = Format(Tot_Recargo, "0.00")
                cant = "1"
                texto = "G" & punto & "0" & (Montdesc) & "||" & cant & "||" & _
                Left(Reemp("SERVICIO (" & rec & " %)"), largoimpun)
                salida = Impr_thfka.SendCmd(texto)
                System.Threading.Thread.Sleep(90)
            End If

            salida = Impr_thfka.SendCmd("3")
            System.Threading.Thread.Sleep(50)
            If salida = False Then BIO_CancelTR() : Return False


            'IMPRIMIR CODIGO BARRA
            If fis5 Then
                If SIcodigobarra = True Then
                    Dim strbarra As String
                    strbarra = BIO_CodigoBarra(PedNum, "y")
                    If strbarra <> "" Then
                        salida = Impr_thfka.SendCmd(strbarra)

                    End If
                End If
            End If

            'MONTO DESCUENTO
            If prdes > 0 Then
                Dim montodesc As String
                montodesc = Format(prdes, "0.00")
                salida = Impr_thfka.SendCmd("GP-*" & montodesc)
                System.Threading.Thread.Sleep(90)
                If salida = False Then BIO_CancelTR() : Return False
            End If

            'FORMA DE PAGO
            linea = "CONTADO"
            If Cond_pago Then
                linea = Left("CREDITO, Vence: " & FechaVence, longdesc)
            End If
            orden = ""

            orden = "Pedido: " & PedNum & " " & linea & " "

            i2 += 1
            salida = Impr_thfka.SendCmd("i" & Format(i2, "00") & Left(orden, longdesc))
            If vendedor.Length > 2 Then
                i2 += 1
                salida = Impr_thfka.SendCmd("i" & Format(i2, "00") & Left("Vendedor: " & vendedor, longdesc))
            End If
            orden = ""

            If CajasBul <> Nothing Then
                orden = Left("Bultos: " & CajasBul, 15) & " "
            End If
            If Transporte <> "" Then orden = orden & Left("Transp: " & Transporte, longdesc - 16)

            If orden.Length > 1 Then
                i2 += 1
                salida = Impr_thfka.SendCmd("i" & Format(i2, "00") & Left(orden, longdesc))
            End If
            ' The message is upper-cased. A Nothing value throws at .Length and ends in the Catch
            ' block.
            If mensajeNuevo.Length > 2 Then
                i2 += 1
                salida = Impr_thfka.SendCmd("i" & Format(i2, "00") & Left(mensajeNuevo.ToUpper, longdesc))
            End If

            If Cond_pago Then
                salida = Impr_thfka.SendCmd("111")
                System.Threading.Thread.Sleep(50)
                If salida = False Then BIO_CancelTR() : Return False
            Else
                If Not BIO_MediosdePagos(det_Pago, OtroLoco, Mipago1, MontoApagar) Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            ' As in the invoice, a PFNerror set during the run makes the method return False even
            ' after payment was sent.
            If Not PFNerror Then
                Return True
            End If

            If BIO_GetReadStatus() Or BIO_StatusEstado() Then
                BIO_CancelTR()
            End If
            Return False

        Catch er As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            ' The credit note is cancelled and PFNerror is set, so later calls stop at their first
            ' check.
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try

    End Function

End Class
