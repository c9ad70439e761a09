' Recomputes the payment panel of a sales form from its amount labels. SumaPagos checks each
' payment method's amount and picks the payment-type text. It then adds up all amounts and shows
' either the shortfall or the change, with matching colours. The two radio buttons and the menu
' toggle each call ClearPagos, then SumaPagos, then focus btncash. Hover handlers show amounts in
' two other currencies when PvpEnOtraMOneda is set. The remaining handlers open the on-screen
' keyboard, pick an attachment path, move focus on Enter, and open the cash-withdrawal dialog for
' cash sales.
Imports System.Data.SqlClient
Partial Public Class Pagos
    Inherits System.Windows.Forms.Form


    Public Sub SumaPagos()

        lblpgo.BackColor = Color.Gray 'Color por Defecto

        ' Counts the methods with a positive amount. Zero selects code 20, more than one selects
        ' code 10, and exactly one keeps that method's text.
        Dim Pctotmeds As Integer = 0

        If lbltipodeventa.Text = "Venta de Contado" Then
            'check pagos
            'CUAL PAGO---------------------
            Dim checkEfec As Boolean, chtd As Boolean, chtc As Boolean, chot As Boolean, chsf As Boolean, chesp As Boolean, chche As Boolean, chriva As Boolean, chrislr As Boolean

            'PAGOEFECTIVO
            checkEfec = IIf(lblcash.Text > 0, True, False)
            ' Each positive method overwrites lblpgo.Text, so with several methods the last one
            ' checked stands until the multi-method check below replaces it. For example, cash 10
            ' and cheque 5 give Pctotmeds 2 and code 10.
            If checkEfec = True Then : lblpgo.Text = esther.DevMedioPagoSTR(1) : Pctotmeds += 1 : End If


            'PAGODEBIT
            chtd = IIf(lbltdebit.Text > 0, True, False)
            If chtd = True Then : lblpgo.Text = esther.DevMedioPagoSTR(2) : Pctotmeds += 1 : End If

            'PAGOCREDIT
            chtc = IIf(lbltcredit.Text > 0, True, False)
            If chtc = True Then : lblpgo.Text = esther.DevMedioPagoSTR(3) : Pctotmeds += 1 : End If

            'PAGOOTRO
            chot = IIf(lblotros.Text > 0, True, False)
            If chot = True Then : lblpgo.Text = esther.DevMedioPagoSTR(4) : Pctotmeds += 1 : End If

            'PAGOaVANCEEFEC
            chesp = IIf(lblespecial.Text > 0, True, False)
            If chesp = True Then : lblpgo.Text = esther.DevMedioPagoSTR(5) : Pctotmeds += 1 : End If

            'PAGOCHEQUE
            chche = IIf(lblcheque.Text > 0, True, False)
            If chche = True Then : lblpgo.Text = esther.DevMedioPagoSTR(6) : Pctotmeds += 1 : End If

            'PAGOSALDOFAV
            chsf = IIf(lblsaldofav.Text > 0, True, False)
            If chsf = True Then : lblpgo.Text = esther.DevMedioPagoSTR(7) : Pctotmeds += 1 : End If

            'PAGORETENIDOIVA
            chriva = IIf(lblreteniva.Text > 0, True, False)
            If chriva = True Then : lblpgo.Text = esther.DevMedioPagoSTR(8) : Pctotmeds += 1 : End If

            'PAGORETENIDOISLR
            chrislr = IIf(lblretenislr.Text > 0, True, False)
            If chrislr = True Then : lblpgo.Text = esther.DevMedioPagoSTR(9) : Pctotmeds += 1 : End If

            'PAGO VARIOS
            If Pctotmeds = 0 Then
                ' With nothing paid, the red background flags the empty payment.
                lblpgo.Text = esther.DevMedioPagoSTR(20)
                lblpgo.BackColor = Color.Red
            ElseIf Pctotmeds > 1 Then
                lblpgo.Text = esther.DevMedioPagoSTR(10)
            End If
        Else
            'Todo Pendiente
            ClearPagos()
            ' For any sale other than a cash sale, the amounts are zeroed first, so the totals
            ' below come out as zero and the type is code 0.
            lblpgo.Text = esther.DevMedioPagoSTR(0)
        End If
        ' The Tag keeps the integer code derived back from the shown text, so other code can read
        ' the payment type without parsing the label.
        lblpgo.Tag = esther.DevMedioPagpINT(lblpgo.Text)
        ' Colours are reset here because the comparison below sets them again in each branch.
        lblcambio.ForeColor = Color.Black : lblcambio.BackColor = Color.White


        ' Sums the nine method amounts. lblavanceEf is not part of this total.
        Dim total As Double = (CDbl(lblcash.Text) + CDbl(lbltdebit.Text) + CDbl(lbltcredit.Text) + CDbl(lblsaldofav.Text) _
                                + CDbl(lblcheque.Text) + CDbl(lblotros.Text) + CDbl(lblreteniva.Text) + CDbl(lblretenislr.Text) + CDbl(lblespecial.Text))
        lblpagado.Text = My_Formati(total, decTot, 1)
        ' Uses the already formatted paid text, so any rounding by My_Formati happens before the
        ' subtraction. For example, paid 120 against final 100 gives 20.
        lblcambio.Text = My_Formati(CDbl(lblpagado.Text) - CDbl(lblfinal.Text), decTot, 1)

        If CDbl(lblpagado.Text) < CDbl(lblfinal.Text) Then
            Label35.Text = "Faltan " & Mone.ToString
            lblcambio.ForeColor = Color.Yellow : lblcambio.BackColor = Color.Red
            ' When short, the difference is negative and is shown as a positive amount. For
            ' example, paid 80 against final 100 gives -20, displayed as 20 under "Faltan".
            lblcambio.Text = My_Formati(Math.Abs(CDbl(lblcambio.Text)), decTot, 1)
        ElseIf CDbl(lblpagado.Text) > CDbl(lblfinal.Text) Then
            Label35.Text = "Cambio " & Mone.ToString
            lblcambio.ForeColor = Color.White : lblcambio.BackColor = Color.Green

        Else
            Label35.Text = "Pago Exacto " & Mone.ToString
            lblcambio.ForeColor = Color.Black : lblcambio.BackColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' Leaves lblfinal and lblpgo alone. Callers run SumaPagos afterwards to refresh the type
    ''' label, the Tag and the colours.
    ''' </summary>
    Sub ClearPagos()
        lblcash.Text = My_Formati(0, decTot, 1)
        lbltdebit.Text = My_Formati(0, decTot, 1)
        lbltcredit.Text = My_Formati(0, decTot, 1)
        lblsaldofav.Text = My_Formati(0, decTot, 1)
        lblcheque.Text = My_Formati(0, decTot, 1)
        lblotros.Text = My_Formati(0, decTot, 1)
        lblreteniva.Text = My_Formati(0, decTot, 1)
        lblretenislr.Text = My_Formati(0, decTot, 1)
        lblespecial.Text = My_Formati(0, decTot, 1)
        lblpagado.Text = My_Formati(0, decTot, 1)
        lblcambio.Text = My_Formati(0, decTot, 1)
    End Sub

    Private Sub rbexacto_CheckedChanged(sender As Object, e As EventArgs) Handles rbexacto.CheckedChanged
        ' The focus check ignores CheckedChanged events raised by code, such as the menu toggle
        ' setting Checked. The clear-and-sum therefore runs only for a user click, and the toggle
        ' does its own recompute.
        If Not rbexacto.Focused Then Exit Sub
        ClearPagos()
        SumaPagos()
        btncash.Focus()
    End Sub

    Private Sub rbmultiple_CheckedChanged(sender As Object, e As EventArgs) Handles rbmultiple.CheckedChanged
        If Not rbmultiple.Focused Then Exit Sub
        ClearPagos()
        SumaPagos()
        btncash.Focus()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try
            ' Starts the on-screen keyboard without waiting for it. Any exception from the launch
            ' is caught and discarded.
            Shell("osk.exe", AppWinStyle.MinimizedFocus, False)

        Catch ex As Exception
        End Try
    End Sub

    Private Sub AlternarPagoExactoPagoMultipleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlternarPagoExactoPagoMultipleToolStripMenuItem.Click
        ' Flips whichever radio button is checked. Its own handler exits early because it lacks
        ' focus, so the recompute below runs once.
        If rbexacto.Checked Then
            rbmultiple.Checked = True
        Else
            rbexacto.Checked = True
        End If

        ClearPagos()
        SumaPagos()
        btncash.Focus()
    End Sub

    Private Sub lblfinal_MouseHover(sender As Object, e As EventArgs) Handles lblfinal.MouseHover
        Dim msj As String = "Otras Monedas sin definir"
        If PvpEnOtraMOneda = True Then
            ' Builds a two-line tooltip from the final total converted with currency indexes 1 and
            ' 2, paired with Mone1 and Mone2. It is rebuilt on every hover, so it follows the
            ' current total.
            msj = Mone1.ToString & " " & My_Formati(PriceInDifMoneyDown(CDbl(lblfinal.Text), 1), decTot, 1) & vbCrLf
            msj = msj & Mone2.ToString & " " & My_Formati(PriceInDifMoneyDown(CDbl(lblfinal.Text), 2), decTot, 1)
        End If
        tpl1.SetToolTip(lblfinal, msj)
        tpl1.ToolTipTitle = "Total a pagar en otras monedas"
        tpl1.ToolTipIcon = ToolTipIcon.Info
    End Sub

    Private Sub lblpagado_MouseHover(sender As Object, e As EventArgs) Handles lblpagado.MouseHover
        Dim msj As String = "Otras Monedas sin definir"
        If PvpEnOtraMOneda = True Then
            ' Same conversion as the final-total tooltip, applied to the paid amount.
            msj = Mone1.ToString & " " & My_Formati(PriceInDifMoneyDown(CDbl(lblpagado.Text), 1), decTot, 1) & vbCrLf
            msj = msj & Mone2.ToString & " " & My_Formati(PriceInDifMoneyDown(CDbl(lblpagado.Text), 2), decTot, 1)
        End If
        tpl1.SetToolTip(lblpagado, msj)
        tpl1.ToolTipTitle = "Pagado en otras monedas"
        tpl1.ToolTipIcon = ToolTipIcon.Info
    End Sub

    Private Sub lblcambio_MouseHover(sender As Object, e As EventArgs) Handles lblcambio.MouseHover
        Dim msj As String = "Otras Monedas sin definir"
        If PvpEnOtraMOneda = True Then
            msj = Mone1.ToString & " " & My_Formati(PriceInDifMoneyDown(CDbl(lblcambio.Text), 1), decTot, 1) & vbCrLf
            msj = msj & Mone2.ToString & " " & My_Formati(PriceInDifMoneyDown(CDbl(lblcambio.Text), 2), decTot, 1)
        End If
        tpl1.SetToolTip(lblcambio, msj)
        ' The title repeats Label35, so it reads Faltan, Cambio or Pago Exacto to match the
        ' current state.
        tpl1.ToolTipTitle = Label35.Text
        tpl1.ToolTipIcon = ToolTipIcon.Info
    End Sub

    Private Sub tladjuntar_Click(sender As Object, e As EventArgs) Handles tladjuntar.Click
        Dim url1 As New OpenFileDialog
        url1.Title = "Adjuntar Archivo para Enviar"
        url1.Filter = "Todos los archivos (*.*) |*.*"
        Try
            ' Cleared before the dialog opens, so cancelling or an error leaves no attachment
            ' path.
            lbladjuntar.Text = ""
            If url1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                lbladjuntar.Text = url1.FileName
            End If
        Catch ex As Exception
            lbladjuntar.Text = ""
        End Try
    End Sub

    Private Sub cmbcontribuye_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbcontribuye.KeyPress
        ' Enter moves on to the email field.
        If e.KeyChar = ChrW(Keys.Enter) Then txtemail.Focus()
    End Sub

    Private Sub btnretiroefectivo_Click(sender As Object, e As EventArgs) Handles btnretiroefectivo.Click
        ' Withdrawal is only allowed for "Venta de Contado"; any other sale type gets a warning
        ' and stops here.
        If lbltipodeventa.Text <> "Venta de Contado" Then MsgBox("¡Función Disponible solo en pagos de Contado", vbExclamation + vbOKOnly, "No Disponible") : Exit Sub
        ' Passes the current lblavanceEf text and the caption, then shows the dialog modally.
        checkpaid.GetInfoPaid(5, 0, False, "", lblavanceEf.Text, "Retiro de Efectivo")
        checkpaid.ShowDialog()
    End Sub
End Class
