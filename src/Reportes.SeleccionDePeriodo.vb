' Lets the user pick a reporting period and a report, then runs that report. Radio buttons store a
' mode (0 day, 1 month, 2 range) in lblavise. TSeleccionar then refills the period combo for that
' mode. tOAJUSTING turns the combo choice into date1/date2, counted from the date in
' main.lblfecaja, before Seleccionar captions lblinformate and aReportes_List receives the mode.
' PrimeraMuestra copies the selected list row into labels that double-click or Enter pass to
' aMake_Process. Eproposito fills the Lreports.dbhResult grid from two tab-separated files.
Partial Public Class Reportes
    Inherits System.Windows.Forms.Form

    Private Sub rbt1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbt1.CheckedChanged
        ' The mode is kept as text in lblavise and later read back with Val, so 0 here selects the
        ' day choices in TSeleccionar.
        lblavise.Text = 0
        TSeleccionar()
    End Sub

    Private Sub rbt2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbt2.CheckedChanged
        lblavise.Text = 1
        TSeleccionar()
    End Sub

    Private Sub rbt3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbt3.CheckedChanged
        lblavise.Text = 2
        TSeleccionar()
    End Sub
    Private Sub cmbmoving_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbmoving.SelectedIndexChanged
        ' Only a change made while the combo has focus re-adjusts the dates; when code sets
        ' cmbmoving.Text while another control has focus, this exits, so tOAJUSTING is not run a
        ' second time.
        If cmbmoving.Focused = False Then
            Exit Sub
        End If
        tOAJUSTING()

    End Sub
    ''' <summary>
    ''' Rebuilds the period choices for the mode in lblavise and sets a default, then always calls
    ''' tOAJUSTING so dates, caption and report list follow the new mode.
    ''' </summary>
    Private Sub TSeleccionar()
        Dim fdesde As Date = date1.Value
        cmbmoving.Enabled = True
        ' Clearing first keeps choices from the previous mode out of the list; the day and month
        ' branches then add three entries each.
        cmbmoving.Items.Clear()

        If Val(lblavise.Text) = 0 Then
            cmbmoving.Enabled = True
            cmbmoving.Items.Clear()
            cmbmoving.Items.Add("HOY")
            cmbmoving.Items.Add("AYER")
            cmbmoving.Items.Add("EL DIA")
            cmbmoving.Text = "AYER"
        ElseIf Val(lblavise.Text) = 1 Then
            'asumir el mes presente
            cmbmoving.Enabled = True
            cmbmoving.Items.Add("MES ACTUAL")
            cmbmoving.Items.Add("MES ANTERIOR")
            cmbmoving.Items.Add("MES")
            cmbmoving.Text = "MES ANTERIOR"

        Else
            ' Range mode has no choices: the combo is disabled and its text fixed to "POR RANGO",
            ' the value tOAJUSTING checks to unlock both date pickers.
            cmbmoving.Enabled = False
            lblinformate.Text = "Por Rango Desde (" & date1.Text & ") Hasta (" & date2.Text & ")"
            cmbmoving.Text = "POR RANGO"
        End If

        tOAJUSTING()

    End Sub

    Private Sub Seleccionar()
        ' fdesde is read after tOAJUSTING has moved date1, so month and year in the captions are
        ' those of the new start date.
        Dim fdesde As Date = date1.Value
        If cmbmoving.Text = "HOY" Then
            lblinformate.Text = "De " & cmbmoving.Text & " (" & date1.Text & ")"

        ElseIf cmbmoving.Text = "AYER" Then
            lblinformate.Text = "De " & cmbmoving.Text & " (" & date1.Text & ")"
        ElseIf cmbmoving.Text = "EL DIA" Then
            lblinformate.Text = "Del " & cmbmoving.Text & " (" & date1.Text & ")"
            ' For a single chosen day the range is closed by making the end date equal the start
            ' date.
            date2.Text = date1.Text
        ElseIf cmbmoving.Text = "MES ACTUAL" Then
            lblinformate.Text = "Del Mes " & Dev_Mes(Val(fdesde.Month)) & " - " & fdesde.Year

        ElseIf cmbmoving.Text = "MES ANTERIOR" Then
            lblinformate.Text = "Del Mes " & Dev_Mes(Val(fdesde.Month)) & " - " & fdesde.Year
        ElseIf cmbmoving.Text = "MES" Then
            lblinformate.Text = "Del Mes " & Dev_Mes(Val(fdesde.Month)) & " - " & fdesde.Year
            date2.Text = date1.Text

        ElseIf cmbmoving.Text = "AÑO ACTUAL" Then
            lblinformate.Text = "Del Año " & fdesde.Year

        ElseIf cmbmoving.Text = "AÑO ANTERIOR" Then
            lblinformate.Text = "Del Año " & fdesde.Year
        ElseIf cmbmoving.Text = "POR RANGO" Then
            ' Any combo text that matches no branch leaves the earlier caption in place.
            lblinformate.Text = "Por Rango (" & date1.Text & " - " & date2.Text & ")"
        End If

    End Sub

    ''' <summary>
    ''' Converts the combo choice into date1 and date2, counting from the date text in
    ''' main.lblfecaja, and decides which pickers the user may edit; it ends by refreshing the
    ''' caption and the report list.
    ''' </summary>
    Private Sub tOAJUSTING()
        ' Both pickers start locked; only the EL DIA, MES and POR RANGO branches unlock them
        ' again.
        date1.Enabled = False
        date2.Enabled = False
        ' An empty combo text is treated as HOY and written back, so both dates become the date in
        ' main.lblfecaja.
        If cmbmoving.Text = "" Or cmbmoving.Text = "HOY" Then
            cmbmoving.Text = "HOY"
            date1.Text = main.lblfecaja.Text
            date2.Text = date1.Text
        ElseIf cmbmoving.Text = "AYER" Then
            date1.Text = DateAdd(DateInterval.Day, -1, CType(main.lblfecaja.Text, Date))
            date2.Text = date1.Text

        ElseIf cmbmoving.Text = "EL DIA" Then
            ' Here the user picks the day: the current date1 is kept, date2 is set equal to it,
            ' and date1 is unlocked and focused.
            date2.Text = date1.Text
            date1.Enabled = True
            date1.Focus()
        ElseIf cmbmoving.Text = "MES ACTUAL" Then
            date1.Text = main.lblfecaja.Text

            date2.Text = date1.Text

        ElseIf cmbmoving.Text = "MES ANTERIOR" Then
            ' DateAdd keeps the day of month when it exists; day 31 moving into a 30-day month
            ' becomes day 30.
            date1.Text = DateAdd(DateInterval.Month, -1, CType(main.lblfecaja.Text, Date))
            date2.Text = date1.Text
        ElseIf cmbmoving.Text = "MES" Then
            date2.Text = date1.Text
            date1.Enabled = True
            date1.Focus()
        ElseIf cmbmoving.Text = "AÑO ACTUAL" Then
            date1.Text = main.lblfecaja.Text
            date2.Text = date1.Text
        ElseIf cmbmoving.Text = "AÑO ANTERIOR" Then
            date1.Text = DateAdd(DateInterval.Year, -1, CType(main.lblfecaja.Text, Date))
            date2.Text = date1.Text

        ElseIf cmbmoving.Text = "POR RANGO" Then
            date1.Enabled = True
            date2.Enabled = True
            ' Subtracting (Day - 1) days lands on the first of the same month: for day 15, 14 days
            ' back gives day 1, so the range runs from that first day to main.lblfecaja.
            date1.Text = DateAdd(DateInterval.Day, -(Val(CType(main.lblfecaja.Text, Date).Day) - 1), CType(main.lblfecaja.Text, Date))
            date2.Text = main.lblfecaja.Text
            date1.Focus()
        End If
        ' The caption is built only after the dates are final, and the report list is refreshed
        ' last with the mode read from lblavise.
        Seleccionar()
        aReportes_List(Val(lblavise.Text))
    End Sub


    Private Sub LvReportes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LvReportes.Click
        PrimeraMuestra()
    End Sub

    Private Sub LvReportes_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LvReportes.DoubleClick
        If LvReportes.Items.Count > 0 Then
            ' aMake_Process receives the privilege and location values that PrimeraMuestra copied
            ' into labels, plus both date texts; a False result only shows a warning titled with
            ' the period caption.
            If aMake_Process(Val(lblprivilegio.Text), Val(lblloubica.Text), date1.Text, date2.Text) = False Then
                MsgBox("¡No se encuentra el Reporte Solicitado!", MsgBoxStyle.Exclamation, "Consulta en (" & lblinformate.Text & ")")
            End If
        End If
    End Sub

    Private Sub LVreportes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles LvReportes.KeyPress
        ' Chr(13) is the Enter key, which runs the same report call as a double-click.
        If e.KeyChar = Chr(13) Then
            If aMake_Process(Val(lblprivilegio.Text), Val(lblloubica.Text), date1.Text, date2.Text) = False Then
                MsgBox("¡No se encuentra el Reporte Solicitado!", MsgBoxStyle.Exclamation, "Consulta en (" & lblinformate.Text & ")")
            End If
        End If
    End Sub

    Private Sub LVreportes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LvReportes.SelectedIndexChanged
        PrimeraMuestra()
    End Sub
    ''' <summary>
    ''' Copies the focused row into labels: its text plus the period caption becomes the title,
    ''' subitem 2 the detail, subitem 1 the privilege and subitem 3 the location used by the report
    ''' call. With an empty list nothing changes.
    ''' </summary>
    Public Sub PrimeraMuestra()
        If LvReportes.Items.Count > 0 Then
            lbltitulo.Text = LvReportes.FocusedItem.Text.ToUpper & " " & lblinformate.Text
            lbldetalla.Text = LvReportes.FocusedItem.SubItems(2).Text
            lblprivilegio.Text = LvReportes.FocusedItem.SubItems(1).Text
            lblloubica.Text = LvReportes.FocusedItem.SubItems(3).Text

        End If


    End Sub

    ''' <summary>
    ''' Loads rows for nfile into Lreports.dbhResult and returns True only when the grid ends with
    ''' at least one row. chupe filters on the Tipo field (index 21): 0 keeps rows not equal to 1, 1
    ''' keeps only rows equal to 1, 2 keeps all, and any other value adds none.
    ''' </summary>
    Friend Function Eproposito(ByVal nfile As String, Optional ByVal chupe As Single = 0) As Boolean
        Dim Act As Boolean
        Dim ruta As String = RGlobaL & Empfolder & "Data\fR-IN" & nfile & ".Res"
        Dim errnum As Short
        ' The fR-IN file is preferred; if it is absent the R-IN file is read instead and Act is
        ' set, the only case where totals are adjusted for tax below.
        If My.Computer.FileSystem.FileExists(ruta) = False Then ruta = RGlobaL & Empfolder & "Data\R-IN" & nfile & ".Res" : Act = True
        Dim lineas As New System.Text.StringBuilder()
        ' Columns and rows are rebuilt on each call, so the 27 columns 0 to 26 match the 27 values
        ' added per row and earlier results never mix in.
        Lreports.dbhResult.Columns.Clear()
        Lreports.dbhResult.Rows.Clear()
        Lreports.dbhResult.Columns.Add(0, "Codigo")
        Lreports.dbhResult.Columns.Add(1, "Producto")
        Lreports.dbhResult.Columns.Add(2, "ID Depart")
        Lreports.dbhResult.Columns.Add(3, "Departamento")
        Lreports.dbhResult.Columns.Add(4, "ID Provee")
        Lreports.dbhResult.Columns.Add(5, "Proveedor")
        Lreports.dbhResult.Columns.Add(6, IVApais.ToString)
        Lreports.dbhResult.Columns.Add(7, "Inventario Inicial")
        Lreports.dbhResult.Columns.Add(8, "Costo Inicial " & Mone.ToString)
        Lreports.dbhResult.Columns.Add(9, "Costo Promedio " & Mone.ToString)
        Lreports.dbhResult.Columns.Add(10, "Entradas")
        Lreports.dbhResult.Columns.Add(11, "Salidas")
        Lreports.dbhResult.Columns.Add(12, "Ajustado")
        Lreports.dbhResult.Columns.Add(13, "Existencia actual")
        Lreports.dbhResult.Columns.Add(14, "Costo Entradas " & Mone.ToString)
        Lreports.dbhResult.Columns.Add(15, "Total Salidas S/" & IVApais.ToString & " " & Mone.ToString)
        Lreports.dbhResult.Columns.Add(16, "Costo Salidas" & Mone.ToString)
        Lreports.dbhResult.Columns.Add(17, "Costo Autoconsumo" & Mone.ToString)
        Lreports.dbhResult.Columns.Add(18, "Costo Actual " & Mone.ToString)
        Lreports.dbhResult.Columns.Add(19, "Enviado a Sucursal")
        Lreports.dbhResult.Columns.Add(20, "Total Enviado " & Mone.ToString)
        Lreports.dbhResult.Columns.Add(21, "Tipo")
        Lreports.dbhResult.Columns.Add(22, "Id Line")
        Lreports.dbhResult.Columns.Add(23, "Linea")
        Lreports.dbhResult.Columns.Add(24, "Id Marca")
        Lreports.dbhResult.Columns.Add(25, "Marca")
        Lreports.dbhResult.Columns.Add(26, "Referencia")

        Dim PorcenTotal As Double
        Try
            ' File number 1 is shared by both reads; each Finally closes it so the second FileOpen
            ' can reuse it.
            FileOpen(1, ruta, OpenMode.Input)
            While Not EOF(1)
                Dim sData(22) As String
                lineas.Length = 0
                lineas.Append(LineInput(1))
                ' Nine extra tabs pad short lines: a line with 18 fields has 17 tabs, plus 9 gives
                ' 26 tabs and 27 elements, enough for indices 0 to 26. The Split result replaces
                ' the array declared above.
                sData = Split(lineas.ToString & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab, vbTab)
                If Act = True Then
                    If yesIva = True Then
                        ' The tax label in field 6 picks one of four rates; any other text gives a
                        ' rate of 0, which leaves the total unchanged.
                        If sData(6) = "IVA1" Then
                            PorcenTotal = Iva1
                        ElseIf sData(6) = "IVA2" Then
                            PorcenTotal = Iva2
                        ElseIf sData(6) = "IVA3" Then
                            PorcenTotal = Iva3
                        ElseIf sData(6) = "IVA4" Then
                            PorcenTotal = Iva4
                        Else
                            PorcenTotal = 0
                        End If
                        ' Divides the gross sales total by one plus the tax rate. For example, 116
                        ' at 16% gives 116 / 1.16 = 100. Format(PorcenTotal, "00.00") rounds
                        ' the rate to two decimals first, so 12.345 is used as 12.35.
                        sData(15) = Math.Round(CDbl(sData(15)) / (1 + CDbl(Format(PorcenTotal, "00.00")) / 100), decRen)
                        ' The tax is computed from the already reduced total. For example, 100 *
                        ' 16 / 100 = 16 when decRen is 2.
                        If UBound(sData) < 28 Then ReDim Preserve sData(28)
                        sData(28) = Math.Round(CDbl(sData(15)) * CDbl(Format(PorcenTotal, "00.00")) / 100, decRen)
                    End If
                End If
                If chupe = 0 Then
                    If Val(sData(21)) <> 1 Then
                        ' Tipo is stored as a number via Val, so " 1" counts as 1 and non-numeric
                        ' text counts as 0.
                        Lreports.dbhResult.Rows.Add(sData(0), sData(1), sData(2), sData(3), sData(4), sData(5), sData(6), sData(7), sData(8), sData(9), sData(10), sData(11), sData(12), sData(13), sData(14), sData(15), sData(16), sData(17), sData(18), sData(19), sData(20), Val(sData(21)), sData(22), sData(23), sData(24), sData(25), sData(26))

                    End If
                ElseIf chupe = 1 Then
                    If Val(sData(21)) = 1 Then
                        Lreports.dbhResult.Rows.Add(sData(0), sData(1), sData(2), sData(3), sData(4), sData(5), sData(6), sData(7), sData(8), sData(9), sData(10), sData(11), sData(12), sData(13), sData(14), sData(15), sData(16), sData(17), sData(18), sData(19), sData(20), Val(sData(21)), sData(22), sData(23), sData(24), sData(25), sData(26))
                    End If
                ElseIf chupe = 2 Then
                    Lreports.dbhResult.Rows.Add(sData(0), sData(1), sData(2), sData(3), sData(4), sData(5), sData(6), sData(7), sData(8), sData(9), sData(10), sData(11), sData(12), sData(13), sData(14), sData(15), sData(16), sData(17), sData(18), sData(19), sData(20), Val(sData(21)), sData(22), sData(23), sData(24), sData(25), sData(26))

                End If


            End While


        Catch ex As Exception
            ' A read error, including a missing file, ends that file's loop but not the method;
            ' rows already added stay in the grid.
            errnum = 1
        Finally
            FileClose(1)
        End Try
        ' The fMTP-IN file is always read next; its rows are appended with the same chupe filter
        ' but without the tax adjustment.
        ruta = RGlobaL & Empfolder & "Data\fMTP-IN" & nfile & ".Res"
        Try
            FileOpen(1, ruta, OpenMode.Input)
            While Not EOF(1)
                Dim sData(22) As String
                lineas.Length = 0
                lineas.Append(LineInput(1))
                sData = Split(lineas.ToString & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab, vbTab)
                If chupe = 0 Then
                    If Val(sData(21)) <> 1 Then
                        Lreports.dbhResult.Rows.Add(sData(0), sData(1), sData(2), sData(3), sData(4), sData(5), sData(6), sData(7), sData(8), sData(9), sData(10), sData(11), sData(12), sData(13), sData(14), sData(15), sData(16), sData(17), sData(18), sData(19), sData(20), Val(sData(21)), sData(22), sData(23), sData(24), sData(25), sData(26))

                    End If
                ElseIf chupe = 1 Then
                    If Val(sData(21)) = 1 Then
                        Lreports.dbhResult.Rows.Add(sData(0), sData(1), sData(2), sData(3), sData(4), sData(5), sData(6), sData(7), sData(8), sData(9), sData(10), sData(11), sData(12), sData(13), sData(14), sData(15), sData(16), sData(17), sData(18), sData(19), sData(20), Val(sData(21)), sData(22), sData(23), sData(24), sData(25), sData(26))
                    End If
                ElseIf chupe = 2 Then
                    Lreports.dbhResult.Rows.Add(sData(0), sData(1), sData(2), sData(3), sData(4), sData(5), sData(6), sData(7), sData(8), sData(9), sData(10), sData(11), sData(12), sData(13), sData(14), sData(15), sData(16), sData(17), sData(18), sData(19), sData(20), Val(sData(21)), sData(22), sData(23), sData(24), sData(25), sData(26))

                End If

            End While


        Catch ex As Exception
            errnum = 1
        Finally
            FileClose(1)
        End Try
        ' errnum is only ever 0 or 1 here, so the result depends solely on the row count: if the
        ' first file fails and the second adds one row, the method returns True.
        If errnum < 2 Then
            If Lreports.dbhResult.RowCount > 0 Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function
End Class
