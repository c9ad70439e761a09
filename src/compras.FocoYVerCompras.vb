' Gives the purchases form colour feedback for focused fields and a check for an already recorded
' purchase. Editable controls turn light green while they have focus and go back to the system
' window colour when they lose it. The cost box also turns non-numeric input into zero and reruns
' AplicarFormula when it loses focus. VerificarSiExisteoNoCompra connects through ConectaLe,
' queries lista_compras with the shared myCommand, myAdapter and myData, and closes CoN before
' returning once connected.
Imports MySql.Data.MySqlClient

Partial Public Class compras
    Inherits System.Windows.Forms.Form

#Region "Atencion al Foco"

    Private Sub txtsearch_LostFocus(sender As Object, e As EventArgs) Handles txtsearch.LostFocus
        If txtsearch.Enabled = True Then txtsearch.BackColor = System.Drawing.SystemColors.Window
    End Sub

    Private Sub txtsearch_GotFocus(sender As Object, e As EventArgs) Handles txtsearch.GotFocus
        If txtsearch.Enabled = True Then txtsearch.BackColor = Color.LightGreen
    End Sub

    Private Sub cmbunidas_LostFocus(sender As Object, e As EventArgs) Handles cmbunidas.LostFocus
        If cmbunidas.Enabled = True Then cmbunidas.BackColor = System.Drawing.SystemColors.Window
    End Sub

    Private Sub cmbunidas_GotFocus(sender As Object, e As EventArgs) Handles cmbunidas.GotFocus
        ' Entering the unit combo empties the whole system clipboard, not only this form's data,
        ' before the highlight is applied.
        Clipboard.Clear()
        If cmbunidas.Enabled = True Then cmbunidas.BackColor = Color.LightGreen
    End Sub

    Private Sub txtdescproducto_LostFocus(sender As Object, e As EventArgs) Handles txtdescproducto.LostFocus
        If txtdescproducto.ReadOnly = False Then txtdescproducto.BackColor = System.Drawing.SystemColors.Window
    End Sub

    Private Sub txtdescproducto_GotFocus(sender As Object, e As EventArgs) Handles txtdescproducto.GotFocus
        If txtdescproducto.ReadOnly = False Then txtdescproducto.BackColor = Color.LightGreen
    End Sub

    Private Sub txtcosto_LostFocus(sender As Object, e As EventArgs) Handles txtcosto.LostFocus
        ' Empty or non-numeric text such as "abc" becomes "0", so AplicarFormula always reads a
        ' number.
        If Not IsNumeric(txtcosto.Text) Then
            txtcosto.Text = 0
        End If

        ' The formula reruns on every exit from the cost box, even when the value did not change.
        AplicarFormula()

        If txtcosto.ReadOnly = False Then txtcosto.BackColor = System.Drawing.SystemColors.Window
    End Sub

    Private Sub txtcosto_GotFocus(sender As Object, e As EventArgs) Handles txtcosto.GotFocus

        ' Selecting the whole text on entry lets new typing replace the old cost instead of adding
        ' to it.
        txtcosto.SelectionStart = 0
        txtcosto.SelectionLength = Len(txtcosto.Text)

        If txtcosto.ReadOnly = False Then txtcosto.BackColor = Color.LightGreen
    End Sub

    Private Sub compras_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Focus()
    End Sub
#End Region

#Region "Ver Compras"

    ''' <summary>
    ''' Returns True only when a row matches the document number, control number and provider
    ''' together. It returns False for no match, a failed connection or any exception, so callers
    ''' cannot tell an error apart from "not found".
    ''' </summary>
    Private Function VerificarSiExisteoNoCompra(ByVal inlidprov As Integer, ByVal inlndoc As String, ByVal inlnctrl As String) As Boolean
        '------------------------------------------------------------------
        '| Se conecta
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Return False
        '------------------------------------------------------------------
        Try
            '----------
            myData = New DataTable
            '----------
            myCommand.Connection = CoN
            '----------
            Dim Condi As String = "where "
            ' myCommand is shared, so parameters left from earlier queries must be removed before
            ' these are added.
            myCommand.Parameters.Clear()
            myCommand.Parameters.AddWithValue("@numerof", inlndoc)
            myCommand.Parameters.AddWithValue("@ncontrol", inlnctrl)
            myCommand.Parameters.AddWithValue("@idprov", CStr(inlidprov))
            myCommand.CommandText = "select buy_codigo from lista_compras where buy_numerof=@numerof and buy_ncontrol=@ncontrol and buy_idprov=@idprov;"
            myAdapter.SelectCommand = myCommand
            ' myData was just replaced with a new table, so Rows.Count reflects only this query.
            myAdapter.Fill(myData)
            '------------------------------------------------------------------
            If myData.Rows.Count = 0 Then
                '| Cierro la Conexion
                CN_Close(CoN)
                Return False
            End If
            '| Cierro la Conexion
            CN_Close(CoN)
            Return True
            '------------------------------------------------------------------
        Catch ex As Exception
            '| Cierro la Conexion
            CN_Close(CoN)
            Return False
        End Try
    End Function

#End Region

End Class
