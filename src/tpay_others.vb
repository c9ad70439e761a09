''' <summary>
''' A dialog that records deposit and transfer payments as grid rows, totals them and hands the
''' result back to the calling form. The caller first runs SerieAcciLocalDepTrans to set the mode,
''' the amount due, the amount already paid and any earlier rows. The user adds rows with btnagree,
''' picks rows through hacer (which sets slrow) to edit or remove them, and confirms with Button1.
''' Button1 checks the total against the amount due and writes the rows to Pagos or PagoCtrl. Rows
''' are stored as text, with "*" between fields and "|" after each row; Button1 writes this format
''' and addlist reads it.
''' </summary>
Public Class tpay_others
    ''' <summary>
    ''' When 1, Button1 rejects a total above zero that, added to PagadoTot, stays below masmount.
    ''' </summary>
    Dim CerrarsiFalta As Int16
    ''' <summary>
    ''' Amount due. The grid total may not exceed it, except in PagoCtrl mode when it is 0.
    ''' </summary>
    Dim masmount As Double
    ''' <summary>
    ''' Amount already paid by other means. It is added to the grid total whenever that total is
    ''' compared with masmount.
    ''' </summary>
    Dim PagadoTot As Double
    ''' <summary>
    ''' Grid row index recorded by hacer and used by btnedit and btnremove. It is not reset after a
    ''' row is removed.
    ''' </summary>
    Dim slrow As Integer
    ''' <summary>
    ''' Caller key ("Pagos" or "PagoCtrl"). It chooses the window wording and which form Button1
    ''' writes to.
    ''' </summary>
    Dim AquienLlamas As String

    Private Sub Transdep_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label17.BackColor = MyColorDordaBex
        Label35.Text = Mone.ToString
        Label2.Text = "Total Otros " & Mone.ToString
        ' The entry date starts at the cash date, which btnagree also uses as the latest allowed
        ' date.
        date1.Text = main.lblfecaja.Text
    End Sub

    Private Sub Transdep_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        cmbmedio.Focus()
    End Sub
    ''' <summary>
    ''' Must run before the user works in the dialog. It stores the caller's values, rebuilds the
    ''' grid from datoslin, offers the payment media and pre-fills the remaining amount.
    ''' </summary>
    Friend Function SerieAcciLocalDepTrans(ByVal ikey As String, ByVal ilo As Int16, ByVal monto As Double, ByVal yapagado As Double, ByVal datoslin As String, ByVal LaUbica As String) As Boolean
        AquienLlamas = ikey
        CerrarsiFalta = ilo
        masmount = monto
        PagadoTot = yapagado
        addlist(datoslin)
        cmbmedio.Items.Clear()
        ' When at least one bank account loads, the account-based media are offered and an account
        ' is required. Otherwise only the non-specific media appear and the account combo stays
        ' disabled.
        If CArgarBancos(cmbcuenta1) = True Then
            cmbmedio.Text = "Transferencia a Cuenta"
            cmbmedio.Items.Add("Deposito en Cuenta")
            cmbmedio.Items.Add("Transferencia a Cuenta")
            cmbcuenta1.Enabled = True
        Else
            cmbmedio.Items.Add("Deposito No Específico")
            cmbmedio.Text = "Deposito No Específico"
            cmbmedio.Items.Add("Transferencia No Específico")
            cmbcuenta1.Enabled = False
        End If

        lblidbanco1.Text = ""
        lblbanco1.Text = ""
        lblcta1.Text = ""

        ' lbltotalotros was filled by addlist above and is converted from text here. Example:
        ' monto 100, yapagado 30 and earlier rows of 20 suggest 50. When nothing is left to pay,
        ' the field shows 0.
        If yapagado < monto Then
            txtc1.Text = monto - (yapagado + lbltotalotros.Text)
        Else
            txtc1.Text = 0
        End If
        If ikey = "Pagos" Then
            Me.Text = "Otros Pagos - Cliente"
            lblinfr.Text = "Abono en la Cuenta"
        ElseIf ikey = "PagoCtrl" Then

            ' For PagoCtrl, these LaUbica values are treated as outflows and get the withdrawal
            ' wording; any other value gets the deposit wording.
            If LaUbica = "EGRESO" Or LaUbica = "EGRESO PA" Or LaUbica = "INGRESO SALDO PROVEEDOR" Or LaUbica = "PAGO FACTURA" Or LaUbica = "PRESTAMO A EMPLEADO" Or LaUbica = "DEVOLUCIONES - NOTA DE CREDITO" Then
                Me.Text = "EGRESOS - RETIROS"
                lblinfr.Text = "Descontar desde la Cuenta"
            Else
                Me.Text = "INGRESOS - APORTES"
                lblinfr.Text = "Abono en la Cuenta"
            End If
        End If
        cmbmedio.Focus()
    End Function

    ''' <summary>
    ''' Rebuilds the six grid columns, then reloads rows from the serialized text.
    ''' </summary>
    Private Sub addlist(ByVal elclist As String)
        lbltotalotros.Text = 0
        db1.Rows.Clear()
        db1.Columns.Clear()
        db1.Rows.Clear()
        db1.Columns.Add(0, "Fecha")
        db1.Columns.Add(1, "Referencia")
        db1.Columns.Add(2, "ID")
        db1.Columns.Add(3, "Banco")
        db1.Columns.Add(4, "Importe " & Mone.ToString)
        db1.Columns.Add(5, "Medio")
        db1.Columns(0).Width = 80
        db1.Columns(2).Width = 50
        ' A row with fewer than six fields throws an error, and the Catch swallows it. Rows added
        ' before that stay in the grid, but SumaTrans is skipped, so the total stays 0.
        Try
            ' Empty input leaves an empty grid and a total of 0.
            If elclist = "" Then
                Exit Sub
            End If
            Dim regpagos() As String = Split(elclist, "|")
            Dim reglinea() As String
            ' The upper bound stops one element early because the trailing "|" leaves an empty
            ' last element. Example: "a*b*c*d*e*f|" splits into two elements, and only the first
            ' becomes a row.
            For i = LBound(regpagos) To UBound(regpagos) - 1
                reglinea = Split(regpagos(i), "*")
                db1.Rows.Add(reglinea(0), reglinea(1), reglinea(2), reglinea(3), reglinea(4), reglinea(5))
            Next
            SumaTrans()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Sums the numeric values in the amount column and formats the total with decTot. On an empty
    ''' grid it returns without touching the label, so callers that clear the grid set the label to
    ''' 0 themselves.
    ''' </summary>
    Private Sub SumaTrans()
        If db1.RowCount = 0 Then Exit Sub
        Dim T1 As Double
        For i = 0 To db1.Rows.Count - 1
            If IsNumeric(db1.Item(4, i).Value) Then
                T1 = T1 + CDbl(db1.Item(4, i).Value)
            End If
        Next
        lbltotalotros.Text = My_Formati(T1, decTot, 0)
    End Sub

    ''' <summary>
    ''' Fills the given ComboBox with one "id - first 7 chars of bank - account" item per row of the
    ''' banco table. It returns True only when at least one row was read. A failed connection or
    ''' query returns False.
    ''' </summary>
    Friend Function CArgarBancos(ByVal slo As Object) As Boolean
        Dim selobjeto As New Windows.Forms.ComboBox
        selobjeto = slo
        selobjeto.Items.Clear()
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then
            Exit Function
        End If
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select bid, bcuenta, bbanco  from banco; "
        myAdapter.SelectCommand = myCommand
        Try
            myAdapter.Fill(myData)
            If myData.Rows.Count > 0 Then
                For i = 0 To myData.Rows.Count - 1
                    ' This item format is relied on later: cmbcuenta1_SelectedIndexChanged splits
                    ' it on "-", and btnedit reads the id from its first four characters.
                    selobjeto.Items.Add(myData.Rows(i).Item("bid").ToString + " - " + Microsoft.VisualBasic.Left(myData.Rows(i).Item("bbanco").ToString, 7) + " - " + myData.Rows(i).Item("bcuenta").ToString)
                Next
                CN_Close(CoN)
                Return True
            End If
            CN_Close(CoN)
            Return False

        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Enables btnagree only when all of these hold: the amount is above zero, a reference is
    ''' entered, and an account is chosen if the account combo is enabled. A non-numeric amount
    ''' returns early and leaves the button as it was.
    ''' </summary>
    Private Sub istok()
        Dim Errores As Int16
        If Not IsNumeric(txtc1.Text) Then Exit Sub
        If txtref1.Text = "" Then Errores = Errores + 1
        If txtc1.Text <= 0 Then Errores = Errores + 1
        If cmbcuenta1.Enabled = True And cmbcuenta1.Text = "" Then Errores = Errores + 1
        If Errores = 0 Then btnagree.Enabled = True Else btnagree.Enabled = False
    End Sub

    Private Sub cmbmedio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbmedio.KeyPress
        Dim Keya As Char
        Keya = e.KeyChar
        ' Every key except Enter is discarded, so the medium can only be chosen from the list.
        ' Enter moves focus to the reference field.
        If Keya = Chr(13) Then
        Else
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = Chr(13) Then
            txtref1.Focus()
        End If
    End Sub
    Private Sub cmbmedio_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbmedio.SelectedIndexChanged
        ' Only these two media need a bank account.
        If cmbmedio.Text = "Deposito en Cuenta" Or cmbmedio.Text = "Transferencia a Cuenta" Then
            cmbcuenta1.Enabled = True
        Else
            cmbcuenta1.Enabled = False
        End If
    End Sub
    Private Sub cmbcuenta1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbcuenta1.KeyPress
        Dim Keya As Char
        Keya = e.KeyChar
        ' Same rule as the medium combo: typing is blocked, and Enter moves on to the date.
        If Keya = Chr(13) Then
        Else
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = Chr(13) Then
            date1.Focus()
        End If
    End Sub

    Private Sub cmbcuenta1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbcuenta1.SelectedIndexChanged
        If cmbcuenta1.Text <> "" Then
            Dim b() As String
            ' Example: "12 - Nombre1 - 0045" gives id "12 ", bank " Nombre1 " and account " 0045".
            ' The spaces are kept; Val ignores them when the id is read later.
            b = Split(cmbcuenta1.Text, "-")
            lblidbanco1.Text = b(0)
            lblbanco1.Text = b(1)
            lblcta1.Text = b(2)
            istok()
        End If
    End Sub

    Private Sub txtc1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtc1.KeyPress
        Dim Keya As Char
        ' Either decimal separator is swapped for the character whose code Cambiadecimales
        ' returns.
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Keya = e.KeyChar
        Select Case Keya
            ' Only Enter, the separators, backspace and digits pass; every other key is discarded.
            Case Chr(13), Chr(13), ","c, "."c, Chr(8), "0"c To "9"c
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then
            ' Enter adds the entry when it is valid. Otherwise focus goes to a missing field; the
            ' reference field wins when several are empty because its Focus call runs last.
            If btnagree.Enabled = True Then
                btnagree.PerformClick()
            Else
                If cmbmedio.Text = "" Then cmbmedio.Focus()
                If cmbcuenta1.Text = "" And cmbcuenta1.Enabled = True Then cmbcuenta1.Focus()
                If txtref1.Text = "" Then txtref1.Focus()
            End If
        End If
    End Sub
    Private Sub txtc1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtc1.GotFocus
        ' Selects the whole amount so typing replaces the suggested value.
        txtc1.SelectionStart = 0
        txtc1.SelectionLength = Len(txtc1.Text)
        istok()
    End Sub
    Private Sub txtc1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtc1.TextChanged
        ' Skipped unless the user is typing, so text set by code (btnagree's reset, btnedit's
        ' load) does not re-run the check.
        If txtc1.Focused = False Then Exit Sub
        istok()
    End Sub

    Private Sub txtref1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtref1.KeyPress
        If e.KeyChar = Chr(13) Then
            If cmbcuenta1.Enabled = True Then cmbcuenta1.Focus() Else date1.Focus()
        End If
    End Sub

    Private Sub txtref1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtref1.TextChanged
        If txtref1.Focused = False Then Exit Sub
        istok()
    End Sub

    Private Sub date1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles date1.KeyPress
        If e.KeyChar = Chr(13) Then txtc1.Focus()
    End Sub
    Private Sub date1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles date1.ValueChanged
        If date1.Focused = False Then Exit Sub
        istok()
    End Sub

    Private Sub btnremove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnremove.Click
        ' A single row is cleared directly and the total set to 0, because SumaTrans leaves the
        ' label unchanged on an empty grid.
        If db1.Rows.Count = 0 Then Exit Sub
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
    Private Sub btnedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnedit.Click
        ' Copies the selected row back into the input fields and removes it from the grid, so
        ' adding it again with btnagree replaces it.
        If db1.Rows.Count = 0 Then Exit Sub
        date1.Text = db1.Item(0, slrow).Value
        txtref1.Text = db1.Item(1, slrow).Value
        lblidbanco1.Text = db1.Item(2, slrow).Value
        txtc1.Text = db1.Item(4, slrow).Value
        cmbmedio.Text = db1.Item(5, slrow).Value
        ' Finds the combo item whose id matches the row's ID. It takes the item's first four
        ' characters and strips "-" and spaces. Example: "12 - Nombre1 - 0045" gives "12 -", which
        ' becomes "12".
        If Val(lblidbanco1.Text) > 0 And cmbcuenta1.Enabled = True Then
            cmbcuenta1.Text = ""
            Try
                If cmbcuenta1.Items.Count > 0 Then
                    For i = 0 To cmbcuenta1.Items.Count - 1
                        Dim slcta As String = cmbcuenta1.Items.Item(i).ToString
                        If Val(lblidbanco1.Text) = Val(Trim(Replace(Replace(Microsoft.VisualBasic.Left(slcta, 4), "-", ""), " ", ""))) Then
                            cmbcuenta1.Text = slcta
                            Exit For
                        End If
                    Next
                End If
            Catch ex As Exception
            End Try
        End If
        If db1.Rows.Count = 1 Then
            db1.Rows.Clear()
            lbltotalotros.Text = 0
        Else
            db1.Rows.RemoveAt(slrow)
            SumaTrans()
        End If
        btnedit.Enabled = False
        btnremove.Enabled = False
        istok()
    End Sub
    ''' <summary>
    ''' Records the current grid row for edit and remove, and enables both buttons.
    ''' </summary>
    Private Sub hacer()
        If db1.Rows.Count = 0 Then Exit Sub
        slrow = db1.CurrentRow.Index
        btnremove.Enabled = True
        btnedit.Enabled = True
    End Sub

    Private Sub db1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles db1.Click
        hacer()
    End Sub

    Private Sub db1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles db1.DoubleClick
        If db1.Rows.Count = 0 Then Exit Sub
        ' A double-click goes straight to editing the current row.
        btnedit.Enabled = True
        btnedit.PerformClick()
    End Sub

    Private Sub db1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles db1.KeyUp
        hacer()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A total that is empty or below zero is treated as 0.
        If lbltotalotros.Text <= 0 Then lbltotalotros.Text = 0
        ' With CerrarsiFalta = 1, a total above 0 that, with what was already paid, stays below the
        ' amount due is rejected, but a total of 0 still closes.
        If CerrarsiFalta = 1 Then
            If lbltotalotros.Text > 0 And lbltotalotros.Text + PagadoTot < masmount Then
                MsgBox("El Valor total en " & cmbmedio.Text & " debe ser igual a " & My_Formati(masmount, decTot, 1), MsgBoxStyle.Exclamation, "Valor inferior al Total")
                Exit Sub
            End If
        End If
        Dim esigual As Boolean = False
        ' In PagoCtrl mode, an amount due of 0 removes the upper limit.
        If AquienLlamas = "PagoCtrl" And masmount = 0 Then
            esigual = True
        End If
        ' Example: masmount 100 and a total of 120 is rejected.
        If lbltotalotros.Text > masmount And esigual = False Then
            MsgBox("El Valor total en " & cmbmedio.Text & " No puede ser Mayor a " & My_Formati(masmount, decTot, 1), MsgBoxStyle.Exclamation, "Valor superior al total")
            Exit Sub
        End If
        ' detallecheques uses the format addlist reads, so reopening the dialog restores the rows.
        ' Lista is a short "/"-separated summary made of 5 chars of the medium, 4 of the reference
        ' and 3 of the bank.
        Dim detallecheques As String = ""
        Dim Lista As String = ""
        For i = 0 To db1.RowCount - 1
            detallecheques = detallecheques & db1.Item(0, i).Value & "*" & db1.Item(1, i).Value & "*" & db1.Item(2, i).Value & "*" & db1.Item(3, i).Value & "*" & db1.Item(4, i).Value & "*" & db1.Item(5, i).Value & "|"
            Lista = Lista & Microsoft.VisualBasic.Left(db1.Item(5, i).Value, 5) & " " & Microsoft.VisualBasic.Left(db1.Item(1, i).Value, 4) & " " & Microsoft.VisualBasic.Left(db1.Item(3, i).Value, 3) & "/"
        Next
        ' Any key other than "Pagos" writes to PagoCtrl.
        If AquienLlamas = "Pagos" Then
            Pagos.lblotros.Tag = Lista
            Pagos.lblotros.Text = My_Formati(lbltotalotros.Text, decTot, 1)
            Pagos.lbldet_otrospagos.Text = detallecheques
        Else
            PagoCtrl.lblotros.Tag = Lista
            PagoCtrl.lblotros.Text = My_Formati(lbltotalotros.Text, decTot, 1)
            PagoCtrl.lbldet_otrospagos.Text = detallecheques
        End If
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnagree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnagree.Click
        Dim hestafechapago As Date = eformatTime(main.lblfecaja.Text)
        ' Entries dated after the cash date are refused.
        If eformatTime(date1.Text) > hestafechapago Then
            MsgBox("¡La fecha seleccionada es mayor a la fecha actual!", MsgBoxStyle.Exclamation, "Cuentas Bancarias")
            date1.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtc1.Text) Then Exit Sub
        If (txtref1.Text = "") Then
            MsgBox("Debe especificar el Número de Referencia", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If
        If txtc1.Text <= 0 Then Exit Sub
        If cmbmedio.Text = "Deposito en Cuenta" Or cmbmedio.Text = "Transferencia a Cuenta" Then
            If cmbcuenta1.Text = "" Then
                MsgBox("¡Debe seleccionar la cuenta donde se realizó el abono!", MsgBoxStyle.Exclamation, "Cuenta Incorrecta")
                Exit Sub
            End If
            If Val(lblidbanco1.Text) = 0 Then
                MsgBox("¡No hay ninguna cuenta valida seleccionada!", MsgBoxStyle.Exclamation, "Cuenta inexistente")
                Exit Sub
            End If
        End If
        ' "|" and "*" are stripped from the reference and bank name so they cannot break the
        ' serialized rows. The ID is stored through Val, giving 0 when no account was picked.
        db1.Rows.Add(date1.Text, Replace(Replace(txtref1.Text, "|", ""), "*", ""), Val(lblidbanco1.Text), Replace(Replace(lblbanco1.Text, "|", ""), "*", ""), txtc1.Text, cmbmedio.Text)
        txtc1.Text = 0
        txtref1.Text = ""
        cmbcuenta1.Text = ""
        lblidbanco1.Text = ""
        lblbanco1.Text = ""
        lblcta1.Text = ""
        cmbmedio.Text = ""
        btnagree.Enabled = False
        SumaTrans()
        ' Once the grid total plus PagadoTot covers masmount, the dialog confirms itself through
        ' Button1. Otherwise it suggests the remaining amount. Example: masmount 100, PagadoTot 30
        ' and a total of 50 suggest 20.
        If lbltotalotros.Text + PagadoTot >= masmount Then
            Button1.PerformClick()
        Else
            Dim eldifere As Double = masmount - (lbltotalotros.Text + PagadoTot)
            If eldifere > 0 Then txtc1.Text = eldifere
            cmbmedio.Focus()
        End If
    End Sub

End Class
