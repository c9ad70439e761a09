Partial Public Class Pagos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' What the other payment media already cover, leaving medio out. In exact payment the media
    ''' are cleared first, so the one chosen takes the whole total.
    ''' </summary>
    Private Function YaPagado(ByVal medio As Label) As Double
        If rbexacto.Checked Then ClearPagos()
        Return CDbl(lblpagado.Text) - CDbl(medio.Text)
    End Function

    Private Sub btncash_Click(sender As Object, e As EventArgs) Handles btncash.Click
        checkpaid.GetInfoPaid(0, 0, False, CStr(lblcash.Tag), Math.Max(0, CDbl(lblfinal.Text) - YaPagado(lblcash)), Replace(btncash.Text, "&", ""))
        checkpaid.ShowDialog()
        SumaPagos()
    End Sub

    Private Sub btndebit_Click(sender As Object, e As EventArgs) Handles btndebit.Click
        tpay_cards.SerieAccionesLocales(0, 0, 0, CDbl(lblfinal.Text), YaPagado(lbltdebit), lbldet_tdebit.Text, 0, Val(lblsienlaceVpos.Text))
        tpay_cards.ShowDialog()
        SumaPagos()
    End Sub

    Private Sub btnvisa_Click(sender As Object, e As EventArgs) Handles btnvisa.Click
        tpay_cards.SerieAccionesLocales(1, 0, 0, CDbl(lblfinal.Text), YaPagado(lbltcredit), lbldet_tcredit.Text, 0, Val(lblsienlaceVpos.Text))
        tpay_cards.ShowDialog()
        SumaPagos()
    End Sub

    Private Sub btncheque_Click(sender As Object, e As EventArgs) Handles btncheque.Click
        tpay_cheque.SerieAccionesLocales(0, 0, CDbl(lblfinal.Text), YaPagado(lblcheque), lbldet_cheques.Text)
        tpay_cheque.ShowDialog()
        SumaPagos()
    End Sub

    Private Sub btnothers_Click(sender As Object, e As EventArgs) Handles btnothers.Click
        tpay_others.SerieAcciLocalDepTrans("Pagos", 0, CDbl(lblfinal.Text), YaPagado(lblotros), lbldet_otrospagos.Text, "")
        tpay_others.ShowDialog()
        SumaPagos()
    End Sub

    Private Sub btnespecial_Click(sender As Object, e As EventArgs) Handles btnespecial.Click
        tpay_moneydif.SerieAcciLocalDepTrans(0, 0, CDbl(lblfinal.Text), YaPagado(lblespecial), lbldet_especial.Text)
        tpay_moneydif.ShowDialog()
        SumaPagos()
    End Sub

    Private Sub btnsaldo_Click(sender As Object, e As EventArgs) Handles btnsaldo.Click
        ' The balance used can't pass what the customer has in favour; checkpaid refuses more.
        checkpaid.GetInfoPaid(6, 0, False, CStr(lblsaldofav.Tag), Math.Min(CDbl(lblafavor.Text), Math.Max(0, CDbl(lblfinal.Text) - YaPagado(lblsaldofav))), Replace(btnsaldo.Text, "&", ""))
        checkpaid.ShowDialog()
        SumaPagos()
    End Sub

    Private Sub btnrettax_Click(sender As Object, e As EventArgs) Handles btnrettax.Click
        checkpaid.GetInfoPaid(9, 0, False, CStr(lblreteniva.Tag), CDbl(lblreteniva.Text), Replace(btnrettax.Text, "&", ""))
        checkpaid.ShowDialog()
        SumaPagos()
    End Sub

    Private Sub btnretislr_Click(sender As Object, e As EventArgs) Handles btnretislr.Click
        checkpaid.GetInfoPaid(10, 0, False, CStr(lblretenislr.Tag), CDbl(lblretenislr.Text), btnretislr.Text)
        checkpaid.ShowDialog()
        SumaPagos()
    End Sub

    Private Sub btnpropina_Click(sender As Object, e As EventArgs) Handles btnpropina.Click
        ' checkpaid puts the tip in ventas and sums the invoice again.
        checkpaid.GetInfoPaid(0, 2, False, "", CDbl(lblpropina.Text), btnpropina.Text)
        checkpaid.ShowDialog()
    End Sub

    Private Sub btndescuento_Click(sender As Object, e As EventArgs) Handles btndescuento.Click
        HRespA = False
        Seguro(41, "")
        If HRespA = False Then Exit Sub
        Dim porc As String = InputBox("Porcentaje de Descuento:", btndescuento.Text, ventas.lblmidesc.Text)
        If Not IsNumeric(porc) OrElse CDbl(porc) < 0 OrElse CDbl(porc) > 100 Then Exit Sub
        ventas.lblmidesc.Text = CDbl(porc)
        ventas.AutosumaFac()
        iClonInf()
        SumaPagos()
    End Sub

    Private Sub btnservicio_Click(sender As Object, e As EventArgs) Handles btnservicio.Click
        Dim porc As String = InputBox("Porcentaje de Servicio:", btnservicio.Text, ventas.lblmiserv.Text)
        If Not IsNumeric(porc) OrElse CDbl(porc) < 0 OrElse CDbl(porc) > 100 Then Exit Sub
        ventas.lblmiserv.Text = CDbl(porc)
        ventas.AutosumaFac()
        iClonInf()
        SumaPagos()
    End Sub

    Private Sub FacturadoManualmenteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FacturadoManualmenteToolStripMenuItem.Click
        facturarLegal(1)
    End Sub

    Private Sub btncash_GotFocus(sender As Object, e As EventArgs) Handles btncash.GotFocus, btndebit.GotFocus, btnvisa.GotFocus, btncheque.GotFocus, btnothers.GotFocus, btnespecial.GotFocus, btnsaldo.GotFocus, btnrettax.GotFocus, btnretislr.GotFocus
        CType(sender, Button).BackColor = Color.LightGreen
    End Sub

    Private Sub btncash_LostFocus(sender As Object, e As EventArgs) Handles btncash.LostFocus, btndebit.LostFocus, btnvisa.LostFocus, btncheque.LostFocus, btnothers.LostFocus, btnespecial.LostFocus, btnsaldo.LostFocus, btnrettax.LostFocus, btnretislr.LostFocus
        CType(sender, Button).BackColor = SystemColors.Control
    End Sub

    Private Sub TabPage3_Enter(sender As Object, e As EventArgs) Handles TabPage3.Enter
        lbltipodeventa.Text = "Venta de Contado"
        SumaPagos()
    End Sub

    Private Sub TabPage4_Enter(sender As Object, e As EventArgs) Handles TabPage4.Enter
        lbltipodeventa.Text = "Venta a Crédito"
        SumaPagos()
    End Sub

    Private Sub r2_CheckedChanged(sender As Object, e As EventArgs) Handles r2.CheckedChanged, r3.CheckedChanged, r4.CheckedChanged, r5.CheckedChanged
        If CType(sender, RadioButton).Checked Then Nu1.Value = Val(CType(sender, RadioButton).Text)
    End Sub

    Private Sub Nu1_ValueChanged(sender As Object, e As EventArgs) Handles Nu1.ValueChanged
        ' The due date is the issue date plus the days of credit.
        lblfechavence.Text = Format(DateAdd(DateInterval.Day, Nu1.Value, CDate(lblfechae.Text)), "dd/MM/yyyy")
    End Sub

    Private Sub cmbcontrol_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbcontrol.KeyPress
        ' The control number of the pre-printed form takes digits and a hyphen, as in 00-000123.
        Select Case e.KeyChar
            Case "0"c To "9"c, ChrW(Keys.Back), ChrW(Keys.Enter), "-"c
            Case Else
                e.KeyChar = ChrW(0)
        End Select
        If e.KeyChar = ChrW(Keys.Enter) Then btncash.Focus()
    End Sub

    Private Sub cmbvende_GotFocus(sender As Object, e As EventArgs) Handles cmbvende.GotFocus
        If cmbvende.Items.Count = 0 Then llamarvende()
    End Sub

    Private Sub cmbvende_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbvende.KeyPress
        ' The waiter is picked from the list, not typed.
        If e.KeyChar = ChrW(Keys.Enter) Then btncash.Focus() Else e.KeyChar = ChrW(0)
    End Sub

    Private Sub txtnombrecaja_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtnombrecaja.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then txtdircaja.Focus()
    End Sub

    Private Sub txtdircaja_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdircaja.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then txttelcaja.Focus()
    End Sub

    Private Sub txttelcaja_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txttelcaja.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then txtemail.Focus()
    End Sub

    Private Sub txtemail_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtemail.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then btncash.Focus()
    End Sub

    Private Sub txtrifcaja_LostFocus(sender As Object, e As EventArgs) Handles txtrifcaja.LostFocus
        ' Leaving the ID with no customer shown looks it up, as Enter does.
        If txtrifcaja.Text <> "" And Val(lblidcl.Text) = 0 And txtnombrecaja.Text = "" Then PagosClienteAqui(txtrifcaja.Text, 1)
    End Sub

End Class
