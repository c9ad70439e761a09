Partial Public Class compras
    Inherits System.Windows.Forms.Form

    Private Sub tlnueva_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlnueva.Click
        If tlcancel.Enabled = True Then
            MsgBox("¡Se esta ejecutando una compra en este momento!", MsgBoxStyle.Exclamation, "Compras")
            Exit Sub
        End If
        LIMPIAR_tODOS(True, True)
        lblcompran.Text = Nothing
        Panel1.Enabled = True : btncancelpaso1.Enabled = True : Button10.Enabled = True
        tlcancel.Enabled = True : tlkill.Enabled = False : button8.Enabled = False
        toton = True
        TabControl1.SelectTab(1) : TabC2.SelectTab(0)
        Button10.Focus()
    End Sub

    Private Sub tlsalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsalvar.Click
        If lblcompran.Text = Nothing Then GuardarComPrA() : Exit Sub
        If GuardaComprafile(lblcompran.Text) Then MsgBox("Compra guardada satisfactoriamente", vbInformation, "Compras")
    End Sub

    Private Sub tlcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlcancel.Click
        If MsgBox("¿Desea cancelar el proceso actual?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Compras") = MsgBoxResult.No Then Exit Sub
        LIMPIAR_tODOS(True, True)
        TabControl1.SelectTab(0)
        Panel1.Enabled = False : BloquearProdts(True)
        btncancelpaso1.Enabled = False : Button10.Enabled = False : button8.Enabled = False
        tlsalvar.Enabled = False : tlcancel.Enabled = False : tlnueva.Enabled = True
        lblcompran.Text = Nothing : toton = False
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ShowHelp1("compras", "")
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        CargarCompras(date1.Text, date2.Text, cmbmoving.Text, lbl26.Text, False)
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        If RadioButton4.Checked Then lbl26.Text = 0
    End Sub

    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        If RadioButton5.Checked Then lbl26.Text = 1
    End Sub

    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        If RadioButton6.Checked Then lbl26.Text = 2
    End Sub

    Private Sub PredefinirBusquedaPorReferenciaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PredefinirBusquedaPorReferenciaToolStripMenuItem.Click
        PredefinirBusquedaPorReferenciaToolStripMenuItem.Checked = Not PredefinirBusquedaPorReferenciaToolStripMenuItem.Checked
        If PredefinirBusquedaPorReferenciaToolStripMenuItem.Checked Then Label6.Text = "Ref..." Else Label6.Text = "+"
    End Sub

    Private Sub cmbunidas_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbunidas.KeyPress
        If e.KeyChar <> ControlChars.Cr Then e.KeyChar = ControlChars.NullChar Else txtcosto.Focus()
    End Sub

    Private Sub cmbunidas_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbunidas.SelectedIndexChanged
        If cmbunidas.Focused = False Then Exit Sub
        If cmbunidas.Text = "UNIDAD" Then lblderiva.Text = "1" Else lblderiva.Text = Math.Max(1, Val(InputBox("¿Cuantas unidades contiene cada " & cmbunidas.Text & "?", "Unidad Derivada", lblderiva.Text)))
        sumarexis()
    End Sub

    Private Sub btnimport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnimport.Click
        grpshow1.Visible = True
        txtfobi.Focus()
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Proveedor.lblaccion.Text = 5
        Proveedor.ShowDialog()
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        sumarImporta()
        grpshow1.Visible = False
    End Sub

    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        sumarImporta()
    End Sub

    Private Sub txtflt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtflt.KeyPress, txtfl1.KeyPress, txtfl2.KeyPress, txtprobase.KeyPress, txtindirec.KeyPress, txtfobi.KeyPress, txtfletei.KeyPress, txtseguroi.KeyPress, txtajusti.KeyPress, txtderi.KeyPress, txtnaci.KeyPress, txtajus2i.KeyPress, TextBox4.KeyPress, txtotr1.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        If InStr("0123456789" + ControlChars.Back + ControlChars.Cr + "," + ".", e.KeyChar) = 0 Then e.KeyChar = ""
        If e.KeyChar = ControlChars.Cr Then Me.SelectNextControl(sender, True, True, True, True)
    End Sub

    Private Sub txtflt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtflt.TextChanged, txtotr.TextChanged, txtfl1.TextChanged, txtfl2.TextChanged, txtprobase.TextChanged, txtindirec.TextChanged
        If sender.Focused AndAlso IsNumeric(sender.Text) Then sumarValorLocal()
    End Sub

    Private Sub txtfobi_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfobi.TextChanged, txtfletei.TextChanged, txtseguroi.TextChanged, txtajusti.TextChanged, txtotri.TextChanged, txtvcifi.TextChanged, txtderi.TextChanged, txtnaci.TextChanged, txtajus2i.TextChanged, TextBox4.TextChanged, txtotr1.TextChanged, txtotr2.TextChanged
        If sender.Focused AndAlso IsNumeric(sender.Text) Then sumarImporta()
    End Sub
End Class
