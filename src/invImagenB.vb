' Displays a form that closes when it receives a key press or when picture box pb1 is clicked.
Imports MySql.Data.MySqlClient
Public Class invImagenB
    Private Sub invImagenB_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing the form also disposes this instance.
        Me.Dispose()
    End Sub

    Private Sub Imagen_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Me.Close()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pb1.Click
        Me.Close()
    End Sub
End Class
