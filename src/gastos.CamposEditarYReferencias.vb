' Drives the editing side of the expense and services form: toolbar buttons forward to menu items,
' Enter moves focus through the entry fields, and combo boxes reject typed characters. Changes to
' the document type, characteristics, condition and number fields are pushed through ajustartipo,
' and issue, due and applied dates are kept in step with the payment condition. btnaplica.Enabled
' marks edit mode: starting an edit or renumbering references is refused while it is on. The
' reference fix reads lista_gastos through the shared myCommand, myAdapter and CoN objects and
' gives each selected row a new number from the "f" sequence.
Partial Public Class gastos
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Forwarding to the menu item keeps the new-purchase logic in a single handler.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        NuevaCompraToolStripMenuItem.PerformClick()
    End Sub

    Private Sub btndelet1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelet1.Click
        EliminarCompraToolStripMenuItem.PerformClick()
    End Sub

    Private Sub txtemite_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtemite.ValueChanged
        ' On "Contado" the due date follows the issue date; any other condition leaves the due
        ' date editable.
        If cmbcondicion.Text = "Contado" Then
            txtvence.Value = txtemite.Value
        Else
            txtvence.Enabled = True
        End If
        ' Only the month is compared, so an applied date is overwritten even when its year differs
        ' from the issue date.
        If txtaplica.Value.Month = txtemite.Value.Month Then
            txtaplica.Text = txtemite.Text
        End If
    End Sub

    Private Sub txtnumfac_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtnumfac.LostFocus
        ajustartipo()
    End Sub

    Private Sub txtcontrol_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcontrol.LostFocus
        ajustartipo()
    End Sub

    Private Sub txtna_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtna.KeyPress
        ' Enter (character 13) moves to the expense account combo box.
        If e.KeyChar = Convert.ToChar(13) Then
            cmbgastos.Focus()
        End If
    End Sub

    Private Sub txtna_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtna.LostFocus
        ajustartipo()
    End Sub

    Private Sub cmbdiscrimina_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbdiscrimina.GotFocus
        ' With the clipboard emptied there is nothing to paste into the combo box, which matches
        ' the KeyPress handler that discards typed keys.
        My.Computer.Clipboard.Clear()
    End Sub

    Private Sub cmbdiscrimina_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbdiscrimina.KeyPress
        ' Enter is let through and every other key becomes Chr(0), so nothing can be typed; after
        ' any key, focus moves to Button1 if it is enabled.
        Select Case e.KeyChar
            Case Chr(13)
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If Button1.Enabled Then
            Button1.Focus()
        End If
    End Sub

    Private Sub cmbestado_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbgastos.GotFocus
        My.Computer.Clipboard.Clear()
    End Sub

    Private Sub cmbestado_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbgastos.KeyPress
        Select Case e.KeyChar
            Case Chr(13) : txtdescribo.Focus()
            Case Else : e.KeyChar = Chr(0)
        End Select
    End Sub
    Private Sub cmbestado_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbgastos.SelectedIndexChanged
        ' The Focused check limits this to user selections, so setting the value from code never
        ' opens the dialog.
        If cmbgastos.Focused Then
            If cmbgastos.Text = "¡Personalizar la Cuenta!" Then
                cmbgastos.Text = ""
                CuentaCont.Text = "Listado de Cuentas y Gastos Empresariales"
                CuentaCont.ShowDialog()
            End If
        End If
    End Sub


    Private Sub EditarGastoServicioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditarGastoServicioToolStripMenuItem.Click
        ' Nothing happens while an edit is already open or when no purchase is loaded.
        If btnaplica.Enabled = True Then Exit Sub
        If lblcompran.Text = "" Then Exit Sub
        ' Crear is set to 1 before the payment check, so it stays 1 even when the edit is refused.
        Crear = 1
        ' A credit expense with any amount already paid is locked: 50 paid on "Crédito" is
        ' refused, while 50 paid on "Contado" may be edited; CDbl needs lbltpagado to hold a
        ' number.
        If CDbl(lbltpagado.Text) > 0 And cmbcondicion.Text = "Crédito" Then
            MsgBox("¡No puede editar un gasto a crédito si ya ha realizado pagos o abonos previos!", vbExclamation, "Gastos ya modificado")
        Else
            lblindica.Text = "Modificando Gasto / Servicio"
            TabControl1.SelectTab(1)
            Panel1.Enabled = True
            btnfin.Enabled = True
            ' Val returns 0 for an empty or non-numeric provider id, which leaves CheckBox1
            ' disabled.
            If Val(txtidprov.Text) > 0 Then
                CheckBox1.Enabled = True
            Else
                CheckBox1.Enabled = False
            End If
            Button10.Enabled = True
            btnaplica.Enabled = True
            ajustartipo()
            verificar_legal()
            ' The Tag keeps the checkbox state at the start of the edit as "SI" or empty.
            If chkentra.CheckState = Windows.Forms.CheckState.Checked Then chkentra.Tag = "SI" Else chkentra.Tag = ""
            ' AndAlso reads cuentasVacias only after ListadodeCuentas has returned False; the
            ' accounts are created only when both conditions hold.
            If Not ListadodeCuentas() AndAlso cuentasVacias Then CreateCgastosAuto()
            lbldigale.Text = "Total Gastos " & Mone.ToString
            Button10.Focus()
        End If
    End Sub
    Private Sub txtdescribo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdescribo.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            txtbase1.Focus()
        End If
    End Sub

    Private Sub cmbcaracteristicas_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbcaracteristicas.KeyPress
        Select Case e.KeyChar
            Case Chr(13) : cmbcondicion.Focus()
            Case Else : e.KeyChar = Chr(0)
        End Select
    End Sub

    Private Sub cmbtipodoc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbtipodoc.KeyPress
        Select Case e.KeyChar
            Case Chr(13) : cmbcaracteristicas.Focus()
            Case Else : e.KeyChar = Chr(0)
        End Select
    End Sub

    Private Sub cmbcondicion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbcondicion.KeyPress
        Select Case e.KeyChar
            Case Chr(13) : txtemite.Focus()
            Case Else : e.KeyChar = Chr(0)
        End Select
    End Sub

    Private Sub cmbtipodoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbtipodoc.SelectedIndexChanged
        ' The label always mirrors the combo; ajustartipo runs only for a user change.
        lbleltipo.Text = cmbtipodoc.Text
        If cmbtipodoc.Focused Then ajustartipo()
    End Sub

    Private Sub cmbcaracteristicas_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbcaracteristicas.SelectedIndexChanged
        lblcara.Text = cmbcaracteristicas.Text
        If cmbcaracteristicas.Focused Then
            ' lbl66 stores 0 for "Forma Libre", 1 for "Maquina Fiscal" and 2 for any other text.
            If cmbcaracteristicas.Text = "Forma Libre" Then
                lbl66.Text = 0
            ElseIf cmbcaracteristicas.Text = "Maquina Fiscal" Then
                lbl66.Text = 1
            Else : lbl66.Text = 2
            End If
            ajustartipo()
        End If
    End Sub

    Private Sub cmbcondicion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbcondicion.SelectedIndexChanged
        lblcondicion.Text = cmbcondicion.Text
        If cmbcondicion.Focused Then
            ' In this single-line If, both statements after Else belong to the Else branch, so a
            ' non-credit condition disables the due date and copies the issue date into it.
            If cmbcondicion.Text = "Crédito" Then txtvence.Enabled = True Else txtvence.Enabled = False : txtvence.Text = txtemite.Text
            ajustartipo()
        End If
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        EditarGastoServicioToolStripMenuItem.PerformClick()
    End Sub


    Private Sub EjecutarUnaVerificaciónDeReferenciasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EjecutarUnaVerificaciónDeReferenciasToolStripMenuItem.Click
        If btnaplica.Enabled = True Then Exit Sub
        Dim key As Short
        key = MsgBox("¿Desea ejecutar esta función de ajuste Referencias incorrectas?", vbYesNo + vbQuestion, "Ajustar registros")
        ' A return value of 7 means the user answered No.
        If key = 7 Then Exit Sub
        HRespA = False
        Seguro(107, "Ajuste de registro de referencias")
        ' The work goes on only if HRespA is True after Seguro runs.
        If HRespA = False Then Exit Sub
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Exit Sub
        myData = New DataTable
        myCommand.Connection = CoN
        ' Only references above the current "f" sequence value are renumbered, newest first by
        ' gfecha.
        Dim refs As Integer = Val(LoadSecuencial_Numbers("f"))
        Dim c As Integer = 0
        Try
            myCommand.CommandText = "select gref from lista_gastos where gref > " & refs & " order by gfecha Desc;"
            myAdapter.SelectCommand = myCommand
            Me.pb1.Value = 0
            myAdapter.Fill(myData)
            Dbcompra.Rows.Clear()
            Me.pb1.Maximum = myData.Rows.Count
            Dim i As Integer, ven As Boolean
            c = 0
            If myData.Rows.Count > 0 Then
                ' The upper bound is Count, so the array has one extra empty slot; with 3 rows it
                ' holds indexes 0 to 3, and the loop at 194 runs 0 to 2, which covers every row.
                Dim Referencias(myData.Rows.Count) As String
                For i = 0 To myData.Rows.Count - 1
                    Referencias(i) = myData.Rows(i)("gref").ToString
                    Me.pb1.Value = i
                Next
                Me.Refresh()
                pb1.Value = 0
                pb1.Maximum = UBound(Referencias)
                For i = 0 To UBound(Referencias) - 1 : Me.pb1.Value = i
                    If Referencias(i) <> "" Then
                        ' A new number that matches a reference still waiting in the list is passed over.
                        Dim nuevo As String = CStr(AumentarNumbers("f"))
                        ' Only references later in the array are checked, because earlier ones
                        ' have already been replaced; each number skipped here still advances the
                        ' sequence.
                        Do While Array.IndexOf(Referencias, nuevo, i + 1) >= 0
                            nuevo = CStr(AumentarNumbers("f"))
                        Loop
                        ' The update matches on the old value, so every row that shares that gref
                        ' gets the same new number.
                        Dim query As String = "Update LISTA_GASTOS Set " _
                             & "gref ='" & nuevo & "' WHERE GREF='" & Referencias(i) & "';"
                        ' c counts only the updates for which CrearVarios returned True.
                        ven = CrearVarios(query, 1)
                        If ven = True Then
                            c = c + 1
                        End If
                    End If
                Next
                pb1.Value = 0
            End If
            CN_Close(CoN)
            ' When nothing was adjusted, no message is shown.
            If c > 0 Then
                MsgBox("¡Se ajustaron " & c & " Satisfactoriamente!", vbInformation, "Gastos y Servicios")
            End If
        Catch ex As Exception
            ' On an error the connection is closed and the user is told; updates already run stay
            ' in the database.
            CN_Close(CoN)
            MsgBox("¡El ajuste se detuvo después de " & c & " registros! " & ex.Message, vbExclamation, "Gastos y Servicios")
        End Try
    End Sub
End Class
