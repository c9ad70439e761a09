' Stand-in for the tax authority's public taxpayer look-up that JalvaFen's modMaster.ConsultarSeniat
' calls (GET http://contribuyente.seniat.gob.ve/getContribuyente/getrif?rif=J123456789; the run
' points the host name at 127.0.0.1). It answers from the registry file contribuyentes.txt in the
' data folder, one taxpayer a line as RIF<TAB>name, read again on each request: a registered RIF
' gets <rmln:Rif><rmln:Nombre>name</rmln:Nombre></rmln:Rif>, any other a 404 "452 no registrado".
' Each look-up is kept as a line in seniat.log.
Module SeniatServicio

    Private ReadOnly Rmln As XNamespace = "http://www.seniat.gob.ve/rmln"

    Friend Sub Atender(ByVal c As HttpListenerContext)
        Dim rif As String = UCase(Trim(c.Request.QueryString("rif") & ""))
        Dim registro As String = Path.Combine(Datos, "contribuyentes.txt")
        Dim fila As String() = Nothing
        If rif <> "" AndAlso File.Exists(registro) Then
            fila = File.ReadAllLines(registro).Select(Function(l) l.Split(ControlChars.Tab)).
                FirstOrDefault(Function(p) p.Length > 1 AndAlso UCase(Trim(p(0))) = rif)
        End If
        Anotar("seniat.log", rif & If(fila Is Nothing, " not registered", " " & fila(1)))
        If fila Is Nothing Then
            Responder(c, 404, "452 El Contribuyente no está registrado en el SENIAT", "text/plain; charset=utf-8")
            Exit Sub
        End If
        Dim respuesta As New XElement(Rmln + "Rif", New XAttribute(XNamespace.Xmlns + "rmln", Rmln.NamespaceName),
                                      New XAttribute(Rmln + "numeroRif", rif), New XElement(Rmln + "Nombre", Trim(fila(1))))
        Responder(c, 200, "<?xml version=""1.0"" encoding=""UTF-8""?>" & respuesta.ToString(SaveOptions.DisableFormatting), "text/xml; charset=utf-8")
    End Sub

End Module
