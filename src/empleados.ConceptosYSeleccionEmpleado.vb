' Event handlers for the employee form: edits to absence hours or the debt discount recompute the
' receipt through SumarReciboE, and the commissions box filters keystrokes. Choosing a row in grid
' db1 loads that employee into the second tab. Each absence or bonus checkbox enables or clears
' its numeric field.
Imports MySql.Data.MySqlClient
Partial Public Class empleados
    Inherits System.Windows.Forms.Form

    Private Sub nca2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nhorasfaltadas.ValueChanged
        SumarReciboE()
    End Sub

    Private Sub txtdesp1_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtdescuentadeuda.TextChanged
        SumarReciboE()
    End Sub
    Private Sub txtne6_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcomisionesAll.KeyPress
        ' Either decimal key is first passed through Cambiadecimales, so the character that
        ' reaches the filter below may differ from the one typed.
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(CStr(e.KeyChar)))
        End If

        Select Case e.KeyChar
            ' Digits and Backspace pass unchanged; only the remaining Case Else branch alters the
            ' key.
            Case "0" To "9", ChrW(Keys.Back)
            Case ChrW(Keys.Enter)
            Case ","
            Case "."
            Case Else
                e.KeyChar = ""
        End Select
    End Sub


    ''' <summary>
    ''' slrow stores the selected row index; laccion1 later reads it to pick which employee to load.
    ''' </summary>
    Private Sub db1_Click(sender As Object, e As EventArgs) Handles db1.Click
        If Me.db1.Rows.Count = 0 Then
            Exit Sub
        End If
        slrow = Me.db1.CurrentRow.Index
    End Sub

    ''' <summary>
    ''' The row-count guard keeps laccion1 from running on an empty grid.
    ''' </summary>
    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        If Me.db1.Rows.Count = 0 Then
            Exit Sub
        End If
        laccion1()
    End Sub

    ''' <summary>
    ''' Records the current row again so keyboard navigation updates slrow as clicks do.
    ''' </summary>
    Private Sub db1_KeyDown(sender As Object, e As KeyEventArgs) Handles db1.KeyDown
        If Me.db1.Rows.Count = 0 Then
            Exit Sub
        End If
        slrow = Me.db1.CurrentRow.Index
    End Sub

    Private Sub db1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles db1.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            If Me.db1.Rows.Count = 0 Then
                Exit Sub
            End If
            laccion1()

        End If
    End Sub
    Private Sub laccion1()
        ' Loading is refused while tlsalvar is enabled or while the status label reads the
        ' receipt-preparation text, so a pending edit or receipt is not replaced.
        If tlsalvar.Enabled = True Then Exit Sub

        If lblestado.Text = "Preparando Recibo" Then Exit Sub

        ' Column 0 of the stored row supplies the key that FindEmploy searches on; tab index 1
        ' then shows the result.
        FindEmploy(db1(0, slrow).Value)
        Me.TabControl1.SelectTab(1)

    End Sub

    ''' <summary>
    ''' Unchecking both disables the field and sets it back to 0, so a hidden value cannot still
    ''' count.
    ''' </summary>
    Private Sub che3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkdiasfer.CheckedChanged
        If chkdiasfer.CheckState = CheckState.Checked Then
            ndiasferi.Enabled = True
        Else
            ndiasferi.Enabled = False
            ndiasferi.Value = 0
        End If
    End Sub

    Private Sub che4_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkdiasbonoa.CheckedChanged
        If chkdiasbonoa.CheckState = CheckState.Checked Then
            ndiasbonoA.Enabled = True
        Else
            ndiasbonoA.Enabled = False
            ndiasbonoA.Value = 0
        End If
    End Sub

    Private Sub che5_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkhorasbonoa.CheckedChanged
        If chkhorasbonoa.CheckState = CheckState.Checked Then
            nhorasbonoA.Enabled = True
        Else
            nhorasbonoA.Enabled = False
            nhorasbonoA.Value = 0
        End If
    End Sub

    Private Sub chk7_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkdiasfalta.CheckedChanged
        If chkdiasfalta.CheckState = CheckState.Checked Then
            ndiasfaltados.Enabled = True
        Else
            ndiasfaltados.Enabled = False
            ndiasfaltados.Value = 0
        End If
    End Sub

    Private Sub chk8_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkhorasfalta.CheckedChanged
        If chkhorasfalta.CheckState = CheckState.Checked Then
            nhorasfaltadas.Enabled = True
        Else
            nhorasfaltadas.Enabled = False
            ' For example, if the field held 3 hours, resetting it to 0 raises ValueChanged, and
            ' SumarReciboE recomputes the receipt.
            nhorasfaltadas.Value = 0
        End If
    End Sub

End Class
