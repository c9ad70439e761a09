''' <summary>
''' Notice shown by DordabexNprotolsNet when the licence server or the stored licence state says
''' the activation is not legal; the caller puts the reason in the title. It only informs: the
''' caller then withdraws the licence (ltrue = False) and locks the program (Detener).
''' </summary>
Public Class Validar

    Private Sub Validar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label3.BackColor = Color.DarkRed
        Label3.Text = Me.Text
        lblempresa.Text = NombreEmpresa.ToString
        lblrif.Text = RifEmpresa.ToString
        lblequipo.Text = YoSoy
    End Sub

    Private Sub Validar_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    Private Sub btnaceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaceptar.Click
        Me.Close()
    End Sub
End Class
