''' <summary>
''' A minimal browser form loads the address typed in tlt1 into wbro1, either from the toolbar
''' button or when Enter is pressed, and only when the text is not empty. A menu item closes the
''' form.
''' </summary>
Public Class web1

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        If tlt1.Text <> vbNullString Then
            wbro1.Navigate(tlt1.Text)

        End If


    End Sub

    Private Sub tlt1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tlt1.KeyPress

        If e.KeyChar = ChrW(Keys.Enter) And tlt1.Text <> vbNullString Then
            wbro1.Navigate(tlt1.Text)

        End If

    End Sub

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        ' Dispose runs after Close, so the form cannot be shown again.
        Me.Dispose()
    End Sub

    Private Sub web1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Me.Focus()
    End Sub

End Class
