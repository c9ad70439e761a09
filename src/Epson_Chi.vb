' Drives an Epson fiscal printer through the EpsonFPHostControlX control held in main.ComEPA, for
' fiscal invoices, credit notes, daily and audit reports, and non-fiscal slips such as quotes,
' delivery notes, receipts and copies. Most operations follow one pattern: AddDataField calls
' build a command, SendCommand sends it, DelayMax waits until the control is no longer busy, and
' FI_CHECK_RETORNO reads ReturnCode and shows any error before GetExtraField reads the reply.
' Non-fiscal slips open a document, send each text line through FI_ItemDNF, then close it, while
' fiscal documents go through EPA_Legal or EPA_LegalNotaCr and are cancelled through FI_CancelDoc
' on failure. Results reach callers as Boolean values (Return Nothing gives False) and through
' shared values such as PFNerror, Pfdate, SerialMaquinaN and the next document numbers. EPA_Inicia
' opens the port, and EPA_funciones fills the date, serial and counters that EPA_FechaPrinter and
' the billing screens read afterwards.
Imports System.Threading
Imports EpsonFPHostControlX

Partial Public Class Epson_Chi
    ''' <summary>
    ''' Set to 0 at the start of every FI_Errores_retorno call, then to 1 for return code 0807 and
    ''' to 2 for 080A, so it describes only the most recent error decoding.
    ''' </summary>
    Dim errorRetorno As Integer

    ''' <summary>
    ''' Closing first lets this be called whether or not the port is already open; PFNerror
    ''' afterwards reflects only the result of the new OpenPort.
    ''' </summary>
    Sub EPA_Inicia()
        EPA_Closeport()
        EPA_OpenPort()
    End Sub
    Sub EPA_OpenPort()
        Dim lret As Boolean
        ' PFNerror is cleared first so an earlier failure does not stick; it is set again below
        ' only when OpenPort returns False.
        PFNerror = False
        ' PFpuerto text is matched against the exact strings "COM1" to "COM6"; any other value,
        ' for example "COM7", falls to the Case Else and selects COM1 rather than failing.
        Select Case PFpuerto.ToString
            Case "COM1"
                main.ComEPA.CommPort = TxCommPort.TxCOM1
            Case "COM2"
                main.ComEPA.CommPort = TxCommPort.TxCOM2
            Case "COM3"
                main.ComEPA.CommPort = TxCommPort.TxCOM3
            Case "COM4"
                main.ComEPA.CommPort = TxCommPort.TxCOM4
            Case "COM5"
                main.ComEPA.CommPort = TxCommPort.TxCOM5
            Case "COM6"
                main.ComEPA.CommPort = TxCommPort.TxCOM6
            Case Else
                main.ComEPA.CommPort = TxCommPort.TxCOM1
        End Select
        ' CommPort must be assigned before OpenPort, because OpenPort uses the port chosen by the
        ' Select above.
        lret = main.ComEPA.OpenPort
        If lret = False Then
            If lret = False Then PFNerror = True
        End If
    End Sub

    ''' <summary>
    ''' The Boolean from ClosePort is kept in pret but not looked at, so a failed close does not
    ''' stop EPA_Inicia from going on to OpenPort.
    ''' </summary>
    Sub EPA_Closeport()
        Dim pret As Boolean
        pret = main.ComEPA.ClosePort
    End Sub
    ''' <summary>
    ''' Abandons the current printer document; lcmd 3 sends the non-fiscal close sequence, 4 sends a
    ''' single command with first field Chr(8) &amp; Chr(34), and any other value (callers pass 0 or
    ''' 1) queries the printer and hands the reply to FI_AnularBoleta. Returns True only when the
    ''' final step succeeds.
    ''' </summary>
    Private Function FI_CancelDoc(ByVal lcmd As Integer) As Boolean
        Dim ldat1 As String
        Dim ldat2 As String
        Dim ldat3 As String
        Dim ldat4 As String
        Dim lret As Boolean = True
        If lcmd = 3 Then
            ' Chr(&H6S) is Chr(6), so these fields (Chr(0) & Chr(1) followed by six empty fields)
            ' are the same ones the non-fiscal slips send to close, as at the end of
            ' EPA_Preliminar.
            ldat1 = Chr(14) & Chr(&H6S)
            ' Each AddDataField runs only while lret is still True, so the first field the control
            ' refuses stops the rest of the command, including SendCommand.
            If lret = True Then lret = main.ComEPA.AddDataField(ldat1)
            ldat2 = Chr(0) & Chr(1)
            If lret = True Then lret = main.ComEPA.AddDataField(ldat2)
            If lret = True Then lret = main.ComEPA.AddDataField("")
            If lret = True Then lret = main.ComEPA.AddDataField("")
            If lret = True Then lret = main.ComEPA.AddDataField("")
            If lret = True Then lret = main.ComEPA.AddDataField("")
            If lret = True Then lret = main.ComEPA.AddDataField("")
            If lret = True Then lret = main.ComEPA.AddDataField("")
            If lret = True Then lret = main.ComEPA.SendCommand()
            ' DelayMax must come before FI_CHECK_RETORNO; ReturnCode is only read after the
            ' control has left its busy state.
            DelayMax()
            If FI_CHECK_RETORNO() = True Then
                Return True
            Else
                Return False
            End If
        ElseIf lcmd = 4 Then
            ' The first field is the one EPA_CANCELREPORTE_AUTO sends; here a Chr(0) & Chr(0)
            ' field follows it.
            ldat3 = Chr(8) & Chr(34)
            If lret = True Then lret = main.ComEPA.AddDataField(ldat3)
            ldat4 = Chr(0) & Chr(0)
            If lret = True Then lret = main.ComEPA.AddDataField(ldat4)
            If lret = True Then lret = main.ComEPA.SendCommand()
            DelayMax()
            If FI_CHECK_RETORNO() = True Then
                Return True
            Else
                Return False
            End If
        Else
            ' Any lcmd other than 3 or 4 takes this branch, so both EPA_Legal (0) and
            ' EPA_LegalNotaCr (1) end up here.
            Dim lcord As Integer
            Dim lf As String
            Dim lestatus As String
            ' The same query EPA_Legal sends just before closing; its reply supplies the fields
            ' read below.
            ldat1 = Chr(10) & Chr(10)
            If lret = True Then lret = main.ComEPA.AddDataField(ldat1)
            ldat2 = Chr(0) & Chr(0)
            If lret = True Then lret = main.ComEPA.AddDataField(ldat2)
            If lret = True Then lret = main.ComEPA.SendCommand()
            DelayMax()
            lcord = Val(main.ComEPA.GetExtraField(1))
            ' The Boolean from FI_CHECK_RETORNO is ignored here: an error only shows its message
            ' box, and the fields are still read and passed on.
            FI_CHECK_RETORNO()
            ' Field 13 of the reply becomes ifase and field 2 becomes ibruto in FI_AnularBoleta,
            ' which picks its sequence from ifase.
            lf = main.ComEPA.GetExtraField(13)
            lestatus = main.ComEPA.GetExtraField(2)
            If FI_AnularBoleta(lf, lestatus) = True Then
                Return True
            Else
                Return False
            End If
        End If

    End Function

    ''' <summary>
    ''' Builds the payment text EPA_Legal splits on "|": a payment code, a bar, then epagado with
    ''' commas removed. edescribe and emedios do not change the result.
    ''' </summary>
    Private Function FI_Pagos(ByVal edescribe As String, ByVal emedios As String, ByVal epagado As String) As String
        ' Five elements are allocated but only element 0 is filled and returned.
        Dim desribePago(4) As String
        ' Every path, including CREDITO and the unknown-description Case Else, sets the code to
        ' "01".
        Select Case edescribe
            Case "CREDITO"
                desribePago(0) = "01"
            Case Else
                Select Case edescribe
                    Case "Efetivo"
                        desribePago(0) = "01"
                    Case "Cheque"
                        desribePago(0) = "01"
                    Case "Otros Pagos"
                        desribePago(0) = "01"
                    Case Else
                        desribePago(0) = "01"
                End Select
        End Select
        ' CDbl raises an exception for text that is not a number, so epagado must be numeric even
        ' though only the Replace result below is returned.
        Dim PagoEfectivo As String = Format(CDbl(epagado), "0.00")
        ' Example: epagado "1234.50" returns "01|1234.50"; in a culture that writes "1234,50" the
        ' comma is removed, giving "01|123450".
        Return desribePago(0) & "|" & Replace(epagado, ",", "")
    End Function

    ''' <summary>
    ''' Return Nothing in a Boolean function yields False, so this always returns False.
    ''' </summary>
    Private Function Info_Boleta_Actual() As Boolean

        Return Nothing
    End Function

    ''' <summary>
    ''' Sends a cancellation sequence chosen by ifase (field 13 of the FI_CancelDoc query); ibruto
    ''' is field 2 of that reply. Returns True when field 1 of the last reply is non-empty, else
    ''' False.
    ''' </summary>
    Private Function FI_AnularBoleta(ByVal ifase As String, ByVal ibruto As String) As Boolean
        ' ifase is compared as text: "0" to "3" each send a sequence, while "4" and any unlisted
        ' value send nothing, leaving the result to depend on the query reply FI_CancelDoc already
        ' received.
        Select Case ifase
            Case "0" ''Si no se ha emitido ninguna boleta
                ' Case "0" sends four commands in order: an item line with fixed values, a Chr(10)
                ' & Chr(3) command, a payment with fields "1" and "1", and a closing command
                ' carrying the cancellation text.
                main.ComEPA.AddDataField(Chr(10) & Chr(2))
                main.ComEPA.AddDataField(Chr(0) & Chr(0))
                ''LETTER SHADOW Or DOUBLE STRIKE font
                main.ComEPA.AddDataField(Chr(27) & Chr(54) & "******** ANULACION *********")
                main.ComEPA.AddDataField("")
                main.ComEPA.AddDataField("")
                main.ComEPA.AddDataField("")
                main.ComEPA.AddDataField("")
                main.ComEPA.AddDataField("I T E M   D E   D E V O L U C I O N")
                main.ComEPA.AddDataField("10000")
                main.ComEPA.AddDataField("10000")
                main.ComEPA.AddDataField("1900")
                main.ComEPA.SendCommand()
                DelayMax()
                ' Each FI_CHECK_RETORNO result in this function is ignored, so the following
                ' commands are still sent after a rejected one; the only trace is the message box
                ' it shows.
                FI_CHECK_RETORNO()

                main.ComEPA.AddDataField(Chr(10) & Chr(3))
                main.ComEPA.AddDataField(Chr(0) & Chr(1))
                main.ComEPA.SendCommand()
                DelayMax()
                FI_CHECK_RETORNO()

                main.ComEPA.AddDataField(Chr(10) & Chr(5))
                main.ComEPA.AddDataField(Chr(0) & Chr(0))
                main.ComEPA.AddDataField("1")
                main.ComEPA.AddDataField("1")
                main.ComEPA.SendCommand()
                DelayMax()
                FI_CHECK_RETORNO()

                ' The closing command carries three numbered label fields "3", "4" and "5", each
                ' followed by its text; only "3" has text here.
                main.ComEPA.AddDataField(Chr(10) & Chr(&H6S))
                main.ComEPA.AddDataField(Chr(0) & Chr(1))
                main.ComEPA.AddDataField("3")
                main.ComEPA.AddDataField("*********[ BOLETA ANULADA GENERA NOTA CREDITO ]*********")
                main.ComEPA.AddDataField("4")
                main.ComEPA.AddDataField("")
                main.ComEPA.AddDataField("5")
                main.ComEPA.AddDataField("")
                main.ComEPA.SendCommand()
                DelayMax()
                FI_CHECK_RETORNO()

            Case "1" ''caja Sin Descuento ni recargo
                main.ComEPA.AddDataField(Chr(10) & Chr(2))
                ' Chr(&HCS) is Chr(12), so this second field differs from the Chr(0) & Chr(0) sent
                ' in case "0".
                main.ComEPA.AddDataField(Chr(0) & Chr(&HCS))
                ''LETTER SHADOW Or DOUBLE STRIKE font
                main.ComEPA.AddDataField(Chr(27) & Chr(54) & "******** ANULACION *********")
                main.ComEPA.AddDataField("")
                main.ComEPA.AddDataField("")
                main.ComEPA.AddDataField("")
                main.ComEPA.AddDataField("")
                main.ComEPA.AddDataField("I T E M   D E   D E V O L U C I O N")
                main.ComEPA.AddDataField("10000")
                ' Example: ibruto "250" gives Val 250, minus 1 is 249, Str gives " 249", Trim
                ' gives "249", and "0000" is appended, sending "2490000".
                main.ComEPA.AddDataField(Trim(Str(Val(ibruto) - 1)) & "0000") ''anulamos el ultimo centimo porque es decimo
                main.ComEPA.AddDataField("1900")
                main.ComEPA.SendCommand()
                DelayMax()
                FI_CHECK_RETORNO()

                main.ComEPA.AddDataField(Chr(10) & Chr(3))
                main.ComEPA.AddDataField(Chr(0) & Chr(1))
                main.ComEPA.SendCommand()
                DelayMax()
                FI_CHECK_RETORNO()

                main.ComEPA.AddDataField(Chr(10) & Chr(5))
                main.ComEPA.AddDataField(Chr(0) & Chr(0))
                main.ComEPA.AddDataField("1")
                main.ComEPA.AddDataField("1")
                main.ComEPA.SendCommand()
                DelayMax()
                FI_CHECK_RETORNO()

                main.ComEPA.AddDataField(Chr(10) & Chr(&H6S))
                main.ComEPA.AddDataField(Chr(0) & Chr(1))
                main.ComEPA.AddDataField("3")
                main.ComEPA.AddDataField("*********[ BOLETA ANULADA GENERA NOTA CREDITO ]*********")
                main.ComEPA.AddDataField("4")
                main.ComEPA.AddDataField("")
                main.ComEPA.AddDataField("5")
                main.ComEPA.AddDataField("")
                main.ComEPA.SendCommand()
                DelayMax()
                FI_CHECK_RETORNO()

            Case "2" ''con Descuento
                ' Case "2" sends one command (Chr(10) & Chr(12), Chr(0) & Chr(2)) whose reply
                ' field 1 is subtracted from ibruto below.
                main.ComEPA.AddDataField(Chr(10) & Chr(&HCS))
                main.ComEPA.AddDataField(Chr(0) & Chr(2))

                main.ComEPA.SendCommand()
                DelayMax()
                FI_CHECK_RETORNO()
                ' An empty or non-numeric field 1 of the reply counts as 0. Example: ibruto "500"
                ' and field 1 "120" give 380, which is sent as the
                ' payment amount.
                Dim subfld As String = main.ComEPA.GetExtraField(1)
                If Not IsNumeric(subfld) Then subfld = "0"
                Dim subtimp As Double = Val(ibruto) - CDbl(subfld)
                ' Only a positive difference sends the payment; zero or negative skips straight to
                ' the closing command.
                If subtimp > 0 Then ''exitoso
                    ' Recomputes the same difference as subtimp, kept as a string for the
                    ' Trim(Str(...)) conversion below.
                    Dim nusubt As String = CStr(Val(ibruto) - CDbl(subfld))
                    main.ComEPA.AddDataField(Chr(10) & Chr(5))
                    main.ComEPA.AddDataField(Chr(0) & Chr(0))
                    main.ComEPA.AddDataField("1")
                    ' Str puts a leading space before a positive number and Trim removes it: 75
                    ' gives " 75" and then "75".
                    main.ComEPA.AddDataField(Trim(Str(nusubt)))
                    main.ComEPA.SendCommand()
                    DelayMax()
                    FI_CHECK_RETORNO()
                End If

                ' The closing command is sent whether or not the payment above was sent.
                main.ComEPA.AddDataField(Chr(10) & Chr(&H6S))
                main.ComEPA.AddDataField(Chr(0) & Chr(1))
                main.ComEPA.AddDataField("3")
                main.ComEPA.AddDataField("*********[ BOLETA ANULADA GENERA NOTA CREDITO ]*********")
                main.ComEPA.AddDataField("4")
                main.ComEPA.AddDataField("")
                main.ComEPA.AddDataField("5")
                main.ComEPA.AddDataField("")
                main.ComEPA.SendCommand()
                DelayMax()
                FI_CHECK_RETORNO()
            ' Case "3" repeats case "2" with the same command fields.
            Case "3" ''con Recargos
                main.ComEPA.AddDataField(Chr(10) & Chr(&HCS))
                main.ComEPA.AddDataField(Chr(0) & Chr(2))

                main.ComEPA.SendCommand()
                DelayMax()
                FI_CHECK_RETORNO()
                ' Unlike case "2", field 1 is not checked with IsNumeric here, so CDbl raises an
                ' exception for an empty or non-numeric field; nothing in this function catches
                ' it.
                Dim subtimp As Double = Val(ibruto) - CDbl(main.ComEPA.GetExtraField(1))
                If subtimp > 0 Then ''exitoso
                    Dim nusubt As String = CStr(Val(ibruto) - CDbl(main.ComEPA.GetExtraField(1)))
                    main.ComEPA.AddDataField(Chr(10) & Chr(5))
                    main.ComEPA.AddDataField(Chr(0) & Chr(0))
                    main.ComEPA.AddDataField("1")
                    main.ComEPA.AddDataField(Trim(Str(nusubt)))
                    main.ComEPA.SendCommand()
                    DelayMax()
                    FI_CHECK_RETORNO()
                End If

                main.ComEPA.AddDataField(Chr(10) & Chr(&H6S))
                main.ComEPA.AddDataField(Chr(0) & Chr(1))
                main.ComEPA.AddDataField("3")
                main.ComEPA.AddDataField("*********[ BOLETA ANULADA GENERA NOTA CREDITO ]*********")
                main.ComEPA.AddDataField("4")
                main.ComEPA.AddDataField("")
                main.ComEPA.AddDataField("5")
                main.ComEPA.AddDataField("")
                main.ComEPA.SendCommand()
                DelayMax()
                FI_CHECK_RETORNO()
            ' Case "4" sends nothing.
            Case "4"

        End Select
        ' Reads field 1 of whichever reply came last; for ifase "4" or unlisted values that is
        ' still the FI_CancelDoc query reply.
        If Not main.ComEPA.GetExtraField(1) = "" Then
            Return True
        Else
            Return Nothing
        End If
    End Function


    ''' <summary>
    ''' Prints one text line inside an open non-fiscal document. Returns True when the printer
    ''' accepted it; on an error reply it cancels the document with FI_CancelDoc(3) and returns
    ''' False.
    ''' </summary>
    Private Function FI_ItemDNF(ByVal remark As Short, ByVal textt As String) As Boolean
        Dim espaci As String = ""
        Dim ldat1 As String
        Dim ldat2 As String
        Dim lret As Boolean = True
        ldat1 = Chr(14) & Chr(2)
        If lret = True Then lret = main.ComEPA.AddDataField(ldat1)
        ldat2 = Chr(0) & Chr(0)
        If lret = True Then lret = main.ComEPA.AddDataField(ldat2)
        ' espaci is always empty, so textt goes to the printer exactly as given.
        If lret = True Then lret = main.ComEPA.AddDataField(espaci & textt)
        If lret = True Then lret = main.ComEPA.SendCommand()
        DelayMax()
        ' The meaning is inverted: FI_CHECK_RETORNO True means an error was shown. The lret
        ' results of AddDataField and SendCommand do not affect what is returned; only this
        ' return-code check does.
        If FI_CHECK_RETORNO() = True Then
            ' Cancelling here closes the whole slip, so lines a caller sends after a rejected one
            ' reach a printer with that document already cancelled.
            Call FI_CancelDoc(3)
            Return Nothing
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Returns True when the printer status has no blocking error and the status command below gets
    ''' no error reply; callers run this before starting any document.
    ''' </summary>
    Friend Function EPA_CheckPrinter() As Boolean
        Dim eret As Boolean = False
        ' EPA_MyErrores shows a message for any non-zero status but returns True only for 0301 to
        ' 0304; lower-severity statuses such as little paper let the check continue.
        If EPA_MyErrores(main.ComEPA.PrinterStatus) = True Then
            Return Nothing
        Else
            main.ComEPA.AddDataField(Chr(0) & Chr(1))
            main.ComEPA.AddDataField(Chr(0) & Chr(0))
            ' eret is stored but not tested; the result comes from the return-code check alone.
            eret = main.ComEPA.SendCommand()
            DelayMax()
            If FI_CHECK_RETORNO() = True Then
                Return Nothing
            Else
                Return True
            End If
        End If


    End Function

    ''' <summary>
    ''' Returns True when ReturnCode is non-zero and FI_Errores_retorno classes it as an error,
    ''' after its message box is shown. ReturnCode 0, and the silent code 080A, return False, which
    ''' every caller treats as success.
    ''' </summary>
    Private Function FI_CHECK_RETORNO() As Boolean
        Dim eE As Short
        eE = main.ComEPA.ReturnCode
        If eE <> 0 Then
            If FI_Errores_retorno(eE) = True Then
                Return True
            Else
                Return Nothing
            End If
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Reads the printer's date and time into Pfdate and pftime. Returns False, without changing
    ''' them, on a failed send, an error reply or an exception.
    ''' </summary>
    Friend Function EPA_GET_FECHA() As Boolean
        Dim eret As Boolean
        Try
            main.ComEPA.AddDataField(Chr(5) & Chr(2))
            main.ComEPA.AddDataField(Chr(0) & Chr(0))
            eret = main.ComEPA.SendCommand()
            DelayMax()
            ' A False from SendCommand returns before ReturnCode is read, since no new reply
            ' exists to check.
            If eret = False Then Return Nothing
            If FI_CHECK_RETORNO() = True Then
                Return Nothing
            Else
                ' Clearing with Length = 0 before Append leaves each builder holding only this
                ' reply's field, not text from an earlier call.
                Pfdate.Length = 0
                Pfdate.Append(main.ComEPA.GetExtraField(1))
                pftime.Length = 0
                pftime.Append(main.ComEPA.GetExtraField(2))
                Return True
            End If
        Catch ex As Exception
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Compares Pfdate, as last filled by EPA_GET_FECHA, with the date shown in main.lblfecaja, and
    ''' shows a critical message and returns False when they differ. Also refreshes Hoyes and
    ''' AhoraEs.
    ''' </summary>
    Friend Function EPA_FechaPrinter() As Boolean
        Hoyes.Length = 0
        ' Hoyes is built as day, month and four-digit year with no separators, the same layout the
        ' comparison below expects from Pfdate.
        Hoyes.Append(Format(CDate(eformatTime(main.lblfecaja.Text)), "dd") & Format(CDate(eformatTime(main.lblfecaja.Text)), "MM") & Format(CDate(eformatTime(main.lblfecaja.Text)), "yyyy"))
        AhoraEs.Length = 0
        ' AhoraEs gets the current time of day as text; it plays no part in the comparison.
        AhoraEs.Append(CStr(TimeOfDay))

        ' Slices Pfdate as two, two and four characters: an eight-character value abcdefgh becomes
        ' ab/cd/efgh for the message text.
        Dim ldatef As String = Left(Pfdate.ToString, 2) & "/" & Mid(Pfdate.ToString, 3, 2) & "/" & Mid(Pfdate.ToString, 5, 4)
        ' When characters 5 to 8 of the trimmed Pfdate are fewer than four, the printer date is
        ' taken to have a two-digit year and Hoyes is rebuilt with "yy" so the comparison matches
        ' that shorter form.
        If Mid(Trim(Pfdate.ToString), 5, 4).Length < 4 Then
            Hoyes.Length = 0
            Hoyes.Append(Format(CDate(eformatTime(main.lblfecaja.Text)), "dd") & Format(CDate(eformatTime(main.lblfecaja.Text)), "MM") & Format(CDate(eformatTime(main.lblfecaja.Text)), "yy"))
        End If
        ' An exact string comparison: any difference in length or digits counts as a mismatch.
        If Pfdate.ToString <> Hoyes.ToString Then
            ' An empty Pfdate gives ldatef "//" (Left and Mid of empty text are empty), which is
            ' taken as no reply from the printer and gets the communication message rather than
            ' the date message.
            If Left(ldatef, 2) = "//" Then
                MsgBox("¡No Existe comunicación Activa con la Impresora Fiscal!" & vbCrLf & _
                        "¡Verifique que este encendida y correctamente conectada!", MsgBoxStyle.Critical, "Error de Comunicación")


            Else
                MsgBox("La Fecha de la Impresora fiscal no coincide con la fecha del programa" & vbCrLf & _
                       "Impresora fiscal: " & ldatef & vbCrLf & _
                       "Fecha de Programa: " & main.lblfecaja.Text & vbCrLf & _
                       "Deben coincidir las fechas para facturar", MsgBoxStyle.Critical, "Error de Fecha (Recibido de Impresora: " & Pfdate.ToString & ")")

            End If
            Return Nothing
        Else
            Return True
        End If

    End Function
    ''' <summary>
    ''' Reads the printer's serial number into SerialMaquinaN from field 1 of the reply; same
    ''' failure handling as EPA_GET_FECHA.
    ''' </summary>
    Private Function FI_SerialPrinter() As Boolean
        Dim eret As Boolean
        Try
            main.ComEPA.AddDataField(Chr(4) & Chr(2))
            main.ComEPA.AddDataField(Chr(0) & Chr(0))
            eret = main.ComEPA.SendCommand()
            DelayMax()
            If eret = False Then Return Nothing
            If FI_CHECK_RETORNO() = True Then
                Return Nothing
            Else
                SerialMaquinaN.Length = 0
                SerialMaquinaN.Append(main.ComEPA.GetExtraField(1))
                Return True
            End If
        Catch ex As Exception
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Prepares for a new document of kind hp22: checks the printer, refreshes date and serial,
    ''' then reads the counters and stores the next number. On a failed check it sets PFNerror and
    ''' changes no counter.
    ''' </summary>
    Friend Sub EPA_funciones(ByVal hp22 As Short)
        If EPA_CheckPrinter() = False Then
            MsgBox("Error con la impresora ", MsgBoxStyle.Critical, "Error de comunicación")
            PFNerror = True
        Else
            ' The results of EPA_GET_FECHA and FI_SerialPrinter are not checked; they only refresh
            ' Pfdate, pftime and SerialMaquinaN for later use.
            EPA_GET_FECHA()
            Dim creto As Boolean
            FI_SerialPrinter()
            ' The counter fields read below come from this command's reply, so those reads must
            ' stay after this SendCommand and DelayMax.
            main.ComEPA.AddDataField(Chr(8) & Chr(48))
            main.ComEPA.AddDataField(Chr(0) & Chr(0))
            creto = main.ComEPA.SendCommand()
            DelayMax()
            If FI_CHECK_RETORNO() = False Then
                If hp22 = 0 Then
                    ' hp22 0 takes field 2, 1 takes field 3, and any other value takes field 4.
                    ' Example: field 2 "00000123" gives Val 123 plus 1, stored as "124".
                    NFacturaGeneral = CStr(Val(main.ComEPA.GetExtraField(2)) + 1)   ''num de factura 2 y plus
                    NControlft = NFacturaGeneral
                ElseIf hp22 = 1 Then
                    NCreditoGeneral = CStr(Val(main.ComEPA.GetExtraField(3)) + 1)   ''num de nota de credito 3 y plus
                    NControlft = NCreditoGeneral
                Else
                    NDebitogeneral = CStr(Val(main.ComEPA.GetExtraField(4)) + 1)   ''num de nota de debito 4y plus
                    NControlft = NDebitogeneral
                End If

                ' Field 1 plus 1 is stored in lAZz for every hp22 value.
                lAZz = CStr(Val(main.ComEPA.GetExtraField(1)) + 1)   ''num de referencia

            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows a message for a non-zero printer status and returns True only for the codes that stop
    ''' work (0301 to 0304). 0000 and the other codes return False, the others after their message.
    ''' </summary>
    Friend Function EPA_MyErrores(ByRef eE As Short) As Boolean
        ' The status is turned into hexadecimal text so it can be matched against the four-digit
        ' codes in the cases below.
        Dim MiMesaj As String = Format(Hex(eE), "0000")
        Select Case MiMesaj
            Case "0000"
                Return Nothing
            ' Codes 0301 to 0304 return True, which makes EPA_CheckPrinter fail.
            Case "0301"
                MsgBox("Error de Hardware Regsitrado", MsgBoxStyle.Exclamation, "Error " & eE)
                Return True
            Case "0302"
                MsgBox("Impresora fuera de Linea", MsgBoxStyle.Exclamation, "Error " & eE)
                Return True
            Case "0303"
                MsgBox("Error de Impresión", MsgBoxStyle.Exclamation, "Error " & eE)
                Return True
            Case "0304"
                MsgBox("Problemas de papel, no se encuentra en condiciones para realizar la acción requerida", MsgBoxStyle.Exclamation, "Error " & eE)
                Return True
            ' Codes 0305 to 0307 show a message but return False, so printing continues.
            Case "0305"
                MsgBox("Poco papel Disponible", MsgBoxStyle.Exclamation, "Error " & eE)
                Return Nothing
            Case "0306"
                MsgBox("Error en carga o expulsión de papel", MsgBoxStyle.Exclamation, "Error " & eE)
                Return Nothing
            Case "0307"
                MsgBox("Característica de impresora no soportada", MsgBoxStyle.Exclamation, "Error " & eE)
                Return Nothing
            ' Unlisted codes also return False after showing their hex text.
            Case Else
                MsgBox("Error " & MiMesaj, MsgBoxStyle.Exclamation, "Error " & eE)
                Return Nothing
        End Select


    End Function

    ''' <summary>
    ''' Maps a non-zero ReturnCode to a message box and returns True for every code except 080A,
    ''' which returns False silently. FI_CHECK_RETORNO passes this result on unchanged.
    ''' </summary>
    Private Function FI_Errores_retorno(ByRef eE As Short) As Boolean
        errorRetorno = 0
        ' PadLeft makes the match independent of leading zeros: ReturnCode 257 gives Hex "101" and
        ' then "0101".
        Dim MiMesaj As String = Hex(eE).PadLeft(4, "0"c)
        Select Case MiMesaj
            Case "0001"
                MsgBox("Error Interno", MsgBoxStyle.Exclamation, "Error " & MiMesaj & " - " & eE)
                Return True
            Case "0002"
                MsgBox("Error de inicialización del equipo", MsgBoxStyle.Exclamation, "Error " & MiMesaj & " - " & eE)
                Return True
            Case "0003"
                MsgBox("Error de proceso interno", MsgBoxStyle.Exclamation, "Error " & MiMesaj & " - " & eE)
                Return True
            Case "0101"
                MsgBox("Comando inválido para el estado actual", MsgBoxStyle.Exclamation, "Error " & MiMesaj & " - " & eE)
                Return True
            Case "0102"
                MsgBox("Comando inválido para el documento actual", MsgBoxStyle.Exclamation, "Error " & MiMesaj & " - " & eE)
                Return True
            Case "0103"
                MsgBox("Comando sólo aceptado en modo técnico", MsgBoxStyle.Exclamation, "Error " & MiMesaj & " - " & eE)
                Return True
            Case "0104"
                MsgBox("Comando sólo aceptado sin Jumper de Servicio", MsgBoxStyle.Exclamation, "Error " & MiMesaj & " - " & eE)
                Return True
            Case "0202"
                MsgBox("Comando Inválido", MsgBoxStyle.Exclamation, "Error " & MiMesaj & " - " & eE)
                Return True
            Case "0207"
                MsgBox("Campo alfabético inválido", MsgBoxStyle.Exclamation, "Error " & MiMesaj & " - " & eE)
                Return True
            Case "0208"
                MsgBox("Campo alfabético inválido", MsgBoxStyle.Exclamation, "Error " & MiMesaj & " - " & eE)
                Return True
            Case "0801"
                MsgBox("Comando inválido fuera de la jornada fiscal", MsgBoxStyle.Exclamation, "Error " & eE)
                Return True
            Case "0802"
                MsgBox("Comando inválido dentro de la jornada fiscal", MsgBoxStyle.Exclamation, "Error " & eE)
                Return True
            Case "0803"
                MsgBox("Memoria fiscal llena o bloqueada", MsgBoxStyle.Exclamation, "Error " & eE)
                Return True
            Case "0804"
                MsgBox("Mas de 24 horas desde el Ultimo Reporte Z" & vbCrLf & _
                        "Debe Ejecutar un Cierre Z", MsgBoxStyle.Exclamation, "Error " & eE)
                Return True
            Case "0805"
                MsgBox("Pagos No definidos", MsgBoxStyle.Exclamation, "Error " & eE)
                Return True
            Case "0806"
                MsgBox("Demasiados pagos utilizados en la jornada fiscal", MsgBoxStyle.Exclamation, "Error " & eE)
                Return True
            Case "0807"
                MsgBox("Periodo auditado sin datos", MsgBoxStyle.Exclamation, "Error " & eE)
                ' Code 0807 is reported like the others but also leaves errorRetorno at 1 for
                ' callers that read it.
                errorRetorno = 1
                Return True
            Case "080A"
                ' Code 080A shows no message and returns False, so FI_CHECK_RETORNO treats it as
                ' success; only errorRetorno = 2 records it.
                errorRetorno = 2
                Return Nothing
            Case "080B"
                MsgBox("Desconocido", MsgBoxStyle.Exclamation, "Error " & eE)
                Return True
            Case "080C"
                MsgBox("No es posible abrir la jornada fiscal", MsgBoxStyle.Exclamation, "Error " & eE)
                Return True
            Case "080F"
                MsgBox("Se alcanzo el límite de jornadas fiscales", MsgBoxStyle.Exclamation, "Error " & eE)
                Return True
            Case Else
                ' Unlisted codes are still treated as errors, with the decimal and hex value in
                ' the message.
                MsgBox("ERROR DEL TIPO " & eE, MsgBoxStyle.Exclamation, "Error " & MiMesaj & " - " & eE)
                Return True
        End Select
    End Function

    ''' <summary>
    ''' Returns the control's FiscalStatus as decimal text; every case returns the same value, so
    ''' the Select never changes the result.
    ''' </summary>
    Friend Function EPA_MyEstadoFiscal() As String
        Dim MiEstadofiscal As Short = main.ComEPA.FiscalStatus
        Dim sfiscalx As String = Hex(MiEstadofiscal)
        ' FiscalStatus is a Short, so &HC081S is -16255 and converts to the text "-16255", the
        ' value callers compare against before starting a document.
        Select Case MiEstadofiscal
            Case &HC000S
                Return MiEstadofiscal
            Case &HC081S
                Return MiEstadofiscal
            Case &HC080S
                Return MiEstadofiscal
            Case &HC0D6S
                Return MiEstadofiscal

            Case Else
                Return MiEstadofiscal
        End Select
    End Function
    ''' <summary>
    ''' Waits until main.ComEPA.CtlState is no longer TxOPBusy; every command in this class calls it
    ''' after SendCommand and before reading ReturnCode or extra fields.
    ''' </summary>
    Private Sub DelayMax()
        ' There is no timeout: if CtlState stays TxOPBusy, this does not return. The inner loop
        ' yields with Thread.Sleep(0) and pumps window messages with Application.DoEvents, so form
        ' events can run before a command finishes.
        Do Until main.ComEPA.CtlState <> TxFiscalState.TxOPBusy
            Dim i As Integer
            Do While (i < 30)
                Thread.Sleep(0)
                i = (i + 1)
                Application.DoEvents()
                If (i > 30) Then Exit Do
            Loop
        Loop
    End Sub
    ''' <summary>
    ''' Sends a single command with fields Chr(8) &amp; Chr(5) and Chr(0) &amp; Chr(0); returns True
    ''' unless the printer answers with an error.
    ''' </summary>
    Friend Function EPA_CierreX() As Boolean
        Dim ldat1 As String
        Dim ldat2 As String
        Dim pret As Boolean = True
        ldat1 = Chr(8) & Chr(5)
        ' pret chains the calls so a refused field stops SendCommand, but FI_CHECK_RETORNO below
        ' still runs and reads the last ReturnCode.
        If pret = True Then pret = main.ComEPA.AddDataField(ldat1)
        ldat2 = Chr(0) & Chr(0)
        If pret = True Then pret = main.ComEPA.AddDataField(ldat2)
        If pret = True Then pret = main.ComEPA.SendCommand()
        DelayMax()
        If FI_CHECK_RETORNO() = True Then
            Return Nothing
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Same shape as EPA_CierreX with first field Chr(8) &amp; Chr(1).
    ''' </summary>
    Friend Function EPA_CierreZ() As Boolean
        Dim ldat1 As String
        Dim ldat2 As String
        Dim pret As Boolean = True
        ldat1 = Chr(8) & Chr(1)
        If pret = True Then pret = main.ComEPA.AddDataField(ldat1)
        ldat2 = Chr(0) & Chr(0)
        If pret = True Then pret = main.ComEPA.AddDataField(ldat2)
        If pret = True Then pret = main.ComEPA.SendCommand()
        DelayMax()
        If FI_CHECK_RETORNO() = True Then
            Return Nothing
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Checks the printer and cancels a document left open (status -16255) with FI_CancelDoc(4),
    ''' returning False. desde, hasta and tipo are not sent; when no document is open, reaching End
    ''' Function returns False.
    ''' </summary>
    Friend Function EPA_Auditoria(ByVal desde As String, ByVal hasta As String, ByVal tipo As Short) As Boolean
        Dim status1 As String
        If EPA_CheckPrinter() = False Then
            Return Nothing
        Else
            ''verifica que no esta ocurriendo documento abierto
            status1 = EPA_MyEstadoFiscal()
            ' The status text is compared as a string, so only the exact text "-16255" (&HC081S)
            ' matches.
            Select Case status1
                Case "-16255" ''descartar documento
                    FI_CancelDoc(4)
                    Return Nothing
            End Select

        End If
    End Function

    ''' <summary>
    ''' Prints a report over a date range: CmdOrden 0 and 1 send one command and return, while 2
    ''' also runs two further commands. A failed step cancels through EPA_CANCELREPORTE_AUTO and
    ''' returns False.
    ''' </summary>
    Function EPA_Report_Fechas(ByVal Lfecha1 As String, ByVal Lfecha2 As String, ByVal CmdOrden As String) As Boolean
        Dim MiEstadofiscal As String
        Dim ldat1, ldat2 As String
        Dim lcmd As Integer
        Dim pret As Boolean
        Dim pexito1 As Boolean
        ''************************reporte x,Z,Auditoria Completa 0 de punto 0 ladatos 1
        If EPA_CheckPrinter() = False Then
            Return Nothing
        Else
            ''verifica que no esta ocurriendo documento abierto
            MiEstadofiscal = EPA_MyEstadoFiscal()
            ' A document still open (status "-16255") is cancelled with FI_CancelDoc(4) and the
            ' report is not printed; the caller has to call again.
            Select Case MiEstadofiscal
                Case "-16255" ''descartar documento
                    FI_CancelDoc(4)
                    Return Nothing
            End Select
            pret = True
            lcmd = 0
            ' Slashes are removed, so text in the form dd/mm/yyyy is sent as eight digits.
            Lfecha1 = Trim(Replace(Lfecha1, "/", ""))
            Lfecha2 = Trim(Replace(Lfecha2, "/", ""))
            ' CmdOrden is a String compared with an Integer, so it is converted to a number; text
            ' that is not numeric raises an exception here.
            If CmdOrden = 0 Then ''cierre x
                ldat1 = Chr(8) & Chr(3)
                If pret = True Then pret = main.ComEPA.AddDataField(ldat1)
                ldat2 = Chr(1) & Chr(16)
                If pret = True Then pret = main.ComEPA.AddDataField(ldat2)
            ElseIf CmdOrden = 1 Then ''cierre z
                ldat1 = Chr(8) & Chr(3)
                If pret = True Then pret = main.ComEPA.AddDataField(ldat1)
                ldat2 = Chr(1) & Chr(1)
                If pret = True Then pret = main.ComEPA.AddDataField(ldat2)
            ElseIf CmdOrden = 2 Then ''auditoria completa
                ldat1 = Chr(8) & Chr(16)
                If pret = True Then pret = main.ComEPA.AddDataField(ldat1)
                ldat2 = Chr(1) & Chr(0)
                If pret = True Then pret = main.ComEPA.AddDataField(ldat2)
            End If
            ' The two dates are always added; for a CmdOrden outside 0 to 2 no header fields
            ' precede them.
            If pret = True Then pret = main.ComEPA.AddDataField(Lfecha1)
            If pret = True Then pret = main.ComEPA.AddDataField(Lfecha2)
            If pret = True Then pret = main.ComEPA.SendCommand()
            DelayMax()
            If FI_CHECK_RETORNO() = True Then
                ' lcmd stays 0, so the cancel always goes through EPA_CANCELREPORTE_AUTO("0").
                EPA_CANCELREPORTE_AUTO(CStr(lcmd))
                pexito1 = Nothing
            Else
                pexito1 = True
            End If
            If pexito1 = False Then
                Return Nothing
            End If
            ' Not applies to the whole comparison CmdOrden = 2, so this returns True for every
            ' CmdOrden except 2 once the first step succeeded.
            If Not CmdOrden = 2 And pexito1 = True Then Return True
            ' Only for CmdOrden 2: this command is sent once, unlike the repeating loop in
            ' EPA_Report_NuZeta.
            ldat1 = Chr(8) & Chr(32)
            If pret = True Then pret = main.ComEPA.AddDataField(ldat1)
            If pret = True Then pret = main.ComEPA.SendCommand()
            DelayMax()
            ' pexito1 from this step is overwritten by nothing that stops the flow; the closing
            ' command below is sent either way, and its check alone decides the result.
            If FI_CHECK_RETORNO() = True Then
                EPA_CANCELREPORTE_AUTO(CStr(lcmd))
                pexito1 = Nothing
            Else
                pexito1 = True
            End If
            ldat1 = Chr(8) & Chr(33)
            If pret = True Then pret = main.ComEPA.AddDataField(ldat1)
            If pret = True Then pret = main.ComEPA.SendCommand()
            DelayMax()
            If FI_CHECK_RETORNO() = True Then
                EPA_CANCELREPORTE_AUTO(CStr(lcmd))
                Return Nothing
            Else
                Return True
            End If

        End If

    End Function

    ''' <summary>
    ''' Prints a report over a range of report numbers: a start command, a repeating step until the
    ''' printer signals the end, then a closing command. Any failure cancels with
    ''' EPA_CANCELREPORTE_AUTO and returns False.
    ''' </summary>
    Function EPA_Report_NuZeta(ByVal zeta1 As String, ByVal zeta2 As String, ByVal cmdoRDEN As String) As Boolean
        Dim MiEstadofiscal As String
        Dim ldat1, ldat2 As String
        Dim pret As Boolean
        Dim lzeta As String
        Dim pexito1 As Boolean
        If EPA_CheckPrinter() = False Then
            Return Nothing
        Else
            ''verifica que no esta ocurriendo documento abierto
            MiEstadofiscal = EPA_MyEstadoFiscal()
            Select Case MiEstadofiscal
                Case "-16255" ''descartar documento
                    FI_CancelDoc(4)
                    Return Nothing
            End Select
            pret = True
            ' Val then Format pad each number to four digits: "7" becomes "0007", and empty or
            ' non-numeric text becomes "0000".
            zeta1 = Format(Val(zeta1), "0000")
            zeta2 = Format(Val(zeta2), "0000")
            ' cmdoRDEN 0 and 1 send identical fields; only 2 uses Chr(1) & Chr(1) as the second
            ' field. Like EPA_Report_Fechas, the String is compared numerically.
            If cmdoRDEN = 0 Then ''x
                ldat1 = Chr(8) & Chr(4)
                If pret = True Then pret = main.ComEPA.AddDataField(ldat1)
                ldat2 = Chr(0) & Chr(1)
                If pret = True Then pret = main.ComEPA.AddDataField(ldat2)
            ElseIf cmdoRDEN = 1 Then ''xz
                ldat1 = Chr(8) & Chr(4)
                If pret = True Then pret = main.ComEPA.AddDataField(ldat1)
                ldat2 = Chr(0) & Chr(1)
                If pret = True Then pret = main.ComEPA.AddDataField(ldat2)
            ElseIf cmdoRDEN = 2 Then
                ldat1 = Chr(8) & Chr(4)
                If pret = True Then pret = main.ComEPA.AddDataField(ldat1)
                ldat2 = Chr(1) & Chr(1)
                If pret = True Then pret = main.ComEPA.AddDataField(ldat2)
            End If
            If pret = True Then pret = main.ComEPA.AddDataField(zeta1)
            If pret = True Then pret = main.ComEPA.AddDataField(zeta2)
            If pret = True Then pret = main.ComEPA.SendCommand()
            DelayMax()
            If FI_CHECK_RETORNO() = True Then
                pexito1 = Nothing
            Else
                pexito1 = True
            End If
            If pexito1 = False Then
                ' A rejected start cancels with EPA_CANCELREPORTE_AUTO("0") before returning
                ' False.
                EPA_CANCELREPORTE_AUTO(CStr(0))
                Return Nothing
            End If
