' Handles part of the employee form. It filters keystrokes in some combo and numeric boxes,
' recalculates the receipt through SumarReciboE when bonus, tax or checkbox fields change, pays an
' employee's debt, removes a payroll row and rewrites the stored payroll, and edits the
' salary-profile section. The profile editor works as a mode: tlmodifperfil is disabled while it
' is open. Debt payment is refused in that state, and opening or cancelling the editor is refused
' while tlsalvar shows an employee edit in progress. Salary profiles go to the emprofile table
' through CrearVarios or CreatePerfilSueldo, and Listar_Perfiles then reloads the list.
Imports System.ServiceModel
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Partial Public Class empleados
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Enter is the only key let through; every other character is replaced by ChrW(0), so the box
    ''' cannot be typed into. The same rule is repeated for cmcal7 and cmcal8 below.
    ''' </summary>
    Private Sub cmcal6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmcal6.KeyPress
        Select Case e.KeyChar
            Case vbCr
        Case Else
            e.KeyChar = ChrW(0)
        End Select
    End Sub

    Private Sub cmcal7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmcal7.KeyPress
        Select Case e.KeyChar
            Case vbCr
        Case Else
            e.KeyChar = ChrW(0)
        End Select
    End Sub

    Private Sub cmcal8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmcal8.KeyPress
        Select Case e.KeyChar
            Case vbCr
        Case Else
            e.KeyChar = ChrW(0)
        End Select
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        showhelp1("empleados", "")
    End Sub

    ''' <summary>
    ''' Every edit to either bonus box reruns SumarReciboE, so the receipt total follows each
    ''' keystroke.
    ''' </summary>
    Private Sub txtne8_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtbonificacionA.TextChanged
        SumarReciboE()
    End Sub

    Private Sub txtne9_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtbonificacionB.TextChanged
        SumarReciboE()
    End Sub

    ''' <summary>
    ''' A "." or "," is first passed through Cambiadecimales and turned back into a character. The
    ''' Select then keeps only digits, backspace, Enter, comma and period, so whatever
    ''' Cambiadecimales returns must be one of those or it is dropped. txtbonificacionB and txtislr
    ''' use the same filter.
    ''' </summary>
    Private Sub txtne8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbonificacionA.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9"
            Case Chr(8), vbCr, ",", "."
            Case Else
                e.KeyChar = Chr(0)
        End Select
    End Sub

    Private Sub txtne9_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbonificacionB.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9"
            Case Chr(8), vbCr, ",", "."
            Case Else
                e.KeyChar = Chr(0)
        End Select
    End Sub

    ''' <summary>
    ''' The four checkboxes only trigger a recalculation, so whatever they include or exclude is
    ''' decided inside SumarReciboE.
    ''' </summary>
    Private Sub chk9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkprv6.CheckedChanged
        SumarReciboE()
    End Sub

    Private Sub chk10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkprv7.CheckedChanged
        SumarReciboE()
    End Sub

    Private Sub chk11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkprv8.CheckedChanged
        SumarReciboE()
    End Sub

    Private Sub chk12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkprv9.CheckedChanged
        SumarReciboE()
    End Sub

    Private Sub txtislr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtislr.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9"
            Case Chr(8), vbCr, ",", "."
            Case Else
                e.KeyChar = Chr(0)
        End Select
    End Sub

    Private Sub txtislr_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtislr.TextChanged
        SumarReciboE()
    End Sub

    ''' <summary>
    ''' The guards run in order: no employee loaded, an employee edit in progress (tlsalvar
    ''' enabled), a receipt being prepared, or the profile editor open (tlmodifperfil disabled) each
    ''' stop the payment before any prompt is shown.
    ''' </summary>
    Private Sub btnabonar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlabonar.Click
        If txtrif.Text = "" Then Exit Sub
        If tlsalvar.Enabled = True Then Exit Sub
        If lblestado.Text = "Preparando Recibo" Then Exit Sub
        If tlmodifperfil.Enabled = False Then
            MsgBox("No puede ejecutar ningún cambio mientras se configura el perfil del módulo", MsgBoxStyle.Exclamation, "Perfil en configuración")
            Exit Sub
        End If
        ' The debt text is compared with zero after VB's implicit conversion, so a zero or
        ' negative debt ends here without a message.
        If txtdeuda.Text <= 0 Then Exit Sub
        If Legaliza() = False Then Exit Sub
        Dim ask As Short
        ask = (MsgBox("¿Confirme que Desea Abonar o pagar la Deuda de este Empleado?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Abonos y Pagos a Deuda"))
        ' 7 is the MsgBox result for No, so only Yes continues.
        If ask = 7 Then Exit Sub
        ' The current debt is passed twice as an amount, with the till date from main.lblfecaja
        ' and the employee id taken as Val of txtrif. For example, a debt of 250 on employee 1234
        ' sends 250, 250 and 1234.
        PreparaCtrlPagoCobro(10, 1, CDbl(txtdeuda.Text), "Abono a Deuda de Empleado", "", "0", main.lblfecaja.Text, 0, CDbl(txtdeuda.Text), 0, False, CInt(Val(txtrif.Text)), "Abonar a Deuda")
    End Sub

    Private Sub dbhis_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dbhis.MouseClick
    End Sub

    ''' <summary>
    ''' Removes the selected payroll row, then re-sends every remaining row so the stored payroll
    ''' matches the grid.
    ''' </summary>
    Private Sub EliminarRegistroDeNominaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminarRegistroDeNominaToolStripMenuItem.Click
        Dim i As Integer
        If dbnomina.RowCount = 0 Then Exit Sub
        ' slrow2 is set elsewhere; it must still point at a valid row here, as the only check is
        ' that the grid is not empty.
        dbnomina.Rows.RemoveAt(slrow2)
        Dim ex, data As String
        ' The file name joins the two date texts with slashes removed. For example, 01/03/2024 and
        ' 15/03/2024 give NOM_0103202415032024.em1 under the Cuentas folder.
        ex = RGlobaL + Empfolder + "Cuentas\" + "NOM_" + Replace(Trim(date1.Text + date2.Text), "/", "") + ".em1"
        If My.Computer.FileSystem.FileExists(ex) = True Then
            My.Computer.FileSystem.DeleteFile(ex)
        End If
        ' Totals are recomputed after the removal and before rows are re-sent.
        SumaNomina()
        For i = 0 To dbnomina.Rows.Count - 1
            ' Columns are written tab-separated in a fixed order that is not the grid order: 0–13,
            ' 16–24, 29, 30, 25–27, 14, 15, 28. Changing the order changes the layout of every
            ' line stored afterwards.
            data = dbnomina.Item(0, i).Value & vbTab & dbnomina.Item(1, i).Value & vbTab & dbnomina.Item(2, i).Value & vbTab & dbnomina.Item(3, i).Value & vbTab & dbnomina.Item(4, i).Value & vbTab & dbnomina.Item(5, i).Value & vbTab & dbnomina.Item(6, i).Value & vbTab & dbnomina.Item(7, i).Value & vbTab & dbnomina.Item(8, i).Value & vbTab & dbnomina.Item(9, i).Value & vbTab & dbnomina.Item(10, i).Value & vbTab & dbnomina.Item(11, i).Value & vbTab & dbnomina.Item(12, i).Value & vbTab & dbnomina.Item(13, i).Value & vbTab & dbnomina.Item(16, i).Value & vbTab & dbnomina.Item(17, i).Value & vbTab & dbnomina.Item(18, i).Value & vbTab & dbnomina.Item(19, i).Value & vbTab & dbnomina.Item(20, i).Value & vbTab & dbnomina.Item(21, i).Value & vbTab & dbnomina.Item(22, i).Value & vbTab & dbnomina.Item(23, i).Value & vbTab & dbnomina.Item(24, i).Value & vbTab & dbnomina.Item(29, i).Value & vbTab & dbnomina.Item(30, i).Value & vbTab & dbnomina.Item(25, i).Value & vbTab & dbnomina.Item(26, i).Value & vbTab & dbnomina.Item(27, i).Value & vbTab & dbnomina.Item(14, i).Value & vbTab & dbnomina.Item(15, i).Value & vbTab & dbnomina.Item(28, i).Value
            ' Each row is sent with the unstripped date key. Abrir_Nomina is called after each
            ' successful row, not once at the end.
            If Reportar_Nomina(date1.Text + date2.Text, data) = True Then
                Abrir_Nomina(date1.Text + date2.Text)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Enters profile-edit mode. Disabling tlmodifperfil is also the flag btnabonar checks to
    ''' refuse payments meanwhile.
    ''' </summary>
    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles tlmodifperfil.Click
        If tlsalvar.Enabled = True Then
            MsgBox("¡Esta editando un Empleado debe cancelar dicho proceso antes de editar el perfil general!", MsgBoxStyle.Exclamation, "Editar Perfil") : Exit Sub
        End If
        cmdsavelo.Enabled = True
        cmdcancelo.Enabled = True
        tlmodifperfil.Enabled = False
        tlg1.Enabled = True
        gp2.Enabled = True
        tlnew.Enabled = True
        sueldoclear()
        dbsueldoslist.Enabled = True
    End Sub

    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs) Handles cmdsavelo.Click
        ' A positive nuevosueldo means a salary profile is being created or changed, and that must
        ' finish through btnadd before the general profile can be saved.
        If nuevosueldo > 0 Then
            MsgBox("¡Para Crear o modificar un perfil de sueldo utilice el boton añadir!", MsgBoxStyle.Exclamation, "Función Incorrecta") : Exit Sub
        End If
        ' The sixteen fields txp1–txp8 and txa1–txa8 are checked in that order, and focus goes to
        ' the first non-numeric one. Nothing is saved until all pass.
        If Not IsNumeric(txp1.Text) Then
            MsgBox("¡El campo debe ser numérico!", MsgBoxStyle.Exclamation, "Datos incorrectos") : txp1.Focus() : Exit Sub
        End If
        If Not IsNumeric(txp2.Text) Then
            MsgBox("¡El campo debe ser numérico!", MsgBoxStyle.Exclamation, "Datos incorrectos") : txp2.Focus() : Exit Sub
        End If
        If Not IsNumeric(txp3.Text) Then
            MsgBox("¡El campo debe ser numérico!", MsgBoxStyle.Exclamation, "Datos incorrectos") : txp3.Focus() : Exit Sub
        End If
        If Not IsNumeric(txp4.Text) Then
            MsgBox("¡El campo debe ser numérico!", MsgBoxStyle.Exclamation, "Datos incorrectos") : txp4.Focus() : Exit Sub
        End If
        If Not IsNumeric(txp5.Text) Then
            MsgBox("¡El campo debe ser numérico!", MsgBoxStyle.Exclamation, "Datos incorrectos") : txp5.Focus() : Exit Sub
        End If
        If Not IsNumeric(txp6.Text) Then
            MsgBox("¡El campo debe ser numérico!", MsgBoxStyle.Exclamation, "Datos incorrectos") : txp6.Focus() : Exit Sub
        End If
        If Not IsNumeric(txp7.Text) Then
            MsgBox("¡El campo debe ser numérico!", MsgBoxStyle.Exclamation, "Datos incorrectos") : txp7.Focus() : Exit Sub
        End If
        If Not IsNumeric(txp8.Text) Then
            MsgBox("¡El campo debe ser numérico!", MsgBoxStyle.Exclamation, "Datos incorrectos") : txp8.Focus() : Exit Sub
        End If
        If Not IsNumeric(txa1.Text) Then
            MsgBox("¡El campo debe ser numérico!", MsgBoxStyle.Exclamation, "Datos incorrectos") : txa1.Focus() : Exit Sub
        End If
        If Not IsNumeric(txa2.Text) Then
            MsgBox("¡El campo debe ser numérico!", MsgBoxStyle.Exclamation, "Datos incorrectos") : txa2.Focus() : Exit Sub
        End If
        If Not IsNumeric(txa3.Text) Then
            MsgBox("¡El campo debe ser numérico!", MsgBoxStyle.Exclamation, "Datos incorrectos") : txa3.Focus() : Exit Sub
        End If
        If Not IsNumeric(txa4.Text) Then
            MsgBox("¡El campo debe ser numérico!", MsgBoxStyle.Exclamation, "Datos incorrectos") : txa4.Focus() : Exit Sub
        End If
        If Not IsNumeric(txa5.Text) Then
            MsgBox("¡El campo debe ser numérico!", MsgBoxStyle.Exclamation, "Datos incorrectos") : txa5.Focus() : Exit Sub
        End If
        If Not IsNumeric(txa6.Text) Then
            MsgBox("¡El campo debe ser numérico!", MsgBoxStyle.Exclamation, "Datos incorrectos") : txa6.Focus() : Exit Sub
        End If
        If Not IsNumeric(txa7.Text) Then
            MsgBox("¡El campo debe ser numérico!", MsgBoxStyle.Exclamation, "Datos incorrectos") : txa7.Focus() : Exit Sub
        End If
        If Not IsNumeric(txa8.Text) Then
            MsgBox("¡El campo debe ser numérico!", MsgBoxStyle.Exclamation, "Datos incorrectos") : txa8.Focus() : Exit Sub
        End If
        ' CONF_perfil_closed runs before CONF_Perfil_Open. Cancel calls only CONF_Perfil_Open, so
        ' the order here is what separates saving from discarding.
        CONF_perfil_closed()
        CONF_Perfil_Open()
        cmdsavelo.Enabled = False
        cmdcancelo.Enabled = False
        tlmodifperfil.Enabled = True
        gpsueldo.Enabled = False
        tlg1.Enabled = False
        gp2.Enabled = False
        tlnew.Enabled = False
        tlkill.Enabled = False
        tledit.Enabled = False
        sueldoclear()
    End Sub

    ''' <summary>
    ''' Leaves profile-edit mode without calling CONF_perfil_closed, then reloads the profile
    ''' through CONF_Perfil_Open and clears the salary fields.
    ''' </summary>
    Private Sub cmdcancelo_Click(sender As Object, e As EventArgs) Handles cmdcancelo.Click
        If tlsalvar.Enabled = True Then
            MsgBox("¡Esta editando un Empleado, debe cancelar dicho proceso antes de editar el perfil general!", MsgBoxStyle.Exclamation, "Editar Perfil")
            Exit Sub
        End If
        cmdsavelo.Enabled = False
        cmdcancelo.Enabled = False
        tlmodifperfil.Enabled = True
        tlg1.Enabled = False
        gp2.Enabled = False
        tlnew.Enabled = False
        tlkill.Enabled = False
        tledit.Enabled = False
        gpsueldo.Enabled = False
        sueldoclear()
        CONF_Perfil_Open()
    End Sub

    Private Sub btnadd_Click(sender As Object, e As EventArgs) Handles btnadd.Click
        If txtdetallesueldo.Text = "" Then
            MsgBox("¡Debe especificar una descripción válida!", MsgBoxStyle.Exclamation, "Datos incorrectos") : txtdetallesueldo.Focus() : Exit Sub
        End If

        If Not IsNumeric(txtsueldobase.Text) Then
            MsgBox("El Total Sueldo Base debe ser númerico", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txtsueldobase.Focus()
            Exit Sub
        End If
        ' Zero and negative amounts are turned away here.
        If CDbl(txtsueldobase.Text) <= 0 Then
            MsgBox("El Total Sueldo Base debe ser mayor a cero", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txtsueldobase.Focus()
            Exit Sub
        End If

        If Not IsNumeric(txbono1.Text) Then
            MsgBox("El Monto del Bono A debe ser númerico", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txbono1.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txbono2i.Text) Then
            MsgBox("El Monto del Bono B debe ser númerico", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txbono2i.Focus()
            Exit Sub
        End If
        ' gfl records whether the main insert or update succeeded, and msds holds the success text
        ' for the single message shown after both branches.
        Dim gfl As Boolean = False
        Dim msds As String = ""
        ' A positive id in lblidsueldos means an existing profile is updated; zero or non-numeric
        ' text creates a new one.
        If Val(lblidsueldos.Text) > 0 Then
            ' The description is uppercased with apostrophes and hyphens removed, then escaped.
            ' Amounts go through CDbl and have "," replaced by "." for SQL, so "1500,5" under a
            ' comma-decimal culture becomes 1500.5. emprbono3 and emprcount are reset to 0 on
            ' every update.
            If CrearVarios("UPDATE emprofile SET emprdet='" + MySqlHelper.EscapeString(Replace(Replace(txtdetallesueldo.Text.ToUpper, "'", ""), "-", "")) + "',emprtotals=" + Replace(CDbl(txtsueldobase.Text), ",", ".") + ",emprdiasxsemanas=" + CStr(Val(ndiasxsemana.Value)) + ",emprhorasxdia=" + CStr(Val(nhorasxdia.Value)) + ",emprbono1=" + Replace(CDbl(txbono1.Text), ",", ".") + ",emprbono2=" + Replace(CDbl(txbono2i.Text), ",", ".") + ",emprbono3=0,emprcount=0 where emprid=" + CStr(Val(lblidsueldos.Text)) + ";") = True Then
                msds = "¡Sueldo " + txtdetallesueldo.Text + ", Modificado satisfactoriamente!"
                ' Tag is compared with emsueldotxt, so employees whose label equals its first 30
                ' characters are relabelled to match the renamed profile.
                If txtdetallesueldo.Tag <> "" Then
                    ' The new label is id, hyphen, cleaned description; for example, id 4 and
                    ' "sueldo base" give "4-SUELDO BASE". Stripping hyphens from the description
                    ' keeps that separator as the only one. Both sides are cut to 30 characters.
                    Dim joe = CStr(Val(lblidsueldos.Text)) + "-" + Replace(Replace(txtdetallesueldo.Text.ToUpper, "'", ""), "-", "")
                    ' The result of this relabelling is not checked; gfl depends only on the
                    ' profile update.
                    CrearVarios("UPDATE employes SET emsueldotxt='" + MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(joe, 30)) + "' where emsueldotxt='" + MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(CStr(txtdetallesueldo.Tag), 30)) + "';")
                End If
                gfl = True
            Else
                gfl = False
            End If
        Else
            ' New profiles get the uppercased description as typed and zeros for the two trailing
            ' values.
            If CreatePerfilSueldo(txtdetallesueldo.Text.ToUpper, CDbl(txtsueldobase.Text), CInt(Val(ndiasxsemana.Value)), CInt(Val(nhorasxdia.Value)), CDbl(txbono1.Text), CDbl(txbono2i.Text), 0, 0) = True Then
                msds = "¡Sueldo " + txtdetallesueldo.Text + ", Creado satisfactoriamente!"
                gfl = True
            Else
                gfl = False
            End If
        End If
        If gfl = True Then
            MsgBox(msds, MsgBoxStyle.Information, "Resultado Satisfactorio")
        Else
            MsgBox("¡Error al procesar los datos del sueldo: " + txtdetallesueldo.Text + "!", MsgBoxStyle.Information, "Acción fallida")
        End If
        ' The form is reset, the profile list reloaded and btnadd disabled whether the save
        ' succeeded or failed.
        sueldoclear()
        tlnew.Enabled = True
        dbsueldoslist.Enabled = True
        gpsueldo.Enabled = False
        Listar_Perfiles()
        btnadd.Enabled = False
    End Sub

End Class
