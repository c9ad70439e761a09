' Manages salary profiles and the employee list on this form, and prepares and prints pay
' receipts. Profiles are added through CreatePerfilSueldo and loaded by double-clicking a grid
' row. Before a profile is deleted, RevisarInEmployes checks whether any employee refers to it.
' Several handlers share state: nuevosueldo holds the profile editing mode, slrow3 holds the last
' clicked grid row, and lblidsueldos holds the loaded profile id. Most actions return early while
' tlsalvar is enabled or lblestado reads "Preparando Recibo", so they cannot interfere with an
' edit or receipt in progress.
Partial Public Class empleados
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the connection, then reuses the shared myCommand, so its parameters are cleared before
    ''' new ones are bound. Returns False if the connection fails or the insert throws, and closes
    ''' the connection on both the success and the exception path.
    ''' </summary>
    Public Function CreatePerfilSueldo(ByVal emprdet As String, ByVal emprtotals As Double, ByVal emprdiasxsemanas As Int32, ByVal emprhorasxdia As Int32, ByVal emprbono1 As Double, ByVal emprbono2 As Double, ByVal emprbono3 As Double, ByVal emprcount As Int32) As Boolean
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then
            Return False
        End If
        myCommand.Connection = CoN
        myCommand.CommandText = "INSERT INTO emprofile(emprdet,emprtotals,emprdiasxsemanas,emprhorasxdia,emprbono1,emprbono2,emprbono3,emprcount) VALUES (@emprdet,@emprtotals,@emprdiasxsemanas,@emprhorasxdia,@emprbono1,@emprbono2,@emprbono3,@emprcount);"
        myCommand.Parameters.Clear()
        ' Apostrophes and hyphens are removed from the detail. The hyphen is the separator in the
        ' "id-detail" text that the edit and delete handlers build and that RevisarInEmployes
        ' looks up.
        myCommand.Parameters.AddWithValue("@emprdet", Replace(Replace(emprdet, "'", ""), "-", ""))
        myCommand.Parameters.AddWithValue("@emprtotals", emprtotals)
        myCommand.Parameters.AddWithValue("@emprdiasxsemanas", emprdiasxsemanas)
        myCommand.Parameters.AddWithValue("@emprhorasxdia", emprhorasxdia)
        myCommand.Parameters.AddWithValue("@emprbono1", emprbono1)
        myCommand.Parameters.AddWithValue("@emprbono2", emprbono2)
        myCommand.Parameters.AddWithValue("@emprbono3", emprbono3)
        myCommand.Parameters.AddWithValue("@emprcount", emprcount)
        Try
            myCommand.ExecuteNonQuery()
            CN_Close(CoN)
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Resets the profile inputs to defaults of 5 days and 8 hours with empty amounts, then calls
    ''' calsuma once. The focus-guarded change handlers skip these programmatic changes.
    ''' </summary>
    Public Sub sueldoclear()
        nuevosueldo = 0
        Me.txtdetallesueldo.Tag = ""
        lblidsueldos.Text = 0
        txtdetallesueldo.Text = ""
        txtsueldobase.Text = ""
        ndiasxsemana.Value = 5
        nhorasxdia.Value = 8
        txbono1.Text = ""
        txbono2i.Text = ""
        calsuma()
    End Sub
    Private Sub SueldoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SueldoToolStripMenuItem.Click
        btnadd.Enabled = True
        sueldoclear()
        dbsueldoslist.Enabled = False
        gpsueldo.Enabled = True
        ' In this file nuevosueldo is 0 after sueldoclear, 1 for a new profile and 2 for an edit.
        nuevosueldo = 1
        tlnew.Enabled = False
        txtdetallesueldo.Focus()

    End Sub
    Private Sub nh1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles nhorasxdia.KeyPress
        If e.KeyChar = Chr(13) Then
            txbono1.Focus()
        End If
    End Sub

    Private Sub nh1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nhorasxdia.ValueChanged
        ' ContainsFocus is used because a NumericUpDown's inner edit box holds the focus.
        ' Recalculating only while the user is in the control avoids repeat sums when code sets
        ' the value.
        If Me.nhorasxdia.ContainsFocus = True Then
            calsuma()
        End If
    End Sub

    Private Sub txbono1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbono1.TextChanged
        If Me.txbono1.Focused = True Then
            calsuma()
        End If
    End Sub

    Private Sub txbono2i_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txbono2i.TextChanged
        If Me.txbono2i.Focused = True Then
            calsuma()
        End If
    End Sub

    Private Sub txtdetallesueldo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdetallesueldo.KeyPress
        If e.KeyChar = Chr(13) Then
            txtsueldobase.Focus()
        End If
    End Sub

    Private Sub dbsueldoslist_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dbsueldoslist.CellClick
        If dbsueldoslist.RowCount = 0 Then
            Exit Sub
        End If
        ' CellClick and Click both record the row index, so laccion3 knows which row a later
        ' double-click refers to.
        slrow3 = dbsueldoslist.CurrentRow.Index
    End Sub

    Private Sub dbsueldoslist_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dbsueldoslist.Click
        If dbsueldoslist.Rows.Count = 0 Then
            Exit Sub
        End If
        slrow3 = dbsueldoslist.CurrentRow.Index

    End Sub

    Private Sub dbsueldoslist_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dbsueldoslist.DoubleClick
        If dbsueldoslist.Rows.Count = 0 Then
            Exit Sub
        End If
        laccion3()

    End Sub
    ''' <summary>
    ''' Loads the profile whose id is in column 0 of row slrow3. It does nothing while a save is
    ''' pending or a receipt is being prepared. Edit, delete and new are enabled only when
    ''' GetSueldosID reports success.
    ''' </summary>
    Private Sub laccion3()
        If tlsalvar.Enabled = True Then
            Exit Sub
        End If
        If lblestado.Text = "Preparando Recibo" Then
            Exit Sub
        End If

        If GetSueldosID(Val(dbsueldoslist.Item(0, slrow3).Value)) = True Then
            tledit.Enabled = True
            tlkill.Enabled = True
            tlnew.Enabled = True
        End If
    End Sub
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' An id of 0 means no profile is loaded, as set by sueldoclear.
        If Val(lblidsueldos.Text) = 0 Then
            Exit Sub
        End If
        btnadd.Enabled = True
        tlnew.Enabled = False
        tlkill.Enabled = False
        tledit.Enabled = False
        dbsueldoslist.Enabled = False
        gpsueldo.Enabled = True
        nuevosueldo = 2
        ' Stores the pre-edit key, truncated to 30 characters. For example, id 12 with detail
        ' "base" gives "12-BASE".
        txtdetallesueldo.Tag = Microsoft.VisualBasic.Left(Val(lblidsueldos.Text) & "-" & txtdetallesueldo.Text.ToUpper, 30)
        txtdetallesueldo.Focus()
    End Sub

    Private Sub EliminarSueldoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminarSueldoToolStripMenuItem.Click
        If Val(lblidsueldos.Text) = 0 Then
            Exit Sub
        End If
        Dim RR As String

        RR = MsgBox("¿Desea Eliminar el sueldo " & txtdetallesueldo.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Sueldo")
        If RR = vbNo Then
            Exit Sub
        End If

        ' Builds the same id-detail key, truncated to 30 characters, but without uppercasing, and
        ' refuses the delete if an employee matches it.
        If RevisarInEmployes(Microsoft.VisualBasic.Left(Val(lblidsueldos.Text) & "-" & txtdetallesueldo.Text, 30)) = True Then
            MsgBox("¡No puede eliminar este sueldo ya que esta vinculado con algún empleado!", MsgBoxStyle.Exclamation, "Debe Desvincular sueldo de empleado antes de eliminar")
            Exit Sub
        End If

        ' Val turns the label into a number before it is concatenated into the DELETE text.
        If CrearVarios("DELETE FROM emprofile where emprid=" & Val(lblidsueldos.Text) & ";") = True Then
            MsgBox("¡Sueldo Eliminado Satisfactoriamente!", MsgBoxStyle.Information, "Eliminación de Perfiles de Sueldo")
            Listar_Perfiles()
            tlkill.Enabled = False
            sueldoclear()
        Else

            MsgBox("¡Petición no realizada!", MsgBoxStyle.Information, "Error al Eliminar")
        End If
    End Sub
    ''' <summary>
    ''' Returns True only when at least one employees row has emsueldotxt equal to bfind. It returns
    ''' False when nothing matches, and also when the connection or the query fails.
    ''' </summary>
    Function RevisarInEmployes(ByVal bfind As String) As Boolean
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then
            Return False
        End If
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select emsueldotxt from employes where emsueldotxt=@bfind;"
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@bfind", bfind)
        myAdapter.SelectCommand = myCommand
        Try
            myAdapter.Fill(myData)
            Dim sale As Boolean = False
            If myData.Rows.Count > 0 Then sale = True
            CN_Close(CoN)
            Return sale
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try

    End Function

    Private Sub NumericUpDown1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ndiasbonoB.ValueChanged
        SumarReciboE()
    End Sub

    Private Sub chkdiasbonob_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkdiasbonob.CheckedChanged
        ' Unchecking resets the day count to 0. If the count was not already 0, this raises
        ' ndiasbonoB.ValueChanged, so SumarReciboE recalculates the receipt without the bonus
        ' days.
        If chkdiasbonob.CheckState = CheckState.Checked Then
            ndiasbonoB.Enabled = True
        Else
            ndiasbonoB.Enabled = False
            ndiasbonoB.Value = 0
        End If
    End Sub
    Private Sub btnimprimirrecibo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnimprimirrecibo.Click
        ' Printing is allowed only after payment is no longer pending (Btnpagar1 disabled) and no
        ' save is open.
        If Btnpagar1.Enabled = True Then
            Exit Sub
        End If
        If tlsalvar.Enabled Then
            Exit Sub
        End If
        ' The charge and deduction labels are refilled first, so they are current when
        ' Print_Recibo(True) runs.
        PreprarDatosRecibo()
        Print_Recibo(True)

    End Sub
    ''' <summary>
    ''' Packs the receipt values into two "£"-separated strings with no field names. lbltcargos gets
    ''' 18 charge values and lbltdeduc gets 23 deduction values. Because values are found only by
    ''' position, adding, removing or reordering one shifts every later value.
    ''' </summary>
    Public Sub PreprarDatosRecibo()

        lbltcargos.Text = txtquincena.Text & "£" & nhorasextrasf.Value & "£" & lbltothorasestrasf.Text & "£" & nhorasextrasad.Value & "£" & lbltothorasadic.Text & "£" & ndiasferi.Value & "£" & lbltotdiasfer.Text & "£" & ndiasbonoA.Value & "£" & lbltotdiasbonoa.Text & "£" & nhorasbonoA.Value & "£" & lbltothorasbonoa.Text & "£" & txtcomisionesAll.Text & "£" & ndiasbonoB.Value & "£" & lbltotdiasbonoB.Text & "£" & ndiasadic.Value & "£" & lbltotdiasadic.Text & "£" & txtbonificacionA.Text & "£" & txtbonificacionB.Text

        ' After debt, missed days and missed hours, nine pairs follow, each giving a lblnvN text
        ' and then its lbltotvalorN total.
        lbltdeduc.Text = txtdescuentadeuda.Text & "£" & ndiasfaltados.Value & "£" & lbltotdiasfalta.Text & "£" & nhorasfaltadas.Value & "£" & lbltothorasfalta.Text & "£" & lblnv1.Text & "£" & lbltotvalor1.Text & "£" & lblnv2.Text & "£" & lbltotvalor2.Text & "£" & lblnv3.Text & "£" & lbltotvalor3.Text & "£" & lblnv4.Text & "£" & lbltotvalor4.Text & "£" & lblnv5.Text & "£" & lbltotvalor5.Text & "£" & lblnv6.Text & "£" & lbltotvalor6.Text & "£" & lblnv7.Text & "£" & lbltotvalor7.Text & "£" & lblnv8.Text & "£" & lbltotvalor8.Text & "£" & lblnv9.Text & "£" & lbltotvalor9.Text
    End Sub
    ''' <summary>
    ''' Enables or disables the receipt panel, the date pickers and the cancel and pay buttons
    ''' together.
    ''' </summary>
    Public Sub BloquearPanelesdeRecibo(ByVal trueo As Boolean)
        pnlrecibo.Enabled = trueo
        deldate.Enabled = trueo
        aldate.Enabled = trueo
        btnnocancel.Enabled = trueo
        Btnpagar1.Enabled = trueo
    End Sub
    Private Sub GroupBox2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ExportarListaDeEmpleadosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarListaDeEmpleadosToolStripMenuItem.Click
        If tlsalvar.Enabled = True Then
            Exit Sub
        End If
        ' With no rows in db1 there is nothing to export, so no dialog is shown.
        If db1.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim file1 As New SaveFileDialog
        file1.Title = "Exportar Listado de Empleados"
        ' The dialog offers .xls or tab-delimited .txt. The chosen file name, including the
        ' selected extension, is passed to ExportarReporteS.
        file1.Filter = "Archivo de Excel (*.xls) |*.xls| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If file1.ShowDialog = Windows.Forms.DialogResult.OK Then
                If ExportarReporteS(db1, "Listado de Empleados", file1.FileName, "") = True Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("¡Imposible exportar información!", MsgBoxStyle.Exclamation, "Exportar")
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ImprimirListaDeEmpeadosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirListaDeEmpeadosToolStripMenuItem.Click
        If tlsalvar.Enabled = True Then
            Exit Sub
        End If
        If lblestado.Text = "Preparando Recibo" Then
            Exit Sub
        End If

        If db1.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim print_r As Boolean = False
        Dim Print1 As New OpcionPrint
        ' The eight arrays run in parallel, with one entry for each index 0 to 7 listed in
        ' ArrSaho. A change to one array must keep all of them the same length.
        Dim ArrSaho() As Int32 = New Int32() {0, 1, 2, 3, 4, 5, 6, 7}
        Dim ArrAhos() As Int32 = New Int32() {80, 250, 100, 100, 100, 200, 100, 100}
        Dim ArrHorp() As Int32 = New Int32() {10, 90, 255, 105, 105, 105, 205, 105}
        Dim ArrBolds() As Int32 = New Int32() {0, 0, 0, 1, 0, 0, 0, 1}
        Dim ArrTotOptS() As String = New String() {"", "", "", "", "", "", "", ""}
        Dim ArrHorpRight() As Int32 = New Int32() {10, 90, 205, 105, 105, 105, 205, 105}

        Print1.MadeReportPrinted(True, db1, db1.Rows.Count - 1, "Listado de Empleados", "", 7, 8, True, ArrSaho, ArrAhos, ArrHorp, ArrBolds, ArrTotOptS, ArrHorpRight, 0, True)


    End Sub

    Private Sub deldate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles deldate.ValueChanged
        ' Only a date the user picks triggers a recalculation; values set by code are ignored.
        If deldate.Focused = False Then
            Exit Sub
        End If
        SumarReciboE()
    End Sub
End Class
