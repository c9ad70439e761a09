' Validates the employee form and saves it to the employes table, either inserting a new row or
' updating an existing one depending on the form-level nuevo flag. Text fields are upper- or
' lower-cased, stripped of single quotes and passed through TextoSql before being concatenated
' into SQL, which CrearVarios runs and reports as succeeded or not. On success the record is
' reloaded with FindEmploy, editing is locked with Bloq, nuevo returns to 0 and the employee list
' is refreshed; a failed check or failed save exits early and leaves the form as it was.
Partial Public Class empleados
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks run in order and stop at the first failure, focusing the control the user must
    ''' correct.
    ''' </summary>
    Private Sub cmdsalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsalvar.Click
        If txtnombre.Text = "" Then
            MsgBox("¡Falta el Nombre del Empleado!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtnombre.Focus()
            Exit Sub
        End If
        If txtrif.Text = "" Then
            MsgBox("¡Falta el " & IDpais.ToString & " del Empleado!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtrif.Focus()
            Exit Sub
        End If
        If txtdir.Text = "" Then
            MsgBox("¡Falta la Dirección del Empleado!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtdir.Focus()
            Exit Sub
        End If
        ' The IsNumeric test must precede the comparison below, because comparing the text with 0
        ' converts it to a number and non-numeric text would throw.
        If Not IsNumeric(txtsueldo.Text) Then
            MsgBox("¡Falta el Monto del Salario Mensual!", MsgBoxStyle.Exclamation, "Datos incompletos")
            cmbsueldo.Focus()
            Exit Sub
        End If
        ' Rejects zero or negative amounts, e.g. "0" or "-5".
        If txtsueldo.Text <= 0 Then
            MsgBox("¡Falta el Monto del Salario Mensual!", MsgBoxStyle.Exclamation, "Datos incompletos")
            cmbsueldo.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtquincena.Text) Then
            MsgBox("¡Falta Especificar el Periodo de Trabajo!", MsgBoxStyle.Exclamation, "Datos incompletos")
            cmbperiodo.Focus()
            Exit Sub
        End If
        If txtquincena.Text <= 0 Then
            MsgBox("¡Falta Especificar el Periodo de Trabajo!", MsgBoxStyle.Exclamation, "Datos incompletos")
            cmbperiodo.Focus()
            Exit Sub
        End If
        ' Blank or non-numeric ISLR text becomes 0, so the comparison below and the later Double
        ' conversions cannot fail on it.
        If Not IsNumeric(txtislr.Text) Then
            txtislr.Text = 0
        End If
        ' And evaluates both sides, which works only because txtislr was made numeric just above.
        If chkprv9.CheckState = CheckState.Checked And txtislr.Text <= 0 Then
            MsgBox("¡Debe especificar un porcentaje de ISLR!", MsgBoxStyle.Exclamation, "Datos incompletos")
            chkprv9.Focus()
            Exit Sub
        End If

        ' An empty address is allowed; a non-empty one must pass checkMail.
        If txtcorreo.Text <> "" Then
            If Not checkMail(txtcorreo) Then
                txtcorreo.Focus()
                Exit Sub
            End If
        End If

        ' With nuevo 1 the code inserts and with 2 it updates; any other value saves nothing but
        ' still runs the locking steps at the end.
        If nuevo = 1 Then
            'NUEVO CONTACTO
            Dim strComando As String = "INSERT INTO employes(emNombre,emrif,emdir,emtelefono,emcorreo,emobserva,emsueldotxt,emperiod,emperi1,emperi2,emfechainicio,emfechaotra,emfechacobro,emfechafalta,emfechavacaciones,emotro,emsueldobase,emdeudaactual,emafavor,emotros,emcostodiario,emdiastrabaj,emdiasextra,emdiasdeuda,emdiasfalse,emseguro,emseguro1,emince,emince1,emrec,emrec1) VALUES ('" & TextoSql(Replace(txtnombre.Text.ToUpper, "'", "")) & "','" & TextoSql(Replace(Replace(Replace(txtrif.Text.ToUpper, ".", ""), "-", ""), "'", "")) & "','" & TextoSql(Replace(txtdir.Text.ToUpper, "'", "")) & "','" & TextoSql(Replace(txttel.Text.ToUpper, "'", "")) & "','" & TextoSql(Replace(txtcorreo.Text.ToLower, "'", "")) & "','" & TextoSql(Replace(txtobserva.Text, "'", "")) & "','" & TextoSql(Strings.Left(cmbsueldo.Text, 30)) & "','" & TextoSql(cmbperiodo.Text) & "','" & TextoSql(txtperiodoAntes.Text) & "','','" & TextoSql(txtfecini.Text) & "','','','','" & TextoSql(TXTFECHAVACACION.Text) & "'," & Replace(CType(txtquincena.Text, Double), ",", ".") & "," & Replace(CType(txtsueldo.Text, Double), ",", ".") & "," & Replace(CType(txtdeuda.Text, Double), ",", ".") & "," & Replace(CType(txtultimopagoS.Text, Double), ",", ".") & "," & Replace(CType(txtdiasfaltados.Text, Double), ",", ".") & "," & Replace(CType(txtHorasDescon.Text, Double), ",", ".") & "," & chkprv1.CheckState & "," & chkprv2.CheckState & "," & chkprv3.CheckState & "," & chkdivide.CheckState & "," & chkprv4.CheckState & "," & chkprv5.CheckState & "," & 0 & "," & chkprv9.CheckState & "," & Replace(CType(txtislr.Text, Double), ",", ".") & "," & 0 & ");"
            ' In the INSERT built above, numbers go through Double and then have commas replaced
            ' by dots, so a comma-decimal value such as 1500,5 is written as 1500.5. The RIF loses
            ' dots and hyphens, so V-12.345.678 is stored as V12345678. Several date and text
            ' columns are written empty, and two numeric columns are written as 0.
            If CrearVarios(strComando) Then
                MsgBox("Empleado Creado satisfactoriamente", MsgBoxStyle.Information, "Empleados")
                ' Reloads the saved employee by the RIF as typed, before cleaning.
                FindEmploy(txtrif.Text)
            Else
                MsgBox("¡Imposible Guardar Datos!", MsgBoxStyle.Information, "¡Existe algún valor incorrecto!")
                Exit Sub
            End If
        ElseIf nuevo = 2 Then
            'ACTUALIZAR CONTACTO EXISTENTE
            If CrearVarios("UPDATE employes SET emNombre='" & TextoSql(Replace(txtnombre.Text.ToUpper, "'", "")) & "',emrif='" & TextoSql(Replace(Replace(Replace(txtrif.Text.ToUpper, ".", ""), "-", ""), "'", "")) & "',emdir='" & TextoSql(Replace(txtdir.Text.ToUpper, "'", "")) & "',emtelefono='" & TextoSql(Replace(txttel.Text.ToUpper, "'", "")) & "',emcorreo='" & TextoSql(Replace(txtcorreo.Text.ToLower, "'", "")) & "',emobserva='" & TextoSql(Replace(txtobserva.Text.ToUpper, "'", "")) & "',emsueldotxt='" & TextoSql(Strings.Left(cmbsueldo.Text, 30)) & "'," & "emperiod='" & TextoSql(cmbperiodo.Text) & "',emfechainicio='" & TextoSql(txtfecini.Text) & "',emotro=" & Replace(CType(txtquincena.Text, Double), ",", ".") & ",emsueldobase=" & Replace(CType(txtsueldo.Text, Double), ",", ".") & ",emdiastrabaj=" & chkprv1.CheckState & ",emdiasextra=" & chkprv2.CheckState & ",emdiasdeuda=" & chkprv3.CheckState & ",emdiasfalse=" & chkdivide.CheckState & ",emseguro=" & chkprv4.CheckState & ",emseguro1=" & chkprv5.CheckState & ",emince=" & Val(TXTPERIODITO.Text) & ",emince1=" & chkprv9.CheckState & ",emrec=" & Replace(CType(txtislr.Text, Double), ",", ".") & ",emfechavacaciones='" & TextoSql(TXTFECHAVACACION.Text) & "' where emrif ='" & TextoSql(Convert.ToString(txtrif.Tag)) & "';") Then
                ' The UPDATE matches the row by txtrif.Tag rather than the edited text, so the RIF
                ' can change. Unlike the insert, it leaves the debt and balance columns untouched
                ' and writes emince from Val(TXTPERIODITO.Text).
                MsgBox("Empleado Modificado satisfactoriamente", MsgBoxStyle.Information, "Empleados")
                FindEmploy(txtrif.Text)
            Else
                MsgBox("¡Imposible Guardar Datos!", MsgBoxStyle.Information, "¡Existe algún valor incorrecto!")
                Exit Sub
            End If
        End If
        'BLOQUEAR DATOS
        Bloq(True)
        ' Clearing nuevo means another save click will neither insert nor update until a mode is
        ' set again.
        nuevo = 0
        TabC3.SelectTab(0)
        lblestado.Text = "Empleado Almacenado"
        Call Listar_Empleados("") 'LISTADO
        Text = "Nómina de Empleados"
        ' Toolbar actions are enabled only when a RIF is present.
        If txtrif.Text <> "" Then iconosact(True)
    End Sub

    Private Shared Function TextoSql(ByVal valor As String) As String
        ' If(valor, "") turns Nothing into an empty string before EscapeString escapes quotes and
        ' other special characters.
        Return Global.MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(valor, ""))
    End Function

End Class
