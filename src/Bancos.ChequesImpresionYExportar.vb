' Part of the bank-accounts form that lets a user launch cheque printing and fiscal-slip
' endorsement for the displayed account, and print or export two grids: db1 with the account list
' and db2 with a reconciliation. Printing and exporting both take footer totals from labels on the
' form. The cheque actions run only when cmdsalvar is disabled and lblidcuenta holds a nonzero id.
' The cheque path reloads the list and reselects the account afterwards. Enter moves focus through
' the edit fields in a fixed order that ends at ToolStrip2.
Partial Public Class Bancos
    Inherits System.Windows.Forms.Form

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncheq.Click
        ' Val returns 0 for blank or non-numeric text, so a blank account label stops the action
        ' as well as a zero id.
        If cmdsalvar.Enabled = True Then Exit Sub
        If Val(lblidcuenta.Text) = 0 Then Exit Sub
        ' Loads the Chequeq dialog with the account id, holder, number, bank, the date text from
        ' main.lblfecaja and nu1's value before it is shown modally.
        Chequeq.chequelon(0, CInt(Val(lblidcuenta.Text)), txttitul.Text, txtnc.Text, txtbc.Text, "", "------>", 0, main.lblfecaja.Text, nu1.Value, "", "")
        Chequeq.ShowDialog()
        ' After the dialog closes, the list is reloaded and the same account is found again by id.
        ListarBancos()
        FindBank(CInt(Val(lblidcuenta.Text)))
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnendososlip.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If Val(lblidcuenta.Text) = 0 Then Exit Sub
        Dim dep As New fiscales
        Dim cont As String = ""

        ' The holder name is split into two 30-character pieces: Left gives characters 1–30 and
        ' Mid gives 31–60. A 45-character name yields 30 + 15, anything past 60 is dropped, and a
        ' name of 30 or fewer characters leaves cont empty.
        If txttitul.Text.Length > 30 Then
            cont = Mid(txttitul.Text, 31, 30)

        End If

        ' Only success gives feedback; a False result ends the handler silently.
        If dep.Set_ChequesEndoso(ImpFact.ToString, txtnc.Text, Strings.Left(txttitul.Text, 30), cont, txtbc.Text, "", "", "", "", "") = True Then
            MsgBox("Cheque Endosado Correctamente", MsgBoxStyle.Information, "Cheque Impreso por Slip Fiscal")
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' i picks the layout: 0 prints the db1 account list, 1 prints the db2 reconciliation, any
    ''' other value prints nothing. Each array has one entry per grid column, and a 1 in SumaTotal
    ''' marks a totaled column.
    ''' </summary>
    Sub imprimirtodos(ByVal i As Short, ByVal iNorma As Boolean)
        Dim senial As Boolean
        senial = False
        Dim reportes As New OpcionPrint
        If i = 0 Then
            Dim formatocelda(), ali(), anchocolumnas(), SumaTotal() As Integer
            Dim normasup() As String
            formatocelda = {0, 1, 2, 3, 4, 5}
            ali = {150, 150, 100, 80, 150, 30}
            anchocolumnas = {20, 160, 160, 110, 90, 160}
            SumaTotal = {0, 0, 1, 0, 0, 0}
            ' The footer lines up by column: the label goes under column 1 and the amount under
            ' column 2, the same column SumaTotal flags. "#,##0.00" turns 1234.5 into "1,234.50",
            ' and CDbl throws if the label text is not numeric.
            normasup = {"", "Totales " + Mone.ToString, Format(CDbl(lbltotalcuentas.Text), "#,##0.00"), "Cuentas Registradas ", lbltncuentas.Text, 0}
            Dim Titulocol() As Integer = {100, 200, 150, 180, 30, 160}
            ' The last row index (RowCount - 1) is passed, not the count.
            reportes.MadeReportPrinted(iNorma, db1, db1.RowCount - 1, "Listado de Cuentas Bancarias", "", 7, 8, True, formatocelda, ali, anchocolumnas, SumaTotal, normasup, Titulocol, 0, senial)
        ElseIf i = 1 Then
            Dim formatocelda(), ali(), anchocolumnas(), SumaTotal() As Integer
            Dim normasup() As String
            formatocelda = {0, 1, 2, 3, 4, 5, 6}
            ali = {100, 200, 100, 100, 100, 40, 100}
            anchocolumnas = {0, 80, 210, 110, 110, 110, 50}
            SumaTotal = {0, 0, 0, 1, 1, 0, 1}
            ' The lblp1, lblp2 and lblp3 totals sit under columns 3, 4 and 6, matching the 1s in
            ' SumaTotal.
            normasup = {"", "", "Totales " + Mone.ToString, Format(CDbl(lblp1.Text), "#,##0.00"), Format(CDbl(lblp2.Text), "#,##0.00"), "", Format(CDbl(lblp3.Text), "#,##0.00")}
            Dim Titulocol() As Integer = {50, 100, 210, 150, 110, 110, 50}
            reportes.MadeReportPrinted(iNorma, db2, db2.RowCount - 1, "Conciliación Bancaria " + lblmoving.Text, lbldatoscuenta.Text, 7, 8, True, formatocelda, ali, anchocolumnas, SumaTotal, normasup, Titulocol, 0, senial)

        End If
    End Sub
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' Unlike the account-list print, this toolbar print has no empty-grid check.
        imprimirtodos(1, True)
    End Sub

    Private Sub ImprmirHistoricoDeCuentasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprmirHistoricoDeCuentasToolStripMenuItem.Click
        If db1.Rows.Count = 0 Then Exit Sub
        imprimirtodos(0, True)
    End Sub

    Private Sub ExportarHistoricoDeCuentasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarHistoricoDeCuentasToolStripMenuItem.Click
        If db1.Rows.Count = 0 Then Exit Sub
        Dim exportar As New SaveFileDialog
        exportar.Title = "Exportar Listado de Cuentas Existentes"
        exportar.Filter = "Archivo de Excel (*.xls) |*.xls| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If exportar.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The tabs place footer values into spreadsheet columns: the two tabs after Label2
                ' leave column 2 blank, so the total lands in column 3.
                If ExportarReporteS(db1, "Listado de Cuentas Bancarias", exportar.FileName, Label2.Text + vbTab + vbTab + _
                 lbltotalcuentas.Text + vbTab + Label1.Text + vbTab + lbltncuentas.Text) = True Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    ' A False from ExportarReporteS lands here, while exceptions go to the Catch
                    ' with their message.
                    MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, "No Encontrado")
                End If
            End If
        Catch ex As Exception
            MsgBox("Imposible Exportar archivo" + vbCrLf + ex.Message, MsgBoxStyle.Exclamation, "Exportar")
        End Try

    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        If db2.Rows.Count = 0 Then Exit Sub
        Dim exportar As New SaveFileDialog
        exportar.Title = "Exportar Conciliación de Cuenta " + lblmoving.Text
        exportar.Filter = "Archivo de Excel (*.xls) |*.xls| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If exportar.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' With these tabs "Totales" falls in column 1, lblp1 in column 4, lblp2 in column
                ' 5 and lblp3 in column 7, the same columns the printed reconciliation totals.
                If ExportarReporteS(db2, "Conciliación Bancaria " + lblmoving.Text + " " + lbldatoscuenta.Text, exportar.FileName, "Totales " + Mone.ToString + vbTab + vbTab + vbTab + lblp1.Text + vbTab + _
               lblp2.Text + vbTab + vbTab + lblp3.Text) = True Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, "No Encontrado")
                End If
            End If
        Catch ex As Exception
            MsgBox("Imposible Exportar archivo" + vbCrLf + ex.Message, MsgBoxStyle.Exclamation, "Exportar")
        End Try
    End Sub
    Private Sub Bancos_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Puts keyboard focus on the account grid as soon as the form appears.
        db1.Focus()
    End Sub

    Private Sub txtnc_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnc.KeyPress
        ' Enter advances to the next field: number, bank, type, holder, notes, available amount.
        If e.KeyChar = ChrW(13) Then txtbc.Focus()
    End Sub

    Private Sub txtbc_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbc.KeyPress
        If e.KeyChar = ChrW(13) Then txttipo.Focus()
    End Sub

    Private Sub txttipo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttipo.KeyPress
        If e.KeyChar = ChrW(13) Then txttitul.Focus()
    End Sub

    Private Sub txttitul_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttitul.KeyPress
        If e.KeyChar = ChrW(13) Then txtobserva.Focus()
    End Sub

    Private Sub txtobserva_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtobserva.KeyPress
        If e.KeyChar = ChrW(13) Then txtdisponible.Focus()
    End Sub

    Private Sub txtdisponible_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdisponible.KeyPress
        ' Both '.' and ',' are mapped through Cambiadecimales before filtering. Then only digits,
        ' backspace, Enter and the two separators are kept, and any other key is discarded.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", Chr(8), Chr(Keys.Return), ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        ' Enter on the last field moves focus to the toolbar.
        If e.KeyChar = ChrW(13) Then ToolStrip2.Focus()
    End Sub

    Private Sub db1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles db1.CellContentClick

    End Sub

    Private Sub cmbopera_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbopera.SelectedIndexChanged

    End Sub

End Class
