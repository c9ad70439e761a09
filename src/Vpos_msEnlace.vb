''' <summary>
''' Drives a local VPos payment service over HTTP. Each operation method checks its inputs, builds
''' the inner key/value text of a JSON object and passes it to SendCommVpos, which posts it to
''' localhost on the port held in NumpuertoVpos. The reply goes to AdministraResultado; if the
''' request fails, PreparaErrorXY supplies a fallback JSON of the same shape instead.
''' AdministraResultado reads the response code and leaves the other fields in the shared
''' LocalAnswer joined by "|", so LocalAnswer is only meaningful right after that call.
''' LeerCardsVpos works on a payment list kept in a label's text, charging each pending card in turn
''' and writing the statuses back. The port is saved to a small text file by CierraConfVpos and read
''' back by AbreConfIniciaVpos when a status check finds it empty.
''' </summary>
Public Class Vpos_msEnlace
    ''' <summary>
    ''' Port of the local service. SendCommVpos uses 8085 when this is empty, and ChecK_Status_Run
    ''' reloads it from the config file when it is empty.
    ''' </summary>
    Friend NumpuertoVpos As String = "8085"
    ''' <summary>
    ''' Shared by every operation: AdministraResultado clears it and then fills it with reply fields
    ''' 1 to 30 joined by "|". Callers append it to their "200|" or "199|" result.
    ''' </summary>
    Dim LocalAnswer As String = ""

    'Comprar Con Tarjeta
    Friend Function Compra_Tarjetas(Nmonto As Double, Ncedula As String) As String

        ' Any amount below 1, including zero and negatives, is rejected before any request is
        ' sent, and the caller gets code 197.
        If Nmonto < 1 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString)
            Return "197|Monto Incorrecto"
        End If

        ' Commas and dots are removed from the formatted amount, so a formatted text such as
        ' 1,234.50 is sent as 123450.
        Dim Monfmt As String = Replace(Replace(My_Formati(Nmonto, decTot, 0), ",", ""), ".", "")
        ' Dashes and dots are removed, so "12.345.678" becomes "12345678". "V-12.345.678" becomes
        ' "V12345678", which is not numeric and so is sent as an empty cedula.
        Dim Sccedul As String = Replace(Replace(Ncedula.Trim(), "-", ""), ".", "")
        If Not IsNumeric(Sccedul) Then Sccedul = ""

        ' Only the inner pairs are built here; SendCommVpos adds the surrounding braces.
        Dim scmd As String = """accion"":""tarjeta"",""montoTransaccion"":""" & Monfmt & """,""cedula"":""" & Sccedul & """"
        Dim prsx = SendCommVpos(scmd, NumpuertoVpos)

        ' AdministraResultado must run before LocalAnswer is read, because it is the call that
        ' fills that field. Any reply code other than "00" gives 199.
        If AdministraResultado(prsx) Then
            Return "200|" & LocalAnswer
        Else
            Return "199|" & LocalAnswer
        End If

    End Function

    'Compra Con Tarjeta Teclado Abierto
    Friend Function Compra_TDC_TecladoAbierto(Nmonto As Double, Ncedula As String) As String

        If Nmonto < 1 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString)
            Return "197|Monto Incorrecto"
        End If

        Dim Monfmt As String = Replace(Replace(My_Formati(Nmonto, decTot, 0), ",", ""), ".", "")
        Dim Sccedul As String = Replace(Replace(Ncedula.Trim(), "-", ""), ".", "")
        If Not IsNumeric(Sccedul) Then Sccedul = ""

        ' Follows the same steps as Compra_Tarjetas; only the accion value sent to the service
        ' differs.
        Dim scmd As String = """accion"":""tecladoAbierto"",""montoTransaccion"":""" & Monfmt & """,""cedula"":""" & Sccedul & """"
        Dim prsx = SendCommVpos(scmd, NumpuertoVpos)

        If AdministraResultado(prsx) Then
            Return "200|" & LocalAnswer
        Else
            Return "199|" & LocalAnswer
        End If

    End Function

    'Compra Con Conformar Cheque
    Friend Function Conformar_Cheques(Nmonto As Double, Ncedula As String) As String

        If Nmonto < 1 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString)
            Return "197|Monto Incorrecto"
        End If

        Dim Monfmt As String = Replace(Replace(My_Formati(Nmonto, decTot, 0), ",", ""), ".", "")
        Dim Sccedul As String = Replace(Replace(Ncedula.Trim(), "-", ""), ".", "")
        If Not IsNumeric(Sccedul) Then Sccedul = ""

        ' Cheque confirmation reuses the amount and cedula handling of a card purchase, under its
        ' own accion value.
        Dim scmd As String = """accion"":""cheque"",""montoTransaccion"":""" & Monfmt & """,""cedula"":""" & Sccedul & """"
        Dim prsx = SendCommVpos(scmd, NumpuertoVpos)

        If AdministraResultado(prsx) Then
            Return "200|" & LocalAnswer
        Else
            Return "199|" & LocalAnswer
        End If

    End Function

    'Anular una compra por su numero de secuencia
    Friend Function Anulacion_Compra(Nsecuencia As String) As String

        ' An empty reference returns 196 without contacting the service.
        If Nsecuencia = "" Then
            MsgBox("¡Debe especificar el número de Secuencia/Referencia!", MsgBoxStyle.Exclamation, "Falta el Número de referencia")
            Return "196|Referencia Incorrecta"
        Else
            ' Dots are dropped, so "1.234" is sent as "1234".
            Dim sqn As String = Replace(Nsecuencia.Trim(), ".", "")
            ' Backslashes are doubled before quotes are escaped, so the value cannot close the
            ' JSON string early. Doing these in the other order would double the backslash added
            ' for each quote.
            sqn = Replace(Replace(sqn, "\", "\\"), """", "\""")
            Dim scmd As String = """accion"":""anulacion"",""numSeq"":""" & sqn & """"
            Dim prsx = SendCommVpos(scmd, NumpuertoVpos)
            If AdministraResultado(prsx) Then
                Return "200|" & LocalAnswer
            Else
                Return "199|" & LocalAnswer
            End If
        End If

    End Function

    'Preautorización Tarjeta Credito
    Friend Function Preautorizar_TDC(Nmonto As Double, Ncedula As String) As String

        If Nmonto < 1 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString)
            Return "197|Monto Incorrecto"
        End If

        Dim Monfmt As String = Replace(Replace(My_Formati(Nmonto, decTot, 0), ",", ""), ".", "")
        Dim Sccedul As String = Replace(Replace(Ncedula.Trim(), "-", ""), ".", "")
        If Not IsNumeric(Sccedul) Then Sccedul = ""

        ' Preauthorization uses the same single-amount payload, with its own accion value.
        Dim scmd As String = """accion"":""preautorizacionCompletitud"",""montoTransaccion"":""" & Monfmt & """,""cedula"":""" & Sccedul & """"
        Dim prsx = SendCommVpos(scmd, NumpuertoVpos)

        If AdministraResultado(prsx) Then
            Return "200|" & LocalAnswer
        Else
            Return "199|" & LocalAnswer
        End If

    End Function

    'Avance Efectivo
    Friend Function Avance_Efectivo(Ncomision As Double, NAvance As Double, Ncedula As String) As String

        ' Only the advance amount is checked. The commission may be zero or negative and is still
        ' sent.
        If NAvance < 1 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString)
            Return "197|Monto Incorrecto"
        End If

        ' The commission goes out as montoTransaccion and the advance as montoAvanceRetiro. Both
        ' are stripped of commas and dots in the same way.
        Dim Monfmt As String = Replace(Replace(My_Formati(Ncomision, decTot, 0), ",", ""), ".", "")
        Dim Avfmt As String = Replace(Replace(My_Formati(NAvance, decTot, 0), ",", ""), ".", "")
        Dim Sccedul As String = Replace(Replace(Ncedula.Trim(), "-", ""), ".", "")
        If Not IsNumeric(Sccedul) Then Sccedul = ""

        Dim scmd As String = """accion"":""avanceEfectivo"",""montoTransaccion"":""" & Monfmt & """,""montoAvanceRetiro"":""" & Avfmt & """,""cedula"":""" & Sccedul & """"
        Dim prsx = SendCommVpos(scmd, NumpuertoVpos)

        If AdministraResultado(prsx) Then
            Return "200|" & LocalAnswer
        Else
            Return "199|" & LocalAnswer
        End If

    End Function

    'Retiro Efectivo
    Friend Function Retiro_Efectivo(Ncomision As Double, NAvance As Double, Ncedula As String) As String

        ' LeerCardsVpos calls this method, passing the card amount minus the cash as the
        ' commission argument. As in Avance_Efectivo, only the cash amount is checked.
        If NAvance < 1 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString)
            Return "197|Monto Incorrecto"
        End If

        Dim Monfmt As String = Replace(Replace(My_Formati(Ncomision, decTot, 0), ",", ""), ".", "")
        Dim Avfmt As String = Replace(Replace(My_Formati(NAvance, decTot, 0), ",", ""), ".", "")
        Dim Sccedul As String = Replace(Replace(Ncedula.Trim(), "-", ""), ".", "")
        If Not IsNumeric(Sccedul) Then Sccedul = ""

        ' Has the same payload shape as Avance_Efectivo, but a different accion value.
        Dim scmd As String = """accion"":""avanceRetiro"",""montoTransaccion"":""" & Monfmt & """,""montoAvanceRetiro"":""" & Avfmt & """,""cedula"":""" & Sccedul & """"
        Dim prsx = SendCommVpos(scmd, NumpuertoVpos)

        If AdministraResultado(prsx) Then
            Return "200|" & LocalAnswer
        Else
            Return "199|" & LocalAnswer
        End If

    End Function

    'Consumo con Ajuste
    Friend Function ConsumoAjuste_TDC(Nmonto As Double, Ncedula As String) As String

        If Nmonto < 1 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString)
            Return "197|Monto Incorrecto"
        End If

        Dim Monfmt As String = Replace(Replace(My_Formati(Nmonto, decTot, 0), ",", ""), ".", "")
        Dim Sccedul As String = Replace(Replace(Ncedula.Trim(), "-", ""), ".", "")
        If Not IsNumeric(Sccedul) Then Sccedul = ""

        ' Adjusted consumption sends the same fields as a plain purchase.
        Dim scmd As String = """accion"":""consumoAjuste"",""montoTransaccion"":""" & Monfmt & """,""cedula"":""" & Sccedul & """"
        Dim prsx = SendCommVpos(scmd, NumpuertoVpos)

        If AdministraResultado(prsx) Then
            Return "200|" & LocalAnswer
        Else
            Return "199|" & LocalAnswer
        End If

    End Function

    'Compra Con Servicio
    Friend Function Compra_mas_Servicio(Nmonto As Double, Ncedula As String) As String

        If Nmonto < 1 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString)
            Return "197|Monto Incorrecto"
        End If

        Dim Monfmt As String = Replace(Replace(My_Formati(Nmonto, decTot, 0), ",", ""), ".", "")
        Dim Sccedul As String = Replace(Replace(Ncedula.Trim(), "-", ""), ".", "")
        If Not IsNumeric(Sccedul) Then Sccedul = ""

        ' Purchase with service sends only the total amount and cedula; no separate service amount
        ' is included.
        Dim scmd As String = """accion"":""compraServicio"",""montoTransaccion"":""" & Monfmt & """,""cedula"":""" & Sccedul & """"
        Dim prsx = SendCommVpos(scmd, NumpuertoVpos)

        If AdministraResultado(prsx) Then
            Return "200|" & LocalAnswer
        Else
            Return "199|" & LocalAnswer
        End If

    End Function

    'Pago Servicio
    Friend Function Pago_Servicio(Nmonto As Double, Ncedula As String) As String

        If Nmonto < 1 Then
            MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation, "Monto minimo = 1 " & Mone.ToString)
            Return "197|Monto Incorrecto"
        End If

        Dim Monfmt As String = Replace(Replace(My_Formati(Nmonto, decTot, 0), ",", ""), ".", "")
        Dim Sccedul As String = Replace(Replace(Ncedula.Trim(), "-", ""), ".", "")
        If Not IsNumeric(Sccedul) Then Sccedul = ""

        ' Service payment follows the single-amount pattern, under its own accion value.
        Dim scmd As String = """accion"":""servicio"",""montoTransaccion"":""" & Monfmt & """,""cedula"":""" & Sccedul & """"
        Dim prsx = SendCommVpos(scmd, NumpuertoVpos)

        If AdministraResultado(prsx) Then
            Return "200|" & LocalAnswer
        Else
            Return "199|" & LocalAnswer
        End If

    End Function

    'Precierre de caja
    Friend Function PreCierre_Caja() As String
        ' Takes no arguments, so the body sent is just {"accion":"precierre"}.
        Dim scmd As String = """accion"":""precierre"""
        Dim prsx = SendCommVpos(scmd, NumpuertoVpos)
        If AdministraResultado(prsx) Then
            Return "200|" & LocalAnswer
        Else
            Return "199|" & LocalAnswer
        End If

    End Function

    'Cierre de caja
    Friend Function Cierre_Caja() As String
        ' Same pattern as the pre-close, with accion "cierre"; the reply text comes back after the
        ' status prefix.
        Dim scmd As String = """accion"":""cierre"""
        Dim prsx = SendCommVpos(scmd, NumpuertoVpos)
        If AdministraResultado(prsx) Then
            Return "200|" & LocalAnswer
        Else
            Return "199|" & LocalAnswer
        End If

    End Function

    'Imprime el Ultimo Voucher Aprobado
    Friend Function Imprime_UltimoVoucher_Aprobado() As String
        ' Asks the service to reprint the last approved voucher. The outcome is reported in the
        ' usual "200|" or "199|" form.
        Dim scmd As String = """accion"":""imprimeUltimoVoucher"""
        Dim prsx = SendCommVpos(scmd, NumpuertoVpos)
        If AdministraResultado(prsx) Then
            Return "200|" & LocalAnswer
        Else
            Return "199|" & LocalAnswer
        End If
    End Function

    'Imprime el Ultimo Voucher Procesado
    Friend Function Imprime_UltimoVoucher_Procesado() As String
        ' Uses a different accion value from the approved-voucher reprint.
        Dim scmd As String = """accion"":""imprimeUltimoVoucherP"""
        Dim prsx = SendCommVpos(scmd, NumpuertoVpos)
        If AdministraResultado(prsx) Then
            Return "200|" & LocalAnswer
        Else
            Return "199|" & LocalAnswer
        End If
    End Function

    'Imprime el último cierre
    Friend Function Imprime_UltimoCierre() As String
        ' Requests the last close report and returns the reply fields after the status prefix.
        Dim scmd As String = """accion"":""ultimoCierre"""
        Dim prsx = SendCommVpos(scmd, NumpuertoVpos)
        If AdministraResultado(prsx) Then
            Return "200|" & LocalAnswer
        Else
            Return "199|" & LocalAnswer
        End If
    End Function

    'Cambia la configuracion miscelaneos
    Friend Function Configurar_Vpos_Miscelaneos() As Boolean
        ' Returns only the success flag. LocalAnswer is still overwritten by AdministraResultado.
        Dim scmd As String = """accion"":""miscelaneos"""
        Dim prsx = SendCommVpos(scmd, NumpuertoVpos)
        Return AdministraResultado(prsx)
    End Function

    'Cambia el puerto de Vpos y Direccion de pdf
    Friend Function Configurar_Vpos_Puerto() As Boolean
        Return False
    End Function

    'Para verificar el status de la comunicación existente con el Servicio VPos
    Friend Function ChecK_Status_Run() As Boolean
        ' An empty command makes SendCommVpos post "{}", which serves only as a reachability
        ' probe.
        Dim scmd As String = ""
        ' When the port is empty it is reloaded from the config file. If the file is missing, the
        ' port stays empty and SendCommVpos uses 8085.
        If NumpuertoVpos = "" Then
            AbreConfIniciaVpos()
        End If
        ' VerificarStatus counts any reply with a code as reachable, unless the code is one of the
        ' local communication-failure codes.
        Dim prsx = SendCommVpos(scmd, NumpuertoVpos)
        Return VerificarStatus(prsx)
    End Function

    'Para verificar el status de la comunicación existente con el Servicio VPos
    Friend Function ChecK_Status_legal(ByVal rifinfo As String) As Boolean
        Return True
    End Function

    'Solo con la informacion on conectar
    Private Function SendCommVpos(ecmd As String, EPORT As String) As String

        ' Returns the raw reply body on HTTP 200, an empty string for other non-throwing statuses,
        ' and the MComFail fallback JSON when an exception is raised.
        Dim emdlis As String = ecmd
        ' An empty port means 8085; the number is turned into text when it is concatenated into
        ' the URL.
        If EPORT = "" Then EPORT = 8085
        Dim UrlVposMet As String = "http://localhost:" & EPORT & "/vpos/metodo"

        Dim dojson As Net.WebRequest
        dojson = Net.WebRequest.Create(UrlVposMet)

        dojson.Method = "POST"
        dojson.ContentType = "application/json;charset=utf-8"
        ' The command is wrapped in braces to form the JSON object and encoded as UTF-8, matching
        ' the declared charset.
        Dim timeVar As String = New String(CType("{" & emdlis & "}", Char()))
        Dim Tre = New System.Text.UTF8Encoding()
        Dim postBytes As Byte() = Tre.GetBytes(timeVar)

        Try

            ' The request stream is written and closed before GetResponse is called, which is the
            ' order WebRequest needs for a POST.
            Using stream As IO.Stream = dojson.GetRequestStream()
                stream.Write(postBytes, 0, postBytes.Length)
            End Using

            ' GetResponse raises an exception for error HTTP statuses such as 403, so those cases
            ' end in the Catch rather than the Select.
            Dim dresp As Net.WebResponse = dojson.GetResponse()
            Dim rdo As String = ""
            ' Only status 200 fills rdo. Every other status leaves it empty, and
            ' AdministraResultado treats an empty reply as a failure.
            Select Case CInt(CType(dresp, System.Net.HttpWebResponse).StatusCode)
                Case 200
                    Dim rp As New IO.StreamReader(dresp.GetResponseStream())
                    Dim Rop = rp.ReadToEnd()
                    rdo = Rop
                Case 102
                    PreparaErrorXY(3)
                Case 403
                    PreparaErrorXY(2)
                Case Else

            End Select
            ' Closing the reply frees its connection for the next request.
            dresp.Close()
            Return rdo
        Catch ex As Exception
            ' Any exception (refused connection, timeout or error status) turns into the MComFail
            ' fallback reply, so callers always get parseable text.
            Return PreparaErrorXY(1)
        End Try
    End Function

    Friend Function PreparaErrorXY(ulo As Integer) As String
        ' 1 no Comunica, 2 vpos wbs Violacion de Seguridad, 3 Conexion Rechazada
        Dim cod As String = "MNotCont"
        ' Any ulo value other than 1, 2 or 3, such as 0, keeps this MNotCont code and message.
        Dim msg As String = "Servicio No Contratado con Agencia"

        If ulo = 1 Then
            cod = "MComFail"
            msg = "Error de Comunicación con el Servicio Vpos"
        ElseIf ulo = 2 Then
            cod = "UvSVErr"
            msg = "Violación de Seguridad del VPosWebServer"
        ElseIf ulo = 3 Then
            cod = "CRefusErr"
            msg = "Error Conección Rechazada del Servicios"
        Else

        End If
        ' The reply keeps the same key order as a service reply: code first and message second.
        ' This lets AdministraResultado and LeerCardsVpos read it by position. None of the
        ' messages contains a comma that would shift the pieces.
        Return "{""codRespuesta"":""" & cod & """,""mensajeRespuesta"":""" & msg & """,""nombreVoucher"":"""",""numSeq"":0,""numeroTarjeta"":"""",""cedula"":"""",""montoTransaccion"":"""",""montoAvance"":"""",""montoServicios"":"""",""montoServiciosAprobado"":"""",""tipoCuenta"":"""",""tipoTarjeta"":"" "",""fechaExpiracion"":"""",""existeCopiaVoucher"":false,""fechaTransaccion"":"""",""horaTransaccion"":"""",""terminalVirtual"":"""",""tipoTransaccion"":"""",""numeroAutorizacion"":"""",""codigoAfiliacion"":"""",""tid"":"""",""numeroReferencia"":"""",""nombreAutorizador"":"""",""codigoAdquiriente"":""000"",""numeroLote"":"""",""tipoProducto"":"""",""bancoEmisorCheque"":"""",""numeroCuenta"":"""",""numeroCheque"":"""",""archivoCierre"":""""}"
    End Function

    'Prepara el o los pagos a realizar en una sola transacción
    Friend Function LeerCardsVpos(letiu As Object, cartipo As Integer, lacedul As String, LavanceEfe As Double) As Boolean

        ' Counts the list entries. Because the list text ends with "|", Split yields one empty
        ' trailing piece, and UBound gives the number of real entries.
        Dim itAps As Integer = 0

        Dim arlpgs As String()
        Dim varline As String()

        Dim cdigp As String
        Dim montpg As String
        Dim stusp As String
        Dim recam As String
        Dim retval As Boolean
        Dim retsrc As String
        Dim lsArSpl As String

        Dim MontoCobrar As Double
        Dim lsMCommon As Double
        Dim lsLPar As String
        Dim localAnswerMsgBox As Short
        Dim Lextpg As Integer
        ' The label's Text holds the payment list as entries separated by "|", each with
        ' "*"-separated fields. It is read here and overwritten with the updated list at the end.
        Dim mtlabel As Label = letiu

        ' Probes the service first, so nothing is charged when the service is unreachable.
        If Not ChecK_Status_Run() Then
            MsgBox("¡No esta disponible el Servicio Vpos en este Equipo!", MsgBoxStyle.Exclamation, "Error del Servicio VPOS")
            Return False
        End If

        Dim localtxtf As String = ""
        Dim stipo As String = "Debito"
        ' Both branches read the same label. The card type only changes the wording shown to the
        ' user.
        If cartipo = 0 Then
            localtxtf = mtlabel.Text
            stipo = "Débito"
        Else
            localtxtf = mtlabel.Text
            stipo = "Crédito"
        End If

        ' An empty list returns False without charging anything.
        If localtxtf = "" Then Return False
        recam = ""
        Dim arTexto As String() = Split(localtxtf, "|")
        itAps = UBound(arTexto)
        retval = False
        retsrc = "Iniciando proceso con "
        ' Runs from 0 to itAps - 1, which skips the empty piece after the final "|". For
        ' "A*100*...|B*50*...|", itAps is 2 and two entries are processed.
        For lpos = 0 To itAps - 1
            ' Fields are code, amount, reference, status and extra text, in that order. An entry
            ' with fewer than five fields raises an index error.
            arlpgs = Split(arTexto(lpos), "*")

            cdigp = arlpgs(0) 'En cdigp almacenas el codigo de la operacion 
            montpg = arlpgs(2) 'En montpg almacenas la referencia
            stusp = arlpgs(3) 'Para status
            lsArSpl = arlpgs(4)
            ' Only pending entries are charged. Once any charge fails, retval becomes True and
            ' later pending entries are left untouched.
            If arlpgs(3) = "Por Aprobar" And retval = False Then

                If lpos > 0 Then retsrc = retsrc & "Continuando proceso con "
                ' The progress message appears only when there is more than one entry. For
                ' example, it shows "2/3" for the second of three entries.
                If itAps > 1 Then
                    MsgBox(retsrc & lpos + 1 & "/" & itAps & " Tarjetas " & stipo, MsgBoxStyle.Information, "Operación en Proceso")
                End If
                Dim isRdo As String = ""
                If LavanceEfe > 0 And Lextpg = 0 Then
                    ' The entry amount less the cash amount goes as the transaction amount, and
                    ' LavanceEfe as the withdrawal. For an entry of 150 and LavanceEfe 50, 100 and
                    ' 50 are sent. Only the first entry sent while none is approved carries it.
                    lsMCommon = arlpgs(1) - LavanceEfe
                    MontoCobrar = 0
                    isRdo = Retiro_Efectivo(lsMCommon, LavanceEfe, lacedul)
                Else
                    ' The amount field is a string and is converted to Double when passed. The
                    ' cedula is reused for every card.
                    isRdo = Compra_Tarjetas(arlpgs(1), lacedul)
                End If


                ' Two "|" are appended so fields 2 and 3 exist for a local rejection such as
                ' "197|Monto Incorrecto" or an empty "199|".
                varline = Split(isRdo & "||", "|")
                ' varline(0) is the status prefix, and the following pieces are the reply's comma
                ' pieces in order. Values are therefore picked by position and depend on the
                ' service's key order.
                If varline(0) = "200" Then
                    ' Lextpg counts approvals, both new ones and entries already marked
                    ' "Aprobado". It also makes sure the cash amount is attached to the first
                    ' charge only.
                    Lextpg += 1
                    ' DevStrSecond takes the text after the first colon, and the quotes are then
                    ' stripped, so "x":"123" yields 123.
                    cdigp = Replace(DevStrSecond(varline(25), 1), Chr(34), "")
                    montpg = Replace(DevStrSecond(varline(18), 1), Chr(34), "") 'Captura la referencia
                    stusp = "Aprobado"
                    retsrc = "Proceso anterior " & stusp & " Nro. " & montpg & vbNewLine
                    ' Pieces 1 and 2 after the key are joined, so a value holding one colon keeps
                    ' both sides, though without the colon. The message, from piece 1, is placed
                    ' last and separated by tabs.
                    lsArSpl = Replace(DevStrSecond(varline(2), 1) & DevStrSecond(varline(2), 2), Chr(34), "") & vbTab & Replace(DevStrSecond(varline(3), 1), Chr(34), "") & vbTab & Replace(DevStrSecond(varline(1), 1), Chr(34), "")
                Else
                    ' Piece 1 is the reply message. A message of "AM" is shown to the user as the
                    ' timeout text.
                    lsLPar = Replace(DevStrSecond(varline(1), 1), Chr(34), "")
                    If lsLPar = "AM" Then lsLPar = "Tiempo de espera agotado"
                    MsgBox(lsLPar, MsgBoxStyle.Exclamation, "Error al procesar")
                    montpg = ""
                    stusp = "Por Aprobar"
                    retsrc = "Proceso anterior fallido " & vbNewLine
                    lsArSpl = Replace(DevStrSecond(varline(2), 1) & DevStrSecond(varline(2), 2), Chr(34), "") & vbTab & Replace(DevStrSecond(varline(3), 1), Chr(34), "") & vbTab & Replace(DevStrSecond(varline(1), 1), Chr(34), "")
                    ' Setting retval stops any further pending entries from being charged in this
                    ' run. The entry keeps its "Por Aprobar" status so it can be retried later.
                    retval = True
                End If
            Else
                ' An entry that is already approved adds to the count and shows its reference in
                ' the next progress message. Any other status clears that message.
                If arlpgs(3) = "Aprobado" Then
                    retsrc = "Proceso anterior " & stusp & " Nro. " & montpg & vbNewLine
                    Lextpg += 1
                Else
                    retsrc = ""
                End If
            End If
            ' Each entry is rebuilt with its original amount. Any "*" in the extra text is
            ' replaced by "~" so the field count stays at five when the list is read again.
            recam = recam & cdigp & "*" & arlpgs(1) & "*" & montpg & "*" & stusp & "*" & Replace(lsArSpl, "*", "~") & "|"
        Next

        ' Quotes are removed before the list goes back into the label, so they do not carry over
        ' into later reads.
        mtlabel.Text = Replace(recam, Chr(34), "")

        ' Returns True only when every entry ends up approved. For three entries with two
        ' approved, it goes on to the supervisor prompt.
        If Lextpg = itAps Then
            Return True
        ElseIf Lextpg > 0 Then
            ' Shown when at least one card was charged but not all were. The user can then stop,
            ' or go on under supervisor authorization.
            MsgBox("¡No se aprobó esta operación, sin embargo se aprobaron " & Lextpg & " operaciones previamente!", MsgBoxStyle.Exclamation, "Llame al supervisor para finiquitar esta operación")
            localAnswerMsgBox = CShort(MsgBox("¿Desea continuar con el proceso y gestionar el pago con el supervisor?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirmar información"))
            If localAnswerMsgBox = MsgBoxResult.Yes Then
                ' The result here depends on HRespA as it stands after Seguro returns.
                Seguro(42, "Facturar sin recibir el pago completo")
                If HRespA Then
                    Return True
                Else
                    Return False
                End If

            Else
                Return False
            End If
        Else
            Return False
        End If

    End Function

    'Evalua el respuesta / resultado  de la transacción
    Private Function AdministraResultado(errltexto As String) As Boolean
        ' Cleared first, so a failed or empty reply never leaves a previous transaction's fields
        ' behind.
        LocalAnswer = ""
        If errltexto <> "" Then
            ' Thirty commas are appended so indexes 1 to 30 always exist, even for short replies.
            Dim arawn As String() = Split(errltexto & ",,,,,,,,,,,,,,,,,,,,,,,,,,,,,,", ",")
            If arawn(0) <> "" Then

                ' For {"codRespuesta":"00", removing the quotes gives {codRespuesta:00, and
                ' element 1 after splitting on ":" is "00".
                Dim arstsi As String() = Split(Replace(arawn(0), """", ""), ":")

                ' Pieces 1 to 30 are kept with "|" between them; pieces beyond index 30 are
                ' dropped. Because the split is on commas, a value containing a comma shifts every
                ' later piece.
                LocalAnswer = arawn(1) & "|" & arawn(2) & "|" & arawn(3) & "|" & arawn(4) & "|" & arawn(5) & "|" & arawn(6) & "|" & arawn(7) & "|" & arawn(8) & "|" & arawn(9) & "|" & arawn(10) & "|" & arawn(11) & "|" & arawn(12) & "|" & arawn(13) & "|" & arawn(14) & "|" & arawn(15) & "|" & arawn(16) & "|" & arawn(17) & "|" & arawn(18) & "|" & arawn(19) & "|" & arawn(20) & "|" & arawn(21) & "|" & arawn(22) & "|" & arawn(23) & "|" & arawn(24) & "|" & arawn(25) & "|" & arawn(26) & "|" & arawn(27) & "|" & arawn(28) & "|" & arawn(29) & "|" & arawn(30)

                ' Only "00" counts as success. The four local failure codes and "99" show a
                ' message first, and any other code fails silently.
                If arstsi(1) = "00" Then
                    Return True
                ElseIf arstsi(1) = "MComFail" Then
                    MsgBox("¡No hay comunicación con el Servicio VPos!", MsgBoxStyle.Exclamation, "Sin Comunicación del servicio")
                    Return False
                ElseIf arstsi(1) = "MNotCont" Then
                    MsgBox("¡No esta contratado el servicio!", MsgBoxStyle.Exclamation, "Servicio no contratado")
                    Return False
                ElseIf arstsi(1) = "UvSVErr" Then
                    MsgBox("¡Violación de Seguridad del VPosWebServer!", MsgBoxStyle.Exclamation, "Error de Seguridad")
                    Return False
                ElseIf arstsi(1) = "CRefusErr" Then
                    MsgBox("¡Conección No establecida con el Servidor Vpos Remote!", MsgBoxStyle.Exclamation, "Servicio no encontrado")
                    Return False
                ElseIf arstsi(1) = "99" Then
                    MsgBox("¡No se pudo completar la transacción solicitada!", MsgBoxStyle.Exclamation, "Resultado fallido")
                    Return False
                Else
                    Return False
                End If
            Else
                ' When the reply starts with a comma, the message is taken from piece 1 and shown,
                ' and the result is a failure.
                Dim prwr As String() = Split(arawn(1), ":")
                MsgBox(Replace(prwr(1), """", ""), MsgBoxStyle.Exclamation, "Sin Resultados")

                Return False
            End If
        Else
            Return False
        End If
    End Function

    'indica si la comunicacion es posible o no.
    Private Function VerificarStatus(errltexto As String) As Boolean
        If errltexto <> "" Then
            ' Fifteen commas are appended so the code piece exists even in very short replies.
            Dim arawn As String() = Split(errltexto & ",,,,,,,,,,,,,,,", ",")
            If arawn(0) <> "" Then
                Dim arstsi As String() = Split(Replace(arawn(0), """", ""), ":")

                ' Only the four codes produced by PreparaErrorXY mean the service is unreachable.
                ' A transaction code such as "99" still counts as reachable.
                If arstsi(1) = "MComFail" Then
                    Return False
                ElseIf arstsi(1) = "MNotCont" Then
                    Return False
                ElseIf arstsi(1) = "UvSVErr" Then
                    Return False
                ElseIf arstsi(1) = "CRefusErr" Then
                    Return False
                Else
                    Return True
                End If

            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    Friend Function CierraConfVpos(ByVal nptovpos As String) As Boolean

        Try
            ' The file number 1 is shared with AbreConfIniciaVpos. FileClose in Finally releases
            ' it even if a write fails.
            FileOpen(1, RLocaL & "clmalm1.dat", OpenMode.Output)
            ' Each line starts with "x" because AbreConfIniciaVpos drops the first character of
            ' every line. The port goes in the first line.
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

    Friend Function AbreConfIniciaVpos() As Boolean
        Dim Lines As String()
        Dim linx As String
        Dim nLines As Integer
        Dim Archivo As String = RLocaL & "clmalm1.dat"
        Dim stndefc As String = "C:\voucher\|8085"

        ' A missing file returns False and leaves NumpuertoVpos as it was.
        If My.Computer.FileSystem.FileExists(Archivo) = False Then
            Return False
        End If

        Try
            FileOpen(1, Archivo, OpenMode.Input)
            ' Holds up to seven lines. An eighth line raises an index error, which the Catch turns
            ' into the default port.
            ReDim Lines(6)
            'Loop hasta el final del archivo
            Do Until EOF(1)
                'Lee la linea
                linx = LineInput(1)
                'Salva la linea
                Lines(nLines) = Mid(linx, 2)
                nLines = nLines + 1
            Loop
            'Cierra el archivo
            FileClose(1)

            ' The first line, with its "x" prefix removed, becomes the port. A file written by
            ' CierraConfVpos with port 8085 therefore gives "8085".
            NumpuertoVpos = Lines(0)

        Catch ex As Exception
            ' Any read failure falls back to port 8085.
            NumpuertoVpos = "8085"
            Return False
        Finally
            FileClose(1)
        End Try

    End Function

    Private Function dIdentificaAnswer(elll As String) As String
        Dim strout As String = "No registrado"
        ' Maps a response code to its display text. Codes not listed here, including "99" and the
        ' UvSVErr and CRefusErr codes, get the Case Else text.
        Select Case elll
            Case "00"
                strout = "APROBADA"
            Case "01"
                strout = "LLAME AL EMISOR"
            Case "02"
                strout = "CEDULA INVALIDA"
            Case "03"
                strout = "COMERCIO INVALIDO"
            Case "04"
                strout = "RETENGA Y LLAME"
            Case "05"
                strout = "TRANS.RECHAZADA"
            Case "06"
                strout = "ERROR"
            Case "07"
                strout = "RETENGA Y LLAME"
            Case "08"
                strout = "HONOUR WITH IDENTIFICATION"
            Case "09"
                strout = "REQUERIMIENTO EN PROGRESO"
            Case "10"
                strout = "APROBADA POR MONTO PARCIAL"
            Case "11"
                strout = "APROBADA (VIP)"
            Case "12"
                strout = "TRANS.INVALIDA"
            Case "13"
                strout = "MONTO INVALIDO"
            Case "14"
                strout = "TARJETA INVALIDA"
            Case "15"
                strout = "EMISOR INVALIDO"
            Case "16"
                strout = "APPROVE UPDATE TRACK 3"
            Case "17"
                strout = "CUSTOMER CANCELLATION"
            Case "18"
                strout = "CUSTOMER DISPUTE"
            Case "19"
                strout = "REINTENTE TRANS"
            Case "20"
                strout = "INVALID RESPONSE"
            Case "21"
                strout = "LLAME AL EMISOR***"
            Case "22"
                strout = "SUSPECTED MALFUNCTION"
            Case "23"
                strout = "UNACCEPTABLE TRANSACTION FEE"
            Case "24"
                strout = "FILE UPDATE NOT SUPPORTED BY RECEIVER"
            Case "25"
                strout = "REG.NO LOCALIZADO"
            Case "26"
                strout = "DUPLICATE FILE UPDATE RECORD. REPLACED"
            Case "27"
                strout = "FILE UPDATE FIELD EDIT ERROR"
            Case "28"
                strout = "ARCHIVO. NO DISP"
            Case "29"
                strout = "FILE UPDATE NOT SUCCESSFUL. CONTACT ACQUIRER"
            Case "30"
                strout = "ERROR EN FORMATO"
            Case "31"
                strout = "BANCO NO SOPORTADO POR EL SWITCH"
            Case "32"
                strout = "COMPLETADA PARCIALMENTE"
            Case "33"
                strout = "TARJETA EXPIRADA (4)"
            Case "34"
                strout = "SUSPECTED FRAUD"
            Case "35"
                strout = "CARD ACCEPTOR CONTACT ACQUIRER"
            Case "36"
                strout = "TARJETA RESTRINGIDA"
            Case "37"
                strout = "CARD ACCEPTOR CALL ACQUIRER SECURITY"
            Case "38"
                strout = "ALLOWABLE PIN TRIES EXCEEDED (5)"
            Case "39"
                strout = "NO ES CTA. CREDITO"
            Case "40"
                strout = "FUNC.NO SOPORTADA"
            Case "41"
                strout = "TARJETA EXTRAVIADA"
            Case "42"
                strout = "NO UNIVERSAL ACCOUNT"
            Case "43"
                strout = "TARJETA ROBADA"
            Case "44"
                strout = "NO INVESTMENT ACCOUNT"
            Case "45"
                strout = "RESERVADO PARA ISO USA"
            Case "46"
                strout = "RESERVADO PARA ISO USA"
            Case "47"
                strout = "RESERVADO PARA ISO USA"
            Case "48"
                strout = "RESERVADO PARA ISO USA"
            Case "49"
                strout = "RESERVADO PARA ISO USA"
            Case "50"
                strout = "RESERVADO PARA ISO USA"
            Case "51"
                strout = "FONDO INSUFICIENTE"
            Case "MNotCont"
                strout = "Servicio No Contratado con Agencia"
            Case "MComFail"
                strout = "Error de Comunicación con el Servicio Vpos"
            Case "Y2"
                strout = " Respcode Is null Or blank"
            Case "AAC"
                strout = "TRANSACCION NEGADA POR LA TARJETA"
            Case "TC"
                strout = "ACTUALMENTE NO SE MANEJAN APROBACIONES FUERA DE LINEA"
            Case Else
                strout = "TRANSACCION NO EXITOSA, FALLA NO REGISTRADA"
        End Select

        Return strout
    End Function

    Friend Function DevStrSecond(alm As String, nint As Integer) As String
        Dim vinput As String
        ' A ":" is appended so that index 1 exists even when alm has no colon, and it then comes
        ' back empty.
        Dim substri = Split(alm & ":", ":")
        Try
            ' An index beyond the pieces returns an empty string instead of raising. For example,
            ' "numSeq":123 with nint 1 gives 123, and with nint 2 gives an empty string.
            vinput = substri(nint)
        Catch ex As Exception
            vinput = ""
        End Try
        Return vinput
    End Function

End Class
