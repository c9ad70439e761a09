' Drives a fiscal printer through the TfhkaNet library: it opens and closes the port, sends raw
' command strings, prints X and Z reports by number or date range, programs payment-method names
' and footer messages, and writes to the customer display. Most methods cast Impr_thfka to
' TfhkaCommon and pass on the Boolean from SendCmd. PFNerror is a shared error flag: a failed port
' open or lost communication sets it, and a reopen or a successful cancel clears it. Report
' failures go to BIO_GetReadStatus, which saves the status code for BIO_StatusEstado and hands the
' error code to BIO_StatusErroR. BIO_func must run before BIO_fechaPrinter, because it fills the
' Pfdate that the date check compares.
Imports System.IO.Ports
Imports System.Threading
Imports System.Data.OleDb
Imports TfhkaNet

Partial Public Class Bixolon
    Private tfReporte As TfhkaNet.IF.VE.ReportData
    Private tfReporteArray() As TfhkaNet.IF.VE.ReportData
    Private tfModeloPais As TfhkaNet.IF.SVPrinterData
    ''' <summary>
    ''' Printer status code saved by BIO_GetReadStatus. BIO_StatusEstado reads it later, so its
    ''' answer is only as fresh as the last status read.
    ''' </summary>
    Dim MyprinterEstadoTemp As Integer
    ''' <summary>
    ''' Added to the printer's daily sales total in BIO_LeerTotalventas before that sum is compared
    ''' with the stored accumulated amount.
    ''' </summary>
    Dim TotalWorkBs As Double

    Dim IdBsFormat As String = "00000000.00"
    Dim SItamPapel, vlflag21 As Integer
    ''' <summary>
    ''' Re-entry guard for the full-buffer case in BIO_StatusErroR. BIO_CierreX's error path calls
    ''' BIO_GetReadStatus, which can report a full buffer again and would otherwise start another X
    ''' report.
    ''' </summary>
    Dim enCierreXBuffer As Boolean
    '========================******/ Subrutinas Y funciones Del Codigo /******=========================================

    Friend Sub BIO_OpenPort()
        ' The flag is cleared first so a result left over from an earlier attempt does not remain;
        ' it is set again only if this open fails.
        PFNerror = False
        If CType(Impr_thfka, TfhkaNet.IF.TfhkaCommon).OpenFpCtrl(PFpuerto.ToString) = False Then PFNerror = True
    End Sub
    Friend Sub BIO_Closeport()
        CType(Impr_thfka, TfhkaNet.IF.TfhkaCommon).CloseFpCtrl()
    End Sub
    Friend Function BIO_CheckPrinter() As Boolean
        Return CType(Impr_thfka, TfhkaNet.IF.TfhkaCommon).CheckFPrinter()
    End Function
    Friend Function BIO_CheckDrawer() As Boolean
        Return CType(Impr_thfka, TfhkaNet.IF.TfhkaCommon).CheckDrawer()
    End Function

    Friend Sub BIO_Inicia()
        ' The port is closed before it is reopened, so a connection that is already open is
        ' released first.
        BIO_Closeport()
        BIO_OpenPort()
        BIO_LeerFlags()
    End Sub

    Friend Function BIO_GetReadStatus() As Boolean
        Dim estadoImp As TfhkaNet.IF.PrinterStatus
        Dim lerror As String

        estadoImp = CType(Impr_thfka, TfhkaNet.IF.TfhkaCommon).GetPrinterStatus()

        ' Waits 100 ms after the status query before the result is used.
        Thread.Sleep(100)
        MyprinterEstadoTemp = estadoImp.PrinterStatusCode
        lerror = estadoImp.PrinterErrorCode


        ' The error code decides the return value: True means a blocking fault was found and
        ' reported to the user.
        Return BIO_StatusErroR(lerror)

    End Function

    Friend Function BIO_Enviar(ByVal loct As String) As Boolean
        If CType(Impr_thfka, TfhkaNet.IF.TfhkaCommon).SendCmd(loct) = True Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Function BIO_Visor(ByVal linea1str As String, ByVal Linea2str As String, Optional ByVal opt As Integer = 4) As Boolean
        ' codigo visor

        Dim Lvisor1, Lvisor2 As String
        Lvisor1 = ""
        Lvisor2 = ""
        ' Options 1 to 3 send one command and leave the second line empty, but that empty string
        ' is still sent once the first command succeeds. Any value outside 1 to 4 sends two empty
        ' commands.
        If opt = 1 Then
            Lvisor1 = "a"
        ElseIf opt = 2 Then
            Lvisor1 = "PI" & Left(linea1str, 50)
        ElseIf opt = 3 Then
            Lvisor1 = "b"
        ElseIf opt = 4 Then
            ' Each line is padded and cut to exactly 20 characters. For example, "Total" becomes
            ' "cU" followed by "Total" and 15 spaces, a 22-character command.
            Lvisor1 = "cU" & Left((linea1str + Space(20)), 20)
            Lvisor2 = "cL" & Left((Linea2str + Space(20)), 20)
        End If

        Try
            Dim elimprede2 As Boolean
            elimprede2 = CType(Impr_thfka, TfhkaNet.IF.TfhkaCommon).SendCmd(Lvisor1)
            If elimprede2 = True Then elimprede2 = CType(Impr_thfka, TfhkaNet.IF.TfhkaCommon).SendCmd(Lvisor2)

            Return elimprede2
        Catch ex As Exception
            Return False
        End Try

    End Function

    Sub BIO_func(ByVal hp22 As Short)
        Try
            Dim S1data = Impr_thfka.GetS1PrinterData

            Pfdate.Length = 0
            ' Keeps the first ten characters of the printer date's text with the slashes removed.
            ' BIO_fechaPrinter compares this with the program date, which has its slashes and
            ' dashes removed the same way.
            Pfdate.Append(Replace(Left(S1data.CurrentPrinterDateTime.Date, 10), "/", ""))

            pftime.Length = 0
            pftime.Append(S1data.CurrentPrinterDateTime.TimeOfDay)

            SerialMaquinaN.Length = 0
            SerialMaquinaN.Append(S1data.RegisteredMachineNumber)

            'Identificamos si el proceso es Fact,Cred o Deb.
            If hp22 = 0 Then 'Factura General
                NFacturaGeneral = Val(S1data.LastInvoiceNumber) + 1
                NControlft = NFacturaGeneral

            ElseIf hp22 = 1 Then 'nota de Credito
                NCreditoGeneral = Val(S1data.LastCreditNoteNumber) + 1
                NControlft = NCreditoGeneral
            Else ' nota de Debito
                NDebitogeneral = Val(S1data.LastDebitNoteNumber) + 1
                NControlft = NDebitogeneral
            End If

            ' The next Z closure number is the printer's closure counter plus one.
            lAZz = Val(S1data.DailyClosureCounter) + 1
        Catch ex As Exception
            MsgBox("No hay comunicación con la impresora Fiscal", vbCritical, "Error de comunicación")
            PFNerror = True
        End Try

    End Sub
    Friend Function BIO_fechaPrinter() As Boolean
        Hoyes.Length = 0
        Hoyes.Append(Replace(Replace(main.lblfecaja.Text, "/", ""), "-", ""))
        AhoraEs.Length = 0
        AhoraEs.Append(CStr(TimeOfDay))
        ' Rebuilds a readable date from positions 1–2, 3–4 and 5–8. If Pfdate is empty, the result
        ' is "///", which triggers the no-communication message below.
        Dim eFecha As String = Left(Pfdate.ToString, 2) & "/" & Mid(Pfdate.ToString, 3, 2) & "/" & Mid(Pfdate.ToString, 5, 4)

        If Pfdate.ToString <> Hoyes.ToString Then
            ' A date that starts with "//" means Pfdate never got a value, so the mismatch comes
            ' from a lost connection and not from a wrong date.
            If Left(eFecha, 2) = "//" Then
                MsgBox("¡No Existe comunicación con la Impresora Fiscal!" & vbCrLf & "¡Verifique que este encendida y Correctamente conectada!", vbCritical, "Error de Comunicación " & Pfdate.ToString)
            Else
                MsgBox("La Fecha de la Impresora fiscal no coincide con la fecha del programa" & vbCrLf & _
                    "Impresora fiscal: " & eFecha & vbCrLf & _
                    "Fecha de Programa: " & main.lblfecaja.Text & vbCrLf & _
                    "Deben coincidir las fechas para facturar", vbCritical, "Error de Fecha " & Pfdate.ToString)
            End If
            Return False
        Else
            Return True
        End If
    End Function

    Public Function BIO_Report_NuZeta(ByVal zeta1 As String, ByVal zeta2 As String, ByVal cmdoRDEN As String) As Boolean

        ' An empty command string uses the library's numeric Z report. Any other string is used as
        ' a raw command prefix.
        If cmdoRDEN = "" Then
            Try
                Impr_thfka.PrintZReport(CInt(Val(zeta1)), CInt(Val(zeta2)))
                Return True
            Catch ex As Exception
                BIO_GetReadStatus()
                Return False
            End Try
        Else
            zeta1 = Format(Val(zeta1), "0000")
            zeta2 = Format(Val(zeta2), "0000")
            Try
                ' Both numbers are padded to four digits, each with "00" in front. For example,
                ' numbers 12 and 34 give the prefix followed by "000012000034".
                Dim cmdoFINAL = cmdoRDEN & "00" & zeta1 & "00" & zeta2
                Dim resp As Boolean = CType(Impr_thfka, TfhkaNet.IF.TfhkaCommon).SendCmd(cmdoFINAL)
                If resp = True Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                BIO_GetReadStatus()
                Return False
            End Try
        End If

    End Function

    Friend Function BIO_Report_fECHas(ByVal lFEcHA1 As String, ByVal lFEcHA2 As String, ByVal cmdoRDEN As String) As Boolean
        Dim edates1, edates2 As Date
        'Restriccion fecha -->
        If cmdoRDEN = "" Then

            ' eformatTime turns both strings into Date values for the library's date-range Z
            ' report.
            edates1 = eformatTime(lFEcHA1)
            edates2 = eformatTime(lFEcHA2)
            Try
                Impr_thfka.PrintZReport(edates1, edates2)
                Return True
            Catch ex As Exception
                BIO_GetReadStatus()
                Return False
            End Try
        Else
            lFEcHA1 = Trim(Replace(lFEcHA1, "/", ""))
            lFEcHA2 = Trim(Replace(lFEcHA2, "/", ""))
            ' Removes the fifth and sixth characters, so an eight-character date with its slashes
            ' stripped becomes six characters. A string shorter than six characters makes Remove
            ' throw here, before the Try block.
            lFEcHA1 = lFEcHA1.Remove(4, 2)
            lFEcHA2 = lFEcHA2.Remove(4, 2)

            Try
                Dim cmdoFINAL = cmdoRDEN & lFEcHA1 & lFEcHA2
                Dim resp As Boolean = CType(Impr_thfka, TfhkaNet.IF.TfhkaCommon).SendCmd(cmdoFINAL)
                If resp = True Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                BIO_GetReadStatus()
                Return False
            End Try

        End If

    End Function

    Friend Function BIO_CierreZ() As Boolean
        Try
            ' On an exception this function returns no value, so it gives VB's default of False.
            ' The X report below works the same way.
            Impr_thfka.PrintZReport()
            Return True
        Catch ex As Exception
            MsgBox("Ocurrio un Error al realizar el cierre diario Z ", vbCritical, "Impresora Fiscal")
            BIO_GetReadStatus()
        End Try

    End Function

    Friend Function BIO_CierreX() As Boolean
        Try
            Impr_thfka.PrintXReport()
            Return True
        Catch ex As Exception
            MsgBox("Ocurrio un Error al realizar el cierre X ", vbCritical, "Impresora Fiscal")
            BIO_GetReadStatus()
        End Try
    End Function

    Private Function BIO_LeerTotalventas() As Boolean
        Try
            Dim ETotalventas = Impr_thfka.GetS1PrinterData.TotalDailySales
            ' A total that is not numeric also falls through to the default False.
            If IsNumeric(ETotalventas) Then
                Dim ehastaaqui As Double = ETotalventas 'cantidad total de facturas vendidas hasta el momento
                Dim restric As New fiscales
                Dim aCumulador As Double = restric.GET_Restricci_Money(ImpFact.ToString, 0, 3) 'Toal hasta el momento acumulado en Bd

                ' Returns True when today's printed sales plus TotalWorkBs reach the accumulated
                ' amount read for ImpFact. BIO_StatusErroR uses this to choose which message to
                ' show for code 50.
                If (ehastaaqui + TotalWorkBs) >= aCumulador Then
                    Return True
                Else
                    Return False
                End If
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

    Public Function BIO_StatusErroR(ByVal nError As String) As Boolean

        ' The error code is turned into hexadecimal text before it is compared. For example, a
        ' code of 128 becomes "80" and matches the no-response branch.
        Dim lerror As String = Hex(nError)

        ' Codes 0 to 2 do not block, and neither does any code not listed. Only code 1 shows a
        ' warning.
        If lerror = "0" Then
            Return False
        ElseIf lerror = "1" Then
            MsgBox("La impresora está mostrando advertencias sobre Papel", vbExclamation, "Poco papel")
            Return False
        ElseIf lerror = "2" Then
            Return False
        ElseIf lerror = "3" Then
            MsgBox("No hay papel en la impresora, Corriga Falla para continuar", vbExclamation, "Error de Papel")
            Return True
        ElseIf lerror = "50" Then
            If BIO_LeerTotalventas() Then
                MsgBox("El monto Total del Item o la Venta supera el Total acumulado en la Memoria Fiscal, Es necesario Realizar un Reporte Zeta para vaciar los Totales Acumulados en Memoria", vbExclamation, "Valor Excedido")
            Else
                MsgBox("Comando invalido o Valor de Total invalido" & vbCrLf & "Revise Comando o Totales Acumulados", vbExclamation, "Error de Comando o Valor Excedido")
            End If

            Return True
        ElseIf lerror = "54" Then
            MsgBox("Tasa de Impuesto invalida", vbExclamation, "Error de Parametros")
            Return True
        ElseIf lerror = "58" Then
            MsgBox("No hay Directivas asignadas", vbExclamation, "Error de Parametros")
            Return True
        ElseIf lerror = "5C" Then
            MsgBox("Uno de los comandos recibidos no es valido", vbExclamation, "Error de Comando (5C)")
            Return True
        ElseIf lerror = "60" Then
            MsgBox("Ha ocurrido un Error fiscal", vbExclamation, "Fiscal lerror")
            Return True
        ElseIf lerror = "64" Then
            MsgBox("Existe un Error al comprobar la memoria fiscal", vbExclamation, "Error de memoria Fiscal (64)")
            Return True
        ElseIf lerror = "6C" Then
            MsgBox("La memoria fiscal está llena, debe ponerse en contacto son servicio técnico", vbExclamation, "Memoria Fiscal llena (6C)")
            Return True
        ElseIf lerror = "70" Then
            MsgBox("¡El Buffer de la impresora esta lleno! ", vbExclamation, "Buffer lleno (70)")
            ' A full buffer is answered by printing an X report, unless one is already in progress.
            If Not enCierreXBuffer Then
                enCierreXBuffer = True
                Try
                    BIO_CierreX()
                Finally
                    enCierreXBuffer = False
                End Try
            End If
            Return True
        ElseIf lerror = "80" Then
            MsgBox("Posibles Fallas" & vbCrLf & _
                  "1. Comando Invalido" & vbCrLf & _
                  "2. Error de Comunicación", vbExclamation, "No hay respuesta Error(80)")
            ' When there is no response, the port is closed and reopened so the next command
            ' starts on a new connection.
            BIO_Closeport()
            BIO_OpenPort()
            Return True
        ElseIf lerror = "89" Then
            MsgBox("¡Impresora Apagada, o Cable de Datos desconectado!" & vbCrLf & _
            "Apague y prenda el equipo, Verifique conexiones de Datos", vbExclamation, "No hay respuesta del Equipo")
            Return True
        ElseIf lerror = "90" Then
            MsgBox("¡Error en LRC (Desconocido)!" & _
                    "Apague la impresora y enciendala nuevamente", vbExclamation, "No hay respuesta (90)")
            Return True
        ElseIf lerror = "91" Then
            MsgBox("¡Error en la Libreria!", vbExclamation, "lerror # 91")
            Return True
        ElseIf lerror = "99" Then
            MsgBox("¡Error en archivo de comando!", vbExclamation, "lerror # 99")
            Return True
        Else
            Return False
        End If
    End Function

    Public Function BIO_StatusEstado() As Boolean
        ' Codes 1 and 4 pass silently, and 7 and 10 pass with a warning. Every other status code
        ' returns True.
        If MyprinterEstadoTemp = 4 Or MyprinterEstadoTemp = 1 Then
            Return False
        ElseIf MyprinterEstadoTemp = 7 Then
            MsgBox("¡Carga Cercana a Carga Completa de la Impresora Fiscal!", vbExclamation, "Estatus de Impresora")
            Return False
        ElseIf MyprinterEstadoTemp = 10 Then
            MsgBox("¡Carga Completa de la Impresora Fiscal!", vbExclamation, "Estatus de Impresora")
            Return False
        End If
        Return True
    End Function
    Public Function BIO_RJ11(Optional ByVal elcmd As Single = 0) As Boolean
        ' Zero sends nothing and returns False. A value of 1 sends "0", and any other nonzero
        ' value sends "w".
        If elcmd = 0 Then Return False
        Dim comando As String = "w"
        If elcmd = 1 Then comando = "0"
        Dim emsg As Boolean = CType(Impr_thfka, TfhkaNet.IF.TfhkaCommon).SendCmd(comando)
        Return emsg
    End Function

    Public Function BIO_AsignarMediosDePago() As Boolean
        Dim cnfd As New Prod_listados

        ' Only the first payment-method command is checked. Slots 2 to 11 are sent without looking
        ' at their results, and slot 11 takes the name at index 0.
        If CType(Impr_thfka, TfhkaNet.IF.TfhkaCommon).SendCmd("PE01" & cnfd.DevMedioPagoSTR(1)) Then ' Efectivo
            CType(Impr_thfka, TfhkaNet.IF.TfhkaCommon).SendCmd("PE02" & cnfd.DevMedioPagoSTR(2)) ' Cheques
            CType(Impr_thfka, TfhkaNet.IF.TfhkaCommon).SendCmd("PE03" & cnfd.DevMedioPagoSTR(3)) ' VISA
            CType(Impr_thfka, TfhkaNet.IF.TfhkaCommon).SendCmd("PE04" & cnfd.DevMedioPagoSTR(4)) ' DINERS
            CType(Impr_thfka, TfhkaNet.IF.TfhkaCommon).SendCmd("PE05" & cnfd.DevMedioPagoSTR(5)) ' MASTER CARD
            CType(Impr_thfka, TfhkaNet.IF.TfhkaCommon).SendCmd("PE06" & cnfd.DevMedioPagoSTR(6)) ' Credito
            ' 200 ms pauses split the ten follow-up commands into smaller batches.
            Thread.Sleep(200)
            CType(Impr_thfka, TfhkaNet.IF.TfhkaCommon).SendCmd("PE07" & cnfd.DevMedioPagoSTR(7)) ' OtrasTarjetas
            CType(Impr_thfka, TfhkaNet.IF.TfhkaCommon).SendCmd("PE08" & cnfd.DevMedioPagoSTR(8)) ' Bonos
            CType(Impr_thfka, TfhkaNet.IF.TfhkaCommon).SendCmd("PE09" & cnfd.DevMedioPagoSTR(9)) ' CestaTiket
            Thread.Sleep(200)
            CType(Impr_thfka, TfhkaNet.IF.TfhkaCommon).SendCmd("PE10" & cnfd.DevMedioPagoSTR(10))
            CType(Impr_thfka, TfhkaNet.IF.TfhkaCommon).SendCmd("PE11" & cnfd.DevMedioPagoSTR(0))
            Return True
        Else
            Return False
        End If

    End Function

    Public Function BIO_AsignarMensaje(ByVal elMensajel As String) As Boolean
        ' The message is split into two 40-character lines. For example, a 55-character text sends
        ' 40 characters with PH92 and the other 15 with PH93. Anything after the 80th character is
        ' dropped.
        Dim emsg As Boolean = CType(Impr_thfka, TfhkaNet.IF.TfhkaCommon).SendCmd("PH92" & Left(elMensajel, 40))
        If emsg Then
            ' The function returns True once the first line is accepted, whether or not the second
            ' line succeeds.
            If elMensajel.Length > 40 Then
                CType(Impr_thfka, TfhkaNet.IF.TfhkaCommon).SendCmd("PH93" & Mid(elMensajel, 41, 40))
            End If
            Return True
        Else
            Return False
        End If

    End Function

    Friend Sub BIO_CancelTR()
        Dim CancelExecute As String = "7"
        Dim respuesta As Boolean
        respuesta = CType(Impr_thfka, TfhkaNet.IF.TfhkaCommon).SendCmd(CancelExecute)
        ' A successful cancel clears the shared error flag. A failed cancel leaves it unchanged.
        If respuesta = True Then PFNerror = False
    End Sub
End Class
