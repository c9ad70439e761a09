' Sends point-of-sale commands to a payment service on localhost and turns each reply into a
' pipe-delimited status string for the calling forms. Each sale, void, closing or print method
' checks its input and builds a bare JSON key/value fragment. SendCommVpos wraps the fragment in
' braces and POSTs it. It returns the reply body, or a synthetic reply from PreparaErrorXY when
' the request throws. AdministraResultado then splits that reply on commas, stores fields 1 to 30
' in the shared LocalAnswer and decides success from the code in field 0. LeerCardsVpos drives a
' multi-card sale held in a label's text, and the port comes from NumpuertoVpos, which
' AbreConfIniciaVpos can reload from a local file.
Imports System.IO
Imports System.Net
Imports System.Text
Public Class InstaPago_msEnlace
    ''' <summary>
    ''' Port of the local service, kept as text. AbreConfIniciaVpos may overwrite it with the first
    ''' line of the config file, and SendCommVpos falls back to 8085 when it is empty.
    ''' </summary>
    Friend NumpuertoVpos As String = "8085"
    ''' <summary>
    ''' Overwritten by every AdministraResultado call, so a caller must read a result before issuing
    ''' the next command. It holds reply fields 1 to 30 joined with "|" and is empty when the reply
    ''' was empty.
    ''' </summary>
    Private LocalAnswer As String = ""

#Region "Métodos de venta"

    ''' <summary>
    ''' An amount below 1 shows a message and returns "197|Monto Incorrecto" without contacting the
    ''' service. Otherwise the result is "200|" plus LocalAnswer when the reply code is "00", and
    ''' "199|" plus LocalAnswer for anything else.
    ''' </summary>
    Friend Function Compra_Tarjetas(ByVal Nmonto As Double, ByVal Ncedula As String) As String
        If Nmonto < 1 Then
            MsgBox("Monto Incorrecto", vbExclamation, "Monto minimo = 1 " & Mone.ToString) : Return "197|Monto Incorrecto"
        End If
        Dim Nmt As String, Gcmd As String, localanswr As String, NCI As String
        ' Commas and dots are stripped so only digits go out, e.g. a formatted text of 1,234.50
        ' becomes 123450.
        Nmt = Replace(Replace(My_Formati(Nmonto, decTot, 0), ",", ""), ".", "")
        ' Trimming and dropping "-" and "." turns 12.345.678 into 12345678. A value that is still
        ' not numeric, such as V12345678, is sent as an empty cedula rather than rejected.
        NCI = Replace(Replace(Ncedula.Trim, "-", ""), ".", "")
        If Not IsNumeric(NCI) Then NCI = ""
        ' Only the inner key/value pairs are built here; SendCommVpos adds the surrounding braces.
        Gcmd = """accion"":""tarjeta"",""montoTransaccion"":""" & Nmt & """,""cedula"":""" & NCI & """"
        localanswr = SendCommVpos(Gcmd, NumpuertoVpos) : If AdministraResultado(localanswr) Then Return "200|" & LocalAnswer Else Return "199|" & LocalAnswer
    End Function

    ''' <summary>
    ''' Same checks, cleaning and result mapping as Compra_Tarjetas, with the action tecladoAbierto.
    ''' </summary>
    Friend Function Compra_TDC_TecladoAbierto(ByVal Nmonto As Double, ByVal Ncedula As String) As String
        If Nmonto < 1 Then
            MsgBox("Monto Incorrecto", vbExclamation, "Monto minimo = 1 " & Mone.ToString) : Return "197|Monto Incorrecto"
        End If
        Dim Nmt As String, Gcmd As String, localanswr As String, NCI As String
        Nmt = Replace(Replace(My_Formati(Nmonto, decTot, 0), ",", ""), ".", "")
        NCI = Replace(Replace(Ncedula.Trim, "-", ""), ".", "")
        If Not IsNumeric(NCI) Then NCI = ""
        Gcmd = """accion"":""tecladoAbierto"",""montoTransaccion"":""" & Nmt & """,""cedula"":""" & NCI & """"
        localanswr = SendCommVpos(Gcmd, NumpuertoVpos) : If AdministraResultado(localanswr) Then Return "200|" & LocalAnswer Else Return "199|" & LocalAnswer
    End Function

    ''' <summary>
    ''' Same flow as Compra_Tarjetas, sending the action cheque.
    ''' </summary>
    Friend Function Conformar_Cheques(ByVal Nmonto As Double, ByVal Ncedula As String) As String
        If Nmonto < 1 Then
            MsgBox("Monto Incorrecto", vbExclamation, "Monto minimo = 1 " & Mone.ToString) : Return "197|Monto Incorrecto"
        End If
        Dim Nmt As String, Gcmd As String, localanswr As String, NCI As String
        Nmt = Replace(Replace(My_Formati(Nmonto, decTot, 0), ",", ""), ".", "")
        NCI = Replace(Replace(Ncedula.Trim, "-", ""), ".", "")
        If Not IsNumeric(NCI) Then NCI = ""
        Gcmd = """accion"":""cheque"",""montoTransaccion"":""" & Nmt & """,""cedula"":""" & NCI & """"
        localanswr = SendCommVpos(Gcmd, NumpuertoVpos) : If AdministraResultado(localanswr) Then Return "200|" & LocalAnswer Else Return "199|" & LocalAnswer
    End Function

    ''' <summary>
    ''' Requires a sequence number and returns "196|Referencia Incorrecta" without contacting the
    ''' service when it is empty. Nothing also compares equal to "" in VB, so it is rejected here
    ''' too.
    ''' </summary>
    Friend Function Anulacion_Compra(ByVal Nsecuencia As String) As String
        If Nsecuencia = "" Then
            MsgBox("¡Debe especificar el número de Secuencia/Referencia!", vbExclamation + vbOKOnly, "Falta el Número de referencia") : Return "196|Referencia Incorrecta"
        End If
        Dim NRF As String, Gcmd As String, localanswr As String
        ' Only dots are removed, unlike the cedula, whose dashes are dropped as well.
        NRF = Replace(Nsecuencia.Trim, ".", "")
        Gcmd = """accion"":""anulacion"",""numSeq"":""" & NRF & """"
        localanswr = SendCommVpos(Gcmd, NumpuertoVpos) : If AdministraResultado(localanswr) Then Return "200|" & LocalAnswer Else Return "199|" & LocalAnswer
    End Function

    ''' <summary>
    ''' Same flow as Compra_Tarjetas, sending the action preautorizacionCompletitud.
    ''' </summary>
    Friend Function Preautorizar_TDC(ByVal Nmonto As Double, ByVal Ncedula As String) As String
        If Nmonto < 1 Then
            MsgBox("Monto Incorrecto", vbExclamation, "Monto minimo = 1 " & Mone.ToString) : Return "197|Monto Incorrecto"
        End If
        Dim Nmt As String, Gcmd As String, localanswr As String, NCI As String
        Nmt = Replace(Replace(My_Formati(Nmonto, decTot, 0), ",", ""), ".", "")
        NCI = Replace(Replace(Ncedula.Trim, "-", ""), ".", "")
        If Not IsNumeric(NCI) Then NCI = ""
        Gcmd = """accion"":""preautorizacionCompletitud"",""montoTransaccion"":""" & Nmt & """,""cedula"":""" & NCI & """"
        localanswr = SendCommVpos(Gcmd, NumpuertoVpos) : If AdministraResultado(localanswr) Then Return "200|" & LocalAnswer Else Return "199|" & LocalAnswer
    End Function

    ''' <summary>
    ''' Only the advance is checked against the minimum of 1. The commission is formatted the same
    ''' way and travels as montoTransaccion, while the advance goes as montoAvanceRetiro.
    ''' </summary>
    Friend Function Avance_Efectivo(ByVal Ncomision As Double, ByVal NAvance As Double, ByVal Ncedula As String) As String
        If NAvance < 1 Then
            MsgBox("Monto Incorrecto", vbExclamation, "Monto minimo = 1 " & Mone.ToString) : Return "197|Monto Incorrecto"
        End If
        Dim NmtC As String, Nmt As String, Gcmd As String, localanswr As String, NCI As String
        NmtC = Replace(Replace(My_Formati(Ncomision, decTot, 0), ",", ""), ".", "")
        Nmt = Replace(Replace(My_Formati(NAvance, decTot, 0), ",", ""), ".", "")
        NCI = Replace(Replace(Ncedula.Trim, "-", ""), ".", "")
        If Not IsNumeric(NCI) Then NCI = ""
        Gcmd = """accion"":""avanceEfectivo"",""montoTransaccion"":""" & NmtC & """,""montoAvanceRetiro"":""" & Nmt & """,""cedula"":""" & NCI & """"
        localanswr = SendCommVpos(Gcmd, NumpuertoVpos) : If AdministraResultado(localanswr) Then Return "200|" & LocalAnswer Else Return "199|" & LocalAnswer
    End Function

    ''' <summary>
    ''' Same shape as Avance_Efectivo with the action avanceRetiro. LeerCardsVpos calls it with the
    ''' row amount minus the advance as the first argument.
    ''' </summary>
    Friend Function Retiro_Efectivo(ByVal Ncomision As Double, ByVal NAvance As Double, ByVal Ncedula As String) As String
        If NAvance < 1 Then
            MsgBox("Monto Incorrecto", vbExclamation, "Monto minimo = 1 " & Mone.ToString) : Return "197|Monto Incorrecto"
        End If
        Dim NmtC As String, Nmt As String, Gcmd As String, localanswr As String, NCI As String
        NmtC = Replace(Replace(My_Formati(Ncomision, decTot, 0), ",", ""), ".", "")
        Nmt = Replace(Replace(My_Formati(NAvance, decTot, 0), ",", ""), ".", "")
        NCI = Replace(Replace(Ncedula.Trim, "-", ""), ".", "")
        If Not IsNumeric(NCI) Then NCI = ""
        Gcmd = """accion"":""avanceRetiro"",""montoTransaccion"":""" & NmtC & """,""montoAvanceRetiro"":""" & Nmt & """,""cedula"":""" & NCI & """"
        localanswr = SendCommVpos(Gcmd, NumpuertoVpos) : If AdministraResultado(localanswr) Then Return "200|" & LocalAnswer Else Return "199|" & LocalAnswer
    End Function

    ''' <summary>
    ''' Same flow as Compra_Tarjetas, sending the action consumoAjuste.
    ''' </summary>
    Friend Function ConsumoAjuste_TDC(ByVal Nmonto As Double, ByVal Ncedula As String) As String
        If Nmonto < 1 Then
            MsgBox("Monto Incorrecto", vbExclamation, "Monto minimo = 1 " & Mone.ToString) : Return "197|Monto Incorrecto"
        End If
        Dim Nmt As String, Gcmd As String, localanswr As String, NCI As String
        Nmt = Replace(Replace(My_Formati(Nmonto, decTot, 0), ",", ""), ".", "")
        NCI = Replace(Replace(Ncedula.Trim, "-", ""), ".", "")
        If Not IsNumeric(NCI) Then NCI = ""
        Gcmd = """accion"":""consumoAjuste"",""montoTransaccion"":""" & Nmt & """,""cedula"":""" & NCI & """"
        localanswr = SendCommVpos(Gcmd, NumpuertoVpos) : If AdministraResultado(localanswr) Then Return "200|" & LocalAnswer Else Return "199|" & LocalAnswer
    End Function

#End Region

#Region "Métodos agregados"

    ''' <summary>
    ''' Same flow as Compra_Tarjetas, sending the action compraServicio.
    ''' </summary>
    Friend Function Compra_mas_Servicio(ByVal Nmonto As Double, ByVal Ncedula As String) As String
        If Nmonto < 1 Then
            MsgBox("Monto Incorrecto", vbExclamation, "Monto minimo = 1 " & Mone.ToString) : Return "197|Monto Incorrecto"
        End If
        Dim Nmt As String, Gcmd As String, localanswr As String, NCI As String
        Nmt = Replace(Replace(My_Formati(Nmonto, decTot, 0), ",", ""), ".", "")
        NCI = Replace(Replace(Ncedula.Trim, "-", ""), ".", "")
        If Not IsNumeric(NCI) Then NCI = ""
        Gcmd = """accion"":""compraServicio"",""montoTransaccion"":""" & Nmt & """,""cedula"":""" & NCI & """"
        localanswr = SendCommVpos(Gcmd, NumpuertoVpos) : If AdministraResultado(localanswr) Then Return "200|" & LocalAnswer Else Return "199|" & LocalAnswer
    End Function

    ''' <summary>
    ''' Same flow as Compra_Tarjetas, sending the action servicio.
    ''' </summary>
    Friend Function Pago_Servicio(ByVal Nmonto As Double, ByVal Ncedula As String) As String
        If Nmonto < 1 Then
            MsgBox("Monto Incorrecto", vbExclamation, "Monto minimo = 1 " & Mone.ToString) : Return "197|Monto Incorrecto"
        End If
        Dim Nmt As String, Gcmd As String, localanswr As String, NCI As String
        Nmt = Replace(Replace(My_Formati(Nmonto, decTot, 0), ",", ""), ".", "")
        NCI = Replace(Replace(Ncedula.Trim, "-", ""), ".", "")
        If Not IsNumeric(NCI) Then NCI = ""
        Gcmd = """accion"":""servicio"",""montoTransaccion"":""" & Nmt & """,""cedula"":""" & NCI & """"
        localanswr = SendCommVpos(Gcmd, NumpuertoVpos) : If AdministraResultado(localanswr) Then Return "200|" & LocalAnswer Else Return "199|" & LocalAnswer
    End Function

    ''' <summary>
    ''' Takes no input, so no local 196/197 rejection is possible. The result is only "200|…" or
    ''' "199|…".
    ''' </summary>
    Friend Function PreCierre_Caja() As String
        Dim Gcmd As String, localanswr As String
        Gcmd = """accion"":""precierre"""
        localanswr = SendCommVpos(Gcmd, NumpuertoVpos) : If AdministraResultado(localanswr) Then Return "200|" & LocalAnswer Else Return "199|" & LocalAnswer
    End Function

    ''' <summary>
    ''' Sends the action cierre and maps the reply like PreCierre_Caja.
    ''' </summary>
    Friend Function Cierre_Caja() As String
        Dim Gcmd As String, localanswr As String
        Gcmd = """accion"":""cierre"""
        localanswr = SendCommVpos(Gcmd, NumpuertoVpos) : If AdministraResultado(localanswr) Then Return "200|" & LocalAnswer Else Return "199|" & LocalAnswer
    End Function

    ''' <summary>
    ''' Asks the service to print the last approved voucher, with the same 200/199 mapping.
    ''' </summary>
    Friend Function Imprime_UltimoVoucher_Aprobado() As String
        Dim Gcmd As String, localanswr As String
        Gcmd = """accion"":""imprimeUltimoVoucher"""
        localanswr = SendCommVpos(Gcmd, NumpuertoVpos) : If AdministraResultado(localanswr) Then Return "200|" & LocalAnswer Else Return "199|" & LocalAnswer
    End Function

    ''' <summary>
    ''' Same as Imprime_UltimoVoucher_Aprobado, using the action imprimeUltimoVoucherP.
    ''' </summary>
    Friend Function Imprime_UltimoVoucher_Procesado() As String
        Dim Gcmd As String, localanswr As String
        Gcmd = """accion"":""imprimeUltimoVoucherP"""
        localanswr = SendCommVpos(Gcmd, NumpuertoVpos) : If AdministraResultado(localanswr) Then Return "200|" & LocalAnswer Else Return "199|" & LocalAnswer
    End Function

    ''' <summary>
    ''' Requests the last closing report, with the same 200/199 mapping.
    ''' </summary>
    Friend Function Imprime_UltimoCierre() As String
        Dim Gcmd As String, localanswr As String
        Gcmd = """accion"":""ultimoCierre"""
        localanswr = SendCommVpos(Gcmd, NumpuertoVpos) : If AdministraResultado(localanswr) Then Return "200|" & LocalAnswer Else Return "199|" & LocalAnswer
    End Function

    ''' <summary>
    ''' Returns the success flag itself instead of a coded string. LocalAnswer is still refreshed as
    ''' a side effect.
    ''' </summary>
    Friend Function Configurar_Vpos_Miscelaneos() As Boolean
        Dim Gcmd As String, localanswr As String
        Gcmd = """accion"":""miscelaneos"""
        localanswr = SendCommVpos(Gcmd, NumpuertoVpos) : Return AdministraResultado(localanswr)
    End Function

    Friend Function Configurar_Vpos_Puerto() As Boolean
    End Function

