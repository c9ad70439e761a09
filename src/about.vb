''' <summary>
''' "Acerca de.." (Ayuda): main shows it instead of the activation wizard once the program is
''' licensed (ltrue). It only shows the program and to whom and where it runs.
''' </summary>
Public Class about

    Private Sub about_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label3.BackColor = MyColorDordaBex
        lblprograma.Text = SoftName
        lblversion.Text = "Versión " & localVert
        lblempresa.Text = NombreEmpresa.ToString
        lblrif.Text = RifEmpresa.ToString
        lblequipo.Text = YoSoy
        lblbase.Text = DBGlobal & "  (" & Ser_localHost & ")"
    End Sub

    Private Sub about_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    Private Sub btnaceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaceptar.Click
        Me.Close()
    End Sub
End Class
