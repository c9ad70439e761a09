Partial Public Class compras
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True locks the product entry of the purchase (search, quantities, cost and the add button),
    ''' as for an applied or closed purchase; False opens it for entering products.
    ''' </summary>
    Private Sub BloquearProdts(ByVal truep As Boolean)
        txtsearch.Enabled = Not truep
        Button2.Enabled = Not truep
        btnagregaprod.Enabled = Not truep
        cmbunidas.Enabled = Not truep
        cmbmelocambia.Enabled = Not truep
        chktipoprod.Enabled = Not truep
        txtdescproducto.ReadOnly = truep
        txtcosto.ReadOnly = truep
        txtexistencia.ReadOnly = truep
        txtdeposito1.ReadOnly = truep
        txtdeposito2.ReadOnly = truep
        txtdeposito3.ReadOnly = truep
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
