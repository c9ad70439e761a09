' Drives a fiscal printer through the main.ComEPA control to print invoices, credit and debit
' notes, X/Z closings, audit reports and free-text slips such as copies, receipts, orders and tip
' or delivery slips. Every printer operation follows the same cycle: queue the fields with
' AddDataField, call SendCommand, wait in DelayMax until the control is no longer Busy, then read
' ReturnCode through FI_CHECK_RETORNO and, for some commands, read reply data with GetExtraField.
' The port must be opened through EPA_Inicia or EPA_OpenPort before any command is sent. Results
' travel through shared state: PFNerror is the failure flag, Pfdate, pftime and SerialMaquinaN
' hold printer replies, and the invoice counters hold the next document numbers. Each document
' method checks the printer first, opens a document, adds its lines and closes it, and on failure
' it calls FI_CancelDoc with the variant that matches the first byte of that document's commands.
Imports System.IO.Ports
Imports EpsonFPHostControlX

Partial Public Class Epson_Arg
    ''' <summary>
    ''' Written only by FI_Errores_retorno, which resets it to 0 on every call and then sets it to 1
    ''' for return code 0807 or 2 for 080A, so it describes only the most recent checked reply.
    ''' </summary>
    Dim errorRetorno As Integer
    ''' <summary>
    ''' Closes before opening so that calling this again reconnects from a closed port instead of
    ''' opening on top of an existing session; any open failure is reported through PFNerror by
    ''' EPA_OpenPort.
    ''' </summary>
    Public Sub EPA_Inicia()
        EPA_Closeport()
        EPA_OpenPort()
    End Sub
    ''' <summary>
    ''' Clears PFNerror first, so after this call PFNerror is True only if this open attempt failed;
    ''' callers that read PFNerror right after opening see only this result.
    ''' </summary>
    Public Sub EPA_OpenPort()
        PFNerror = False

        ' The configured port text is matched exactly against COM1 to COM6; any other value,
        ' including an empty one or a higher port number such as COM7, falls back to COM1 without
        ' any warning.
        Select Case PFpuerto.ToString
            Case "COM1"
                main.ComEPA.CommPort = TxCommPort.ciCommPort_COM1
            Case "COM2"
                main.ComEPA.CommPort = TxCommPort.ciCommPort_COM2
            Case "COM3"
                main.ComEPA.CommPort = TxCommPort.ciCommPort_COM3
            Case "COM4"
                main.ComEPA.CommPort = TxCommPort.ciCommPort_COM4
            Case "COM5"
                main.ComEPA.CommPort = TxCommPort.ciCommPort_COM5
            Case "COM6"
                main.ComEPA.CommPort = TxCommPort.ciCommPort_COM6
            Case Else
                main.ComEPA.CommPort = TxCommPort.ciCommPort_COM1
        End Select
        ' OpenPort returns False when the control cannot open the chosen port; that is the only
        ' case in which PFNerror is raised here.
        Dim lAbri As Boolean = main.ComEPA.OpenPort()

        If lAbri = False Then
            If lAbri = False Then
                PFNerror = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' The Boolean from ClosePort is stored but never checked, so a close failure is silent;
    ''' EPA_Inicia relies on this to close before reopening.
    ''' </summary>
    Public Sub EPA_Closeport()
        Dim lclose As Boolean = main.ComEPA.ClosePort
    End Sub
    ''' <summary>
    ''' Sends the cancel command for one document family, with lcmd as the selector: 0 for the
    ''' Chr(10) invoice and debit-note flow, 1 for the Chr(11) flow of EPA_Legal_A, 2 for the
    ''' Chr(13) flow of the credit note, 3 for the Chr(14) free-text slips and 4 for the Chr(8)
    ''' report commands. Any other lcmd adds no fields and goes straight to SendCommand. It returns
    ''' FI_CHECK_RETORNO's result, so True means the cancel itself drew an error code, and every
    ''' caller in this class discards that result.
    ''' </summary>
    Private Function FI_CancelDoc(ByVal lcmd As Integer) As Boolean
        Dim Lfield As Boolean = True
        Dim ldescr, lcoZ As String
        ' Each branch pairs the family byte with a second character, followed by a two-character
        ' second field; the family byte has to match the open document's commands, or the printer
        ' is being asked to cancel a document type that is not open.
        If lcmd = 0 Then
            ldescr = Chr(10) & Chr(7)
            If Lfield Then Lfield = main.ComEPA.AddDataField(ldescr)
            lcoZ = Chr(0) & Chr(0)
            If Lfield Then Lfield = main.ComEPA.AddDataField(lcoZ)
        ElseIf lcmd = 1 Then
            ldescr = Chr(11) & Chr(7)
            If Lfield Then Lfield = main.ComEPA.AddDataField(ldescr)
            lcoZ = Chr(0) & Chr(0)
            If Lfield Then Lfield = main.ComEPA.AddDataField(lcoZ)
        ElseIf lcmd = 2 Then
            ldescr = Chr(13) & Chr(7)
            If Lfield Then Lfield = main.ComEPA.AddDataField(ldescr)
            lcoZ = Chr(0) & Chr(0)
            If Lfield Then Lfield = main.ComEPA.AddDataField(lcoZ)
        ElseIf lcmd = 3 Then
            ' For family 3 the fields are exactly the ones the Chr(14) slips send as their closing
            ' step (Chr(14)&Chr(6), Chr(0)&Chr(1) and six empty fields), so cancelling a slip
            ' means closing it with the same command.
            ldescr = Chr(14) & Chr(6)
            If Lfield Then Lfield = main.ComEPA.AddDataField(ldescr)
            lcoZ = Chr(0) & Chr(1)
            If Lfield Then Lfield = main.ComEPA.AddDataField(lcoZ)
            If Lfield Then Lfield = main.ComEPA.AddDataField("")
            If Lfield Then Lfield = main.ComEPA.AddDataField("")
            If Lfield Then Lfield = main.ComEPA.AddDataField("")
            If Lfield Then Lfield = main.ComEPA.AddDataField("")
            If Lfield Then Lfield = main.ComEPA.AddDataField("")
            If Lfield Then Lfield = main.ComEPA.AddDataField("")
        ElseIf lcmd = 4 Then
            ' The first field here is the same Chr(8)&Chr(22) pair that EPA_CANCELREPORTE_AUTO
            ' sends for report variant 0, but this path also adds the second two-character field.
            ldescr = Chr(8) & Chr(22)
            If Lfield Then Lfield = main.ComEPA.AddDataField(ldescr)
            lcoZ = Chr(0) & Chr(0)
            If Lfield Then Lfield = main.ComEPA.AddDataField(lcoZ)
        End If
        ' The chained Lfield checks stop adding fields after the first AddDataField that fails,
        ' and in that case they also skip SendCommand.
        If Lfield Then Lfield = main.ComEPA.SendCommand()
        DelayMax()
        ' FI_CHECK_RETORNO shows a message for most nonzero codes, so a failing cancel is still
        ' visible to the operator even though the Boolean result is ignored.
        If FI_CHECK_RETORNO() = True Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Builds the "detail|name|amount" triple that the payment step of the invoice and debit-note
    ''' methods splits on "|" and sends as three fields in that order. Because the caller splits on
    ''' "|", a "|" inside the detail text would shift the name and amount into the wrong fields.
    ''' </summary>
    Private Function FI_Pagos(ByVal edescribe As String, ByVal emedios As String, ByVal epagado As String) As String
        Dim lmedio(4) As String
        ' The credit path is always called with the detail text already built by the caller
        ' ("CREDITO, Vence: " plus the due date, cut to 38 characters), so the text is used as
        ' given and emedios is not split.
        If edescribe = "CREDITO" Then
            lmedio(0) = "CREDITO"
            lmedio(1) = emedios
        Else
            Dim vmedio(24) As String
            ' For other payments emedios must have at least 14 "|" separated parts, because the
            ' other payment's and the cheque's detail texts at indexes 13 and 11 are read. Fewer
            ' parts throws IndexOutOfRangeException.
            vmedio = Split(emedios, "|")
            Dim edTarjeta As String = Reemp(vmedio(13))
            Dim edBanco As String = Reemp(vmedio(11))
            ' Only the exact, case-sensitive texts "Cheque" and "Otros Pagos" carry a detail: the
            ' cheque takes part 11 and other payments take part 13 of emedios, each passed through
            ' Reemp and cut to 33 characters.
            Select Case edescribe
                Case "Cheque"
                    lmedio(0) = edescribe.ToUpper
                    lmedio(1) = Left(edBanco, 33)
                Case "Otros Pagos"
                    lmedio(0) = edescribe.ToUpper
                    lmedio(1) = Left(edTarjeta, 33)
                Case Else '< Puede provocar errores, por que le estoy sumiendo de que es "TARJETA".
                    ' Any other payment name is upper-cased and sent with an empty detail, so
                    ' "Tarjeta" becomes "|TARJETA|amount" after the join below.
                    lmedio(0) = edescribe.ToUpper
                    lmedio(1) = ""
            End Select
        End If

        Dim lpagado As String = Format(CDbl(epagado), "0000000000.00")
        ' Only commas are removed from the amount. With a comma decimal separator, "150,00"
        ' becomes "15000", which gives a field with two implied decimals; with a dot separator,
        ' "150.00" passes through unchanged.
        Return lmedio(1) & "|" & lmedio(0) & "|" & Replace(epagado, ",", "")
    End Function
    ''' <summary>
    ''' Prints one free-text line inside an already open Chr(14) slip. It returns True when the line
    ''' was accepted and False when the printer returned an error code, which is the opposite sense
    ''' of FI_CHECK_RETORNO. On error it also queries the fiscal status, calls oN_eRROR and cancels
    ''' the slip with FI_CancelDoc(3), so callers that keep printing after a False are sending lines
    ''' after the slip was cancelled.
    ''' </summary>
    Private Function FI_ItemDNF(ByVal remark As Short, ByVal textt As String) As Boolean
        Dim RTM As String = ""
        ' remark picks a two-character prefix that is placed before the text; 0, or any value
        ' above 6, sends the text without a prefix. For example, remark 2 sends Chr(27)&Chr(4)
        ' followed by the text as a single field.
        If remark = 0 Then 'NORMAL
            RTM = ""
        ElseIf remark = 1 Then 'SUBRAYADO
            RTM = Chr(27) & Chr(1)
        ElseIf remark = 1 Then 'SUBRAYADO
            RTM = Chr(27) & Chr(2)
        ElseIf remark = 2 Then 'NEGRITA
            RTM = Chr(27) & Chr(4)
        ElseIf remark = 3 Then 'DOUBLE WIDE
            RTM = Chr(27) & Chr(8)
        ElseIf remark = 4 Then 'DOUBLE TALL
            RTM = Chr(27) & Chr(16)
        ElseIf remark = 5 Then 'DOUBLE SIZE
            RTM = Chr(27) & Chr(32)
        ElseIf remark = 6 Then 'UNDERLINE
            RTM = Chr(27) & Chr(63)
        End If

        Dim Lfield As Boolean = True
        Dim ldescr, lcoZ As String

        ' Every line is its own command (Chr(14)&Chr(2) plus a two-character second field), so a
        ' slip with twenty lines costs twenty round trips, each with its own DelayMax wait.
        ldescr = Chr(14) & Chr(2)
        If Lfield Then Lfield = main.ComEPA.AddDataField(ldescr)
        lcoZ = Chr(0) & Chr(0)
        If Lfield Then Lfield = main.ComEPA.AddDataField(lcoZ)

        ' The prefix and the text go in a single field, so a caller's width limit such as
        ' Left(text, 40) does not count the two prefix characters.
        If Lfield Then Lfield = main.ComEPA.AddDataField(RTM & textt)

        If Lfield Then Lfield = main.ComEPA.SendCommand()
        DelayMax()
        ' Cleanup happens here rather than in the caller: the status read, oN_eRROR and the slip
        ' cancel all run before False is returned.
        If FI_CHECK_RETORNO() = True Then
            EPA_MyEstadoFiscal()
            oN_eRROR()
            FI_CancelDoc(3)

            Return False
        End If

        Return True
    End Function
    ''' <summary>
    ''' Returns True only when three checks pass: the control's PrinterStatus is not one of the
    ''' blocking codes in EPA_MyErrores, the probe command is sent, and its ReturnCode is clean.
    ''' Every document and report method calls this first and gives up when it returns False.
    ''' </summary>
    Friend Function EPA_CheckPrinter() As Boolean
        Dim Lfield As Boolean
        Dim LcmdoEstado As Short
        ' PrinterStatus is checked before anything is sent; warning codes such as low paper show a
        ' message but still let the probe command go out.
        LcmdoEstado = main.ComEPA.PrinterStatus
        If EPA_MyErrores(LcmdoEstado) Then
            Return False
        End If
        ' The probe command's fields are added without the usual Lfield chain, so a failure to add
        ' a field shows up only through SendCommand or the return code.
        main.ComEPA.AddDataField(Chr(0) & Chr(1))
        main.ComEPA.AddDataField(Chr(0) & Chr(0))

        Lfield = main.ComEPA.SendCommand()
        DelayMax()
        ' A failed SendCommand returns False before the return code is read, so a stale ReturnCode
        ' from an earlier command cannot hide a send failure here.
        If Lfield = False Then
            Return False
        End If
        If FI_CHECK_RETORNO() Then
            Return False
        End If
        Return True

    End Function

    ''' <summary>
    ''' Reads the ReturnCode of the last command sent. It returns False for 0 and otherwise hands
    ''' the code to FI_Errores_retorno, which shows the message and decides; there, only 080A yields
    ''' False. Callers must call this after DelayMax, or they may read the code before the reply has
    ''' arrived.
    ''' </summary>
    Private Function FI_CHECK_RETORNO() As Boolean
        Dim lret As Integer = main.ComEPA.ReturnCode
        If lret <> 0 Then
            Return FI_Errores_retorno(lret)
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Asks the printer for its date and time and stores them in Pfdate (extra field 1) and pftime
    ''' (extra field 2). EPA_FechaPrinter compares against Pfdate, so this must run first, and
    ''' EPA_funciones calls it for that purpose. Any exception is turned into a False result.
    ''' </summary>
    Friend Function EPA_GET_FECHA() As Boolean
        Dim lSendReturn As Boolean
        Try
            main.ComEPA.AddDataField(Chr(5) & Chr(2)) 'State Date and Time
            main.ComEPA.AddDataField(Chr(0) & Chr(0))

            lSendReturn = main.ComEPA.SendCommand()
            DelayMax()

            If lSendReturn = False Then
                Return False
            End If
            If FI_CHECK_RETORNO() Then

                Return False
            End If
            ' The buffers are cleared only after the send and the return code have succeeded, so
            ' on failure Pfdate and pftime keep whatever an earlier successful call left in them.
            Pfdate.Length = 0
            Pfdate.Append(main.ComEPA.GetExtraField(1))
            pftime.Length = 0
            pftime.Append(main.ComEPA.GetExtraField(2))
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Checks that the printer date in Pfdate equals the program date shown in main.lblfecaja and
    ''' returns True only on an exact match; on a mismatch it shows one of two messages and returns
    ''' False. It reads Pfdate without querying the printer, so EPA_GET_FECHA must have run before
    ''' it. The CDate conversions sit outside any Try, so a label text that eformatTime and CDate
    ''' cannot turn into a date raises an exception to the caller.
    ''' </summary>
    Friend Function EPA_FechaPrinter() As Boolean
        Hoyes.Length = 0
        ' The program date is built as ddMMyyyy with no separators, which is the form Pfdate is
        ' compared against below.
        Hoyes.Append(Format(CDate(eformatTime(main.lblfecaja.Text)), "dd") & Format(CDate(eformatTime(main.lblfecaja.Text)), "MM") & Format(CDate(eformatTime(main.lblfecaja.Text)), "yyyy"))
        AhoraEs.Length = 0
        ' AhoraEs is refilled with the current time of day as text; nothing else in this method
        ' uses it.
        AhoraEs.Append(CStr(TimeOfDay))

        Dim lar As Boolean
        ' XCvalorFe is built only for the message, by inserting slashes into Pfdate's digits; with
        ' an empty Pfdate the result is "//", which the check below uses to detect that no reply
        ' arrived.
        Dim XCvalorFe As String = Left(Pfdate.ToString, 2) & "/" & Mid(Pfdate.ToString, 3, 2) & "/" & Mid(Pfdate.ToString, 5, 4)
        ' When the printer returns only six characters (ddMMyy), characters 5 to 8 hold just two
        ' digits, so the program date is rebuilt as ddMMyy to make the comparison work with a
        ' two-digit year.
        If Mid(Trim(Pfdate.ToString), 5, 4).Length < 4 Then
            Hoyes.Length = 0
            Hoyes.Append(Format(CDate(eformatTime(main.lblfecaja.Text)), "dd") & Format(CDate(eformatTime(main.lblfecaja.Text)), "MM") & Format(CDate(eformatTime(main.lblfecaja.Text)), "yy"))
        End If

        ' The comparison is exact text equality, so an extra space or a different year width in
        ' Pfdate counts as a mismatch.
        If Pfdate.ToString = Hoyes.ToString Then
            lar = True
        Else
            ' A "//" prefix means Pfdate was empty, which is reported as a lost connection rather
            ' than a date mismatch.
            If Left(XCvalorFe, 2) = "//" Then

                MsgBox("¡No Existe comunicación Activa con la Impresora Fiscal!" & vbCrLf & _
                       "¡Verifique que este encendida y correctamente conectada!", MsgBoxStyle.Critical, "Error de Comunicación")
            Else
                MsgBox("La Fecha de la Impresora fiscal no coincide con la fecha del programa" & vbCrLf & _
                       "Impresora fiscal: " & XCvalorFe & vbCrLf & _
                       "Fecha de Programa: " & main.lblfecaja.Text & vbCrLf & _
                       "Deben coincidir las fechas para facturar", MsgBoxStyle.Critical, _
                       "Error de Fecha (Recibido de Impresora: " & Pfdate.ToString & ")")
            End If
        End If

        Return lar
    End Function
    ''' <summary>
    ''' Reads the printer's fiscal data and keeps extra field 1 in SerialMaquinaN; like
    ''' EPA_GET_FECHA, it refills the buffer only after a clean send and return code, and it returns
    ''' False on any exception.
    ''' </summary>
    Private Function FI_SerialPrinter() As Boolean
        Dim lSendReturn As Boolean
        Try
            main.ComEPA.AddDataField(Chr(4) & Chr(2)) 'fiscal data
            main.ComEPA.AddDataField(Chr(0) & Chr(0))
            lSendReturn = main.ComEPA.SendCommand()
            DelayMax()
            If lSendReturn = False Then
                Return False
            End If
            If FI_CHECK_RETORNO() Then

                Return False
            End If

            SerialMaquinaN.Length = 0
            SerialMaquinaN.Append(main.ComEPA.GetExtraField(1))
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Prepares the next document numbers before a sale: it checks the printer, refreshes the date
    ''' and serial buffers, and then sends a counters query whose extra fields hold the last used
    ''' numbers. hp22 picks which counter is put into NControlft, and lAZz is always taken from
    ''' extra field 1. A failed printer check sets PFNerror and returns before any counter is
    ''' touched.
    ''' </summary>
    Friend Sub EPA_funciones(ByVal hp22 As Short)
        ' 0 es fiscal 1 es nota de credito 2 es nota de debito
        Dim LSendReturn As Boolean
        If EPA_CheckPrinter() = False Then 'si existe algun error
            MsgBox("Error con la impresora ", MsgBoxStyle.Critical, "Error de comunicación")
            PFNerror = True
            Return
        End If

        ' The results are ignored, so these calls only refresh Pfdate, pftime and SerialMaquinaN
        ' for later code, and a failure leaves the older values in place.
        EPA_GET_FECHA()
        FI_SerialPrinter()


        ' The counters query is sent without the Lfield chain, and LSendReturn is not checked;
        ' only the return code decides whether the counters are read.
        main.ComEPA.AddDataField(Chr(8) & Chr(48))
        main.ComEPA.AddDataField(Chr(0) & Chr(0))
        LSendReturn = main.ComEPA.SendCommand()
        DelayMax()
        If FI_CHECK_RETORNO() = False Then

            ' Each counter is read with Val and incremented, for example an extra field of
            ' "00000123" gives 124. hp22 values 0 and 1 pick fields 2 and 3, and every other value
            ' picks field 4.
            If hp22 = 0 Then
                NFacturaGeneral = Val(main.ComEPA.GetExtraField(2)) + 1
                NControlft = NFacturaGeneral
            ElseIf hp22 = 1 Then
                NCreditoGeneral = (Val(main.ComEPA.GetExtraField(3))) + 1
                NControlft = NCreditoGeneral
            Else
                NDebitogeneral = (Val(main.ComEPA.GetExtraField(4))) + 1
                NControlft = NDebitogeneral
            End If


            ' lAZz comes from extra field 1 plus one regardless of hp22, and it is set only when
            ' the query succeeded.
            lAZz = (Val(main.ComEPA.GetExtraField(1))) + 1
        End If

    End Sub

    ''' <summary>
    ''' Turns the control's printer status into a hex text and matches it against four-digit codes.
    ''' It returns True, which the caller treats as blocking, only for 0301 to 0304. The warning
    ''' codes 0305 to 0307 and any unknown code show a message but return False, so printing
    ''' continues.
    ''' </summary>
    Friend Function EPA_MyErrores(ByRef eE As Short) As Boolean
        Dim eN As String
        eN = Format(Hex(eE), "0000")
        Select Case eN
            Case "0000" : Return False
            ' Codes in this group stop EPA_CheckPrinter; each still shows its message first, with
            ' the decimal value in the title.
            Case "0301" : MsgBox("Error de Hardware Regsitrado", MsgBoxStyle.Exclamation, "Error " & eE) : Return True
            Case "0302" : MsgBox("Impresora fuera de Linea", MsgBoxStyle.Exclamation, "Error " & eE) : Return True
            Case "0303" : MsgBox("Error de Impresión", MsgBoxStyle.Exclamation, "Error " & eE) : Return True
            Case "0304" : MsgBox("Problemas de papel, no se encuentra en condiciones para realizar la acción requerida", MsgBoxStyle.Exclamation, "Error " & eE) : Return True
            ' Codes from here down show a message but do not block the operation that asked for
            ' the check.
            Case "0305" : MsgBox("Poco papel Disponible", MsgBoxStyle.Exclamation, "Error " & eE) : Return False
            Case "0306" : MsgBox("Error en carga o expulsión de papel", MsgBoxStyle.Exclamation, "Error " & eE) : Return False
            Case "0307" : MsgBox("Característica de impresora no soportada", MsgBoxStyle.Exclamation, "Error " & eE) : Return False
            Case Else
                MsgBox("Error " & eN, MsgBoxStyle.Exclamation, "Error " & eE)
                Return False
        End Select
    End Function
    ''' <summary>
    ''' Maps a nonzero command return code to a message and decides whether the caller should treat
    ''' it as failure. The code is turned into four upper-case hex digits, for example 2049 becomes
    ''' "801" and then "0801". Every listed and unlisted code shows a message and returns True,
    ''' except 080A, which returns False silently.
    ''' </summary>
    Private Function FI_Errores_retorno(ByRef eE As Short) As Boolean
        Dim eN As String
        errorRetorno = 0
        ' Padding keeps short hex texts aligned with the four-digit cases, for example 257 gives
        ' "101" and then "0101".
        eN = Hex(eE).PadLeft(4, "0"c)
        Select Case eN
            Case "0001" : MsgBox("Error Interno", MsgBoxStyle.Exclamation, "Error " & eN & " - " & eE) : Return True
            Case "0002" : MsgBox("Error de inicialización del equipo", MsgBoxStyle.Exclamation, "Error " & eN & " - " & eE) : Return True
            Case "0003" : MsgBox("Error de proceso interno", MsgBoxStyle.Exclamation, "Error " & eN & " - " & eE) : Return True
            Case "0101" : MsgBox("Comando inválido para el estado actual", MsgBoxStyle.Exclamation, "Error " & eN & " - " & eE) : Return True
            Case "0102" : MsgBox("Comando inválido para el documento actual", MsgBoxStyle.Exclamation, "Error " & eN & " - " & eE) : Return True
            Case "0103" : MsgBox("Comando sólo aceptado en modo técnico", MsgBoxStyle.Exclamation, "Error " & eN & " - " & eE) : Return True
            Case "0104" : MsgBox("Comando sólo aceptado sin Jumper de Servicio", MsgBoxStyle.Exclamation, "Error " & eN & " - " & eE) : Return True
            Case "0202" : MsgBox("Comando Inválido", MsgBoxStyle.Exclamation, "Error " & eN & " - " & eE) : Return True
            Case "0207" : MsgBox("Campo alfabético inválido", MsgBoxStyle.Exclamation, "Error " & eN & " - " & eE) : Return True
            Case "0208" : MsgBox("Campo alfabético inválido", MsgBoxStyle.Exclamation, "Error " & eN & " - " & eE) : Return True
            Case "0801" : MsgBox("Comando inválido fuera de la jornada fiscal", MsgBoxStyle.Exclamation, "Error " & eE) : Return True
            Case "0802" : MsgBox("Comando inválido dentro de la jornada fiscal", MsgBoxStyle.Exclamation, "Error " & eE) : Return True
            Case "0803" : MsgBox("Memoria fiscal llena o bloqueada", MsgBoxStyle.Exclamation, "Error " & eE) : Return True
            Case "0804" : MsgBox("Mas de 24 horas desde el Ultimo Reporte Z" & vbCrLf & "Debe Ejecutar un Cierre Z", MsgBoxStyle.Exclamation, "Error " & eE) : Return True
            Case "0805" : MsgBox("Pagos No definidos", MsgBoxStyle.Exclamation, "Error " & eE) : Return True
            Case "0806" : MsgBox("Demasiados pagos utilizados en la jornada fiscal", MsgBoxStyle.Exclamation, "Error " & eE) : Return True
            ' errorRetorno 1 lets other code tell this case apart after the call, even though it
            ' is still reported as a failure.
            Case "0807" : MsgBox("Periodo auditado sin datos", MsgBoxStyle.Exclamation, "Error " & eE) : errorRetorno = 1 : Return True
            ' 080A is the only nonzero code treated as success: no message is shown, errorRetorno
            ' becomes 2, and FI_CHECK_RETORNO returns False, so callers continue as if the command
            ' had succeeded.
            Case "080A"
                errorRetorno = 2
                Return False
            Case "080B" : MsgBox("Desconocido", MsgBoxStyle.Exclamation, "Error " & eE) : Return True
            Case "080C" : MsgBox("No es posible abrir la jornada fiscal", MsgBoxStyle.Exclamation, "Error " & eE) : Return True
            Case "080F" : MsgBox("Se alcanzo el límite de jornadas fiscales", MsgBoxStyle.Exclamation, "Error " & eE) : Return True
            Case "0B01" : MsgBox("Tipo de documento del comprador inválido", MsgBoxStyle.Exclamation, "Error " & eE) : Return True
            Case "0B02" : MsgBox("Máximo valor valido Aceptado Inválido", MsgBoxStyle.Exclamation, "Error " & eE) : Return True
            Case "0B03" : MsgBox("Número de CUIT/CUIL inválido", MsgBoxStyle.Exclamation, "Error " & eE) : Return True
            ' Unlisted codes are still failures, so adding a new silent code means adding a case
            ' that returns False here.
            Case Else : MsgBox("ERROR DEL TIPO " & eE, MsgBoxStyle.Exclamation, "Error " & eN & " - " & eE) : Return True
        End Select

    End Function

    ''' <summary>
    ''' Returns the control's FiscalStatus as decimal text; every branch returns the same value, so
    ''' a status of -16255 comes back as "-16255", the only value the callers compare against.
    ''' </summary>
    Friend Function EPA_MyEstadoFiscal() As String
        Dim eE As Short
        eE = main.ComEPA.FiscalStatus
        Dim eS As String = Hex(eE)
        ' The Short is converted to String on return; callers compare the text, so a change to the
        ' return type or format would break their checks.
        Select Case CShort(eE)
            Case -16384 : Return eE
            Case -16255 : Return eE 'Falta Z
            Case -16256 : Return eE
            Case -16170 : Return eE
            Case Else : Return eE
        End Select

    End Function
    ''' <summary>
    ''' Waits for the control to leave the Busy state after SendCommand, so that ReturnCode and
    ''' GetExtraField describe the reply to the command just sent. Every command cycle in this class
    ''' calls it between SendCommand and reading the reply.
    ''' </summary>
    Private Sub DelayMax()
        Dim I As Integer
        ' Thread.Sleep(0) only yields the thread, and Application.DoEvents keeps the window
        ' responsive while the control is busy.
        Do While main.ComEPA.CtlState = TxFiscalState.ciFiscalState_Busy
            Do While I < 30
                Threading.Thread.Sleep(0)
                I += 1
                Application.DoEvents()
                If I > 30 Then Exit Do
            Loop
        Loop

    End Sub

    ''' <summary>
    ''' Sends the X report command (Chr(8)&amp;Chr(2), second field Chr(0)&amp;Chr(1)) and returns
    ''' True when the return code is clean; it does not run EPA_CheckPrinter first.
    ''' </summary>
    Friend Function EPA_CierreX() As Boolean
        Dim Lfield As Boolean = True
        Dim ldescr, lcoZ As String
        ldescr = Chr(8) & Chr(2)
        If Lfield Then Lfield = main.ComEPA.AddDataField(ldescr)
        lcoZ = Chr(0) & Chr(1)
        If Lfield Then Lfield = main.ComEPA.AddDataField(lcoZ)
        If Lfield Then Lfield = main.ComEPA.SendCommand()
        DelayMax()
        If FI_CHECK_RETORNO() = True Then

            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Sends the Z closing command (Chr(8)&amp;Chr(1), second field Chr(12)&amp;Chr(0)) without a
    ''' prior printer check and returns True only when FI_CHECK_RETORNO finds no error.
    ''' </summary>
    Friend Function EPA_CierreZ() As Boolean
        Dim Lfield As Boolean = True
        Dim ldescr, lcoZ As String
        ldescr = Chr(8) & Chr(1)
        If Lfield Then Lfield = main.ComEPA.AddDataField(ldescr)
        lcoZ = Chr(12) & Chr(0)
        If Lfield Then Lfield = main.ComEPA.AddDataField(lcoZ)
        If Lfield Then Lfield = main.ComEPA.SendCommand()
        DelayMax()
        If FI_CHECK_RETORNO() = True Then

            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Runs the printer check and the fiscal-status check shared by every report, cancelling with
    ''' report variant 4 when the status is -16255.
    ''' </summary>
    Friend Function EPA_Auditoria(ByVal desde As String, ByVal hasta As String, ByVal tipo As Short) As Boolean
        If EPA_CheckPrinter() = False Then

            Return False
        End If
        ' This status test recurs in every document method: when the status reads -16255, the
        ' method cancels with its own family's variant and stops before opening anything.
        Dim ldatestate As String = EPA_MyEstadoFiscal()
        If ldatestate = "-16255" Then
            FI_CancelDoc(4)
            Return False
        End If

        Return False
    End Function
    ''' <summary>
    ''' Prints a report over a date range. cmdoRDEN chooses the variant (0 to 3): modes 1 and 2
    ''' finish after one command, while modes 0 and 3 need two follow-up commands. Any error is
    ''' followed by EPA_CANCELREPORTE_AUTO with Lencerr, which is 1 only for mode 3, so the cancel
    ''' matches the variant that was started.
    ''' </summary>
    Public Function EPA_Report_fECHas(ByVal lFEcHA1 As String, ByVal lFEcHA2 As String, _
                                       ByVal cmdoRDEN As String) As Boolean


        If EPA_CheckPrinter() = False Then

            Return False
        End If
        Dim ldatestate As String = EPA_MyEstadoFiscal()
        If ldatestate = "-16255" Then
            FI_CancelDoc(4)
            Return False
        End If

        Dim lStatus As Boolean = True
        Dim Lencerr As Integer = 0

        ' Slashes are removed and the text is trimmed, so a dd/MM/yyyy date becomes an eight-digit
        ' field; the text is otherwise sent as the caller gave it.
        lFEcHA1 = Trim(Replace(lFEcHA1, "/", ""))
        lFEcHA2 = Trim(Replace(lFEcHA2, "/", ""))
        Dim ldescr As String
        ' cmdoRDEN is a String compared with numbers, so VB converts it to a number; a non-numeric
        ' value raises an exception, and a value outside 0 to 3 adds no command field at all.
        If cmdoRDEN = 0 Then
            ldescr = Chr(8) & Chr(18)
            If lStatus Then lStatus = main.ComEPA.AddDataField(ldescr)
        ElseIf cmdoRDEN = 1 Then
            ldescr = Chr(8) & Chr(32)
            If lStatus Then lStatus = main.ComEPA.AddDataField(ldescr)
        ElseIf cmdoRDEN = 2 Then
            ldescr = Chr(8) & Chr(16)
            If lStatus Then lStatus = main.ComEPA.AddDataField(ldescr)
        ElseIf cmdoRDEN = 3 Then
            Lencerr = 1
            ldescr = Chr(8) & Chr(34)
            If lStatus Then lStatus = main.ComEPA.AddDataField(ldescr)
        End If
        ' The range goes in two fields after the shared second field, start date first and end
        ' date second.
        Dim lcoZ As String = Chr(0) & Chr(1)
        If lStatus Then lStatus = main.ComEPA.AddDataField(lcoZ)
        If lStatus Then lStatus = main.ComEPA.AddDataField(lFEcHA1)
        If lStatus Then lStatus = main.ComEPA.AddDataField(lFEcHA2)
        If lStatus Then lStatus = main.ComEPA.SendCommand()

        DelayMax()
        Dim InvalidoP As Boolean
        ' A failed first command is cancelled here and InvalidoP is set to False, which makes the
        ' next check return False.
        If FI_CHECK_RETORNO() = True Then

            EPA_CANCELREPORTE_AUTO(Lencerr)


            InvalidoP = False

        Else
            InvalidoP = True
        End If



        If InvalidoP = False Then

            EPA_CANCELREPORTE_AUTO(Lencerr)

            Return False
        End If
        ' And binds tighter than Or, so this reads cmdoRDEN = 2 Or (cmdoRDEN = 1 And InvalidoP);
        ' since InvalidoP is True at this point, both modes 1 and 2 end here with True after the
        ' first command.
        If cmdoRDEN = 2 Or cmdoRDEN = 1 And InvalidoP = True Then
            Return True
        End If
        ' Mode 3 uses the Chr(36)/Chr(37) pair for the follow-up commands, and modes 0 and any
        ' other value use Chr(20)/Chr(21).
        If cmdoRDEN = 3 Then
            ldescr = Chr(8) & Chr(36)
        Else
            ldescr = Chr(8) & Chr(20)
        End If
        If lStatus Then lStatus = main.ComEPA.AddDataField(ldescr)
        If lStatus Then lStatus = main.ComEPA.SendCommand()

        DelayMax()
        If FI_CHECK_RETORNO() = True Then

            EPA_CANCELREPORTE_AUTO(Lencerr)


            InvalidoP = False

        Else
            InvalidoP = True
        End If
        ' The third command is queued as long as lStatus is still True; its return code alone
        ' decides the final result.
        If cmdoRDEN = 3 Then
            ldescr = Chr(8) & Chr(37)
        Else
            ldescr = Chr(8) & Chr(21)
        End If
        If lStatus Then lStatus = main.ComEPA.AddDataField(ldescr)


        If lStatus Then lStatus = main.ComEPA.SendCommand()
        DelayMax()
        If FI_CHECK_RETORNO() = True Then


            EPA_CANCELREPORTE_AUTO(Lencerr)
            Return False
        End If
        Return True

    End Function
    ''' <summary>
    ''' Same three-step flow as EPA_Report_fECHas, but over a range of Z numbers instead of dates,
    ''' and with its own first-command bytes per mode (19, 33, 17 or 35).
    ''' </summary>
    Public Function EPA_Report_NuZeta(ByVal zeta1 As String, ByVal zeta2 As String, _
                                       ByVal cmdoRDEN As String) As Boolean

        If EPA_CheckPrinter() = False Then

            Return False
        End If
        Dim ldatestate As String = EPA_MyEstadoFiscal()
        If ldatestate = "-16255" Then
            FI_CancelDoc(4)
            Return False
        End If

        Dim lStatus As Boolean = True

        ' Val ignores trailing text and Format pads to four digits, so "7" becomes "0007", and a
        ' non-numeric text becomes "0000".
        zeta1 = Format(Val(zeta1), "0000")
        zeta2 = Format(Val(zeta2), "0000")

        Dim Lencerr As Integer = 0
        Dim ldescr As String
        ' cmdoRDEN 3 again sets Lencerr to 1 so that any cancel uses the Chr(8)&Chr(38) variant,
        ' which matches this mode's command set.
        If cmdoRDEN = 0 Then
            ldescr = Chr(8) & Chr(19)
            If lStatus Then lStatus = main.ComEPA.AddDataField(ldescr)
        ElseIf cmdoRDEN = 1 Then
            ldescr = Chr(8) & Chr(33)
            If lStatus Then lStatus = main.ComEPA.AddDataField(ldescr)
        ElseIf cmdoRDEN = 2 Then
            ldescr = Chr(8) & Chr(17)
            If lStatus Then lStatus = main.ComEPA.AddDataField(ldescr)
        ElseIf cmdoRDEN = 3 Then
            Lencerr = 1
            ldescr = Chr(8) & Chr(35)
            If lStatus Then lStatus = main.ComEPA.AddDataField(ldescr)
        End If
        Dim lcoZ As String = Chr(0) & Chr(1)
        If lStatus Then lStatus = main.ComEPA.AddDataField(lcoZ)
        If lStatus Then lStatus = main.ComEPA.AddDataField(zeta1)
        If lStatus Then lStatus = main.ComEPA.AddDataField(zeta2)
        If lStatus Then lStatus = main.ComEPA.SendCommand()

        DelayMax()
        Dim InvalidoP As Boolean
        If FI_CHECK_RETORNO() = True Then

            EPA_CANCELREPORTE_AUTO(Lencerr)


            InvalidoP = False

        Else
            InvalidoP = True
        End If



        If InvalidoP = False Then

            EPA_CANCELREPORTE_AUTO(Lencerr)

            Return False
        End If
        If cmdoRDEN = 2 Or cmdoRDEN = 1 And InvalidoP = True Then
            Return True
        End If
        If cmdoRDEN = 3 Then
            ldescr = Chr(8) & Chr(36)
        Else
            ldescr = Chr(8) & Chr(20)
        End If
        If lStatus Then lStatus = main.ComEPA.AddDataField(ldescr)
        If lStatus Then lStatus = main.ComEPA.SendCommand()

        DelayMax()
        If FI_CHECK_RETORNO() = True Then

            EPA_CANCELREPORTE_AUTO(Lencerr)


            InvalidoP = False

        Else
            InvalidoP = True
        End If
        If cmdoRDEN = 3 Then
            ldescr = Chr(8) & Chr(37)
        Else
            ldescr = Chr(8) & Chr(21)
        End If
        If lStatus Then lStatus = main.ComEPA.AddDataField(ldescr)


        If lStatus Then lStatus = main.ComEPA.SendCommand()
        DelayMax()
        If FI_CHECK_RETORNO() = True Then


            EPA_CANCELREPORTE_AUTO(Lencerr)
            Return False
        End If
        Return True

    End Function
    ''' <summary>
    ''' Cancels a report run by EPA_Report_fECHas or EPA_Report_NuZeta: enumer 0 sends
    ''' Chr(8)&amp;Chr(22), and 1 sends Chr(8)&amp;Chr(38). The String parameter is compared
    ''' numerically, and any other value sends an empty command. It returns True when the cancel
    ''' drew no error code, and callers ignore the result.
    ''' </summary>
    Private Function EPA_CANCELREPORTE_AUTO(ByVal enumer As String) As Boolean
        If enumer = 0 Then
            main.ComEPA.AddDataField(Chr(8) & Chr(22))
        ElseIf enumer = 1 Then
            main.ComEPA.AddDataField(Chr(8) & Chr(38))
        End If

        Dim lstatus As Boolean = main.ComEPA.SendCommand()
        DelayMax()
        If FI_CHECK_RETORNO() = True Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Sends the Chr(7)&amp;Chr(7) command after a document closes successfully; it checks both the
    ''' send result and the return code, and the invoice methods ignore its result.
    ''' </summary>
    Friend Function EPA_GavetaRJ11() As Boolean

        main.ComEPA.AddDataField(Chr(7) & Chr(7))
        main.ComEPA.AddDataField(Chr(0) & Chr(0))
        Dim lstatus As Boolean = main.ComEPA.SendCommand()
        DelayMax()
        If lstatus = False Then 'si existe algun error

            Return False
        End If
        If FI_CHECK_RETORNO() = True Then

            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Prints a Chr(10)-family invoice from the rows of a DataGridView: opening, one command per
    ''' row, a step before the adjustments, optional discount and surcharge, payment, a number
    ''' query, closing, then a second number query. Success requires the number read before closing
    ''' to equal the one read after, and only then is the drawer command sent. Every failure path
    ''' cancels with FI_CancelDoc(0) and returns False, and most also set PFNerror.
    ''' </summary>
    Friend Function EPA_Legal_B(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, _
                  ByVal prdes As Double, ByVal Tot_Desc As Double, _
                  ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, _
                   ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, _
                   ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, _
                   ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, _
                  ByVal mensajeNuevo As String, ByVal PedNum As String, ByVal nota1 As String, ByVal nota2 As String) As Boolean
        ' Obji must be a DataGridView; this cast runs outside the Try, so any other object raises
        ' an exception to the caller.
        Dim dgl As DataGridView = Obji
        Dim lStatus As Boolean = True
        Dim lInvoiceNumber As Integer
        Dim lstart As Integer
        ' Cleared at the start so that a True PFNerror after this call can only come from this
        ' invoice.
        PFNerror = False

        If EPA_CheckPrinter() = False Then 'Si existe algun error
            Return False
        End If
        Dim ldatestate As String = EPA_MyEstadoFiscal()
        If ldatestate = "-16255" Then
            FI_CancelDoc(0)
            Return False
        End If
        ' This opening command carries no customer data, unlike EPA_Legal_A and the credit note,
        ' which put the buyer's fields in their opening command.
        Dim ldescr As String = Chr(10) & Chr(1)
        Dim lcoZ As String = Chr(0) & Chr(0)
        If lStatus Then lStatus = main.ComEPA.AddDataField(ldescr)
        If lStatus Then lStatus = main.ComEPA.AddDataField(lcoZ)
        If lStatus Then lStatus = main.ComEPA.SendCommand()
        DelayMax()
        ' Failure at opening also reads the fiscal status and calls oN_eRROR before cancelling;
        ' the later steps only cancel.
        If FI_CHECK_RETORNO() = True Then
            EPA_MyEstadoFiscal()
            oN_eRROR()
            FI_CancelDoc(0) 'Error de Impresora Fiscal
            Return False
        End If
        Try
            Dim sIva As String
            Dim precioU As Double
            Dim Ivape As Double
            ' Row columns used: 0 is the quantity, 2 the description, 3 the unit price and 5 the
            ' tax tag ("EXENTO", "IVA1", "IVA2" or "IVA3"). Any other tag is sent as rate "0000"
            ' with no tax added.
            For x As Integer = 0 To dgl.Rows.Count - 1
                Ivape = 0

                precioU = CDbl(dgl.Item(3, x).Value)
                ' The rate field is the percentage formatted 00.00 with commas removed, so with a
                ' comma decimal separator a rate of 12 becomes "1200".
                If dgl.Item(5, x).Value = "EXENTO" Then
                    sIva = "0000"
                ElseIf dgl.Item(5, x).Value = "IVA1" Then
                    sIva = Replace(Format(Iva1, "00.00"), ",", "")
                    Ivape = ((precioU * Iva1) / 100)
                ElseIf dgl.Item(5, x).Value = "IVA2" Then
                    sIva = Replace(Format(Iva2, "00.00"), ",", "")
                    Ivape = ((precioU * Iva2) / 100)
                ElseIf dgl.Item(5, x).Value = "IVA3" Then
                    sIva = Replace(Format(Iva3, "00.00"), ",", "")
                    Ivape = ((precioU * Iva3) / 100)
                Else
                    sIva = "0000"
                End If
                ' This invoice sends tax-inclusive prices: a price of 100 with Iva1 at 12 gives
                ' 112, formatted as "0000112.00" plus "00", which becomes "00001120000" after
                ' comma removal under a comma decimal separator. EPA_Legal_A and the notes send
                ' the untaxed price instead.
                precioU = precioU + Ivape
                Dim lprice As String = Format(precioU, "0000000.00") & "00"

                ' The quantity gets five integer and four decimal digits, for example 2 becomes
                ' "00002.000" plus "0", and then "000020000" when the separator is a comma.
                Dim lqty As String = Format(CDbl(dgl.Item(0, x).Value), "00000.000") & "0"

                ldescr = Chr(10) & Chr(2)
                lcoZ = Chr(0) & Chr(0)
                If lStatus Then lStatus = main.ComEPA.AddDataField(ldescr)
                If lStatus Then lStatus = main.ComEPA.AddDataField(lcoZ)
                If lStatus Then lStatus = main.ComEPA.AddDataField("")
                If lStatus Then lStatus = main.ComEPA.AddDataField("")
                If lStatus Then lStatus = main.ComEPA.AddDataField("")
                If lStatus Then lStatus = main.ComEPA.AddDataField("")
                ' The description is passed through Reemp twice and cut to 56 characters, the same
                ' limit the other item commands use.
                If lStatus Then lStatus = main.ComEPA.AddDataField(Left(Reemp(Reemp(dgl.Item(2, x).Value)), 56))
                If lStatus Then lStatus = main.ComEPA.AddDataField(Replace((lqty), ",", ""))
                If lStatus Then lStatus = main.ComEPA.AddDataField(Replace((lprice), ",", ""))
                If lStatus Then lStatus = main.ComEPA.AddDataField(sIva)
                If lStatus Then lStatus = main.ComEPA.AddDataField("")
                If lStatus Then lStatus = main.ComEPA.AddDataField("")
                If lStatus Then lStatus = main.ComEPA.SendCommand()
                DelayMax()
                If FI_CHECK_RETORNO() = True Then
                    FI_CancelDoc(0)
                    Return False
                End If
            Next

            'INICIO PARA DESCUENTOS
            ldescr = Chr(10) & Chr(3)
            lcoZ = Chr(0) & Chr(0)
            ' This step has only the two header fields and runs on every invoice, even when there
            ' is no discount or surcharge.
            If lStatus Then lStatus = main.ComEPA.AddDataField(ldescr)
            If lStatus Then lStatus = main.ComEPA.AddDataField(lcoZ)
            If lStatus Then lStatus = main.ComEPA.SendCommand()
            DelayMax()
            If FI_CHECK_RETORNO() = True Then
                FI_CancelDoc(0)
                PFNerror = True
                Return False

            End If
            ' Discount and surcharge use the same command; the second field is Chr(0)&Chr(0) for
            ' the discount and Chr(0)&Chr(1) for the surcharge below.
            If Tot_Desc > 0 Then
                ldescr = Chr(10) & Chr(4)
                lcoZ = Chr(0) & Chr(0)
                If lStatus Then lStatus = main.ComEPA.AddDataField(ldescr)
                If lStatus Then lStatus = main.ComEPA.AddDataField(lcoZ)
                If lStatus Then lStatus = main.ComEPA.AddDataField("Descuento " & prdes & " % ")
                ' The amount is turned into text with the current culture and its commas removed,
                ' with no fixed digit count, unlike the item price and quantity fields.
                If lStatus Then lStatus = main.ComEPA.AddDataField(Replace(Tot_Desc, ",", ""))
                If lStatus Then lStatus = main.ComEPA.SendCommand()
                DelayMax()
                If FI_CHECK_RETORNO() = True Then
                    FI_CancelDoc(0)
                    PFNerror = True
                    Return False

                End If
            End If
            'FIN PARA DESCUENTOS

            'Inicio Recargos
            If Tot_Recargo > 0 Then
                ldescr = Chr(10) & Chr(4)
                lcoZ = Chr(0) & Chr(1)
                If lStatus Then lStatus = main.ComEPA.AddDataField(ldescr)
                If lStatus Then lStatus = main.ComEPA.AddDataField(lcoZ)
                If lStatus Then lStatus = main.ComEPA.AddDataField("SERVICIO (" & prRec & " % )")
                If lStatus Then lStatus = main.ComEPA.AddDataField(Replace(Tot_Recargo, ",", ""))
                If lStatus Then lStatus = main.ComEPA.SendCommand()
                DelayMax()
                If FI_CHECK_RETORNO() = True Then
                    FI_CancelDoc(0)
                    PFNerror = True
                    Return False

                End If
            End If
            'Fin Recargos
            Dim det_pago2 As String
            Dim Arre() As String

            ' A credit sale ignores det_Pago and OtroLoco and sends "CREDITO" with the due date as
            ' the detail; otherwise FI_Pagos reads the detail from the "|"-separated OtroLoco
            ' text.
            If Cond_pago = True Then

                det_pago2 = FI_Pagos("CREDITO", Left("CREDITO, Vence: " & FechaVence, 38), Format(Mipago1, "0.00"))

            Else
                det_pago2 = FI_Pagos(det_Pago, OtroLoco, Format(Mipago1, "0.00"))
            End If
            ' The payment triple always splits into three parts here, since FI_Pagos joins exactly
            ' three parts, unless the detail text itself contains "|".
            Arre = Split(det_pago2, "|")

            ldescr = Chr(10) & Chr(5)
            lcoZ = Chr(0) & Chr(0)
            If lStatus Then lStatus = main.ComEPA.AddDataField(ldescr)
            If lStatus Then lStatus = main.ComEPA.AddDataField(lcoZ)
            If lStatus Then lStatus = main.ComEPA.AddDataField(Arre(0))
            If lStatus Then lStatus = main.ComEPA.AddDataField(Arre(1))
            If lStatus Then lStatus = main.ComEPA.AddDataField(Arre(2))
            If lStatus Then lStatus = main.ComEPA.SendCommand()
            DelayMax()
            If FI_CHECK_RETORNO() = True Then
                FI_CancelDoc(0)
                PFNerror = True

                Return False
            End If
            'Mensaje pre
            ldescr = Chr(10) & Chr(10)
            ' The reply's extra field 1 becomes lInvoiceNumber for the check after closing; this
            ' command's return code is not checked.
            If lStatus Then lStatus = main.ComEPA.AddDataField(ldescr)
            If lStatus Then lStatus = main.ComEPA.SendCommand()
            DelayMax()

            lInvoiceNumber = Val(main.ComEPA.GetExtraField(1))


            'Cierra el documento fiscal
            ldescr = Chr(10) & Chr(6)
            lcoZ = Chr(0) & Chr(1)
            If lStatus Then lStatus = main.ComEPA.AddDataField(ldescr)
            If lStatus Then lStatus = main.ComEPA.AddDataField(lcoZ)
            '(Efectuado a modo de la glosa para la mayoría de los gobiernos de 
            If lStatus Then lStatus = main.ComEPA.AddDataField("")
            '(America latina)
            If lStatus Then lStatus = main.ComEPA.AddDataField("")
            '(Contar la cantidad de líneas que pueden ser impresas usando este comando
            If lStatus Then lStatus = main.ComEPA.AddDataField("")
            '(Este número debe ser igual o mayor que el número de líneas que se pidió cortar y presentó el error)
            If lStatus Then lStatus = main.ComEPA.AddDataField("")
            '(Número firma 1)
            If lStatus Then lStatus = main.ComEPA.AddDataField("") '(Hash code)
            If lStatus Then lStatus = main.ComEPA.AddDataField("")
            If lStatus Then lStatus = main.ComEPA.SendCommand()
            DelayMax()
            If FI_CHECK_RETORNO() = True Then
                FI_CancelDoc(0)
                PFNerror = True
                Return False
            End If
            ldescr = Chr(10) & Chr(16)
            ' After closing, this query returns a number in extra field 1, and that number has to
            ' equal lInvoiceNumber for the invoice to count as printed.
            If lStatus Then lStatus = main.ComEPA.AddDataField(ldescr)
            If lStatus Then lStatus = main.ComEPA.SendCommand()
            lstart = Val(main.ComEPA.GetExtraField(1))
            DelayMax()

            ' A mismatch sets PFNerror and cancels, so the method returns False even though the
            ' close command itself returned no error.
            If lstart = lInvoiceNumber Then
                PFNerror = False
            Else

                PFNerror = True
                FI_CancelDoc(0)
            End If

            If PFNerror = False Then
                EPA_GavetaRJ11()

                Return True

            End If
            Return False
        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            FI_CancelDoc(0)

            Return False
        End Try
    End Function
    ''' <summary>
    ''' Prints a Chr(11)-family invoice in which the opening command carries the buyer's name,
    ''' address and ID; the rest follows EPA_Legal_B step for step but sends untaxed prices. After
    ''' closing, it also tests ReturnCode directly, and success again needs the numbers from before
    ''' and after closing to match. Failures cancel with FI_CancelDoc(1).
    ''' </summary>
    Friend Function EPA_Legal_A(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, _
                   ByVal prdes As Double, ByVal Tot_Desc As Double, _
                   ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, _
                    ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, _
                    ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, _
                    ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, _
                  ByVal mensajeNuevo As String, ByVal PedNum As String, ByVal nota1 As String, ByVal nota2 As String) As Boolean
        Dim dgl As DataGridView = Obji
        Dim lstatus As Boolean = True

        PFNerror = False
        If EPA_CheckPrinter() = False Then 'si existe algun error

            Return False
        End If
        Dim ldatestate As String = EPA_MyEstadoFiscal()
        If ldatestate = "-16255" Then
            FI_CancelDoc(1)
            Return False
        End If
        ' The opening command and its customer fields run before the Try, so an exception while
        ' building these fields reaches the caller without a cancel.
        Dim ldescr As String = Chr(11) & Chr(1)
        Dim lcoZ As String = Chr(0) & Chr(0)
        If lstatus Then lstatus = main.ComEPA.AddDataField(ldescr)
        If lstatus Then lstatus = main.ComEPA.AddDataField(lcoZ)
        ' The name is split into two 56-character fields: a 70-character name sends characters 1
        ' to 56, then 57 to 70.
        If lstatus Then lstatus = main.ComEPA.AddDataField(Left(Reemp(clinti), 56))
        If lstatus Then lstatus = main.ComEPA.AddDataField(Mid(Reemp(clinti) & " ", 57, 56))
        ' The address fills a 45-character field, then characters 46 to 101. The next field is
        ' taken from position 101 of address, space and phone joined together, so address text
        ' past 100 characters continues there, followed by the phone number.
        If lstatus Then lstatus = main.ComEPA.AddDataField(Left(Reemp(diri) & " ", 45))
        If lstatus Then lstatus = main.ComEPA.AddDataField(Mid(Reemp(diri) & " ", 46, 56))
        If lstatus Then lstatus = main.ComEPA.AddDataField(Mid(Reemp(diri & " " & tili & " "), 101, 56))
        If lstatus Then lstatus = main.ComEPA.AddDataField("T")
        ' The ID is upper-cased, stripped of hyphens, passed through Reemp and cut to 15
        ' characters.
        If lstatus Then lstatus = main.ComEPA.AddDataField(Left(Reemp(Replace(cii.ToUpper, "-", "")), 15))
        If lstatus Then lstatus = main.ComEPA.AddDataField("I")
        If lstatus Then lstatus = main.ComEPA.AddDataField(Left(" ", 56))
        If lstatus Then lstatus = main.ComEPA.AddDataField(Left(" ", 56))
        If lstatus Then lstatus = main.ComEPA.AddDataField("")
        If lstatus Then lstatus = main.ComEPA.SendCommand()
        DelayMax()
        ' The cancel uses variant 1, which matches this Chr(11) document; a different variant
        ' would target a different family.
        If FI_CHECK_RETORNO() = True Then
            oN_eRROR()
            EPA_MyEstadoFiscal()
            FI_CancelDoc(1) 'No se puede cambiar muy facil luego
            Return False
        End If


        Dim sIva As String
        Dim precioU As Double
        Try
        ' No tax is added to the price here, so precioU is the grid's column 3 value as stored.
        For x As Integer = 0 To dgl.Rows.Count - 1
            If dgl.Item(5, x).Value = "EXENTO" Then
                sIva = "0000"
            ElseIf dgl.Item(5, x).Value = "IVA1" Then
                sIva = Replace(Format(Iva1, "00.00"), ",", "")
            ElseIf dgl.Item(5, x).Value = "IVA2" Then
                sIva = Replace(Format(Iva2, "00.00"), ",", "")
            ElseIf dgl.Item(5, x).Value = "IVA3" Then
                sIva = Replace(Format(Iva3, "00.00"), ",", "")
            Else
                sIva = "0000"
            End If
            precioU = CDbl(dgl.Item(3, x).Value)
            Dim lprice As String = Format(precioU, "0000000.00") & "00"

            Dim lqty As String = Format(CDbl(dgl.Item(0, x).Value), "00000.000") & "0"

            ldescr = Chr(11) & Chr(2)
            lcoZ = Chr(0) & Chr(0)
            If lstatus Then lstatus = main.ComEPA.AddDataField(ldescr)
            If lstatus Then lstatus = main.ComEPA.AddDataField(lcoZ)
            If lstatus Then lstatus = main.ComEPA.AddDataField("")
            If lstatus Then lstatus = main.ComEPA.AddDataField("")
            If lstatus Then lstatus = main.ComEPA.AddDataField("")
            If lstatus Then lstatus = main.ComEPA.AddDataField("")
            If lstatus Then lstatus = main.ComEPA.AddDataField(Left(Reemp(Reemp(dgl.Item(2, x).Value)), 56))
            If lstatus Then lstatus = main.ComEPA.AddDataField(Replace((lqty), ",", ""))
            If lstatus Then lstatus = main.ComEPA.AddDataField(Replace((lprice), ",", ""))
            If lstatus Then lstatus = main.ComEPA.AddDataField(sIva)
            If lstatus Then lstatus = main.ComEPA.AddDataField("")
            If lstatus Then lstatus = main.ComEPA.AddDataField("")
            If lstatus Then lstatus = main.ComEPA.SendCommand()

            DelayMax()

            If FI_CHECK_RETORNO() = True Then
                FI_CancelDoc(1)
                Return False
            End If
        Next
        'INICIO PARA DESCUENTOS
        ldescr = Chr(11) & Chr(3)
        lcoZ = Chr(0) & Chr(0)
        ' This step is sent before any discount or surcharge and runs even when both totals are
        ' zero.
        If lstatus Then lstatus = main.ComEPA.AddDataField(ldescr)
        If lstatus Then lstatus = main.ComEPA.AddDataField(lcoZ)
        If lstatus Then lstatus = main.ComEPA.SendCommand()
        DelayMax()
        If FI_CHECK_RETORNO() = True Then
            FI_CancelDoc(1)
            PFNerror = True
            Return False
        End If
        If Tot_Desc > 0 Then
            ldescr = Chr(11) & Chr(4)
            lcoZ = Chr(0) & Chr(0)
            If lstatus Then lstatus = main.ComEPA.AddDataField(ldescr)
            If lstatus Then lstatus = main.ComEPA.AddDataField(lcoZ)
            If lstatus Then lstatus = main.ComEPA.AddDataField("Descuento " & prdes & " % ")
            If lstatus Then lstatus = main.ComEPA.AddDataField(Replace(Tot_Desc, ",", ""))
            If lstatus Then lstatus = main.ComEPA.SendCommand()
            DelayMax()
            If FI_CHECK_RETORNO() = True Then
                FI_CancelDoc(1)
                PFNerror = True
                Return False

            End If
        End If
        'FIN PARA DESCUENTOS

        If Tot_Recargo > 0 Then
            ldescr = Chr(11) & Chr(4)
            lcoZ = Chr(0) & Chr(1)
            If lstatus Then lstatus = main.ComEPA.AddDataField(ldescr)
            If lstatus Then lstatus = main.ComEPA.AddDataField(lcoZ)
            If lstatus Then lstatus = main.ComEPA.AddDataField("SERVICIO (" & prRec & " % )")
            If lstatus Then lstatus = main.ComEPA.AddDataField(Replace(Tot_Recargo, ",", ""))
            If lstatus Then lstatus = main.ComEPA.SendCommand()
            DelayMax()
            If FI_CHECK_RETORNO() = True Then
                FI_CancelDoc(1)
                PFNerror = True
                Return False

            End If
        End If
        'Fin Recargos
        Dim det_pago2 As String
        Dim Arre() As String

        ' Payment is built the same way as in EPA_Legal_B, then sent as three fields with the
        ' Chr(11)&Chr(5) header.
        If Cond_pago = True Then

            det_pago2 = FI_Pagos("CREDITO", Left("CREDITO, Vence: " & FechaVence, 38), Format(Mipago1, "0.00"))

        Else
            det_pago2 = FI_Pagos(det_Pago, OtroLoco, Format(Mipago1, "0.00"))
        End If
        Arre = Split(det_pago2, "|")
        ldescr = Chr(11) & Chr(5)
        lcoZ = Chr(0) & Chr(0)
        If lstatus Then lstatus = main.ComEPA.AddDataField(ldescr)
        If lstatus Then lstatus = main.ComEPA.AddDataField(lcoZ)
        If lstatus Then lstatus = main.ComEPA.AddDataField(Arre(0))
        If lstatus Then lstatus = main.ComEPA.AddDataField(Arre(1))
        If lstatus Then lstatus = main.ComEPA.AddDataField(Arre(2))
        If lstatus Then lstatus = main.ComEPA.SendCommand()
        DelayMax()
        If FI_CHECK_RETORNO() = True Then
            FI_CancelDoc(1)
            PFNerror = True

            Return False
        End If
        Dim lInvoiceNumber As Integer
        Dim lstart As Integer


        ' The number read from this reply is compared with the one read after closing to confirm
        ' the document.
        ldescr = Chr(11) & Chr(10)
        If lstatus Then lstatus = main.ComEPA.AddDataField(ldescr)
        If lstatus Then lstatus = main.ComEPA.SendCommand()
        DelayMax()

        lInvoiceNumber = Val(main.ComEPA.GetExtraField(1))

        ldescr = Chr(11) & Chr(6)
        lcoZ = Chr(0) & Chr(1)
        If lstatus Then lstatus = main.ComEPA.AddDataField(ldescr)
        If lstatus Then lstatus = main.ComEPA.AddDataField(lcoZ)
        If lstatus Then lstatus = main.ComEPA.AddDataField("")
        '(America latina)
        If lstatus Then lstatus = main.ComEPA.AddDataField("")
        '(Contar la cantidad de líneas que pueden ser impresas usando este comando
        If lstatus Then lstatus = main.ComEPA.AddDataField("")
        '(Este número debe ser igual o mayor que el número de líneas que se pidió cortar y presentó el error)
        If lstatus Then lstatus = main.ComEPA.AddDataField("")
        '(Número firma 1)
        If lstatus Then lstatus = main.ComEPA.AddDataField("") '(Hash code)
        If lstatus Then lstatus = main.ComEPA.AddDataField("")
        If lstatus Then lstatus = main.ComEPA.SendCommand()
        DelayMax()
        If FI_CHECK_RETORNO() = True Then
            FI_CancelDoc(1)
            PFNerror = True
            Return False
        End If

        ' This catches the one nonzero code that FI_CHECK_RETORNO passes as success, 080A; in that
        ' case the close is left standing, oN_eRROR runs and False is returned without a cancel.
        If main.ComEPA.ReturnCode <> 0 Then
            oN_eRROR()
            Return False

        End If

        ' Like the other flows, the number is read right after SendCommand and then compared with
        ' lInvoiceNumber.
        ldescr = Chr(11) & Chr(16)
        If lstatus Then lstatus = main.ComEPA.AddDataField(ldescr)
        If lstatus Then lstatus = main.ComEPA.SendCommand()
        lstart = Val(main.ComEPA.GetExtraField(1))
        DelayMax()

        ' A mismatch cancels with variant 1 and leaves PFNerror True for the caller.
        If lstart = lInvoiceNumber Then
            PFNerror = False
        Else

            PFNerror = True
            FI_CancelDoc(1)

        End If

        If PFNerror = False Then
            EPA_GavetaRJ11()
            Return True

        End If

        Return False
        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            FI_CancelDoc(1)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Prints a Chr(13)-family credit note. The opening carries the buyer's data, one field from
    ''' Transporte, two fixed text lines and the serial of the printer that issued the affected
    ''' invoice. Items use untaxed prices, payment is always sent under the fixed name "Otros
    ''' Pagos", and success needs the numbers from before and after closing to match. Failures
    ''' cancel with FI_CancelDoc(2).
    ''' </summary>
    Friend Function EPA_LegalNotaCr_A(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, _
                                 ByVal prdes As Double, ByVal Tot_Desc As Double, _
                                 ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, _
                                  ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, _
                                  ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, _
                                  ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, _
                                ByVal mensajeNuevo As String, ByVal PedNum As String, ByVal nota1 As String, ByVal nota2 As String, _
                                ByVal serialprt1 As String) As Boolean
        Dim dgl As DataGridView = Obji
        Dim lstatus As Boolean = True
        PFNerror = False


        If EPA_CheckPrinter() = False Then 'si existe algun error
            Return False
        End If
        Dim ldatestate As String = EPA_MyEstadoFiscal()
        If ldatestate = "-16255" Then
            FI_CancelDoc(2)
            Return False
        End If


        Dim ldescr As String = Chr(13) & Chr(1)
        Dim lcoZ As String = Chr(0) & Chr(0)
        If lstatus Then lstatus = main.ComEPA.AddDataField(ldescr)
        If lstatus Then lstatus = main.ComEPA.AddDataField(lcoZ)

        Dim clinti2 As String

        ' clinti2 starts as "I"; when either the name or the ID is empty, the name, address and ID
        ' are all blanked to a space and clinti2 becomes "F".
        clinti2 = "I"
        If clinti = "" Or cii = "" Then
            clinti = " "
            diri = " "
            cii = " "
            clinti2 = "F"
        End If
        ' Unlike EPA_Legal_A, no space is appended before splitting, so a name of 56 characters or
        ' fewer sends an empty second field.
        If lstatus Then lstatus = main.ComEPA.AddDataField(Left(Reemp(clinti), 56))
        If lstatus Then lstatus = main.ComEPA.AddDataField(Mid(Reemp(clinti), 57, 56))
        If lstatus Then lstatus = main.ComEPA.AddDataField(Left(Reemp(diri), 45))
        If lstatus Then lstatus = main.ComEPA.AddDataField(Mid(Reemp(diri), 46, 56))

        ' Characters from 101 onward of address, space and phone are sent, so this field is empty
        ' unless the address is long.
        If lstatus Then lstatus = main.ComEPA.AddDataField(Mid(Reemp(diri & " " & tili), 101, 56))
        If lstatus Then lstatus = main.ComEPA.AddDataField("T")
        If lstatus Then lstatus = main.ComEPA.AddDataField(clinti2)
        ' Only the first character of Transporte is sent, after it passes through Reemp.
        If lstatus Then lstatus = main.ComEPA.AddDataField(Left(Reemp(Transporte), 1))
        If lstatus Then lstatus = main.ComEPA.AddDataField(Left("L¡nea de Remitos #" & "1", 56))
        If lstatus Then lstatus = main.ComEPA.AddDataField(Left("L¡nea de Remitos #" _
                                                   & "2", 56))

        If lstatus Then lstatus = main.ComEPA.AddDataField(serialprt1) '<--Numero de Serie de Impresora Fiscal a la que le hago las notas de credito
        If lstatus Then lstatus = main.ComEPA.SendCommand()
        DelayMax()
        If FI_CHECK_RETORNO() = True Then

            oN_eRROR()
            EPA_MyEstadoFiscal()
            FI_CancelDoc(2)
            Return False
        End If

        'Inicio item

        Dim sIva As String
        Dim precioU As Double
        Try

            For x As Integer = 0 To dgl.Rows.Count - 1
                If dgl.Item(5, x).Value = "EXENTO" Then
                    sIva = "0000"
                ElseIf dgl.Item(5, x).Value = "IVA1" Then
                    sIva = Replace(Format(Iva1, "00.00"), ",", "")
                ElseIf dgl.Item(5, x).Value = "IVA2" Then
                    sIva = Replace(Format(Iva2, "00.00"), ",", "")
                ElseIf dgl.Item(5, x).Value = "IVA3" Then
                    sIva = Replace(Format(Iva3, "00.00"), ",", "")
                Else
                    sIva = "0000"
                End If
                ' The untaxed column 3 price is formatted with the same 7+2 digits and "00" suffix
                ' as the invoices.
                precioU = CDbl(dgl.Item(3, x).Value)
                Dim lprice As String = Format(precioU, "0000000.00") & "00"

                Dim lqty As String = Format(CDbl(dgl.Item(0, x).Value), "00000.000") & "0"

                ldescr = Chr(13) & Chr(2)
                lcoZ = Chr(0) & Chr(0)
                If lstatus Then lstatus = main.ComEPA.AddDataField(ldescr)
                If lstatus Then lstatus = main.ComEPA.AddDataField(lcoZ)
                If lstatus Then lstatus = main.ComEPA.AddDataField("")
                If lstatus Then lstatus = main.ComEPA.AddDataField("")
                If lstatus Then lstatus = main.ComEPA.AddDataField("")
                If lstatus Then lstatus = main.ComEPA.AddDataField("")
                If lstatus Then lstatus = main.ComEPA.AddDataField(Left(Reemp(Reemp(dgl.Item(2, x).Value)), 56))
                If lstatus Then lstatus = main.ComEPA.AddDataField(Replace((lqty), ",", ""))
                If lstatus Then lstatus = main.ComEPA.AddDataField(Replace((lprice), ",", ""))
                If lstatus Then lstatus = main.ComEPA.AddDataField(sIva)
                If lstatus Then lstatus = main.ComEPA.AddDataField("")
                If lstatus Then lstatus = main.ComEPA.AddDataField("")
                If lstatus Then lstatus = main.ComEPA.SendCommand()

                DelayMax()

                If FI_CHECK_RETORNO() = True Then
                    FI_CancelDoc(2)
                    Return False

                End If
            Next
            'Fin item
            'Inicio Descuentos
            ldescr = Chr(13) & Chr(3)
            lcoZ = Chr(0) & Chr(0)
            If lstatus Then lstatus = main.ComEPA.AddDataField(ldescr)
            If lstatus Then lstatus = main.ComEPA.AddDataField(lcoZ)
            If lstatus Then lstatus = main.ComEPA.SendCommand()
            DelayMax()
            If FI_CHECK_RETORNO() = True Then
                FI_CancelDoc(2)
                PFNerror = True
                Return False

            End If
            If Tot_Desc > 0 Then
                ldescr = Chr(13) & Chr(4)
                lcoZ = Chr(0) & Chr(0)
                If lstatus Then lstatus = main.ComEPA.AddDataField(ldescr)
                If lstatus Then lstatus = main.ComEPA.AddDataField(lcoZ)
                If lstatus Then lstatus = main.ComEPA.AddDataField("Descuento " & prdes & " % ")
                If lstatus Then lstatus = main.ComEPA.AddDataField(Replace(Tot_Desc, ",", ""))
                If lstatus Then lstatus = main.ComEPA.SendCommand()
                DelayMax()
                If FI_CHECK_RETORNO() = True Then
                    FI_CancelDoc(2)
                    PFNerror = True
                    Return False

                End If
            End If
            'FIN PARA DESCUENTOS

            'Inicio Recargos
            If Tot_Recargo > 0 Then
                ldescr = Chr(13) & Chr(4)
                lcoZ = Chr(0) & Chr(1)
                If lstatus Then lstatus = main.ComEPA.AddDataField(ldescr)
                If lstatus Then lstatus = main.ComEPA.AddDataField(lcoZ)
                If lstatus Then lstatus = main.ComEPA.AddDataField("SERVICIO (" & prRec & " % )")
                If lstatus Then lstatus = main.ComEPA.AddDataField(Replace(Tot_Recargo, ",", ""))
                If lstatus Then lstatus = main.ComEPA.SendCommand()
                DelayMax()
                If FI_CHECK_RETORNO() = True Then
                    FI_CancelDoc(2)
                    PFNerror = True
                    Return False

                End If
            End If
            'Empieza pagos
            ldescr = Chr(13) & Chr(5)
            lcoZ = Chr(0) & Chr(0)
            ' Payment here does not use FI_Pagos: the detail is empty, the name is always "Otros
            ' Pagos", and the amount is Format(Mipago1, "0.00") with no comma removal, so it is
            ' "150,00" or "150.00" depending on the culture.
            If lstatus Then lstatus = main.ComEPA.AddDataField(ldescr)
            If lstatus Then lstatus = main.ComEPA.AddDataField(lcoZ)
            If lstatus Then lstatus = main.ComEPA.AddDataField("")
            If lstatus Then lstatus = main.ComEPA.AddDataField("Otros Pagos")
            If lstatus Then lstatus = main.ComEPA.AddDataField(Format(Mipago1, "0.00"))
            If lstatus Then lstatus = main.ComEPA.SendCommand()
            DelayMax()
            If FI_CHECK_RETORNO() = True Then
                FI_CancelDoc(2)
                PFNerror = True
                Return False
            End If
            'Fin pagos
            Dim lInvoiceNumber As Integer
            Dim lstart As Integer


            ldescr = Chr(13) & Chr(10)
            If lstatus Then lstatus = main.ComEPA.AddDataField(ldescr)
            If lstatus Then lstatus = main.ComEPA.SendCommand()
            DelayMax()

            ' lInvoiceNumber is read from this reply without a return-code check, as in the
            ' invoice flows.
            lInvoiceNumber = Val(main.ComEPA.GetExtraField(1))

            ldescr = Chr(13) & Chr(6)
            lcoZ = Chr(0) & Chr(1)
            If lstatus Then lstatus = main.ComEPA.AddDataField(ldescr)
            If lstatus Then lstatus = main.ComEPA.AddDataField(lcoZ)
            If lstatus Then lstatus = main.ComEPA.AddDataField("")
            If lstatus Then lstatus = main.ComEPA.AddDataField("") '(Método de impresión -> N = normal)
            If lstatus Then lstatus = main.ComEPA.AddDataField("")
            If lstatus Then lstatus = main.ComEPA.AddDataField("") '(Firma 1)
            If lstatus Then lstatus = main.ComEPA.AddDataField("") '(Firma 2)
            If lstatus Then lstatus = main.ComEPA.AddDataField("")

            If lstatus Then lstatus = main.ComEPA.SendCommand()
            DelayMax()
            If FI_CHECK_RETORNO() = True Then
                FI_CancelDoc(2)
                PFNerror = True
                Return False
            End If

            ldescr = Chr(13) & Chr(16)
            If lstatus Then lstatus = main.ComEPA.AddDataField(ldescr)
            If lstatus Then lstatus = main.ComEPA.SendCommand()
            lstart = Val(main.ComEPA.GetExtraField(1))
            DelayMax()

            ' On a mismatch between the numbers from before and after closing, the note is
            ' cancelled with variant 2 and False is returned.
            If lstart = lInvoiceNumber Then
                PFNerror = False
            Else

                PFNerror = True
                FI_CancelDoc(2)
            End If

            If PFNerror = False Then
                EPA_GavetaRJ11()
                Return True
            End If

            Return False

        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            FI_CancelDoc(2)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Prints a Chr(14) free-text slip that previews a sale: a heading, one line per grid row with
    ''' its tax-inclusive price, the subtotal, surcharge and total lines, the optional mensajePre,
    ''' and footer lines for the customer's signature and ID. Lines go through FI_ItemDNF, and
    ''' NItemD counts the ones that failed. Any exception returns False without a cancel.
    ''' </summary>
    Friend Function EPA_Preliminar(ByVal MesOx As String, ByVal Obji As Object, ByVal SubTotal As Double, _
                                         ByVal b1 As Double, ByVal SubEx As Double, ByVal i1a As Double, _
                                         ByVal TTotal As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, _
                                         ByVal TporOtrIva As Double, ByVal Tot_imp4 As Double, ByVal FechaEmite As String, _
                                         Optional ByVal PCS As Boolean = False) As Boolean
        Dim dgn As DataGridView = Obji
        If EPA_CheckPrinter() = False Then 'si existe algun error
            Return False
        End If
        Dim ldatestate As String = EPA_MyEstadoFiscal()
        If ldatestate = "-16255" Then
            FI_CancelDoc(3)
            Return False
        End If

        Try
            Dim lstatus As Boolean = True
            Dim ldescr As String = Chr(14) & Chr(1)
            Dim lcoZ As String = Chr(0) & Chr(0)
            If lstatus Then lstatus = main.ComEPA.AddDataField(ldescr)
            If lstatus Then lstatus = main.ComEPA.AddDataField(lcoZ)
            If lstatus Then lstatus = main.ComEPA.SendCommand()
            DelayMax()

            If FI_CHECK_RETORNO() = True Then
                EPA_MyEstadoFiscal()
                FI_CancelDoc(3) 'No se puede cambiar muy facil luego
                Return False
            End If

            Dim NItemD As Integer = 0

            ' The heading is cut to 38 characters and printed with remark 2.
            If FI_ItemDNF(2, Left(MesOx, 38)) = False Then NItemD += 1
            If FI_ItemDNF(0, "********************************************************") = False Then NItemD += 1


            Dim precioTem, prinvo As Double
            For x As Integer = 0 To dgn.Rows.Count - 1

                precioTem = 0
                prinvo = 0
                ' This preview takes the price from column 4, while the invoices use column 3; the
                ' tax is added with the same rates as EPA_Legal_B.
                precioTem = CDbl(dgn.Item(4, x).Value)

                If dgn.Item(5, x).Value = "IVA1" Then
                    prinvo = ((precioTem * Iva1) / 100)
                ElseIf dgn.Item(5, x).Value = "IVA2" Then
                    prinvo = ((precioTem * Iva2) / 100)
                ElseIf dgn.Item(5, x).Value = "IVA3" Then
                    prinvo = ((precioTem * Iva3) / 100)
                End If
                precioTem = precioTem + prinvo
                Dim lPrecio As String = Format(precioTem, "0.00")
                ' Each row is quantity and description padded or cut to 42, a space, and the price
                ' right-aligned in 13, 56 characters in total. For example, quantity 2, "CAFE" and
                ' a price of 10 with Iva1 at 12 print "2 CAFE" padded to 42, then "11.20"
                ' right-aligned.
                If FI_ItemDNF(0, Left(Left(dgn.Item(0, x).Value & " " & dgn.Item(2, x).Value & Space(42), 42) & Space(1) & Right(Space(13) & lPrecio, 13), 56)) = False Then NItemD += 1

            Next

            If FI_ItemDNF(0, "********************************************************") = False Then NItemD += 1


            ' The subtotal line adds SubTotal and i1a, each rounded to decRen decimals, and
            ' right-aligns the result in 24 characters.
            If FI_ItemDNF(1, "    SUB TOTAL          " & Right(Space(24) & (Format(Math.Round(SubTotal, decRen) + _
                                                        Math.Round(i1a, decRen), "#,##0.00")), 24)) = False Then NItemD += 1

            If FI_ItemDNF(1, "    DESCUENTO " & Right(Space(4) & prRec, 4) & " %     " & _
                                   Right(Space(13) & Format(Tot_Recargo, "#,##0.00"), 15)) = False Then NItemD += 1


            ' Mone is placed between the label and the total, which is right-aligned in 13
            ' characters and formatted without thousands separators.
            If FI_ItemDNF(2, "  TOT " & Mone.ToString & "   " & Right(Space(13) & Format(TTotal, "0.00"), 13)) = False Then NItemD += 1
            If FI_ItemDNF(0, "********************************************************") = False Then NItemD += 1
            ' This optional line is printed only when mensajePre has more than one character, and
            ' its failure is not counted in NItemD.
            If mensajePre.Length > 1 Then FI_ItemDNF(2, mensajePre.ToString)

            If FI_ItemDNF(0, "No valido como factura ") = False Then NItemD += 1
            If FI_ItemDNF(0, " ") = False Then NItemD += 1
            If FI_ItemDNF(0, "Cliente ______________________________") = False Then NItemD += 1
            ' The underline fills the line out to 40 characters minus 3: an IDpais of 3 characters
            ' gets 34 underscores. An IDpais longer than 37 characters makes the StrDup count
            ' negative, and the resulting exception returns False.
            If FI_ItemDNF(0, IDpais.ToString & " " & StrDup(40 - IDpais.Length - 3, "_")) = False Then NItemD += 1
            If FI_ItemDNF(0, "  ") = False Then NItemD += 1

            ' These six empty fields after the two headers are the same ones FI_CancelDoc(3)
            ' sends.
            ldescr = Chr(14) & Chr(6)
            lcoZ = Chr(0) & Chr(1)
            If lstatus Then lstatus = main.ComEPA.AddDataField(ldescr)
            If lstatus Then lstatus = main.ComEPA.AddDataField(lcoZ)
            If lstatus Then lstatus = main.ComEPA.AddDataField("")
            If lstatus Then lstatus = main.ComEPA.AddDataField("")
            If lstatus Then lstatus = main.ComEPA.AddDataField("")
            If lstatus Then lstatus = main.ComEPA.AddDataField("")
            If lstatus Then lstatus = main.ComEPA.AddDataField("")
            If lstatus Then lstatus = main.ComEPA.AddDataField("")
            If lstatus Then lstatus = main.ComEPA.SendCommand()
            DelayMax()
            If FI_CHECK_RETORNO() = True Then
                EPA_MyEstadoFiscal()
                FI_CancelDoc(3)
                Return False
            End If


            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Prints a delivery slip as a Chr(14) document. detalles is split on "|" and parts 0, 2 and 3
    ''' are used (receiver, address, dispatcher), so it needs at least four parts or the exception
    ''' returns False. Line widths follow isizes, and the chain of lstatus checks stops printing
    ''' after the first failed line.
    ''' </summary>
    Friend Function EPA_Delivery(ByVal detalles As String, ByVal Obji As Object, ByVal Totalapagar As Double, ByVal fechaemite As String, ByVal isizes As Integer) As Boolean
        If EPA_CheckPrinter() = False Then 'si existe algun error
            Return False
        End If
        Dim ldatestate As String = EPA_MyEstadoFiscal()
        If ldatestate = "-16255" Then
            FI_CancelDoc(3)
            Return False
        End If

        Try
            Dim dgv As DataGridView = Obji
            Dim lstatus As Boolean = True
            Dim NItemD As Integer


            Dim ldescr As String = Chr(14) & Chr(1)
            Dim lcoZ As String = Chr(0) & Chr(0)
            If lstatus Then lstatus = main.ComEPA.AddDataField(ldescr)
            If lstatus Then lstatus = main.ComEPA.AddDataField(lcoZ)
            If lstatus Then lstatus = main.ComEPA.SendCommand()
            DelayMax()
            If FI_CHECK_RETORNO() = True Then 'si existe algun error
                EPA_MyEstadoFiscal()
                FI_CancelDoc(3)
                Return False
            End If
            ' Part 1 of detalles is not printed on this slip.
            Dim Arre() As String = Split(detalles, "|")
            ' If the heading fails, FI_ItemDNF has already cancelled the slip, so the method
            ' returns without sending the close.
            If lstatus = True Then lstatus = FI_ItemDNF(2, Left(":: DELIVERY - DESPACHO A DOMICILIO ::", isizes))
            If lstatus = False Then Return False
            If lstatus Then lstatus = FI_ItemDNF(0, StrDup(isizes, "-"))
            If lstatus Then lstatus = FI_ItemDNF(0, Left(" Fecha: " & fechaemite, isizes))
            If lstatus Then lstatus = FI_ItemDNF(0, Left("  Hora: " & Format(TimeOfDay, "hh:mm tt"), isizes))
            If lstatus Then lstatus = FI_ItemDNF(0, Left("Recibe: " & Arre(0), isizes))
            ' "Recibe: " takes 8 characters, so the first line holds isizes minus 8 of the name
            ' and the rest starts at position isizes minus 7. With isizes 40, a 45-character name
            ' prints characters 1 to 32, then 33 to 45.
            If Arre(0).Length > (isizes - 8) Then
                If lstatus Then lstatus = FI_ItemDNF(0, Mid(Arre(0), (isizes - 7), isizes))
            End If
            If lstatus Then lstatus = FI_ItemDNF(0, Left("Despachar en: " & Arre(2), isizes))
            ' "Despachar en: " takes 14 characters: with isizes 40, the address prints characters
            ' 1 to 26, then 27 to 66, then 67 to 106, and anything past that is dropped.
            If Arre(2).Length > ((isizes - 14)) Then
                If lstatus Then lstatus = FI_ItemDNF(0, Mid(Arre(2), (isizes - 13), isizes))
            End If
            If Arre(2).Length > ((isizes - 14) + isizes) Then
                If lstatus Then lstatus = FI_ItemDNF(0, Mid(Arre(2), (isizes - 13) + isizes, isizes))
            End If
            If lstatus Then lstatus = FI_ItemDNF(0, StrDup(isizes, "-"))
            If lstatus Then lstatus = FI_ItemDNF(0, Left("[- Productos Despachados en Pedido -]", isizes))
            If lstatus Then lstatus = FI_ItemDNF(0, StrDup(isizes, "-"))
            For s As Integer = 0 To dgv.Rows.Count - 1
                ' Each product prints as quantity, "-" and description, padded to isizes; isizes
                ' below 14 makes the Space count negative and ends the method through the
                ' exception handler.
                If lstatus Then lstatus = FI_ItemDNF(0, Left(dgv.Item(0, s).Value & "-" & dgv.Item(2, s).Value & Space(isizes - 14), isizes))
                ' Columns 12 to 14 hold optional "|"-separated notes, and the second part of each
                ' is printed after "*** ", cut to 40 characters; a non-empty note without a "|"
                ' makes Arre2(1) fail, and the method returns False.
                If dgv.Item(12, s).Value <> "" Then
                    Dim Arre2() As String = Split(dgv.Item(12, s).Value, "|")
                    If lstatus Then lstatus = FI_ItemDNF(0, "*** " & Left(Arre2(1), 40))
                End If
                If dgv.Item(13, s).Value <> "" Then
                    Dim Arre2() As String = Split(dgv.Item(13, s).Value, "|")
                    If lstatus Then lstatus = FI_ItemDNF(0, "*** " & Left(Arre2(1), 40))
                End If

                If dgv.Item(14, s).Value <> "" Then
                    Dim Arre2() As String = Split(dgv.Item(14, s).Value, "|")
                    If lstatus Then lstatus = FI_ItemDNF(0, "*** " & Left(Arre2(1), 40))
                End If
            Next

            If lstatus Then lstatus = FI_ItemDNF(0, StrDup(isizes, "-"))
            ' The total is appended with default number-to-text conversion, not a fixed format.
            If lstatus Then lstatus = FI_ItemDNF(0, Left("Total Pedido " & Mone.ToString & " " & Totalapagar, isizes))
            ' The underline count is isizes minus 24, so isizes must be at least 24 for this line.
            If lstatus Then lstatus = FI_ItemDNF(0, Left("Costo del Despacho " & Mone.ToString & (StrDup((isizes - 24), "_")), isizes))
            If lstatus Then lstatus = FI_ItemDNF(0, Left("Despachado por: " & Arre(3).ToUpper, isizes))
            If lstatus Then lstatus = FI_ItemDNF(0, "  ")
            If FI_ItemDNF(0, "  ") = False Then NItemD += 1
            ldescr = Chr(14) & Chr(6)
            lcoZ = Chr(0) & Chr(1)
            If lstatus Then lstatus = main.ComEPA.AddDataField(ldescr)
            If lstatus Then lstatus = main.ComEPA.AddDataField(lcoZ)
            If lstatus Then lstatus = main.ComEPA.AddDataField("")
            If lstatus Then lstatus = main.ComEPA.AddDataField("")
            If lstatus Then lstatus = main.ComEPA.AddDataField("")
            If lstatus Then lstatus = main.ComEPA.AddDataField("")
            If lstatus Then lstatus = main.ComEPA.AddDataField("")
            If lstatus Then lstatus = main.ComEPA.AddDataField("")
            If lstatus Then lstatus = main.ComEPA.SendCommand()
            DelayMax()
            If FI_CHECK_RETORNO() = True Then
                EPA_MyEstadoFiscal()
                FI_CancelDoc(3)
                Return False
            End If
            ' True means the close command returned no error code; lines that failed earlier have
            ' already been handled through FI_ItemDNF's cancel.
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Prints a tip receipt as a Chr(14) slip with fixed lines built from the waiter's name,
    ''' amount, date and document number. Each line is cut to isizes, and the lstatus chain skips
    ''' the rest after the first failed line.
    ''' </summary>
    Friend Function EPA_Propina(ByVal nmeson As String, ByVal Totalpropina As Double, ByVal fechaemite As String, ByVal ndoc As String, ByVal isizes As Integer) As Boolean
        If EPA_CheckPrinter() = False Then 'si existe algun error
            Return False
        End If
        Dim ldatestate As String = EPA_MyEstadoFiscal()
        If ldatestate = "-16255" Then
            FI_CancelDoc(3)
            Return False
        End If

        Try

            Dim lstatus As Boolean = True
            Dim ldescr As String = Chr(14) & Chr(1)
            Dim lcoZ As String = Chr(0) & Chr(0)
            If lstatus Then lstatus = main.ComEPA.AddDataField(ldescr)
            If lstatus Then lstatus = main.ComEPA.AddDataField(lcoZ)
            If lstatus Then lstatus = main.ComEPA.SendCommand()
            DelayMax()
            If FI_CHECK_RETORNO() = True Then ' si existe algun error
                EPA_MyEstadoFiscal()
                FI_CancelDoc(3)
                Return False
            End If
            If lstatus Then lstatus = FI_ItemDNF(2, Left(":: RECIBI PROPINA ::", isizes))
            If lstatus Then lstatus = FI_ItemDNF(0, StrDup(isizes, "-"))
            If lstatus Then lstatus = FI_ItemDNF(0, Left(" Fecha: " & fechaemite, isizes))
            If lstatus Then lstatus = FI_ItemDNF(0, Left("  Hora: " & Format(TimeOfDay, "hh:mm tt"), isizes))
            If lstatus Then lstatus = FI_ItemDNF(0, Left("Recibe: " & nmeson, isizes))
            If lstatus Then lstatus = FI_ItemDNF(0, StrDup(isizes, "-"))
            If lstatus Then lstatus = FI_ItemDNF(0, Left("Total Propina " & Mone.ToString & " " & Totalpropina, isizes))
            If lstatus Then lstatus = FI_ItemDNF(0, Left("Por documento # " & ndoc, isizes))

            If lstatus Then lstatus = FI_ItemDNF(0, "  ")
            ' A failed line means FI_ItemDNF already cancelled the slip, so the close is not sent.
            If lstatus = False Then Return False
            ldescr = Chr(14) & Chr(6)
            lcoZ = Chr(0) & Chr(1)
            If lstatus Then lstatus = main.ComEPA.AddDataField(ldescr)
            If lstatus Then lstatus = main.ComEPA.AddDataField(lcoZ)
            If lstatus Then lstatus = main.ComEPA.AddDataField("")
            If lstatus Then lstatus = main.ComEPA.AddDataField("")
            If lstatus Then lstatus = main.ComEPA.AddDataField("")
            If lstatus Then lstatus = main.ComEPA.AddDataField("")
            If lstatus Then lstatus = main.ComEPA.AddDataField("")
            If lstatus Then lstatus = main.ComEPA.AddDataField("")
            If lstatus Then lstatus = main.ComEPA.SendCommand()
            DelayMax()
            If FI_CHECK_RETORNO() = True Then
                EPA_MyEstadoFiscal()
                FI_CancelDoc(3)
                Return False
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Prints a debit note through the same Chr(10) command family, opening and cancel variant as
    ''' EPA_Legal_B, with the same discount, surcharge, payment, closing and number-check steps.
    ''' Items are sent with the untaxed column 3 price, and both price and quantity are formatted
    ''' with four decimals directly.
    ''' </summary>
    Friend Function EPA_LegNotaDebito(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, _
                  ByVal prdes As Double, ByVal Tot_Desc As Double, _
                  ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, _
                   ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, _
                   ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, _
                   ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, _
                  ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, _
                ByVal serialprt1 As String) As Boolean
        Dim dgl As DataGridView = Obji
        Dim lStatus As Boolean = True
        Dim lInvoiceNumber As Integer
        Dim lstart As Integer
        PFNerror = False

        If EPA_CheckPrinter() = False Then 'Si existe algun error
            Return False
        End If
        Dim ldatestate As String = EPA_MyEstadoFiscal()
        If ldatestate = "-16255" Then
            FI_CancelDoc(0)
            Return False
        End If
        ' The opening carries no customer fields, and the serialprt1 argument is not sent to the
        ' printer by this method.
        Dim ldescr As String = Chr(10) & Chr(1)
        Dim lcoZ As String = Chr(0) & Chr(0)
        If lStatus Then lStatus = main.ComEPA.AddDataField(ldescr)
        If lStatus Then lStatus = main.ComEPA.AddDataField(lcoZ)
        If lStatus Then lStatus = main.ComEPA.SendCommand()
        DelayMax()
        If FI_CHECK_RETORNO() = True Then
            EPA_MyEstadoFiscal()
            oN_eRROR()
            FI_CancelDoc(0) 'Error de Impresora Fiscal
            Return False
        End If
        Try
            Dim sIva As String
            Dim precioU As Double
            For x As Integer = 0 To dgl.Rows.Count - 1

                If dgl.Item(5, x).Value = "EXENTO" Then
                    sIva = "0000"
                ElseIf dgl.Item(5, x).Value = "IVA1" Then
                    sIva = Replace(Format(Iva1, "00.00"), ",", "")
                ElseIf dgl.Item(5, x).Value = "IVA2" Then
                    sIva = Replace(Format(Iva2, "00.00"), ",", "")
                ElseIf dgl.Item(5, x).Value = "IVA3" Then
                    sIva = Replace(Format(Iva3, "00.00"), ",", "")
                Else
                    sIva = "0000"
                End If
                precioU = CDbl(dgl.Item(3, x).Value)
                ' "0000000.0000" and "00000.0000" give the same digit counts as the "00" and "0"
                ' suffixes used by the invoices, for example 2 becomes "00002.0000".
                Dim lprice As String = Format(precioU, "0000000.0000")
                Dim lqty As String = Format(CDbl(dgl.Item(0, x).Value), "00000.0000")

                ldescr = Chr(10) & Chr(2)
                lcoZ = Chr(0) & Chr(0)
                If lStatus Then lStatus = main.ComEPA.AddDataField(ldescr)
                If lStatus Then lStatus = main.ComEPA.AddDataField(lcoZ)
                If lStatus Then lStatus = main.ComEPA.AddDataField("")
                If lStatus Then lStatus = main.ComEPA.AddDataField("")
                If lStatus Then lStatus = main.ComEPA.AddDataField("")
                If lStatus Then lStatus = main.ComEPA.AddDataField("")
                If lStatus Then lStatus = main.ComEPA.AddDataField(Left(Reemp(Reemp(dgl.Item(2, x).Value)), 56))
                If lStatus Then lStatus = main.ComEPA.AddDataField(Replace((lqty), ",", ""))
                If lStatus Then lStatus = main.ComEPA.AddDataField(Replace((lprice), ",", ""))
                If lStatus Then lStatus = main.ComEPA.AddDataField(sIva)
                If lStatus Then lStatus = main.ComEPA.AddDataField("")
                If lStatus Then lStatus = main.ComEPA.AddDataField("")
                If lStatus Then lStatus = main.ComEPA.SendCommand()



                DelayMax()
                If FI_CHECK_RETORNO() = True Then
                    FI_CancelDoc(0)
                    Return False
                End If
            Next

            'INICIO PARA DESCUENTOS
            ldescr = Chr(10) & Chr(3)
            lcoZ = Chr(0) & Chr(0)
            If lStatus Then lStatus = main.ComEPA.AddDataField(ldescr)
            If lStatus Then lStatus = main.ComEPA.AddDataField(lcoZ)
            If lStatus Then lStatus = main.ComEPA.SendCommand()
            DelayMax()
            If FI_CHECK_RETORNO() = True Then
                FI_CancelDoc(0)
                PFNerror = True
                Return False

            End If
            If Tot_Desc > 0 Then
                ldescr = Chr(10) & Chr(4)
                lcoZ = Chr(0) & Chr(0)
                If lStatus Then lStatus = main.ComEPA.AddDataField(ldescr)
                If lStatus Then lStatus = main.ComEPA.AddDataField(lcoZ)
                If lStatus Then lStatus = main.ComEPA.AddDataField("Descuento " & prdes & " % ")
                If lStatus Then lStatus = main.ComEPA.AddDataField(Replace(Tot_Desc, ",", ""))
                If lStatus Then lStatus = main.ComEPA.SendCommand()
                DelayMax()
                If FI_CHECK_RETORNO() = True Then
                    FI_CancelDoc(0)
                    PFNerror = True
                    Return False

                End If
            End If
            'FIN PARA DESCUENTOS

            'Inicio Recargos
            If Tot_Recargo > 0 Then
                ldescr = Chr(10) & Chr(4)
                lcoZ = Chr(0) & Chr(1)
                If lStatus Then lStatus = main.ComEPA.AddDataField(ldescr)
                If lStatus Then lStatus = main.ComEPA.AddDataField(lcoZ)
                If lStatus Then lStatus = main.ComEPA.AddDataField("SERVICIO (" & prRec & " % )")
                If lStatus Then lStatus = main.ComEPA.AddDataField(Replace(Tot_Recargo, ",", ""))
                If lStatus Then lStatus = main.ComEPA.SendCommand()
                DelayMax()
                If FI_CHECK_RETORNO() = True Then
                    FI_CancelDoc(0)
                    PFNerror = True
                    Return False

                End If
            End If
            'Fin Recargos
            Dim det_pago2 As String
            Dim Arre() As String

            If Cond_pago = True Then

                det_pago2 = FI_Pagos("CREDITO", Left("CREDITO, Vence: " & FechaVence, 38), Format(Mipago1, "0.00"))

            Else
                ' Payment goes through FI_Pagos exactly as in EPA_Legal_B, so non-credit sales
                ' need OtroLoco with at least 14 "|"-separated parts.
                det_pago2 = FI_Pagos(det_Pago, OtroLoco, Format(Mipago1, "0.00"))
            End If
            Arre = Split(det_pago2, "|")

            ldescr = Chr(10) & Chr(5)
            lcoZ = Chr(0) & Chr(0)
            If lStatus Then lStatus = main.ComEPA.AddDataField(ldescr)
            If lStatus Then lStatus = main.ComEPA.AddDataField(lcoZ)
            If lStatus Then lStatus = main.ComEPA.AddDataField(Arre(0))
            If lStatus Then lStatus = main.ComEPA.AddDataField(Arre(1))
            If lStatus Then lStatus = main.ComEPA.AddDataField(Arre(2))
            If lStatus Then lStatus = main.ComEPA.SendCommand()
            DelayMax()
            If FI_CHECK_RETORNO() = True Then
                FI_CancelDoc(0)
                PFNerror = True

                Return False
            End If
            'Mensaje pre
            ldescr = Chr(10) & Chr(10)
            If lStatus Then lStatus = main.ComEPA.AddDataField(ldescr)
            If lStatus Then lStatus = main.ComEPA.SendCommand()
            DelayMax()

            ' This is the number later compared with the reply to the Chr(10)&Chr(16) query.
            lInvoiceNumber = Val(main.ComEPA.GetExtraField(1))


            'Cierra el documento fiscal
            ldescr = Chr(10) & Chr(6)
            lcoZ = Chr(0) & Chr(1)
            If lStatus Then lStatus = main.ComEPA.AddDataField(ldescr)
            If lStatus Then lStatus = main.ComEPA.AddDataField(lcoZ)
            '(Efectuado a modo de la glosa para la mayoría de los gobiernos de 
            If lStatus Then lStatus = main.ComEPA.AddDataField("")
            '(America latina)
            If lStatus Then lStatus = main.ComEPA.AddDataField("")
            '(Contar la cantidad de líneas que pueden ser impresas usando este comando
            If lStatus Then lStatus = main.ComEPA.AddDataField("")
            '(Este número debe ser igual o mayor que el número de líneas que se pidió cortar y presentó el error)
            If lStatus Then lStatus = main.ComEPA.AddDataField("")
            '(Número firma 1)
            If lStatus Then lStatus = main.ComEPA.AddDataField("") '(Hash code)
            If lStatus Then lStatus = main.ComEPA.AddDataField("")
            If lStatus Then lStatus = main.ComEPA.SendCommand()
            DelayMax()
            If FI_CHECK_RETORNO() = True Then
                FI_CancelDoc(0)
                PFNerror = True
                Return False
            End If
            ldescr = Chr(10) & Chr(16)
            If lStatus Then lStatus = main.ComEPA.AddDataField(ldescr)
            If lStatus Then lStatus = main.ComEPA.SendCommand()
            lstart = Val(main.ComEPA.GetExtraField(1))
            DelayMax()

            ' The note counts as printed only when both number queries agree; otherwise it is
            ' cancelled with variant 0.
            If lstart = lInvoiceNumber Then
                PFNerror = False
            Else

                PFNerror = True
                FI_CancelDoc(0)
            End If

            If PFNerror = False Then
                EPA_GavetaRJ11()

                Return True

            End If
            Return False
        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            FI_CancelDoc(0)

            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints a payment receipt as a Chr(14) slip from one tab-separated record. Parts 0 to 9 are
    ''' used (concept, ID, name, document ID, document number, initial total, date, debt, amount
    ''' paid, payment form), so the record needs at least ten parts, or the exception handler
    ''' returns False.
    ''' </summary>
    Friend Function EPA_ReciboPago(ByVal detmon As String) As Boolean
        Dim Arre(12) As String
        ' In VB an empty string also equals Nothing, so both a missing and an empty detmon return
        ' Nothing, which the Boolean return turns into False, before anything is sent.
        If detmon = Nothing Then
            Return Nothing
        End If
        If EPA_CheckPrinter() = False Then 'si existe algun error
            Return False
        End If
        Dim ldatestate As String = EPA_MyEstadoFiscal()
        If ldatestate = "-16255" Then
            FI_CancelDoc(3)
            Return False
        End If

        Try

            Dim Lfield As Boolean = True
            Dim ldescr As String = Chr(14) & Chr(1)
            Dim lcoZ As String = Chr(0) & Chr(0)
            If Lfield Then Lfield = main.ComEPA.AddDataField(ldescr)
            If Lfield Then Lfield = main.ComEPA.AddDataField(lcoZ)
            If Lfield Then Lfield = main.ComEPA.SendCommand()
            DelayMax()
            If FI_CHECK_RETORNO() = True Then
                EPA_MyEstadoFiscal()
                FI_CancelDoc(3)
                Return False
            End If
            ' Split replaces the preallocated array entirely, so the element count comes only from
            ' the number of tabs in detmon.
            Arre = Split(detmon, vbTab)
            Dim NItemD As Integer = 0
            Dim deudaact As Double
            Dim pagpaga As Double
            ' Lines are printed one by one through FI_ItemDNF; NItemD counts failures but does not
            ' stop the slip from being closed.
            If FI_ItemDNF(3, "               RECIBO") = False Then NItemD += 1
            If FI_ItemDNF(0, "********************************************************") = False Then NItemD += 1
            If FI_ItemDNF(0, "   Hemos recibido de:  ") = False Then NItemD += 1
            If FI_ItemDNF(1, Left(Arre(2).ToUpper, 40)) = False Then NItemD += 1
            If FI_ItemDNF(0, Left(IDpais.ToString & ": " & Arre(3).ToUpper & "  ID " & Arre(1), 40)) = False Then NItemD += 1
            If FI_ItemDNF(0, "_                       ") Then NItemD += 1
            If FI_ItemDNF(0, Left("Por concepto de: " & Arre(0).ToUpper, 40)) = False Then NItemD += 1
            If FI_ItemDNF(0, Left("Documento #: " & Arre(4).ToUpper & " Por " & Mone.ToString & " " & Arre(8), 40)) = False Then NItemD += 1
            If FI_ItemDNF(0, Left("Total Inicial : " & Mone.ToString & Arre(5).ToUpper & ", De fecha: " & Arre(6), 40)) = False Then NItemD += 1
            ' A non-numeric debt or paid amount is treated as 0 instead of raising an exception.
            If IsNumeric(Arre(7)) = False Then deudaact = 0 Else deudaact = CDbl(Arre(7))
            If IsNumeric(Arre(8)) = False Then pagpaga = 0 Else pagpaga = CDbl(Arre(8))
            ' The remaining debt is debt minus amount paid, rounded to decTot decimals, for
            ' example 500 and 200 give 300.
            If FI_ItemDNF(1, Left("Deuda Actual " & Mone.ToString & " " & Math.Round(deudaact - pagpaga, decTot), 40)) = False Then NItemD += 1
            If FI_ItemDNF(0, "                       ") = False Then NItemD += 1
            If FI_ItemDNF(0, Left("Forma de Pago: " & Arre(9).ToUpper, 40)) = False Then NItemD += 1
            If FI_ItemDNF(0, "                       ") = False Then NItemD += 1

            If FI_ItemDNF(0, "Firma                 ") = False Then NItemD += 1
            If FI_ItemDNF(0, "Fecha           ") = False Then NItemD += 1
            If FI_ItemDNF(0, "                       ") = False Then NItemD += 1

            If FI_ItemDNF(0, "********************************************************") = False Then NItemD += 1
            ldescr = Chr(14) & Chr(6)
            lcoZ = Chr(0) & Chr(1)
            If Lfield Then Lfield = main.ComEPA.AddDataField(ldescr)
            If Lfield Then Lfield = main.ComEPA.AddDataField(lcoZ)
            If Lfield Then Lfield = main.ComEPA.AddDataField("")
            If Lfield Then Lfield = main.ComEPA.AddDataField("")
            If Lfield Then Lfield = main.ComEPA.AddDataField("")
            If Lfield Then Lfield = main.ComEPA.AddDataField("")
            If Lfield Then Lfield = main.ComEPA.AddDataField("")
            If Lfield Then Lfield = main.ComEPA.AddDataField("")
            If Lfield Then Lfield = main.ComEPA.SendCommand()
            DelayMax()
            If FI_CHECK_RETORNO() = True Then
                EPA_MyEstadoFiscal()
                FI_CancelDoc(3)
                Return False
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Prints an order header slip with the order number, the program date, customer lines n2 and
    ''' n3, the YoSoy station name and the total n1 right-aligned in 13 characters; n4 to n6 are not
    ''' printed.
    ''' </summary>
    Friend Function EPA_Pedidos(ByVal npedido As String, ByVal n1 As String, ByVal n2 As String, ByVal n3 As String, ByVal n4 As String, ByVal n5 As String, ByVal n6 As String) As Boolean
        If EPA_CheckPrinter() = False Then 'si existe algun error
            Return False
        End If
        Dim ldatestate As String = EPA_MyEstadoFiscal()
        If ldatestate = "-16255" Then
            FI_CancelDoc(3)
            Return False
        End If

        Try
            Dim Lfield As Boolean = True
            Dim ldescr As String = Chr(14) & Chr(1)
            Dim lcoZ As String = Chr(0) & Chr(0)
            If Lfield Then Lfield = main.ComEPA.AddDataField(ldescr)
            If Lfield Then Lfield = main.ComEPA.AddDataField(lcoZ)
            If Lfield Then Lfield = main.ComEPA.SendCommand()
            DelayMax()
            If FI_CHECK_RETORNO() = True Then 'si existe algun error
                EPA_MyEstadoFiscal()
                FI_CancelDoc(3)
                Return False
            End If
            Dim NItemD As Integer = 0
            ' Remark 3 is used for the title lines of the order, receipt and operator slips.
            If FI_ItemDNF(3, "            P E D I D O   #: " & npedido) = False Then NItemD += 1
            If FI_ItemDNF(0, " Fecha de Pedido: " & main.lblfecaja.Text) = False Then NItemD += 1
            If FI_ItemDNF(0, " Fecha de Pedido: " & main.lblfecaja.Text) = False Then NItemD += 1
            If FI_ItemDNF(0, "        Cliente: " & n2) = False Then NItemD += 1
            If FI_ItemDNF(0, "                 " & n3) = False Then NItemD += 1
            If FI_ItemDNF(0, "         Equipo: " & YoSoy) = False Then NItemD += 1
            If FI_ItemDNF(0, "********************************************************") = False Then NItemD += 1
            If FI_ItemDNF(4, "Descrip...                                 Precio " & Mone.ToString) = False Then NItemD += 1

            If FI_ItemDNF(0, "********************************************************") = False Then NItemD += 1
            ' Right(StrDup(13, " ") & n1, 13) right-aligns the total in 13 characters and keeps
            ' only its last 13 characters if it is longer.
            If FI_ItemDNF(2, "Tot            " & Right((StrDup(13, " ")) & n1, 13)) = False Then NItemD += 1
            ldescr = Chr(14) & Chr(6)
            lcoZ = Chr(0) & Chr(1)
            If Lfield Then Lfield = main.ComEPA.AddDataField(ldescr)
            If Lfield Then Lfield = main.ComEPA.AddDataField(lcoZ)
            If Lfield Then Lfield = main.ComEPA.AddDataField("")
            If Lfield Then Lfield = main.ComEPA.AddDataField("")
            If Lfield Then Lfield = main.ComEPA.AddDataField("")
            If Lfield Then Lfield = main.ComEPA.AddDataField("")
            If Lfield Then Lfield = main.ComEPA.AddDataField("")
            If Lfield Then Lfield = main.ComEPA.AddDataField("")
            If Lfield Then Lfield = main.ComEPA.SendCommand()
            DelayMax()

            If FI_CHECK_RETORNO() = True Then
                EPA_MyEstadoFiscal()
                FI_CancelDoc(3)
                Return False
            End If

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Prints the cash operator report as a Chr(14) slip, reading its values straight from controls
    ''' on the info and main forms: start and end times and dates, one line per row of info.db1, and
    ''' the totals from info.lbltotalventa and info.txtcaja.
    ''' </summary>
    Friend Function EPA_OPERADOR() As Boolean
        If EPA_CheckPrinter() = False Then 'si existe algun error
            Return False
        End If
        Dim ldatestate As String = EPA_MyEstadoFiscal()
        If ldatestate = "-16255" Then
            FI_CancelDoc(3)
            Return False
        End If


        Try

            Dim Lfield As Boolean = True
            Dim ldescr As String = Chr(14) & Chr(1)
            Dim lcoZ As String = Chr(0) & Chr(0)
            If Lfield Then Lfield = main.ComEPA.AddDataField(ldescr)
            If Lfield Then Lfield = main.ComEPA.AddDataField(lcoZ)
            If Lfield Then Lfield = main.ComEPA.SendCommand()
            DelayMax()
            If FI_CHECK_RETORNO() = True Then
                EPA_MyEstadoFiscal()
                FI_CancelDoc(3)
                Return False
            End If
            Dim NItemD As Integer = 0

            If FI_ItemDNF(3, "            INFORME DE OPERADOR DE CAJA") = False Then NItemD += 1
            ' These texts are printed as they appear on screen, so their format depends on how
            ' those forms fill them.
            If FI_ItemDNF(0, " Hora de Inicio: " & info.Label2.Text) = False Then NItemD += 1
            If FI_ItemDNF(0, " Hora de Cierre: " & main.lblhora.Text) = False Then NItemD += 1
            If FI_ItemDNF(0, "Fecha de Inicio: " & info.Label4.Text) = False Then NItemD += 1
            If FI_ItemDNF(0, "Fecha de cierre: " & main.lblfecaja.Text) = False Then NItemD += 1
            If FI_ItemDNF(0, "         Equipo: " & YoSoy) = False Then NItemD += 1
            If FI_ItemDNF(0, "********************************************************") = False Then NItemD += 1
            If FI_ItemDNF(4, "Descrip...                                 Precio " & Mone.ToString) = False Then NItemD += 1


            ' Each row prints column 0 padded or cut to 40, a space, and column 1 rounded to
            ' decTot and right-aligned in 13; a non-numeric column 1 makes CDbl fail, and the
            ' method returns False.
            For x As Integer = 0 To info.db1.RowCount - 1
                If FI_ItemDNF(0, Left(info.db1.Item(0, x).Value & StrDup(40, " "), 40) & " " & _
                                     Right(StrDup(13, " ") & Math.Round(CDbl(info.db1.Item(1, x).Value), decTot), 13)) = False Then NItemD += 1
            Next
            If FI_ItemDNF(0, "********************************************************") = False Then NItemD += 1


            ' Both totals are taken as text from the form and only right-aligned, not reformatted.
            If FI_ItemDNF(2, "Tot            " & Right(StrDup(13, " ") & info.lbltotalventa.Text, 13)) = False Then NItemD += 1
            If FI_ItemDNF(2, "Tot en Caja    " & Right(StrDup(13, " ") & info.txtcaja.Text, 13)) = False Then NItemD += 1

            ldescr = Chr(14) & Chr(6)
            lcoZ = Chr(0) & Chr(1)
            If Lfield Then Lfield = main.ComEPA.AddDataField(ldescr)
            If Lfield Then Lfield = main.ComEPA.AddDataField(lcoZ)
            If Lfield Then Lfield = main.ComEPA.AddDataField("")
            If Lfield Then Lfield = main.ComEPA.AddDataField("")
            If Lfield Then Lfield = main.ComEPA.AddDataField("")
            If Lfield Then Lfield = main.ComEPA.AddDataField("")
            If Lfield Then Lfield = main.ComEPA.AddDataField("")
            If Lfield Then Lfield = main.ComEPA.AddDataField("")
            If Lfield Then Lfield = main.ComEPA.SendCommand()
            DelayMax()
            If FI_CHECK_RETORNO() = True Then
                EPA_MyEstadoFiscal()
                FI_CancelDoc(3)
                Return False
            End If
            Return True
        Catch ex As Exception
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Prints a non-fiscal copy of an invoice (itipo 0), credit note (1) or other document (any
    ''' other value) as a Chr(14) slip, laid out to isizes characters per line. Header, item, total,
    ''' tax and payment lines are built here with fixed column widths. Only the "COPIA" heading's
    ''' result feeds lstatus; the other lines ignore FI_ItemDNF's result. Exceptions after opening
    ''' return False without a cancel.
    ''' </summary>
    Friend Function EPA_CopiaFull(ByVal nrft As Integer, ByVal det_Pago As String, ByVal Obji As Object, ByVal SubTotal As Double, _
                                         ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, _
                                         ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal TporOtrIva As Double, _
                                         ByVal Tot_imp4 As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, _
                                         ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, _
                                         ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, _
                                         ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago As Double, _
                                         ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal b1 As Double, _
                                         ByVal b2 As Double, ByVal b3 As Double, _
                                         ByVal be As Double, ByVal i1 As Double, ByVal i2 As Double, ByVal i3 As Double, _
                                         ByVal isizes As Short, ByVal itipo As Short, ByVal nota1 As String, ByVal nota2 As String, _
                                         ByVal serialprt1 As String) As Boolean

        Dim dgn As DataGridView = Obji
        If EPA_CheckPrinter() = False Then 'si existe algun error
            Return False
        End If
        Dim ldatestate As String = EPA_MyEstadoFiscal()
        If ldatestate = "-16255" Then
            FI_CancelDoc(3)
            Return False
        End If


        Dim precioU As Double
        Dim lstatus As Boolean = True
        Dim ldescr As String = Chr(14) & Chr(1)
        Dim lcoZ As String = Chr(0) & Chr(0)
        If lstatus Then lstatus = main.ComEPA.AddDataField(ldescr)
        If lstatus Then lstatus = main.ComEPA.AddDataField(lcoZ)
        If lstatus Then lstatus = main.ComEPA.SendCommand()
        DelayMax()
        If FI_CHECK_RETORNO() = True Then

            EPA_MyEstadoFiscal()
            FI_CancelDoc(3)
            Return False
        End If

        Try
            ' If this heading fails, lstatus turns False and the chained close fields below are
            ' skipped.
            If lstatus Then lstatus = FI_ItemDNF(3, "COPIA")
            ' "CLIENTE: " takes 9 characters, so the name fills isizes minus 9 on the first line
            ' and continues upper-cased from position isizes minus 8.
            If clinti <> Nothing Then FI_ItemDNF(0, "CLIENTE: " & Left(clinti, isizes - 9))
            If clinti <> Nothing AndAlso clinti.Length > isizes - 9 Then FI_ItemDNF(0, Mid(UCase(clinti), (isizes - 9) + 1, isizes))
            If cii <> Nothing Then FI_ItemDNF(0, Left(IDpais.ToString & ": " & cii, isizes))

            If diri <> Nothing Then FI_ItemDNF(0, Left((diri), isizes))
            If diri <> Nothing AndAlso diri.Length > isizes Then FI_ItemDNF(0, Mid(diri, isizes + 1, isizes))
            If tili <> Nothing Then FI_ItemDNF(0, Left("Tlf: " & tili, isizes))
            Dim lPedidon As String = ""
            ' The order text is cut to 19 characters plus two spaces (21 in total), leaving isizes
            ' minus 21 for the seller; vendedor must not be Nothing, or .Length throws and the
            ' method returns False.
            lPedidon = Left(mensajeNuevo & " " & PedNum, 19) & "  "
            If vendedor.Length > 2 Then lPedidon += Left("Vend: " & vendedor, isizes - 21)
            FI_ItemDNF(0, lPedidon)
            If Cond_pago = True Then
                FI_ItemDNF(0, Left("VENTA A CREDITO, Vence: " & FechaVence, isizes))
            Else
                FI_ItemDNF(0, "VENTA DE CONTADO")
            End If
            If itipo = 0 Then
                ' "FACTURA: " (9 characters) plus isizes minus 17 spaces plus 8 digits gives
                ' exactly isizes, with nrft zero-padded, for example 123 as "00000123".
                FI_ItemDNF(0, "FACTURA: " & Space(isizes - 17) & Format(nrft, "00000000"))
                FI_ItemDNF(0, "FECHA: " & FechaEmite)
            ElseIf itipo = 1 Then

                FI_ItemDNF(0, "NOTA DE CREDITO " & Space(isizes - 24) & Format(nrft, "00000000"))
                FI_ItemDNF(0, "FECHA: " & FechaEmite)


                ' Wide paper (isizes above 77) puts the affected invoice, its date and the printer
                ' serial on one line; narrower paper uses three lines.
                If isizes > 77 Then
                    FI_ItemDNF(0, Left("FACT. AFECT: " & nota1 & " DE FECHA: " & nota2 & " SERIAL IMPR: " & serialprt1, isizes))
                Else
                    FI_ItemDNF(0, Left("FACTURA AFECTADA: " & nota1, isizes))
                    FI_ItemDNF(0, Left("DE FECHA: " & nota2, isizes))
                    FI_ItemDNF(0, Left("SERIAL IMPRESORA: " & serialprt1, isizes))
                End If
            Else
                FI_ItemDNF(0, "NOTA DE DEBITO: " & Space(isizes - 24) & Format(nrft, "00000000"))
                FI_ItemDNF(0, "FECHA: " & FechaEmite)


                If isizes > 77 Then
                    FI_ItemDNF(0, Left("FACT. AFECT: " & nota1 & " DE FECHA: " & nota2 & " SERIAL IMPR: " & serialprt1, isizes))
                Else
                    FI_ItemDNF(0, Left("FACTURA AFECTADA: " & nota1, isizes))
                    FI_ItemDNF(0, Left("DE FECHA: " & nota2, isizes))
                    FI_ItemDNF(0, Left("SERIAL IMPRESORA: " & serialprt1, isizes))
                End If
            End If

            FI_ItemDNF(0, StrDup(isizes, "-"))
            Dim lDF As String

            ' The tax tag only picks the line marker: "(E)" for exempt or unknown tags and "(G)"
            ' for any taxed rate; lDF's percentage text is not printed.
            For x As Integer = 0 To dgn.Rows.Count - 1
                If dgn.Item(5, x).Value = "EXENTO" Then
                    lDF = "(E)"
                ElseIf dgn.Item(5, x).Value = "IVA1" Then
                    lDF = Iva1 & "%"
                ElseIf dgn.Item(5, x).Value = "IVA2" Then
                    lDF = Iva2 & "%"
                ElseIf dgn.Item(5, x).Value = "IVA3" Then
                    lDF = Iva3 & "%"
                Else
                    lDF = "(E)"
                End If
                precioU = CDbl(dgn.Item(3, x).Value)

                Dim SubT As Double = precioU * CDbl(dgn.Item(0, x).Value)
                Dim ldes As String = dgn.Item(2, x).Value
                ' When fis1 is True, the description is prefixed with column 1 and "-".
                If fis1 = True Then
                    ldes = (dgn.Item(1, x).Value.ToString & "-" & dgn.Item(2, x).Value)
                End If
                Dim LDGAL As String = "(G)"
                If lDF = "(E)" Then LDGAL = "(E)"
                ' Rows with zero or negative quantity print only their description, so they show
                ' no amounts.
                If CDbl(dgn.Item(0, x).Value) <= 0 Then
                    FI_ItemDNF(0, Left(ldes, isizes))
                ElseIf isizes > 77 Then
                    ' Wide layout: quantity right-aligned in 9, space, description in isizes minus
                    ' 44, space, 3-character marker, space, unit price in 14, space and subtotal
                    ' in 14, which adds up to exactly isizes characters.
                    FI_ItemDNF(0, Right(Space(9) & Math.Round(CDbl(dgn.Item(0, x).Value), 3), 9) & " " & Left(ldes.ToUpper & Space(isizes - 44), isizes - 44) & " " & LDGAL & " " & _
                                                    Right(Space(14) & Format(precioU, "#,##0.00"), 14) & _
                                                    " " & Right(Space(14) & Format(SubT, "#,##0.00"), 14))

                Else
                    ' Narrow layout: a quantity of exactly 1 prints one line with the unit price,
                    ' and other quantities print a "quantity x price" line followed by the
                    ' description with the row subtotal. Both lines use the description in isizes
                    ' minus 22, then the marker and a 17-character amount, isizes in total.
                    If CDbl(dgn.Item(0, x).Value) = 1 Then
                        FI_ItemDNF(0, Left((ldes) & Space(isizes), isizes - 22) & " " & LDGAL & " " & Right(Space(17) & Mone.ToString & Format(precioU, "#,##0.00"), 17))
                    Else

                        FI_ItemDNF(0, Math.Round(CDbl(dgn.Item(0, x).Value), 3) & " x " & Mone.ToString & Format(precioU, "#,##0.00"))
                        FI_ItemDNF(0, Left((ldes) & Space(isizes), isizes - 22) & " " & LDGAL & " " & Right(Space(17) & Mone.ToString & Format(SubT, "#,##0.00"), 17))

                    End If

                    ' Row notes in columns 12 to 14 are printed only in the narrow layout; each
                    ' needs a "|" so that part 1 exists.
                    If dgn.Item(12, x).Value <> "" Then
                        Dim Arre() As String = Split(dgn.Item(12, x).Value, "|")
                        FI_ItemDNF(0, "*** " & Left(Arre(1), isizes))
                    End If
                    If dgn.Item(13, x).Value <> "" Then
                        Dim Arre() As String = Split(dgn.Item(13, x).Value, "|")
                        FI_ItemDNF(0, "*** " & Left(Arre(1), isizes))
                    End If
                    If dgn.Item(14, x).Value <> "" Then
                        Dim Arre() As String = Split(dgn.Item(14, x).Value, "|")
                        FI_ItemDNF(0, "*** " & Left(Arre(1), isizes))
                    End If
                End If

            Next
            FI_ItemDNF(0, StrDup(isizes, "-"))
            ' Total lines use a label in isizes minus 18 characters, a space and the currency plus
            ' amount right-aligned in 17, which fills isizes.
            FI_ItemDNF(0, Left("SUBTTL " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(SubTotal, "#,##0.00"), 17))
            FI_ItemDNF(0, StrDup(isizes, "-"))
            ' The discount line appears only when the percentage prdes is positive, with the
            ' percentage shown as 00.00.
            If prdes > 0 Then

                Dim Lporc As String = Format(CDbl(prdes), "00.00")
                FI_ItemDNF(0, Left("DESCUENTO " & Lporc & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(Tot_Desc, "#,##0.00"), 17))

            End If
            If prRec > 0 Then
                Dim Lporc As String = Format(CDbl(prRec), "00.00")
                FI_ItemDNF(0, Left("SERVICIO " & Lporc & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(Tot_Recargo, "#,##0.00"), 17))
            End If
            ' Exempt base and each taxed base or tax pair are printed only when the base is
            ' positive; the tax amounts go through My_Formati instead of Format.
            If be > 0 Then
                FI_ItemDNF(0, Left("TOTAL EXENTO " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(be, "#,##0.00"), 17))
            End If
            If b1 > 0 Then

                FI_ItemDNF(0, Left("BI G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(b1, "#,##0.00"), 17))
                FI_ItemDNF(0, Left("IVA G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & My_Formati(i1, "#,##0.00", 0), 17))


            End If
            If b2 > 0 Then

                FI_ItemDNF(0, Left("BI G (" & Format(Iva2, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(b2, "#,##0.00"), 17))
                FI_ItemDNF(0, Left("IVA G (" & Format(Iva2, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & My_Formati(i2, "#,##0.00", 0), 17))

            End If
            If b3 > 0 Then

                FI_ItemDNF(0, Left("BI G (" & Format(Iva3, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(b3, "#,##0.00"), 17))
                FI_ItemDNF(0, Left("IVA G (" & Format(Iva3, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & My_Formati(i3, "#,##0.00", 0), 17))

            End If
            FI_ItemDNF(0, StrDup(isizes, "-"))
            ' The TOTAL label is cut to isizes minus 19, one character narrower than the other
            ' total lines, and is printed with remark 2.
            FI_ItemDNF(2, Left("TOTAL " & Space(isizes), isizes - 19) & " " & Right(Space(17) & Mone.ToString & Format(MontoApagar, "#,##0.00"), 17))
            FI_ItemDNF(0, StrDup(isizes, "-"))

            ' A credit sale prints a fixed text; otherwise det_Pago is printed as given, with no
            ' width cut.
            If Cond_pago = True Then
                FI_ItemDNF(0, "VENTA CREDITO")
            Else
                FI_ItemDNF(0, det_Pago)
            End If
            ' The closing fields here are the same as FI_CancelDoc(3)'s, and they are skipped
            ' entirely if the "COPIA" heading failed.
            ldescr = Chr(14) & Chr(6)
            lcoZ = Chr(0) & Chr(1)
            If lstatus Then lstatus = main.ComEPA.AddDataField(ldescr)
            If lstatus Then lstatus = main.ComEPA.AddDataField(lcoZ)
            If lstatus Then lstatus = main.ComEPA.AddDataField("")
            If lstatus Then lstatus = main.ComEPA.AddDataField("")
            If lstatus Then lstatus = main.ComEPA.AddDataField("")
            If lstatus Then lstatus = main.ComEPA.AddDataField("")
            If lstatus Then lstatus = main.ComEPA.AddDataField("")
            If lstatus Then lstatus = main.ComEPA.AddDataField("")
            If lstatus Then lstatus = main.ComEPA.SendCommand()
            DelayMax()
            If FI_CHECK_RETORNO() = True Then
                EPA_MyEstadoFiscal()
                FI_CancelDoc(3)
                Return False
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

End Class