repline:

            ' Each pass through repline builds and sends a fresh command, then reads field 2 of
            ' its reply into lzeta for the loop test below.
            ldat1 = Chr(8) & Chr(32)
            If pret = True Then pret = main.ComEPA.AddDataField(ldat1)
            ldat2 = Chr(0) & Chr(0)
            If pret = True Then pret = main.ComEPA.AddDataField(ldat2)
            If pret = True Then pret = main.ComEPA.SendCommand()
            DelayMax()
            lzeta = main.ComEPA.GetExtraField(2)
            ' The command is resent while it is sent and accepted and field 2 is not "N". An
            ' error reply or a failed send ends the loop; DelayMax
            ' runs between tries.
            If pret = True And main.ComEPA.ReturnCode = 0 And Not lzeta = "N" Then GoTo repline
            ' This second DelayMax runs once the loop has ended, before the final ReturnCode is
            ' read.
            DelayMax()
            ' When the loop ended because ReturnCode became non-zero, this check shows the error
            ' and cancels with EPA_CANCELREPORTE_AUTO("1"); the closing command below is still
            ' sent.
            If FI_CHECK_RETORNO() = True Then
                EPA_CANCELREPORTE_AUTO(CStr(1))
                pexito1 = Nothing
            Else
                pexito1 = True
            End If
            ' The closing command; its return code alone decides what the function returns.
            ldat1 = Chr(8) & Chr(33)
            If pret = True Then pret = main.ComEPA.AddDataField(ldat1)
            If pret = True Then pret = main.ComEPA.SendCommand()
            DelayMax()
            If FI_CHECK_RETORNO() = True Then
                EPA_CANCELREPORTE_AUTO(CStr(1))
                Return Nothing
            Else
                Return True
            End If

        End If

    End Function

    ''' <summary>
    ''' Cancels a report in progress. Returns True unless the printer answers the cancel with an
    ''' error.
    ''' </summary>
    Private Function EPA_CANCELREPORTE_AUTO(ByVal enumer As String) As Boolean
        Dim pret As Boolean
        ' enumer is compared numerically: "0" and "1" both add the same Chr(8) & Chr(34) field,
        ' while any other number sends the command with no fields added.
        If enumer = 0 Then
            main.ComEPA.AddDataField(Chr(8) & Chr(34))
        ElseIf enumer = 1 Then
            main.ComEPA.AddDataField(Chr(8) & Chr(34))
        End If
        pret = main.ComEPA.SendCommand()
        DelayMax()
        If FI_CHECK_RETORNO() = True Then
            Return Nothing
        Else
            Return True
        End If


    End Function
    ''' <summary>
    ''' Sends a single command with fields Chr(7) &amp; Chr(7) and Chr(0) &amp; Chr(0); EPA_Legal
    ''' and EPA_LegalNotaCr call it only after a document finished without error, and ignore its
    ''' result.
    ''' </summary>
    Friend Function EPA_GavetaRJ11() As Boolean
        main.ComEPA.AddDataField(Chr(7) & Chr(7))
        main.ComEPA.AddDataField(Chr(0) & Chr(0))
        Dim mprint As Boolean = main.ComEPA.SendCommand()
        DelayMax()
        ' A failed send returns False without reading ReturnCode.
        If mprint = False Then
            Return Nothing
        Else
            If FI_CHECK_RETORNO() = True Then
                Return Nothing
            Else
                Return True
            End If
        End If



    End Function

    ''' <summary>
    ''' Prints one fiscal document from the grid in Obji: open, one item per row, a Chr(10) &amp;
    ''' Chr(3) command, optional discount and surcharge, payment, then close. Any error cancels with
    ''' FI_CancelDoc(0), sets PFNerror where shown, and returns False; success opens the drawer and
    ''' returns True.
    ''' </summary>
    Friend Function EPA_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, _
                              ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, _
                              ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, _
                              ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, _
                              ByVal OtroLoco As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As String, _
                              ByVal nota1 As String, ByVal nota2 As String) As Boolean

        ' Obji must hold a DataGridView; Option Strict off lets the Object be assigned directly,
        ' and any other type raises an exception here, before the Try.
        Dim dgv As DataGridView = Obji
        Dim sprecio As Double
        Dim elmisgt As Boolean = True
        PFNerror = False
        Dim ldat1 As String
        Dim ldat2 As String
        Dim pierats As String
        Dim dois As Integer
        Dim dois4 As Integer
        Dim MyPagos() As String
        Dim mystafis As String
        If EPA_CheckPrinter() = False Then
            Return Nothing
        Else
            mystafis = EPA_MyEstadoFiscal()
            Select Case mystafis
                ' A document already open is cancelled rather than continued, and this call
                ' returns False without printing; the caller has to start again.
                Case "-16255" ''descartar documento
                    FI_CancelDoc(0)
                    Return Nothing
            End Select
            ' Opens the fiscal document with two empty fields after the header; nothing else may
            ' be sent until this has succeeded.
            ldat1 = Chr(10) & Chr(1)
            If elmisgt = True Then elmisgt = main.ComEPA.AddDataField(ldat1)
            ldat2 = Chr(0) & Chr(0)
            If elmisgt = True Then elmisgt = main.ComEPA.AddDataField(ldat2)
            If elmisgt = True Then elmisgt = main.ComEPA.AddDataField("")
            If elmisgt = True Then elmisgt = main.ComEPA.AddDataField("")
            If elmisgt = True Then elmisgt = main.ComEPA.SendCommand()
            DelayMax()
            If FI_CHECK_RETORNO() = True Then
                ' On a failed open it calls oN_eRROR, re-reads the fiscal status and cancels
                ' before returning False.
                oN_eRROR()
                mystafis = EPA_MyEstadoFiscal()
                FI_CancelDoc(0)
                Return Nothing
            End If
            Try
                For I As Integer = 0 To dgv.Rows.Count - 1
                    Dim desimp As String
                    ' Column 5 selects the tax field: "EXENTO" and any unknown text send "0000",
                    ' and IVA1 to IVA3 send the matching rate formatted with two decimals.
                    If dgv(5, I).Value = "EXENTO" Then
                        desimp = "0000"
                    ElseIf dgv(5, I).Value = "IVA1" Then
                        ' Replace removes only a comma: a rate of 12 in a culture that writes
                        ' "12,00" becomes "1200", while in a culture using a dot it stays "12.00".
                        desimp = Replace(Format(Iva1, "00.00"), ",", "")
                    ElseIf dgv(5, I).Value = "IVA2" Then
                        desimp = Replace(Format(Iva2, "00.00"), ",", "")
                    ElseIf dgv(5, I).Value = "IVA3" Then
                        desimp = Replace(Format(Iva3, "00.00"), ",", "")
                    Else
                        desimp = "0000"
                    End If

                    Dim preclis As String
                    Dim descrip As String
                    ' Column 3 is assigned to a Double; non-numeric cell text raises an exception
                    ' that the Catch below turns into a cancel.
                    sprecio = dgv(3, I).Value
                    preclis = Format((sprecio), "0.0000")
                    ' Column 0 and the column 3 price are both sent with four decimals and commas
                    ' removed, so 2 becomes "2.0000" (or "20000" where the decimal separator is a
                    ' comma).
                    descrip = Format(CDbl(dgv(0, I).Value), "0.0000")

                    ldat1 = Chr(10) & Chr(2)
                    If elmisgt = True Then elmisgt = main.ComEPA.AddDataField(ldat1)
                    ldat2 = Chr(0) & Chr(0)
                    If elmisgt = True Then elmisgt = main.ComEPA.AddDataField(ldat2)
                    ' The column 2 text, after two passes through Reemp, is split into
                    ' 40-character pieces: characters 41 to 80 and 81 to 120 go in these first two
                    ' text fields and characters 1 to 40 go in the later one. Mid returns "" past
                    ' the end, so a 30-character text leaves these two empty.
                    If elmisgt = True Then elmisgt = main.ComEPA.AddDataField(Mid(Reemp(Reemp(dgv(2, I).Value)), 41, 40))
                    If elmisgt = True Then elmisgt = main.ComEPA.AddDataField(Mid(Reemp(Reemp(dgv(2, I).Value)), 81, 40))
                    If elmisgt = True Then elmisgt = main.ComEPA.AddDataField("")
                    If elmisgt = True Then elmisgt = main.ComEPA.AddDataField("")
                    If elmisgt = True Then elmisgt = main.ComEPA.AddDataField("")
                    'tercera fila
                    If elmisgt = True Then elmisgt = main.ComEPA.AddDataField(Left(Reemp(Reemp(dgv(2, I).Value)), 40))
                    ' The quantity and price follow the first 40 description characters, then the
                    ' tax field, in that fixed order.
                    If elmisgt = True Then elmisgt = main.ComEPA.AddDataField(Replace((descrip), ",", ""))
                    If elmisgt = True Then elmisgt = main.ComEPA.AddDataField(Replace((preclis), ",", ""))
                    If elmisgt = True Then elmisgt = main.ComEPA.AddDataField(desimp)
                    If elmisgt = True Then elmisgt = main.ComEPA.SendCommand()
                    DelayMax()
                    ' A rejected item cancels the whole document and stops the loop; the remaining
                    ' rows are not sent.
                    If FI_CHECK_RETORNO() = True Then
                        FI_CancelDoc(0)
                        Return Nothing
                    End If
                Next
                ' Sent once after all items; a failure here also sets PFNerror, as every later
                ' failure does.
                ldat1 = Chr(10) & Chr(3)
                If elmisgt = True Then elmisgt = main.ComEPA.AddDataField(ldat1)
                ldat2 = Chr(0) & Chr(0)
                If elmisgt = True Then elmisgt = main.ComEPA.AddDataField(ldat2)
                If elmisgt = True Then elmisgt = main.ComEPA.SendCommand()
                DelayMax()
                If FI_CHECK_RETORNO() = True Then
                    FI_CancelDoc(0)
                    PFNerror = True
                    Return Nothing
                End If

                ' The discount command is sent only for a positive Tot_Desc. The amount is
                ' formatted with two decimals and its commas removed.
                If Tot_Desc > 0 Then
                    ldat1 = Chr(10) & Chr(4)
                    If elmisgt = True Then elmisgt = main.ComEPA.AddDataField(ldat1)
                    ldat2 = Chr(0) & Chr(0)
                    If elmisgt = True Then elmisgt = main.ComEPA.AddDataField(ldat2)
                    If elmisgt = True Then elmisgt = main.ComEPA.AddDataField("Descuento " & prdes & " % ")
                    If elmisgt = True Then elmisgt = main.ComEPA.AddDataField(Replace(Format(Tot_Desc, "0.00"), ",", ""))
                    If elmisgt = True Then elmisgt = main.ComEPA.SendCommand()
                    DelayMax()
                    If FI_CHECK_RETORNO() = True Then
                        FI_CancelDoc(0)
                        PFNerror = True
                        Return Nothing
                    End If
                End If
                ' Sent only for a positive Tot_Recargo, with Chr(0) & Chr(1) as the second field
                ' where the discount uses Chr(0) & Chr(0), and the label built from prRec.
                If Tot_Recargo > 0 Then
                    ldat1 = Chr(10) & Chr(4)
                    If elmisgt = True Then elmisgt = main.ComEPA.AddDataField(ldat1)
                    ldat2 = Chr(0) & Chr(1)
                    If elmisgt = True Then elmisgt = main.ComEPA.AddDataField(ldat2)
                    If elmisgt = True Then elmisgt = main.ComEPA.AddDataField("SERVICIO (" & prRec & " % )")
                    If elmisgt = True Then elmisgt = main.ComEPA.AddDataField(Replace(Format(Tot_Recargo, "0.00"), ",", ""))
                    If elmisgt = True Then elmisgt = main.ComEPA.SendCommand()
                    DelayMax()
                    If FI_CHECK_RETORNO() = True Then
                        FI_CancelDoc(0)
                        PFNerror = True
                        Return Nothing
                    End If
                End If
                'pago
                If Cond_pago = True Then
                    ' For credit sales the description is always "CREDITO"; the due-date text is
                    ' passed as emedios, which FI_Pagos leaves out of its result.
                    Dim deta As String = "CREDITO"
                    pierats = FI_Pagos(deta, Left(("CREDITO, Vence: " & FechaVence), 38), Format(Mipago1, "0.00"))
                Else
                    pierats = FI_Pagos(det_Pago, OtroLoco, Format(Mipago1, "0.00"))
                End If

                ' Splitting FI_Pagos's result on "|" gives the code in MyPagos(0) and the amount
                ' in MyPagos(1): "01|1234.50" gives "01" and "1234.50".
                MyPagos = Split(pierats, "|")
                ldat1 = Chr(10) & Chr(5)
                If elmisgt = True Then elmisgt = main.ComEPA.AddDataField(ldat1)
                ldat2 = Chr(0) & Chr(0)
                If elmisgt = True Then elmisgt = main.ComEPA.AddDataField(ldat2)
                If elmisgt = True Then elmisgt = main.ComEPA.AddDataField(MyPagos(0))
                If elmisgt = True Then elmisgt = main.ComEPA.AddDataField(MyPagos(1))
                If elmisgt = True Then elmisgt = main.ComEPA.SendCommand()
                DelayMax()
                If FI_CHECK_RETORNO() = True Then
                    FI_CancelDoc(0)
                    PFNerror = True
                    Return Nothing
                End If
                ' Queries the printer before closing; field 1 of this reply is saved in dois4 for
                ' the check after the close. The return code of this query is not checked.
                ldat1 = Chr(10) & Chr(10)
                If elmisgt = True Then elmisgt = main.ComEPA.AddDataField(ldat1)
                ldat2 = Chr(0) & Chr(0)
                If elmisgt = True Then elmisgt = main.ComEPA.AddDataField(ldat2)
                If elmisgt = True Then elmisgt = main.ComEPA.SendCommand()
                DelayMax()
                dois4 = Val(main.ComEPA.GetExtraField(1))
                ' The closing command; Chr(0) & Chr(1) and six empty fields, the same shape as the
                ' non-fiscal close.
                ldat1 = Chr(10) & Chr(6)
                If elmisgt = True Then elmisgt = main.ComEPA.AddDataField(ldat1)
                ldat2 = Chr(0) & Chr(1)
                If elmisgt = True Then elmisgt = main.ComEPA.AddDataField(ldat2)
                If elmisgt = True Then elmisgt = main.ComEPA.AddDataField("")
                If elmisgt = True Then elmisgt = main.ComEPA.AddDataField("")
                If elmisgt = True Then elmisgt = main.ComEPA.AddDataField("")
                If elmisgt = True Then elmisgt = main.ComEPA.AddDataField("")
                If elmisgt = True Then elmisgt = main.ComEPA.AddDataField("")
                If elmisgt = True Then elmisgt = main.ComEPA.AddDataField("")
                If elmisgt = True Then elmisgt = main.ComEPA.SendCommand()
                DelayMax()
                ' Field 1 of the close reply is compared with the value saved before closing.
                dois = Val(main.ComEPA.GetExtraField(1))
                If FI_CHECK_RETORNO() = True Then
                    FI_CancelDoc(0)
                    PFNerror = True
                    Return Nothing
                Else
                    ' Equal values (for example both 57) count as success; any difference sets
                    ' PFNerror and cancels, even with a zero return code.
                    If dois = dois4 Then
                        PFNerror = False
                    Else
                        PFNerror = True
                        FI_CancelDoc(0)
                    End If
                End If
                If PFNerror = False Then
                    ' The drawer command runs only after a successful close; its result does not
                    ' change the True returned.
                    EPA_GavetaRJ11()
                    Return True
                Else
                    Return Nothing
                End If

            Catch ex As Exception
                ' Any exception inside the Try, such as a bad cell value or a non-numeric payment
                ' in FI_Pagos, shows this message and cancels the document.
                MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
                FI_CancelDoc(0)
                Return Nothing
            End Try
        End If

    End Function

    ''' <summary>
    ''' Prints a fiscal credit note for the amount MontoApagar: open with the amount, add the
    ''' reference text for the affected document, then close. The grid and most parameters are not
    ''' used; failures cancel with FI_CancelDoc(1).
    ''' </summary>
    Friend Function EPA_LegalNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, _
                              ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, _
                              ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, _
                              ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, _
                              ByVal OtroLoco As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As String, _
                              ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean

        Dim dgv As DataGridView = Obji
        Dim elmisgt As Boolean = True
        PFNerror = False
        Dim ldat1 As String
        Dim ldat2 As String
        Dim mystafis As String
        If EPA_CheckPrinter() = False Then
            Return Nothing
        Else
            mystafis = EPA_MyEstadoFiscal()
            Select Case mystafis
                Case "-16255" ''descartar documento
                    FI_CancelDoc(1)
                    Return Nothing
            End Select
            ' Four empty fields follow the header and the amount comes last.
            ldat1 = Chr(13) & Chr(1)
            If elmisgt = True Then elmisgt = main.ComEPA.AddDataField(ldat1)
            ldat2 = Chr(0) & Chr(0)
            If elmisgt = True Then elmisgt = main.ComEPA.AddDataField(ldat2)
            If elmisgt = True Then elmisgt = main.ComEPA.AddDataField("")
            If elmisgt = True Then elmisgt = main.ComEPA.AddDataField("")
            If elmisgt = True Then elmisgt = main.ComEPA.AddDataField("")
            If elmisgt = True Then elmisgt = main.ComEPA.AddDataField("")
            ' Four decimals with commas removed: 150 gives "150.0000" where the decimal separator
            ' is a dot and "1500000" where it is a comma.
            Dim upd As String = Format(MontoApagar, "0.0000")
            If elmisgt = True Then elmisgt = main.ComEPA.AddDataField(Replace((upd), ",", ""))
            If elmisgt = True Then elmisgt = main.ComEPA.SendCommand()
            DelayMax()
            If FI_CHECK_RETORNO() = True Then
                oN_eRROR()
                mystafis = EPA_MyEstadoFiscal()
                FI_CancelDoc(1)
                Return Nothing
            End If
            Try
                ldat1 = Chr(13) & Chr(2)
                If elmisgt = True Then elmisgt = main.ComEPA.AddDataField(ldat1)
                ldat2 = Chr(0) & Chr(0)
                If elmisgt = True Then elmisgt = main.ComEPA.AddDataField(ldat2)
                ' The field "2" is followed by the reference line cut to 41 characters, which
                ' keeps at most the first 41 characters of nota1 and nota2 together with the fixed
                ' words.
                If elmisgt = True Then elmisgt = main.ComEPA.AddDataField("2")
                If elmisgt = True Then elmisgt = main.ComEPA.AddDataField(Left("Documento afectadto " & nota1 & " del " & nota2, 41))
                If elmisgt = True Then elmisgt = main.ComEPA.SendCommand()
                DelayMax()
                If FI_CHECK_RETORNO() = True Then
                    FI_CancelDoc(1)
                    Return Nothing
                End If

                ' A failed close cancels and sets PFNerror but does not return here; the PFNerror
                ' test below then returns False.
                ldat1 = Chr(13) & Chr(6)
                If elmisgt = True Then elmisgt = main.ComEPA.AddDataField(ldat1)
                ldat2 = Chr(0) & Chr(1)
                If elmisgt = True Then elmisgt = main.ComEPA.AddDataField(ldat2)
                If elmisgt = True Then elmisgt = main.ComEPA.SendCommand()
                DelayMax()
                If FI_CHECK_RETORNO() = True Then
                    FI_CancelDoc(1)
                    PFNerror = True
                End If

                If PFNerror = False Then
                    EPA_GavetaRJ11()
                    Return True
                Else
                    Return Nothing
                End If
            Catch ex As Exception
                MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
                ' Same message and cancel as in EPA_Legal, here through FI_CancelDoc(1).
                FI_CancelDoc(1)
                Return Nothing
            End Try
        End If

    End Function

    ''' <summary>
    ''' Prints a quote as a non-fiscal slip: open, text lines through FI_ItemDNF, close. Returns
    ''' False if the open or close is rejected or an exception occurs; rejected lines are counted in
    ''' dia but do not change the result.
    ''' </summary>
    Friend Function EPA_Preliminar(ByVal MesOx As String, ByVal Obji As Object, ByVal SubTotal As Double, _
                                   ByVal b1 As Double, ByVal SubEx As Double, ByVal i1a As Double, _
                                   ByVal TTotal As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, _
                                ByVal TporOtrIva As Double, ByVal Tot_imp4 As Double, ByVal FechaEmite As String, Optional ByVal PCS As Boolean = False) As Boolean
        Dim dgv As DataGridView = Obji
        If EPA_CheckPrinter() = False Then
            Return Nothing
        Else

            Try
                Dim ky1 As Boolean = True
                Dim ldat1 As String
                Dim ldat2 As String
                Dim mystafis As String
                Dim dia As Integer
                ' The same open header starts every non-fiscal slip in this class; its failure
                ' cancels with FI_CancelDoc(3).
                ldat1 = Chr(14) & Chr(1)
                If ky1 = True Then ky1 = main.ComEPA.AddDataField(ldat1)
                ldat2 = Chr(0) & Chr(0)
                If ky1 = True Then ky1 = main.ComEPA.AddDataField(ldat2)
                If ky1 = True Then ky1 = main.ComEPA.SendCommand()
                DelayMax()
                If FI_CHECK_RETORNO() = True Then
                    mystafis = EPA_MyEstadoFiscal()
                    FI_CancelDoc(3)
                    Return Nothing
                End If
                ' dia counts rejected lines; each rejection has already cancelled the slip inside
                ' FI_ItemDNF, and the later lines are still sent.
                dia = 0
                If Not FI_ItemDNF(3, "  *  P R E S U P U E S T O   *  ") = True Then dia += 1

                If Not FI_ItemDNF(2, Left(MesOx, 38)) = True Then dia += 1
                If Not FI_ItemDNF(0, "********************************************************") = True Then dia += 1
                For I As Integer = 0 To dgv.Rows.Count - 1
                    If Not PCS Then
                        ' Column 0 and column 2 are padded to 42 characters, then a space and
                        ' column 4 right-aligned in 13, giving 56. Example: "2 CAFE" padded to 42,
                        ' " " and "        10.00".
                        If Not FI_ItemDNF(0, (Left(Left(dgv(0, I).Value & " " & dgv(2, I).Value & Space(42), 42) & Space(1) & Right(Space(13) & dgv(4, I).Value, 13), 56))) = True Then dia += 1
                    Else
                        ' With PCS set, only column 0 and column 2 are printed, cut to 56
                        ' characters, and the totals block below is skipped.
                        If Not FI_ItemDNF(0, Left(dgv(0, I).Value & " " & dgv(2, I).Value, 56)) = True Then dia += 1
                    End If
                Next
                If Not FI_ItemDNF(0, "********************************************************") = True Then dia += 1
                If Not PCS Then
                    ' The label is followed by the subtotal formatted with thousands separators
                    ' and right-aligned in 24 characters.
                    If Not FI_ItemDNF(1, "    SUB TOTAL          " & Right(Space(24) & Format(SubTotal, "#,##0.00"), 24) & "") = True Then dia += 1
                    If Not FI_ItemDNF(1, "    DESCUENTO " & Right(Space(4) & prRec, 4) & " %     " & Right(Space(13) & Format(Tot_Recargo, "#,##0.00"), 15)) = True Then dia += 1
                    If Not FI_ItemDNF(2, "  TOT " & Mone.ToString & "   " & Right(Space(13) & Format(TTotal, "0.00"), 13)) = True Then dia += 1
                    If Not FI_ItemDNF(0, "********************************************************") = True Then dia += 1
                End If
                ' Printed only when mensajePre holds more than one character; a rejection of this
                ' line is not counted in dia.
                If mensajePre.Length > 1 Then FI_ItemDNF(2, mensajePre.ToString)
                If Not FI_ItemDNF(0, "No valido como factura ") = True Then dia += 1
                '''aqui el pie da nota
                If Not FI_ItemDNF(0, " ") = True Then dia += 1
                If Not FI_ItemDNF(0, "Cliente ______________________________") = True Then dia += 1
                ' The underscores fill up to 40 minus three: an IDpais of three characters gets
                ' 34. An IDpais longer than 37 characters makes StrDup raise an exception, which
                ' the Catch turns into False.
                If Not FI_ItemDNF(0, IDpais.ToString & " " & StrDup(40 - IDpais.Length - 3, "_")) = True Then dia += 1
                If Not FI_ItemDNF(0, "  ") = True Then dia += 1
                ' Closes the slip; only this close and the open above decide the result.
                ldat1 = Chr(14) & Chr(6)
                If ky1 = True Then ky1 = main.ComEPA.AddDataField(ldat1)
                ldat2 = Chr(0) & Chr(1)
                If ky1 = True Then ky1 = main.ComEPA.AddDataField(ldat2)
                If ky1 = True Then ky1 = main.ComEPA.AddDataField("")
                If ky1 = True Then ky1 = main.ComEPA.AddDataField("")
                If ky1 = True Then ky1 = main.ComEPA.AddDataField("")
                If ky1 = True Then ky1 = main.ComEPA.AddDataField("")
                If ky1 = True Then ky1 = main.ComEPA.AddDataField("")
                If ky1 = True Then ky1 = main.ComEPA.AddDataField("")
                If ky1 = True Then ky1 = main.ComEPA.SendCommand()
                DelayMax()
                If FI_CHECK_RETORNO() = True Then
                    mystafis = EPA_MyEstadoFiscal()
                    FI_CancelDoc(3)
                    Return Nothing
                End If
                Return True
            Catch ex As Exception
                ' An exception anywhere in the slip returns False without a message or a cancel.
                Return Nothing
            End Try
        End If
    End Function

    ''' <summary>
    ''' Prints a delivery slip: detalles is split on "|" and parts 0, 2 and 3 are printed, along
    ''' with the grid rows, wrapped to isizes columns. Any rejected line stops the rest through ky1.
    ''' </summary>
    Friend Function EPA_Delivery(ByVal detalles As String, ByVal Obji As Object, ByVal Totalapagar As Double, _
                                   ByVal fechaemite As String, ByVal isizes As Integer) As Boolean

        If EPA_CheckPrinter() = False Then
            Return Nothing
        Else
            Dim MyPagos() As String
            Dim ky1 As Boolean
            Try
                Dim dgv As DataGridView = Obji
                ky1 = True
                Dim mystafis As String
                Dim I As Integer
                Dim ldat1 As String
                Dim ldat2 As String
                ldat1 = Chr(14) & Chr(1)
                If ky1 = True Then ky1 = main.ComEPA.AddDataField(ldat1)
                ldat2 = Chr(0) & Chr(0)
                If ky1 = True Then ky1 = main.ComEPA.AddDataField(ldat2)
                If ky1 = True Then ky1 = main.ComEPA.SendCommand()
                DelayMax()
                If FI_CHECK_RETORNO() = True Then
                    mystafis = EPA_MyEstadoFiscal()
                    FI_CancelDoc(3)
                    Return Nothing
                End If
                ' detalles needs at least four parts; fewer raise an exception at the first
                ' missing index, which the Catch turns into False.
                MyPagos = Split(detalles, "|")
                ' From here ky1 holds FI_ItemDNF's result, so after the first rejected line (whose
                ' slip FI_ItemDNF has already cancelled) the later lines and the close are
                ' skipped.
                If ky1 = True Then ky1 = FI_ItemDNF(2, Left(":: DELIVERY - DESPACHO A DOMICILIO ::", isizes))
                If ky1 = False Then
                    ''SI Hubo error
                    Return Nothing
                End If
                If ky1 = True Then ky1 = FI_ItemDNF(0, StrDup(isizes, "-"))
                If ky1 = True Then ky1 = FI_ItemDNF(0, Left(" Fecha: " & fechaemite, isizes))
                If ky1 = True Then ky1 = FI_ItemDNF(0, Left("  Hora: " & Format(TimeOfDay, "hh:mm tt"), isizes))
                If ky1 = True Then ky1 = FI_ItemDNF(0, Left("Recibe: " & MyPagos(0), isizes))
                ' "Recibe: " takes 8 columns, so with isizes 40 the first line holds 32
                ' characters; a longer name continues from character 33 (isizes - 7) for up to 40
                ' more.
                If MyPagos(0).Length > (isizes - 8) Then
                    If ky1 = True Then ky1 = FI_ItemDNF(0, Mid(MyPagos(0), (isizes - 7), isizes))
                End If
                If ky1 = True Then ky1 = FI_ItemDNF(0, Left("Despachar en: " & MyPagos(2), isizes))
                ' "Despachar en: " takes 14 columns: with isizes 40 the first line holds 26
                ' characters, the second starts at 27 and a third, for text longer than 66, starts
                ' at 67.
                If MyPagos(2).Length > (isizes - 14) Then
                    If ky1 = True Then ky1 = FI_ItemDNF(0, Mid(MyPagos(2), (isizes - 13), isizes))
                End If
                If MyPagos(2).Length > ((isizes - 14) + isizes) Then
                    If ky1 = True Then ky1 = FI_ItemDNF(0, Mid(MyPagos(2), ((isizes - 13) + isizes), isizes))
                End If

                If ky1 = True Then ky1 = FI_ItemDNF(0, StrDup(isizes, "-"))
                If ky1 = True Then ky1 = FI_ItemDNF(0, Left("[- Productos Despachados en Pedido -]", isizes))
                If ky1 = True Then ky1 = FI_ItemDNF(0, StrDup(isizes, "-"))
                For I = 0 To dgv.Rows.Count - 1
                    ' Column 0, "-" and column 2 are padded with isizes - 14 spaces and cut to
                    ' isizes; an isizes below 14 makes Space raise an exception.
                    If ky1 = True Then ky1 = FI_ItemDNF(0, Left(dgv(0, I).Value & "-" & dgv(2, I).Value & Space(isizes - 14), isizes))
                    ' Columns 12 to 14, when non-empty, must contain "|"; the part after the first
                    ' bar is printed with "*** ", cut to 40 characters.
                    If dgv(12, I).Value <> "" Then
                        Dim MyPagos1 As String()
                        MyPagos1 = Split(dgv(12, I).Value, "|")
                        If ky1 = True Then ky1 = FI_ItemDNF(0, "*** " & Left(MyPagos1(1), 40))
                    End If
                    If dgv(13, I).Value <> "" Then
                        Dim MyPagos2 As String()
                        MyPagos2 = Split(dgv(13, I).Value, "|")
                        If ky1 = True Then ky1 = FI_ItemDNF(0, "*** " & Left(MyPagos2(1), 40))
                    End If
                    If dgv(14, I).Value <> "" Then
                        Dim MyPagos3 As String()
                        MyPagos3 = Split(dgv(14, I).Value, "|")
                        If ky1 = True Then ky1 = FI_ItemDNF(0, "*** " & Left(MyPagos3(1), 40))
                    End If
                Next
                ''pie del pedido
                If ky1 = True Then ky1 = FI_ItemDNF(0, StrDup(isizes, "-"))
                ' Totalapagar is joined as the default text of the Double, with no fixed number of
                ' decimals.
                If ky1 = True Then ky1 = FI_ItemDNF(0, Left("Total Pedido " & Mone.ToString & " " & Totalapagar, isizes))
                ' Leaves isizes - 24 underscores after the label: 16 for isizes 40.
                If ky1 = True Then ky1 = FI_ItemDNF(0, Left("Costo del Despacho " & Mone.ToString & (StrDup(isizes - 24, "_")), isizes))
                If ky1 = True Then ky1 = FI_ItemDNF(0, Left("Despachado por: " & MyPagos(3).ToUpper, isizes))

                If ky1 = True Then ky1 = FI_ItemDNF(0, "  ")
                If Not FI_ItemDNF(0, "  ") = True Then I += 1
                ' Closes the slip only when every step so far succeeded; a False ky1 skips these
                ' fields and SendCommand, and the check below reads the earlier ReturnCode.
                ldat1 = Chr(14) & Chr(6)
                If ky1 = True Then ky1 = main.ComEPA.AddDataField(ldat1)
                ldat2 = Chr(0) & Chr(1)
                If ky1 = True Then ky1 = main.ComEPA.AddDataField(ldat2)
                If ky1 = True Then ky1 = main.ComEPA.AddDataField("")
                If ky1 = True Then ky1 = main.ComEPA.AddDataField("")
                If ky1 = True Then ky1 = main.ComEPA.AddDataField("")
                If ky1 = True Then ky1 = main.ComEPA.AddDataField("")
                If ky1 = True Then ky1 = main.ComEPA.AddDataField("")
                If ky1 = True Then ky1 = main.ComEPA.AddDataField("")
                If ky1 = True Then ky1 = main.ComEPA.SendCommand()
                DelayMax()
                If FI_CHECK_RETORNO() = True Then
                    mystafis = EPA_MyEstadoFiscal()
                    FI_CancelDoc(3)
                    Return Nothing
                End If
                Return True
            Catch ex As Exception
                Return Nothing
            End Try
        End If
    End Function

    ''' <summary>
    ''' Prints a tip receipt as a non-fiscal slip with the recipient, amount and document number,
    ''' each line cut to isizes.
    ''' </summary>
    Friend Function EPA_Propina(ByVal nmeson As String, ByVal Totalpropina As Double, _
                                   ByVal fechaemite As String, ByVal ndoc As String, ByVal isizes As Integer) As Boolean
        If EPA_CheckPrinter() = False Then
            Return Nothing
        Else
            Dim ky1 As Boolean
            Try

                ky1 = True
                Dim mystafis As String
                Dim ldat1 As String
                Dim ldat2 As String
                ldat1 = Chr(14) & Chr(1)
                If ky1 = True Then ky1 = main.ComEPA.AddDataField(ldat1)
                ldat2 = Chr(0) & Chr(0)
                If ky1 = True Then ky1 = main.ComEPA.AddDataField(ldat2)
                If ky1 = True Then ky1 = main.ComEPA.SendCommand()
                DelayMax()
                If FI_CHECK_RETORNO() = True Then
                    mystafis = EPA_MyEstadoFiscal()
                    FI_CancelDoc(3)
                    Return Nothing
                End If
                If ky1 = True Then ky1 = FI_ItemDNF(2, Left(":: RECIBI PROPINA ::", isizes))
                If ky1 = True Then ky1 = FI_ItemDNF(0, StrDup(isizes, "-"))
                If ky1 = True Then ky1 = FI_ItemDNF(0, Left(" Fecha: " & fechaemite, isizes))
                If ky1 = True Then ky1 = FI_ItemDNF(0, Left("  Hora: " & Format(TimeOfDay, "hh:mm tt"), isizes))
                If ky1 = True Then ky1 = FI_ItemDNF(0, Left("Recibe: " & nmeson, isizes))
                If ky1 = True Then ky1 = FI_ItemDNF(0, StrDup(isizes, "-"))
                ' Totalpropina is joined as the default text of the Double.
                If ky1 = True Then ky1 = FI_ItemDNF(0, Left("Total Propina " & Mone.ToString & " " & Totalpropina, isizes))
                If ky1 = True Then ky1 = FI_ItemDNF(0, Left("Por documento # " & ndoc, isizes))
                If ky1 = True Then ky1 = FI_ItemDNF(0, "  ")
                ' Returns False before the close when any line was rejected; that rejection
                ' already cancelled the slip inside FI_ItemDNF.
                If ky1 = False Then Return Nothing
                ldat1 = Chr(14) & Chr(6)
                If ky1 = True Then ky1 = main.ComEPA.AddDataField(ldat1)
                ldat2 = Chr(0) & Chr(1)
                If ky1 = True Then ky1 = main.ComEPA.AddDataField(ldat2)
                If ky1 = True Then ky1 = main.ComEPA.AddDataField("")
                If ky1 = True Then ky1 = main.ComEPA.AddDataField("")
                If ky1 = True Then ky1 = main.ComEPA.AddDataField("")
                If ky1 = True Then ky1 = main.ComEPA.AddDataField("")
                If ky1 = True Then ky1 = main.ComEPA.AddDataField("")
                If ky1 = True Then ky1 = main.ComEPA.AddDataField("")
                If ky1 = True Then ky1 = main.ComEPA.SendCommand()
                DelayMax()
                If FI_CHECK_RETORNO() = True Then
                    mystafis = EPA_MyEstadoFiscal()
                    FI_CancelDoc(3)
                    Return Nothing
                End If
                Return True
            Catch ex As Exception
                Return Nothing
            End Try
        End If
    End Function

    ''' <summary>
    ''' Prints a payment receipt from detmon, tab-separated text with at least ten fields (indices 0
    ''' to 9), as a non-fiscal slip. Empty detmon returns False without touching the printer.
    ''' </summary>
    Friend Function EPA_ReciboPago(ByVal detmon As String) As Boolean
        Dim CnEmrep(12) As String
        ' In VB an empty string compares equal to Nothing, so both "" and Nothing exit here,
        ' returning the default False.
        If detmon = Nothing Then
            Exit Function
        End If
        If EPA_CheckPrinter() = False Then
            Return Nothing
        Else
            Try
                Dim ky2 As Boolean = True
                Dim ldat1 As String
                Dim ldat2 As String
                Dim ccorreo As Integer
                Dim ingpar As Double
                Dim ingpar2 As Double
                ldat1 = Chr(14) & Chr(1)
                If ky2 = True Then ky2 = main.ComEPA.AddDataField(ldat1)
                ldat2 = Chr(0) & Chr(0)
                If ky2 = True Then ky2 = main.ComEPA.AddDataField(ldat2)
                If ky2 = True Then ky2 = main.ComEPA.SendCommand()
                DelayMax()
                If FI_CHECK_RETORNO() = True Then
                    EPA_MyEstadoFiscal()
                    FI_CancelDoc(3)
                    Return Nothing
                End If
                ' Split replaces the 13-element array declared above; fewer than ten fields raise
                ' an exception at the first missing index, which the Catch turns into False.
                CnEmrep = Split(detmon, vbTab)
                ccorreo = 0
                ' ccorreo counts lines whose FI_ItemDNF call returned False; the count does not
                ' change the result.
                If Not FI_ItemDNF(3, "               RECIBO") = True Then ccorreo += 1
                If Not FI_ItemDNF(0, "********************************************************") = True Then ccorreo += 1
                If Not FI_ItemDNF(0, "   Hemos recibido de:  ") = True Then ccorreo += 1
                If Not FI_ItemDNF(1, (Left(CnEmrep(2).ToUpper, 40))) = True Then ccorreo += 1
                If Not FI_ItemDNF(0, (Left(IDpais.ToString & ": " & CnEmrep(3).ToUpper & "  ID " & CnEmrep(1), 40))) = True Then ccorreo += 1
                If FI_ItemDNF(0, "_                       ") = True Then ccorreo += 1
                If Not FI_ItemDNF(0, (Left("Por concepto de: " & CnEmrep(0).ToUpper, 40))) = True Then ccorreo += 1
                If Not FI_ItemDNF(0, (Left("Documento #: " & CnEmrep(4).ToUpper & " Por " & Mone.ToString & " " & CnEmrep(8), 40))) = True Then ccorreo += 1
                If Not FI_ItemDNF(0, (Left("Total Inicial : " & Mone.ToString & CnEmrep(5).ToUpper & ", De fecha: " & CnEmrep(6), 40))) = True Then ccorreo += 1
                ' Fields 7 and 8 fall back to 0 when not numeric and are subtracted for the debt
                ' line, rounded to decTot decimals: "300.5" and "100" give 200.5.
                If Not IsNumeric(CnEmrep(7)) Then
                    ingpar = 0
                Else
                    ingpar = CnEmrep(7)
                End If
                If Not IsNumeric(CnEmrep(8)) Then
                    ingpar2 = 0
                Else
                    ingpar2 = CnEmrep(8)
                End If
                ''Monto
                If Not FI_ItemDNF(1, (Left("Deuda Actual " & Mone.ToString & " " & Math.Round((ingpar - ingpar2), decTot), 40))) = True Then ccorreo += 1
                If Not FI_ItemDNF(0, ("                       ")) = True Then ccorreo += 1
                ' Field 9 is printed upper-cased, cut to 40 characters with its label.
                If Not FI_ItemDNF(0, (Left("Forma de Pago: " & CnEmrep(9).ToUpper, 40))) = True Then ccorreo += 1
                If Not FI_ItemDNF(0, ("                       ")) = True Then ccorreo += 1
                If Not FI_ItemDNF(0, ("Firma                 ")) = True Then ccorreo += 1
                If Not FI_ItemDNF(0, ("Fecha           ")) = True Then ccorreo += 1
                If Not FI_ItemDNF(0, ("                       ")) = True Then ccorreo += 1


                If Not FI_ItemDNF(0, "********************************************************") = True Then ccorreo += 1
                ' Only this close and the open above decide whether True is returned.
                ldat1 = Chr(14) & Chr(6)
                If ky2 = True Then ky2 = main.ComEPA.AddDataField(ldat1)
                ldat2 = Chr(0) & Chr(1)
                If ky2 = True Then ky2 = main.ComEPA.AddDataField(ldat2)
                If ky2 = True Then ky2 = main.ComEPA.AddDataField("")
                If ky2 = True Then ky2 = main.ComEPA.AddDataField("")
                If ky2 = True Then ky2 = main.ComEPA.AddDataField("")
                If ky2 = True Then ky2 = main.ComEPA.AddDataField("")
                If ky2 = True Then ky2 = main.ComEPA.AddDataField("")
                If ky2 = True Then ky2 = main.ComEPA.AddDataField("")
                If ky2 = True Then ky2 = main.ComEPA.SendCommand()
                DelayMax()
                If FI_CHECK_RETORNO() = True Then
                    EPA_MyEstadoFiscal()
                    FI_CancelDoc(3)
                    Return Nothing
                End If
                Return True
            Catch ex As Exception
                Return Nothing
            End Try

        End If
    End Function

    ''' <summary>
    ''' Prints an order header slip: the order number, date from main.lblfecaja, n2 and n3, the
    ''' machine name YoSoy, and n1 as the total; n4 to n6 are not printed.
    ''' </summary>
    Friend Function EPA_Pedidos(ByVal npedido As String, ByVal n1 As String, ByVal n2 As String, ByVal n3 As String, ByVal n4 As String, _
                            ByVal n5 As String, ByVal n6 As String) As Boolean
        If EPA_CheckPrinter() = False Then
            Return Nothing
        Else
            Try
                Dim ky2 As Boolean = True
                Dim ldat1 As String
                Dim ldat2 As String
                Dim ccorreo As Integer
                Dim mystafis As String
                ldat1 = Chr(14) & Chr(1)
                If ky2 = True Then ky2 = main.ComEPA.AddDataField(ldat1)
                ldat2 = Chr(0) & Chr(0)
                If ky2 = True Then ky2 = main.ComEPA.AddDataField(ldat2)
                If ky2 = True Then ky2 = main.ComEPA.SendCommand()
                DelayMax()
                If FI_CHECK_RETORNO() = True Then
                    mystafis = EPA_MyEstadoFiscal()
                    FI_CancelDoc(3)
                    Return Nothing
                End If
                ccorreo = 0
                If Not FI_ItemDNF(3, "            P E D I D O   #: " & npedido) = True Then ccorreo += 1
                If Not FI_ItemDNF(0, " Fecha de Pedido: " & main.lblfecaja.Text) = True Then ccorreo += 1
                If Not FI_ItemDNF(0, "        Cliente: " & n2) = True Then ccorreo += 1
                If Not FI_ItemDNF(0, "                 " & n3) = True Then ccorreo += 1
                If Not FI_ItemDNF(0, "         Equipo: " & YoSoy) = True Then ccorreo += 1
                If Not FI_ItemDNF(0, "********************************************************") = True Then ccorreo += 1
                If Not FI_ItemDNF(4, "Descrip...                                 Precio " & Mone.ToString) = True Then ccorreo += 1
                If Not FI_ItemDNF(0, "********************************************************") = True Then ccorreo += 1
                ' Right-aligns n1 in 13 columns: "45.00" gets eight leading spaces.
                If Not FI_ItemDNF(2, "Tot            " & Right(StrDup(13, " ") & n1, 13)) = True Then ccorreo += 1
                ldat1 = Chr(14) & Chr(6)
                If ky2 = True Then ky2 = main.ComEPA.AddDataField(ldat1)
                ldat2 = Chr(0) & Chr(1)
                If ky2 = True Then ky2 = main.ComEPA.AddDataField(ldat2)
                If ky2 = True Then ky2 = main.ComEPA.AddDataField("")
                If ky2 = True Then ky2 = main.ComEPA.AddDataField("")
                If ky2 = True Then ky2 = main.ComEPA.AddDataField("")
                If ky2 = True Then ky2 = main.ComEPA.AddDataField("")
                If ky2 = True Then ky2 = main.ComEPA.AddDataField("")
                If ky2 = True Then ky2 = main.ComEPA.AddDataField("")
                If ky2 = True Then ky2 = main.ComEPA.SendCommand()
                DelayMax()
                If FI_CHECK_RETORNO() = True Then
                    mystafis = EPA_MyEstadoFiscal()
                    FI_CancelDoc(3)
                    Return Nothing
                End If
                Return True
            Catch ex As Exception
                Return Nothing
            End Try
        End If


    End Function


    ''' <summary>
    ''' Prints a cash operator report from the controls on the info form and main: start and close
    ''' times and dates, one line per row of info.db1, and two totals.
    ''' </summary>
    Friend Function EPA_OPERADOR() As Boolean
        If EPA_CheckPrinter() = False Then
            Return Nothing
        Else
            Try
                Dim ky2 As Boolean = True
                Dim ldat1 As String
                Dim ldat2 As String
                Dim ccorreo As Integer
                Dim mystafis As String
                ldat1 = Chr(14) & Chr(1)
                If ky2 = True Then ky2 = main.ComEPA.AddDataField(ldat1)
                ldat2 = Chr(0) & Chr(0)
                If ky2 = True Then ky2 = main.ComEPA.AddDataField(ldat2)
                If ky2 = True Then ky2 = main.ComEPA.SendCommand()
                DelayMax()
                If FI_CHECK_RETORNO() = True Then
                    mystafis = EPA_MyEstadoFiscal()
                    FI_CancelDoc(3)
                    Return Nothing
                End If
                ccorreo = 0
                If Not FI_ItemDNF(3, "            INFORME DE OPERADOR DE CAJA") = True Then ccorreo += 1
                ' The values are read straight from the form controls, so info must already show
                ' the data for the shift being reported.
                If Not FI_ItemDNF(0, " Hora de Inicio: " & info.Label2.Text) = True Then ccorreo += 1
                If Not FI_ItemDNF(0, " Hora de Cierre: " & main.lblhora.Text) = True Then ccorreo += 1
                If Not FI_ItemDNF(0, "Fecha de Inicio: " & info.Label4.Text) = True Then ccorreo += 1
                If Not FI_ItemDNF(0, "Fecha de cierre: " & main.lblfecaja.Text) = True Then ccorreo += 1
                If Not FI_ItemDNF(0, "         Equipo: " & YoSoy) = True Then ccorreo += 1
                If Not FI_ItemDNF(0, "********************************************************") = True Then ccorreo += 1
                If Not FI_ItemDNF(4, "Descrip...                                 Precio " & Mone.ToString) = True Then ccorreo += 1

                ' Each db1 row prints column 0 padded or cut to 40 characters, a space, and column
                ' 1 rounded to decTot decimals right-aligned in 13, giving 54 columns.
                For I As Integer = 0 To info.db1.RowCount - 1
                    If Not FI_ItemDNF(0, Left(info.db1.Item(0, I).Value & StrDup(40, " "), 40) & " " & Right(StrDup(13, " ") & Math.Round(info.db1.Item(1, I).Value, decTot), 13)) = True Then ccorreo += 1
                Next
                If Not FI_ItemDNF(0, "********************************************************") = True Then ccorreo += 1
                ' The sales total and cash total are taken as the label text, right-aligned in 13
                ' columns.
                If Not FI_ItemDNF(2, "Tot            " & Right(StrDup(13, " ") & info.lbltotalventa.Text, 13)) = True Then ccorreo += 1
                If Not FI_ItemDNF(2, "Tot en Caja    " & Right(StrDup(13, " ") & info.txtcaja.Text, 13)) = True Then ccorreo += 1

                ldat1 = Chr(14) & Chr(6)
                If ky2 = True Then ky2 = main.ComEPA.AddDataField(ldat1)
                ldat2 = Chr(0) & Chr(1)
                If ky2 = True Then ky2 = main.ComEPA.AddDataField(ldat2)
                If ky2 = True Then ky2 = main.ComEPA.AddDataField("")
                If ky2 = True Then ky2 = main.ComEPA.AddDataField("")
                If ky2 = True Then ky2 = main.ComEPA.AddDataField("")
                If ky2 = True Then ky2 = main.ComEPA.AddDataField("")
                If ky2 = True Then ky2 = main.ComEPA.AddDataField("")
                If ky2 = True Then ky2 = main.ComEPA.AddDataField("")
                If ky2 = True Then ky2 = main.ComEPA.SendCommand()
                DelayMax()
                If FI_CHECK_RETORNO() = True Then

                    mystafis = EPA_MyEstadoFiscal()
                    FI_CancelDoc(3)
                    Return Nothing
                End If
                Return True


            Catch ex As Exception
                Return Nothing
            End Try

        End If
    End Function


    ''' <summary>
    ''' Prints a non-fiscal copy of an invoice (itipo 0), credit note (1) or debit note (other
    ''' values), rebuilding header, items and totals from the parameters and the grid, wrapped to
    ''' isizes columns. Only the open, the "COPIA" line and the close decide the result; other lines
    ''' are sent without checking.
    ''' </summary>
    Friend Function EPA_CopiaFull(ByVal nrft As Integer, ByVal det_Pago As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoApagar As Double, ByVal prdes As Double, _
                              ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal TporOtrIva As Double, ByVal Tot_imp4 As Double, _
                              ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, _
                              ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, _
                              ByVal OtroLoco As String, ByVal Mipago As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, _
                              ByVal b1 As Double, ByVal b2 As Double, ByVal b3 As Double, ByVal be As Double, _
                              ByVal i1 As Double, ByVal i2 As Double, ByVal i3 As Double, _
                              ByVal isizes As Short, _
                              ByVal itipo As Short, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean

        Dim dgv As DataGridView = Obji
        If EPA_CheckPrinter() = False Then
            Return Nothing
        Else
            Dim ky1 As Boolean = True
            Dim preposaverda As Double
            Dim ldat1 As String
            Dim ldat2 As String

            ldat1 = Chr(14) & Chr(1)
            If ky1 = True Then ky1 = main.ComEPA.AddDataField(ldat1)
            ldat2 = Chr(0) & Chr(0)
            If ky1 = True Then ky1 = main.ComEPA.AddDataField(ldat2)
            If ky1 = True Then ky1 = main.ComEPA.SendCommand()
            DelayMax()
            ' A rejected open cancels with FI_CancelDoc(3); everything else lives in the Else
            ' branch.
            If FI_CHECK_RETORNO() = True Then
                Dim mystafis As String = EPA_MyEstadoFiscal()
                FI_CancelDoc(3)
                Return Nothing
            Else
                Try
                    If ky1 = True Then ky1 = FI_ItemDNF(3, "COPIA")
                    If Not clinti = Nothing Then
                        ' "CLIENTE: " takes 9 columns, so the first line holds isizes - 9
                        ' characters of the name: 31 for isizes 40.
                        FI_ItemDNF(0, "CLIENTE: " & Left(clinti, isizes - 9))
                    End If
                    ' The rest of a longer name, upper-cased, starts at character isizes - 8 (32
                    ' for isizes 40) on a second line.
                    If Not clinti = Nothing AndAlso clinti.Length > isizes - 9 Then FI_ItemDNF(0, Mid(UCase(clinti), (isizes) - 8, isizes))
                    If Not cii = Nothing Then
                        FI_ItemDNF(0, Left(IDpais.ToString & ": " & cii, isizes))
                    End If
                    If Not diri = Nothing Then
                        FI_ItemDNF(0, Left(diri, isizes))
                    End If
                    ' An address longer than isizes continues from character isizes + 1 on one
                    ' more line; anything past twice isizes is not printed.
                    If Not diri = Nothing AndAlso diri.Length > isizes Then FI_ItemDNF(0, Mid(diri, (isizes) + 1, isizes))
                    If Not tili = Nothing Then
                        FI_ItemDNF(0, Left("Tlf: " & tili, isizes))
                    End If
                    Dim W24 As String = ""
                    ' The message and order number fill at most 19 columns, plus two spaces,
                    ' leaving isizes - 21 columns for the seller.
                    W24 = Left(mensajeNuevo & " " & PedNum, 19) & "  "
                    ' The seller is added only when longer than two characters; a vendedor of
                    ' Nothing raises an exception here, which the Catch turns into False.
                    If vendedor.Length > 2 Then W24 = W24 & Left("Vend: " & vendedor, (isizes - 21))
                    FI_ItemDNF(0, W24)
                    If Cond_pago = True Then
                        FI_ItemDNF(0, (Left("VENTA A CREDITO, Vence: " & FechaVence, isizes)))
                    Else
                        FI_ItemDNF(0, "VENTA DE CONTADO")
                    End If
                    If itipo = 0 Then
                        ' The number is padded to eight digits and the spaces fill the line
                        ' exactly: 9 + (isizes - 17) + 8 = isizes, so 123 prints as "00000123" at
                        ' the right edge.
                        FI_ItemDNF(0, "FACTURA: " & Space(isizes - 17) & Format(nrft, "00000000"))
                        FI_ItemDNF(0, "FECHA: " & FechaEmite)
                    ElseIf itipo = 1 Then
                        ' "NOTA DE CREDITO " is 16 characters, so 16 + (isizes - 24) + 8 again
                        ' equals isizes; the debit-note line below uses the same arithmetic.
                        FI_ItemDNF(0, "NOTA DE CREDITO " & Space(isizes - 24) & Format(nrft, "00000000"))
                        FI_ItemDNF(0, "FECHA: " & FechaEmite)
                        ' Widths above 77 fit the affected invoice, its date and the printer
                        ' serial on one line; narrower slips use three lines.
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
                    For I As Integer = 0 To dgv.Rows.Count - 1
                        Dim desimp As String
                        ' "(E)" marks exempt and unknown tax texts; the listed rates print as the
                        ' rate followed by "%".
                        If dgv(5, I).Value = "EXENTO" Then
                            desimp = "(E)"
                        ElseIf dgv(5, I).Value = "IVA1" Then
                            desimp = Iva1 & "%"
                        ElseIf dgv(5, I).Value = "IVA2" Then
                            desimp = Iva2 & "%"
                        ElseIf dgv(5, I).Value = "IVA3" Then
                            desimp = Iva3 & "%"
                        Else
                            desimp = "(E)"
                        End If

                        Dim descrip As Double
                        Dim giva As String
                        preposaverda = dgv(3, I).Value
                        ' The line total is column 3 times column 0: 4.00 times 2.5 gives 10.00.
                        descrip = preposaverda * CDbl(dgv(0, I).Value)
                        Dim descrtxt As String = dgv(2, I).Value
                        ' With fis1 set, column 1 and a dash go in front of the column 2
                        ' description.
                        If fis1 = True Then
                            descrtxt = dgv(1, I).Value.ToString & "-" & dgv(2, I).Value
                        End If
                        giva = "(G)"
                        If desimp = "(E)" Then giva = "(E)"
                        ' A zero or negative column 0 prints only the description, with no amounts
                        ' and no column 12 to 14 notes.
                        If dgv(0, I).Value <= 0 Then
                            FI_ItemDNF(0, Left(descrtxt, isizes))
                        Else
                            If isizes > 77 Then
                                ' The wide layout adds to exactly isizes: quantity 9, space,
                                ' description isizes - 44, space, tax mark 3, space, price 14,
                                ' space, total 14. Notes from columns 12 to 14 are printed only in
                                ' the narrow layout.
                                FI_ItemDNF(0, Right((Space(9)) & Math.Round(dgv(0, I).Value, 3), 9) & " " & _
                                           Left(descrtxt.ToUpper & Space(isizes - 44), isizes - 44) & " " & giva & " " & _
                                           Right(Space(14) & Format((preposaverda), "#,##0.00"), 14) & " " & _
                                           Right(Space(14) & Format((descrip), "#,##0.00"), 14))
                            Else
                                ' In the narrow layout a quantity of exactly 1 prints one line
                                ' with the unit price; other quantities print a "quantity x price"
                                ' line first and then the line total. Each line is (isizes - 22) +
                                ' 1 + 3 + 1 + 17 = isizes wide.
                                If dgv(0, I).Value = 1 Then
                                    FI_ItemDNF(0, Left(descrtxt & Space(isizes), isizes - 22) & " " & giva & " " & Right(Space(17) & Mone.ToString & Format((preposaverda), "#,##0.00"), 17))
                                Else
                                    FI_ItemDNF(0, Math.Round(dgv(0, I).Value, 3) & " x " & Mone.ToString & Format((preposaverda), "#,##0.00"))
                                    FI_ItemDNF(0, Left(descrtxt & Space(isizes), isizes - 22) & " " & giva & " " & Right(Space(17) & Mone.ToString & Format((descrip), "#,##0.00"), 17))
                                End If

                                If dgv(12, I).Value <> "" Then
                                    Dim MyPagos1 As String()
                                    MyPagos1 = Split(dgv(12, I).Value, "|")
                                    FI_ItemDNF(0, "*** " & Left(MyPagos1(1), isizes))
                                End If
                                If dgv(13, I).Value <> "" Then
                                    Dim MyPagos2 As String()
                                    MyPagos2 = Split(dgv(13, I).Value, "|")
                                    FI_ItemDNF(0, "*** " & Left(MyPagos2(1), isizes))
                                End If
                                If dgv(14, I).Value <> "" Then
                                    Dim MyPagos3 As String()
                                    MyPagos3 = Split(dgv(14, I).Value, "|")
                                    FI_ItemDNF(0, "*** " & Left(MyPagos3(1), isizes))
                                End If

                            End If
                        End If

                    Next

                    FI_ItemDNF(0, StrDup(isizes, "-"))
                    ' The totals lines pad the label to isizes - 18 and right-align the amount in
                    ' 17 columns after a space.
                    FI_ItemDNF(0, Left("SUBTTL " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format((SubTotal), "#,##0.00"), 17))
                    FI_ItemDNF(0, StrDup(isizes, "-"))
                    ' The discount and service lines print only for a positive percentage, with
                    ' the percentage formatted as two digits and two decimals.
                    If prdes > 0 Then
                        Dim copartcopar As String = Format(CDbl(prdes), "00.00")
                        FI_ItemDNF(0, Left("DESCUENTO " & copartcopar & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format((Tot_Desc), "#,##0.00"), 17))
                    End If
                    If prRec > 0 Then
                        Dim copartcopar2 As String = Format(CDbl(prRec), "00.00")
                        FI_ItemDNF(0, Left("SERVICIO " & copartcopar2 & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format((Tot_Recargo), "#,##0.00"), 17))
                    End If
                    If be > 0 Then
                        FI_ItemDNF(0, Left("TOTAL EXENTO " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format((be), "#,##0.00"), 17))
                    End If
                    ' Each rate prints a taxable base line and a tax line only when its base (b1,
                    ' b2 or b3) is positive; the tax amounts go through My_Formati.
                    If b1 > 0 Then
                        FI_ItemDNF(0, Left("BI G (" & Format((Iva1), "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format((b1), "#,##0.00"), 17))
                        FI_ItemDNF(0, Left("IVA G (" & Format((Iva1), "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & My_Formati(i1, "#,##0.00", 0), 17))
                    End If
                    If b2 > 0 Then
                        FI_ItemDNF(0, Left("BI G (" & Format((Iva2), "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format((b2), "#,##0.00"), 17))
                        FI_ItemDNF(0, Left("IVA G (" & Format((Iva2), "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & My_Formati(i2, "#,##0.00", 0), 17))
                    End If
                    If b3 > 0 Then
                        FI_ItemDNF(0, Left("BI G (" & Format((Iva3), "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format((b3), "#,##0.00"), 17))
                        FI_ItemDNF(0, Left("IVA G (" & Format((Iva3), "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & My_Formati(i3, "#,##0.00", 0), 17))
                    End If

                    FI_ItemDNF(0, StrDup(isizes, "-"))
                    FI_ItemDNF(2, Left("TOTAL " & Space(isizes), isizes - 19) & " " & Right(Space(17) & Mone.ToString & Format((MontoApagar), "#,##0.00"), 17))
                    FI_ItemDNF(0, StrDup(isizes, "-"))
                    ' Credit sales print a fixed text; cash sales print det_Pago as given.
                    If Cond_pago = True Then
                        FI_ItemDNF(0, "VENTA CREDITO")
                    Else
                        FI_ItemDNF(0, det_Pago)
                    End If
                    ' The same close sent by the other non-fiscal slips; its return code is the
                    ' last check made.
                    ldat1 = Chr(14) & Chr(6)
                    If ky1 = True Then ky1 = main.ComEPA.AddDataField(ldat1)
                    ldat2 = Chr(0) & Chr(1)
                    If ky1 = True Then ky1 = main.ComEPA.AddDataField(ldat2)
                    If ky1 = True Then ky1 = main.ComEPA.AddDataField("")
                    If ky1 = True Then ky1 = main.ComEPA.AddDataField("")
                    If ky1 = True Then ky1 = main.ComEPA.AddDataField("")
                    If ky1 = True Then ky1 = main.ComEPA.AddDataField("")
                    If ky1 = True Then ky1 = main.ComEPA.AddDataField("")
                    If ky1 = True Then ky1 = main.ComEPA.AddDataField("")
                    If ky1 = True Then ky1 = main.ComEPA.SendCommand()
                    DelayMax()
                    If FI_CHECK_RETORNO() = True Then
                        Dim mystafis As String = EPA_MyEstadoFiscal()
                        FI_CancelDoc(3)
                        Return Nothing
                    End If
                    Return True
                Catch ex As Exception
                    ' An exception while building the copy returns False without a cancel.
                    Return Nothing
                End Try
            End If
        End If
    End Function

End Class
