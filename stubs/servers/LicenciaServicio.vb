' Stand-in for the licence server that JalvaFen's DordabexNprotolsNet.Cakusw calls
' (http://licencias.example:8080/consola/?whit=..., and licencias2.example on a retry; the run
' points both names at 127.0.0.1). It refuses every request: startup checks and activations alike
' get the reply "NotIsPossActivateAg". It reads nothing of the request and keeps a line per call in
' licencias.log.
Module LicenciaServicio

    Private Const Rechazo As String = "NotIsPossActivateAg"

    ' The two alphabets of the reply coding that DordabexNprotolsNet.LoProfesado reads.
    Private Const PatronA As String = "abcdefghijklmnopqrstuvwxyz1234567890"
    Private Const PatronB As String = "9sacd2348bgefhin567ojklrmqz1upyvwx0t"

    Friend Sub Atender(ByVal c As HttpListenerContext)
        Anotar("licencias.log", c.Request.Url.Host & c.Request.Url.AbsolutePath & " refused")
        Responder(c, 200, Codificar(Rechazo), "text/plain")
    End Sub

    ''' <summary>
    ''' The reply coding: each character, mapped from the first alphabet to the second, follows a
    ''' filler character; the whole goes as base64.
    ''' </summary>
    Private Function Codificar(ByVal palabra As String) As String
        Dim s As New StringBuilder
        For Each ch As Char In palabra
            Dim i As Integer = PatronA.IndexOf(ch)
            s.Append("0"c).Append(If(i >= 0, PatronB(i), ch))
        Next
        Return Convert.ToBase64String(Encoding.ASCII.GetBytes(s.ToString))
    End Function

End Module
