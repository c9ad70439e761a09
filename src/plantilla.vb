''' <summary>
''' Layout editor of the free-form documents (setup › Facturación and Otros Documentos "…"). The
''' caller names the document in lbltipo and the printer model in lblmodel and loads the stored
''' layout with Facturacion.Abre_conf_Fact (or CargardefaultVal) before showing it; the printing
''' routines of Facturacion and dPdf read the same controls. Guardar stores them with
''' Facturacion.Guarda_conf_Fact under the document prefix (LE invoices and credit notes, PR
''' quotes) plus the model, where Abre_conf_Fact finds them again.
''' </summary>
Public Class plantilla

    Private Sub plantilla_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The values were loaded by the caller, so Load only paints.
        Label3.BackColor = MyColorDordaBex
        chk7.Text = IVApais.ToString
        If chk7.Text = "" Then chk7.Text = "Impuesto"
        txtserie.Enabled = Chkserie.Checked And Chkserie.Enabled
        txtprefijo.Enabled = chkprefijo.Checked And chkprefijo.Enabled
    End Sub

    Private Sub plantilla_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The next caller gets a fresh form, with the controls enabled as the designer has them.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The two letters that Abre_conf_Fact and CargardefaultVal use for this document.
    ''' </summary>
    Friend Function PrefijoDoc() As String
        If lbltipo.Text = "Presupuestos" Then Return "PR"
        Return "LE"
    End Function

    Private Sub btnguardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnguardar.Click
        If lblmodel.Text = "" Then Exit Sub
        Dim Facturacionparam As New Facturacion
        If Facturacionparam.Guarda_conf_Fact(PrefijoDoc() & lblmodel.Text.ToUpper) Then
            MsgBox("¡Plantilla almacenada satisfactoriamente!", MsgBoxStyle.Information, "Plantilla de " & lbltipo.Text)
        Else
            MsgBox("¡No se pudo almacenar la plantilla!" & vbNewLine & RGlobaL & Empfolder & "Servicios\", MsgBoxStyle.Exclamation, "Plantilla de " & lbltipo.Text)
        End If
    End Sub

    Private Sub btndefecto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndefecto.Click
        Dim resp As Short = MsgBox("¿Desea cargar los valores predeterminados de la plantilla?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Plantilla de " & lbltipo.Text)
        If resp = vbNo Then Exit Sub
        Dim Facturacionparam As New Facturacion
        Facturacionparam.CargardefaultVal(PrefijoDoc())
    End Sub

    Private Sub Chkserie_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chkserie.CheckedChanged
        txtserie.Enabled = Chkserie.Checked And Chkserie.Enabled
    End Sub

    Private Sub chkprefijo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkprefijo.CheckedChanged
        txtprefijo.Enabled = chkprefijo.Checked And chkprefijo.Enabled
    End Sub

    Private Sub btnsalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class
