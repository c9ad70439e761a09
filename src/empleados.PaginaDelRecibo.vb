Partial Public Class empleados
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' PrintPage handler of the payment receipt on screen: company and employee, the period, the
    ''' assignments and deductions that carry an amount, the totals and the signature line. The
    ''' receipt fits one page.
    ''' </summary>
    Private Sub EmpleadoYo(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim titulo As New Font("Arial", 12, FontStyle.Bold)
        Dim negrita As New Font("Arial", 9, FontStyle.Bold)
        Dim normal As New Font("Arial", 9, FontStyle.Regular)
        Dim derecha As New StringFormat() : derecha.Alignment = StringAlignment.Far
        Dim x As Single = ev.MarginBounds.Left
        Dim xm As Single = ev.MarginBounds.Right
        Dim y As Single = ev.MarginBounds.Top

        ev.Graphics.DrawString(NombreEmpresa.ToString, titulo, Brushes.DarkBlue, x, y)
        y += titulo.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(IDpais.ToString & " " & RifEmpresa.ToString, normal, Brushes.Black, x, y)
        ev.Graphics.DrawString("Recibo de Pago # " & lblnroRecibo.Text, negrita, Brushes.Black, xm, y, derecha)
        y += normal.GetHeight(ev.Graphics) * 2
        ev.Graphics.DrawString("Empleado: " & txtnombre.Text.ToUpper & "   " & IDpais.ToString & ": " & txtrif.Text, negrita, Brushes.Black, x, y)
        y += negrita.GetHeight(ev.Graphics)
        ev.Graphics.DrawString("Pago " & cmbperiodo.Text & " (" & lblperiodo.Text & ") desde " & deldate.Text & " hasta " & aldate.Text, normal, Brushes.Black, x, y)
        y += normal.GetHeight(ev.Graphics) * 2

        ev.Graphics.DrawString("Asignaciones", negrita, Brushes.Black, x, y)
        y += negrita.GetHeight(ev.Graphics)
        Dim asignaciones(,) As String = {
            {"Sueldo Base", "", lblsueldobas.Text},
            {"Horas Extras", nhorasextrasf.Value.ToString, lbltothorasestrasf.Text},
            {"Horas Extras Adicionales", nhorasextrasad.Value.ToString, lbltothorasadic.Text},
            {"Días Adicionales", ndiasadic.Value.ToString, lbltotdiasadic.Text},
            {"Días Feriados", ndiasferi.Value.ToString, lbltotdiasfer.Text},
            {"Bono A (días)", ndiasbonoA.Value.ToString, lbltotdiasbonoa.Text},
            {"Bono B (días)", ndiasbonoB.Value.ToString, lbltotdiasbonoB.Text},
            {"Bono A (horas)", nhorasbonoA.Value.ToString, lbltothorasbonoa.Text},
            {"Comisiones", "", txtcomisionesAll.Text},
            {"Bonificación A", "", txtbonificacionA.Text},
            {"Bonificación B", "", txtbonificacionB.Text}}
        y = LineasRecibo(ev, asignaciones, x, xm, y, normal, derecha)

        y += normal.GetHeight(ev.Graphics)
        ev.Graphics.DrawString("Deducciones", negrita, Brushes.Black, x, y)
        y += negrita.GetHeight(ev.Graphics)
        Dim deducciones(,) As String = {
            {"Descuento de Deuda", "", txtdescuentadeuda.Text},
            {"Días Faltados", ndiasfaltados.Value.ToString, lbltotdiasfalta.Text},
            {"Horas Faltadas", nhorasfaltadas.Value.ToString, lbltothorasfalta.Text},
            {chkprv1.Text, lblnv1.Text, lbltotvalor1.Text},
            {chkprv2.Text, lblnv2.Text, lbltotvalor2.Text},
            {chkprv3.Text, lblnv3.Text, lbltotvalor3.Text},
            {chkprv4.Text, lblnv4.Text, lbltotvalor4.Text},
            {chkprv5.Text, lblnv5.Text, lbltotvalor5.Text},
            {chkprv6.Text, lblnv6.Text, lbltotvalor6.Text},
            {chkprv7.Text, lblnv7.Text, lbltotvalor7.Text},
            {chkprv8.Text, lblnv8.Text, lbltotvalor8.Text},
            {chkprv9.Text, lblnv9.Text, lbltotvalor9.Text}}
        y = LineasRecibo(ev, deducciones, x, xm, y, normal, derecha)

        y += normal.GetHeight(ev.Graphics)
        ev.Graphics.DrawString("Total Asignaciones " & Mone.ToString, negrita, Brushes.Black, x, y)
        ev.Graphics.DrawString(lbltotalcargosr.Text, negrita, Brushes.Black, xm, y, derecha)
        y += negrita.GetHeight(ev.Graphics)
        ev.Graphics.DrawString("Total Deducciones " & Mone.ToString, negrita, Brushes.Black, x, y)
        ev.Graphics.DrawString(lbltotaldeducr.Text, negrita, Brushes.Black, xm, y, derecha)
        y += negrita.GetHeight(ev.Graphics)
        ev.Graphics.DrawString("Neto a Pagar " & Mone.ToString, titulo, Brushes.Black, x, y)
        ev.Graphics.DrawString(lblapagar.Text, titulo, Brushes.Black, xm, y, derecha)
        y += titulo.GetHeight(ev.Graphics) * 4

        ev.Graphics.DrawLine(Pens.Black, x, y, x + 220, y)
        ev.Graphics.DrawString("Recibí Conforme: " & txtnombre.Text.ToUpper, normal, Brushes.Black, x, y + 2)
        ev.Graphics.DrawString("Pagina " & CStr(page1), normal, Brushes.Black, xm, ev.MarginBounds.Bottom, derecha)
        ev.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Draws one line per concept whose amount is a number other than 0: caption, quantity and
    ''' amount. Returns the next line position.
    ''' </summary>
    Private Function LineasRecibo(ByVal ev As System.Drawing.Printing.PrintPageEventArgs, ByVal conceptos(,) As String, ByVal x As Single, ByVal xm As Single, ByVal y As Single, ByVal letra As Font, ByVal derecha As StringFormat) As Single
        For i As Integer = 0 To conceptos.GetUpperBound(0)
            If IsNumeric(conceptos(i, 2)) AndAlso CDbl(conceptos(i, 2)) <> 0 Then
                ev.Graphics.DrawString(conceptos(i, 0), letra, Brushes.Black, x + 10, y)
                ev.Graphics.DrawString(conceptos(i, 1), letra, Brushes.Black, x + 300, y, derecha)
                ev.Graphics.DrawString(conceptos(i, 2), letra, Brushes.Black, xm, y, derecha)
                y += letra.GetHeight(ev.Graphics)
            End If
        Next
        Return y
    End Function

End Class
