' Stand-ins, on loopback, for the servers that JalvaFen calls and that can't be had here (README):
' the electronic-invoicing web service (FacturaServicio.vb), the licence server (LicenciaServicio.vb),
' the card-terminal agent (VposAgente.vb) and the tax authority's taxpayer look-up (SeniatServicio.vb). Usage:
'   mono JalvaFen.Servers.exe [--datos DIR] [--programa DIR] [--folios N] [--smtp HOST:PORT]
' --datos: where the stand-ins keep what they are sent (default ./servers-data);
' --programa: the folder the program runs in, where the agent lays its vouchers (default --datos);
' --folios: numbers each company may issue on the invoicing service (default 100);
' --smtp: the mail server the invoicing service mails through (default localhost:25).
Module Program

    Friend Datos As String = Path.GetFullPath("servers-data")
    Friend CarpetaPrograma As String = ""
    Friend Folios As Integer = 100
    Friend SmtpHost As String = "localhost"
    Friend SmtpPuerto As Integer = 25
    Private ReadOnly Diario As New Object

    Sub Main(ByVal args As String())
        For i As Integer = 0 To args.Length - 2
            Select Case args(i)
                Case "--datos" : Datos = Path.GetFullPath(args(i + 1))
                Case "--programa" : CarpetaPrograma = Path.GetFullPath(args(i + 1))
                Case "--folios" : Folios = CInt(args(i + 1))
                Case "--smtp"
                    SmtpHost = Split(args(i + 1), ":")(0)
                    SmtpPuerto = CInt(Split(args(i + 1), ":")(1))
            End Select
        Next
        If CarpetaPrograma = "" Then CarpetaPrograma = Datos
        Directory.CreateDirectory(Datos)

        Servir(AddressOf FacturaServicio.Atender, "http://localhost:8088/")
        Servir(AddressOf LicenciaServicio.Atender, "http://licencias.example:8080/consola/", "http://licencias2.example:8080/consola/", "http://localhost:8080/consola/")
        Servir(AddressOf VposAgente.Atender, "http://localhost:8085/vpos/")
        Servir(AddressOf SeniatServicio.Atender, "http://contribuyente.seniat.gob.ve:80/getContribuyente/")
        Console.WriteLine("JalvaFen stand-ins listening; data in " & Datos)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    ''' <summary>
    ''' Serves the prefixes: one thread takes the requests. Each host name is bound at the address it resolves to
    ''' (127.0.0.1 through /etc/hosts); a name that does not resolve is left out.
    ''' </summary>
    Private Sub Servir(ByVal atender As Action(Of HttpListenerContext), ByVal ParamArray prefijos As String())
        Dim oyente As New HttpListener
        For Each p As String In prefijos
            Try
                Dns.GetHostAddresses(New Uri(p).Host)
                oyente.Prefixes.Add(p)
            Catch ex As Exception
                Console.WriteLine("not served (host does not resolve): " & p)
            End Try
        Next
        oyente.Start()
        Dim hilo As New Threading.Thread(
            Sub()
                Do
                    Dim c As HttpListenerContext = oyente.GetContext()
                    ' Each request on its own worker, so that one left half-sent holds up no other.
                    Threading.ThreadPool.QueueUserWorkItem(
                        Sub()
                            Try
                                atender(c)
                            Catch ex As Exception
                                Responder(c, 500, ex.Message, "text/plain")
                            End Try
                        End Sub)
                Loop
            End Sub)
        hilo.Start()
    End Sub

    Friend Function Cuerpo(ByVal c As HttpListenerContext) As String
        Using lector As New StreamReader(c.Request.InputStream, Encoding.UTF8)
            Return lector.ReadToEnd()
        End Using
    End Function

    Friend Sub Responder(ByVal c As HttpListenerContext, ByVal estado As Integer, ByVal texto As String, ByVal tipo As String)
        Dim b As Byte() = Encoding.UTF8.GetBytes(texto)
        c.Response.StatusCode = estado
        c.Response.ContentType = tipo
        c.Response.ContentLength64 = b.Length
        c.Response.OutputStream.Write(b, 0, b.Length)
        c.Response.Close()
    End Sub

    ''' <summary>Appends one line to a journal file in the data folder.</summary>
    Friend Sub Anotar(ByVal archivo As String, ByVal linea As String)
        SyncLock Diario
            File.AppendAllText(Path.Combine(Datos, archivo), Now.ToString("yyyy-MM-dd HH:mm:ss") & vbTab & linea & vbLf)
        End SyncLock
    End Sub

End Module
