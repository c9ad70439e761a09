' Part of the employee form: it keeps payroll history as tab-separated lines in one text file per
' key, handles the edit, delete and cancel toolbar actions, limits keystrokes in the salary and
' bonus inputs, and sets up a pay receipt. The salary flows from the chosen cmbsueldo entry
' through ajustarSueldoI into txtsueldo, then through ajustarPeriodo into txtquincena, and
' PrepararlosDataRecibovisible copies it into lblsueldobas. Abrir_Nomina and Reportar_Nomina build
' the same file path and both use file number 1, so they must not run at the same time. The edit,
' delete and prepare handlers share the same guards on txtrif, tlsalvar and lblestado.
Imports MySql.Data.MySqlClient
Partial Public Class empleados
    Inherits System.Windows.Forms.Form

    Private Function Abrir_Nomina(ByVal nido As String) As Boolean
        ' Slashes are removed so that a key containing them becomes part of a file name, exactly
        ' as Reportar_Nomina builds it.
        nido = Replace(Trim(nido), "/", "")
        ' Columns are rebuilt on every call, so the headers show the current Mone, IDpais and
        ' deduction captions rather than those in force when the lines were written.
        dbnomina.Columns.Clear()
        dbnomina.Columns.Add(0, "Fecha")
        dbnomina.Columns.Add(1, "Periodo")
        dbnomina.Columns.Add(2, "Nombre")
        dbnomina.Columns.Add(3, IDpais.ToString)
        dbnomina.Columns.Add(4, "Sueldo Base " & Mone.ToString)
        dbnomina.Columns.Add(5, "Periodo de Pago")
        dbnomina.Columns.Add(6, "Pago Periodo " & Mone.ToString)
        dbnomina.Columns.Add(7, "Horas Ext")
        dbnomina.Columns.Add(8, "Total H. Ext " & Mone.ToString)
        dbnomina.Columns.Add(9, "D. Feriados")
        dbnomina.Columns.Add(10, "Total D. Feri." & Mone.ToString)
        dbnomina.Columns.Add(11, "D y H Bono Alim.")
        dbnomina.Columns.Add(12, "Total Bono Alim." & Mone.ToString)
        dbnomina.Columns.Add(13, "Comisiones " & Mone.ToString)
        dbnomina.Columns.Add(14, "Bonificación A " & Mone.ToString)
        dbnomina.Columns.Add(15, "Bonificación B " & Mone.ToString)
        dbnomina.Columns.Add(16, "Total Cargos " & Mone.ToString)
        dbnomina.Columns.Add(17, "Prestamos " & Mone.ToString)
        dbnomina.Columns.Add(18, "D y H Faltados")
        dbnomina.Columns.Add(19, "Total D y H Falt. " & Mone.ToString)
        ' Columns 20 to 27 take their header from the deduction checkbox caption plus its
        ' percentage label. Column 28 shows chkprv9 with the currency instead of a percentage.
        dbnomina.Columns.Add(20, chkprv1.Text & " " & lblnv1.Text & " %")
        dbnomina.Columns.Add(21, chkprv2.Text & " " & lblnv2.Text & " %")
        dbnomina.Columns.Add(22, chkprv3.Text & " " & lblnv3.Text & " %")
        dbnomina.Columns.Add(23, chkprv4.Text & " " & lblnv4.Text & " %")
        dbnomina.Columns.Add(24, chkprv5.Text & " " & lblnv5.Text & " %")
        dbnomina.Columns.Add(25, chkprv6.Text & " " & lblnv6.Text & " %")
        dbnomina.Columns.Add(26, chkprv7.Text & " " & lblnv7.Text & " %")
        dbnomina.Columns.Add(27, chkprv8.Text & " " & lblnv8.Text & " %")
        dbnomina.Columns.Add(28, chkprv9.Text & " " & Mone.ToString)
        dbnomina.Columns.Add(29, "Total Deducciones " & Mone.ToString)
        dbnomina.Columns.Add(30, "Total Pagado " & Mone.ToString)

        ' Only the amount and count columns are right-aligned. Columns 0 to 3 hold text.
        dbnomina.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(20).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(21).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(22).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(23).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(24).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(25).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(26).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(27).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(28).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(29).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(30).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Both this method and Reportar_Nomina read and write the file RGlobaL & Empfolder &
        ' "Cuentas\NOM_<key>.em1".
        Dim l As String = RGlobaL & Empfolder & "Cuentas\NOM_" & nido & ".em1"
        dbnomina.Rows.Clear()
        Try


            ' If the file does not exist, FileOpen throws, the Catch runs, and the method returns
            ' False with the grid left empty.
            FileOpen(1, l, OpenMode.Input)

            Do Until EOF(1)

                Dim t1(36) As String
                ' Six "0" fields are added to each line before splitting, so a line with at least
                ' 25 fields can still be indexed up to t1(30). For example, a 25-field line gets
                ' zeros at indexes 25 to 30. A line shorter than that throws and makes the whole
                ' load return False.
                t1 = Split(LineInput(1) & vbTab & 0 & vbTab & 0 & vbTab & 0 & vbTab & 0 & vbTab & 0 & vbTab & 0, vbTab)
                ' File fields are reordered into grid columns. Fields 28 and 29 fill Bonificación
                ' A and B (columns 14 and 15), and fields 14 to 22 move to columns 16 to 24. Field
                ' 30 fills the chkprv9 column, and fields 23 and 24 become Total Deducciones and
                ' Total Pagado.
                dbnomina.Rows.Add(t1(0), t1(1), t1(2), t1(3), t1(4), t1(5), t1(6), t1(7), t1(8), t1(9), t1(10), t1(11), t1(12), t1(13), t1(28), t1(29), t1(14), t1(15), t1(16), t1(17), t1(18), t1(19), t1(20), t1(21), t1(22), t1(25), t1(26), t1(27), t1(30), t1(23), t1(24))

            Loop

            ' Totals are computed only after every row has been added.
            SumaNomina()
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try
    End Function
    ''' <summary>
    ''' Appends one record line to the same per-key file that Abrir_Nomina reads. Append mode
    ''' creates the file if it does not exist yet.
    ''' </summary>
    Public Function Reportar_Nomina(ByVal nido As String, ByVal trama As String) As Boolean
        nido = Replace(Trim(nido), "/", "")
        Dim l As String = RGlobaL & Empfolder & "Cuentas\NOM_" & nido & ".em1"
        ' In VB, comparing a String with Nothing using = is also true for "", so an empty record
        ' is rejected as well.
        If trama = Nothing Then Return False
        Try


            FileOpen(1, l, OpenMode.Append)
            PrintLine(1, trama)
            Return True
        Catch ex As Exception
            Return False
        Finally
            FileClose(1)

        End Try
    End Function

    ''' <summary>
    ''' The Focused check makes calsuma run only for user typing, not when the code itself sets the
    ''' text.
    ''' </summary>
    Private Sub txs1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsueldobase.TextChanged
        If txtsueldobase.Focused = True Then
            calsuma()
        End If

    End Sub

    Private Sub txbono1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txbono1.KeyPress
        ' A dot or comma is first passed through Cambiadecimales, and the result is turned back
        ' into a character. After that, only digits, Backspace, Enter, comma and dot are let
        ' through. Any other key is cancelled by setting KeyChar to Nothing.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", Chr(8)
            Case vbCr, ",", "."

            Case Else
                e.KeyChar = Nothing
        End Select
        ' Enter moves focus to the second bonus field.
        If e.KeyChar = vbCr Then txbono2i.Focus()
    End Sub

    Private Sub txbono2i_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txbono2i.KeyPress
        ' Uses the same filtering as txbono1. Enter moves to btnadd only when that button is
        ' enabled.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", Chr(8)
            Case vbCr, ",", "."

            Case Else
                e.KeyChar = Nothing
        End Select
        If e.KeyChar = vbCr Then
            If btnadd.Enabled = True Then btnadd.Focus()
        End If
    End Sub
    Private Sub nd1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ndiasxsemana.KeyPress
        If e.KeyChar = vbCr Then nhorasxdia.Focus()
    End Sub

    ''' <summary>
    ''' Guarded by Focused, like the salary text box, so values set by code do not trigger calsuma.
    ''' </summary>
    Private Sub nd1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ndiasxsemana.ValueChanged
        If ndiasxsemana.Focused = True Then
            calsuma()
        End If

    End Sub

    Private Sub btcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlcancel.Click
        ' Locks the inputs, leaves edit or new mode (nuevo = 0), returns to the first tab, then
        ' clears the employee fields and the receipt.
        Bloq(True)
        nuevo = 0
        TabC3.SelectTab(0)
        lblestado.Text = "Proceso Cancelado"
        If nuevo = 0 Then
            Lclear()
            ClearReciboE()
            iconosact(False)

            tlnuevoemp.Enabled = True
        Else
            iconosact(True)

        End If


    End Sub

    ''' <summary>
    ''' All of these guards must pass: an employee is loaded, no save is pending, no receipt is
    ''' being prepared, the profile is not being configured, and Legaliza succeeds.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tleditemp.Click
        If txtrif.Text = "" Then Exit Sub
        If tlsalvar.Enabled = True Then Exit Sub
        If lblestado.Text = "Preparando Recibo" Then Exit Sub
        If tlmodifperfil.Enabled = False Then
            MsgBox("No puede ejecutar ningún cambio mientras se configura el perfil del módulo", MsgBoxStyle.Exclamation, "Perfil en configuración")
            Exit Sub
        End If
        If Not Legaliza() Then Exit Sub
        lblestado.Text = "Modificar Empleado"
        ' Keeps the identifier as it was before editing, so it is still available if txtrif is
        ' changed during the edit.
        txtrif.Tag = txtrif.Text
        ' nuevo = 2 marks edit mode, as opposed to 0 for idle.
        nuevo = 2
        TabC3.SelectTab(0)
        Bloq(False)
        Dim volvercuentas As String
        volvercuentas = cmbsueldo.Text
        ' Listar_Sueldos refills the combo, which would lose the current choice, so the saved text
        ' is put back right after.
        Listar_Sueldos() : cmbsueldo.Text = volvercuentas
        txtnombre.Focus()

        Me.Text = "Empleados - Editando a: " & txtnombre.Text & " " & txtrif.Text
        iconosact(False)

    End Sub


    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlkillemp.Click
        Dim nombre2 As String


        If txtrif.Text = "" Then Exit Sub
        If tlsalvar.Enabled = True Then Exit Sub
        If lblestado.Text = "Preparando Recibo" Then Exit Sub
        nombre2 = MsgBox("¿Desea Eliminar este Empleado?" & vbCrLf & txtnombre.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Empleado")
        If nombre2 = vbNo Then Exit Sub
        ' HRespA is reset before Seguro(73, "") so that a True value left from an earlier check
        ' cannot authorize this delete. The row is deleted only if HRespA is True afterwards.
        HRespA = False
        Seguro(73, "")

        If HRespA = True Then
            ' EscapeString escapes quotes in the identifier before it is placed inside the SQL
            ' string literal.
            If CrearVarios("DELETE FROM employes where emrif ='" & MySqlHelper.EscapeString(txtrif.Text) & "'") = True Then
                MsgBox("¡Empleado Eliminado Satisfactoriamente!", MsgBoxStyle.Information, "Eliminación de Empleados")
                ' After a successful delete, the lookup and the employee list are refreshed and
                ' the toolbar is reset.
                FindEmploy(txtrif.Text)
                Listar_Empleados("")
                iconosact(False)

                tlnuevoemp.Enabled = True


            Else
                MsgBox("¡Petición no realizada!", MsgBoxStyle.Information, "Error al Eliminar")

            End If

        End If
    End Sub
    Private Sub cmbsueldo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbsueldo.KeyPress
        ' Every key except Enter is cancelled, so the value can only be chosen from the list.
        ' Enter moves focus on to cmbperiodo.
        Select Case e.KeyChar
            Case vbCr


            Case Else

                e.KeyChar = Nothing

        End Select
        If e.KeyChar = vbCr Then cmbperiodo.Focus()
    End Sub
    Sub ajustarSueldoI(ByVal datt As String)

        ' The text is expected to look like "id-description". Adding "-" guarantees that data(0)
        ' exists: "12-Operador" gives "12", and a value without a dash still yields the whole
        ' text. A non-numeric id gives Val = 0, and the method stops.
        Dim data As String() = Split(datt & "-", "-")
        If Val(data(0)) = 0 Then Exit Sub
        If GetSueldosID(data(0)) = False Then Exit Sub
        ' Runs only after GetSueldosID returns True, and copies txtsueldobase into txtsueldo.
        txtsueldo.Text = txtsueldobase.Text

    End Sub
    Private Sub cmbsueldo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbsueldo.SelectedIndexChanged
        ajustarSueldoI(cmbsueldo.Text)
        ajustarPeriodo()
    End Sub
    ''' <summary>
    ''' Turns the monthly salary in txtsueldo into the amount per pay period, rounded to decTot
    ''' places. For a salary of 1300: Semanal gives 1300 × 12 / 52 = 300, Quincenal gives 650, and
    ''' Mensual gives 1300 unchanged.
    ''' </summary>
    Sub ajustarPeriodo()

        If cmbperiodo.Text = "Semanal" Then
            If IsNumeric(txtsueldo.Text) = True Then txtquincena.Text = Math.Round((CDbl(txtsueldo.Text) * 12) / 52, decTot)

            Exit Sub
        End If
        If cmbperiodo.Text = "Quincenal" Then
            If IsNumeric(txtsueldo.Text) = True Then txtquincena.Text = Math.Round(CDbl(txtsueldo.Text) / 2, decTot)

            Exit Sub
        End If
        If cmbperiodo.Text = "Mensual" Then
            If IsNumeric(txtsueldo.Text) = True Then txtquincena.Text = txtsueldo.Text

            Exit Sub
        End If
        ' Any other period text is replaced with "Quincenal" and half the salary is used. A
        ' non-numeric salary leaves txtquincena unchanged.
        cmbperiodo.Text = "Quincenal"

        If IsNumeric(txtsueldo.Text) = True Then txtquincena.Text = Math.Round(CDbl(txtsueldo.Text) / 2, decTot)

    End Sub
    Sub Plantillar()
        ' Captions are cut to 25 characters. Only deductions 1 to 8 are renamed here; chkprv9
        ' keeps its own caption.
        chkprv1.Text = Microsoft.VisualBasic.Left(tx1.Text, 25)
        chkprv2.Text = Microsoft.VisualBasic.Left(tx2.Text, 25)
        chkprv3.Text = Microsoft.VisualBasic.Left(tx3.Text, 25)
        chkprv4.Text = Microsoft.VisualBasic.Left(tx4.Text, 25)
        chkprv5.Text = Microsoft.VisualBasic.Left(tx5.Text, 25)
        chkprv6.Text = Microsoft.VisualBasic.Left(tx6.Text, 25)
        chkprv7.Text = Microsoft.VisualBasic.Left(tx7.Text, 25)
        chkprv8.Text = Microsoft.VisualBasic.Left(tx8.Text, 25)
    End Sub
    ''' <summary>
    ''' For each checked deduction among 1 to 5 and 9, copies its caption and rate onto the receipt
    ''' labels. Unchecked ones keep their previous label text, and deductions 6 to 8 are not copied
    ''' here.
    ''' </summary>
    Private Sub PrepararlosDataRecibovisible()
        If chkprv1.CheckState = CheckState.Checked Then
            lblvalor1.Text = chkprv1.Text
            lblnv1.Text = txp1.Text
        End If
        If chkprv2.CheckState = CheckState.Checked Then
            lblvalor2.Text = chkprv2.Text
            lblnv2.Text = txp2.Text
        End If
        If chkprv3.CheckState = CheckState.Checked Then
            lblvalor3.Text = chkprv3.Text
            lblnv3.Text = txp3.Text
        End If
        If chkprv4.CheckState = CheckState.Checked Then
            lblvalor4.Text = chkprv4.Text
            lblnv4.Text = txp4.Text
        End If
        If chkprv5.CheckState = CheckState.Checked Then
            lblvalor5.Text = chkprv5.Text
            lblnv5.Text = txp5.Text
        End If
        If chkprv9.CheckState = CheckState.Checked Then
            lblvalor9.Text = chkprv9.Text
            lblnv9.Text = txtislr.Text
        End If


        lblsueldobas.Text = txtquincena.Text

    End Sub
    Private Sub BtnPrepara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlPrepararpagos.Click
        If txtrif.Text = "" Then Exit Sub
        If tlsalvar.Enabled = True Then Exit Sub
        If lblestado.Text = "Preparando Recibo" Then Exit Sub
        If tlmodifperfil.Enabled = False Then
            MsgBox("No puede ejecutar ningún cambio mientras se configura el perfil del módulo", MsgBoxStyle.Exclamation, "Perfil en configuración")
            Exit Sub
        End If
        ' Setting lblestado to "Preparando Recibo" is what the edit, delete and prepare guards
        ' check, so it blocks those actions until the receipt is finished or cancelled.
        TabC3.SelectTab(1)
        BloquearPanelesdeRecibo(True)
        tlPrepararpagos.Enabled = False
        lblestado.Text = "Preparando Recibo"
        Btnpagar1.Enabled = True
        btnnocancel.Enabled = True
        deldate.Enabled = True
        aldate.Enabled = True
        ' Period dates are set first, then the receipt is cleared and its labels filled, so
        ' SumarReciboE totals fresh values.
        CalculoelPeriodo(txtFechaPeriA.Text)
        ClearReciboE()
        Me.Text = "Empleados - Preparar pago a: " & txtnombre.Text & " " & txtrif.Text
        PrepararlosDataRecibovisible()
        SumarReciboE()
        deldate.Focus()

    End Sub
    ''' <summary>
    ''' Fills deldate and aldate for the next period. It uses lblfecaja on the main form when no
    ''' date is given, and treats a TXTPERIODITO of 0 as 1.
    ''' </summary>
    Sub CalculoelPeriodo(ByVal lafechacalculo As String)
        If lafechacalculo = "" Then lafechacalculo = main.lblfecaja.Text
        If Val(TXTPERIODITO.Text) = 0 Then TXTPERIODITO.Text = 1


        If cmbperiodo.Text = "Mensual" Then
            Dim fechaphp2 As Date = eformatTime(lafechacalculo)
            ' The date is built as a day-first string "01/month/year", so CDate must read it under
            ' a culture that puts the day first.
            deldate.Value = CDate("01/" & fechaphp2.Month & "/" & fechaphp2.Year)
            aldate.Value = fin_del_Mes(fechaphp2)
            ' Mensual covers the whole month of the given date. A new month resets txtacumulamonth
            ' to 0.
            lblperiodo.Text = "1" : txtacumulamonth.Text = 0
            Exit Sub
        End If
        If cmbperiodo.Text = "Quincenal" Then
            ' When the previous period was 1, the second half runs from day 16 to the end of the
            ' same month and becomes period 2.
            If Val(TXTPERIODITO.Text) = 1 Then
                Dim fechaphp2 As Date = eformatTime(lafechacalculo)
                deldate.Value = CDate("16/" & fechaphp2.Month & "/" & fechaphp2.Year)
                aldate.Value = fin_del_Mes(fechaphp2)
                lblperiodo.Text = "2"
            Else
                Dim fechaphp2 As Date = eformatTime(lafechacalculo)
                ' Otherwise, 15 days are added to reach the following half. For example, day 20
                ' plus 15 lands in the next month, so the period becomes days 1 to 15 of that
                ' month, numbered 1, with the accumulator reset.
                Dim phpdate As Date = DateAdd(DateInterval.Day, 15, fechaphp2)
                deldate.Value = CDate("01/" & phpdate.Month & "/" & phpdate.Year)
                aldate.Value = CDate("15/" & phpdate.Month & "/" & phpdate.Year)
                lblperiodo.Text = "1" : txtacumulamonth.Text = 0
            End If
            Exit Sub
        End If
        If cmbperiodo.Text = "Semanal" Then
            deldate.Text = lafechacalculo
            ' For weekly pay, the period count restarts at 1 after period 4, with the accumulator
            ' reset. Otherwise lblperiodo goes up by one.
            If Val(TXTPERIODITO.Text) = 4 Then
                lblperiodo.Text = "1" : txtacumulamonth.Text = 0
            Else
                lblperiodo.Text = Val(lblperiodo.Text) + 1
            End If

            ' The weekly period ends 7 days after deldate.
            Dim phpdate As Date = DateAdd(DateInterval.Day, 7, deldate.Value)
            aldate.Value = phpdate
            Exit Sub
        End If

    End Sub

End Class
