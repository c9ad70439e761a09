' Blocks closing the form while cmdsalvar is enabled; the Salir menu item requests Close, and the
' FormClosing handler cancels it when edits are pending.
Partial Public Class Clientes
    Inherits System.Windows.Forms.Form

#Region "salir y cerrar sesion"
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        ' This is the same condition FormClosing tested, so Dispose runs only after the close was
        ' allowed.
        If cmdsalvar.Enabled = False Then
            Me.Dispose()
        End If
    End Sub

    Private Sub Cliente_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If cmdsalvar.Enabled = False Then
            e.Cancel = False

        Else
            MsgBox("¡No puede cerrar esta ventana hasta Finalizar las modificaciones!", MsgBoxStyle.Critical, "Clientes")
            e.Cancel = True
        End If
    End Sub

#End Region

End Class
