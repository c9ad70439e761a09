''' <summary>
''' Collects amounts in other currencies, converts each by an exchange rate into a grid, and passes
''' the list and its total back to a calling payment form. SerieAcciLocalDepTrans supplies the
''' context: a caller code, a flag for enforcing the due amount, the amount due, what is already
''' paid, and earlier rows to reload. Edits in the entry fields run Istok, which recomputes amount
''' times rate and enables the add button. Each added row re-sums the grid into lbltotalotros, and
''' reaching the due amount triggers Button1 automatically. Button1 checks the total, writes the
''' rows in two text formats to labels on Pagos or PagoCtrl, and closes.
''' </summary>
Public Class tpay_moneydif

    ''' <summary>
    ''' When 1, Button1 rejects a nonzero total below the due amount and a total above it; when 0,
    ''' neither check blocks closing.
    ''' </summary>
    Private CerrarsiFalta As Int16
    Private masmount As Double
    Private PagadoTot As Double
    ''' <summary>
    ''' Grid row index recorded by hacer and used by btnedit and btnremove; it is only refreshed by
    ''' a click or key release on the grid.
    ''' </summary>
    Private slrow As Integer
    ''' <summary>
    ''' Caller code: 0 writes results to Pagos, 1 and 2 write to PagoCtrl, and 2 with a zero due
    ''' amount skips the upper-bound check.
    ''' </summary>
    Private AquienLlamo As Int16

    Private Sub Transdep_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label17.BackColor = MyColorDordaBex
        Label3.Text = "Cambio " & Mone.ToString
        Label35.Text = "Total por cambio " & Mone.ToString
        Label2.Text = "Total Especial " & Mone.ToString
        listarMonedaLocales()

    End Sub

    Private Sub Transdep_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        cmbmonedas.Focus()
    End Sub

    ''' <summary>
    ''' Stores the values Button1 checks against and rebuilds the grid from datoslin before setting
    ''' the title; codes other than 0 and 1 keep the existing title.
    ''' </summary>
    Friend Function SerieAcciLocalDepTrans(ByVal ikey As Int16, ByVal ilo As Int16, ByVal monto As Double, ByVal yapagado As Double, ByVal datoslin As String) As Boolean
        AquienLlamo = ikey
        CerrarsiFalta = ilo
        masmount = monto
        PagadoTot = yapagado
        AddlaList(datoslin)
        If ikey = 0 Then
            Text = "Especiales - Cliente"
        ElseIf ikey = 1 Then
            Text = "Especiales - Proveedor"
        End If
        cmbmonedas.Focus()
    End Function

    ''' <summary>
    ''' Columns are re-created on every call, so earlier rows are discarded. The loop stops one
    ''' short because the text ends with "|", as Button1 builds it: "A*10*2*20|B*5*3*15|" splits
    ''' into three pieces and adds two rows. A piece with fewer than four fields raises an error
    ''' that the Catch swallows, keeping rows already added but skipping SumaTrans, so the total
    ''' stays 0.
    ''' </summary>
    Private Sub AddlaList(ByVal elclist As String)
        lbltotalotros.Text = 0
        db1.Columns.Clear()
        db1.Rows.Clear()
        db1.Columns.Add(0, "Moneda")
        db1.Columns.Add(1, "Monto")
        db1.Columns.Add(2, "Cambio")
        db1.Columns.Add(3, "Final")
        Try
            If elclist = "" Then
                Exit Sub
            End If
            Dim ltips() = Split(elclist, "|")
            Dim tcadad() As String

            For I As Integer = LBound(ltips) To UBound(ltips) - 1
                tcadad = Split(ltips(I), "*")
                db1.Rows.Add(tcadad(0), tcadad(1), tcadad(2), tcadad(3))
            Next
            SumaTrans()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds the numeric "Final" cells and skips any others: finals 20 and 15 give 35. On an empty
    ''' grid it returns without touching the label, so callers that empty the grid reset the total
    ''' themselves.
    ''' </summary>
    Private Sub SumaTrans()
        Dim SumD1 As Double
        If db1.RowCount = 0 Then
            Exit Sub
        End If
        For K As Integer = 0 To db1.Rows.Count - 1
            If IsNumeric(db1.Item(3, K).Value) Then
                SumD1 += db1.Item(3, K).Value
            End If
        Next
        lbltotalotros.Text = My_Formati(SumD1, decTot, 0)
    End Sub

    ''' <summary>
    ''' If either field is not numeric, the add button keeps its current state. bval counts reasons
    ''' to block adding: an empty currency or a product of zero or less. For example, 10 at rate 2.5
    ''' gives 25 and enables the button once a currency is chosen, while a rate of 0 disables it.
    ''' </summary>
    Private Sub Istok()
        If Not IsNumeric(txtmonedaextranj.Text) Then
            Exit Sub
        End If

        If Not IsNumeric(txttasacambio.Text) Then
            Exit Sub
        End If

        Dim bval As Int16
        If cmbmonedas.Text = "" Then bval = bval + 1
        Dim total As Double = 0

        Dim valx As Double = txtmonedaextranj.Text
        Dim valy As Double = txttasacambio.Text
        total = valx * valy
        lbltotalalcambio.Text = My_Formati(total, decTot, 1)

        If lbltotalalcambio.Text <= 0 Then bval = bval + 1

        If bval = 0 Then
            btnagree.Enabled = True
        Else
            btnagree.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Every key except Enter is suppressed, so a currency can only be picked from the list; Enter
    ''' moves on to the amount.
    ''' </summary>
    Private Sub cmbmonedas_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbmonedas.KeyPress
        Select Case e.KeyChar
            Case Chr(Keys.Enter)
            Case Else
                e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.None)
        End Select
        If e.KeyChar = Chr(13) Then
            txtmonedaextranj.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Acts only when the user changes the choice, not when btnedit sets the text. A currency
    ''' matching neither local entry gets rate 0, which leaves the add button disabled.
    ''' </summary>
    Private Sub cmbmonedas_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbmonedas.SelectedIndexChanged
        If cmbmonedas.Focused = False Then
            Exit Sub
        End If
        If cmbmonedas.Text = Mone1.ToString Then
            txttasacambio.Text = vmone1
        ElseIf cmbmonedas.Text = Mone2.ToString Then
            txttasacambio.Text = vmone2
        Else
            txttasacambio.Text = 0
        End If
        Istok()
    End Sub

    Private Sub btnremove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnremove.Click
        If db1.Rows.Count = 0 Then
            Exit Sub
        End If
        ' The single-row case is zeroed here because SumaTrans does nothing on an empty grid.
        ' Afterwards both buttons are disabled until hacer records a row again.
        If db1.Rows.Count = 1 Then
            db1.Rows.Clear()
            lbltotalotros.Text = 0

        Else
            db1.Rows.RemoveAt(slrow)
            SumaTrans()
        End If
        btnedit.Enabled = False
        btnremove.Enabled = False
    End Sub

    ''' <summary>
    ''' Moves the chosen row back into the entry fields and deletes it, so adding it again through
    ''' btnagree replaces the row instead of duplicating it.
    ''' </summary>
    Private Sub btnedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnedit.Click
        If db1.Rows.Count = 0 Then
            Exit Sub
        End If
        cmbmonedas.Text = db1.Item(0, slrow).Value
        txtmonedaextranj.Text = CDbl(db1.Item(1, slrow).Value)
        txttasacambio.Text = CDbl(db1.Item(2, slrow).Value)
        lbltotalalcambio.Text = db1.Item(3, slrow).Value
        If db1.Rows.Count = 1 Then
            db1.Rows.Clear()
            lbltotalotros.Text = 0
        Else
            db1.Rows.RemoveAt(slrow)
            SumaTrans()
        End If
        btnedit.Enabled = False
        btnremove.Enabled = False
        txtmonedaextranj.Focus()
        Istok()
    End Sub


    ''' <summary>
    ''' Records the current row and unlocks edit and remove, for both mouse and keyboard selection.
    ''' </summary>
    Private Sub hacer()
        If db1.Rows.Count = 0 Then
            Exit Sub
        End If
        slrow = db1.CurrentRow.Index
        btnremove.Enabled = True
        btnedit.Enabled = True
    End Sub

    Private Sub db1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles db1.Click
        hacer()
    End Sub

    Private Sub db1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles db1.DoubleClick
        If db1.Rows.Count = 0 Then
            Exit Sub
        End If
        ' PerformClick has no effect on a disabled button, so edit is enabled first.
        btnedit.Enabled = True
        btnedit.PerformClick()
    End Sub

    Private Sub db1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles db1.KeyUp
        hacer()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Worked rules for masmount 100 and nothing already paid: with CerrarsiFalta 1, a total of
        ' 60 is refused, 0 passes and 120 is refused; with CerrarsiFalta 0, any total passes.
        If lbltotalotros.Text <= 0 Then lbltotalotros.Text = 0

        If CerrarsiFalta = 1 Then
            ' A total of 0 passes this lower-bound check, so the form can close with no special
            ' payment. The lower bound counts PagadoTot, but the upper bound below compares the
            ' grid total alone.
            If lbltotalotros.Text > 0 And lbltotalotros.Text + PagadoTot < masmount Then
                MsgBox("El Valor total debe ser igual a " & My_Formati(masmount, decTot, 1), MsgBoxStyle.Exclamation, "Valor inferior al Total")
                Exit Sub
            End If
        End If

        ' bbok becomes False only when the flag is not 0, the special case for caller 2 does not
        ' apply, and the total exceeds the due amount.
        Dim bbok As Boolean = True
        If AquienLlamo = 2 And masmount = 0 Then
            If CerrarsiFalta = 0 Then
                bbok = True
            End If
        Else
            If CerrarsiFalta = 0 Then
                bbok = True
            ElseIf lbltotalotros.Text > masmount Then
                bbok = False
            End If
        End If
        If bbok = False Then
            MsgBox("El Valor total no puede ser Mayor a " & My_Formati(masmount, decTot, 1), MsgBoxStyle.Exclamation, "Valor superior al total")
            Exit Sub
        End If


        ' antesdet uses the same "*" and "|" layout that AddlaList parses, so it can be passed
        ' back to restore the grid. The row A, 10, 2, 20 gives "A*10*2*20|" and the short form "10
        ' A 20/".
        Dim antesdet As String = ""
        Dim antesdetmini As String = ""
        For R As Integer = 0 To db1.RowCount - 1
            antesdet &= db1.Item(0, R).Value & "*" & db1.Item(1, R).Value & "*" & db1.Item(2, R).Value & "*" & db1.Item(3, R).Value & "|"
            antesdetmini &= db1.Item(1, R).Value & " " & db1.Item(0, R).Value & " " & db1.Item(3, R).Value & "/"
        Next
        ' Caller codes other than 0, 1 and 2 write nothing, but the form still closes.
        If AquienLlamo = 0 Then
            Pagos.lblespecial.Tag = antesdetmini
            Pagos.lblespecial.Text = My_Formati(lbltotalotros.Text, decTot, 1)
            Pagos.lbldet_especial.Text = antesdet
        ElseIf AquienLlamo = 1 Then
            PagoCtrl.lblespecial.Tag = antesdetmini
            PagoCtrl.lblespecial.Text = My_Formati(lbltotalotros.Text, decTot, 1)
            PagoCtrl.lbldet_especial.Text = antesdet
        ElseIf AquienLlamo = 2 Then
            PagoCtrl.lblespecial.Tag = antesdetmini
            PagoCtrl.lblespecial.Text = My_Formati(lbltotalotros.Text, decTot, 1)
            PagoCtrl.lbldet_especial.Text = antesdet
        End If
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnagree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnagree.Click
        Dim dh As Date = eformatTime(main.lblfecaja.Text)

        ' A non-numeric amount exits without a message, unlike the rate check that follows.
        If Not IsNumeric(txtmonedaextranj.Text) Then
            Exit Sub
        End If

        If Not IsNumeric(txttasacambio.Text) Then
            MsgBox("Debe especificar el valor de la tasa de Cambio correspondiente", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If
        If lbltotalalcambio.Text <= 0 Then
            MsgBox("¡Ningun monto o valor definido!", MsgBoxStyle.Exclamation, "No hay Datos")
            Exit Sub
        End If


        db1.Rows.Add(cmbmonedas.Text, My_Formati(txtmonedaextranj.Text, decTot, 1), My_Formati(txttasacambio.Text, decTot, 1), My_Formati(lbltotalalcambio.Text, decTot, 1))
        ' Currency and rate stay filled, so more amounts in the same currency can be entered
        ' straight away.
        txtmonedaextranj.Text = ""
        lbltotalalcambio.Text = 0
        btnagree.Enabled = False
        SumaTrans()
        cmbmonedas.Focus()
        ' Finishes automatically once the due amount is covered: due 100, already paid 40 and rows
        ' totalling 60 reach 100, so Button1 runs its checks and may close.
        If lbltotalotros.Text + PagadoTot >= masmount Then
            Button1.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Separator keys pass through Cambiadecimales first; then only digits, Enter, Backspace, comma
    ''' and period get through. Enter moves to an editable rate, or otherwise adds the row when
    ''' allowed.
    ''' </summary>
    Private Sub txtmonedaextranj_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmonedaextranj.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case Chr(Keys.D0) To Chr(Keys.D9), Chr(Keys.Enter), Chr(Keys.Back), ",", "."
            Case Else
                e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.None)
        End Select
        If e.KeyChar = Chr(13) Then
            If txttasacambio.ReadOnly = False Then
                txttasacambio.Focus()
                Exit Sub
            End If
            If btnagree.Enabled = True Then
                btnagree.PerformClick()
            End If
        End If
    End Sub

    Private Sub txtmonedaextranj_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmonedaextranj.TextChanged
        ' Ignores text set in code, such as the clearing in btnagree; focus changes run Istok
        ' through GotFocus instead.
        If txtmonedaextranj.Focused = False Then
            Exit Sub
        End If
        Call Istok()
    End Sub

    Private Sub txtmonedaextranj_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmonedaextranj.GotFocus
        ' Selecting the whole text lets new typing replace the old value.
        txtmonedaextranj.SelectionStart = 0
        txtmonedaextranj.SelectionLength = Len(txtmonedaextranj.Text)
        Istok()
    End Sub

    ''' <summary>
    ''' Same filter as the amount field, but Enter adds the row directly when allowed.
    ''' </summary>
    Private Sub txttasacambio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttasacambio.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case Chr(Keys.D0) To Chr(Keys.D9), Chr(Keys.Enter), Chr(Keys.Back), ",", "."
            Case Else
                e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.None)
        End Select
        If e.KeyChar = Chr(13) Then
            If btnagree.Enabled = True Then
                btnagree.PerformClick()
            End If
        End If
    End Sub

    Private Sub txttasacambio_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttasacambio.TextChanged
        If txttasacambio.Focused = False Then
            Exit Sub
        End If
        Call Istok()
    End Sub

    Private Sub txttasacambio_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttasacambio.GotFocus
        txttasacambio.SelectionStart = 0
        txttasacambio.SelectionLength = Len(txttasacambio.Text)
        Istok()
    End Sub

    Public Sub listarMonedaLocales()
        cmbmonedas.Items.Clear()
        ' Only non-empty local currency names become choices, so the list holds zero, one or two
        ' entries.
        If Mone1.ToString = "" Then

        Else
            cmbmonedas.Items.Add(Mone1.ToString)
        End If
        If Mone2.ToString = "" Then

        Else
            cmbmonedas.Items.Add(Mone2.ToString)
        End If
        If cmbmonedas.Items.Count = 0 Then
            MsgBox("¡No hay valores de otras monedas definidos!", MsgBoxStyle.Exclamation, "Valores no definidos de monedas")
        End If
    End Sub

    'Seguridad usuario
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' The rate stays read-only until Seguro is called with code 103 and leaves HRespA True;
        ' the button does nothing if the rate is already editable or no currency is chosen.
        If txttasacambio.ReadOnly = False Then
            Exit Sub
        End If
        If cmbmonedas.Text = "" Then
            Exit Sub
        End If

        Seguro(103, "Cambiar valor de Tasa de cambio " & cmbmonedas.Text)
        If HRespA = False Then
            Exit Sub
        End If

        txttasacambio.ReadOnly = False
        txttasacambio.Focus()
    End Sub
End Class
