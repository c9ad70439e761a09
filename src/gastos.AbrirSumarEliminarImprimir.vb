' Loads one row of the Dbcompra grid into the edit controls, recomputes taxes and totals whenever
' a base amount changes, and decides whether the document enters the purchase ledger. It also
' exports, deletes and prints expenses. laccion1 copies row slrow into the fields and hands the
' four rates to RellenarIva before the final sumarcompra. Every sumarcompra run computes taxes
' from localIva and ends in verificar_legal, so the ledger flag always follows the latest totals.
' Export and delete reset HRespA to False before calling Seguro and continue only if it comes back
' True.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Math
Partial Public Class gastos
    Inherits System.Windows.Forms.Form

    Private Sub laccion1()

        ' Refuses to load a row while another purchase is in progress, because loading would
        ' overwrite the fields being edited.
        If btnfin.Enabled Then
            MsgBox("¡Se esta ejecutando una compra en este momento!", MsgBoxStyle.Exclamation, "Compras")
            Exit Sub
        End If

        ' Columns 28 to 31 are the four rates handed to RellenarIva; if any is non-numeric the
        ' method exits before any control has changed.
        If Not IsNumeric(Dbcompra(28, slrow).Value) Or Not IsNumeric(Dbcompra(29, slrow).Value) Or Not IsNumeric(Dbcompra(30, slrow).Value) Or Not IsNumeric(Dbcompra(31, slrow).Value) Then
            MsgBox("¡No se puede encontrar el valor de Impuesto " & IVApais.ToString & "!" & vbCrLf & "Ingrese en el libro de ventas y compras de este mes y ejecute la sentencia de actualización de tasas de impuestos", MsgBoxStyle.Exclamation, "Tasas históricas de " & IVApais.ToString & " No definidas")
            Exit Sub
        End If

        ' lblcompran becomes the reference that later enables editing and serves as the key for
        ' deletion.
        lblcompran.Text = Dbcompra(0, slrow).Value.ToString.ToUpper

        txtemite.Text = Dbcompra(1, slrow).Value
        txtaplica.Text = Dbcompra(21, slrow).Value
        txtvence.Text = Dbcompra(7, slrow).Value

        txtnumfac.Text = Dbcompra(2, slrow).Value.ToString.ToUpper
        txtcontrol.Text = Dbcompra(3, slrow).Value.ToString.ToUpper
        txtna.Text = Dbcompra(22, slrow).Value.ToString
        txtidprov.Text = Dbcompra(4, slrow).Value
        txtprov.Text = Dbcompra(5, slrow).Value.ToString.ToUpper
        txtrifprov.Text = Dbcompra(6, slrow).Value.ToString.ToUpper
        txtdescribo.Text = Dbcompra(8, slrow).Value

        ' Each base assignment below fires its TextChanged handler and reruns sumarcompra. As a
        ' result, the stored tax columns 10, 12, 14 and 27 are shown only briefly and are then
        ' replaced by values recomputed from the bases and rates.
        RellenarIva(Dbcompra(28, slrow).Value, Dbcompra(29, slrow).Value, Dbcompra(30, slrow).Value, Dbcompra(31, slrow).Value)
        txtbase1.Text = CDbl(Dbcompra(9, slrow).Value)
        lbli1.Text = CDbl(Dbcompra(10, slrow).Value)
        txtbase2.Text = CDbl(Dbcompra(11, slrow).Value)
        lbli2.Text = CDbl(Dbcompra(12, slrow).Value)
        txtbase3.Text = CDbl(Dbcompra(13, slrow).Value)
        lbli3.Text = CDbl(Dbcompra(14, slrow).Value)

        ' Non-numeric values in columns 26 and 27 are overwritten with 0 in the grid cell itself,
        ' not just in the text box.
        If Not IsNumeric(Dbcompra(26, slrow).Value) Then
            Dbcompra(26, slrow).Value = 0
        End If
        If Not IsNumeric(Dbcompra(27, slrow).Value) Then
            Dbcompra(27, slrow).Value = 0
        End If
        txtbase4.Text = CDbl(Dbcompra(26, slrow).Value)
        lbli4.Text = CDbl(Dbcompra(27, slrow).Value)


        txtexento.Text = CDbl(Dbcompra(15, slrow).Value)
        lbltotal1.Text = My_Formati(Dbcompra(16, slrow).Value, ModMaster.decTot, 1)
        label47.Text = lbltotal1.Text
        lbltpagado.Text = My_Formati(Dbcompra(32, slrow).Value, ModMaster.decTot, 0)
        ' Only a value of 1 means cash; any other value, including empty text (Val gives 0), shows
        ' credit.
        If Val(Dbcompra(17, slrow).Value.ToString) = 1 Then
            cmbcondicion.Text = "Contado"
        Else
            cmbcondicion.Text = "Crédito"
        End If

        ' Codes 0 to 4 match the numbers ajustartipo writes to lbles; any other value leaves the
        ' combo text as it was.
        If Val(Dbcompra(24, slrow).Value) = 0 Then
            cmbtipodoc.Text = "Factura"
        ElseIf Val(Dbcompra(24, slrow).Value) = 1 Then
            cmbtipodoc.Text = "Nota de Crédito"
        ElseIf Val(Dbcompra(24, slrow).Value) = 2 Then
            cmbtipodoc.Text = "Recibo"
        ElseIf Val(Dbcompra(24, slrow).Value) = 3 Then
            cmbtipodoc.Text = "Otros"
        ElseIf Val(Dbcompra(24, slrow).Value) = 4 Then
            cmbtipodoc.Text = "Nota de Débito"
        End If

        If Val(Dbcompra(23, slrow).Value) = 0 Then
            cmbcaracteristicas.Text = "Forma Libre"
        ElseIf Val(Dbcompra(23, slrow).Value) = 1 Then
            cmbcaracteristicas.Text = "Maquina Fiscal"
        ElseIf Val(Dbcompra(23, slrow).Value) = 2 Then
            cmbcaracteristicas.Text = "Documento Manual"
        End If
        ' Label10 mirrors the characteristic, and verificar_legal rejects the document when it is
        ' empty.
        Label10.Text = cmbcaracteristicas.Text
        ' Comparing the text to 0 forces a numeric conversion; editing and deleting are disabled
        ' only when there is no reference and the total is zero.
        If lblcompran.Text = "" And lbltotal1.Text = 0 Then
            'No hay 
            EliminarCompraToolStripMenuItem.Enabled = False
            EditarGastoServicioToolStripMenuItem.Enabled = False
            ToolStripButton1.Enabled = False
            btndelet1.Enabled = False
        Else
            EliminarCompraToolStripMenuItem.Enabled = True
            EditarGastoServicioToolStripMenuItem.Enabled = True
            ToolStripButton1.Enabled = True
            btndelet1.Enabled = True
        End If

        cmbgastos.Text = Dbcompra(25, slrow).Value

        ' Switches to the detail tab and then recomputes everything from the loaded bases, so the
        ' shown taxes and ledger flag match the final values.
        TabControl1.SelectTab(1)
        sumarcompra()
    End Sub

    Private Sub ExportarListadoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExportarListadoToolStripMenuItem.Click
        If Dbcompra.Rows.Count = 0 Then
            Exit Sub
        End If
        ' HRespA is cleared first so that the export runs only if Seguro sets it back to True.
        HRespA = False
        Seguro(15, lblopcione.Text & " " & cmbdiscrimina.Text)
        If Not HRespA Then Exit Sub
        Dim dr As New SaveFileDialog

        dr.Title = "Exportar Todas las compras"
        dr.Filter = "Archivo de Excel (*.xls) |*.xls| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If dr.ShowDialog = Windows.Forms.DialogResult.OK Then
                If ModMaster.ExportarReporteS(Dbcompra, lblopcione.Text & " " & cmbdiscrimina.Text, dr.FileName, "") Then
                    MsgBox("¡Lista de Gastos Exportada satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("¡No se pudo exportar la lista de gastos!", MsgBoxStyle.Exclamation, "Exportar")
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' A Boolean converts from CheckState, so Checked, and also Indeterminate, makes both
        ' fields read-only, while Unchecked makes them editable.
        txtprov.ReadOnly = CheckBox1.CheckState
        txtrifprov.ReadOnly = CheckBox1.CheckState
        ' When the fields become editable, focus goes to the tax-id box, which starts the Enter
        ' chain: tax id, then name, then document type.
        If CheckBox1.CheckState = CheckState.Unchecked Then
            txtrifprov.Focus()
        End If
    End Sub

    Private Sub txtprov_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtprov.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbtipodoc.Focus()
        End If
    End Sub

    Private Sub txtrifprov_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtrifprov.KeyPress
        If e.KeyChar = Chr(13) Then
            txtprov.Focus()
        End If
    End Sub

    Private Sub txtbase1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtbase1.KeyPress
        ' A dot or comma is first mapped through Cambiadecimales to a character code. The Select
        ' that follows keeps digits, backspace, Enter, comma and dot, and turns any other key into
        ' Chr(0), which cancels the keystroke.
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9"
            Case vbBack, vbCr, ",", "."
            Case Else
                e.KeyChar = Chr(0)
        End Select
        ' Enter moves through the amount boxes in order: base 1, 2, 3, 4, then exempt.
        If e.KeyChar = Chr(13) Then txtbase2.Focus()
    End Sub


    Private Sub txtbase2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtbase2.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9"
            Case vbBack, vbCr, ",", "."
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then txtbase3.Focus()
    End Sub

    Private Sub txtbase3_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtbase3.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9"
            Case vbBack, vbCr, ",", "."
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then txtbase4.Focus()
    End Sub

    Private Sub txtbase4_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtbase4.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9"
            Case vbBack, vbCr, ",", "."
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then txtexento.Focus()

    End Sub

    ''' <summary>
    ''' Same filter as the base boxes, but Enter is not passed on because the exempt field is last
    ''' in the chain.
    ''' </summary>
    Private Sub txtexento_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtexento.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9"
            Case vbBack, vbCr, ",", "."
            Case Else
                e.KeyChar = Chr(0)
        End Select
    End Sub


    Private Sub sumarcompra()
        Dim valor1 As Double
        Dim valor2 As Double
        ' Writing 0 into a non-numeric box raises TextChanged and re-enters sumarcompra. The
        ' nested call sees numeric text and finishes, and then this call continues.
        If Not IsNumeric(txtbase1.Text) Then
            txtbase1.Text = 0
        End If
        If Not IsNumeric(txtbase2.Text) Then
            txtbase2.Text = 0
        End If
        If Not IsNumeric(txtbase3.Text) Then
            txtbase3.Text = 0
        End If
        If Not IsNumeric(txtbase4.Text) Then
            txtbase4.Text = 0
        End If
        If Not IsNumeric(txtexento.Text) Then
            txtexento.Text = 0
        End If

        ' Tax equals base times rate divided by 100, rounded to decTot places. The rate is first
        ' formatted as text like "16.00" and converted back implicitly. For example, a base of
        ' 250.5 at 12 gives 30.06.
        lbli1.Text = Round((txtbase1.Text) * Format$((localIva(0)), "00.00") / 100, ModMaster.decTot)
        lbli2.Text = Round((txtbase2.Text) * Format$((localIva(1)), "00.00") / 100, ModMaster.decTot)
        lbli3.Text = Round((txtbase3.Text) * Format$((localIva(2)), "00.00") / 100, ModMaster.decTot)
        lbli4.Text = Round((txtbase4.Text) * Format$((localIva(3)), "00.00") / 100, ModMaster.decTot)
        ' The total is all bases plus the exempt amount plus all four taxes. For example, bases of
        ' 100 at 16 and 50 at 8 with 10 exempt give 160 + 20 = 180.
        valor1 = CDbl(txtbase1.Text) + CDbl(txtbase2.Text) + CDbl(txtbase3.Text) + CDbl(txtbase4.Text) + CDbl(txtexento.Text)
        valor2 = (CDbl(lbli1.Text) + CDbl(lbli2.Text) + CDbl(lbli3.Text) + CDbl(lbli4.Text))
        lbltotal1.Text = My_Formati(valor1 + valor2, ModMaster.decTot, 1)
        label47.Text = lbltotal1.Text
        verificar_legal()
    End Sub

    ''' <summary>
    ''' Starts by assuming the document stays out of the purchase ledger; any failed rule exits and
    ''' leaves that state in place.
    ''' </summary>
    Sub verificar_legal()
        chkentra.CheckState = CheckState.Unchecked
        Label6.Text = "¡No Ingresa al Libro de Compras!"
        Label6.ForeColor = Color.Blue

        ' Requires a provider name of at least 2 characters and a tax id of at least 5.
        If txtprov.Text.Length < 2 OrElse txtrifprov.Text.Length < 5 Then Exit Sub
        If (lbltotal1.Text) = 0 Then Exit Sub
        If Label10.Text = "" Then Exit Sub
        ' Invoices need a number and a control number, and credit or debit notes also need the
        ' affected-document field. Receipts, "Otros" and any other type never enter the ledger.
        If cmbtipodoc.Text = "Factura" Then
            If txtnumfac.Text = Nothing Then Exit Sub
            If txtcontrol.Text = Nothing Then Exit Sub
        ElseIf cmbtipodoc.Text = "Nota de Crédito" Then
            If txtnumfac.Text = Nothing Then Exit Sub
            If txtcontrol.Text = Nothing Then Exit Sub
            If txtna.Text = Nothing Then Exit Sub
        ElseIf cmbtipodoc.Text = "Nota de Débito" Then
            If txtnumfac.Text = Nothing Then Exit Sub
            If txtcontrol.Text = Nothing Then Exit Sub
            If txtna.Text = Nothing Then Exit Sub
        Else
            Exit Sub
        End If


        ' The checked state of chkentra is the ledger flag itself; the red label is only its
        ' visible cue.
        chkentra.CheckState = CheckState.Checked
        Label6.Text = "¡Ingresa al Libro de Compras!"
        Label6.ForeColor = Color.Red
    End Sub

    Private Sub txtbase1_TextChanged(sender As Object, e As System.EventArgs) Handles txtbase1.TextChanged
        sumarcompra()
    End Sub

    Private Sub txtbase2_TextChanged(sender As Object, e As System.EventArgs) Handles txtbase2.TextChanged
        sumarcompra()
    End Sub

    Private Sub txtbase3_TextChanged(sender As Object, e As System.EventArgs) Handles txtbase3.TextChanged
        sumarcompra()
    End Sub
    Private Sub txtbase4_TextChanged(sender As Object, e As System.EventArgs) Handles txtbase4.TextChanged
        sumarcompra()
    End Sub

    Private Sub txtexento_TextChanged(sender As Object, e As System.EventArgs) Handles txtexento.TextChanged
        sumarcompra()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Reloading the list is blocked while btnaplica shows an expense is being processed.
        If btnaplica.Enabled = True Then
            MsgBox("¡Se esta procesando un gasto en este momento!", MsgBoxStyle.Exclamation, "Gastos / Servicios")
            Exit Sub
        End If
        CargarGastos(date1.Text, date2.Text, cmbmoving.Text)
    End Sub

    Private Sub EliminarCompraToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EliminarCompraToolStripMenuItem.Click
        Dim dr As Short
        If btnaplica.Enabled Then Exit Sub
        If lblcompran.Text = "" Then
            Exit Sub
        End If
        ' The prompt shows columns 0 and 2 of grid row slrow, but the key actually deleted is
        ' lblcompran.
        dr = MsgBox("¿Desea eliminar este Gasto / Servicio? " & vbCrLf & "Referencia: " & Dbcompra(0, slrow).Value & " - Numero # " & Dbcompra(2, slrow).Value, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Eliminar registro")
        If dr = MsgBoxResult.No Then
            Exit Sub
        End If
        HRespA = False
        Seguro(33, "")
        If Not HRespA Then Exit Sub
        ' Doubling single quotes keeps a reference that contains an apostrophe inside the SQL
        ' string literal.
        Dim sRef As String = lblcompran.Text.Replace("'", "''")
        ' The lbcompras ledger row is deleted only if the LISTA_GASTOS delete reports success.
        If CrearVarios("DELETE FROM LISTA_GASTOS WHERE GREF='" & sRef & "';") Then
            CrearVarios("delete from lbcompras where lbref ='" & sRef & "' ;", 1)
            MsgBox("¡Gasto eliminado satisfactoriamente!", MsgBoxStyle.Information, "Gastos y Servicios")
        End If
        'Actualiazar
        cmbmoving.Text = "MES ACTUAL"
        CargarGastos(date1.Text, date2.Text, "MES ACTUAL")
        TabControl1.SelectTab(0)
        LIMPIAR_tODOS()
    End Sub

    Private Sub ImprimirLToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ImprimirLToolStripMenuItem.Click
        If Dbcompra.Rows.Count = 0 Then Exit Sub
        ' Passes i = 0 because that is the only layout imprimirtodos builds; any other value
        ' prints nothing.
        imprimirtodos(0, True) 'Normal
    End Sub

    Sub imprimirtodos(i As Short, iNorma As Boolean)
        Dim dr As Boolean = False
        Dim imp As New OpcionPrint
        If i = 0 Then
            ' Each of the eight arrays has eight entries and is passed by position to
            ' MadeReportPrinted; the last title slot carries the grand-total text from lbtotalg.
            Dim anchuraP() As Integer = {1, 5, 6, 8, 2, 3, 0, 16}
            Dim FAnchura() As Integer = {60, 180, 75, 120, 70, 70, 80, 100}
            Dim FAlineacion() As Integer = {10, 60, 180, 75, 120, 70, 70, 70}
            Dim FNegrita1() As Integer = {0, 0, 0, 0, 0, 0, 0, 1}
            Dim Ftitulos() As String = {"", "Total Gastos " & Mone.ToString, "", "", "", "", "", lbtotalg.Text}
            Dim aLineas() As Integer = {200, 60, 200, 0, 0, 100, 105, 100}
            Dim Fxc As String = ""
            imp.MadeReportPrinted(iNorma, Dbcompra, Dbcompra.Rows.Count - 1, lblopcione.Text, "Discriminado por " & cmbdiscrimina.Text, 6, 7, True, _
                                 anchuraP, FAnchura, FAlineacion, FNegrita1, Ftitulos, aLineas, 0, False)
        End If
    End Sub

    Sub ajustartipo()
        ' The control number is re-enabled first because receipt and "Otros" disable it, and
        ' switching back to another type must undo that.
        txtcontrol.Enabled = True
        ' lbles receives the numeric code matching column 24 in laccion1: Factura 0, credit note
        ' 1, receipt 2, Otros 3, debit note 4.
        If cmbtipodoc.Text = "Factura" Then
            lbldoc1.Text = "Factura Fiscal"
            txtna.Text = ""
            lbles.Text = 0
            Label23.Text = "Factura #"
            txtna.Enabled = False
            Label10.Text = cmbcaracteristicas.Text
        ElseIf cmbtipodoc.Text = "Nota de Crédito" Then
            lbldoc1.Text = "Nota de Credito fiscal"
            lbles.Text = 1
            Label23.Text = "N. Credito #"
            txtna.Enabled = True
            Label10.Text = cmbcaracteristicas.Text
        ElseIf cmbtipodoc.Text = "Nota de Débito" Then
            lbldoc1.Text = "Nota de Débito fiscal"
            lbles.Text = 4
            Label23.Text = "N. Débito #"
            txtna.Enabled = True
            Label10.Text = cmbcaracteristicas.Text
        ElseIf cmbtipodoc.Text = "Recibo" Then
            ' Receipts and "Otros" clear the control number and Label10, which guarantees that
            ' verificar_legal keeps them out of the ledger.
            lbldoc1.Text = "Recibo No fiscal"
            txtna.Text = ""
            txtcontrol.Text = Nothing
            Label23.Text = "Recibo #"
            txtna.Enabled = False
            txtcontrol.Enabled = False
            Label10.Text = ""
            lbles.Text = 2
        ElseIf cmbtipodoc.Text = "Otros" Then
            lbldoc1.Text = "Otro Documento No fiscal"
            txtna.Text = ""
            txtcontrol.Text = Nothing
            Label23.Text = "Documento #"
            txtna.Enabled = False
            txtcontrol.Enabled = False
            Label10.Text = ""
            lbles.Text = 3
        End If
        ' Recomputes totals so the ledger flag reflects the new document type; an unrecognised
        ' type keeps the previous labels.
        sumarcompra()
    End Sub

End Class
