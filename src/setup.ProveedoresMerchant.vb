Partial Public Class setup
    Inherits System.Windows.Forms.Form

    ' The merchant provider is stored as the protocol number that MchSePotocols routes; its text
    ' comes from the list of Prod_listados held by amar.

    Private Function DevMerchanProvidersSTR(ByVal i As Double) As String
        Return amar.DevMerchanProvidersSTR(i)
    End Function

    Private Function DevMerchanProvidersINT(ByVal texto As String) As Integer
        Return amar.DevMerchanProvidersINT(texto)
    End Function

End Class
