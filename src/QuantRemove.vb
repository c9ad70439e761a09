''' <summary>
''' A quantity dialog: the user types or steps a count in txtcant, bounded by lblmax, and btnOk
''' validates it and, depending on the form's caption, hands it to ventas.DevolverUno or
''' ventas.Set_MoveryTransferirProd before closing. lbltipouni.Text decides whether decimals may be
''' typed, and lblmax.Tag and lbltipouni.Tag become the other arguments of the move call.
''' </summary>
Public Class QuantRemove

    Private Sub QuantRemove_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        txtcant.Focus()
    End Sub

    Private Sub QuantRemove_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        txtcant.Focus()
    End Sub

    Private Sub txtcant_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtcant.KeyPress
        ' For "UNI" only digits, Backspace and Enter pass; any other key is swallowed by turning
        ' it into NullChar.
        If lbltipouni.Text = "UNI" Then
            Select Case e.KeyChar
                Case "0"c To "9"c : Case ControlChars.Back : Case ControlChars.Cr
                Case Else : e.KeyChar = ControlChars.NullChar
            End Select
        Else
            ' Dots and commas go through Cambiadecimales first; both separators are then admitted.
            If e.KeyChar = "."c Or e.KeyChar = ","c Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            Select Case e.KeyChar
                Case "0"c To "9"c : Case ControlChars.Back : Case ControlChars.Cr : Case ","c : Case "."c
                Case Else : e.KeyChar = ControlChars.NullChar
            End Select
        End If
        If e.KeyChar = ChrW(Keys.Return) Then btnOk.PerformClick()
    End Sub

    Private Sub Button23_Click(sender As System.Object, e As System.EventArgs) Handles Button23.Click
        ' A non-numeric value resets to the maximum. Stepping down stops at 1, but a maximum below
        ' 1 wins, so max 0.5 leaves 0.5.
        If Not IsNumeric(txtcant.Text) Then txtcant.Text = lblmax.Text
        If CDbl(txtcant.Text) > 1 Then txtcant.Text -= 1
        If CDbl(txtcant.Text) = 0 Then txtcant.Text = 1
        If CDbl(lblmax.Text) < 1 Then txtcant.Text = lblmax.Text
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        If Not IsNumeric(txtcant.Text) Then txtcant.Text = lblmax.Text
        ' Max 3 with 2.5 gives 3.5, which the last line clamps back to 3.
        If CDbl(txtcant.Text) < CDbl(lblmax.Text) Then txtcant.Text += 1
        If CDbl(txtcant.Text) = 0 Then txtcant.Text = 1
        If CDbl(txtcant.Text) > CDbl(lblmax.Text) Then txtcant.Text = lblmax.Text
    End Sub

    Private Sub btnOk_Click(sender As System.Object, e As System.EventArgs) Handles btnOk.Click
        If Not IsNumeric(txtcant.Text) Then
            txtcant.Focus()
        ElseIf CDbl(txtcant.Text) = 0 Then
            txtcant.Focus()
        ElseIf CDbl(txtcant.Text) > CDbl(lblmax.Text) Then
            MsgBox("¡No puede quitar una cantidad mayor a la existente!", 48, "Quitando " & txtcant.Text & " de " & lblmax.Text)
            txtcant.Focus()
        Else
            ' Any other caption closes without calling ventas.
            If Me.Text = "Quitar uno o varios productos" Then
                ventas.DevolverUno(CDbl(txtcant.Text))
            ElseIf Me.Text = "Mover uno o varios productos" Then
                ventas.Set_MoveryTransferirProd(Val(lblmax.Tag), CDbl(txtcant.Text), Val(lbltipouni.Tag))
            End If
            Me.Close()
            Me.Dispose()
        End If
    End Sub
End Class
