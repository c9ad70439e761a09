' Drives a fiscal printer through Impr_thfka.SendCmd to print either a sale invoice (ACL_Legal) or
' a credit note (ACL_LegNotaCr) from the rows of a DataGridView. Both functions follow the same
' order: a status check, numbered header lines, one command per item, an optional surcharge item,
' the "3" command, an optional percentage discount, numbered footer lines, and then payment. When
' a checked command is refused, BIO_CancelTR is called and False is returned. An exception does
' the same after showing a message box. The shared PFNerror flag is only ever set to True here,
' and it is read at the start, before the items and at the end to decide the result.
Imports System.IO.Ports
Imports TfhkaNet
Imports System.Net.NetworkInformation
Imports TfhkaNet.IF.VE
Imports System.Threading

Partial Public Class Bixolon

#Region " Libreria contable "

    ''' <summary>
    ''' Prints a sale invoice and returns True only when every checked command was accepted, payment
    ''' went through and PFNerror is still False. Obji is treated as a DataGridView. Column 0 is
    ''' read as quantity, 3 as unit price, 2 as description, 1 as a code prefixed when fis1 is set,
    ''' 5 as the tax label and 12 to 14 as extra text lines. prRec and Tot_Recargo drive the
    ''' surcharge line, and prdes drives the discount.
    ''' </summary>
    Friend Function ACL_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, _
                              ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, _
                              ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, _
                              ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String) As Boolean
        ' i numbers header lines and j numbers footer lines. Both start at 0, so the first line of
        ' each block goes out as "i01", from Format(1, "00").
        Dim i As Short
        Dim j As Short

        Dim datax As Boolean

        Dim PrecioLetras As Double

        Dim Des As DataGridView
        ' This assignment sits outside the Try, so an Obji that is not a DataGridView throws here
        ' and the exception reaches the caller without a cancel.
        Des = Obji
        ' A description of up to 33 characters fits on an item line. Longer text goes to a "@"
        ' continuation line only when fis3 is set.
        Dim L_Maxdesc As Integer

        Dim tip As Char

        ' Largo max de descripcioj de producto
        L_Maxdesc = 33

        Dim I1 As Integer
        Dim Desc As String


        'Chequeo de error antes de Iniciar
        If BIO_GetReadStatus() Or BIO_StatusEstado() Then
            ' Or in VB evaluates both sides, so both status queries always run. Because PFNerror
            ' is never cleared in this function, a True left over from an earlier call also
            ' cancels the document here.
            PFNerror = True
        End If

        ' Gives the printer 100 ms after the status queries before the first command is sent.
        Thread.Sleep(100)
        '*******************************************************
        '            NOW PRINTS THE LEGAL INVOICE
        '*******************************************************

        If PFNerror Then
            BIO_CancelTR()
            Return False
        End If

        Try
            Dim Lmar As Integer    ' Indica el margen izquierdo en la impresion
            ' 31 is used as the usable width of a header or footer line, and every header and
            ' footer text is cut to it.
            Lmar = 31
            ' The client block needs both a name and an ID. Without them, numbering starts with
            ' the message line as i01.
            If clinti <> "" And cii <> "" Then
                i += 1
                ' "CLIENTE: " takes 9 characters, leaving 22 for the upper-cased name. A 30-letter
                ' name sends its first 22 letters here and the rest on the next line.
                datax = Impr_thfka.SendCmd("i" & Format(i, "00") & Left("CLIENTE: " & Left(UCase(clinti), Lmar - 9), Lmar))
                If Not datax Then
                    BIO_CancelTR()
                    Return False
                End If

                ' A name longer than 22 characters continues on the next header line, starting at
                ' character 23, up to 31 more characters.
                If clinti.Length > (Lmar - 9) Then
                    i += 1
                    datax = Impr_thfka.SendCmd("i" & Format(i, "00") & Mid(UCase(clinti), (Lmar - 9) + 1, Lmar))
                End If

                i += 1
                ' The ID line is cut to 22 characters, including the IDpais label and ": ". If the
                ' printer refuses it, the document is cancelled, just as for the name line.
                datax = Impr_thfka.SendCmd("i" & Format(i, "00") & Left(IDpais.ToString & ": " & cii, Lmar - 9))
                If Not datax Then
                    BIO_CancelTR()
                    Return False
                End If
                ' In VB, comparing a String with Nothing also matches the empty string, so blank
                ' address and phone values are skipped.
                If diri <> Nothing Then
                    i += 1
                    datax = Impr_thfka.SendCmd("i" & Format(i, "00") & Left(diri, Lmar))
                    ' Addresses longer than 31 characters continue on a second header line from
                    ' character 32.
                    If diri.Length > Lmar Then
                        i += 1
                        datax = Impr_thfka.SendCmd("i" & Format(i, "00") & Mid(diri, Lmar + 1, Lmar))
                    End If
                End If

                If tili <> Nothing Then
                    i += 1
                    datax = Impr_thfka.SendCmd("i" & Format(i, "00") & Left("Tlf: " & tili, Lmar))
                End If

            End If

            Dim Info As String = ""
            Info = Left(mensajeNuevo, Lmar)
            i = CShort(i + 1)
            ' The message line is sent even when mensajeNuevo is empty, and it still uses up one
            ' header number.
            datax = Impr_thfka.SendCmd("i" & Format(i, "00") & Left(Info, Lmar))

            Info = ""

            i += 1

            ' A vendor name of 1 or 2 characters is dropped, but the numbered line is still sent,
            ' empty.
            If vendedor.Length > 2 Then
                Info &= Left("Vend: " & vendedor, Lmar)
            End If

            datax = Impr_thfka.SendCmd("i" & Format(i, "00") & Left(Info, Lmar))

            ' The sale-condition line depends on this test. For example, with name, ID, address
            ' and phone on one line each, i is 6 after the vendor line, so the test passes. Credit
            ' sales show FechaVence as the due date.
            If i < 9 Then
                i += 1
                datax = Impr_thfka.SendCmd("i" & Format(i, "00") & Left(Info, Lmar))

                If Cond_pago = True Then
                    datax = Impr_thfka.SendCmd("i" & Format(i, "00") & Left("VENTA A CREDITO, Vence: " & FechaVence, Lmar))
                Else
                    datax = Impr_thfka.SendCmd("i" & Format(i, "00") & Left("VENTA DE CONTADO", Lmar))
                End If

            End If

            Thread.Sleep(50)

            ' This is the last check of the flag before any item is registered on the printer.
            If PFNerror Then
                BIO_CancelTR()
                Return False
            End If

            '****************
            'PRINTS SALE ITEMS
            '****************

            For I1 = 0 To Des.Rows.Count - 1

                ' Determina el tipo de impuesto del articulo
                If Des(5, I1).Value = "EXENTO" Then
                    ' The tax label picks the first character of the item command. EXENTO and any
                    ' unknown label give a space, IVA1 gives "!", IVA2 gives a double quote
                    ' (written """" in VB) and IVA3 gives "#".
                    tip = " "
                ElseIf Des(5, I1).Value = "IVA1" Then
                    tip = "!"
                ElseIf Des(5, I1).Value = "IVA2" Then
                    tip = """"
                ElseIf Des(5, I1).Value = "IVA3" Then
                    tip = "#"
                Else
                    tip = " "
                End If

                Dim MontoS As Double

                MontoS = Des(3, I1).Value
                ' The line total is kept only so it can be stored in TotalWorkBs when an item is
                ' finally refused.
                PrecioLetras = MontoS * CDbl(Des(0, I1).Value)

                ' Envia la primera fila de caracteres (Depende del ancho de linea)
                Desc = Des(2, I1).Value
                ' With fis1, the text becomes code-description: code "A1" with "PAN" gives
                ' "A1-PAN". The prefix counts toward the 33-character limit.
                If fis1 Then Desc = Des(1, I1).Value.ToString & "-" & Des(2, I1).Value

                ' Rows with zero or negative quantity are not sold. Their text goes out as a "@"
                ' comment line cut to 33 characters, and the result of that send is not checked.
                If CDbl(Des(0, I1).Value) <= 0 Then
                    datax = Impr_thfka.SendCmd("@" & Left(Desc, L_Maxdesc))
                Else

                    Dim linea As String
                    Dim PrecioU As String
                    Dim Cant As String
                    Dim j1 As Integer

                    ' The price is formatted with IdBsFormat and then both "," and "." are
                    ' removed, so only digits are sent. How many of those digits are decimals
                    ' depends on IdBsFormat.
                    linea = Replace(Replace(Format(MontoS, Me.IdBsFormat), ",", "", 1, -1, CompareMethod.Binary), ".", "", 1, -1, CompareMethod.Binary)
                    ' Quantity always has five integer and three decimal digits. For example, 2.5
                    ' formats as "00002.500" and is sent as "00002500".
                    Cant = Replace(Replace(Format(CDbl(Des(0, I1).Value), "00000.000"), ",", "", 1, -1, CompareMethod.Binary), ".", "", 1, -1, CompareMethod.Binary)
                    ' The item command is built as the tax character, then the price digits, then
                    ' 8 quantity digits, then the description. The description is passed through
                    ' Reemp first and then cut to 33 characters.
                    PrecioU = tip & linea & Cant & Left(Reemp(Desc), L_Maxdesc)

                    ' Both values are reset for each row, so the retry loop counts only this
                    ' item's attempts.
                    datax = False : j1 = 0

                    'la impresion se asegura que llege a fluiscal
                    datax = Impr_thfka.SendCmd(PrecioU)

                    ' Sends the item again every 50 ms, up to 15 passes, while the send result is
                    ' false, and leaves the loop at once when the item was accepted.
                    Do
                        Thread.Sleep(50)
                        j1 += 1
                        If Not datax Then datax = Impr_thfka.SendCmd(PrecioU)
                    Loop While Not (datax Or j1 = 15)

                    ' Tracing the loop: the first send plus one resend in each of the 15 passes
                    ' gives up to 16 attempts, and if the last one succeeds the item stands.
                    ' Otherwise the line total goes to TotalWorkBs, both status queries run with
                    ' their results ignored, and the document is cancelled.
                    If j1 = 15 And Not datax Then
                        TotalWorkBs = PrecioLetras
                        BIO_GetReadStatus()
                        BIO_StatusEstado()
                        BIO_CancelTR()
                        Return False
                    End If

                End If

                ' With fis3, description characters 34 to 66 go on one "@" line. This line is
                ' built from Desc without Reemp, and any text past character 66 is not printed.
                If fis3 And Desc.Length > L_Maxdesc Then datax = Impr_thfka.SendCmd("@" & Mid(Desc, L_Maxdesc + 1, L_Maxdesc))


                ' Columns 12 to 14 are split on "|", and only the part after the first "|" is
                ' printed, as "@*** " plus up to 33 characters. A non-empty value without "|"
                ' makes x(1) throw, and the Catch turns that into a cancelled document.
                If Des(12, I1).Value <> "" Then
                    Dim x As String() = Split(Des(12, I1).Value, "|")
                    datax = Impr_thfka.SendCmd("@*** " & Left(x(1), L_Maxdesc))
                End If

                If Des(13, I1).Value <> "" Then
                    Dim x As String() = Split(Des(13, I1).Value, "|")
                    datax = Impr_thfka.SendCmd("@*** " & Left(x(1), L_Maxdesc))
                End If

                If Des(14, I1).Value <> "" Then
                    Dim x As String() = Split(Des(14, I1).Value, "|")
                    datax = Impr_thfka.SendCmd("@*** " & Left(x(1), L_Maxdesc))
                End If

            Next
            Dim cifr As String
            Dim Porct As String
            Dim linea2 As String

            ' The surcharge is registered as one more item: a space as the tax character,
            ' Tot_Recargo as the price, a quantity of 1 sent as "00001000", and text such as
            ' "SERVICIO (10.00 %)". The percentage keeps its decimal point in that text, and the
            ' send result is not checked.
            If Tot_Recargo > 0 Then

                Porct = Format(CDbl(prRec), "00.00")
                linea2 = Format(CDbl(Tot_Recargo), IdBsFormat)
                ' Both separators are stripped here, as in the item lines.
                cifr = Format(1, "00000.000")

                datax = Impr_thfka.SendCmd(" " & Replace(Replace(linea2, ",", "", 1, -1, CompareMethod.Binary), ".", "", 1, -1, CompareMethod.Binary) & Replace(Replace(cifr, ",", "", 1, -1, CompareMethod.Binary), ".", "", 1, -1, CompareMethod.Binary) & "SERVICIO (" & Porct & " %)")
                Thread.Sleep(50)
            End If


            'CALLS INVOICE CLOSURE
            datax = Impr_thfka.SendCmd("3")
            Thread.Sleep(50) ' ESPERA PARA QUE LA IMPRESORA PROCESE EL SIG. COMANDO

            ' A refused "3" cancels the document before any discount or payment is sent.
            If Not datax Then
                '***************
                'CANCEL THE SALE
                '***************
                BIO_CancelTR()

                Return False
            End If

            '*********************************
            ' IF IT HAVE GENERAL DISCOUNT, PRINT
            '*********************************

            If prdes > 0 Then

                Dim PorctDesc As String
                ' The "00.00" format pads to two integer digits: 12.5 gives "12.50", which is sent
                ' as "p-1250".
                PorctDesc = Format(CDbl(prdes), "00.00")
                ' The discount is sent after the "3" command and before payment. Both separators
                ' are stripped, so 5 % is sent as "p-0500".
                datax = Impr_thfka.SendCmd("p-" & Replace(Replace(PorctDesc, ",", "", 1, -1, CompareMethod.Binary), ".", "", 1, -1, CompareMethod.Binary))
                Thread.Sleep(50)
                If Not datax Then
                    '***************
                    'CANCEL THE SALE
                    '***************

                    BIO_CancelTR()
                    Return False
                End If
            End If
            '*******************************************************
            '               PRINTS MESSAGES AT THE END
            '*******************************************************

            If nota1.Length > 2 Then
                ' Footer lines use their own counter, so numbering restarts at i01. nota1 needs at
                ' least 3 characters to be printed.
                j += 1
                datax = Impr_thfka.SendCmd("i" & Format(j, "00") & Left(nota1, Lmar))
            End If

            ' FisMsgDynamic is a class field. It is printed when it has 3 or more characters, and
            ' the results of these footer sends are not checked.
            If Not FisMsgDynamic.Length <= 2 Then
                j += 1
                datax = Impr_thfka.SendCmd("i" & Format(j, "00") & Left(FisMsgDynamic.ToString, Lmar))

                ' FisMsgDynamic longer than 31 characters goes on two footer lines of up to 31
                ' characters each.
                If FisMsgDynamic.Length > Lmar Then
                    j += 1
                    datax = Impr_thfka.SendCmd("i" & Format(j, "00") & Mid(FisMsgDynamic.ToString, Lmar + 1, Lmar))
                End If
            End If

            'MEDIOS DE PAGO
            If Cond_pago = True Then
                ' Credit sales are closed with the single "111" command. Cash sales pass det_Pago,
                ' OtroLoco, Mipago1 and MontoApagar to BIO_MediosdePagos. A failure on either path
                ' cancels the document.
                datax = Impr_thfka.SendCmd("111")
                Thread.Sleep(50)
                If Not datax Then
                    '***************
                    'CANCEL THE SALE
                    '***************
                    BIO_CancelTR()
                    Return False
                End If
            Else
                If Not BIO_MediosdePagos(det_Pago, OtroLoco, Mipago1, MontoApagar) Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            ' Success still depends on PFNerror, which calls made during printing may have set. If
            ' it is set, status is queried again and the document is cancelled only when the
            ' printer reports an error, but False is returned either way.
            If Not PFNerror Then Return True

            If BIO_GetReadStatus() Or BIO_StatusEstado() Then
                BIO_CancelTR()
            End If
            Return False

        Catch ex As Exception
            ' Any exception inside the Try, such as a failed conversion of a cell value or the
            ' x(1) index, shows this message and cancels. Setting PFNerror makes a later call of
            ' either function cancel at its start unless the flag is cleared elsewhere.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function


#Region " NOTAS DE CREDITO "

    ''' <summary>
    ''' Prints a credit note using the same flow as ACL_Legal, with these differences. The header
    ''' carries the affected invoice (nota1, nota2) and the printer serial instead of message,
    ''' vendor and sale condition. Items start with "d" and a digit tax code. Columns 12 to 14 are
    ''' not printed. mensajeNuevo is the only footer line.
    ''' </summary>
    Friend Function ACL_LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, _
                              ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, _
                              ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, _
                              ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean
        Dim i As Short
        Dim j As Short

        Dim datax As Boolean

        Dim PrecioLetras As Double

        Dim Des As DataGridView
        ' As in ACL_Legal, an Obji that is not a DataGridView fails here, outside the Try, so the
        ' exception reaches the caller.
        Des = Obji
        Dim L_Maxdesc As Integer

        Dim tip As Char

        ' Largo max de descripcioj de producto
        L_Maxdesc = 33

        Dim I1 As Integer
        Dim Desc As String

        'Chequeo de error antes de Iniciar
        If BIO_GetReadStatus() Or BIO_StatusEstado() Then
            ' This is the same pre-check as for the invoice: both queries run, and a set flag
            ' cancels the document before anything is printed.
            PFNerror = True
        End If

        Thread.Sleep(100)
        '*******************************************************
        '            NOW PRINTS THE LEGAL INVOICE
        '*******************************************************

        If PFNerror Then
            BIO_CancelTR()
            Return False
        End If

        Try
            Dim Lmar As Integer    ' Indica el margen izquierdo en la impresion
            Lmar = 31
            If clinti <> "" And cii <> "" Then
                i += 1
                datax = Impr_thfka.SendCmd("i" & Format(i, "00") & Left("CLIENTE: " & Left(UCase(clinti), Lmar - 9), Lmar))
                If Not datax Then
                    BIO_CancelTR()
                    Return False
                End If

                If clinti.Length > (Lmar - 9) Then
                    i += 1
                    datax = Impr_thfka.SendCmd("i" & Format(i, "00") & Mid(UCase(clinti), (Lmar - 9) + 1, Lmar))
                End If

                i = CShort(i + 1)
                datax = Impr_thfka.SendCmd("i" & Format(i, "00") & Left(IDpais.ToString & ": " & cii, Lmar - 9))
                If Not datax Then
                    BIO_CancelTR()
                    Return False
                End If

                If diri <> Nothing Then
                    i += 1
                    datax = Impr_thfka.SendCmd("i" & Format(i, "00") & Left(diri, Lmar))
                    If diri.Length > Lmar Then
                        i += 1
                        datax = Impr_thfka.SendCmd("i" & Format(i, "00") & Mid(diri, Lmar + 1, Lmar))
                    End If
                End If

                If tili <> Nothing Then
                    i += 1
                    datax = Impr_thfka.SendCmd("i" & Format(i, "00") & Left("Tlf: " & tili, Lmar))
                End If

            End If

            i += 1
            ' "Factura Afec: " (14 characters) and " - Fecha " (9 characters) leave 8 characters
            ' for nota1 and nota2 together within 31. A long invoice number therefore pushes the
            ' date off the line.
            datax = Impr_thfka.SendCmd("i" & Format(i, "00") & Left("Factura Afec: " & nota1 & " - Fecha " & nota2, Lmar))
            '      impresora fiscal maquina bixolon
            i += 1
            ' "Impresora: " takes 11 characters, leaving 20 for the serial.
            datax = Impr_thfka.SendCmd("i" & Format(i, "00") & Left("Impresora: " & serialprt1, Lmar))

            Thread.Sleep(50)

            'Chequeo de error antes de Iniciar
            If PFNerror Then
                BIO_CancelTR()
                Return False
            End If
            '****************
            'PRINTS SALE ITEMS
            '****************

            For I1 = 0 To Des.Rows.Count - 1

                ' Determina el tipo de impuesto del articulo
                If Des(5, I1).Value = "EXENTO" Then
                    ' Credit-note items use digits for the tax code: EXENTO and unknown labels
                    ' give "0", IVA1 gives "1", IVA2 gives "2" and IVA3 gives "3".
                    tip = "0"
                ElseIf Des(5, I1).Value = "IVA1" Then
                    tip = "1"
                ElseIf Des(5, I1).Value = "IVA2" Then
                    tip = "2"
                ElseIf Des(5, I1).Value = "IVA3" Then
                    tip = "3"
                Else
                    tip = "0"
                End If

                Dim MontoS As Double

                MontoS = Des(3, I1).Value
                PrecioLetras = MontoS * CDbl(Des(0, I1).Value)

                ' Envia la primera fila de caracteres (Depende del ancho de linea)
                Desc = Des(2, I1).Value
                If fis1 Then Desc = Des(1, I1).Value.ToString & "-" & Des(2, I1).Value

                If CDbl(Des(0, I1).Value) <= 0 Then
                    datax = Impr_thfka.SendCmd("@" & Left(Desc, L_Maxdesc))
                Else

                    Dim linea2 As String
                    Dim PrecioU As String
                    Dim Cant As String
                    Dim j1 As Integer

                    linea2 = Replace(Replace(Format(MontoS, Me.IdBsFormat), ",", "", 1, -1, CompareMethod.Binary), ".", "", 1, -1, CompareMethod.Binary)
                    Cant = Replace(Replace(Format(CDbl(Des(0, I1).Value), "00000.000"), ",", "", 1, -1, CompareMethod.Binary), ".", "", 1, -1, CompareMethod.Binary)
                    ' The layout matches an invoice item with "d" in front. An IVA1 row, for
                    ' example, starts with "d1", followed by price digits, 8 quantity digits and
                    ' the description.
                    PrecioU = "d" & tip & linea2 & Cant & Left(Reemp(Desc), L_Maxdesc)

                    datax = False : j1 = 0

                    datax = Impr_thfka.SendCmd(PrecioU)

                    Do
                        Thread.Sleep(50)
                        j1 += 1
                        If Not datax Then datax = Impr_thfka.SendCmd(PrecioU)
                    Loop While Not (datax Or j1 = 15)

                    ' The same limit of up to 16 attempts applies as for invoice items, and a
                    ' final refusal cancels the note.
                    If j1 = 15 And Not datax Then
                        TotalWorkBs = PrecioLetras
                        BIO_GetReadStatus()
                        BIO_StatusEstado()
                        BIO_CancelTR()
                        Return False
                    End If

                End If

                ' The continuation line here also works from Desc without Reemp.
                If fis3 And Desc.Length > L_Maxdesc Then datax = Impr_thfka.SendCmd("@" & Mid(Desc, L_Maxdesc + 1, L_Maxdesc))

            Next

            Dim cifr As String
            Dim Porct As String
            Dim linea2s As String

            If Tot_Recargo > 0 Then

                Porct = Format(CDbl(prRec), "00.00")
                linea2s = Format(CDbl(Tot_Recargo), IdBsFormat)
                cifr = Format(1, "00000.000")

                ' The surcharge goes out as "d" followed by a space as its tax character, while
                ' items use a digit there. Then come the price digits, "00001000" and the SERVICIO
                ' text.
                datax = Impr_thfka.SendCmd("d " & Replace(Replace(linea2s, ",", "", 1, -1, CompareMethod.Binary), ".", "", 1, -1, CompareMethod.Binary) & Replace(Replace(cifr, ",", "", 1, -1, CompareMethod.Binary), ".", "", 1, -1, CompareMethod.Binary) & "SERVICIO (" & Porct & " %)")
                Thread.Sleep(50)
            End If


            'CALLS INVOICE CLOSURE
            datax = Impr_thfka.SendCmd("3")
            Thread.Sleep(50) ' ESPERA PARA QUE LA IMPRESORA PROCESE EL SIG. COMANDO

            If Not datax Then
                '***************
                'CANCEL THE SALE
                '***************
                BIO_CancelTR()

                Return False
            End If

            '*********************************
            ' IF IT HAVE GENERAL DISCOUNT, PRINT
            '*********************************

            If prdes > 0 Then

                Dim PorctDesc As String
                PorctDesc = Format(CDbl(prdes), "00.00")
                ' The discount is sent after "3" and before payment, with both separators
                ' stripped, just as in the invoice.
                datax = Impr_thfka.SendCmd("p-" & Replace(Replace(PorctDesc, ",", "", 1, -1, CompareMethod.Binary), ".", "", 1, -1, CompareMethod.Binary))
                Thread.Sleep(50)
                If Not datax Then
                    '***************
                    'CANCEL THE SALE
                    '***************

                    BIO_CancelTR()
                    Return False
                End If
            End If

            '*******************************************************
            '               PRINTS MESSAGES AT THE END
            '*******************************************************

            If mensajeNuevo.Length > 2 Then
                ' mensajeNuevo becomes footer line i01 when it has 3 or more characters. The
                ' invoice prints it in the header instead.
                j += 1
                datax = Impr_thfka.SendCmd("i" & Format(j, "00") & Left(mensajeNuevo, Lmar))
            End If

            'MEDIOS DE PAGO
            If Cond_pago = True Then
                ' Payment works as in the invoice: "111" for credit sales, BIO_MediosdePagos
                ' otherwise, and a failure on either path cancels the note.
                datax = Impr_thfka.SendCmd("111")
                Thread.Sleep(50)
                If Not datax Then
                    '***************
                    'CANCEL THE SALE
                    '***************
                    BIO_CancelTR()
                    Return False
                End If
            Else
                If Not BIO_MediosdePagos(det_Pago, OtroLoco, Mipago1, MontoApagar) Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            ' PFNerror decides the result here in the same way as in ACL_Legal.
            If Not PFNerror Then Return True

            If BIO_GetReadStatus() Or BIO_StatusEstado() Then
                BIO_CancelTR()
            End If
            Return False

        Catch ex As Exception
            ' This is the same handling as in ACL_Legal: message box, cancel, and the flag is set
            ' for later calls.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function
#End Region

#End Region

End Class
