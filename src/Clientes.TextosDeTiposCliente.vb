Partial Public Class Clientes
    Inherits System.Windows.Forms.Form

    ' The customer's legal-person, identity and taxpayer kinds are kept as codes; their texts are
    ' the lists of Prod_listados, held by esther.

    Private Function DevJuridicoSTR(ByVal i As Double) As String
        Return esther.DevJuridicoSTR(i)
    End Function

    Private Function DevIdentificaSTR(ByVal i As Double) As String
        Return esther.DevIdentificaSTR(i)
    End Function

    Private Function DevContribuyeSTR(ByVal i As Double) As String
        Return esther.DevContribuyeSTR(i)
    End Function

End Class
