' Drives a fiscal printer through FPCTRL.DLL and keeps the results in shared state. Each call sets
' or clears the shared PFNerror flag, and BMC_Inicia closes and then reopens the port before other
' commands are sent. The upload routines write report or status files under RLocaL + "Others\".
' BMC_funciones and BMC_funcionesN then cut fixed-width fields out of those files into Pfdate,
' pftime, SerialMaquinaN and the next document counters. BMC_fechaPrinter compares the Pfdate that
' BMC_funciones stored with the program's date, and BMC_Operador prints a free-form operator
' report line by line.
Imports System.Text
Imports System.Runtime.InteropServices
Partial Public Class BMC
    ''' <summary>
    ''' Plain Declare statements pass String arguments as ANSI, and each Boolean result is the only
    ''' success signal the wrappers below check.
    ''' </summary>
    Declare Function OpenFpctrl Lib "FPCTRL.DLL" (ByVal lpPortName As String) As Boolean                                                     ' 0-> EN CASO DE ERROR
    Declare Function CloseFpctrl Lib "FPCTRL.DLL" () As Boolean                                                                              ' 0-> EN CASO DE ERROR
    Declare Function CheckFprinter Lib "FPCTRL.DLL" () As Boolean                                                                            ' False -> IMPRESORA APAGADA
    Declare Function ReadFpStatus Lib "FPCTRL.DLL" (ByRef status As Integer, ByRef lerror As Integer) As Boolean                              ' 0 -> QUE EL STATUS DE LA IMPRESORA
    Declare Function SendCmd Lib "FPCTRL.DLL" (ByRef status As Integer, ByRef lerror As Integer, ByVal cmd As String) As Boolean             ' 0 -> EN CASO DE ERROR  
    Declare Function SendNCmd Lib "FPCTRL.DLL" (ByRef status As Integer, ByRef lerror As Integer, ByVal buffer As String) As Integer          ' CARACTER HEX DEL ERROR 
    Declare Function SendFileCmd Lib "FPCTRL.DLL" (ByRef status As Integer, ByRef lerror As Integer, ByVal [file] As String) As Integer       ' CARACTER HEX DEL ERROR 
    Declare Function UploadReportCmd Lib "FPCTRL.DLL" (ByRef status As Integer, ByRef lerror As Integer, ByVal cmd As String, ByVal [file] As String) As Boolean            ' 0 -> EN CASO DE ERROR
    Declare Function UploadStatusCmd Lib "FPCTRL.DLL" (ByRef status As Integer, ByRef lerror As Integer, ByVal cmd As String, ByVal [file] As String) As Boolean            ' 0 -> EN CASO DE ERROR
    Declare Function UploadJournalCmd Lib "FPCTRL.DLL" (ByRef status As Integer, ByRef lerror As Integer, ByVal cmd As String, ByVal [file] As String) As Boolean           ' 0 -> EN CASO DE ERROR
    Sub BMC_OpenPort() 'BMC ABRE EL PUERTO
        ' Cleared first so that only a failed open below leaves the shared flag set.
        PFNerror = False
        Dim lreturn As Boolean : Dim lPuerTo As String
        lPuerTo = PFpuerto.ToString
        ' The port name is PFpuerto converted to text and passed unchanged to the DLL.
        lreturn = OpenFpctrl(lPuerTo)
        If lreturn = False Then
            If lreturn = False Then
                PFNerror = True
            End If
        End If
    End Sub
    Sub BMC_Closeport() 'BMC CIERRA EL PUERTO
        Dim lReturn As Boolean
        ' The result is discarded, so BMC_Inicia reopens the port whatever closing returned.
        lReturn = CloseFpctrl()
    End Sub
    Sub BMC_Enviar(ByVal loct As String)
        Dim PLreturn As Boolean : Dim PLstatus As Long : Dim PLlerror As Long
        PLreturn = SendCmd(PLstatus, PLlerror, loct)
        ' Success clears the shared flag, while a failed send leaves PFNerror as it was.
        If PLreturn Then PFNerror = False
    End Sub
    Sub BMC_funciones()
        ' BMC_Upload writes X_Report.asc and sets PFNerror when the upload fails.
        BMC_Upload()
        If PFNerror = True Then
            MsgBox("No hay comunicación con la impresora BMC", MsgBoxStyle.Critical, "Error de comunicación")
            PFNerror = True
        Else
            Dim lReport1 As String : lReport1 = "" : lReport1 = RLocaL + "Others\X_Report.ASC"
            Dim datos As StringBuilder = New StringBuilder()
            Try
                If lReport1.ToString <> "" Then
                    ' Every line of file number 1 is appended without separators, so the Mid
                    ' offsets below count across the joined lines.
                    FileOpen(1, lReport1.ToString, OpenMode.Input)
                    Do Until EOF(1)
                        datos.Append(LineInput(1))
                    Loop
                    FileClose(1)
                End If
                ' Mid is 1-based, so Pfdate gets characters 83–88, pftime gets 77–82 and
                ' SerialMaquinaN gets 67–76; each builder is emptied first so values from an
                ' earlier run don't accumulate.
                Pfdate.Length = 0 : Pfdate.Append(Mid(datos.ToString(), 83, 6))
                pftime.Length = 0 : pftime.Append(Mid(datos.ToString(), 77, 6))
                SerialMaquinaN.Length = 0 : SerialMaquinaN.Append(Mid(datos.ToString(), 67, 10))
                ' Characters 22–29 plus one give the next number, e.g. "00001234" becomes 1235;
                ' Val yields 0 on non-numeric text, which gives 1.
                NFacturaGeneral = Val(Mid(datos.ToString(), 22, 8)) + 1
                NControlft = NFacturaGeneral
                ' lAZz is characters 48–51 plus one, e.g. "0007" gives 8.
                lAZz = Val(Mid(datos.ToString(), 48, 4)) + 1
            Catch ex As Exception
                Call Errores_locales(Err.Number, ex.Message, "Fiscal - Funciones")
            Finally
                ' Closing again here covers an exception thrown while file 1 was still open.
                FileClose(1)
            End Try
        End If
    End Sub
    Sub BMC_funcionesN()
        ' The return flag is not checked here, so a failed upload surfaces only as a read error or
        ' as stale data in X1_Report.ASC.
        BMC_X_Report()
        Dim lReport1 As String : lReport1 = "" : lReport1 = RLocaL + "Others\X1_Report.ASC"
        Dim datos As StringBuilder = New StringBuilder()
        Try
            If lReport1.ToString <> "" Then
                FileOpen(1, lReport1.ToString, OpenMode.Input)
                Do Until EOF(1)
                    datos.Append(LineInput(1))
                Loop
                FileClose(1)
            End If
            ' Characters 167–176 plus one become NCreditoGeneral, and this also overwrites the
            ' NControlft that BMC_funciones set.
            NCreditoGeneral = Val(Mid(datos.ToString(), 167, 10)) + 1
            NControlft = NCreditoGeneral
        Catch ex As Exception
            Call Errores_locales(Err.Number, ex.Message, "Fiscal - Funciones")
        Finally
            FileClose(1)
        End Try
    End Sub
    Friend Function BMC_fechaPrinter() As Boolean
        Hoyes.Length = 0
        ' Builds ddMMyy from the cash date, e.g. a date of 5 March 2024 gives "050324", the same
        ' layout as Pfdate.
        Hoyes.Append(Format(CDate(eformatTime(main.lblfecaja.Text)), "dd") & Format(CDate(eformatTime(main.lblfecaja.Text)), "MM") & Format(CDate(eformatTime(main.lblfecaja.Text)), "yy"))
        AhoraEs.Length = 0 : AhoraEs.Append(CStr(TimeOfDay))
        Dim lrets = False : Dim lespera As String
        ' Reformats Pfdate for display, e.g. "050324" becomes "05/03/2024"; an empty Pfdate gives
        ' "//20", which the next check treats as no communication.
        lespera = Left(Pfdate.ToString, 2) & "/" & Mid(Pfdate.ToString, 3, 2) & "/" & "20" & Mid(Pfdate.ToString, 5, 2)
        If Pfdate.ToString <> Hoyes.ToString Then
            If Left(lespera, 2) = "//" Then
                MsgBox("¡No Existe comunicación Activa con la Impresora Fiscal!" & vbCrLf & "¡Verifique que este encendida y correctamente conectada!", MsgBoxStyle.Critical, "Error de Comunicación")
            Else
                MsgBox("La Fecha de la Impresora fiscal no coincide con la fecha del programa" & vbCrLf & _
                       "Impresora fiscal: " & lespera & vbCrLf & _
                       "Fecha de Programa: " & main.lblfecaja.Text & vbCrLf & _
                       "Deben coincidir las fechas para facturar", MsgBoxStyle.Critical, "Error de Fecha")
            End If
        Else
            ' True only when the printer date text equals Hoyes exactly; both mismatch branches
            ' return False after the message.
            lrets = True
        End If
        Return lrets
    End Function
    Sub BMC_X_Report()
        Dim ll_retorno_bl As Boolean : Dim llCmd As String = "U0X" : Dim LL_originate As String = RLocaL + "Others\X1_Report.ASC" : Dim lPfstatus As Long : Dim lPlerror As Long
        ' The "U0X" report goes to X1_Report.ASC, the file BMC_funcionesN reads.
        ll_retorno_bl = UploadReportCmd(lPfstatus, lPlerror, llCmd, LL_originate)
        If Not ll_retorno_bl Then PFNerror = True
    End Sub
    Sub BMC_Upload()
        Dim ll_retorno_bl As Boolean : Dim llCmd As String = "S1" : Dim LL_originate As String = RLocaL + "Others\X_Report.asc" : Dim lPfstatus As Integer : Dim lPlerror As Integer
        ll_retorno_bl = UploadStatusCmd(lPfstatus, lPlerror, llCmd, LL_originate)
        ' Only failure touches PFNerror, so a flag set earlier stays set after a successful
        ' upload.
        If Not ll_retorno_bl Then PFNerror = True
    End Sub
    Sub BMC_Z_Report()
        Dim ll_retorno_bl As Boolean : Dim llCmd As String = "X2Z" : Dim LL_originate As String = RLocaL + "Others\Z_Report.ASC" : Dim lPfstatus As Long : Dim lPlerror As Long
        ' Writes Z_Report.ASC; failure sets PFNerror and nothing here reads the file.
        ll_retorno_bl = UploadReportCmd(lPfstatus, lPlerror, llCmd, LL_originate.ToString)
        If Not ll_retorno_bl Then PFNerror = True
    End Sub
    Function BMC_Report_NuZeta(ByVal zeta1 As String, ByVal zeta2 As String, ByVal cmdoRDEN As String) As Boolean
        ' Each number is padded to four digits, e.g. "15" gives "0015", and non-numeric input
        ' gives "0000".
        zeta1 = Format(Val(zeta1), "0000") : zeta2 = Format(Val(zeta2), "0000")
        ' With zeta1 "15" and zeta2 "42" the command is cmdoRDEN & "0000150000" & "42" joined as
        ' cmdoRDEN + "00" + "0015" + "00" + "0042".
        Dim llCmd As String = cmdoRDEN & "00" & zeta1 & "00" & zeta2 : Dim lPfstatus As Long : Dim lPlerror As Long : Dim ll_retorno_bl As Boolean
        ' The file name embeds SerialMaquinaN, so it depends on BMC_funciones having filled it;
        ' when empty the name matches BMC_Z_Report's file.
        Dim LL_originate As String = RLocaL + "Others\Z_Report" & SerialMaquinaN.ToString & ".ASC"
        ll_retorno_bl = UploadReportCmd(lPfstatus, lPlerror, llCmd, LL_originate)
        If ll_retorno_bl Then Return True Else Return False
    End Function
    Function BMC_Report_fECHas(ByVal lFEcHA1 As String, ByVal lFEcHA2 As String, cmdoRDEN As String) As Boolean
        lFEcHA1 = Trim(Replace(lFEcHA1, "/", ""))
        lFEcHA2 = Trim(Replace(lFEcHA2, "/", ""))
        ' After slashes are removed, "05/03/2024" is "05032024", and dropping the two characters
        ' at index 4 leaves "050324". Input shorter than six characters makes Remove throw, and
        ' nothing here catches it.
        lFEcHA1 = lFEcHA1.Remove(4, 2)
        lFEcHA2 = lFEcHA2.Remove(4, 2)

        Dim llCmd As String = cmdoRDEN & lFEcHA1 & lFEcHA2 : Dim lPfstatus As Long : Dim lPlerror As Long : Dim ll_retorno_bl As Boolean
        Dim LL_originate As String = RLocaL + "Others\Z_Report" & SerialMaquinaN.ToString & ".ASC"
        ll_retorno_bl = UploadReportCmd(lPfstatus, lPlerror, llCmd, LL_originate)
        If ll_retorno_bl Then Return True Else Return False
    End Function

    Sub BMC_CancelTR() 'RESETEA EL ESTADO DE LA IMPRESORA ANTE UN ERROR
        ' The "7" command is sent as is, and success clears PFNerror.
        Dim PLreturn As Boolean : Dim PLstatus As Long : Dim PLlerror As Long : Dim lcmd = "7"
        PLreturn = SendCmd(PLstatus, PLlerror, lcmd)
        If PLreturn Then PFNerror = False
    End Sub
    Friend Function BMC_CierreZ() As Boolean ' CIERRE Z
        Dim PLreturn As Boolean : Dim PLstatus As Long : Dim PLlerror As Long : Dim lcmd = "I0Z"
        PLreturn = SendCmd(PLstatus, PLlerror, lcmd)
        If Not PLreturn Then
            ' On failure the driver's error code goes to BMC_StatusErroR for a specific message,
            ' after the generic one.
            MsgBox("Ocurrio un Error al realizar el cierre diario Z ", MsgBoxStyle.Critical, "Impresora Fiscal") : BMC_StatusErroR(PLlerror) : Return False
        Else
            PFNerror = False
            Return True
        End If
    End Function
    Friend Function BMC_CierreX() As Boolean ' CIERRE X
        Dim PLreturn As Boolean : Dim PLstatus As Long : Dim PLlerror As Long : Dim lcmd = "I0X"
        PLreturn = SendCmd(PLstatus, PLlerror, lcmd)
        ' Same pattern as BMC_CierreZ, but here PFNerror is also set on failure and cleared on
        ' success.
        If Not PLreturn Then MsgBox("Ocurrio un Error al intentar realizar el cierre X", MsgBoxStyle.Critical, "Impresora Fiscal") : BMC_StatusErroR(PLlerror) : PFNerror = True : Return False Else PFNerror = False : Return True
    End Function
    Friend Function BMC_CheckPrinter() As Boolean
        Dim PLreturn As Boolean
        PLreturn = CheckFprinter()
        Return PLreturn
    End Function
    Sub BMC_Inicia()
        ' Close comes before open, so PFNerror afterwards reflects only the reopen.
        BMC_Closeport() : BMC_OpenPort()
    End Sub
    Function BMC_ReadStatus() As Boolean
        Dim PLreturn As Boolean : Dim PLstatus As Long : Dim PLlerror As Long
        PLreturn = ReadFpStatus(PLstatus, PLlerror)
        ' The result reports whether the error code produced a message, not whether ReadFpStatus
        ' itself succeeded.
        Return BMC_StatusErroR(PLlerror)
    End Function
    Function BMC_StatusErroR(ByVal nError As String) As Boolean ' codigo de error del printer
        ' The code arrives as text and Hex turns it back into hexadecimal, e.g. 84 becomes "54"
        ' and 92 becomes "5C".
        Dim Errors = Hex(nError)
        ' "0" returns False; each listed code shows its message and returns True. Codes 58, 60 and
        ' any unlisted code show nothing and reach the end without a Return, so the function
        ' returns False.
        If Errors = "0" Then
            Return False
        ElseIf Errors = "1" Then 'papel agotado
            MsgBox("No hay papel en la impresora, cambie el papel para continuar", MsgBoxStyle.Information, "Papel Agotado") : Return True
        ElseIf Errors = "2" Then 'Falla mecanica
            MsgBox("Error mecanico de la impresora, Verifique funcionamiento", MsgBoxStyle.Information, "Impresora") : Return True
        ElseIf Errors = "3" Then 'papel avance
            MsgBox("Error con el avance de papel en la impresora, Verifique el avance del papel para continuar", MsgBoxStyle.Information, "Chequear Papel") : Return True
        ElseIf Errors = "50" Then 'Datos Numericos
            MsgBox("Existe un valor numerico no valido en uno de los campos", MsgBoxStyle.Information, "Eerror de Datos") : Return True
        ElseIf Errors = "54" Then 'Papel Agotado
            MsgBox("No hay papel, O ha ocurrido un Error Interno en la Impresora", MsgBoxStyle.Information, "Falla de Papel") : Return True
        ElseIf Errors = "58" Then 'Falta Seria
        ElseIf Errors = "5C" Then 'comado no valido
            MsgBox("Uno de los comandos recibidos no es valido", MsgBoxStyle.Information, "Error de Comando (5C)") : Return True
        ElseIf Errors = "60" Then 'falta serial

        ElseIf Errors = "64" Then
            MsgBox("Existe un Error al comprobar la memoria fiscal", MsgBoxStyle.Information, "Error de memoria Fiscal (64)") : Return True
        ElseIf Errors = "6C" Then 'memoria fiscal llena
            MsgBox("La memoria fiscal está llena, debe ponerse en contacto son servicio técnico", MsgBoxStyle.Information, "Memoria Fiscal llena (6C)") : Return True
        ElseIf Errors = "70" Then
            MsgBox("¡El Buffer de la impresora esta lleno! ", MsgBoxStyle.Information, "Buffer lleno (70)") : Return True
        ElseIf Errors = "80" Then
            MsgBox("¡No hay comunicación con la impresora!" & vbCrLf & "Verifique que este encendida", MsgBoxStyle.Information, "No hay respuesta (80)") : Return True
        ElseIf Errors = "89" Then 'sin comunicacion
            MsgBox("¡No hay respuesta desde la impresora!" & vbCrLf & "Intente de nuevo si no funciona apague y prenda", MsgBoxStyle.Information, "No hay respuesta (89)") : Return True
        ElseIf Errors = "90" Then 'Desconocido
            MsgBox("¡Error en LRC (Desconocido)!Apague la impresora y enciendala nuevamente", MsgBoxStyle.Information, "No hay respuesta (90)") : Return True
        ElseIf Errors = "91" Then 'libreria
            MsgBox("¡Error en la Libreria!", MsgBoxStyle.Information, "lerror # 91") : Return True
        ElseIf Errors = "99" Then 'archivo de comando
            MsgBox("¡Error en archivo de comando!", MsgBoxStyle.Information, "lerror # 99") : Return True
        Else
        End If
    End Function
    Function BMC_RJ11() As Boolean
        Dim PLreturn As Boolean : Dim PLstatus As Long : Dim PLlerror As Long
        Dim lcmd = "w"
        ' The "w" command result is returned directly, and PFNerror is not touched.
        PLreturn = SendCmd(PLstatus, PLlerror, lcmd)
        Return PLreturn
    End Function
    Friend Function BMC_Operador(ByVal isizes As Short) As Boolean
        Dim PLreturn As Boolean = False : Dim PLstatus As Long : Dim PLlerror As Long
        Try
            ' isizes is the line width, and the header is cut to it; if this first send fails,
            ' nothing else is printed.
            PLreturn = SendCmd(PLstatus, PLlerror, "80$" & Left("INFORME OPERADOR " & UsuarioDiario, isizes))
            If PLreturn = False Then Return False
            ' The results of these middle sends are ignored, and only the header and the final
            ' "810" send decide the outcome.
            SendCmd(PLstatus, PLlerror, "800" & StrDup(isizes, "-"))
            SendCmd(PLstatus, PLlerror, "800Hora de Inicio " & info.Label2.Text)
            SendCmd(PLstatus, PLlerror, "800Hora de Cierre " & main.lblhora.Text)
            SendCmd(PLstatus, PLlerror, "800Fecha de Inicio " & info.Label4.Text)
            SendCmd(PLstatus, PLlerror, "800Fecha de cierre " & main.lblfecaja.Text)
            SendCmd(PLstatus, PLlerror, "800Equipo " & YoSoy)
            SendCmd(PLstatus, PLlerror, "800" & StrDup(isizes, "-"))
            ' Columns are a description cut to isizes-18, a space, and a right-aligned
            ' 17-character amount, e.g. isizes 40 gives 22+1+17 = 40 characters. With isizes below
            ' 18, Left throws, and the Catch cancels the job.
            SendCmd(PLstatus, PLlerror, "800" & Left("Descripción" & Space(isizes), isizes - 18) & " " & Right(Space(17) & "Monto", 17))
            SendCmd(PLstatus, PLlerror, "800" & StrDup(isizes, "-"))
            For i = 0 To info.db1.RowCount - 1
                ' Column 0 of each info.db1 row is the description and column 1 the amount; a
                ' non-numeric amount makes CDbl throw, which cancels the document.
                SendCmd(PLstatus, PLlerror, "800" & Left(info.db1.Item(0, i).Value & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(CDbl(info.db1.Item(1, i).Value), "#,##0.00"), 17))
            Next
            SendCmd(PLstatus, PLlerror, "80*" & Left("Totales " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(CDbl(info.lbltotalventa.Text), "#,##0.00"), 17))
            SendCmd(PLstatus, PLlerror, "800" & Left("Totales en Caja " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(CDbl(info.txtcaja.Text), "#,##0.00"), 17))
            PLreturn = SendCmd(PLstatus, PLlerror, "810   ")
            ' When the closing send fails, BMC_ReadStatus shows the printer's own error before
            ' False is returned.
            If PLreturn = False Then : BMC_ReadStatus() : Return False : End If
            Return True
        Catch ex As Exception
            ' Any exception while building lines resets the printer through BMC_CancelTR so the
            ' partial document does not stay open.
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical, "Error al imprimir") : BMC_CancelTR() : Return False
        End Try
    End Function
End Class
