' Handles the employee payment-history grid (dbhis), the payroll-summary grid (dbnomina) and
' receipt printing, and recalculates the receipt through SumarReciboE when period or extra-day
' inputs change. Most action handlers first exit when tlsalvar is enabled or lblestado reads
' "Preparando Recibo", which blocks them while an edit or a receipt is in progress. Row-selection
' events store the current index in the shared fields slrow1 and slrow2, which the actions then
' read. BTNBUSCAR loads the payroll and then runs SumaNomina to rebuild the footer totals. Export
' and print read those total labels, so they show the figures from the last search.
Imports MySql.Data.MySqlClient


Partial Public Class empleados
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When iNorma is True, a print dialog is shown and the document prints only on OK; otherwise a
    ''' preview dialog is shown. In both cases each page is drawn by EmpleadoYo through the
    ''' PrintPage event, and any exception is reported in a message box.
    ''' </summary>
    Private Sub Print_Recibo(ByVal iNorma As Boolean)
        Dim instancia As New Printing.PageSettings
        Dim print As New Printing.PrintDocument
        ControladorImpresion.Usar(print)
        print.DefaultPageSettings = instancia
        Try
            ' The shared page counter page1 is reset to 1 on every call, before the PrintPage
            ' handler is attached and before either dialog opens.
            page1 = 1
            ' A new PrintDocument is created on each call, so this handler is attached once per
            ' document and never piles up across calls.
            AddHandler print.PrintPage, AddressOf EmpleadoYo
            If iNorma = True Then
                Dim PrintDialog1 As New PrintDialog
                PrintDialog1.UseEXDialog = True
                PrintDialog1.Document = print
                Dim result As DialogResult = PrintDialog1.ShowDialog()

                If result = Windows.Forms.DialogResult.OK Then
                    print.Print()
                End If
            Else
                Dim PreviewDialog1 As New PrintPreviewDialog


                PreviewDialog1.Document = print


                PreviewDialog1.ShowDialog()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message) 'En el error, mostrar mensaje  
        End Try
    End Sub

    ''' <summary>
    ''' Pressing Enter in the start date moves focus to the end date, so the range can be entered
    ''' from the keyboard.
    ''' </summary>
    Private Sub deldate_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles deldate.KeyPress
        If e.KeyChar = Chr(13) Then
            aldate.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Stores the selected row in slrow1, which laccion2 uses to pick the receipt; the empty-grid
    ''' check avoids reading a row that does not exist.
    ''' </summary>
    Private Sub dbhis_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dbhis.KeyDown
        If dbhis.Rows.Count = 0 Then Exit Sub
        slrow1 = dbhis.CurrentRow.Index
    End Sub
    Private Sub dbhis_Click(sender As Object, e As System.EventArgs) Handles dbhis.Click
        If dbhis.Rows.Count = 0 Then Exit Sub
        slrow1 = dbhis.CurrentRow.Index
    End Sub

    ''' <summary>
    ''' A double-click or Enter (next handler) opens the selected receipt; a Click fires first and
    ''' has already updated slrow1.
    ''' </summary>
    Private Sub dbhis_DoubleClick(sender As Object, e As System.EventArgs) Handles dbhis.DoubleClick
        If dbhis.Rows.Count = 0 Then Exit Sub
        laccion2()
    End Sub

    Private Sub dbhis_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles dbhis.KeyPress
        If e.KeyChar = Chr(13) Then
            If dbhis.Rows.Count = 0 Then Exit Sub
            laccion2()
        End If
    End Sub
    ''' <summary>
    ''' Loads a saved payment receipt for the row at slrow1, but only when no save or receipt
    ''' preparation is in progress. Column 5 supplies the receipt number; going by the labels they
    ''' fill, columns 2, 3 and 4 hold charges, deductions and net pay. After a successful load it
    ''' switches to the second tab and disables payment, cancel and both dates, leaving printing
    ''' available.
    ''' </summary>
    Private Sub laccion2()
        If tlsalvar.Enabled = True Then Exit Sub
        If lblestado.Text = "Preparando Recibo" Then Exit Sub
        If dbhis.RowCount = 0 Then Exit Sub
        ' The file name is "Recip" plus the RIF with dashes removed, then the numeric value of
        ' column 5. For example, RIF "J-123" and receipt 42 give
        ' ...Cuentas\Employs\RecipJ12342.xml.
        Dim iRes As String = RGlobaL + Empfolder + "Cuentas\Employs\Recip" + Replace(txtrif.Text, "-", "") & Val(dbhis.Item(5, slrow1).Value) & ".xml"
        ' The file's existence is checked before Abrir_ReciboPagoXml is called, and the form is
        ' filled only when that call returns True.
        If My.Computer.FileSystem.FileExists(iRes) Then
            If Abrir_ReciboPagoXml(Val(dbhis.Item(5, slrow1).Value), txtrif.Text) = True Then
                lblnroRecibo.Text = Val(dbhis.Item(5, slrow1).Value)
                lbltotalcargosr.Text = Me.dbhis.Item(2, slrow1).Value
                lbltotaldeducr.Text = Me.dbhis.Item(3, slrow1).Value
                lblapagar.Text = dbhis.Item(4, slrow1).Value
                TabC3.SelectTab(1)
                btnimprimirrecibo.Enabled = True
                BloquearPanelesdeRecibo(False)
                Btnpagar1.Enabled = False
                btnnocancel.Enabled = False
                deldate.Enabled = False
                aldate.Enabled = False
                btnimprimirrecibo.Enabled = True
            End If
        Else
            MsgBox("¡No se encuentra el recibo especificado!", MsgBoxStyle.Exclamation, "Error al recuperar un recibo de pago")
        End If

    End Sub
    Private Sub txtne6_TextChanged(sender As Object, e As System.EventArgs) Handles txtcomisionesAll.TextChanged
        SumarReciboE()
    End Sub
    ''' <summary>
    ''' A nonzero TXTPERIODITO leaves lblperiodo unchanged and also skips the recalculation.
    ''' "Mensual" and "Semanal" always give period 1. "Quincenal" uses the day of main.lblfecaja,
    ''' not the picked date: days 1 to 14 give "1" and day 15 onward gives "2", so the 15th falls in
    ''' the second half.
    ''' </summary>
    Private Sub aldate_ValueChanged(sender As Object, e As System.EventArgs) Handles aldate.ValueChanged
        If Val(TXTPERIODITO.Text) <> 0 Then Exit Sub
        If cmbperiodo.Text = "Mensual" Then
            lblperiodo.Text = "1"
        ElseIf cmbperiodo.Text = "Quincenal" Then
            Dim fechilla As Date = eformatTime(main.lblfecaja.Text)
            If fechilla.Day >= 1 And fechilla.Day < 15 Then
                lblperiodo.Text = "1"
            Else
                lblperiodo.Text = "2"
            End If
        ElseIf cmbperiodo.Text = "Semanal" Then
            lblperiodo.Text = "1"
        End If
        ' Recomputes the receipt after lblperiodo has been set, so the calculation uses the new
        ' period.
        SumarReciboE()
    End Sub
    ''' <summary>
    ''' Runs only when a RIF is loaded, nothing is being saved or prepared, tlmodifperfil is
    ''' enabled, Legaliza returns True and the user confirms. It then opens the payment/charge
    ''' control with type 9, the salary, the current debt and the cash date from main.
    ''' </summary>
    Private Sub cmdDeuda_Click(sender As System.Object, e As System.EventArgs) Handles tlDeuda.Click
        If txtrif.Text = "" Then Exit Sub
        If tlsalvar.Enabled = True Then Exit Sub
        If lblestado.Text = "Preparando Recibo" Then Exit Sub
        If tlmodifperfil.Enabled = False Then
            MsgBox("No puede ejecutar ningún cambio mientras se configura el perfil del módulo", MsgBoxStyle.Exclamation, "Perfil en configuración")
            Exit Sub
        End If
        If Legaliza() = False Then Exit Sub
        ' The MsgBox result is stored in a Short and compared with MsgBoxResult.No, so any other
        ' answer continues.
        Dim i As Short = MsgBox("¿Desea Crear o Incrementar Deuda a este Empleado?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Crear o Incrementar Deuda")
        If i = MsgBoxResult.No Then Exit Sub

        PreparaCtrlPagoCobro(9, 1, txtsueldo.Text, "Prestamos a Empleado", "", "0", main.lblfecaja.Text, 0, txtdeuda.Text, 0, False, Val(txtrif.Text), "Crear Deuda")

    End Sub
    ''' <summary>
    ''' Exports the payroll grid to the chosen file through ExportarReporteS, with a title built
    ''' from the date range and a totals line appended.
    ''' </summary>
    Private Sub Btnexportar_Click(sender As System.Object, e As System.EventArgs) Handles Btnexportar.Click


        If tlsalvar.Enabled = True Then Exit Sub
        If lblestado.Text = "Preparando Recibo" Then Exit Sub
        If dbnomina.Rows.Count = 0 Then Exit Sub
        Dim Save As New SaveFileDialog()
        Save.Title = "Exportar Nomina"
        Save.Filter = "Archivo de Excel (*.xls) |*.xls" + _
                  "| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If Save.ShowDialog() = DialogResult.OK Then
                ' The totals line is tab-separated: five empty cells, then "Totales" with the
                ' currency, then the total labels, with double tabs leaving empty cells so each
                ' total lines up under its column. lblp9 is left out; SumaNomina always sets it
                ' blank.
                Dim iCabeceraR As String = "" + vbTab + vbTab + vbTab + vbTab + vbTab + "Totales " + Mone.ToString + vbTab + lblp1.Text + vbTab + vbTab + lblp2.Text + vbTab + vbTab + lblp3.Text + vbTab + vbTab + lblp4.Text + vbTab + lblp5.Text + vbTab + lblp6.Text + vbTab + lblp7.Text + vbTab + lblp8.Text + vbTab + lblp10.Text + vbTab + vbTab + lblp11.Text + vbTab + lblpb1.Text + vbTab + lblpb2.Text + vbTab + lblpb3.Text + vbTab + lblpb4.Text + vbTab + lblpb5.Text + vbTab + lblpb6.Text + vbTab + lblpb7.Text + vbTab + lblpb8.Text + vbTab + lblpb9.Text + vbTab + lblpb10.Text + vbTab + lblpb11.Text
                If ExportarReporteS(Me.dbnomina, "Relación de Nomina del " + date1.Text + " al " + date2.Text, Save.FileName, iCabeceraR) = True Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("¡Imposible exportar información!", MsgBoxStyle.Exclamation, "Exportar")
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Prints the payroll through OpcionPrint using ten parallel arrays, one entry per printed
    ''' column, so all of them must stay the same length. anch lists the grid columns 0 to 6, 16, 29
    ''' and 30.
    ''' </summary>
    Private Sub Btnprint_Click(sender As System.Object, e As System.EventArgs) Handles Btnprint.Click
        If tlsalvar.Enabled = True Then Exit Sub
        If lblestado.Text = "Preparando Recibo" Then Exit Sub
        If dbnomina.Rows.Count = 0 Then Exit Sub
        Dim PrintOpcion As Boolean = False
        Dim ObjetoPrint As New OpcionPrint
        Dim anch() As Integer = {0, 1, 2, 3, 4, 5, 6, 16, 29, 30}
        Dim aliado() As Integer = {70, 100, 200, 80, 90, 90, 90, 90, 90, 90}
        Dim aliadom() As Integer = {10, 70, 100, 200, 60, 100, 85, 90, 90, 90}
        Dim band() As Integer = {0, 0, 0, 0, 1, 0, 1, 1, 1, 1}
        ' Footer text for each printed column. "Totales" sits under column 5, and lblp1, lblp8,
        ' lblpb10 and lblpb11 hold the sums of grid columns 6, 16, 29 and 30, matching the anch
        ' entries in the same positions.
        Dim aalinear() As String = {"", "", "", "", "", "Totales" + Mone.ToString, lblp1.Text, lblp8.Text, lblpb10.Text, lblpb11.Text}
        Dim Atamanos() As Integer = {20, 100, 100, 100, 80, 200, 125, 90, 90, 90}
        ObjetoPrint.MadeReportPrinted(True, Me.dbnomina, Me.dbnomina.Rows.Count - 1, "RELACION DE NOMINA DEL " + date1.Text + " AL " + date2.Text, "", 7, 8, True, anch, aliado, aliadom, band, aalinear, Atamanos, 0, True)
    End Sub

    ''' <summary>
    ''' This handler and the next two store the selected payroll row in slrow2.
    ''' </summary>
    Private Sub dbnomina_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dbnomina.CellClick
        If dbnomina.RowCount = 0 Then Exit Sub
        slrow2 = dbnomina.CurrentRow.Index
    End Sub
    Private Sub dbnomina_Click(sender As Object, e As System.EventArgs) Handles dbnomina.Click
        If dbnomina.Rows.Count = 0 Then Exit Sub
        slrow2 = dbnomina.CurrentRow.Index
    End Sub

    ''' <summary>
    ''' A right-click opens mc1 at the pointer position, given relative to the grid.
    ''' </summary>
    Private Sub dbnomina_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles dbnomina.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            mc1.Show(dbnomina, e.Location)
        End If

    End Sub

    Private Sub dbnomina_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dbnomina.KeyDown
        If dbnomina.Rows.Count = 0 Then Exit Sub
        slrow2 = dbnomina.CurrentRow.Index
    End Sub
    ''' <summary>
    ''' Sets keyboard focus to TextBox1 once the form is first displayed.
    ''' </summary>
    Private Sub empleados_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Me.TextBox1.Focus()
    End Sub
    ''' <summary>
    ''' Clears all four rows of eleven footer labels: the lbla and lblb captions and the lblp and
    ''' lblpb values. SumaNomina calls it first, so totals from an earlier search do not stay on
    ''' screen.
    ''' </summary>
    Friend Sub lempBorrar()

        lbla1.Text = Nothing
        lbla2.Text = Nothing
        lbla3.Text = Nothing
        lbla4.Text = Nothing
        lbla5.Text = Nothing
        lbla6.Text = Nothing
        lbla7.Text = Nothing
        lbla8.Text = Nothing
        lbla9.Text = Nothing
        lbla10.Text = Nothing
        lbla11.Text = Nothing

        lblb1.Text = Nothing
        lblb2.Text = Nothing
        lblb3.Text = Nothing
        lblb4.Text = Nothing
        lblb5.Text = Nothing
        lblb6.Text = Nothing
        lblb7.Text = Nothing
        lblb8.Text = Nothing
        lblb9.Text = Nothing
        lblb10.Text = Nothing
        lblb11.Text = Nothing

        lblp1.Text = Nothing
        lblp2.Text = Nothing
        lblp3.Text = Nothing
        lblp4.Text = Nothing
        lblp5.Text = Nothing
        lblp6.Text = Nothing
        lblp7.Text = Nothing
        lblp8.Text = Nothing
        lblp9.Text = Nothing
        lblp10.Text = Nothing
        lblp11.Text = Nothing

        lblpb1.Text = Nothing
        lblpb2.Text = Nothing
        lblpb3.Text = Nothing
        lblpb4.Text = Nothing
        lblpb5.Text = Nothing
        lblpb6.Text = Nothing
        lblpb7.Text = Nothing
        lblpb8.Text = Nothing
        lblpb9.Text = Nothing
        lblpb10.Text = Nothing
        lblpb11.Text = Nothing
    End Sub
    ''' <summary>
    ''' Sums 21 grid columns over every row: columns 6, 8, 10, 12 to 17 and 19 to 30. Cells that are
    ''' not numeric, including empty ones, are skipped, so an empty grid shows 0.00 in every total.
    ''' </summary>
    Private Sub SumaNomina()
        lempBorrar()
        ' VB array bounds are inclusive, so sPN(22) holds 23 slots; only slots 0 to 20 are used.
        Dim sPN(22) As Double
        For i As Integer = 0 To (dbnomina.Rows.Count - 1)
            If IsNumeric(dbnomina.Item(6, i).Value) Then sPN(0) += CDbl(dbnomina.Item(6, i).Value)
            If IsNumeric(dbnomina.Item(8, i).Value) Then sPN(1) += CDbl(dbnomina.Item(8, i).Value)
            If IsNumeric(dbnomina.Item(10, i).Value) Then sPN(2) += CDbl(dbnomina.Item(10, i).Value)
            If IsNumeric(dbnomina.Item(12, i).Value) Then sPN(3) += CDbl(dbnomina.Item(12, i).Value)
            If IsNumeric(dbnomina.Item(13, i).Value) Then sPN(4) += CDbl(dbnomina.Item(13, i).Value)
            If IsNumeric(dbnomina.Item(14, i).Value) Then sPN(5) += CDbl(dbnomina.Item(14, i).Value)
            If IsNumeric(dbnomina.Item(15, i).Value) Then sPN(6) += CDbl(dbnomina.Item(15, i).Value)
            If IsNumeric(dbnomina.Item(16, i).Value) Then sPN(7) += CDbl(dbnomina.Item(16, i).Value)
            If IsNumeric(dbnomina.Item(17, i).Value) Then sPN(8) += CDbl(dbnomina.Item(17, i).Value)
            If IsNumeric(dbnomina.Item(19, i).Value) Then sPN(9) += CDbl(dbnomina.Item(19, i).Value)
            If IsNumeric(dbnomina.Item(20, i).Value) Then sPN(10) += CDbl(dbnomina.Item(20, i).Value)
            If IsNumeric(dbnomina.Item(21, i).Value) Then sPN(11) += CDbl(dbnomina.Item(21, i).Value)
            If IsNumeric(dbnomina.Item(22, i).Value) Then sPN(12) += CDbl(dbnomina.Item(22, i).Value)
            If IsNumeric(dbnomina.Item(23, i).Value) Then sPN(13) += CDbl(dbnomina.Item(23, i).Value)
            If IsNumeric(dbnomina.Item(24, i).Value) Then sPN(14) += CDbl(dbnomina.Item(24, i).Value)
            If IsNumeric(dbnomina.Item(25, i).Value) Then sPN(15) += CDbl(dbnomina.Item(25, i).Value)
            If IsNumeric(dbnomina.Item(26, i).Value) Then sPN(16) += CDbl(dbnomina.Item(26, i).Value)
            If IsNumeric(dbnomina.Item(27, i).Value) Then sPN(17) += CDbl(dbnomina.Item(27, i).Value)
            If IsNumeric(dbnomina.Item(28, i).Value) Then sPN(18) += CDbl(dbnomina.Item(28, i).Value)
            If IsNumeric(dbnomina.Item(29, i).Value) Then sPN(19) += CDbl(dbnomina.Item(29, i).Value)
            If IsNumeric(dbnomina.Item(30, i).Value) Then sPN(20) += CDbl(dbnomina.Item(30, i).Value)
        Next
        ' Captions and values line up by position. sPN(0) to sPN(7) go to lblp1 to lblp8, lblp9 is
        ' blank, sPN(8) and sPN(9) go to lblp10 and lblp11, and sPN(10) to sPN(20) go to lblpb1 to
        ' lblpb11.
        lbla1.Text = "Pago Periodo "
        lbla2.Text = "Total H.E."
        lbla3.Text = "Total D.Fer"
        lbla4.Text = "Total Bono A."
        lbla5.Text = "Comisiones"
        lbla6.Text = "Bono A"
        lbla7.Text = "Bono B"
        lbla8.Text = "Total Cargos"
        lbla8.BackColor = Color.White
        lbla9.Text = ""
        lbla10.Text = "Pago Prestamos"
        lbla11.Text = "Total D/H F."

        ' Deduction captions use the first six characters of each chkprv checkbox text plus the
        ' matching lblnv label; the ninth has no lblnv part.
        lblb1.Text = "T. " + Microsoft.VisualBasic.Left(chkprv1.Text, 6) + " " + lblnv1.Text

        lblb2.Text = "T. " + Microsoft.VisualBasic.Left(chkprv2.Text, 6) + " " + lblnv2.Text
        lblb3.Text = "T. " + Microsoft.VisualBasic.Left(chkprv3.Text, 6) + " " + lblnv3.Text
        lblb4.Text = "T. " + Microsoft.VisualBasic.Left(chkprv4.Text, 6) + " " + lblnv4.Text
        lblb5.Text = "T. " + Microsoft.VisualBasic.Left(chkprv5.Text, 6) + " " + lblnv5.Text
        lblb6.Text = "T. " + Microsoft.VisualBasic.Left(chkprv6.Text, 6) + " " + lblnv6.Text
        lblb7.Text = "T. " + Microsoft.VisualBasic.Left(chkprv7.Text, 6) + " " + lblnv7.Text
        lblb8.Text = "T. " + Microsoft.VisualBasic.Left(chkprv8.Text, 6) + " " + lblnv8.Text
        lblb9.Text = "T. " + Microsoft.VisualBasic.Left(chkprv9.Text, 6)
        lblb10.Text = "Total Deducciones"
        lblb10.BackColor = Color.White
        lblb11.Text = "Total Pagado"
        lblb11.BackColor = Color.White
        ' Format "#,##0.00" uses the current culture's separators. For example, rows with 1000 and
        ' 500.5 in column 6 show lblp1 as 1,500.50 in an English culture.
        Me.lblp1.Text = Format(sPN(0), "#,##0.00")
        Me.lblp2.Text = Format(sPN(1), "#,##0.00")
        Me.lblp3.Text = Format(sPN(2), "#,##0.00")
        Me.lblp4.Text = Format(sPN(3), "#,##0.00")
        Me.lblp5.Text = Format(sPN(4), "#,##0.00")
        Me.lblp6.Text = Format(sPN(5), "#,##0.00")
        Me.lblp7.Text = Format(sPN(6), "#,##0.00")
        Me.lblp8.Text = Format(sPN(7), "#,##0.00")
        Me.lblp9.Text = ""
        Me.lblp10.Text = Format(sPN(8), "#,##0.00")
        Me.lblp11.Text = Format(sPN(9), "#,##0.00")

        Me.lblpb1.Text = Format(sPN(10), "#,##0.00")
        Me.lblpb2.Text = Format(sPN(11), "#,##0.00")
        Me.lblpb3.Text = Format(sPN(12), "#,##0.00")
        Me.lblpb4.Text = Format(sPN(13), "#,##0.00")
        Me.lblpb5.Text = Format(sPN(14), "#,##0.00")
        Me.lblpb6.Text = Format(sPN(15), "#,##0.00")
        Me.lblpb7.Text = Format(sPN(16), "#,##0.00")
        Me.lblpb8.Text = Format(sPN(17), "#,##0.00")
        Me.lblpb9.Text = Format(sPN(18), "#,##0.00")
        Me.lblpb10.Text = Format(sPN(19), "#,##0.00")
        lblpb10.BackColor = Color.White
        Me.lblpb11.Text = Format(sPN(20), "#,##0.00")
        lblpb11.BackColor = Color.White

    End Sub
    Private Sub BTNBUSCAR_Click(sender As System.Object, e As System.EventArgs) Handles BTNBUSCAR.Click
        If tlsalvar.Enabled = True Then Exit Sub
        If lblestado.Text = "Preparando Recibo" Then Exit Sub
        ' The two date texts are joined into one argument for Abrir_Nomina. The totals must be
        ' computed afterward because SumaNomina reads the reloaded grid.
        Abrir_Nomina(date1.Text + date2.Text)
        SumaNomina()
    End Sub
    Private Sub ne6_ValueChanged(sender As System.Object, e As System.EventArgs) Handles ndiasadic.ValueChanged
        SumarReciboE()
    End Sub


    ''' <summary>
    ''' Unchecking disables the extra-days input and resets it to 0. A change to that value raises
    ''' ndiasadic.ValueChanged, which recalculates the receipt without the extra days.
    ''' </summary>
    Private Sub che7_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkdiasadic.CheckedChanged
        If chkdiasadic.CheckState = CheckState.Checked Then
            ndiasadic.Enabled = True
        Else
            ndiasadic.Enabled = False
            ndiasadic.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Only Enter passes through; every other typed character is replaced with Chr(0), so the text
    ''' cannot be edited by typing. The cmcal2 to cmcal5 handlers below apply the same filter.
    ''' </summary>
    Private Sub cmcal1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmcal1.KeyPress
        Select Case e.KeyChar
            Case Chr(13)
                Exit Sub
        End Select
        e.KeyChar = Chr(0)
    End Sub
    Private Sub cmcal2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmcal2.KeyPress
        Select Case e.KeyChar
            Case Chr(13)
                Exit Sub
        End Select
        e.KeyChar = Chr(0)
    End Sub
    Private Sub cmcal3_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmcal3.KeyPress
        Select Case e.KeyChar
            Case Chr(13)
                Exit Sub
        End Select
        e.KeyChar = Chr(0)
    End Sub
    Private Sub cmcal4_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmcal4.KeyPress
        Select Case e.KeyChar
            Case Chr(13)
                Exit Sub
        End Select
        e.KeyChar = Chr(0)
    End Sub
    Private Sub cmcal5_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmcal5.KeyPress
        Select Case e.KeyChar
            Case Chr(13)
                Exit Sub
        End Select
        e.KeyChar = Chr(0)
    End Sub

End Class
