Partial Public Class main
    Inherits System.Windows.Forms.Form

    'Registrar Propina: imprime el comprobante de la propina que recibe un mesonero.
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Dim nmeson As String = InputBox(MesoneroName.ToString & ":", "Registrar Propina")
        Dim monto As String = InputBox("Monto de la Propina en " & Mone.ToString & ":", "Registrar Propina")
        If nmeson = "" Or Not IsNumeric(monto) Then Exit Sub
        If ImprimoPropinas(ImpFact.ToString, nmeson, CDbl(monto), lblfecaja.Text, "") = False Then
            MsgBox("¡No se pudo imprimir la Propina!", MsgBoxStyle.Exclamation, "Registrar Propina")
        End If
    End Sub

End Class
