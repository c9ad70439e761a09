' Drives a fiscal printer through the native Winfis32 library. It opens a serial port, sends short
' commands whose fields are joined with Chr(28), reads replies, and prints fiscal invoices and
' notes, reports and free-text slips. Every command goes through HasSendComand, which retries
' until the library returns 0 and uses the handle kept in Handleri, so HAS_OpenPort or
' HAS_ReOpenPort (usually through HASinicia) must run first. Fiscal documents follow a fixed
' command order and call HAS_CancelDoc on a failed step, while text slips are wrapped between
' HAS_AbrirDNF and HAS_CerrarDNF with one HAS_TextoNF call per line. HASFunciones copies the
' printer date and document counters into shared globals such as Pfdate, which HASfechaPrinter
' then compares with the program date.
Imports System

Imports System.Threading
Imports System.Windows.Forms

Imports TfhkaNet.IF
Imports TfhkaNet


Public Class hasar_pa
    ''' <summary>
    ''' Declare statements marshal strings as ANSI by default, and UltimaRespuesta writes its reply
    ''' into the String it is given. That is why callers fill Answer with Space(1024) before the
    ''' call: the native side gets room to write. Throughout the class, a negative result from any
    ''' of these functions is treated as an error.
    ''' </summary>
    Public Declare Function MandaPaqueteFiscal Lib "Winfis32" (ByVal Handler As Integer, ByVal Name As String) As Integer
    Public Declare Function OpenComFiscal Lib "Winfis32" (ByVal Puerto As Integer, ByVal Mode As Integer) As Integer
    Public Declare Function ReOpenComFiscal Lib "Winfis32" (ByVal Puerto As Integer) As Integer
    Public Declare Function CloseComFiscal Lib "Winfis32" (ByVal Handler As Integer) As Integer
    Public Declare Function InitFiscal Lib "Winfis32" (ByVal Handler As Integer) As Integer
    Public Declare Function UltimoStatus Lib "Winfis32" (ByVal Handler As Integer, ByRef FiscalStatus As Integer, ByRef PrinterStatus As Integer) As Integer
    Public Declare Function UltimaRespuesta Lib "Winfis32" (ByVal Handler As Integer, ByVal Buffer As String) As Integer

    Private Const MODE_ANSI = 1

    ''' <summary>
    ''' Handle returned by OpenComFiscal or ReOpenComFiscal and passed to every later library call;
    ''' it stays 0 until a port opens successfully.
    ''' </summary>
    Private Handleri As Integer
    ''' <summary>
    ''' Reply buffer shared by HASserialPrinter and HASFunciones. It is refilled with 1024 spaces
    ''' before each UltimaRespuesta call and then split on Chr(28).
    ''' </summary>
    Private Answer As String = ""

    ''' <summary>
    ''' Sends one command packet and repeats it until MandaPaqueteFiscal returns 0. A negative
    ''' result other than -3 ends the loop at once: the last fiscal and printer status words are
    ''' shown when UltimoStatus succeeds, and the negative code is returned. A result of -3, or any
    ''' positive non-zero result, triggers another send, so a device that keeps answering -3 keeps
    ''' this loop running. Callers therefore see 0 on success or a negative code on failure.
    ''' </summary>
    Private Function HasSendComand(ByVal Comando As String) As Integer
        Dim Status As Integer
        Dim lFiscalStatus As Integer
        Dim lPrinterStatus As Integer
        Dim nerror As Integer = -3 ' ERROR: CONECTADA PERO NO RESPONDE....
        Do
            Status = MandaPaqueteFiscal(Handleri, Comando)
            ' The 1 ms pause and DoEvents let queued window messages be handled between retries
            ' while the printer is polled.
            Threading.Thread.Sleep(1)
            System.Windows.Forms.Application.DoEvents()

            ' And evaluates both sides; with -3 excluded, that code falls through to the Loop
            ' While test and the same command is sent again.
            If Status < 0 And Status <> nerror Then
                If UltimoStatus(Handleri, lFiscalStatus, lPrinterStatus) = 0 Then
                    MsgBox("PrinterStatus: " & lPrinterStatus & "FiscalStatus: " & lFiscalStatus, MsgBoxStyle.OkOnly, "Status " & Status)
                End If
                Return Status
            End If
        Loop While Status <> 0
        Return Status
    End Function

    ''' <summary>
    ''' Maps the PFpuerto text to a port number: COM1 to COM6 give 1 to 6, and any other value, such
    ''' as COM7 or an empty setting, gives 1. Nuerto is declared as a String, so the number is
    ''' converted implicitly when passed to OpenComFiscal. A non-negative result becomes the handle
    ''' in Handleri and True is returned. A negative result or an exception returns False and leaves
    ''' Handleri as it was.
    ''' </summary>
    Friend Function HAS_OpenPort() As Boolean
        Dim ipuerto As String = PFpuerto.ToString
        Dim Nuerto As String
        Select Case ipuerto
            Case "COM1" : Nuerto = 1
            Case "COM2" : Nuerto = 2
            Case "COM3" : Nuerto = 3
            Case "COM4" : Nuerto = 4
            Case "COM5" : Nuerto = 5
            Case "COM6" : Nuerto = 6
            Case Else : Nuerto = 1
        End Select

        Try
            Dim ret As Integer
            ret = OpenComFiscal(Nuerto, MODE_ANSI)
            Threading.Thread.Sleep(50)
            If ret >= 0 Then
                Handleri = ret
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Uses the same COMn-to-number mapping as HAS_OpenPort but calls ReOpenComFiscal, which takes
    ''' the port number rather than an existing handle. On a non-negative result the returned value
    ''' replaces Handleri, so every command sent afterwards goes through the reopened port.
    ''' </summary>
    Friend Function HAS_ReOpenPort() As Boolean
        Dim ipuerto As String = PFpuerto.ToString
        Dim Nuerto As String
        Select Case ipuerto
            Case "COM1" : Nuerto = 1
            Case "COM2" : Nuerto = 2
            Case "COM3" : Nuerto = 3
            Case "COM4" : Nuerto = 4
            Case "COM5" : Nuerto = 5
            Case "COM6" : Nuerto = 6
            Case Else : Nuerto = 1
        End Select

        Try
            Dim ret = ReOpenComFiscal(Nuerto)
            Threading.Thread.Sleep(50)
            If ret >= 0 Then
                Handleri = ret
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Closes the port behind Handleri and waits 50 ms. The library's return code is not inspected,
    ''' so True means only that the call raised no exception; Handleri keeps its old value
    ''' afterwards.
    ''' </summary>
    Friend Function HAS_ClosePort() As Boolean
        Try
            Dim ret = CloseComFiscal(Handleri)
            Threading.Thread.Sleep(50)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Opens the port and, when that works, initialises the fiscal component on the new handle,
    ''' warning the user if InitFiscal returns a negative code. If opening fails it calls
    ''' HAS_ReOpenPort and does not look at its outcome, and as a Sub it reports nothing to its
    ''' caller.
    ''' </summary>
    Friend Sub HASinicia()
        If HAS_OpenPort() Then
            If InitFiscal(Handleri) < 0 Then
                MsgBox("Fallo al iniciar el componente Fiscal Hasar", MsgBoxStyle.Exclamation, "El equipo no esta listo")
            End If
        Else
            HAS_ReOpenPort()
        End If
    End Sub

    ''' <summary>
    ''' Sends the "Ç" query, reads the reply and stores its third Chr(28)-separated field (index 2)
    ''' in the shared SerialMaquinaN builder. A failed send or read returns False and leaves
    ''' SerialMaquinaN untouched. A reply with fewer than three fields throws
    ''' IndexOutOfRangeException after SerialMaquinaN has already been cleared, and the Catch turns
    ''' that into False.
    ''' </summary>
    Friend Function HASserialPrinter() As Boolean
        Try
            Dim retval As Integer
            retval = HasSendComand("Ç")
            If retval = 0 Then
                Dim _A() As String
                Answer = Space(1024)
                retval = UltimaRespuesta(Handleri, Answer)
                If retval < 0 Then Return False
                _A = Split(Answer, Chr(28))
                SerialMaquinaN.Length = 0
                SerialMaquinaN.Append(_A(2))
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends the "*" command and reports only whether HasSendComand returned 0; the reply is not
    ''' read here. HASLegal and both note methods call it first and give up on the document when it
    ''' returns False.
    ''' </summary>
    Friend Function HASCheckPrinter() As Boolean
        Try
            Dim status As Integer
            status = HasSendComand("*")
            If status = 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Maps a two-character status code to an action and a go/no-go result. "00" and "03" pass.
    ''' "01" calls HAS_CancelDoc and "02" calls HAS_CerrarDNF, and both then pass. "04" warns and
    ''' runs HASCierreZ but still returns False, and "08" passes only if HASCierreZ succeeds. "05"
    ''' and "10" to "14" fail, the latter with a technical-service message. Any other code, such as
    ''' "06", reaches the empty Case Else and returns the Function's default False.
    ''' </summary>
    Friend Function HASStatusError(ByVal respPF As String) As Boolean
        Select Case respPF
            Case "00"
                Return True
            Case "01"
                HAS_CancelDoc()
                Return True
            Case "02"
                HAS_CerrarDNF()
                Return True
            Case "03"
                Return True
            Case "04"
                MsgBox("Mas de un día desde el último reporte Z." & vbNewLine & "Es necesario realizar un reporte Z", MsgBoxStyle.Exclamation, "Necesario un Reporte Z")
                HASCierreZ()
                Return False
            Case "05"
                Return False
            Case "08"
                MsgBox("Equipo Bloqueado a la espera de impresión de cierre Z" & vbNewLine & _
                       "Debe Reiniciar la Impresora fiscal" & vbNewLine & _
                       "Imprima un reporte Z al Reiniciar", MsgBoxStyle.Critical, "Reiniciar equipo")
                If HASCierreZ() Then Return True Else Return False
            Case "10"
                MsgBox("Error critico. Error en BCC RAM" & vbNewLine & "Es necesaria la intervención del servicio técnico.", MsgBoxStyle.Critical, "SERVICIO TECNICO")
                Return False
            Case "11"
                MsgBox("Error critico. Error en BCC ROM" & vbNewLine & "Es necesaria la intervención del servicio técnico.", MsgBoxStyle.Critical, "SERVICIO TECNICO")
                Return False
            Case "12"
                MsgBox("Error critico. Error de formato de FECHA en RAM" & vbNewLine & "Es necesaria la intervención del servicio técnico.", MsgBoxStyle.Critical, "SERVICIO TECNICO")
                Return False
            Case "13"
                MsgBox("Error critico. Error de formato de datos al realizar un Z" & vbNewLine & "Es necesaria la intervención del servicio técnico.", MsgBoxStyle.Critical, "SERVICIO TECNICO")
                Return False
            Case "14"
                MsgBox("Error critico. Limite de memoria fiscal" & vbNewLine & "Es necesaria la intervención del servicio técnico.", MsgBoxStyle.Critical, "SERVICIO TECNICO")
                Return False
            Case Else
        End Select
    End Function

    ''' <summary>
    ''' Sends command "9" with fields "Z" and "N" and waits 500 ms before testing the result, so the
    ''' pause also happens after a failed send. Returns True only when HasSendComand returned 0.
    ''' </summary>
    Friend Function HASCierreZ() As Boolean
        Try
            Dim retval As Integer
            retval = HasSendComand("9" & Chr(28) & "Z" & Chr(28) & "N")
            Threading.Thread.Sleep(500)
            If retval = 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same flow as HASCierreZ, with "X" instead of "Z" as the middle field.
    ''' </summary>
    Friend Function HASCierreX() As Boolean
        Try
            Dim retval As Integer
            retval = HasSendComand("9" & Chr(28) & "X" & Chr(28) & "N")
            Threading.Thread.Sleep(500)
            If retval = 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Pads both bounds to four digits before sending the ";" command, with cmdoRDEN as the last
    ''' field. Val("7") gives 7, which Format turns into "0007". Text with no leading number gives
    ''' "0000". The call waits 700 ms before the result is tested, and an exception shows a generic
    ''' message.
    ''' </summary>
    Friend Function HASReport_NuZeta(zeta1 As String, zeta2 As String, ByVal cmdoRDEN As String) As Boolean
        Try
            Dim retval As Integer
            zeta1 = Format(Val(zeta1), "0000")
            zeta2 = Format(Val(zeta2), "0000")
            retval = HasSendComand(";" & Chr(28) & zeta1 & Chr(28) & zeta2 & Chr(28) & cmdoRDEN)
            Threading.Thread.Sleep(700)
            If retval = 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox("Ha ocurrido un error", MsgBoxStyle.Information, "Respuesta de Impresora")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Turns each date into six characters before sending the ":" command. Slashes are removed,
    ''' then the last two characters, characters 3–4 and the first two are joined in that order.
    ''' "12/34/56" becomes "123456" and then "563412". "12/34/5678" becomes "12345678" and then
    ''' "783412", because only the last two characters are taken from the end.
    ''' </summary>
    Friend Function HASReport_FechaZeta(zeta1 As String, zeta2 As String, ByVal cmdoRDEN As String) As Boolean
        Try
            Dim retval As Integer
            zeta1 = Replace(zeta1, "/", "") : zeta2 = Replace(zeta2, "/", "")
            zeta1 = Right(zeta1, 2) & Mid(zeta1, 3, 2) & Left(zeta1, 2)
            zeta2 = Right(zeta2, 2) & Mid(zeta2, 3, 2) & Left(zeta2, 2)
            retval = HasSendComand(":" & Chr(28) & zeta1 & Chr(28) & zeta2 & Chr(28) & cmdoRDEN)
            Threading.Thread.Sleep(700)
            If retval = 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox("Ha ocurrido un error", MsgBoxStyle.Information, "Respuesta de Impresora")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends the single "{" command. HASLegal and both note methods call it after the final fiscal
    ''' command succeeds, and they do not check its result.
    ''' </summary>
    Friend Function HASGavetaRJ11() As Boolean
        Try
            Dim status As Integer
            status = HasSendComand("{")
            If status = 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends "d" with an empty first field, then "0", "C" and a trailing empty field, and waits 200
    ''' ms. It runs after any failed step of a fiscal document and from the Catch blocks of the slip
    ''' methods. None of those callers look at its return value.
    ''' </summary>
    Private Function HAS_CancelDoc() As Boolean
        Dim status As Integer
        Try
            HasSendComand("d" & Chr(28) & Chr(28) & 0 & Chr(28) & "C" & Chr(28))
            Threading.Thread.Sleep(200)
            If status = 0 Then Return True Else Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Trims and upper-cases the text first, so " error 3 " matches "ERROR 3". Codes 1 to 8 return
    ''' True, and codes 1, 3, 4, 7 and 8 also show an explanatory message. Any other text returns
    ''' False without a message.
    ''' </summary>
    Private Function HAS_FiscalError(ByVal nError As String) As Boolean
        Select Case UCase(Trim(nError))
            Case "ERROR 1"
                MsgBox("Hay un Caracter no valido en la descripción " & vbNewLine & "El caracter incluido no es valido", MsgBoxStyle.Exclamation, "Error de descripción")
                Return True
            Case "ERROR 2" : Return True
            Case "ERROR 3" : MsgBox("Error en el precio Unitario" & vbNewLine & "El precio escrito no es un numero valido", MsgBoxStyle.Exclamation, "Error en Precio unitario") : Return True
            Case "ERROR 4" : MsgBox("Error de valor en el campo IVA" & vbNewLine & "El IVA agregado a este producto no es valido", MsgBoxStyle.Exclamation, "Error en valor de IVA") : Return True
            Case "ERROR 5" : Return True
            Case "ERROR 6" : Return True
            Case "ERROR 7" : MsgBox("La impresora debe ser fiscalizada", MsgBoxStyle.Critical, "Modo Demo finalizado") : Return True
            Case "ERROR 8" : MsgBox("La impresora no esta lista" & vbNewLine & "Posibles fallas: " & vbNewLine & "* Falta papel" & vbNewLine & "* Tapa abierta" & vbNewLine & "* Error de sensores y/o mecanismos" & vbNewLine & "Solucione el error y pulse Aceptar", MsgBoxStyle.Exclamation, "Error de Impresora") : Return True
            Case Else : Return False
        End Select
    End Function

    ''' <summary>
    ''' Compares the printer date in Pfdate with the program date from main.lblfecaja, both as six
    ''' digits with no separators, and returns True only when they are equal. HASFunciones must fill
    ''' Pfdate first. When Pfdate is empty, the display string starts with "//" and the user is told
    ''' there is no communication rather than a date mismatch. AhoraEs is refreshed with the current
    ''' time of day on every call, whatever the outcome.
    ''' </summary>
    Friend Function HASfechaPrinter() As Boolean
        Hoyes.Length = 0
        ' Builds day, month and two-digit year with no separators, the same six-character layout
        ' HASFunciones writes into Pfdate, so the two can be compared as plain strings.
        Hoyes.Append(Format(CDate(eformatTime(main.lblfecaja.Text)), "dd") & Format(CDate(eformatTime(main.lblfecaja.Text)), "MM") & Format(CDate(eformatTime(main.lblfecaja.Text)), "yy"))

        AhoraEs.Length = 0
        AhoraEs.Append(CStr(TimeOfDay))

        Dim fechalaPF As String
        Dim bololo As Boolean
        ' Inserts slashes and a "20" century prefix for the message: "123456" becomes
        ' "12/34/2056". An empty Pfdate gives "//20", because Left and Mid return "" past the end,
        ' and the next test catches that.
        fechalaPF = Left(Pfdate.ToString, 2) & "/" & Mid(Pfdate.ToString, 3, 2) & "/20" & Mid(Pfdate.ToString, 5, 2)

        ' The strings must match exactly. bololo keeps its default False in both message branches,
        ' so only this Else path returns True.
        If Pfdate.ToString <> Hoyes.ToString Then
            If Left(fechalaPF, 2) = "//" Then
                MsgBox("¡No Existe comunicación Activa con la Impresora Fiscal!" & vbNewLine & "¡Verifique que este encendida y correctamente conectada!", MsgBoxStyle.Critical, "Error de Comunicación")
            Else
                MsgBox("La Fecha de la Impresora fiscal no coincide con la fecha del programa" & vbNewLine & "Impresora fiscal: " & fechalaPF & vbNewLine & "Fecha de Programa: " & main.lblfecaja.Text & vbNewLine & "Deben coincidir las fechas para facturar", MsgBoxStyle.Critical, "Error de Fecha")
            End If
        Else
            bololo = True
        End If

        Return bololo
    End Function

    ''' <summary>
    ''' Reads the printer state with two queries. The "Y" reply gives field 2, reordered into
    ''' Pfdate, and field 3, copied into pftime. The "*" reply gives counters: field 6 plus one goes
    ''' into lAZz, and hp22 picks the next document number, with 0 using field 7 for
    ''' NFacturaGeneral, 1 using field 9 for NCreditoGeneral and any other value using field 8 for
    ''' NDebitogeneral. NControlft receives the same number. The method ends by refreshing
    ''' SerialMaquinaN through HASserialPrinter and ignores that call's result.
    ''' </summary>
    Friend Function HASFunciones(ByVal hp22 As Short) As Boolean
        Try
            Dim retval As Integer
            retval = HasSendComand("Y")
            If retval = 0 Then
                Dim _A() As String = New String(13) {}
                Answer = Space(1024)
                retval = UltimaRespuesta(Handleri, Answer)
                If retval < 0 Then Return False
                ' A reply with fewer fields than indexed below throws IndexOutOfRangeException,
                ' and the Catch returns False. Any builders updated before the throw keep their
                ' new values.
                _A = Split(Answer, Chr(28))

                Pfdate.Length = 0
                ' Swaps the outer character pairs, so a field "123456" becomes "563412", the
                ' layout HASfechaPrinter compares against.
                Pfdate.Append(Right(_A(2), 2) & Mid(_A(2), 3, 2) & Left(_A(2), 2))

                pftime.Length = 0
                pftime.Append(_A(3))

                ' If this second query fails, Pfdate and pftime keep the values just read, but the
                ' counters are left unchanged.
                retval = HasSendComand("*")
                If retval < 0 Then Return False
                Answer = Space(1024)
                retval = UltimaRespuesta(Handleri, Answer)
                If retval < 0 Then Return False
                _A = New String(13) {}
                _A = Split(Answer, Chr(28))
                ' Val takes the leading digits and returns 0 for an empty or non-numeric field. A
                ' counter field "00000042" gives 43, and a missing counter makes the next number
                ' 1.
                lAZz = Val(_A(6)) + 1
                If hp22 = 0 Then
                    NFacturaGeneral = Val(_A(7)) + 1
                    NControlft = NFacturaGeneral
                ElseIf hp22 = 1 Then
                    NCreditoGeneral = Val(_A(9)) + 1
                    NControlft = NCreditoGeneral
                Else
                    NDebitogeneral = Val(_A(8)) + 1
                    NControlft = NDebitogeneral
                End If
                HASserialPrinter()
                Return True
            Else
                ' Clearing both builders on a failed "Y" query lets HASfechaPrinter report lost
                ' communication instead of comparing against a stale date.
                Pfdate.Length = 0
                pftime.Length = 0
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints a fiscal invoice from the DataGridView passed as Obji by sending commands in this
    ''' order: the "*" check, "@" with the customer name (up to 126 characters) and ID (up to 30),
    ''' one "B" per row, an optional service "B", "C", "D" with the payment, "E" with "A", optional
    ''' "A" lines, and "E" with "N". Any checked step that returns a negative code calls
    ''' HAS_CancelDoc, sets PFNerror to True and returns False. If the initial check fails, the
    ''' Function exits with its default False and PFNerror still False.
    ''' </summary>
    Friend Function HASLegal(ByVal det_Pago As String, ByVal Obji As Object, _
                                    ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, _
                                    ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, _
                                    ByVal clinti As String, ByVal cii As String, ByVal diri As String, _
                                    ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, _
                                    ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, _
                                    ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, _
                                    ByVal nota1 As String, ByVal nota2 As String) As Boolean

        Dim pig As DataGridView, SubTotal As Double
        pig = CType(Obji, DataGridView)
        PFNerror = False
        If Not HASCheckPrinter() Then
            Exit Function
        End If

        PFNerror = False

        ' The command ends after the ID, so it carries two fields. HASLegalNotaCr and HASLegalNDB
        ' add three more at this point.
        Dim retval As Integer = HasSendComand("@" & Chr(28) & Left(clinti, 126) & Chr(28) & Left(cii, 30) & "")
        If retval < 0 Then
            HAS_CancelDoc()
            PFNerror = True
            Return False
        End If
        Try
            Dim ntaxCode As String
            ' Per-row grid columns: 0 quantity, 1 code (sent only when fis1 is True), 2
            ' description, 3 price, and 5 tax label.
            For i As Integer = 0 To pig.Rows.Count - 1
                ' "EXENTO" and any unrecognised label give "0000". "IVA1" to "IVA3" give the
                ' matching global rate with two decimals, so a rate of 16 becomes "16.00".
                If pig(5, i).Value = "EXENTO" Then
                    ntaxCode = "0000"
                ElseIf pig(5, i).Value = "IVA1" Then
                    ntaxCode = Format(Iva1, "00.00")
                ElseIf pig(5, i).Value = "IVA2" Then
                    ntaxCode = Format(Iva2, "00.00")
                ElseIf pig(5, i).Value = "IVA3" Then
                    ntaxCode = Format(Iva3, "00.00")
                Else
                    ntaxCode = "0000"
                End If
                ' Applies the percentage discount to each row's price before it is sent: a price
                ' of 100 with prdes 10 gives 100 - 10 = 90.
                SubTotal = CDbl(pig(3, i).Value) - (CDbl(pig(3, i).Value) * prdes / 100)
                Dim Uncoma As String = pig(2, i).Value
                Dim Uncoma2 As String = ""
                If fis1 = True Then Uncoma2 = pig(1, i).Value.ToString

                Dim largo As Integer = 20
                ' When fis3 is True and the description is longer than 22 characters, the first 20
                ' go out as a separate "A" text line, and characters 21 to 40 become the item
                ' description. A 30-character description prints characters 1–20 on the text line
                ' and 21–30 on the item. One of 21 or 22 characters is not split, and Left cuts it
                ' to 20.
                If fis3 = True And Uncoma.Length > largo + 2 Then
                    retval = HasSendComand("A" & Chr(28) & Left(Reemp(Uncoma), largo) & Chr(28))
                    If retval < 0 Then
                        HAS_CancelDoc()
                        PFNerror = True
                        Return False
                    End If
                    Uncoma = Mid(Uncoma, largo + 1, largo)
                End If

                Dim CantProd As String = CDbl(pig(0, i).Value)
                ' Fields in order: description, quantity, discounted price, tax rate text, the
                ' fixed "M", and the code (empty unless fis1 is True).
                retval = HasSendComand("B" & Chr(28) & Left(Reemp(Uncoma), largo) & Chr(28) & CantProd & Chr(28) & SubTotal & _
                                           Chr(28) & ntaxCode & Chr(28) & "M" & Chr(28) & Uncoma2)
                If retval < 0 Then
                    HAS_CancelDoc()
                    PFNerror = True
                    Return False
                End If
            Next

            ' The service charge is one more "B" item with quantity "1.000" and Tot_Recargo as its
            ' price; prRec 10 labels it "SERVICIO (10.00 %)". This command ends after the price,
            ' so it has no tax-rate or "M" field.
            If Tot_Recargo > 0 Then
                Dim Forpercent As String
                Dim NumCant As String
                Forpercent = Format(prRec, "00.00")
                NumCant = Format(1, "0.000")
                retval = HasSendComand("B" & Chr(28) & "SERVICIO (" & Forpercent & " %)" & Chr(28) & NumCant & _
                   Chr(28) & Tot_Recargo & "")
                If retval < 0 Then
                    HAS_CancelDoc()
                    PFNerror = True
                    Return False
                End If
            End If

            PFNerror = False

            Dim Forma_Pagos1 As String, Forma_Pagos2 As String

            retval = HasSendComand("C")
            If retval < 0 Then
                HAS_CancelDoc()
                PFNerror = True
                Return False
            End If
            ' For a cash sale the payment text is det_Pago, and its code depends on the exact
            ' name: "Efectivo" 1, "Debito" 2, "Visa" 3, "Master Card" 4, anything else 5. A credit
            ' sale always uses code 5 and a text naming FechaVence.
            If Cond_pago = False Then
                Forma_Pagos1 = Reemp(det_Pago)
                If det_Pago = "Efectivo" Then
                    Forma_Pagos2 = "1"
                ElseIf det_Pago = "Debito" Then
                    Forma_Pagos2 = "2"
                ElseIf det_Pago = "Visa" Then
                    Forma_Pagos2 = "3"
                ElseIf det_Pago = "Master Card" Then
                    Forma_Pagos2 = "4"
                Else
                    Forma_Pagos2 = "5"
                End If
            Else
                Forma_Pagos1 = "Credito Vence el: " & Reemp(FechaVence)
                Forma_Pagos2 = "5"
            End If

            PFNerror = False

            ' Mipago1 is the amount field, followed by the fixed "T" and then the payment code
            ' chosen above.
            retval = HasSendComand("D" & Chr(28) & Forma_Pagos1 & Chr(28) & Mipago1 & Chr(28) & "T" & Chr(28) & Forma_Pagos2)
            If retval < 0 Then
                HAS_CancelDoc()
                PFNerror = True
                Return False
            End If

            PFNerror = False

            retval = HasSendComand("E" & Chr(28) & "A")
            If retval < 0 Then
                HAS_CancelDoc()
                PFNerror = True
                Return False
            End If

            ' Address lines print only when diri has more than one character: a heading,
            ' characters 1–40, and characters 41–80 for longer text, with anything past 80
            ' dropped. The phone line sits inside this block, so a phone number without an address
            ' is not printed. The results of these "A" sends and of the discount line are not
            ' checked, so a failure here does not cancel the document.
            If diri.Length > 1 Then
                retval = HasSendComand("A" & Chr(28) & Left("Direccion Fiscal", 40) & Chr(28))
                retval = HasSendComand("A" & Chr(28) & Reemp(Left(diri, 40)) & Chr(28))
                If diri.Length > 40 Then retval = HasSendComand("A" & Chr(28) & Mid(Reemp(diri), 41, 40) & Chr(28))
                If tili.Length > 1 Then
                    HasSendComand("A" & Chr(28) & "Telefono: " & tili & Chr(28))
                End If
            End If

            ' The note joins prdes and Tot_Desc with default number formatting, and the whole line
            ' is cut to 40 characters.
            If prdes > 0 Then
                HasSendComand("A" & Chr(28) & Left("** Descuento " & prdes & " % " & Tot_Desc, 40) & Chr(28))
            End If
            PFNerror = False
            retval = HasSendComand("E" & Chr(28) & "N")
            If retval < 0 Then
                HAS_CancelDoc()
                PFNerror = True
                Return False
            End If

            ' PFNerror is set to False just before the last command, and every failure above
            ' returns early, so reaching this test means the last command succeeded and
            ' HASGavetaRJ11 runs.
            If Not PFNerror Then
                HASGavetaRJ11()
                Return True
            End If
            Return False
        Catch ex As Exception
            ' Reached, for example, when CDbl cannot convert a grid cell. The user is told, and
            ' the document is cancelled; PFNerror is not set on this path.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            HAS_CancelDoc()
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Prints a credit note with the same command order, checks and cancellation rules as HASLegal.
    ''' Only the opening "@" command differs: an empty customer name becomes "Cliente", an empty ID
    ''' becomes "0", and three more fields follow with nota1, serialprt1 and the reshaped nota2.
    ''' </summary>
    Friend Function HASLegalNotaCr(ByVal det_Pago As String, ByVal Obji As Object, _
                                    ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, _
                                    ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, _
                                    ByVal clinti As String, ByVal cii As String, ByVal diri As String, _
                                    ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, _
                                    ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, _
                                    ByVal OtroLoco As String, _
                                    ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, _
                                    ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean

        Dim pig As DataGridView, SubTotal As Double
        pig = CType(Obji, DataGridView)
        PFNerror = False
        If Not HASCheckPrinter() Then
            Exit Function
        End If

        PFNerror = False

        ' These defaults exist only here and in HASLegalNDB; HASLegal sends the name and ID as
        ' given.
        If clinti = "" Then clinti = "Cliente"
        If cii = "" Then cii = "0"
        ' Joins the last two characters, characters 3–4, a slash and the first two, so "123456"
        ' becomes "5634/12".
        nota2 = Right(nota2, 2) & Mid(nota2, 3, 2) & "/" & Left(nota2, 2)

        Dim retval As Integer = HasSendComand("@" & Chr(28) & _
                               Left(clinti, 126) & Chr(28) & _
                               Left(cii, 30) & Chr(28) & _
                               nota1 & Chr(28) & _
                               serialprt1 & Chr(28) & _
                               nota2 & _
                               "")
        If retval < 0 Then
            HAS_CancelDoc()
            PFNerror = True
            Return False
        End If
        Try
            Dim ntaxCode As String
            ' Same per-row handling as HASLegal: column use, tax mapping, percentage discount and
            ' the 20-character description split under fis3.
            For i As Integer = 0 To pig.Rows.Count - 1
                If pig(5, i).Value = "EXENTO" Then
                    ntaxCode = "0000"
                ElseIf pig(5, i).Value = "IVA1" Then
                    ntaxCode = Format(Iva1, "00.00")
                ElseIf pig(5, i).Value = "IVA2" Then
                    ntaxCode = Format(Iva2, "00.00")
                ElseIf pig(5, i).Value = "IVA3" Then
                    ntaxCode = Format(Iva3, "00.00")
                Else
                    ntaxCode = "0000"
                End If
                SubTotal = CDbl(pig(3, i).Value) - (CDbl(pig(3, i).Value) * prdes / 100)
                Dim Uncoma As String = pig(2, i).Value
                Dim Uncoma2 As String = ""
                If fis1 = True Then Uncoma2 = pig(1, i).Value.ToString

                Dim largo As Integer = 20
                If fis3 = True And Uncoma.Length > largo + 2 Then
                    retval = HasSendComand("A" & Chr(28) & Left(Reemp(Uncoma), largo) & Chr(28))
                    If retval < 0 Then
                        HAS_CancelDoc()
                        PFNerror = True
                        Return False
                    End If
                    Uncoma = Mid(Uncoma, largo + 1, largo)
                End If

                Dim CantProd As String = CDbl(pig(0, i).Value)
                retval = HasSendComand("B" & Chr(28) & Left(Reemp(Uncoma), largo) & Chr(28) & CantProd & Chr(28) & SubTotal & _
                                           Chr(28) & ntaxCode & Chr(28) & "M" & Chr(28) & Uncoma2)
                If retval < 0 Then
                    HAS_CancelDoc()
                    PFNerror = True
                    Return False
                End If
            Next

            ' Service charge item built exactly as in HASLegal, with quantity "1.000" and no tax
            ' field.
            If Tot_Recargo > 0 Then
                Dim Forpercent As String
                Dim NumCant As String
                Forpercent = Format(prRec, "00.00")
                NumCant = Format(1, "0.000")
                retval = HasSendComand("B" & Chr(28) & "SERVICIO (" & Forpercent & " %)" & Chr(28) & NumCant & _
                   Chr(28) & Tot_Recargo & "")
                If retval < 0 Then
                    HAS_CancelDoc()
                    PFNerror = True
                    Return False
                End If
            End If

            PFNerror = False

            Dim Forma_Pagos1 As String, Forma_Pagos2 As String

            retval = HasSendComand("C")
            If retval < 0 Then
                HAS_CancelDoc()
                PFNerror = True
                Return False
            End If
            ' Payment code mapping identical to HASLegal; credit sales use code 5 with the
            ' FechaVence text.
            If Cond_pago = False Then
                Forma_Pagos1 = Reemp(det_Pago)
                If det_Pago = "Efectivo" Then
                    Forma_Pagos2 = "1"
                ElseIf det_Pago = "Debito" Then
                    Forma_Pagos2 = "2"
                ElseIf det_Pago = "Visa" Then
                    Forma_Pagos2 = "3"
                ElseIf det_Pago = "Master Card" Then
                    Forma_Pagos2 = "4"
                Else
                    Forma_Pagos2 = "5"
                End If
            Else
                Forma_Pagos1 = "Credito Vence el: " & Reemp(FechaVence)
                Forma_Pagos2 = "5"
            End If

            PFNerror = False

            retval = HasSendComand("D" & Chr(28) & Forma_Pagos1 & Chr(28) & Mipago1 & Chr(28) & "T" & Chr(28) & Forma_Pagos2)
            If retval < 0 Then
                HAS_CancelDoc()
                PFNerror = True
                Return False
            End If

            PFNerror = False

            retval = HasSendComand("E" & Chr(28) & "A")
            If retval < 0 Then
                HAS_CancelDoc()
                PFNerror = True
                Return False
            End If

            ' Unchecked address, phone and discount lines, as in HASLegal, printed only when diri
            ' has more than one character.
            If diri.Length > 1 Then
                retval = HasSendComand("A" & Chr(28) & Left("Direccion Fiscal", 40) & Chr(28))
                retval = HasSendComand("A" & Chr(28) & Reemp(Left(diri, 40)) & Chr(28))
                If diri.Length > 40 Then retval = HasSendComand("A" & Chr(28) & Mid(Reemp(diri), 41, 40) & Chr(28))
                If tili.Length > 1 Then
                    HasSendComand("A" & Chr(28) & "Telefono: " & tili & Chr(28))
                End If
            End If

            If prdes > 0 Then
                HasSendComand("A" & Chr(28) & Left("** Descuento " & prdes & " % " & Tot_Desc, 40) & Chr(28))
            End If
            PFNerror = False
            ' Only this final command's failure cancels the note; on success HASGavetaRJ11 runs
            ' and True is returned.
            retval = HasSendComand("E" & Chr(28) & "N")
            If retval < 0 Then
                HAS_CancelDoc()
                PFNerror = True
                Return False
            End If

            If Not PFNerror Then
                HASGavetaRJ11()
                Return True
            End If
            Return False
        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            HAS_CancelDoc()
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Prints a debit note. Its body matches HASLegalNotaCr line for line, including the "Cliente"
    ''' and "0" defaults and the five-field "@" command, so callers choose between the two only by
    ''' which method they call.
    ''' </summary>
    Friend Function HASLegalNDB(ByVal det_Pago As String, ByVal Obji As Object, _
                                    ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, _
                                    ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, _
                                    ByVal clinti As String, ByVal cii As String, ByVal diri As String, _
                                    ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, _
                                    ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, _
                                    ByVal OtroLoco As String, _
                                    ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, _
                                    ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean

        Dim pig As DataGridView, SubTotal As Double
        pig = CType(Obji, DataGridView)
        PFNerror = False
        If Not HASCheckPrinter() Then
            Exit Function
        End If

        PFNerror = False

        If clinti = "" Then clinti = "Cliente"
        If cii = "" Then cii = "0"
        ' Same nota2 reshaping as in HASLegalNotaCr: "123456" becomes "5634/12".
        nota2 = Right(nota2, 2) & Mid(nota2, 3, 2) & "/" & Left(nota2, 2)

        Dim retval As Integer = HasSendComand("@" & Chr(28) & _
                               Left(clinti, 126) & Chr(28) & _
                               Left(cii, 30) & Chr(28) & _
                               nota1 & Chr(28) & _
                               serialprt1 & Chr(28) & _
                               nota2 & _
                               "")
        If retval < 0 Then
            HAS_CancelDoc()
            PFNerror = True
            Return False
        End If
        Try
            Dim ntaxCode As String
            ' Row loop shared with the other fiscal methods; each failed "A" or "B" send cancels
            ' the note and sets PFNerror.
            For i As Integer = 0 To pig.Rows.Count - 1
                If pig(5, i).Value = "EXENTO" Then
                    ntaxCode = "0000"
                ElseIf pig(5, i).Value = "IVA1" Then
                    ntaxCode = Format(Iva1, "00.00")
                ElseIf pig(5, i).Value = "IVA2" Then
                    ntaxCode = Format(Iva2, "00.00")
                ElseIf pig(5, i).Value = "IVA3" Then
                    ntaxCode = Format(Iva3, "00.00")
                Else
                    ntaxCode = "0000"
                End If

                SubTotal = CDbl(pig(3, i).Value) - (CDbl(pig(3, i).Value) * prdes / 100)
                Dim Uncoma As String = pig(2, i).Value
                Dim Uncoma2 As String = ""
                If fis1 = True Then Uncoma2 = pig(1, i).Value.ToString

                Dim largo As Integer = 20
                ' Descriptions over 22 characters are split into a 20-character text line and an
                ' item holding characters 21–40, only when fis3 is True.
                If fis3 = True And Uncoma.Length > largo + 2 Then
                    retval = HasSendComand("A" & Chr(28) & Left(Reemp(Uncoma), largo) & Chr(28))
                    If retval < 0 Then
                        HAS_CancelDoc()
                        PFNerror = True
                        Return False
                    End If
                    Uncoma = Mid(Uncoma, largo + 1, largo)
                End If

                Dim CantProd As String = CDbl(pig(0, i).Value)
                retval = HasSendComand("B" & Chr(28) & Left(Reemp(Uncoma), largo) & Chr(28) & CantProd & Chr(28) & SubTotal & _
                                           Chr(28) & ntaxCode & Chr(28) & "M" & Chr(28) & Uncoma2)
                If retval < 0 Then
                    HAS_CancelDoc()
                    PFNerror = True
                    Return False
                End If
            Next

            If Tot_Recargo > 0 Then
                Dim Forpercent As String
                Dim NumCant As String
                Forpercent = Format(prRec, "00.00")
                NumCant = Format(1, "0.000")
                retval = HasSendComand("B" & Chr(28) & "SERVICIO (" & Forpercent & " %)" & Chr(28) & NumCant & _
                   Chr(28) & Tot_Recargo & "")
                If retval < 0 Then
                    HAS_CancelDoc()
                    PFNerror = True
                    Return False
                End If
            End If

            PFNerror = False

            Dim Forma_Pagos1 As String, Forma_Pagos2 As String

            retval = HasSendComand("C")
            If retval < 0 Then
                HAS_CancelDoc()
                PFNerror = True
                Return False
            End If
            ' Payment text and code chosen as in HASLegal, from the exact det_Pago name or from
            ' Cond_pago for credit.
            If Cond_pago = False Then
                Forma_Pagos1 = Reemp(det_Pago)
                If det_Pago = "Efectivo" Then
                    Forma_Pagos2 = "1"
                ElseIf det_Pago = "Debito" Then
                    Forma_Pagos2 = "2"
                ElseIf det_Pago = "Visa" Then
                    Forma_Pagos2 = "3"
                ElseIf det_Pago = "Master Card" Then
                    Forma_Pagos2 = "4"
                Else
                    Forma_Pagos2 = "5"
                End If
            Else
                Forma_Pagos1 = "Credito Vence el: " & Reemp(FechaVence)
                Forma_Pagos2 = "5"
            End If

            PFNerror = False

            retval = HasSendComand("D" & Chr(28) & Forma_Pagos1 & Chr(28) & Mipago1 & Chr(28) & "T" & Chr(28) & Forma_Pagos2)
            If retval < 0 Then
                HAS_CancelDoc()
                PFNerror = True
                Return False
            End If

            PFNerror = False

            retval = HasSendComand("E" & Chr(28) & "A")
            If retval < 0 Then
                HAS_CancelDoc()
                PFNerror = True
                Return False
            End If

            ' These extra lines are sent without checking their results, so they cannot trigger
            ' HAS_CancelDoc.
            If diri.Length > 1 Then
                retval = HasSendComand("A" & Chr(28) & Left("Direccion Fiscal", 40) & Chr(28))
                retval = HasSendComand("A" & Chr(28) & Reemp(Left(diri, 40)) & Chr(28))
                If diri.Length > 40 Then retval = HasSendComand("A" & Chr(28) & Mid(Reemp(diri), 41, 40) & Chr(28))
                If tili.Length > 1 Then
                    HasSendComand("A" & Chr(28) & "Telefono: " & tili & Chr(28))
                End If
            End If

            If prdes > 0 Then
                HasSendComand("A" & Chr(28) & Left("** Descuento " & prdes & " % " & Tot_Desc, 40) & Chr(28))
            End If
            PFNerror = False
            ' Only the failure of this last command cancels at this point; after it, PFNerror is
            ' False on every path that continues.
            retval = HasSendComand("E" & Chr(28) & "N")

            If retval < 0 Then
                HAS_CancelDoc()
                PFNerror = True
                Return False
            End If

            If Not PFNerror Then
                HASGavetaRJ11()
                Return True
            End If
            Return False
        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            HAS_CancelDoc()
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Sends "H", which every text-slip method calls first. Each of those methods returns False
    ''' when it fails, before entering its own Try block.
    ''' </summary>
    Friend Function HAS_AbrirDNF() As Boolean
        Try
            Dim status As Integer
            status = HasSendComand("H")
            Threading.Thread.Sleep(10)
            If status = 0 Then Return True Else Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends "J" with "E" to end the text block started by HAS_AbrirDNF. Its result is what each
    ''' slip method returns, while most of the HAS_TextoNF results before it are ignored.
    ''' HASStatusError also calls it for status "02".
    ''' </summary>
    Friend Function HAS_CerrarDNF() As Boolean
        Try
            Dim status As Integer
            status = HasSendComand("J" & Chr(28) & "E")
            Threading.Thread.Sleep(10)
            If status = 0 Then Return True Else Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends one line with command "I", cut to 42 characters regardless of the isizes width the
    ''' caller laid it out for. Returns True only when HasSendComand returned 0.
    ''' </summary>
    Friend Function HAS_TextoNF(ByVal edlinea As String) As Boolean
        Try
            Dim status As Integer
            status = HasSendComand("I" & Chr(28) & Left(edlinea, 42))
            Threading.Thread.Sleep(1)
            If status = 0 Then Return True Else Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints a receipt from one tab-separated record. By the labels each field follows: 0 concept,
    ''' 2 name, 3 and 1 identifiers, 4 document and 8 its amount, 5 and 6 initial debt and its date,
    ''' 7 current debt basis, 9 payment form. A record with fewer than ten fields throws inside the
    ''' Try, and the slip is cancelled. Each line is cut to isizes characters.
    ''' </summary>
    Friend Function HASReciboPago(ByVal detmon As String, ByVal isizes As Short) As Boolean
        Dim retval As Boolean
        retval = HAS_AbrirDNF()
        If retval = False Then Return False
        Try
            Dim _A() As String = New String(12) {}

            ' In VB string comparison an empty string also equals Nothing, so an empty record
            ' cancels the slip right after it was opened.
            If detmon = Nothing Then
                HAS_CancelDoc()
                Return False
            End If
            _A = Split(detmon, Chr(9))

            ' None of these line results are checked; only HAS_CerrarDNF decides the return value.
            HAS_TextoNF("RECIBO")
            HAS_TextoNF(StrDup(isizes, "-"))

            HAS_TextoNF("   Hemos recibido de:")
            HAS_TextoNF(Left(_A(2).ToUpper, isizes))
            HAS_TextoNF(Left(IDpais.ToString & ": " & _A(3).ToUpper & "  ID " & _A(1), isizes))
            HAS_TextoNF(Left("Por concepto de: " & _A(0).ToUpper, isizes))
            HAS_TextoNF(Left("Documento #: " & _A(4).ToUpper & " Por " & Mone.ToString & _A(8), isizes))
            HAS_TextoNF(Left("Deuda Inicial " & Mone.ToString & _A(5).ToUpper & ", Del: " & _A(6), isizes))
            ' Current debt is field 7 minus field 8, rounded to decTot decimals, with a
            ' non-numeric field 8 counting as 0: 100 and 30 print 70. The line is skipped when
            ' field 7 is not numeric.
            If IsNumeric(_A(7)) Then
                Dim deuda, abono As Double
                deuda = _A(7) : If IsNumeric(_A(8)) Then abono = _A(8) Else abono = 0
                HAS_TextoNF(Left("Deuda Actual " & Mone.ToString & Math.Round(deuda - abono, decTot), isizes))
            End If
            HAS_TextoNF("                       ")
            HAS_TextoNF(Left("Forma de Pago: " & _A(9).ToUpper, isizes))

            HAS_TextoNF("     ")
            HAS_TextoNF("Firma")
            HAS_TextoNF("Sello")
            retval = HAS_CerrarDNF()
            If retval = False Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            HAS_CancelDoc() : Return False
        End Try

    End Function

    ''' <summary>
    ''' Prints a shift report as a text slip. Company details come from shared globals, times and
    ''' dates come from labels on the main and info forms, then there is one row per line of the
    ''' info.db1 grid, followed by two totals parsed from info.lbltotalventa and info.txtcaja. A
    ''' non-numeric cell or total makes CDbl throw, and the slip is cancelled.
    ''' </summary>
    Friend Function HASOPERADOR(ByVal isizes As Short) As Boolean
        Dim retval As Boolean
        retval = HAS_AbrirDNF()
        If retval = False Then
            Return False
        End If
        Try
            HAS_TextoNF(NombreEmpresa.ToString)
            HAS_TextoNF(IDpais.ToString & " " & RifEmpresa.ToString)
            HAS_TextoNF(DirEmpresa.ToString)
            HAS_TextoNF(TelEmpresa.ToString)
            HAS_TextoNF("Fecha: " & main.lblfecaja.Text)
            HAS_TextoNF(StrDup(isizes, "-"))
            HAS_TextoNF(Left("INFORME OPERADOR " & UsuarioDiario, isizes))
            HAS_TextoNF(StrDup(isizes, "-"))
            HAS_TextoNF("Hora de Inicio " & info.Label2.Text)
            HAS_TextoNF("Hora de Cierre " & main.lblhora.Text)
            HAS_TextoNF("Fecha de Inicio " & info.Label4.Text)
            HAS_TextoNF("Fecha de cierre " & main.lblfecaja.Text)
            HAS_TextoNF("Equipo " & YoSoy)
            HAS_TextoNF(StrDup(isizes, "-"))
            ' Two-column layout used by the slip methods: the label is padded and cut to
            ' isizes-18, then one space, then the amount right-aligned in 17 characters. With
            ' isizes 40 that is 22 + 1 + 17 = 40 characters. An isizes below 18 gives Left a
            ' negative length, which throws.
            HAS_TextoNF(Left("Descripción" & Space(isizes), isizes - 18) & " " & Right(Space(17) & "Monto", 17))
            HAS_TextoNF(StrDup(isizes, "-"))
            For i As Integer = 0 To info.db1.RowCount - 1
                HAS_TextoNF(Left(info.db1(0, i).Value & Space(isizes), isizes - 18) & " " & _
                Right(Space(17) & Mone.ToString & Format(CDbl(info.db1(1, i).Value), "#,##0.00"), 17))
            Next
            HAS_TextoNF(Left("Totales " & Space(isizes), isizes - 18) & " " & _
                Right(Space(17) & Mone.ToString & Format(CDbl(info.lbltotalventa.Text), "#,##0.00"), 17))
            HAS_TextoNF(Left("Totales en Caja " & Space(isizes), isizes - 18) & " " & _
                Right(Space(17) & Mone.ToString & Format(CDbl(info.txtcaja.Text), "#,##0.00"), 17))

            retval = HAS_CerrarDNF()
            If retval = False Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            HAS_CancelDoc()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints an order slip with the order number, a total from n1, n2 after the IDpais label, n3
    ''' as customer and the station name YoSoy. Only HAS_CerrarDNF's result is returned.
    ''' </summary>
    Friend Function HASPedidos(ByVal npedido As String, ByVal n1 As String, ByVal n2 As String, ByVal n3 As String, _
                               ByVal n4 As String, ByVal n5 As String, ByVal n6 As String, ByVal isizes As Short) As Boolean
        Dim retval As Boolean
        retval = HAS_AbrirDNF()
        If retval = False Then Return False
        Try
            HAS_TextoNF("PEDIDO #: " & npedido)
            HAS_TextoNF(StrDup(isizes, "-"))
            ' Replacing a non-numeric n1 with 0 keeps the CDbl below from throwing.
            If Not IsNumeric(n1) Then n1 = 0
            HAS_TextoNF(Left("TOTAL: " & Space(isizes), isizes - 18) & " " & _
                    Right(Space(17) & Mone.ToString & Format(CDbl(n1), "#,##0.00"), 17))
            HAS_TextoNF(Left(IDpais.ToString & ": " & n2, isizes))
            HAS_TextoNF(Left("CLIENTE: " & n3, isizes))
            HAS_TextoNF("EQUIPO: " & YoSoy)
            retval = HAS_CerrarDNF()
            If retval = False Then
                Return False
            End If
            Return True
        Catch ex As Exception
            HAS_CancelDoc()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sends command "x" with the three rates formatted with two decimals, a fourth rate fixed at
    ''' "0.00", and the constant last field "4571"; t1 16 becomes "16.00". The call waits 700 ms
    ''' before the result is tested.
    ''' </summary>
    Friend Function HASCambiatasasIval(ByVal t1 As Double, ByVal t2 As Double, ByVal t3 As Double) As Boolean
        Try
            Dim retval As Integer
            Dim tNew1, tNew2, tNew3, tNew4 As String
            tNew1 = Format(t1, "0.00") : tNew2 = Format(t2, "0.00") : tNew3 = Format(t3, "0.00")
            tNew4 = Format(0, "0.00")

            retval = HasSendComand("x" & Chr(28) & tNew1 & Chr(28) & tNew2 & Chr(28) & tNew3 & Chr(28) & tNew4 & Chr(28) & "4571")
            Threading.Thread.Sleep(700)
            If retval = 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox("Ha ocurrido un error", MsgBoxStyle.Information, "Respuesta de Impresora")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reshapes both values before sending "X". The date loses its slashes and is reordered as in
    ''' HASReport_FechaZeta, so "12/34/56" becomes "563412". The time loses its colons, keeps four
    ''' digits and gets "00" appended, so "12:34" and "12:34:56" both become "123400".
    ''' </summary>
    Friend Function HASCambiarFecha(ByVal cfecha As String, ByVal chora As String) As Boolean
        Try
            Dim retval As Integer
            cfecha = Replace(cfecha, "/", "") : cfecha = Right(cfecha, 2) & Mid(cfecha, 3, 2) & Left(cfecha, 2)
            chora = Replace(chora, ":", "") : chora = Left(chora, 4) & "00"

            retval = HasSendComand("X" & Chr(28) & cfecha & Chr(28) & chora)
            Threading.Thread.Sleep(700)
            If retval = 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox("Ha ocurrido un error", MsgBoxStyle.Information, "Respuesta de Impresora")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints a preview of the grid as a text slip. With PCS False it is headed "P R E S U P U E S
    ''' T O", rows show quantity, description and the column 4 amount, and totals follow. With PCS
    ''' True it is headed "DETALLE DE CUENTA", rows show only quantity and description, and no
    ''' totals print. Rows with zero or negative quantity print just their description, and both
    ''' variants end with the same footer lines.
    ''' </summary>
    Friend Function HASPreliminar(ByVal MesOx As String, ByVal Obji As Object, _
                                 ByVal SubTotal As Double, ByVal b1 As Double, ByVal SubEx As Double, ByVal i1a As Double, _
                                 ByVal TTotal As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, _
                                 ByVal TporOtrIva As Double, ByVal Tot_imp4 As Double, _
                                 ByVal FechaEmite As String, ByVal PCS As Boolean, ByVal isizes As Integer) As Boolean


        Dim pig As DataGridView = CType(Obji, DataGridView)
        HASPreliminar = False
        Dim retval As Boolean
        retval = HAS_AbrirDNF()
        If retval = False Then
            Return False
        End If
        Try
            Dim gani As String, gani2 As String
            If PCS = False Then
                HAS_TextoNF(Left("P R E S U P U E S T O", isizes))
            Else
                HAS_TextoNF(Left("DETALLE DE CUENTA ", isizes))
            End If
            HAS_TextoNF(Left(MesOx, isizes))

            HAS_TextoNF(StrDup(isizes, "-"))
            HAS_TextoNF(StrDup(isizes, "-"))

            For i As Integer = 0 To pig.Rows.Count - 1
                If CDbl(pig(0, i).Value) <= 0 Then
                    HAS_TextoNF(Left(pig(2, i).Value, isizes))
                Else
                    If PCS = False Then
                        HAS_TextoNF(Left(pig(0, i).Value & " " & pig(2, i).Value & Space(isizes), isizes - 18) & " " & _
                            Right(Space(17) & Mone.ToString & Format(CDbl(pig(4, i).Value), "#,##0.00"), 17))
                    Else
                        HAS_TextoNF(Left(pig(0, i).Value & " " & pig(2, i).Value, isizes))
                    End If
                End If
            Next
            HAS_TextoNF(StrDup(isizes, "-"))
            If PCS = False Then
                HAS_TextoNF(Left("SUBTTL " & Space(isizes), isizes - 18) & " " & _
                Right(Space(17) & Mone.ToString & Format(SubTotal, "#,##0.00"), 17))
                If prRec > 0 Then
                    gani = Format(prRec, "00.00")
                    HAS_TextoNF(Left("SERVICIO " & gani & " % " & Space(isizes), isizes - 18) & " " & _
                        Right(Space(17) & Mone.ToString & Format(Tot_Recargo, "#,##0.00"), 17))
                End If
                ' The extra tax line appears only when MyCodeCountry is 170 and Tot_imp4 is
                ' positive.
                If MyCodeCountry = 170 Then
                    If Tot_imp4 > 0 Then
                        gani2 = Format(TporOtrIva, "00.00")
                        HAS_TextoNF(Left(" IM NAC CONS " & gani2 & " % " & Space(isizes), isizes - 18) & " " & _
                            Right(Space(17) & Mone.ToString & Format(Tot_imp4, "#,##0.00"), 17))
                    End If
                End If
                ' The base and tax lines use the Iva1 rate and are printed whenever SubTotal is
                ' positive.
                If SubTotal > 0 Then

                    HAS_TextoNF(Left("BI G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & _
                        Right(Space(17) & Mone.ToString & Format(b1, "#,##0.00"), 17))
                    HAS_TextoNF(Left("IVA G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & _
                        Right(Space(17) & Mone.ToString & My_Formati(i1a, "#,##0.00", 0), 17))

                End If
                If SubEx > 0 Then
                    HAS_TextoNF(Left("TOTAL EXENTO " & Space(isizes), isizes - 18) & " " & _
                       Right(Space(17) & Mone.ToString & Format(SubEx, "#,##0.00"), 17))
                End If
                HAS_TextoNF(Left("TOTAL " & Space(isizes), isizes - 18) & " " & _
                       Right(Space(17) & Mone.ToString & Format(TTotal, "#,##0.00"), 17))

                HAS_TextoNF(StrDup(isizes, "-"))

            End If

            HAS_TextoNF(" No valido como factura ")
            ' Underscore fields are sized to the width. "Cliente " plus isizes-9 underscores gives
            ' isizes-1 characters. IDpais, a space and isizes-(length+1) underscores give exactly
            ' isizes: with isizes 40 and a three-letter IDpais that is 3 + 1 + 36.
            HAS_TextoNF("Cliente " & StrDup(isizes - 9, "_"))
            HAS_TextoNF(IDpais.ToString & " " & StrDup(isizes - (IDpais.Length + 1), "_"))
            HAS_TextoNF("  ")
            ' mensajePre is printed only when it holds more than one character, cut to isizes.
            If mensajePre.Length > 1 Then HAS_TextoNF(Left(mensajePre.ToString, isizes))

            retval = HAS_CerrarDNF()
            If retval = False Then
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            HAS_CancelDoc()
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Prints a delivery slip from a "|"-separated detalles string, using field 0 as recipient,
    ''' field 2 as address and field 3 as dispatcher, plus one line per grid row. retval is chained,
    ''' so after the first failed line the guarded lines are skipped, yet HAS_CerrarDNF is still
    ''' sent and alone decides the result. A detalles string with fewer than four fields throws, and
    ''' the slip is cancelled.
    ''' </summary>
    Friend Function HAS_Delivery(ByVal detalles As String, ByVal Obji As Object, _
                                 ByVal Totalapagar As Double, ByVal fechaemite As String, ByVal isizes As Integer) As Boolean

        HAS_Delivery = False
        Dim pig As DataGridView = CType(Obji, DataGridView)
        Dim retval As Boolean
        retval = HAS_AbrirDNF()
        If retval = False Then
            Return False
        End If
        Try
            Dim A() As String = Split(detalles, "|", , CompareMethod.Binary)

            ' Each guarded line runs only while every earlier line succeeded.
            If retval Then retval = HAS_TextoNF(Left(":: DELIVERY - DESPACHO A DOMICILIO ::", isizes))
            If retval Then retval = HAS_TextoNF(StrDup(isizes, "-"))
            If retval Then retval = HAS_TextoNF(Left(" Fecha: " & fechaemite, isizes))
            If retval Then retval = HAS_TextoNF(Left("  Hora: " & Format(TimeOfDay, "hh:mm tt"), isizes))
            If retval Then retval = HAS_TextoNF(Left("Recibe: " & A(0), isizes))
            ' Long recipients continue on a second line. "Recibe: " takes 8 columns, so the first
            ' line holds isizes-8 characters, and the rest starts at character isizes-7. With
            ' isizes 40, characters 1–32 print first and up to 40 more from character 33.
            If A(0).Length > isizes - 8 Then
                If retval Then retval = HAS_TextoNF(Mid(A(0), isizes - 7, isizes))
            End If
            If retval Then retval = HAS_TextoNF(Left("Despachar en: " & A(2), isizes))
            ' The address wraps over up to three lines the same way. "Despachar en: " takes 14
            ' columns, so with isizes 40 the lines hold characters 1–26, 27–66, and from 67
            ' onward.
            If A(2).Length > isizes - 14 Then
                If retval Then retval = HAS_TextoNF(Mid(A(2), isizes - 13, isizes))
            End If
            If A(2).Length > isizes - 14 + isizes Then
                If retval Then retval = HAS_TextoNF(Mid(A(2), isizes - 14 + isizes + 1, isizes))
            End If

            If retval Then retval = HAS_TextoNF(StrDup(isizes, "-"))
            If retval Then retval = HAS_TextoNF(Left("[- Productos Despachados en Pedido -]", isizes))
            If retval Then retval = HAS_TextoNF(StrDup(isizes, "-"))

            Dim i As Integer
            For i = 0 To pig.Rows.Count - 1
                ' Quantity, a dash and the description, padded and cut to isizes.
                If retval Then retval = HAS_TextoNF(Left(pig(0, i).Value & "-" & pig(2, i).Value & _
                                  Space(isizes - 14), isizes))

                ' Columns 12 to 14 hold optional "|"-separated extras, and field 1 of each
                ' non-empty one prints after "*** ", cut to 40 characters. A null cell compares
                ' equal to "" and is skipped. A value with no "|" has no field 1 and throws, which
                ' cancels the slip.
                If pig(12, i).Value <> "" Then
                    Dim A12() As String = Split(pig(12, i).Value, "|", , CompareMethod.Binary)
                    If retval Then retval = HAS_TextoNF("*** " & Left(A12(1), 40))
                End If
                If pig(13, i).Value <> "" Then
                    Dim A12() As String = Split(pig(13, i).Value, "|", , CompareMethod.Binary)
                    If retval Then retval = HAS_TextoNF("*** " & Left(A12(1), 40))
                End If
                If pig(14, i).Value <> "" Then
                    Dim A13() As String = Split(pig(14, i).Value, "|", , CompareMethod.Binary)
                    If retval Then retval = HAS_TextoNF("*** " & Left(A13(1), 40))
                End If
            Next

            If retval Then retval = HAS_TextoNF(StrDup(isizes, "-"))
            If retval Then retval = HAS_TextoNF(Left("Total Pedido " & Mone.ToString & " " & Totalapagar, isizes))
            ' Leaves an underscore field of isizes-24 characters after the currency on the
            ' delivery-cost line.
            If retval Then retval = HAS_TextoNF(Left("Costo del Despacho " & Mone.ToString & StrDup(isizes - 24, "_"), isizes))
            If retval Then retval = HAS_TextoNF(Left("Despachado por: " & A(3).ToUpper, isizes))
            If retval Then retval = HAS_TextoNF("  ")
            ' This blank line is sent even when retval is already False.
            If HAS_TextoNF("  ") = False Then
                i += 1
            End If

            retval = HAS_CerrarDNF()
            If retval = False Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            HAS_CancelDoc()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints a tip slip for nmeson with Totalpropina and document number ndoc, sending the heading
    ''' line twice. Lines are chained through retval as in HAS_Delivery, and HAS_CerrarDNF's result
    ''' is returned.
    ''' </summary>
    Friend Function HAS_Propina(ByVal nmeson As String, ByVal Totalpropina As Double, _
                               ByVal fechaemite As String, ByVal ndoc As String, ByVal isizes As Integer) As Boolean
        Dim retval As Boolean
        retval = HAS_AbrirDNF()
        HAS_Propina = False
        If retval = False Then
            Return False
        End If
        Try
            If retval Then retval = HAS_TextoNF(Left(":: RECIBI PROPINA ::", isizes))
            If retval Then retval = HAS_TextoNF(Left(":: RECIBI PROPINA ::", isizes))
            If retval Then retval = HAS_TextoNF(StrDup(isizes, "-"))
            If retval Then retval = HAS_TextoNF(Left(" Fecha: " & fechaemite, isizes))
            If retval Then retval = HAS_TextoNF(Left("  Hora: " & Format(TimeOfDay, "hh:mm tt"), isizes))
            If retval Then retval = HAS_TextoNF(Left("Recibe: " & nmeson, isizes))
            If retval Then retval = HAS_TextoNF(StrDup(isizes, "-"))
            If retval Then retval = HAS_TextoNF(Left("Total Propina " & Mone.ToString & " " & Totalpropina, isizes))
            If retval Then retval = HAS_TextoNF(Left("Por documento # " & ndoc, isizes))
            If retval Then retval = HAS_TextoNF("  ")

            retval = HAS_CerrarDNF()
            If retval = False Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            HAS_CancelDoc()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reprints a document as a "COPIA" text slip. It prints customer data, then a heading chosen
    ''' by itipo (0 invoice, 1 credit note, anything else debit note) with nrft padded to eight
    ''' digits. Then come one or two lines per grid row and the summary lines: subtotal, discount,
    ''' service, optional extra tax, exempt total, up to three bases with their taxes, MontoApagar
    ''' as total, and the payment line. Only the "COPIA" line and HAS_CerrarDNF are checked.
    ''' </summary>
    Friend Function HASCopiaFull(ByVal nrft As Integer, ByVal det_Pago As String, ByVal Obji As Object, _
                                ByVal SubTotal As Double, ByVal MontoApagar As Double, ByVal prdes As Double, _
                                ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, _
                                ByVal TporOtrIva As Double, ByVal Tot_imp4 As Double, ByVal Cond_pago As Boolean, _
                                ByVal clinti As String, ByVal cii As String, ByVal diri As String, _
                                ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, _
                                ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, _
                                ByVal OtroLoco As String, ByVal Mipago As Double, ByVal mensajeNuevo As String, _
                                ByVal PedNum As Integer, ByVal b1 As Double, ByVal b2 As Double, ByVal b3 As Double, _
                                ByVal be As Double, ByVal i1 As Double, ByVal i2 As Double, ByVal i3 As Double, _
                                ByVal isizes As Short, ByVal itipo As Short, ByVal nota1 As String, ByVal nota2 As String, _
                                ByVal serialprt1 As String) As Boolean

        Dim pig As DataGridView = CType(Obji, DataGridView)
        Dim Impuestos As String
        Dim Retorno As Double

        Dim retval As Boolean
        retval = HAS_AbrirDNF()
        If retval = False Then
            Return False
        End If
        Try
            Dim S_Formt As Double, Gani, Gani2 As String
            Dim Forma_Pagos1 As String, Forma_Pagos2 As String

            ' A failure on this first line returns False with the text block left open.
            retval = HAS_TextoNF("COPIA")

            If retval = False Then
                Return False
            End If
            ' An empty string also equals Nothing, so empty fields are skipped. A name longer than
            ' isizes-9 continues, upper-cased, from character isizes-8 on the next line. An
            ' address longer than isizes continues from character isizes+1.
            If Not clinti = Nothing Then HAS_TextoNF("CLIENTE: " & Left(clinti, isizes - 9))
            If Not clinti = Nothing AndAlso clinti.Length > isizes - 9 Then HAS_TextoNF(Mid(UCase(clinti), isizes - 9 + 1, isizes))
            If Not cii = Nothing Then HAS_TextoNF(Left(IDpais.ToString & ": " & cii, isizes))
            If Not diri = Nothing Then HAS_TextoNF(Left(diri, isizes))
            If Not diri = Nothing AndAlso diri.Length > isizes Then HAS_TextoNF(Mid(diri, isizes + 1, isizes))
            If Not tili = Nothing Then HAS_TextoNF(Left("Tlf: " & tili, isizes))

            Forma_Pagos1 = ""
            ' The first part is cut to 19 characters plus two spaces, 21 in all, and the seller
            ' part to isizes-21, so the line stays within isizes.
            Forma_Pagos1 = Left(mensajeNuevo & " " & PedNum, 19) & "  "
            If vendedor.Length > 2 Then
                Forma_Pagos1 &= Left("Vend: " & vendedor, isizes - 21)
            End If
            HAS_TextoNF(Forma_Pagos1)
            If Cond_pago Then HAS_TextoNF(Left("VENTA A CREDITO, Vence: " & FechaVence, isizes)) Else HAS_TextoNF("VENTA DE CONTADO")

            If itipo = 0 Then
                ' Headings right-align the number. "FACTURA: " (9 characters) plus isizes-17
                ' spaces plus eight digits is exactly isizes, and the 16-character note headings
                ' use isizes-24 spaces for the same width. nrft 125 prints as "00000125".
                HAS_TextoNF("FACTURA: " & Space(isizes - 17) & Format(nrft, "00000000"))
                HAS_TextoNF("FECHA: " & FechaEmite)
            ElseIf itipo = 1 Then
                HAS_TextoNF("NOTA DE CREDITO " & Space(isizes - 24) & Format(nrft, "00000000"))
                HAS_TextoNF("FECHA: " & FechaEmite)
                ' Above 77 columns the affected-invoice details share one line; otherwise they
                ' take three.
                If isizes > 77 Then
                    HAS_TextoNF(Left("FACT. AFECT: " & nota1 & " DE FECHA: " & nota2 & " SERIAL IMPR: " & serialprt1, isizes))
                Else
                    HAS_TextoNF(Left("FACTURA AFECTADA: " & nota1, isizes))
                    HAS_TextoNF(Left("DE FECHA: " & nota2, isizes))
                    HAS_TextoNF(Left("SERIAL IMPRESORA: " & serialprt1, isizes))
                End If
            Else
                HAS_TextoNF("NOTA DE DEBITO: " & Space(isizes - 24) & Format(nrft, "00000000"))
                HAS_TextoNF("FECHA: " & FechaEmite)
                If isizes > 77 Then
                    HAS_TextoNF(Left("FACT. AFECT: " & nota1 & " DE FECHA: " & nota2 & " SERIAL IMPR: " & serialprt1, isizes))
                Else
                    HAS_TextoNF(Left("FACTURA AFECTADA: " & nota1, isizes))
                    HAS_TextoNF(Left("DE FECHA: " & nota2, isizes))
                    HAS_TextoNF(Left("SERIAL IMPRESORA: " & serialprt1, isizes))
                End If


            End If
            HAS_TextoNF(StrDup(isizes, "-"))

            For i As Integer = 0 To pig.Rows.Count - 1
                If pig(5, i).Value = "EXENTO" Then
                    Impuestos = "(E)"
                ElseIf pig(5, i).Value = "IVA1" Then
                    Impuestos = Iva1 & "%"
                ElseIf pig(5, i).Value = "IVA2" Then
                    Impuestos = Iva2 & "%"
                ElseIf pig(5, i).Value = "IVA3" Then
                    Impuestos = Iva3 & "%"
                Else
                    Impuestos = "(E)"
                End If
                ' Retorno is the line total, price times quantity: 12.50 × 2 gives 25.00. Gani
                ' marks taxed rows "(G)" and exempt or unknown-label rows "(E)".
                S_Formt = CDbl(pig(3, i).Value)
                Retorno = S_Formt * CDbl(pig(0, i).Value)
                Gani2 = pig(2, i).Value : If fis1 = True Then Gani2 = pig(1, i).Value.ToString & "-" & pig(2, i).Value
                Gani = "(G)" : If Impuestos = "(E)" Then Gani = "(E)"
                ' Rows with zero or negative quantity print only their description, cut to isizes.
                If CDbl(pig(0, i).Value) <= 0 Then
                    HAS_TextoNF(Left(Gani2, isizes))
                Else
                    ' Wide rows are 9 + 1 + 38 + 1 + 3 + 1 + 13 + 1 + 13 = 80 characters: quantity
                    ' rounded to three decimals, description, tax mark, price, and line total.
                    If isizes > 77 Then
                        HAS_TextoNF(Right(Space(9) & Math.Round(CDbl(pig(0, i).Value), 3), 9) & " " & _
                            Left(Gani2.ToUpper & Space(38), 38) & " " & Gani & " " & _
                            Right(Space(13) & Format(S_Formt, "#,##0.00"), 13) & " " & _
                            Right(Space(13) & Format(Retorno, "#,##0.00"), 13))
                    Else
                        ' In the narrow layout a quantity of exactly 1 fits on one line of
                        ' isizes-1 characters using the column 4 amount. Other quantities print
                        ' "quantity x price" and then the description with its mark.
                        If CDbl(pig(0, i).Value) = 1 Then
                            HAS_TextoNF(Left(Gani2 & Space(isizes), isizes - 23) & " " & Gani & " " & _
                                Right(Space(17) & Mone.ToString & Format(CDbl(pig(4, i).Value), "#,##0.00"), 17))
                        Else
                            HAS_TextoNF(Math.Round(CDbl(pig(0, i).Value), 3) & " x " & Mone.ToString & Format(S_Formt, "#,##0.00"))
                            HAS_TextoNF(Left(Gani2, isizes - 4) & " " & Gani)
                        End If

                    End If

                End If
            Next

            HAS_TextoNF(StrDup(isizes, "-"))
            HAS_TextoNF(Left("SUBTTL " & Space(isizes), isizes - 18) & " " & _
                   Right(Space(17) & Mone.ToString & Format(SubTotal, "#,##0.00"), 17))
            HAS_TextoNF(StrDup(isizes, "-"))

            If prdes > 0 Then
                Gani = Format(prdes, "00.00")
                HAS_TextoNF(Left("DESCUENTO " & Gani & Space(isizes), isizes - 18) & " " & _
                    Right(Space(17) & Mone.ToString & Format(Tot_Desc, "#,##0.00"), 17))
            End If
            If prRec > 0 Then
                Gani = Format(prRec, "00.00")
                HAS_TextoNF(Left("SERVICIO " & Gani & Space(isizes), isizes - 18) & " " & _
                    Right(Space(17) & Mone.ToString & Format(Tot_Recargo, "#,##0.00"), 17))
            End If
            If MyCodeCountry = 170 Then
                If Tot_imp4 > 0 Then
                    Gani2 = Format(TporOtrIva, "00.00")
                    HAS_TextoNF(Left(" IM NAC CONS " & Gani2 & " % " & Space(isizes), isizes - 18) & " " & _
                        Right(Space(17) & Mone.ToString & Format(Tot_imp4, "#,##0.00"), 17))
                End If
            End If
            ' Each of these lines prints only when its own base is positive. Tax amounts go
            ' through My_Formati, while bases use Format.
            If be > 0 Then
                HAS_TextoNF(Left("TOTAL EXENTO " & Space(isizes), isizes - 18) & " " & _
                    Right(Space(17) & Mone.ToString & Format(be, "#,##0.00"), 17))
            End If

            If b1 > 0 Then
                HAS_TextoNF(Left("BI G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & _
                    Right(Space(17) & Mone.ToString & Format(b1, "#,##0.00"), 17))
                HAS_TextoNF(Left("IVA G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & _
                    Right(Space(17) & Mone.ToString & My_Formati(i1, "#,##0.00", 0), 17))
            End If
            If b2 > 0 Then
                HAS_TextoNF(Left("BI G (" & Format(Iva2, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & _
                    Right(Space(17) & Mone.ToString & Format(b2, "#,##0.00"), 17))
                HAS_TextoNF(Left("IVA G (" & Format(Iva2, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & _
                    Right(Space(17) & Mone.ToString & My_Formati(i2, "#,##0.00", 0), 17))
            End If
            If b3 > 0 Then
                HAS_TextoNF(Left("BI G (" & Format(Iva3, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & _
                    Right(Space(17) & Mone.ToString & Format(b3, "#,##0.00"), 17))
                HAS_TextoNF(Left("IVA G (" & Format(Iva3, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & _
                    Right(Space(17) & Mone.ToString & My_Formati(i3, "#,##0.00", 0), 17))
            End If
            HAS_TextoNF(StrDup(isizes, "-"))
            HAS_TextoNF(Left("TOTAL " & Space(isizes), isizes - 18) & " " & _
                Right(Space(17) & Mone.ToString & Format(MontoApagar, "#,##0.00"), 17))
            HAS_TextoNF(StrDup(isizes, "-"))
            ' The last line is "VENTA CREDITO" for credit sales; otherwise it is det_Pago as
            ' passed.
            If Cond_pago = True Then
                HAS_TextoNF("VENTA CREDITO")
            Else
                HAS_TextoNF(det_Pago)
            End If

            retval = HAS_CerrarDNF()
            If retval = False Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            ' Any exception, such as a grid cell CDbl cannot convert, shows this message and
            ' cancels the slip.
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical, "Error al imprimir")
            HAS_CancelDoc()
            Return False
        End Try
    End Function

End Class
