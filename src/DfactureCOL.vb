' Builds electronic invoices, credit notes and debit notes from a pipe-separated client string, a
' DataGridView of line items and totals computed by the caller, and sends them to a WCF billing
' service. It also wraps the service's follow-up calls for remaining folios, document status, PDF
' or XML download, email resend and attachment upload. ReadProfileTRD fills the tokens, prefixes
' and numbering ranges from a key file. Inicializar, which FacturarcDig and each lookup call
' first, runs it while the tokens are empty and then replaces both service clients. For a new
' document FacturarcDig has ConstruirFactura assemble the request, sends it, uploads any
' attachment against the returned document number, and leaves the outcome in DFactureAnswerSTR as
' well as in message boxes.
Imports System.Text

Public Class DfactureCOL
    ''' <summary>
    ''' Company and authorization tokens passed to every service call; both come from the first two
    ''' profile entries, and while both are empty Inicializar rereads the profile.
    ''' </summary>
    Private tokenEmpresa As String
    Private tokenAuthorizacion As String
    ''' <summary>
    ''' Prefixes for invoices, credit notes and debit notes; they start the numbering ranges, the
    ''' document numbers, and the numbers looked up in EstadoDocumento, Descarga_Documento and
    ''' EnviarCorreoCON.
    ''' </summary>
    Private FCTPrefijo As String
    Private NDBPrefijo As String
    Private NDCPrefijo As String
    ''' <summary>
    ''' When zero, consecutivoDocumento gets the prefix joined to the number, e.g. prefix "FE" and
    ''' number 25 give "FE25"; any other value sends the bare number.
    ''' </summary>
    Private NBtipoRang As Integer

    ''' <summary>
    ''' Start numbers of the three ranges; rangoNumeracion is prefix, hyphen and start, e.g. "FE"
    ''' and 1 give "FE-1".
    ''' </summary>
    Private desde1fct As Integer
    Private desde1ncd As Integer
    Private desde1ndb As Integer
    ''' <summary>
    ''' Upper ends of the three ranges, loaded from profile entries 10 to 12.
    ''' </summary>
    Private hastafct As Integer
    Private hastancd As Integer
    Private hastandb As Integer

    ''' <summary>
    ''' Loaded from profile entry 2 and tested in Inicializar.
    ''' </summary>
    Private MyEnviroFCT As Integer

    ''' <summary>
    ''' Last request built by FacturarcDig; it stays set after the send.
    ''' </summary>
    Friend Estafactura As JalvaFen.ServiceDemoAdjuntos.FacturaGeneral
    ''' <summary>
    ''' Both clients are replaced on every Inicializar call, which closes the previous ones first.
    ''' </summary>
    Dim serviceClient As JalvaFen.ServiceDemoAdjuntos.ServiceClient
    Dim serviceArchivos As JalvaFen.ServiceDemoEnviarArchivo.ServiceClient

    ''' <summary>
    ''' Latest replies from the invoice and file services; docRespuesta supplies the document number
    ''' used when uploading an attachment.
    ''' </summary>
    Dim docRespuesta As JalvaFen.ServiceDemoAdjuntos.DocumentResponse
    Dim fileRespuesta As JalvaFen.ServiceDemoEnviarArchivo.FileUploadResponse
    Dim uploadAttachment As JalvaFen.ServiceDemoEnviarArchivo.uploadAttachment
    ''' <summary>
    ''' Holds the bytes of the last attachment read from disk.
    ''' </summary>
    Dim anexByte As Byte()
    Dim _facturarcDig As Boolean

    ''' <summary>
    ''' Loads the profile only while both tokens are empty, so after one successful read later calls
    ''' skip the file. A Nothing string compares equal to "" in VB, so the first call on a new
    ''' instance always reads it. Returns False only when that read fails, and in that case the
    ''' existing clients are left as they were.
    ''' </summary>
    Friend Function Inicializar() As Boolean

        Dim xres As Boolean = True
        If tokenEmpresa = "" And tokenAuthorizacion = "" Then
            Dim zest As Boolean = ReadProfileTRD()
            If zest = True Then
                xres = True
            Else
                xres = False
            End If
        End If

        If xres = True Then

            ' Closing before replacing releases the previous channels, so each call works on fresh
            ' clients and a channel faulted by an earlier failure is never reused.
            CerrarCliente(Me.serviceArchivos)
            CerrarCliente(Me.serviceClient)
            ' Both branches call the parameterless constructors, so the endpoint comes from each
            ' client's default configuration whatever MyEnviroFCT holds.
            If MyEnviroFCT = 0 Then
                'DEV
                Me.serviceArchivos = New JalvaFen.ServiceDemoEnviarArchivo.ServiceClient()
                Me.serviceClient = New JalvaFen.ServiceDemoAdjuntos.ServiceClient()
            Else
                'PRODUCCION
                Me.serviceArchivos = New JalvaFen.ServiceDemoEnviarArchivo.ServiceClient()
                Me.serviceClient = New JalvaFen.ServiceDemoAdjuntos.ServiceClient()
            End If
            Return True
        Else
            Return False
        End If


    End Function

    ''' <summary>
    ''' Close shuts the channel down gracefully but throws when the channel is faulted or the remote
    ''' side fails; Abort then tears it down at once, so no exception leaves this method. Nothing,
    ''' as on the first Inicializar, is skipped.
    ''' </summary>
    Private Sub CerrarCliente(ByVal cliente As System.ServiceModel.ICommunicationObject)
        If cliente Is Nothing Then Return
        Try
            cliente.Close()
        Catch ex As Exception
            cliente.Abort()
        End Try
    End Sub

    ''' <summary>
    ''' Sends one document and reports the outcome three ways: message boxes, the Boolean result and
    ''' DFactureAnswerSTR. AdjuntosXX is a single file path that is uploaded only after the service
    ''' accepts the document.
    ''' </summary>
    Public Function FacturarcDig(ByVal tipofct As Integer, ByVal nrft As Integer, AdjuntosXX As String, det_Pago As String,
                                 ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoApagar As Double,
                                 ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double,
                                 ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String,
                                 ByVal FechaEmite As String, ByVal FechaVence As String, vendedor As String,
                                 OtroLoco As String, Mipago As Double, mensajeNuevo As String, PedNum As String, b1a As Double,
                                 b2a As Double, b3a As Double, b4a As Double, bea As Double,
                                 i1a As Double, i2a As Double, i3a As Double, i4a As Double, fechaafect As String,
                                 nroafect As String, MotivoNOta As String, uuiddoc As String) As Boolean


        Dim aumEnvio As String = "0"
        Dim cesta As Integer = 0
        ' The shared result buffer is cleared first. It ends up holding the CUFE on acceptance, or
        ' "sinconexiondfacture" when building or sending throws; on a rejection code it stays
        ' empty.
        DFactureAnswerSTR.Length = 0
        cesta = nrft

        ' aumEnvio tells the service whether an attachment will follow: "1" for a non-empty path,
        ' "0" otherwise.
        If AdjuntosXX <> "" Then
            aumEnvio = "1"
        Else
            aumEnvio = "0"
        End If

        ' Reopens the service clients and, if the tokens are empty, loads the profile before the
        ' request is built.
        Me.Inicializar()

        ' The Try covers both building and sending, so a bad date, a short client string or a grid
        ' value that will not convert also ends here, with the no-connection message and False.
        Try
            Me.Estafactura = Me.ConstruirFactura(tipofct, cesta, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, FechaEmite, FechaVence, fechaafect, vendedor, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, b4a, bea, i1a, i2a, i3a, i4a, MotivoNOta, uuiddoc, nroafect)
            Me.docRespuesta = Me.serviceClient.Enviar(Me.tokenEmpresa, Me.tokenAuthorizacion, Me.Estafactura, aumEnvio)

        Catch ex As Exception
            MsgBox("¡No Hay respuesta del servidor Remoto de Facturación Digital, intente mas tarde o ejecute una facturación de contingencia!", MsgBoxStyle.Exclamation, "Error al conectar con plataforma")
            DFactureAnswerSTR.Append("sinconexiondfacture")
            Return False
        End Try


        ' Codes 200 and 201 both count as accepted; any other code goes to the error dialog.
        If (Me.docRespuesta.codigo = 200 Or Me.docRespuesta.codigo = 201) Then

            Dim mensajeAdjuntos As String = ""

            '**ENVIO DE ADJUNTOS
            If aumEnvio = "1" And AdjuntosXX <> "" Then
                Dim numeroArchivos As Integer = 1
                Dim ArchivoTmp As String = AdjuntosXX
                ' The count is placed directly before the success text, e.g. 1 gives "1PROCESO
                ' EXITOSO: ..."; zero covers both a failed upload and a missing file.
                Dim nAdjuntosEnv As Integer = EnviarArchivosAdjuntos(ArchivoTmp, numeroArchivos, docRespuesta)

                If nAdjuntosEnv > 0 Then
                    mensajeAdjuntos = nAdjuntosEnv.ToString + "PROCESO EXITOSO: Archivos adjuntos procesados correctamente!!!" + Environment.NewLine
                Else
                    mensajeAdjuntos = "ERROR: procesando archivos adjuntos!!!" + Environment.NewLine

                End If
            End If

            MsgBox("Codigo: " & (Me.docRespuesta.codigo.ToString) & Environment.NewLine &
                           "Consecutivo Documento: " & Me.docRespuesta.consecutivoDocumento & Environment.NewLine &
                           "Cufe: " & Me.docRespuesta.cufe & Environment.NewLine &
                           "Mensaje: " & Me.docRespuesta.mensaje & Environment.NewLine &
                           "Resultado: " & Me.docRespuesta.resultado & Environment.NewLine & mensajeAdjuntos, MsgBoxStyle.Information, "Proceso Satisfactorio")

            ' Cleared again so the buffer holds only the CUFE of the accepted document.
            DFactureAnswerSTR.Length = 0
            DFactureAnswerSTR.Append(Me.docRespuesta.cufe)

            Return True


        Else
            ' The error dialog shows code, message and result; the buffer keeps the empty value
            ' from the earlier clear.
            MsgBox(Me.docRespuesta.codigo.ToString & Environment.NewLine &
                                   Me.docRespuesta.mensaje & Environment.NewLine &
                                   Me.docRespuesta.resultado, MsgBoxStyle.Exclamation, "Error: " & Me.docRespuesta.codigo)

            Return False
        End If

    End Function

    ''' <summary>
    ''' Splits a person's name into given names and surname, joined by "|". If a comma appears after
    ''' the first character, the part before it comes first and the part after it second, e.g. "Bb,
    ''' Aa" gives "Bb|Aa". Otherwise words are counted by spaces: one space gives "Aa|Bb", two give
    ''' "Aa|Bb Cc", three give "Aa Bb|Cc Dd", and four or more give the first two words, then the
    ''' next three, dropping any words after the fifth. A single word fills both sides, e.g.
    ''' "Aa|Aa".
    ''' </summary>
    Private Function GetLastaname(ByVal Evalore As String) As String
        Dim Flz As String = ""
        Dim lznew() As String
        If InStr(Evalore, ",") > 1 Then
            ' The appended comma guarantees a second element even for input ending in a comma,
            ' e.g. "Bb," gives "Bb|".
            lznew = Split(Evalore.Trim & ",", ",")
            Flz = lznew(0).Trim & "|" & lznew(1).Trim
        Else
            Dim nspc As Integer = 0
            Dim i As Integer = 0
            ' Every space counts, so a double space raises the count and Split then yields an
            ' empty word, e.g. "Aa  Bb" gives "Aa| Bb".
            For i = 1 To Len(Evalore.Trim)
                If Mid(Evalore.Trim, i, 1) = " " Then
                    nspc = nspc + 1
                End If
            Next

            If nspc > 0 Then
                Dim lznew2() As String = Split(Evalore.Trim, " ")
                If nspc = 1 Then
                    Flz = lznew2(0) & "|" & lznew2(1)
                ElseIf nspc = 2 Then
                    Flz = lznew2(0) & "|" & lznew2(1) & " " & lznew2(2)
                ElseIf nspc = 3 Then
                    Flz = lznew2(0) & " " & lznew2(1) & "|" & lznew2(2) & " " & lznew2(3)
                ElseIf nspc = 4 Then
                    Flz = lznew2(0) & " " & lznew2(1) & "|" & lznew2(2) & " " & lznew2(3) & " " & lznew2(4)
                Else
                    Flz = lznew2(0) & " " & lznew2(1) & "|" & lznew2(2) & " " & lznew2(3) & " " & lznew2(4)
                End If
            Else
                Flz = Evalore.Trim & "|" & Evalore.Trim
            End If


        End If

        Return Flz

    End Function

    ''' <summary>
    ''' Maps the client string, dates, grid rows and totals onto the service's invoice object;
    ''' nothing is sent here. Amounts are written as text with a dot separator: they are formatted
    ''' with the local culture and then any comma is replaced, so 1234,5 in a comma-decimal culture
    ''' becomes "1234.50".
    ''' </summary>
    Private Function ConstruirFactura(ByVal tipofct As Integer, ByVal nrft As Integer, ByVal det_Pago As String,
                                      ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoApagar As Double,
                                      ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double,
                                      ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clienti As String,
                                      ByVal FechaEmite As String, ByVal FechaVence As String, ByVal FechaDocModifica As String, ByVal ElVendedor As String,
                                      ByVal OtroLoco As String, Mipago As Double, mensajeNuevo As String, PedNum As String, ByVal b1 As Double,
                                      ByVal b2 As Double, ByVal b3 As Double, ByVal b4 As Double, ByVal bex As Double, ByVal i1 As Double,
                                      ByVal i2 As Double, ByVal i3 As Double, ByVal i4 As Double, MotivoNOta As String,
                                      uuiddoc As String, nromodific As String) As JalvaFen.ServiceDemoAdjuntos.FacturaGeneral


        Dim noClientNew() As String
        Dim clientEmail As String
        Dim Fecha_H As DateTime

        ' NOTA IMPORTANTE: ESTE WEB SERVICE UTILIZA CODIGO UNO PARA COLOMBIA EN MINUSCULAS
        Dim InstanciaFcK As New JalvaFen.ServiceDemoAdjuntos.FacturaGeneral()

        Dim infoCliente As Object
        ' clienti holds pipe-separated fields, and indexes 1 to 14 are read below. A string with
        ' fewer than 15 fields raises IndexOutOfRangeException, which FacturarcDig reports as no
        ' connection.
        Dim BazeOfCliente() As String = Split(clienti, "|")

        ' DE AQUI RECIBE EK APELLIDO EN LAZ MONTAJUS ANTERIORES

        Dim shortnOm As Object = BazeOfCliente(5)
        Dim lastaname As String = ""
        Dim longname As String = ""


        ' Only the first character of field 14 counts. "1" keeps field 5 whole as the business
        ' name, cut to 100 characters, with an empty surname; any other value has GetLastaname
        ' split it into name and surname.
        Dim TipoPerx As String = Microsoft.VisualBasic.Left(BazeOfCliente(14), 1)
        If TipoPerx = "1" Then
            longname = Microsoft.VisualBasic.Left(CStr(shortnOm), 100)
        Else
            Dim NewsFullslfy() As String = Split(GetLastaname(CStr(shortnOm)), "|")
            longname = NewsFullslfy(0)
            lastaname = NewsFullslfy(1)
        End If

        ' Cliente is held as Object, so these assignments are late bound; each field is cut with
        ' Left to a maximum length before it is set.
        infoCliente = New JalvaFen.ServiceDemoAdjuntos.Cliente()
        infoCliente.apellido = lastaname
        infoCliente.departamento = Microsoft.VisualBasic.Left(BazeOfCliente(1), 50)
        infoCliente.ciudad = Microsoft.VisualBasic.Left(BazeOfCliente(2), 50)
        infoCliente.direccion = Microsoft.VisualBasic.Left(BazeOfCliente(3), 100)
        clientEmail = Microsoft.VisualBasic.Left(BazeOfCliente(4), 1000)
        infoCliente.email = clientEmail
        infoCliente.nombreRazonSocial = longname
        Dim notificartbg As Boolean = False
        ' The raw field 6 is passed through, and the exact text "NO" also adds the extra stating
        ' that the customer received a physical copy.
        infoCliente.notificar = BazeOfCliente(6) '"NO" 
        If BazeOfCliente(6) = "NO" Then
            notificartbg = True
        End If
        infoCliente.numeroDocumento = Microsoft.VisualBasic.Left(BazeOfCliente(7), 20)
        infoCliente.pais = Microsoft.VisualBasic.Left(BazeOfCliente(8), 2)
        infoCliente.regimen = Microsoft.VisualBasic.Left(BazeOfCliente(9), 1)
        infoCliente.segundoNombre = Microsoft.VisualBasic.Left(BazeOfCliente(10), 50)
        infoCliente.subDivision = Microsoft.VisualBasic.Left(BazeOfCliente(11), 50)
        infoCliente.telefono = Microsoft.VisualBasic.Left(BazeOfCliente(12), 50)
        infoCliente.tipoIdentificacion = Microsoft.VisualBasic.Left(BazeOfCliente(13), 2)
        infoCliente.tipoPersona = TipoPerx

        ' The issue date is moved back five days and given the current clock time less 70 minutes,
        ' e.g. 10:05:30 becomes 08:55:30. It is assembled as yyyy-MM-dd HH:mm:ss from its parts,
        ' so the layout does not depend on the culture.
        Fecha_H = CDate(FechaEmite)
        Dim aurora As DateTime
        Dim theTime As TimeSpan = Now.TimeOfDay() 'INICIO LA HORA
        aurora = CDate(theTime.ToString)             'LA PASO A TIEMPO REAL
        aurora = DateAdd(DateInterval.Minute, -70, aurora)
        '**************************************************************************************
        '*** CORRECCION SACUDIENDO ECHA LA HORA ACTUAL Y LA FECHA PARA ROBAR HORA EN LA JORNADA
        '*** DE LA FORMA LARGA ES COMO ESTA AQUI PARA EVITAR MENSAJE DE ERROR EN LA RECEPCION
        '*************************************************************************************
        Fecha_H = DateAdd(DateInterval.Day, -5, Fecha_H)
        FechaEmite = Format(CInt(Fecha_H.Year), "0000") & "-" & Format(CInt(Fecha_H.Month), "00") & "-" & Format(CInt(Fecha_H.Day), "00") & " " &
                      Format(Val(aurora.Hour), "00") & ":" & Format(CInt(aurora.Minute), "00") & ":" & Format(CInt(aurora.Second), "00")


        ' The due date keeps its own day but reuses the same shifted clock time.
        Fecha_H = CDate(FechaVence)
        FechaVence = Format(CInt(Fecha_H.Year), "0000") & "-" & Format(CInt(Fecha_H.Month), "00") & "-" & Format(CInt(Fecha_H.Day), "00") & " " &
                     Format(Val(aurora.Hour), "00") & ":" & Format(CInt(aurora.Minute), "00") & ":" & Format(CInt(aurora.Second), "00")


        ' The modified document's date is converted only when given; an empty string is sent
        ' unchanged on credit and debit notes.
        If FechaDocModifica <> "" Then
            Fecha_H = CDate(FechaDocModifica)
            FechaDocModifica = Format(CInt(Fecha_H.Year), "0000") & "-" & Format(CInt(Fecha_H.Month), "00") & "-" & Format(CInt(Fecha_H.Day), "00") & " " &
                               Format(CInt(aurora.Hour), "00") & ":" & Format(CInt(aurora.Minute), "00") & ":" & Format(CInt(aurora.Second), "00")
        End If

        InstanciaFcK.fechaEmision = FechaEmite
        InstanciaFcK.fechaVencimiento = FechaVence

        Dim miiprefijo As String

        ' Invoice values are the default. Types 1 and 5 switch to the credit-note prefix and
        ' range, types 2 and 6 to the debit-note ones, and these four also carry the reference to
        ' the modified invoice.
        miiprefijo = FCTPrefijo
        Dim rangt As String = miiprefijo & "-" & Me.desde1fct

        If tipofct = 1 Or tipofct = 5 Then ' Nota Credito

            miiprefijo = Me.NDCPrefijo
            ' The modified document is always referenced with the invoice prefix, e.g. "FE" and
            ' "25" give "FE-25".
            InstanciaFcK.consecutivoDocumentoModificado = Me.FCTPrefijo & "-" & nromodific
            InstanciaFcK.fechaEmisionDocumentoModificado = FechaDocModifica
            InstanciaFcK.uuidDocumentoModificado = uuiddoc
            InstanciaFcK.motivoNota = MotivoNOta
            rangt = miiprefijo & "-" & Me.desde1ncd

        ElseIf tipofct = 2 Or tipofct = 6 Then ' Nota Debito
            miiprefijo = Me.NDBPrefijo
            InstanciaFcK.consecutivoDocumentoModificado = Me.FCTPrefijo & "-" & nromodific
            InstanciaFcK.fechaEmisionDocumentoModificado = FechaDocModifica
            InstanciaFcK.uuidDocumentoModificado = uuiddoc
            InstanciaFcK.motivoNota = MotivoNOta
            rangt = miiprefijo & "-" & Me.desde1ndb

        End If
        InstanciaFcK.cliente = infoCliente
        InstanciaFcK.rangoNumeracion = rangt
        If NBtipoRang = 0 Then
            InstanciaFcK.consecutivoDocumento = miiprefijo & nrft 'Consecutivo del documento
        Else
            InstanciaFcK.consecutivoDocumento = nrft  'Consecutivo del documento
        End If


        ' Obji must be a DataGridView, and its columns are read by position: 0 quantity, 1 product
        ' code, 2 description, 3 unit price, 4 line total before tax, 5 tax label, 6 unit of
        ' measure.
        Dim Grilla As System.Windows.Forms.DataGridView
        Grilla = Obji
        Dim Larzenz As JalvaFen.ServiceDemoAdjuntos.FacturaDetalle
        ' Upper bound Rows.Count - 1 gives one detail per grid row, and the loop fills each index.
        InstanciaFcK.detalleDeFactura = New JalvaFen.ServiceDemoAdjuntos.FacturaDetalle(Grilla.Rows.Count - 1) {}

        Dim stringipo As String = ""
        Dim i As Integer = 0

        For i = 0 To Grilla.Rows.Count - 1

            Larzenz = New JalvaFen.ServiceDemoAdjuntos.FacturaDetalle()


            Larzenz.cantidadUnidades = Grilla.Item(0, i).Value  'Cantidad unidades

            ' The text is cut to 500 characters first and then <, >, ' and & are removed, so the
            ' stored description can end up shorter.
            Larzenz.descripcion = Replace(Replace(Replace(Replace(Microsoft.VisualBasic.Left(Grilla.Item(2, i).Value, 500), "<", ""), ">", ""), "'", ""), "&", "") 'Descripcion del producto

            Larzenz.codigoProducto = (Microsoft.VisualBasic.Left(Grilla.Item(1, i).Value, 20)) ' Codigo del producto

            Larzenz.descuento = "0.00"  'Valor del descuento (viene con dos puntos decimales), valor total del descuento aplicado unidad.

            ' Each line carries exactly one tax entry.
            Larzenz.impuestosDetalles = New JalvaFen.ServiceDemoAdjuntos.FacturaImpuestos(0) {}

            ' The line base uses at least two integer digits, e.g. 5 becomes "05.00".
            stringipo = Replace(Format(CDbl(Grilla.Item(4, i).Value), "00.00"), ",", ".")

            Dim objImp_det As JalvaFen.ServiceDemoAdjuntos.FacturaImpuestos
            objImp_det = New JalvaFen.ServiceDemoAdjuntos.FacturaImpuestos()
            objImp_det.baseImponibleTOTALImp = stringipo

            Dim Miii As Double = 0
            Dim mii2 As Double = 0
            Dim cod_trb As String = "01"

            ' The label picks the code and rate. IVA1 gives code "01" at 16 percent of column 4;
            ' IVA2, IVA4 and EXENTO give codes "02", "03" and "11" with zero tax; any other label
            ' gives "01" with zero tax. Example: base 100 with IVA1 gives tax 16.00 and
            ' precioTotal 116.00.
            If Grilla.Item(5, i).Value = "IVA1" Then
                Miii = 16
                mii2 = (CDbl(Grilla.Item(4, i).Value) * Miii / 100)
                cod_trb = "01"
            ElseIf Grilla.Item(5, i).Value = "IVA2" Then 'Todas estas condiciones segun facturador version electronica completa
                Miii = 0
                mii2 = 0
                cod_trb = "02"
            ElseIf Grilla.Item(5, i).Value = "IVA4" Then 'Todas estas condiciones segun facturador version electronica completa
                Miii = 0
                mii2 = 0
                cod_trb = "03"
            ElseIf Grilla.Item(5, i).Value = "EXENTO" Then 'Todas estas condiciones segun facturador version electronica completa
                Miii = 0
                mii2 = 0
                cod_trb = "11"
            Else
                Miii = 0
                mii2 = 0
                cod_trb = "01"
            End If

            objImp_det.codigoTOTALImp = cod_trb
            objImp_det.controlInterno = ""
            ' The rate uses "00.00", so 16 is sent as "16.00" and zero as "00.00".
            stringipo = Replace(Format(Miii, "00.00"), ",", ".")
            objImp_det.porcentajeTOTALImp = stringipo 'Tarifa de iva expresado en formato numerico

            stringipo = Replace(Format(mii2, "0.00"), ",", ".")
            objImp_det.valorTOTALImp = stringipo 'Valor correspondiente al iva

            Larzenz.impuestosDetalles(0) = CType((objImp_det), JalvaFen.ServiceDemoAdjuntos.FacturaImpuestos)


            ' The line total is column 4 plus the tax computed above, not quantity times unit
            ' price.
            stringipo = Replace(Format(CDbl(Grilla.Item(4, i).Value) + mii2, "0.00"), ",", ".")
            Larzenz.precioTotal = stringipo 'Valor total del detalle incluyendo impuestos

            stringipo = Replace(Format(CDbl(Grilla.Item(4, i).Value), "0.00"), ",", ".")
            Larzenz.precioTotalSinImpuestos = stringipo 'Valor total del detalle sin los impuestos

            stringipo = Replace(Format(CDbl(Grilla.Item(3, i).Value), "0.00"), ",", ".")
            Larzenz.precioVentaUnitario = stringipo 'Valor del producto expresado en 2 dechiamles se suele entender como precio base, Si el objeto
            ' producto ya trae el campo la property rate no hay necesidad de colocar el campo rate en cada linea de los detalles de la factura.

            Larzenz.unidadMedida = Microsoft.VisualBasic.Left(Grilla.Item(6, i).Value, 50) 'Unidad de medida que se utiliza en el documento

            Larzenz.detalleAdicionalNombre = "" 'campo opcional de texto libre
            Larzenz.detalleAdicionalValor = ""

            InstanciaFcK.detalleDeFactura(i) = Larzenz

        Next

        ' mensajeNuevo is appended after a fixed label and a space.
        InstanciaFcK.informacionAdicional = "Información de Lugar o Puesto " + mensajeNuevo ' Informacion Adicional del documento
        If Cond_pago = True Then
            InstanciaFcK.estadoPago = "3" 'Estado del pago ( 1 para cumplido ) (3 para pendiente)
        Else
            InstanciaFcK.estadoPago = "1" 'Estado del pago ( 1 para cumplido ) (3 para pendiente)
        End If

        InstanciaFcK.icoterms = "" 'Icoterms del documento

        ' importeTotal comes straight from MontoApagar; it is not recomputed from the lines or
        ' taxes.
        stringipo = Replace(Format(MontoApagar, "0.00"), ",", ".")
        InstanciaFcK.importeTotal = stringipo 'Importe total, valor total de la factura con impuestos restando descuentos y sumando recargos


        Dim Cuenta As Integer = 0

        If b1 > 0 Then
            Cuenta = Cuenta + 1 ' Estado Iva Ree
        End If

        If b2 > 0 Then ' Estado Iva Ree
            Cuenta = Cuenta + 1 ' Estado Iva Ree
        End If

        If b3 > 0 Then ' Estado Iva Ree
            Cuenta = Cuenta + 1 ' Estado Iva Ree
        End If

        If b4 > 0 Then ' Estado Iva Ree
            Cuenta = Cuenta + 1 ' Estado Iva Ree
        End If

        If bex > 0 Then ' Estado Iva Ree
            Cuenta = Cuenta + 1 ' Estado Iva Ree
        End If

        ' Sizing counts b1, b2, b3, b4 and bex above zero, the same conditions the blocks below
        ' fill on. The upper bound Cuenta - 1 makes the length equal the count.
        InstanciaFcK.impuestosGenerales = New JalvaFen.ServiceDemoAdjuntos.FacturaImpuestos(Cuenta - 1) {}

        ' aume is the next free slot. The five blocks run in a fixed order (b1, b2, b3, b4, bex),
        ' so with only b2 and bex positive, b2 lands at 0 and bex at 1. With all five at zero or
        ' below the array is empty and no block runs.
        Dim aume As Integer = 0

        If b1 > 0 Then ' Estado Iva Ree

            Dim objImp_Gen2 As JalvaFen.ServiceDemoAdjuntos.FacturaImpuestos
            objImp_Gen2 = New JalvaFen.ServiceDemoAdjuntos.FacturaImpuestos()

            stringipo = Replace(Format(b1, "0.00"), ",", ".")
            objImp_Gen2.baseImponibleTOTALImp = stringipo 'Total valor bruto antes de tributos para la linea detalle.

            objImp_Gen2.codigoTOTALImp = "01"


            ' The rate comes from modMaster.Iva1, while the amount is taken from i1 as the caller
            ' computed it.
            stringipo = Replace(Format(modMaster.Iva1, "00.00"), ",", ".")
            objImp_Gen2.porcentajeTOTALImp = stringipo 'Tarifa de iva expresado en formato numerico

            stringipo = Replace(Format(i1, "0.00"), ",", ".")
            objImp_Gen2.valorTOTALImp = stringipo 'Valor correspondiente al iva

            InstanciaFcK.impuestosGenerales(aume) = CType((objImp_Gen2), JalvaFen.ServiceDemoAdjuntos.FacturaImpuestos)
            aume = aume + 1
        End If


        If b2 > 0 Then
            Dim objImp_Gen2 As JalvaFen.ServiceDemoAdjuntos.FacturaImpuestos
            objImp_Gen2 = New JalvaFen.ServiceDemoAdjuntos.FacturaImpuestos()

            stringipo = Replace(Format(b2, "0.00"), ",", ".")
            objImp_Gen2.baseImponibleTOTALImp = stringipo 'Total valor bruto antes de tributos para la linea detalle.

            objImp_Gen2.codigoTOTALImp = "02"


            stringipo = Replace(Format(modMaster.Iva2, "00.00"), ",", ".")
            objImp_Gen2.porcentajeTOTALImp = stringipo 'Tarifa de iva expresado en formato numerico

            stringipo = Replace(Format(i2, "0.00"), ",", ".")
            objImp_Gen2.valorTOTALImp = stringipo 'Valor correspondiente al iva

            InstanciaFcK.impuestosGenerales(aume) = CType((objImp_Gen2), JalvaFen.ServiceDemoAdjuntos.FacturaImpuestos)
            aume = aume + 1
        End If


        If b3 > 0 Then ' Estado Iva Ree
            Dim objImp_Gen2 As JalvaFen.ServiceDemoAdjuntos.FacturaImpuestos
            objImp_Gen2 = New JalvaFen.ServiceDemoAdjuntos.FacturaImpuestos()

            stringipo = Replace(Format(b3, "0.00"), ",", ".")
            objImp_Gen2.baseImponibleTOTALImp = stringipo 'Total valor bruto antes de tributos para la linea detalle.
            ' The third group is sent with code "01", the same code as the first, and with its
            ' rate taken from modMaster.Iva3.
            objImp_Gen2.codigoTOTALImp = "01"
            stringipo = Replace(Format(modMaster.Iva3, "00.00"), ",", ".")
            objImp_Gen2.porcentajeTOTALImp = stringipo 'Tarifa de iva expresado en formato numerico
            stringipo = Replace(Format(i3, "0.00"), ",", ".")
            objImp_Gen2.valorTOTALImp = stringipo 'Valor correspondiente al iva
            InstanciaFcK.impuestosGenerales(aume) = CType((objImp_Gen2), JalvaFen.ServiceDemoAdjuntos.FacturaImpuestos)
            aume = aume + 1
        End If

        If b4 > 0 Then
            Dim objImp_Gen2 As JalvaFen.ServiceDemoAdjuntos.FacturaImpuestos
            objImp_Gen2 = New JalvaFen.ServiceDemoAdjuntos.FacturaImpuestos()

            stringipo = Replace(Format(b4, "0.00"), ",", ".")
            objImp_Gen2.baseImponibleTOTALImp = stringipo 'Total valor bruto antes de tributos para la linea detalle.

            objImp_Gen2.codigoTOTALImp = "03"
            stringipo = Replace(Format(modMaster.Iva4, "00.00"), ",", ".")
            objImp_Gen2.porcentajeTOTALImp = stringipo 'Tarifa de iva expresado en formato numerico
            stringipo = Replace(Format(i4, "0.00"), ",", ".")

            objImp_Gen2.valorTOTALImp = stringipo 'Valor correspondiente al iva
            InstanciaFcK.impuestosGenerales(aume) = CType((objImp_Gen2), JalvaFen.ServiceDemoAdjuntos.FacturaImpuestos)

            aume = aume + 1
        End If

        ' The exempt group always carries rate "00.00" and amount "0.00", whatever i values
        ' arrive.
        If bex > 0 Then
            Dim objImp_Gen2 As JalvaFen.ServiceDemoAdjuntos.FacturaImpuestos
            objImp_Gen2 = New JalvaFen.ServiceDemoAdjuntos.FacturaImpuestos()

            stringipo = Replace(Format(bex, "0.00"), ",", ".")
            objImp_Gen2.baseImponibleTOTALImp = stringipo 'Total valor bruto antes de tributos para la linea detalle.

            objImp_Gen2.codigoTOTALImp = "11"
            stringipo = Replace(Format(0, "00.00"), ",", ".")
            objImp_Gen2.porcentajeTOTALImp = stringipo 'Tarifa de iva expresado en formato numerico
            stringipo = Replace(Format(0, "0.00"), ",", ".")

            objImp_Gen2.valorTOTALImp = stringipo 'Valor correspondiente al iva
            InstanciaFcK.impuestosGenerales(aume) = CType((objImp_Gen2), JalvaFen.ServiceDemoAdjuntos.FacturaImpuestos)

            aume = aume + 1
        End If

        ' Card names map to "42", "Cheque" to "20" and "Otros Pagos" to "41"; any other text,
        ' empty included, keeps "10". Matching is by exact string.
        Dim CodeMp As String = "10"

        If det_Pago = "Debito" Or det_Pago = "Visa" Or
          det_Pago = "Master Card" Or det_Pago = "American Express" Then
            CodeMp = "42"
        ElseIf det_Pago = "Cheque" Then
            CodeMp = "20"
        ElseIf det_Pago = "Otros Pagos" Then
            CodeMp = "41"
        Else
            ' Only the local copy of det_Pago changes, and CodeMp stays "10".
            det_Pago = "Efectivo"
        End If

        InstanciaFcK.medioPago = CodeMp 'Medio de pago utilizado ( 10 para efectivo)
        InstanciaFcK.moneda = "COP"


        ' Tot_Recargo is sent as the tip total; when it is above zero it is also repeated in an
        ' extra together with prRec.
        stringipo = Replace(Format(Tot_Recargo, "0.00"), ",", ".")
        InstanciaFcK.propina = stringipo 'Total valor de la propina, este campo es opcional si no se utiliza  se puede dejarlo en vacio

        Dim CodFc As String = "01"

        ' Values outside 0 to 6 keep "01". Types 3 and 4 use the invoice prefix and range, since
        ' only 1, 2, 5 and 6 switch them earlier.
        If tipofct = 0 Then
            CodFc = "01"
        ElseIf tipofct = 1 Then
            CodFc = "04"
        ElseIf tipofct = 2 Then
            CodFc = "07"
        ElseIf tipofct = 3 Then
            CodFc = "03"
        ElseIf tipofct = 4 Then
            CodFc = "02"
        ElseIf tipofct = 5 Then ' Nc Cont
            CodFc = "05"
        ElseIf tipofct = 6 Then ' Nd Cont
            CodFc = "08"
        End If

        InstanciaFcK.tipoDocumento = CodFc ' Codigo DIAN del tipo de documento.

        stringipo = Replace(Format(Tot_Desc, "0.00"), ",", ".")
        InstanciaFcK.totalDescuentos = stringipo 'Total del descuento, este valor es muy importante al calcular el documento ya que esto se suma
        ' A la propiedad totalbaseimponible para tener en cuenta el valor sin descuento.,,

        stringipo = Replace(Format(SubTotal, "0.00"), ",", ".")
        InstanciaFcK.totalSinImpuestos = stringipo 'Valor Total que suman todas las bases imponibles del documento,
        'sin contar los valores netos por cada detalle es decir un impuesto antes de rebajar o sumar los impuestos aplicados"


        Dim Extras_Ppl As Integer = 0

        If notificartbg = True Then
            Extras_Ppl += 1
        End If
        If ElVendedor <> "" Then
            Extras_Ppl += 1
        End If
        If Tot_Recargo > 0 Then
            Extras_Ppl += 1
        End If
        If PedNum <> "" Then
            Extras_Ppl += 2
        End If

        Dim ExtraaiRox As Integer
        InstanciaFcK.extras = New JalvaFen.ServiceDemoAdjuntos.Extras(Extras_Ppl - 1) {}
        ExtraaiRox = 0

        ' The blocks fill in a fixed order, each writing at ExtraaiRox and then advancing it, so
        ' positions depend on which extras are present. For example, with only a seller and an
        ' order number the seller is at 0 and the order entries are at 1 and 2.
        If notificartbg = True Then

            Dim Extra1 As New JalvaFen.ServiceDemoAdjuntos.Extras
            With Extra1
                .nombre = "122333"
                .valor = "El Cliente Recibió el documento en fisico "
                .xml = "1"
                .pdf = "1"
                .controlInterno1 = ""
            End With
            InstanciaFcK.extras(ExtraaiRox) = Extra1

            ExtraaiRox = ExtraaiRox + 1
        End If

        If ElVendedor <> "" Then
            Dim Extra2 As New JalvaFen.ServiceDemoAdjuntos.Extras
            With Extra2
                .nombre = "443"
                .valor = ElVendedor
                .xml = "1"
                .pdf = "1"
                .controlInterno1 = ""
            End With
            InstanciaFcK.extras(ExtraaiRox) = Extra2

            ExtraaiRox = ExtraaiRox + 1
        End If

        ' The value packs four pipe-separated parts, e.g. Tot_Recargo 5000 and prRec 10 give
        ' "ZZZ|5000.00|10.00|Propina".
        If Tot_Recargo > 0 Then
            Dim stringipo2 As String
            stringipo = Replace(Format(Tot_Recargo, "0.00"), ",", ".")
            stringipo2 = Replace(Format(prRec, "00.00"), ",", ".")

            Dim Extra3 As New JalvaFen.ServiceDemoAdjuntos.Extras
            With Extra3
                .nombre = "201"
                .valor = "ZZZ|" & stringipo & "|" & stringipo2 & "|" & "Propina"
                .xml = "1"
                .pdf = "1"
                .controlInterno1 = ""
            End With
            InstanciaFcK.extras(ExtraaiRox) = Extra3
            ExtraaiRox = ExtraaiRox + 1

        End If

        ' An order number adds two entries: a fixed "PED" marker and "Pedido-" followed by the
        ' number, e.g. "Pedido-77".
        If PedNum <> "" Then
            Dim Extra1 As New JalvaFen.ServiceDemoAdjuntos.Extras
            With Extra1
                .nombre = "140"
                .valor = "PED"
                .xml = "1"
                .pdf = "1"
                .controlInterno1 = ""
            End With
            InstanciaFcK.extras(ExtraaiRox) = Extra1
            ExtraaiRox = ExtraaiRox + 1

            Dim Extra2 As New JalvaFen.ServiceDemoAdjuntos.Extras
            With Extra2
                .nombre = "141"
                .valor = "Pedido-" & PedNum
                .xml = "1"
                .pdf = "1"
                .controlInterno1 = ""
            End With
            InstanciaFcK.extras(ExtraaiRox) = Extra2
            ExtraaiRox = ExtraaiRox + 1

        End If

        Return InstanciaFcK

    End Function

    ''' <summary>
    ''' Uploads the file at nfileta to the document just accepted, numeroDeArchivos times, and
    ''' returns how many uploads came back with code 200. Each pass reads the same path, and a
    ''' missing file is skipped without a message. Any exception, such as an unreadable file or a
    ''' failed call, returns 0 even if earlier passes succeeded.
    ''' </summary>
    Private Function EnviarArchivosAdjuntos(ByVal nfileta As String, ByVal numeroDeArchivos As Integer, ByVal docInfo As JalvaFen.ServiceDemoAdjuntos.DocumentResponse) As Integer

        Try

            Dim nAdjuntosEnv As Integer = 0
            For i As Integer = 0 To numeroDeArchivos - 1

                Dim file As New System.IO.FileInfo(nfileta)

                If file.Exists Then

                    Using r As New System.IO.BinaryReader(file.OpenRead())
                        ' The whole file is read into memory. CInt limits the length to the
                        ' Integer range, so a larger file throws and the method returns 0.
                        Me.anexByte = r.ReadBytes(CInt(file.Length))
                    End Using
                    Me.uploadAttachment = New JalvaFen.ServiceDemoEnviarArchivo.uploadAttachment()
                    Me.uploadAttachment.archivo = Me.anexByte 'Bytes del archivo que se va a enviar
                    Me.uploadAttachment.numeroDocumento = docInfo.consecutivoDocumento 'Numero de Documento al cual se va  a anexar el archivo
                    ' The name drops the extension and its dot, e.g. "acta.pdf" gives "acta" with
                    ' formato "pdf".
                    Me.uploadAttachment.nombre = System.IO.Path.GetFileNameWithoutExtension(file.Name)
                    ' Extension includes the dot, hence Substring(1). A file with no extension has
                    ' an empty Extension, so Substring(1) throws and the method returns 0.
                    Me.uploadAttachment.formato = file.Extension.Substring(1) 'Formato del Archivo
                    Me.uploadAttachment.tokenEmpresa = Me.tokenEmpresa
                    Me.uploadAttachment.tokenPassword = Me.tokenAuthorizacion
                    Me.uploadAttachment.tipo = "2" '2 es adjunto/receptor para envio al proveedor.
                    Me.uploadAttachment.enviar = "1"

                    Me.fileRespuesta = Me.serviceArchivos.EnviarArchivo(Me.uploadAttachment)

                    If Me.fileRespuesta.codigo = 200 Then

                        nAdjuntosEnv = nAdjuntosEnv + 1

                    End If
                End If

            Next
            Return nAdjuntosEnv

        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Returns the remaining folio count as text when the service answers 200, and an empty string
    ''' for any other code or an exception.
    ''' </summary>
    Friend Function FoliosRestantes() As String

        Dim resFolios As String = ""
        Dim foliosR As New JalvaFen.ServiceDemoAdjuntos.FoliosRemainingResponse()

        Try
            Me.Inicializar()

            foliosR = Me.serviceClient.FoliosRestantes(Me.tokenEmpresa, Me.tokenAuthorizacion)

            If foliosR.codigo = 200 Then

                resFolios = foliosR.foliosRestantes.ToString

            End If

            Return resFolios

        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Builds the document number as a prefix plus ndoc, using the debit-note prefix for "NDB", the
    ''' credit-note prefix for "NCD" and the invoice prefix otherwise, then queries its status and
    ''' shows the reply. Code 200 shows the full receipt details; any other code shows only code,
    ''' status, message and result.
    ''' </summary>
    Friend Function EstadoDocumento(ByVal ndoc As String, ByVal itipodoc As String) As String

        Try

            Me.Inicializar()

            ' restk is Object and the function returns String, so the built text is returned as
            ' is. On an exception the Boolean False comes back converted to the string "False".
            Dim restk As Object
            Dim Loco As String = FCTPrefijo & ndoc
            If itipodoc = "NDB" Then
                Loco = NDBPrefijo & ndoc
            ElseIf itipodoc = "NCD" Then
                Loco = NDCPrefijo & ndoc
            End If

            Dim docEstado As JalvaFen.ServiceDemoAdjuntos.DocumentStatusResponse = Me.serviceClient.EstadoDocumento(Me.tokenEmpresa, Me.tokenAuthorizacion, Loco.Trim) ' Cambiar el numero de Documento

            restk = ""

            If docEstado.codigo = 200 Then

                restk = "Codigo: " & (docEstado.codigo.ToString) & Environment.NewLine &
                                                  "AcuseEstatus: " & docEstado.acuseEstatus.ToString & Environment.NewLine &
                                                  "AcuseResponsable: " & docEstado.acuseResponsable & Environment.NewLine &
                                                  "AcuseRespuesta: " & docEstado.acuseRespuesta & Environment.NewLine &
                                                  "AcuseComentario: " & docEstado.acuseComentario & Environment.NewLine &
                                                  "Cufe: " & docEstado.cufe & Environment.NewLine &
                                                  "EstatusDocumento: " & docEstado.estatusDocumento.ToString & Environment.NewLine &
                                                  "FechaDocumento: " & docEstado.fechaDocumento & Environment.NewLine &
                                                  "Mensaje: " & docEstado.mensaje & Environment.NewLine &
                                                  "MensajeDocumento: " & docEstado.mensajeDocumento & Environment.NewLine &
                                                  "Resultado: " & docEstado.resultado

                System.Windows.Forms.MessageBox.Show(restk, "Estado Documento")

            Else

                restk = "Codigo: " & docEstado.codigo.ToString & Environment.NewLine &
                                                  "EstatusDocumento: " & docEstado.estatusDocumento.ToString & Environment.NewLine &
                                                  "Mensaje: " & docEstado.mensaje & Environment.NewLine &
                                                  "Resultado: " & docEstado.resultado & Environment.NewLine


                System.Windows.Forms.MessageBox.Show(restk, "Estado Documento")

            End If

            Return restk

        Catch ex As Exception
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Fetches the PDF when itipo is 0 and the XML for any other value, decodes the Base64 document
    ''' and writes it to larutal, replacing any existing file. iname becomes a document number the
    ''' same way as in EstadoDocumento. Returns True only after a write on code 200; other codes
    ''' show a warning and return False. Exceptions, including invalid Base64 or an unwritable path,
    ''' return False without a message.
    ''' </summary>
    Friend Function Descarga_Documento(ByVal larutal As String, ByVal itipodoc As String, ByVal iname As String, ByVal itipo As Integer) As Boolean
        '0 SI DESCARGA PDF O 1 PARA DESCARGA XML 

        Try

            Me.Inicializar()
            Dim Loco As String = FCTPrefijo & iname
            If itipodoc = "NDB" Then
                Loco = NDBPrefijo & iname
            ElseIf itipodoc = "NCD" Then
                Loco = NDCPrefijo & iname
            End If

            Dim resultado As Boolean = False
            If itipo = 0 Then 'PDF
                Dim docPDF As JalvaFen.ServiceDemoAdjuntos.DownloadPDFResponse = Me.serviceClient.DescargaPDF(Me.tokenEmpresa, Me.tokenAuthorizacion, Loco.Trim) ' Cambiar el numero de Documento

                If docPDF.codigo = 200 Then
                    System.IO.File.WriteAllBytes(larutal, System.Convert.FromBase64String(docPDF.documento))

                    resultado = True

                Else
                    System.Windows.Forms.MessageBox.Show("Codigo: " & docPDF.codigo.ToString & Environment.NewLine &
                                                              "Mensaje: " & docPDF.mensaje & Environment.NewLine &
                                                              "Resultado: " & docPDF.resultado & Environment.NewLine, "Descarga de PDF",
                                                              System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                End If
            Else 'Descarga de XML 
                Dim docXML As JalvaFen.ServiceDemoAdjuntos.DownloadXMLResponse = Me.serviceClient.DescargaXML(Me.tokenEmpresa, Me.tokenAuthorizacion, Loco.Trim) ' Cambiar el numero de Documento
                If docXML.codigo = 200 Then
                    System.IO.File.WriteAllBytes(larutal, System.Convert.FromBase64String(docXML.documento))
                    resultado = True
                Else
                    System.Windows.Forms.MessageBox.Show("Codigo: " & docXML.codigo.ToString & Environment.NewLine &
                                                             "Mensaje: " & docXML.mensaje & Environment.NewLine &
                                                             "Resultado: " & docXML.resultado & Environment.NewLine, "Descarga de XML",
                                                             System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
                End If
            End If
            Return resultado

        Catch ex As Exception
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Asks the service to email the document to elcorreo and shows the reply in a message box; the
    ''' result is True only on code 200. A Nothing address throws on Trim, and the method then
    ''' returns False.
    ''' </summary>
    Friend Function EnviarCorreoCON(ByVal iname As String, ByVal itipodoc As String, ByVal elcorreo As String) As Boolean
        'Envio de factura por correo es configurado en la plataforma no se envia el correo que se desea

        Try
            Me.Inicializar()

            Dim Loco As String = FCTPrefijo & iname
            If itipodoc = "NDB" Then
                Loco = NDBPrefijo & iname
            ElseIf itipodoc = "NCD" Then
                Loco = NDCPrefijo & iname
            End If

            Dim docEmail As JalvaFen.ServiceDemoAdjuntos.SendEmailResponse = Me.serviceClient.EnvioCorreo(Me.tokenEmpresa, Me.tokenAuthorizacion, Loco, elcorreo.Trim)
            If docEmail.codigo = 200 Then
                System.Windows.Forms.MessageBox.Show("Codigo: " & docEmail.codigo.ToString & Environment.NewLine &
                                                             "Mensaje: " & docEmail.mensaje & Environment.NewLine &
                                                             "Resultado: " & docEmail.resultado, "Envio Correo Satisfactorio",
                                                             System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                Return True
            Else
                System.Windows.Forms.MessageBox.Show("Codigo: " & docEmail.codigo.ToString & Environment.NewLine &
                                                             "Mensaje: " & docEmail.mensaje & Environment.NewLine &
                                                             "Resultado: " & docEmail.resultado & Environment.NewLine, "Envio No procesado",
                                                             System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            End If

            Return False

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Reads the key file line by line into up to 21 entries, dropping the first character of each
    ''' line. The entries are: 0 and 1 tokens, 2 environment, 3 numbering style, 4 to 6 invoice,
    ''' credit-note and debit-note prefixes, 7 to 9 range starts, and 10 to 12 range ends. Returns
    ''' True only when both tokens are non-empty; a missing file returns Nothing, which converts to
    ''' False.
    ''' </summary>
    Public Function ReadProfileTRD() As Boolean

        Dim nfileta As String = RGlobaL & Empfolder & "Servicios\DfactureCOL_Key.dll"

        Dim aulu(20) As String
        Dim inumb As Integer = 0

        Try

            If Not My.Computer.FileSystem.FileExists(nfileta) Then Return Nothing
            ' File number 1 is fixed, so no other file may be open under that number during this
            ' read; the Catch closes it on any error.
            FileOpen(1, nfileta, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)


            Do While Not EOF(1)
                ' Mid from position 2 drops one leading character, e.g. "x1234" stores "1234". A
                ' 22nd line overflows aulu and throws, and the Catch returns False.
                aulu(inumb) = Mid(LineInput(1), 2)
                inumb = inumb + 1
            Loop

            FileClose(1)

            tokenEmpresa = aulu(0)
            tokenAuthorizacion = aulu(1)
            ' Val reads a leading number and gives 0 for text with none, so a non-numeric entry
            ' becomes 0.
            MyEnviroFCT = Val(aulu(2))

            NBtipoRang = Val(aulu(3))
            FCTPrefijo = aulu(4)

            NDCPrefijo = aulu(5)
            NDBPrefijo = aulu(6)

            desde1fct = Val(aulu(7))
            desde1ncd = Val(aulu(8))
            desde1ndb = Val(aulu(9))

            hastafct = Val(aulu(10))
            hastancd = Val(aulu(11))
            hastandb = Val(aulu(12))

            ' All the fields are assigned before this test, so a file with empty tokens still
            ' replaces the prefixes and ranges even though the method returns False.
            If tokenEmpresa <> "" And tokenAuthorizacion <> "" Then

                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            FileClose(1)
            Return False
        End Try


    End Function


End Class