#End Region

#Region "Otros métodos"

    ''' <summary>
    ''' Probes the service by posting an empty command, which goes out as "{}". When no port is set,
    ''' the config file is read first so the probe uses the stored port.
    ''' </summary>
    Friend Function ChecK_Status_Run() As Boolean
        Dim Gcmd As String, localanswr As String
        Gcmd = "" : If NumpuertoVpos = "" Then AbreConfIniciaVpos()
        ' VerificarStatus treats any reply without a synthetic failure code as running, so even a
        ' declined code counts as available.
        localanswr = SendCommVpos(Gcmd, NumpuertoVpos) : Return VerificarStatus(localanswr)
    End Function

    Friend Function ChecK_Status_legal(ByVal rifinfo As String) As Boolean
        Return True
    End Function

#End Region

#Region "Instrucciones Web"

    ''' <summary>
    ''' Posts one command and returns the raw reply text. On a thrown exception it returns the
    ''' synthetic MComFail reply from PreparaErrorXY.
    ''' </summary>
    Private Function SendCommVpos(ByVal ecmd As String, ByVal EPORT As String) As String
        Dim bytes() As Byte, elread As String, ENCODER As System.Text.UTF8Encoding, wreq As System.Net.WebRequest, respw As String, epws As String, statusCod As Int32
        Dim reader As StreamReader, rawresp As System.Net.WebResponse, LDatos As String
        Dim LCmd As String = ecmd
        ' An empty port falls back to 8085, which also covers a port left as Nothing by an empty
        ' config file.
        If EPORT = "" Then EPORT = 8085
        epws = "http://localhost:" & EPORT & "/vpos/metodo"
        wreq = System.Net.WebRequest.Create(epws)
        wreq.Method = "POST"
        wreq.ContentType = "application/json;charset=utf-8"

        ' The command gains its braces here, e.g. "accion":"precierre" becomes
        ' {"accion":"precierre"}.
        elread = New String("{" & LCmd & "}")
        ENCODER = New System.Text.UTF8Encoding()
        bytes = ENCODER.GetBytes(elread)

        Try
            ' The Using block closes the request stream before GetResponse, which the request
            ' needs in order to be sent.
            Using datastream As System.IO.Stream = wreq.GetRequestStream()
                datastream.Write(bytes, 0, bytes.Length)
            End Using

            rawresp = wreq.GetResponse()
            respw = ""
            ' Only status 200 reads the body. For any other status that reaches this point, respw
            ' stays empty and AdministraResultado reports failure.
            statusCod = CInt(CType(rawresp, System.Net.HttpWebResponse).StatusCode)
            If statusCod = 200 Then
                reader = New StreamReader(rawresp.GetResponseStream())
                LDatos = reader.ReadToEnd()
                respw = LDatos
            ElseIf statusCod = 102 Then
                PreparaErrorXY(3)
            ElseIf statusCod = 403 Then
                PreparaErrorXY(2)
            End If
            ' Closing the reply frees its connection; the runtime keeps two a host, so unclosed
            ' replies would stall the third request.
            rawresp.Close()
            Return respw
        Catch ex As Exception
            ' Any exception returns the MComFail reply. That includes an unreachable host, a
            ' refused connection, or the WebException the framework raises for error statuses, so
            ' callers show a communication failure.
            Return PreparaErrorXY(1)
        End Try
    End Function

    ''' <summary>
    ''' Builds a reply with the same shape as the service's, putting codRespuesta first so
    ''' AdministraResultado and VerificarStatus find the code in comma field 0. An argument of 1, 2
    ''' or 3 selects MComFail, UvSVErr or CRefusErr; any other value keeps MNotCont.
    ''' </summary>
    Friend Function PreparaErrorXY(ByVal ulo As Integer) As String
        Dim ldat1 As String = "", ldat0 As String = ""
        ldat1 = "MNotCont" : ldat0 = "Servicio No Contratado con Agencia"
        If ulo = 1 Then
            ldat1 = "MComFail" : ldat0 = "Error de Comunicación con el Servicio Vpos"
        ElseIf ulo = 2 Then
            ldat1 = "UvSVErr" : ldat0 = "Violación de Seguridad del VPosWebServer"
        ElseIf ulo = 3 Then
            ldat1 = "CRefusErr" : ldat0 = "Error Conección Rechazada del Servicios"
        Else
        End If
        ' The field order matters because callers read fields by comma position; mensajeRespuesta
        ' is field 1 and ends up first in LocalAnswer.
        Return "{" & """codRespuesta"":""" & ldat1 & """,""mensajeRespuesta"":""" & ldat0 & """,""nombreVoucher"":""""" &
                          ",""numSeq"":0,""numeroTarjeta"":"""",""cedula"":"""",""montoTransaccion"":"""",""montoAvance"":"""",""montoServicios"":""""" &
                          ",""montoServiciosAprobado"":"""",""tipoCuenta"":"""",""tipoTarjeta"":"" "",""fechaExpiracion"":"""",""existeCopiaVoucher"":false" &
                          ",""fechaTransaccion"":"""",""horaTransaccion"":"""",""terminalVirtual"":"""",""tipoTransaccion"":"""",""numeroAutorizacion"":""""" &
                          ",""codigoAfiliacion"":"""",""tid"":"""",""numeroReferencia"":"""",""nombreAutorizador"":"""",""codigoAdquiriente"":""000""" &
                          ",""numeroLote"":"""",""tipoProducto"":"""",""bancoEmisorCheque"":"""",""numeroCuenta"":"""",""numeroCheque"":"""",""archivoCierre"":""""}"
    End Function

    ''' <summary>
    ''' Processes the card rows held in a Label's text. Rows are separated by "|" and hold five "*"
    ''' fields: sequence, amount, reference, state and message. Pending rows are sent one by one
    ''' until one fails. The label is rewritten with the outcome, and True means every row is
    ''' approved.
    ''' </summary>
    Friend Function LeerCardsVpos(ByVal letiu As Object, ByVal cartipo As Integer, ByVal lacedul As String, ByVal LavanceEfe As Double) As Boolean
        Dim etiut As System.Windows.Forms.Label = CType(letiu, System.Windows.Forms.Label)
        ' Checks that the service answers before touching any row, so nothing is charged when it
        ' is down.
        If Not ChecK_Status_Run() Then
            MsgBox("¡No esta disponible el Servicio Vpos en este Equipo!", vbExclamation, "Error del Servicio VPOS") : Return False
        End If

        Dim cant As String = "", tartp As String = "Debito", NomCr As String, IDSEQ As String, tartp1 As String
        ' Both branches read the same label; cartipo only picks the card-type word shown in the
        ' progress message.
        If (cartipo = 0) Then cant = etiut.Text : tartp = "Débito" Else cant = etiut.Text : tartp = "Crédito"
        If cant = "" Then Return False
        Dim TSUM As String = "", vec() As String, vec1() As String, ecorcno As String, TOP As Integer, toterror As Boolean, hay As Boolean = False, cerror As Integer = 0
        Dim errmsg As String = "Iniciando proceso con "
        ' TOP is the upper bound, and the loop stops at TOP-1, so the text is expected to end with
        ' "|". For example, "a*100*r*Por Aprobar*m|b*50*r*Aprobado*m|" splits into three parts,
        ' TOP is 2 and two rows are read.
        vec = Split(cant, "|") : TOP = UBound(vec) : toterror = False
        Dim gsmsg As String, agamt As Double, agchm As String, pendn As Double, formaterror As Double, nerror As String, montosw As String
        Dim sotresp() As String, infofala As String, gsres As String, Nmepra As String, arrstw As String, arrstwm As String, crt As Integer = 0, decrletr As String, cpgo As String

        For LbldCont As Integer = 0 To TOP - 1
            vec1 = Split(vec(LbldCont), "*")
            ' These defaults let a row that is not sent be written back unchanged.
            IDSEQ = vec1(0) : ecorcno = vec1(2) : gsmsg = vec1(4) : cpgo = vec1(3)
            If vec1(3) = "Por Aprobar" And Not toterror Then
                If LbldCont > 0 Then errmsg += "Continuando proceso con "
                ' The progress message appears only when there is more than one row.
                If TOP > 1 Then MsgBox(errmsg & CStr(LbldCont + 1) & "/" & CStr(TOP) & " Tarjetas " & tartp, vbInformation + vbOKOnly, "Operación en Proceso")
                gsres = ""
                ' With a cash advance, the first row sent while none is approved carries it: the
                ' row amount minus the advance goes out as montoTransaccion and the advance as
                ' montoAvanceRetiro. A row of 150 with an advance of 100 sends 50 and 100.
                If LavanceEfe > 0 And cerror = 0 Then agamt = CDbl(vec1(1)) - LavanceEfe : formaterror = 0 : gsres = Me.Retiro_Efectivo(agamt, LavanceEfe, lacedul) Else gsres = Compra_Tarjetas(CDbl(vec1(1)), lacedul)
                ' Two "|" are appended so fields 2 and 3 exist for a local rejection such as
                ' "197|Monto Incorrecto" or an empty "199|".
                sotresp = Split(gsres & "||", "|")
                ' Because LocalAnswer starts at reply field 1 and "200" takes index 0, sotresp(k)
                ' is comma field k of the service reply. DevStrSecond then keeps the value after
                ' the colon.
                If sotresp(0) = "200" Then
                    cerror = cerror + 1
                    IDSEQ = Replace(DevStrSecond(sotresp(25), 1), """", "") : ecorcno = Replace(DevStrSecond(sotresp(18), 1), """", "") : cpgo = "Aprobado"
                    errmsg = "Proceso anterior " & cpgo & " Nro. " & ecorcno & vbCrLf
                    ' Joining parts 1 and 2 of field 2 keeps the text after a second colon, e.g.
                    ' "k":"10:30" gives "10 and 30", which become 1030 once the quotes are
                    ' removed.
                    gsmsg = Replace(DevStrSecond(sotresp(2), 1) & DevStrSecond(sotresp(2), 2), """", "") & vbTab & Replace(DevStrSecond(sotresp(3), 1), """", "") & vbTab & Replace(DevStrSecond(sotresp(1), 1), """", "")
                Else
                    ' For a local rejection, field 1 is the text itself, such as Monto Incorrecto.
                    ' For an empty reply it is blank.
                    infofala = Replace(DevStrSecond(sotresp(1), 1), """", "")
                    If infofala = "AM" Then infofala = "Tiempo de espera agotado"
                    MsgBox(infofala, vbExclamation, "Error al procesar")
                    ecorcno = "" : cpgo = "Por Aprobar" : errmsg = "Proceso anterior fallido " & vbCrLf
                    gsmsg = Replace(DevStrSecond(sotresp(2), 1) & DevStrSecond(sotresp(2), 2), """", "") & vbTab & Replace(DevStrSecond(sotresp(3), 1), """", "") & vbTab & Replace(DevStrSecond(sotresp(1), 1), """", "")
                    ' After the first failure, later pending rows fall to the Else branch and are
                    ' written back unsent.
                    toterror = True
                End If
            ElseIf vec1(3) = "Aprobado" Then
                ' Rows approved in an earlier pass count toward cerror, so they also block a
                ' second cash advance.
                errmsg = "Proceso anterior " & cpgo & " Nro. " & ecorcno & vbCrLf : cerror = cerror + 1
            Else
                errmsg = ""
            End If

            ' A "*" inside the message becomes "~" so the row keeps exactly five fields when it is
            ' read again. The original amount is kept.
            TSUM = TSUM & IDSEQ & "*" & vec1(1) & "*" & ecorcno & "*" & cpgo & "*" & Replace(gsmsg, "*", "~") & "|"
        Next

        ' Writing the rows back lets a later call resume with only the rows still pending.
        etiut.Text = Replace(TSUM, """", "")

        ' All rows are approved only when cerror reaches TOP. For example, with three rows where
        ' the third fails, cerror is 2 and the supervisor path below runs.
        If cerror = TOP Then Return True
        If cerror > 0 Then
            MsgBox("¡No se aprobó esta operación, sin embargo se aprobaron " & cerror & " operaciones previamente!", vbExclamation + vbOKOnly, "Llame al supervisor para finiquitar esta operación")
            Dim GM As Int16 = MsgBox("¿Desea continuar con el proceso y gestionar el pago con el supervisor?", vbYesNo + vbQuestion, "Confirmar información")
            If GM = vbYes Then
                ' With Yes, the method returns True only if HRespA is set after Seguro; otherwise
                ' it falls through to False.
                Seguro(42, "Facturar sin recibir el pago completo")
                If HRespA Then Return True
            Else
                Return False
            End If
        End If

        Return False
    End Function

    ''' <summary>
    ''' Returns True only for reply code "00". Known synthetic codes and "99" show a message first,
    ''' and any other code returns False silently so the caller can report it.
    ''' </summary>
    Private Function AdministraResultado(ByVal errltexto As String) As Boolean
        ' Clearing first means an empty or failed reply leaves LocalAnswer empty, and callers then
        ' return "199|".
        LocalAnswer = ""
        If errltexto <> "" Then
            ' The padding commas guarantee indices up to 30 exist even for a short reply. The
            ' closing brace stays attached to whichever field is last.
            Dim rdvec() As String = Split(errltexto + ",,,,,,,,,,,,,,,,,,,,,,,,,,,,,,", ",")
            If rdvec(0) <> "" Then
                ' Field 0 such as {"codRespuesta":"00" loses its quotes, giving {codRespuesta:00,
                ' so nvec(1) is 00.
                Dim nvec() As String = Split(Replace(rdvec(0), """", ""), ":")
                LocalAnswer = rdvec(1) & "|" & rdvec(2) & "|" & rdvec(3) & "|" & rdvec(4) & "|" & rdvec(5) & "|" & rdvec(6) & "|" & rdvec(7) & "|" &
                              rdvec(8) & "|" & rdvec(9) & "|" & rdvec(10) & "|" & rdvec(11) & "|" & rdvec(12) & "|" & rdvec(13) & "|" & rdvec(14) & "|" &
                              rdvec(15) & "|" & rdvec(16) & "|" & rdvec(17) & "|" & rdvec(18) & "|" & rdvec(19) & "|" & rdvec(20) & "|" & rdvec(21) & "|" &
                              rdvec(22) & "|" & rdvec(23) & "|" & rdvec(24) & "|" & rdvec(25) & "|" & rdvec(26) & "|" & rdvec(27) & "|" & rdvec(28) & "|" &
                              rdvec(29) & "|" & rdvec(30)
                If nvec(1) = "00" Then
                    Return True
                ElseIf nvec(1) = "MComFail" Then
                    MsgBox("¡No hay comunicación con el Servicio VPos!", vbExclamation, "Sin Comunicación del servicio") : Return False
                ElseIf nvec(1) = "MNotCont" Then
                    MsgBox("¡No esta contratado el servicio!", vbExclamation, "Servicio no contratado") : Return False
                ElseIf nvec(1) = "UvSVErr" Then
                    MsgBox("¡Violación de Seguridad del VPosWebServer!", vbExclamation, "Error de Seguridad") : Return False
                ElseIf nvec(1) = "CRefusErr" Then
                    MsgBox("¡Conección No establecida con el Servidor Vpos Remote!", vbExclamation, "Servicio no encontrado") : Return False
                ElseIf nvec(1) = "99" Then
                    MsgBox("¡No se pudo completar la transacción solicitada!", vbExclamation, "Resultado fallido") : Return False
                Else
                    Return False
                End If
            Else
                ' With an empty first field, the value after the colon in field 1 is shown as the
                ' message.
                Dim evec() As String
                evec = Split(rdvec(1), ":")
                MsgBox(Replace(evec(1), """", ""), vbExclamation, "Sin Resultados")
                Return False
            End If
        End If

        Return False
    End Function

    ''' <summary>
    ''' Used by ChecK_Status_Run. It fails only on an empty reply, an empty first field or one of
    ''' the four synthetic codes from PreparaErrorXY. Any real service code, including "99", means
    ''' the service is running.
    ''' </summary>
    Private Function VerificarStatus(ByVal errltexto As String) As Boolean
        If errltexto <> "" Then
            ' The padding only needs to keep rdvec(0) present; fewer commas suffice here than in
            ' AdministraResultado.
            Dim rdvec() As String = Split(errltexto + ",,,,,,,,,,,,,,,", ",")
            If rdvec(0) <> "" Then
                Dim nvec() As String = Split(Replace(rdvec(0), """", ""), ":")
                If nvec(1) = "MComFail" Then
                    Return False
                ElseIf nvec(1) = "MNotCont" Then
                    Return False
                ElseIf nvec(1) = "UvSVErr" Then
                    Return False
                ElseIf nvec(1) = "CRefusErr" Then
                    Return False
                Else
                    Return True
                End If
            Else
                Return False
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Writes four lines, each prefixed with "x", because AbreConfIniciaVpos drops the first
    ''' character of every line. Port 8086 is stored as x8086 and read back as 8086, and the other
    ''' three lines read back empty. Both methods use file number 1, so they must not overlap.
    ''' </summary>
    Friend Function CierraConfVpos(ByVal nptovpos As String) As Boolean
        Try
            FileOpen(1, RLocaL & "clmalm1.dat", OpenMode.Output)
            PrintLine(1, "x" & nptovpos)
            PrintLine(1, "x")
            PrintLine(1, "x")
            PrintLine(1, "x")
            FileClose(1)
        Catch ex As Exception

        Finally
            FileClose(1)
        End Try
    End Function

    ''' <summary>
    ''' Reads the config file written by CierraConfVpos and sets NumpuertoVpos from its first line
    ''' minus the leading character. The returned text is the fixed default in every path, so the
    ''' file affects only NumpuertoVpos.
    ''' </summary>
    Friend Function AbreConfIniciaVpos() As String
        Dim archivoini As String
        archivoini = RLocaL & "clmalm1.dat" : Dim retsn As String = "C:\voucher\" & "|" & "8085"
        If Not My.Computer.FileSystem.FileExists(archivoini) Then
            Return retsn
        Else
            ' The array holds seven lines. A longer file overflows it and lands in the Catch,
            ' which resets the port to 8085. An empty file leaves message(0) as Nothing, which
            ' SendCommVpos then treats as empty.
            Dim message(6) As String, j As Integer, sar As String
            Try
                FileOpen(1, archivoini, OpenMode.Input)
                Do While Not EOF(1)
                    sar = LineInput(1)
                    message(j) = Mid(sar, 2)
                    j = j + 1
                Loop
                FileClose(1)
                NumpuertoVpos = message(0)
            Catch ex As Exception
                NumpuertoVpos = "8085" : Return "C:\voucher\|8085"
            Finally
                FileClose(1)
            End Try
        End If
        Return retsn
    End Function

    ''' <summary>
    ''' Maps a response code to display text by exact string match, so 5 does not match 05. Any code
    ''' not listed yields the generic unsuccessful-transaction text.
    ''' </summary>
    Private Function dIdentificaAnswer(ByVal elll As String) As String
        Dim Reth As String = "No registrado"
        Select Case elll
            Case "00" : Reth = "APROBADA"
            Case "01" : Reth = "LLAME AL EMISOR"
            Case "02" : Reth = "CEDULA INVALIDA"
            Case "03" : Reth = "COMERCIO INVALIDO"
            Case "04" : Reth = "RETENGA Y LLAME"
            Case "05" : Reth = "TRANS.RECHAZADA"
            Case "06" : Reth = "ERROR"
            Case "07" : Reth = "RETENGA Y LLAME"
            Case "08" : Reth = "HONOUR WITH IDENTIFICATION"
            Case "09" : Reth = "REQUERIMIENTO EN PROGRESO"
            Case "10" : Reth = "APROBADA POR MONTO PARCIAL"
            Case "11" : Reth = "APROBADA (VIP)"
            Case "12" : Reth = "TRANS.INVALIDA"
            Case "13" : Reth = "MONTO INVALIDO"
            Case "14" : Reth = "TARJETA INVALIDA"
            Case "15" : Reth = "EMISOR INVALIDO"
            Case " 16" : Reth = "APPROVE UPDATE TRACK 3"
            Case "17" : Reth = "CUSTOMER CANCELLATION"
            Case "18" : Reth = "CUSTOMER DISPUTE"
            Case "19" : Reth = "REINTENTE TRANS"
            Case "20" : Reth = "INVALID RESPONSE"
            Case "21" : Reth = "LLAME AL EMISOR***"
            Case "22" : Reth = "SUSPECTED MALFUNCTION"
            Case "232" : Reth = "UNACCEPTABLE TRANSACTION FEE"
            Case "24" : Reth = "FILE UPDATE NOT SUPPORTED BY RECEIVER"
            Case "25" : Reth = "REG.NO LOCALIZADO"
            Case "26" : Reth = "DUPLICATE FILE UPDATE RECORD. REPLACED"
            Case "27" : Reth = "FILE UPDATE FIELD EDIT ERROR"
            Case "28" : Reth = "ARCHIVO. NO DISP"
            Case "29" : Reth = "FILE UPDATE NOT SUCCESSFUL. CONTACT ACQUIRER"
            Case "30" : Reth = "ERROR EN FORMATO"
            Case "31" : Reth = "BANCO NO SOPORTADO POR EL SWITCH"
            Case "32" : Reth = "COMPLETADA PARCIALMENTE"
            Case "33" : Reth = "TARJETA EXPIRADA (4)"
            Case "34" : Reth = "SUSPECTED FRAUD"
            Case "35" : Reth = "CARD ACCEPTOR CONTACT ACQUIRER"
            Case "36" : Reth = "TARJETA RESTRINGIDA"
            Case "37" : Reth = "CARD ACCEPTOR CALL ACQUIRER SECURITY"
            Case "38" : Reth = "ALLOWABLE PIN TRIES EXCEEDED (5)"
            Case "39" : Reth = "NO ES CTA. CREDITO"
            Case "40" : Reth = "FUNC.NO SOPORTADA"
            Case "41" : Reth = "TARJETA EXTRAVIADA"
            Case "42" : Reth = "NO UNIVERSAL ACCOUNT"
            Case "43" : Reth = "TARJETA ROBADA"
            Case "44" : Reth = "NO INVESTMENT ACCOUNT"
            Case "45" : Reth = "RESERVADO PARA ISO USA"
            Case "46" : Reth = "RESERVADO PARA ISO USA"
            Case "47" : Reth = "RESERVADO PARA ISO USA"
            Case "48" : Reth = "RESERVADO PARA ISO USA"
            Case "49" : Reth = "RESERVADO PARA ISO USA"
            Case "50" : Reth = "RESERVADO PARA ISO USA"
            Case "51" : Reth = "FONDO INSUFICIENTE"
            Case "MNotCont" : Reth = "Servicio No Contratado con Agencia"
            Case "MComFail" : Reth = "Error de Comunicación con el Servicio Vpos"
            Case "Y2" : Reth = " Respcode Is null Or blank"
            Case "AAC" : Reth = "TRANSACCION NEGADA POR LA TARJETA"
            Case "TC" : Reth = "ACTUALMENTE NO SE MANEJAN APROBACIONES FUERA DE LINEA"
            Case Else
                Reth = "TRANSACCION NO EXITOSA, FALLA NO REGISTRADA"
        End Select

        Return Reth
    End Function

    ''' <summary>
    ''' Returns part nint of the text split on ":". The appended colon makes index 1 exist even
    ''' without a colon, so abc gives "". An index past the end is caught and also gives "", e.g.
    ''' nint 2 on "k":"v".
    ''' </summary>
    Friend Function DevStrSecond(ByVal alm As String, ByVal nint As Integer) As String
        Dim rdvec() As String = Split(alm + ":", ":"), errltexto As String
        Try
            errltexto = rdvec(nint)
        Catch ex As Exception
            errltexto = ""
        End Try
        Return errltexto
    End Function

#End Region

End Class
