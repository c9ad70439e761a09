' Runs the stock-transfer form's actions: cancelling or executing a transfer, printing and
' exporting its grids, choosing the period for the history listing, and pulling grid lines back
' into the input boxes for editing. Executing a transfer validates the dbtrl grid, gets a number
' from AumentarNumbers("m"), saves the grid to a file, inserts a traslado row, and then resets the
' form the same way a cancel does. The period picker works in two steps:
' cmbmoving_SelectedIndexChanged moves date1 and date2, then seleccionar rebuilds the lblopcione
' caption from them. lbl26 holds a filter code from 0 to 3 for the history reload, and slrow1 and
' slrow2 hold the selected rows of the adjustment and transfer grids.
Imports System.ServiceModel
Imports System.Math
Imports System.Data.SqlClient

Partial Public Class Traslados
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets only after the user confirms. The steps match the reset at the end of cmdpr_Click, so
    ''' a change to one sequence likely belongs in both.
    ''' </summary>
    Private Sub cmdcl_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim a As Short = MsgBox("¿Desea cancelar el proceso actual?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "¡Cancelar proceso!")
        If a = MsgBoxResult.Yes Then
            AutoprotecT(False)
            LimpiarTRaslado()
            TabControl1.SelectTab(0)
            Me.date1.Text = main.lblfecaja.Text
            cmbmoving.Text = "MES ACTUAL"
            ' Reloads the history for the current month with a fixed filter code of 2 rather than
            ' the value in lbl26.
            cargarTrasLados(Me.date1.Text, Me.date2.Text, Me.cmbmoving.Text, 2, False)
            suma_traslado()
            EstadoToolStripMenuItem.Text = "Estado"
            cmdnewtr.Enabled = True
            toton = False
            ClearAjustesTrasl(True)
        End If
    End Sub
    Private Sub cmdpr_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' With an empty grid there is nothing to transfer, so no number, file or row is created.
        If Me.dbtrl.Rows.Count = 0 Then Exit Sub

        Dim a As Short
        a = MsgBox("¿Desea ejecutar este traslado desde (" & lblori.Text & "), hasta (" & lbldest.Text & ")", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Trasladar productos")
        If a = vbNo Then Exit Sub
        ' A branch destination needs the branch data in nx2. If it is missing, the handler
        ' switches to tab 3 so the user can enter it, and stops.
        If lbldest.Text = "Sucursales" And nx2.Text = Nothing Then
            MsgBox("¡Faltan los datos de la sucursal!", MsgBoxStyle.Exclamation, "Traslados") : TabControl1.SelectTab(3) : Exit Sub
        End If

        ' The whole transfer runs only when prepararAuto1 returns True. On False the handler ends
        ' with no message.
        If prepararAuto1() Then

            ' The returned value i becomes the transfer reference in three places: the file name,
            ' the trasref column and txtnro. It is fetched before the file is written and before
            ' the row is inserted.
            Dim i As Integer = AumentarNumbers("m")

            ' Recomputes the totals so that lblc1 and lbltc1 are current before the insert reads
            ' them.
            suma_traslado()

            ' The grid is stored as Tr<i>.dat under the Cuentas folder of RGlobaL & Empfolder, so
            ' each transfer number maps to one file.
            Me.GuardarTodo(Me.dbtrl, RGlobaL & Empfolder & "Cuentas\Tr" & i & ".dat")

            ' Text values have single quotes doubled before concatenation. Quantity and cost go
            ' through CDbl and then have commas replaced by dots, so the SQL always uses a dot
            ' decimal: under a comma-decimal culture, "12,5" becomes 12.5 and is written as
            ' "12.5". trtotal and trcuantos are written as 0, trestado as 'Libre', and trequipo as
            ' YoSoy.
            If CrearVarios("insert into traslado(trasref, tras_fecha, trtipo, trmotivo, trextras, trresponsable, trfirma, trorigen, trdestino, trdpto, trcant, trcosto, trtotal, trcuantos, trestado, trequipo, trvacio) values(" & i & ", '" & Replace(Trim(Me.txtfecha.Text), "'", "''") & "', 'TRLO', '" & Replace(Me.CMBE2.Text, "'", "''") & "', '" & Replace(Me.txte3.Text, "'", "''") & "', '" & Replace(Me.TXTE1.Text, "'", "''") & "', '" & Replace(Me.txtfirma.Text, "'", "''") & "', '" & Replace(Me.cmbe4.Text, "'", "''") & "', '" & Replace(Me.cmbe7.Text, "'", "''") & "', '" & Replace(txte6.Text, "'", "''") & "', " & Replace(CDbl(lblc1.Text), ",", ".") & ", " & Replace(CDbl(lbltc1.Text), ",", ".") & ", " & 0 & ", " & 0 & ", 'Libre', '" & Replace(YoSoy, "'", "''") & "', '" & Replace(txte5.Text, "'", "''") & "');") Then

            Else
                ' On a failed insert the handler exits before txtnro is filled and before the form
                ' is reset, so the entered data stays on screen.
                MsgBox("¡No se pudo registrar el traslado!", MsgBoxStyle.Critical, "Traslados")
                Exit Sub
            End If
            txtnro.Text = i
            MsgBox("¡Traslado realizado satisfactoriamente!", MsgBoxStyle.Information, "Traslados")
            ' The order printout runs before LimpiarTRaslado clears the form.
            If Me.chkorden.CheckState = CheckState.Checked Then
                ImprimirOrdenes(1)
            End If
            AutoprotecT(False)
            LimpiarTRaslado()
            TabControl1.SelectTab(0)
            suma_traslado()
            Me.date1.Text = main.lblfecaja.Text
            cmbmoving.Text = "MES ACTUAL"
            cargarTrasLados(Me.date1.Text, Me.date2.Text, Me.cmbmoving.Text, 2, False)
            EstadoToolStripMenuItem.Text = "Estado"
            toton = False
            cmdnewtr.Enabled = True
            ClearAjustesTrasl(True)
        End If
    End Sub

    ''' <summary>
    ''' Reprinting from the toolbar is allowed only while the execute button is disabled and the
    ''' transfer grid has at least one row.
    ''' </summary>
    Private Sub ToolStripButton7_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.cmdpr.Enabled Then Exit Sub
        If Me.dbtrl.RowCount < 1 Then Exit Sub
        ImprimirOrdenes(1)

    End Sub

    ''' <summary>
    ''' Resets the module-level counters before each print job. maximoTotal is the last row index of
    ''' db1, so 10 rows give 9.
    ''' </summary>
    Private Sub ImprimirListadoActualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirListadoActualToolStripMenuItem.Click

        ItemsImpresos = 0
        maximoTotal = db1.Rows.Count - 1
        Try
            Dim pd As New System.Drawing.Printing.PageSettings
            Dim pdoc As New System.Drawing.Printing.PrintDocument
            ControladorImpresion.Usar(pdoc)
            Dim ppd As Windows.Forms.PrintDialog = New Windows.Forms.PrintDialog
            ppd.UseEXDialog = True
            pdoc.DefaultPageSettings = pd
            ppd.Document = pdoc
            Dim result As DialogResult = ppd.ShowDialog
            If result = Windows.Forms.DialogResult.OK Then
                ' The page handler is attached only after the dialog returns OK. Each click builds
                ' a new PrintDocument, so the handler is attached once per document.
                AddHandler pdoc.PrintPage, AddressOf Imprime_Lista
                pdoc.Print()
            End If
        Catch ex As Exception
            ' Any exception from building the dialog or from printing is caught here and shown in
            ' full through ToString.
            MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
        End Try

    End Sub
    ''' <summary>
    ''' Sucursales is shown modally, so the lines after it run only once it closes. db4 is then
    ''' cleared, and the caption is chosen from lbldest and n1.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Sucursales.Text = "Seleccionar Sucursal"
        Sucursales.lbldiga.Text = "Haga doble click para seleccionar una sucursal"
        Sucursales.ShowDialog()
        db4.Rows.Clear()
        ' Val of an empty or non-numeric n1 is 0, which gives "Traslado Local". An n1 of "7" with
        ' a branch destination gives "Sucursal 7".
        If lbldest.Text = "Sucursales" And Val(n1.Text) > 0 Then
            lblrecibo.Text = "Sucursal " & n1.Text
        Else
            lblrecibo.Text = "Traslado Local"
        End If
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        clearSucdatos()
    End Sub


    Private Sub Button6_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A reload is ignored while the status menu reads "Ocupado". Otherwise the filter code
        ' comes from lbl26 as text.
        If Me.EstadoToolStripMenuItem.Text = "Ocupado" Then Exit Sub
        cargarTrasLados(Me.date1.Text, Me.date2.Text, Me.cmbmoving.Text, Me.lbl26.Text, False)
    End Sub

    ''' <summary>
    ''' Switches to preset mode: the combo is enabled and both date pickers are locked.
    ''' </summary>
    Private Sub rbd1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.date1.Enabled = False
        Me.date2.Enabled = False
        Me.cmbmoving.Enabled = True
        Me.cmbmoving.Text = "HOY"
        seleccionar()

    End Sub
    ''' <summary>
    ''' Switches to range mode: both pickers are enabled and the combo is locked on "POR RANGO".
    ''' </summary>
    Private Sub rbd2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.date1.Enabled = True
        Me.date2.Enabled = True
        Me.cmbmoving.Enabled = False
        Me.cmbmoving.Text = "POR RANGO"
        seleccionar()
    End Sub
    Private Sub date1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        seleccionar()
    End Sub
    Private Sub date2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        seleccionar()
    End Sub

    ''' <summary>
    ''' Builds lblopcione as its Tag followed by a period description. Only date1 feeds the month
    ''' and year parts. A combo text that matches no option leaves the caption unchanged.
    ''' </summary>
    Private Sub seleccionar()
        Dim fechaa As Date = Me.date1.Value
        If rbd1.Checked Then
            If Me.cmbmoving.Text = "HOY" Then
                Me.lblopcione.Text = Me.lblopcione.Tag & " " & "De " & Me.cmbmoving.Text & " (" & Me.date1.Text & ")"

            ElseIf Me.cmbmoving.Text = "AYER" Then
                Me.lblopcione.Text = Me.lblopcione.Tag & " " & "De " & Me.cmbmoving.Text & " (" & Me.date1.Text & ")"

            ElseIf Me.cmbmoving.Text = "EL DIA" Then
                ' "D" joined with "EL DIA" reads "DEL DIA".
                Me.lblopcione.Text = Me.lblopcione.Tag & " " & "D" & Me.cmbmoving.Text & " (" & Me.date1.Text & ")"
                Me.date2.Text = date1.Text

            ElseIf Me.cmbmoving.Text = "MES ACTUAL" Then
                ' The month name comes from Dev_Mes applied to date1's month number, for example
                ' Dev_Mes(3) for any day in month 3, followed by date1's year.
                Me.lblopcione.Text = Me.lblopcione.Tag & " " & "Del Mes " & Dev_Mes(Val(fechaa.Month)) & " - " & fechaa.Year

            ElseIf Me.cmbmoving.Text = "MES ANTERIOR" Then
                Me.lblopcione.Text = Me.lblopcione.Tag & " " & "Del Mes " & Dev_Mes(Val(fechaa.Month)) & " - " & fechaa.Year

            ElseIf Me.cmbmoving.Text = "MES" Then
                Me.lblopcione.Text = Me.lblopcione.Tag & " " & "Del Mes " & Dev_Mes(Val(fechaa.Month)) & " - " & fechaa.Year
                Me.date2.Text = date1.Text

            ElseIf Me.cmbmoving.Text = "AÑO ACTUAL" Then
                Me.lblopcione.Text = Me.lblopcione.Tag & " " & "Del Año " & fechaa.Year

            ElseIf Me.cmbmoving.Text = "AÑO ANTERIOR" Then
                Me.lblopcione.Text = Me.lblopcione.Tag & " " & "Del Año " & fechaa.Year

            End If

        Else
            ' Range mode is used whenever rbd1 is unchecked, whatever the combo text.
            Me.lblopcione.Text = Me.lblopcione.Tag & " Por Rango Desde (" & Me.date1.Text & ") Hasta (" & Me.date2.Text & ")"
        End If

    End Sub

    Private Sub cmbmoving_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        My.Computer.Clipboard.Clear()
    End Sub
    ''' <summary>
    ''' Every key except Enter is replaced with Chr(0), so the combo text can only change by
    ''' selection, never by typing.
    ''' </summary>
    Private Sub cmbmoving_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
            Case Else
                e.KeyChar = Chr(0)
        End Select
    End Sub
    ''' <summary>
    ''' Dates are locked first and then moved from the cash date in main.lblfecaja. Each preset that
    ''' sets a date makes date2 equal to date1. "EL DIA" and "MES" unlock only date1 so the user can
    ''' pick it.
    ''' </summary>
    Private Sub cmbmoving_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        date1.Enabled = False
        date2.Enabled = False
        ' An empty combo text falls back to "HOY".
        If Me.cmbmoving.Text = "" Or Me.cmbmoving.Text = "HOY" Then
            Me.cmbmoving.Text = "HOY"
            Me.date1.Text = main.lblfecaja.Text
            Me.date2.Text = Me.date1.Text
        ElseIf Me.cmbmoving.Text = "AYER" Then
            Me.date1.Text = DateAdd(DateInterval.Day, -1, CDate(main.lblfecaja.Text))
            Me.date2.Text = Me.date1.Text
        ElseIf Me.cmbmoving.Text = "EL DIA" Then
            Me.date2.Text = Me.date1.Text
            Me.date1.Enabled = True
            Me.date1.Focus()
        ElseIf Me.cmbmoving.Text = "MES ACTUAL" Then
            Me.date1.Text = main.lblfecaja.Text
            Me.date2.Text = Me.date1.Text
        ElseIf Me.cmbmoving.Text = "MES ANTERIOR" Then
            ' DateAdd clamps to the end of the month, so day 31 of month 3 becomes the last day of
            ' month 2.
            Me.date1.Text = DateAdd(DateInterval.Month, -1, CDate(main.lblfecaja.Text))
            Me.date2.Text = Me.date1.Text
        ElseIf Me.cmbmoving.Text = "MES" Then
            Me.date2.Text = Me.date1.Text
            Me.date1.Enabled = True
            Me.date1.Focus()
        ElseIf Me.cmbmoving.Text = "AÑO ACTUAL" Then
            Me.date1.Text = main.lblfecaja.Text
            Me.date2.Text = Me.date1.Text
        ElseIf Me.cmbmoving.Text = "AÑO ANTERIOR" Then
            Me.date1.Text = DateAdd(DateInterval.Year, -1, CDate(main.lblfecaja.Text))
            Me.date2.Text = Me.date1.Text
        ElseIf Me.cmbmoving.Text = "POR RANGO" Then
            Me.date1.Enabled = False
            Me.date2.Enabled = False
            Me.date1.Focus()
        End If
        seleccionar()

    End Sub

    ''' <summary>
    ''' Loads six presets into the combo. The year options and "POR RANGO" are not listed, but
    ''' seleccionar and the selection handler still handle them when the text is set in code.
    ''' </summary>
    Private Sub InicioInforme()

        cmbmoving.Items.Clear()
        cmbmoving.Items.Add("HOY")
        cmbmoving.Items.Add("AYER")
        cmbmoving.Items.Add("EL DIA")
        cmbmoving.Items.Add("MES ACTUAL")
        cmbmoving.Items.Add("MES ANTERIOR")
        cmbmoving.Items.Add("MES")
        seleccionar()

    End Sub
    ''' <summary>
    ''' Each of the four radio buttons stores its own filter code, 0 to 3, as text in lbl26 for
    ''' Button6_Click.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        lbl26.Text = 0
    End Sub
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        lbl26.Text = 1
    End Sub
    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        lbl26.Text = 2
    End Sub
    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        lbl26.Text = 3
    End Sub
    ''' <summary>
    ''' Exports the adjustment grid. The footer line puts the item and cost totals in tab-separated
    ''' cells. ExportarReporteS returns False on failure, and any exception gets the same message
    ''' with its text added.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.dbajuste.Rows.Count = 0 Then Exit Sub
        Dim exportar As New SaveFileDialog
        exportar.Title = "Exportar Lista de Ajustes "
        exportar.Filter = "Archivo de Excel (*.xls) |*.xls| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If exportar.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If ExportarReporteS(Me.dbajuste, "Lista de Productos por Ajustar", exportar.FileName, vbNewLine & " - " & vbTab & "Total articulos " & vbTab & lbltotalc.Text & vbTab & "Total costos " & vbTab & Me.lblcostost.Text) Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("¡Imposible exportar información!", MsgBoxStyle.Exclamation, "Exportar")
                End If
            End If
        Catch ex As Exception
            MsgBox("¡Imposible exportar información! " & ex.Message, MsgBoxStyle.Exclamation, "Exportar")

        End Try


    End Sub
    ''' <summary>
    ''' Same export flow as the adjustment list, but for dbtrl, with totals from lblc1 and lbltc1.
    ''' </summary>
    Private Sub ToolStripButton3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.dbtrl.Rows.Count = 0 Then Exit Sub
        Dim exportar As New SaveFileDialog
        exportar.Title = "Exportar Lista de Traslados "
        exportar.Filter = "Archivo de Excel (*.xls) |*.xls| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If exportar.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If ExportarReporteS(Me.dbtrl, "Lista de Productos por Trasladar", exportar.FileName, vbNewLine & " - " & vbTab & "Total articulos " & vbTab & lblc1.Text & vbTab & "Total costos " & vbTab & Me.lbltc1.Text) Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("¡Imposible exportar información!", MsgBoxStyle.Exclamation, "Exportar")
                End If
            End If
        Catch ex As Exception
            MsgBox("¡Imposible exportar información! " & ex.Message, MsgBoxStyle.Exclamation, "Exportar")

        End Try

    End Sub
    ''' <summary>
    ''' The history export passes an empty footer, so no totals line is added.
    ''' </summary>
    Private Sub ExportarListadoHistóricoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        If Me.db1.Rows.Count = 0 Then Exit Sub
        Dim exportar As New SaveFileDialog
        exportar.Title = "Exportar Listado Histórico de Traslados y Ajustes "
        exportar.Filter = "Archivo de Excel (*.xls) |*.xls| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If exportar.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If ExportarReporteS(Me.db1, "Exportar Listado Histórico de Traslados y Ajustes", exportar.FileName, "") Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("¡Imposible exportar información!", MsgBoxStyle.Exclamation, "Exportar")
                End If
            End If
        Catch ex As Exception
            MsgBox("¡Imposible exportar información! " & ex.Message, MsgBoxStyle.Exclamation, "Exportar")

        End Try


    End Sub
    Private Sub Traslados_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Focus()
    End Sub

    ''' <summary>
    ''' The exact menu text, including its trailing space, picks the grid: a match means the
    ''' adjustment grid with slrow1, and anything else means the transfer grid with slrow2.
    ''' </summary>
    Private Sub ModificarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.ModificarToolStripMenuItem.Text = "Modificar Registro " Then
            Dim a As Short = MsgBox("Codigo # " & Me.dbajuste.Item(0, Me.slrow1).Value & " - " & Me.dbajuste.Item(1, Me.slrow1).Value & vbNewLine & "¿Confirme que desea Modificar este Item?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Autoconsumo")

            If a = MsgBoxResult.Yes Then

                ' Values are copied back into the input boxes before RemoveAt. Reading them after
                ' the removal would pick up the row that moved into that index.
                Me.t1.Text = Me.dbajuste.Item(0, Me.slrow1).Value
                Find_Ajuste(t1.Text, False)
                ' Quantity is column 5 in dbajuste but column 6 in dbtrl.
                Me.txtcant.Text = Me.dbajuste.Item(5, Me.slrow1).Value
                Me.dbajuste.Rows.RemoveAt(Me.slrow1)
                suma_autoconsumo()
                ' When the last adjustment line is removed, AutoprotecC(True) runs.
                If Me.dbajuste.Rows.Count = 0 Then AutoprotecC(True)

            End If
        Else
            Dim a As Short = MsgBox("Codigo # " & Me.dbtrl.Item(0, Me.slrow2).Value & " - " & Me.dbtrl.Item(1, Me.slrow2).Value & vbNewLine & "¿Confirme que desea Modificar este Item?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Traslados")

            If a = MsgBoxResult.Yes Then

                Me.te1.Text = Me.dbtrl.Item(0, Me.slrow2).Value
                Find_Ajuste(Me.te1.Text, True)
                Me.txtc1.Text = Me.dbtrl.Item(6, Me.slrow2).Value
                Me.dbtrl.Rows.RemoveAt(Me.slrow2)
                suma_traslado()
                ' When the last transfer line is removed, AutoprotecT(True) runs.
                If Me.dbtrl.Rows.Count = 0 Then AutoprotecT(True)
            End If

        End If

    End Sub

    Private Sub TerminalDeRecolecciónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Opens SelfdataColect modally, so this handler resumes only after that form closes.
        SelfdataColect.ShowDialog()
    End Sub
    Private Sub AdministrarDatosRecolectadosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Passes 57 and a caption to Seguro.
        Seguro(57, "Administrar Recolección de Datos")
    End Sub

End Class
