' Item-template form whose grid db1 gets four fixed columns on load, with the price header
' including Mone's text. bt1 clears the grid after a Yes answer and swaps which of bt1 and bt4 is
' enabled, and bt4 swaps them back. bt2 shows Busqueda tagged with the "Pantalla" call type, and
' the exit button reuses the menu's close logic.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Public Class pantalla

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        'Se cierra el formulario
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub bt1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt1.Click
        Dim msg As Int16 = MsgBox("¿Desea crear una nueva plantilla de Items?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Plantilla de Items")
        Select Case msg
            Case vbNo
            ' With a YesNo dialog only Yes reaches this branch, so the current rows are discarded
            ' only after confirmation.
            Case Else
                db1.Rows.Clear()
                bt4.Enabled = True
                bt1.Enabled = False
                bt2.Focus()
        End Select
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt5.Click
        ' Routes through the menu item so closing and disposing stay in one handler.
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btp1.Click
        pantalla_p.ShowDialog()
    End Sub

    Private Sub pantalla_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        db1.Columns.Clear()
        db1.Columns.Add(0, "Código")
        db1.Columns.Add(1, "Descripción")
        db1.Columns.Add(2, "Precio " & Mone.ToString)
        db1.Columns.Add(3, "Departamento")
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt2.Click
        'Se le asigna tipo de llamada para llenar la base de datos y se abre el formulario
        Busqueda.lblllamada.Text = "Pantalla"
        Busqueda.btnadd.Enabled = True
        ' Sending this form back keeps the search window in front once it is shown.
        Me.SendToBack()
        Busqueda.TextBox1.Focus()
        Busqueda.Show()
    End Sub

    Private Sub bt4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt4.Click
        ' Undoes bt1's toggle so another new template can be started.
        bt1.Enabled = True
        bt4.Enabled = False
    End Sub
End Class
