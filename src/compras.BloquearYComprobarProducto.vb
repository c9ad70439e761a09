Partial Public Class compras
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True locks the product entry of the purchase (search, quantities, cost and the add button),
    ''' as for an applied or closed purchase; False opens it for entering products.
    ''' </summary>
    Private Sub BloquearProdts(ByVal bloquear As Boolean)
        txtsearch.Enabled = Not bloquear
        Button2.Enabled = Not bloquear
        btnagregaprod.Enabled = Not bloquear
        cmbunidas.Enabled = Not bloquear
        cmbmelocambia.Enabled = Not bloquear
        chktipoprod.Enabled = Not bloquear
        txtdescproducto.ReadOnly = bloquear
        txtcosto.ReadOnly = bloquear
        txtexistencia.ReadOnly = bloquear
        txtdeposito1.ReadOnly = bloquear
        txtdeposito2.ReadOnly = bloquear
        txtdeposito3.ReadOnly = bloquear
    End Sub

    ''' <summary>
    ''' True when the product code is not yet in the purchase list (db3 column 1), so it may be
    ''' added; False when the document already holds it.
    ''' </summary>
    Private Function comprobarCodigO(ByVal cod As String) As Boolean
        For i As Integer = 0 To db3.Rows.Count - 1
            If UCase(CStr(db3.Item(1, i).Value)) = UCase(cod) Then Return False
        Next
        Return True
    End Function

End Class
