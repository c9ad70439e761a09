' Closes and then disposes this form when its Salir menu item is clicked.
Imports MySql.Data.MySqlClient
Partial Public Class Produce
    Inherits System.Windows.Forms.Form

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
