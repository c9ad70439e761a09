' Stand-in for the electronic-invoicing web service that JalvaFen's generated WCF clients call
' (SOAP 1.1 over basicHttpBinding, contracts ServiceDemoAdjuntos.IService and
' ServiceDemoEnviarArchivo.IService; endpoints in the program's app.config, http://localhost:8088/).
' It keeps each document it accepts in facturas/<company token>/<document>.xml, numbers it with a
' CUFE (SHA-384 of its key fields) and answers Enviar, EstadoDocumento, FoliosRestantes,
' DescargaPDF, DescargaXML, EnvioCorreo and EnviarArchivo from the documents kept there. Each
' company may issue --folios documents. EnvioCorreo mails the PDF through the local SMTP server.
Imports System.Security.Cryptography

Module FacturaServicio

    Private ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    Private ReadOnly Tempuri As XNamespace = "http://tempuri.org/"
    Private ReadOnly Respuesta As XNamespace = "http://schemas.datacontract.org/2004/07/Services.Response"
    Private ReadOnly Cerrojo As New Object

    Friend Sub Atender(ByVal c As HttpListenerContext)
        Dim op As XElement = XDocument.Parse(Cuerpo(c)).Root.Element(Soap + "Body").Elements().First()
        Dim campos As List(Of KeyValuePair(Of String, String))
        SyncLock Cerrojo
            campos = Operar(op.Name.LocalName, op)
        End SyncLock
        Dim resultado As New XElement(Tempuri + (op.Name.LocalName & "Result"), New XAttribute(XNamespace.Xmlns + "a", Respuesta.NamespaceName))
        For Each campo In campos
            resultado.Add(New XElement(Respuesta + campo.Key, campo.Value))
        Next
        Dim sobre As New XElement(Soap + "Envelope", New XAttribute(XNamespace.Xmlns + "s", Soap.NamespaceName),
                                  New XElement(Soap + "Body", New XElement(Tempuri + (op.Name.LocalName & "Response"), resultado)))
        Responder(c, 200, sobre.ToString(SaveOptions.DisableFormatting), "text/xml; charset=utf-8")
    End Sub

    ''' <summary>The reply members, in the order the data contract reads them (by name).</summary>
    Private Function Operar(ByVal nombre As String, ByVal op As XElement) As List(Of KeyValuePair(Of String, String))
        Dim datos As XElement = If(nombre = "EnviarArchivo", Hijo(op, "data"), op)
        Dim empresa As String = Texto(datos, "tokenEmpresa"), clave As String = Texto(datos, "tokenPassword")
        If empresa = "" OrElse clave = "" Then Return Error401()
        Dim carpeta As String = Path.Combine(Program.Datos, "facturas", String.Join("_", empresa.Split(Path.GetInvalidFileNameChars())))
        Directory.CreateDirectory(carpeta)
        Dim emitidos As Integer = Directory.GetFiles(carpeta, "*.xml").Length

        Select Case nombre
            Case "FoliosRestantes"
                Return Campos("codigo", "200", "foliosRestantes", CStr(Program.Folios - emitidos))

            Case "Enviar"
                Dim factura As XElement = Hijo(op, "factura")
                Dim numero As String = Texto(factura, "consecutivoDocumento")
                If numero = "" Then Return Campos("codigo", "400", "mensaje", "Falta el consecutivo del documento", "resultado", "Error")
                ' A number sent without its prefix takes the one of its range ("FV-1" gives "FV").
                Dim prefijo As String = Split(Texto(factura, "rangoNumeracion"), "-")(0)
                If Not numero.StartsWith(prefijo) Then numero = prefijo & numero
                If File.Exists(Archivo(carpeta, numero)) Then Return Campos("codigo", "409", "consecutivoDocumento", numero, "mensaje", "El documento ya fue procesado", "resultado", "Error")
                If emitidos >= Program.Folios Then Return Campos("codigo", "402", "mensaje", "No quedan folios disponibles", "resultado", "Error")
                Dim cufe As String = Huella(numero, Texto(factura, "fechaEmision"), Texto(factura, "importeTotal"), Texto(Hijo(factura, "cliente"), "numeroDocumento"), empresa)
                Dim fecha As String = Now.ToString("yyyy-MM-dd HH:mm:ss")
                Dim guardado As New XElement("documento", New XAttribute("numero", numero), New XAttribute("cufe", cufe), New XAttribute("recibido", fecha), factura)
                guardado.Save(Archivo(carpeta, numero))
                Return Campos("codigo", "200", "consecutivoDocumento", numero, "cufe", cufe, "fechaRespuesta", fecha,
                              "mensaje", "Documento procesado", "resultado", "Procesado")

            Case "EnviarArchivo"
                Dim numero As String = Texto(datos, "numeroDocumento")
                If Not File.Exists(Archivo(carpeta, numero)) Then Return Campos("codigo", "404")
                Dim adjuntos As String = Path.Combine(carpeta, numero & ".adjuntos")
                Directory.CreateDirectory(adjuntos)
                File.WriteAllBytes(Path.Combine(adjuntos, Path.GetFileName(Texto(datos, "nombre") & "." & Texto(datos, "formato"))), Convert.FromBase64String(Texto(datos, "archivo")))
                Return Campos("codigo", "200")
        End Select

        ' The other operations look a document up.
        Dim numeroDoc As String = Texto(op, "documento")
        If Not File.Exists(Archivo(carpeta, numeroDoc)) Then Return Campos("codigo", "404", "mensaje", "Documento " & numeroDoc & " no encontrado", "resultado", "Error")
        Dim doc As XElement = XElement.Load(Archivo(carpeta, numeroDoc))
        Select Case nombre
            Case "EstadoDocumento"
                Return Campos("acuseComentario", "", "acuseEstatus", "", "acuseResponsable", "", "acuseRespuesta", "", "codigo", "200",
                              "cufe", doc.@cufe, "estatusDocumento", "1", "fechaDocumento", Texto(doc, "fechaEmision"),
                              "mensaje", "Documento encontrado", "mensajeDocumento", "Recibido el " & doc.@recibido, "resultado", "Procesado")
            Case "DescargaPDF"
                Return Campos("codigo", "200", "documento", Convert.ToBase64String(Pdf(doc)), "mensaje", "Documento generado", "resultado", "Procesado")
            Case "DescargaXML"
                Return Campos("codigo", "200", "documento", Convert.ToBase64String(Encoding.UTF8.GetBytes(doc.Elements().First().ToString())), "mensaje", "Documento generado", "resultado", "Procesado")
            Case "EnvioCorreo"
                Dim correo As String = Texto(op, "correo")
                Try
                    Using mensaje As New Mail.MailMessage("facturacion@localhost", correo, "Documento electrónico " & numeroDoc, "CUFE " & doc.@cufe)
                        mensaje.Attachments.Add(New Mail.Attachment(New MemoryStream(Pdf(doc)), numeroDoc & ".pdf"))
                        Using smtp As New Mail.SmtpClient(Program.SmtpHost, Program.SmtpPuerto)
                            smtp.Send(mensaje)
                        End Using
                    End Using
                Catch ex As Exception
                    Return Campos("codigo", "500", "mensaje", ex.Message, "resultado", "Error")
                End Try
                Return Campos("codigo", "200", "mensaje", "Correo enviado a " & correo, "resultado", "Procesado")
        End Select
        Throw New NotSupportedException(nombre)
    End Function

    Private Function Error401() As List(Of KeyValuePair(Of String, String))
        Return Campos("codigo", "401", "mensaje", "Token de empresa o de autorización vacío", "resultado", "Error")
    End Function

    Private Function Campos(ByVal ParamArray pares As String()) As List(Of KeyValuePair(Of String, String))
        Dim l As New List(Of KeyValuePair(Of String, String))
        For i As Integer = 0 To pares.Length - 1 Step 2
            l.Add(New KeyValuePair(Of String, String)(pares(i), pares(i + 1)))
        Next
        Return l
    End Function

    Private Function Hijo(ByVal e As XElement, ByVal nombre As String) As XElement
        If e Is Nothing Then Return Nothing
        Return e.Elements().FirstOrDefault(Function(x) x.Name.LocalName = nombre)
    End Function

    ''' <summary>The text of a child element (found by name at any depth for a kept document).</summary>
    Private Function Texto(ByVal e As XElement, ByVal nombre As String) As String
        If e Is Nothing Then Return ""
        Dim h As XElement = e.Descendants().FirstOrDefault(Function(x) x.Name.LocalName = nombre)
        Return If(h Is Nothing, "", h.Value)
    End Function

    Private Function Archivo(ByVal carpeta As String, ByVal numero As String) As String
        Return Path.Combine(carpeta, Path.GetFileName(numero) & ".xml")
    End Function

    Private Function Huella(ByVal ParamArray partes As String()) As String
        Using sha As SHA384 = SHA384.Create()
            Return BitConverter.ToString(sha.ComputeHash(Encoding.UTF8.GetBytes(String.Concat(partes)))).Replace("-", "").ToLower()
        End Using
    End Function

    ''' <summary>A one-page PDF of the kept document: number, CUFE, dates, customer, lines and totals.</summary>
    Private Function Pdf(ByVal doc As XElement) As Byte()
        Dim f As XElement = doc.Elements().First()
        Dim lineas As New List(Of String) From {"Documento electronico " & doc.@numero, "CUFE " & doc.@cufe,
            "Emision " & Texto(f, "fechaEmision") & "   Vence " & Texto(f, "fechaVencimiento"),
            "Cliente " & Texto(f, "nombreRazonSocial") & " " & Texto(f, "apellido") & "  Doc. " & Texto(f, "numeroDocumento"), ""}
        For Each d As XElement In f.Descendants().Where(Function(x) x.Name.LocalName = "FacturaDetalle" AndAlso x.HasElements)
            lineas.Add(Texto(d, "cantidadUnidades") & " x " & Texto(d, "codigoProducto") & " " & Texto(d, "descripcion") & "  " & Texto(d, "precioTotal"))
        Next
        lineas.Add("")
        lineas.Add("Sin impuestos " & Texto(f, "totalSinImpuestos") & "   Descuentos " & Texto(f, "totalDescuentos") & "   Total " & Texto(f, "importeTotal"))
        Dim contenido As New StringBuilder("BT /F1 9 Tf 40 800 Td 13 TL")
        For Each l As String In lineas
            contenido.Append(" (" & l.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)") & ") '")
        Next
        contenido.Append(" ET")
        Dim latin As Encoding = Encoding.GetEncoding(1252)
        Dim objetos As String() = {"<< /Type /Catalog /Pages 2 0 R >>", "<< /Type /Pages /Kids [3 0 R] /Count 1 >>",
            "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 595 842] /Resources << /Font << /F1 4 0 R >> >> /Contents 5 0 R >>",
            "<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica /Encoding /WinAnsiEncoding >>",
            "<< /Length " & latin.GetByteCount(contenido.ToString) & " >>" & vbLf & "stream" & vbLf & contenido.ToString & vbLf & "endstream"}
        Dim salida As New StringBuilder("%PDF-1.4" & vbLf)
        Dim posiciones As New List(Of Integer)
        For i As Integer = 0 To objetos.Length - 1
            posiciones.Add(latin.GetByteCount(salida.ToString))
            salida.Append((i + 1) & " 0 obj" & vbLf & objetos(i) & vbLf & "endobj" & vbLf)
        Next
        Dim xref As Integer = latin.GetByteCount(salida.ToString)
        salida.Append("xref" & vbLf & "0 " & (objetos.Length + 1) & vbLf & "0000000000 65535 f " & vbLf)
        For Each p As Integer In posiciones
            salida.Append(p.ToString("0000000000") & " 00000 n " & vbLf)
        Next
        salida.Append("trailer" & vbLf & "<< /Size " & (objetos.Length + 1) & " /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
        Return latin.GetBytes(salida.ToString)
    End Function

End Module
