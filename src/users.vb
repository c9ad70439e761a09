Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Public Class users
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Mode flag shared by the edit handlers: mnunuevo_Click sets it to 10 for a new user, and
    ''' mnudmo_Click, cmdcancel_Click and a finished save set it to 0. cmdsalvar_Click issues an
    ''' INSERT only when it is 10 and an UPDATE otherwise.
    ''' </summary>
    Dim crear1 As Short
    ''' <summary>
    ''' True only after cargarUsers has filled LVw1 without an exception. It is reset at the start
    ''' of every load, so a failed reload never leaves an earlier True behind for user1_FormClosing
    ''' to trust.
    ''' </summary>
    Dim listaLeida As Boolean
    Private Sub User1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' The six role captions added below must match, letter for letter, the strings compared in
        ' DevPermiso, cmdsalvar_Click and Listarprivilegios. A caption spelled differently would
        ' fall into their default branches.
        Label4.BackColor = MyColorDordaBex
        cmbmasteR.Items.Add("Acceso total")
        cmbmasteR.Items.Add("Administrador")
        cmbmasteR.Items.Add("Auditor")
        cmbmasteR.Items.Add("Usuario")
        cmbmasteR.Items.Add("Usuario Avanzado")
        cmbmasteR.Items.Add("Soporte")

        Call cargarUsers()
    End Sub
    ''' <summary>
    ''' Reloads LVw1 from the usuarios table. When ConectaLe returns False it leaves at once, so the
    ''' list keeps whatever it showed before and listaLeida stays False.
    ''' </summary>
    Private Sub cargarUsers()
        Dim i As Integer
        Dim contraseña As String

        Dim midescriptor As Correo
        ' Reset before the connection attempt so that both early exits (failed connection or
        ' failed query) leave the flag False.
        listaLeida = False
        Dim elegido As Boolean = ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal)
        If elegido = False Then
            Exit Sub
        End If

        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select user, password, permisos, logsg, logsr from usuarios order by user asc;"

        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            ' Clear drops the columns as well as the items, which is why all four columns are
            ' added again on every load instead of piling up duplicates.
            LVw1.Clear()
            LVw1.Items.Clear()
            LVw1.GridLines = True
            LVw1.View = View.Details
            LVw1.Columns.Add("Usuarios", 250, HorizontalAlignment.Left)
            LVw1.Columns.Add("Privilegios", 250, HorizontalAlignment.Left)
            ' The two zero-width columns keep the password text and the permission string out of
            ' sight. LVw1_Click reads them back by position, as SubItems(2) and SubItems(3), so
            ' the column order here must not change.
            LVw1.Columns.Add("Pasword", 0, HorizontalAlignment.Left)
            LVw1.Columns.Add("Permisologia", 0, HorizontalAlignment.Left)
            LVw1.SmallImageList = IM1
            LVw1.LargeImageList = IM1
            ' Row index i is also the item index, because the list was emptied just above and each
            ' row adds exactly one item.
            For i = 0 To myData.Rows.Count - 1
                LVw1.Items.Add(myData.Rows(i).Item("user").ToString, 0)
                ' Val turns an empty or non-numeric logsg into 0, and DevPermiso's default branch
                ' then shows that row as "Acceso total".
                LVw1.Items(i).SubItems.Add(DevPermiso(Val(myData.Rows(i).Item("logsg").ToString)))
                ' A value with a leading "%" has that character removed before it goes to
                ' DesEncriptarCadena. For example, "%abc" is passed as "abc". Any other value is
                ' passed whole.
                If Microsoft.VisualBasic.Left(myData.Rows(i).Item("password").ToString, 1) = "%" Then
                    midescriptor = New Correo
                    contraseña = midescriptor.DesEncriptarCadena(myData.Rows(i).Item("password").ToString.Substring(1))
                Else
                    contraseña = New Correo().DesEncriptarCadena(myData.Rows(i).Item("password").ToString)
                End If
                LVw1.Items(i).SubItems.Add(contraseña)
                LVw1.Items(i).SubItems.Add(myData.Rows(i).Item("permisos").ToString)
            Next i
            ' Set only after every row has been added, just before the connection is closed, so
            ' any exception in the loop leaves it False.
            listaLeida = True
            Call CN_Close(CoN)
        Catch ex As Exception
            ' The connection is closed on the failure path as well as on success, and the error is
            ' only reported, not rethrown.
            Call CN_Close(CoN)
            MsgBox("No se pudo cargar la lista de usuarios" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Usuarios")
        End Try
    End Sub
    ''' <summary>
    ''' Turns a logsg code into the role caption: 25 to 20 map in descending order, and any other
    ''' value, including 0, also yields "Acceso total". cmdsalvar_Click writes these same codes, so
    ''' the two tables must stay in step.
    ''' </summary>
    Private Function DevPermiso(ByVal ncodem As Integer) As String
        ' In new-user mode every call also copies the typed name into Label4, the same step
        ' cmdsalvar_Click performs before saving.
        If crear1 = 10 Then Label4.Text = Text1.Text
        DevPermiso = ""
        If ncodem = 25 Then
            DevPermiso = "Acceso total"
        ElseIf ncodem = 24 Then
            DevPermiso = "Administrador"
        ElseIf ncodem = 23 Then
            DevPermiso = "Auditor"
        ElseIf ncodem = 22 Then
            DevPermiso = "Usuario Avanzado"
        ElseIf ncodem = 21 Then
            DevPermiso = "Usuario"
        ElseIf ncodem = 20 Then
            DevPermiso = "Soporte"
        Else
            DevPermiso = "Acceso total"
        End If
    End Function

    ''' <summary>
    ''' Closing is refused while an edit is pending (cmdsave enabled), when the list is empty, or
    ''' when no row has the "acceso total" role. Only when all three checks pass does the form close
    ''' and get disposed.
    ''' </summary>
    Private Sub user1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If cmdsave.Enabled = True Then
            e.Cancel = True
            Exit Sub
        End If
        ' A list that could not be read says nothing about the users, so it does not hold the form.
        If Not listaLeida Then
            Me.Dispose()
            Exit Sub
        End If
        Dim permi As Boolean
        ' Fewer than one item means the list was read but holds no users.
        If LVw1.Items.Count < 1 Then
            MsgBox("No existen usuarios ni permisos suficientes", MsgBoxStyle.Critical, "Debe existir al menos 2 (usuarios)")
            e.Cancel = True
            Exit Sub
        End If

        Dim i As Short
        For i = 0 To LVw1.Items.Count - 1
            ' The role column is compared in lower case, so "Acceso total" as written by
            ' DevPermiso matches.
            If LCase(LVw1.Items(i).SubItems(1).Text) = "acceso total" Then
                permi = True
                Exit For
            End If
        Next i
        If permi = False Then
            MsgBox("Debe crear alguna clave de acceso total", MsgBoxStyle.Critical, "Error de Permisos")
            e.Cancel = True
            Exit Sub
        End If

        ' Reached only when at least one full-access row exists.
        e.Cancel = False
        Me.Dispose()
    End Sub

    Private Sub LVw1_BeforeLabelEdit(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LabelEditEventArgs) Handles LVw1.BeforeLabelEdit
        ' Label edits on the user list are left allowed.
        eventArgs.CancelEdit = False
    End Sub

    ''' <summary>
    ''' Copies the focused row into the editors. It is ignored while an edit is pending, since LVw1
    ''' is disabled then and a click would overwrite the text being typed.
    ''' </summary>
    Private Sub LVw1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LVw1.Click
        If cmdsave.Enabled Then Exit Sub
        If LVw1.Items.Count = 0 Then Exit Sub
        Label4.Text = LVw1.FocusedItem.Text.ToLower
        Text1.Text = LVw1.FocusedItem.Text.ToLower
        cmbmasteR.Text = LVw1.FocusedItem.SubItems(1).Text
        ' The original role is kept in the combo's Tag. cmbmasteR_SelectedIndexChanged compares
        ' against it to decide whether the stored mask still applies.
        cmbmasteR.Tag = cmbmasteR.Text
        lblpermisos.Text = cmbmasteR.Text
        Text2.Text = LVw1.FocusedItem.SubItems(2).Text
        Text3.Text = LVw1.FocusedItem.SubItems(2).Text
        ' Pads the stored permission string to 25 characters. For example, "101" becomes "101"
        ' followed by 22 zeros, and an empty string becomes 25 zeros, so CalcPrivilegios always
        ' finds a digit at each position it reads.
        lblpermisos.Tag = Microsoft.VisualBasic.Left(LVw1.FocusedItem.SubItems(3).Text & "0000000000000000000000000", 25)
        ' Listarprivilegios branches on cmbmasteR.Text, which was set just above, and not on its
        ' first argument.
        Call Listarprivilegios(cmbmasteR.Text, lblpermisos.Tag)
        mnudmo.Enabled = True
        mnudelete.Enabled = True
        cddmo.Enabled = True
        cddelete.Enabled = True
    End Sub

    ''' <summary>
    ''' Deletes the row named in Label4, which LVw1_Click filled. Deletion is refused when one user
    ''' or fewer remain, and the user must confirm first.
    ''' </summary>
    Public Sub mnudelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnudelete.Click
        If cmdsave.Enabled Then Exit Sub
        If Text1.Text = "" Then Exit Sub
        Dim valor As String

        If LVw1.Items.Count <= 1 Then
            MsgBox("¡No puede eliminar este usuario!" & vbCrLf &
                       "Debe haber mas de un Usuario", MsgBoxStyle.Critical, "Eliminar Usuario")
            Exit Sub
        End If

        valor = MsgBox("¿Seguro que desea eliminar el usuario seleccionado?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar registro")
        If valor = vbNo Then Exit Sub
        ' The name is lower-cased and escaped before being put into the statement. The list is
        ' reloaded below whether or not CrearVarios reports success.
        If CrearVarios("DELETE FROM usuarios WHERE user ='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Label4.Text.ToLower) & "';") = True Then
            MsgBox("Usuario Eliminado Satisfactoriamente", MsgBoxStyle.Information, "Usuarios")
        End If
        Call cargarUsers()
        ' After the reload, the editors are refilled from the first row only when more than one
        ' user remains.
        If LVw1.Items.Count > 1 Then
            Label4.Text = LCase(LVw1.Items(0).Text)
            Text1.Text = LCase(LVw1.Items(0).Text)
            cmbmasteR.Text = LVw1.Items(0).SubItems(1).Text
            Text2.Text = LVw1.Items(0).SubItems(2).Text
        End If
    End Sub

    ''' <summary>
    ''' Enters edit mode for the selected user. crear1 is set to 0 so the save becomes an UPDATE
    ''' keyed on Label4, which still holds the original name. That lets Text1 rename the user. The
    ''' browse, new, modify and delete controls are disabled until the save or cancel finishes.
    ''' </summary>
    Public Sub mnudmo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnudmo.Click
        If cmdsave.Enabled Then Exit Sub
        crear1 = 0
        Text1.Enabled = True
        Text2.Enabled = True
        Text3.Enabled = True
        cmbmasteR.Enabled = True
        LVpermisos.Enabled = True
        mnunuevo.Enabled = False
        mnudmo.Enabled = False
        mnudelete.Enabled = False
        LVw1.Enabled = False
        cmnuevo.Enabled = False
        cddmo.Enabled = False
        cddelete.Enabled = False
        cmdsave.Enabled = True
        cmdcancel.Enabled = True
        Text1.Focus()
        ' toton is set True here and in mnunuevo_Click, and set back to False after a successful
        ' save or a cancel.
        toton = True
    End Sub

    Private Sub mnuexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuexit.Click
        Me.Close()
    End Sub

    Private Sub Text1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        ' Enter moves focus forward through name, password, repeated password, role and then the
        ' toolbar. The next three handlers continue that chain.
        If e.KeyChar = Chr(13) Then Text2.Focus()
    End Sub

    Private Sub Text2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
        If e.KeyChar = Chr(13) Then Text3.Focus()
    End Sub
    Private Sub Text3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text3.KeyPress
        If e.KeyChar = Chr(13) Then cmbmasteR.Focus()
    End Sub
    Private Sub cmbmaster_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbmasteR.KeyPress
        If e.KeyChar = Chr(13) Then ToolStrip1.Focus()
    End Sub
    ''' <summary>
    ''' Starts a new user: clears the editors, sets crear1 to 10 and rebuilds the privilege list.
    ''' Because the combo text is empty at that point, no branch in Listarprivilegios matches, and
    ''' the list shows only its column until a role is picked.
    ''' </summary>
    Private Sub mnunuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnunuevo.Click
        If cmdsave.Enabled Then Exit Sub
        Text1.Enabled = True
        Text2.Enabled = True
        Text3.Enabled = True
        cmbmasteR.Enabled = True
        LVpermisos.Enabled = True
        Text1.Text = ""
        Text2.Text = ""
        Text3.Text = ""
        cmbmasteR.Text = ""
        cmbmasteR.Enabled = True
        mnunuevo.Enabled = False
        mnudmo.Enabled = False
        mnudelete.Enabled = False
        cmnuevo.Enabled = False
        cddmo.Enabled = False
        cddelete.Enabled = False
        LVw1.Enabled = False
        cmdsave.Enabled = True
        cmdcancel.Enabled = True
        crear1 = 10
        Listarprivilegios("", "")
        toton = True
        Text1.Focus()
    End Sub

    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click
        ' The toolbar buttons below also forward to the menu items through PerformClick, so each
        ' guard such as the cmdsave check lives in one handler.
        mnuexit.PerformClick()
    End Sub

    ''' <summary>
    ''' Leaves edit or new mode without saving and reloads from the database, discarding anything
    ''' typed. Modify and delete stay disabled until a row is clicked again.
    ''' </summary>
    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        Text1.Enabled = False
        Text2.Enabled = False
        Text3.Enabled = False
        cmbmasteR.Enabled = False
        LVpermisos.Enabled = False
        mnunuevo.Enabled = True
        mnudmo.Enabled = False
        mnudelete.Enabled = False
        cmnuevo.Enabled = True
        cddmo.Enabled = False
        cddelete.Enabled = False
        cmdsave.Enabled = False
        cmdcancel.Enabled = False
        LVw1.Enabled = True
        Text1.Text = ""
        Text2.Text = ""
        Text3.Text = ""
        cmbmasteR.Text = ""
        crear1 = 0
        Call cargarUsers()
        toton = False
    End Sub

    ''' <summary>
    ''' Builds the permission mask from LVpermisos: one character per item, "1" when checked and "0"
    ''' otherwise, in list order, then padded or cut to 25. For example, checked, unchecked, checked
    ''' gives "101" followed by 22 zeros. The longest role list has 22 items, so nothing is cut.
    ''' </summary>
    Public Function tablapermisos() As String
        Dim i As Integer
        tablapermisos = ""
        Dim sele As Short
        For i = 0 To LVpermisos.Items.Count - 1
            sele = 0
            If LVpermisos.Items(i).Checked = True Then
                sele = 1
            End If
            tablapermisos = tablapermisos & sele
        Next i
        tablapermisos = Microsoft.VisualBasic.Left(tablapermisos & "0000000000000000000000000", 25)
    End Function
    ''' <summary>
    ''' Checks the fields in a fixed order (name, password, repeat, role, then a password match) and
    ''' stops at the first problem. It then maps the role to a code and mask, writes the row, and on
    ''' success returns the form to browse mode.
    ''' </summary>
    Private Sub cmdsalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        If Text1.Text = "" Then
            MsgBox("Falta el nombre del Usuario", MsgBoxStyle.Exclamation, "Datos incompletos")
            Text1.Focus()
            Exit Sub
        ElseIf Text2.Text = "" Then
            MsgBox("Falta especificar la contraseña", MsgBoxStyle.Exclamation, "Datos incompletos")
            Text2.Focus()
            Exit Sub
        ElseIf Text3.Text = "" Then
            MsgBox("Falta Repetir la contraseña", MsgBoxStyle.Exclamation, "Datos incompletos")
            Text3.Focus()
            Exit Sub
        ElseIf cmbmasteR.Text = "" Then
            MsgBox("Especifique los niveles de acceso", MsgBoxStyle.Exclamation, "Datos incompletos")
            cmbmasteR.Focus()
            Exit Sub
        ElseIf Text2.Text <> Text3.Text Then
            MsgBox("Las contraseñas no coinciden", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If

        Dim tablaprivi As String
        Dim linmen As Short
        tablaprivi = ""
        ' For a new user Label4 takes the typed name, so it holds the current user name in both
        ' modes.
        If crear1 = 10 Then Label4.Text = Text1.Text
        linmen = 0
        ' The inverse of DevPermiso: each caption gets its code. "Acceso total" and any unknown
        ' text store an empty mask with code 25, while the other roles store the checked boxes
        ' from tablapermisos.
        If cmbmasteR.Text = "Acceso total" Then
            tablaprivi = ""
            linmen = 25
        ElseIf cmbmasteR.Text = "Administrador" Then
            tablaprivi = tablapermisos()
            linmen = 24
        ElseIf cmbmasteR.Text = "Auditor" Then
            tablaprivi = tablapermisos()
            linmen = 23
        ElseIf cmbmasteR.Text = "Usuario Avanzado" Then
            tablaprivi = tablapermisos()
            linmen = 22
        ElseIf cmbmasteR.Text = "Usuario" Then
            tablaprivi = tablapermisos()
            linmen = 21
        ElseIf cmbmasteR.Text = "Soporte" Then
            tablaprivi = tablapermisos()
            linmen = 20
        Else
            tablaprivi = ""
            linmen = 25
        End If
        ' The password is stored as returned by EncriptarCadena, with no "%" prefix added.
        ' cargarUsers accepts both forms.
        Dim midescriptor As New Correo
        If crear1 = 10 Then
            ' An INSERT writes logsr as 0. tablaprivi is built only from "0" and "1" characters,
            ' so it is concatenated without escaping, while the name and password are escaped.
            If CrearVarios("INSERT INTO usuarios(user, password, permisos, logsg, logsr) VALUES('" &
                            MySql.Data.MySqlClient.MySqlHelper.EscapeString(Text1.Text.ToLower) & "','" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(midescriptor.EncriptarCadena(Text2.Text)) & "','" & tablaprivi & "'," & linmen & ",0);") = True Then
                MsgBox("¡Usuario Creado Satisfactoriamente!", MsgBoxStyle.Information, "Usuarios")
            Else
                MsgBox("¡No pudo ser creado el Usuario!" & vbCrLf &
                       "Compruebe posibles errores", MsgBoxStyle.Exclamation, "Usuarios")
                ' On failure the form stays in edit mode so the data can be corrected and saved
                ' again.
                Exit Sub
            End If
        Else
            ' The UPDATE is keyed on Label4, the name as it was loaded, so a changed Text1 renames
            ' the row. This statement sets logsr to the same code as logsg.
            If CrearVarios("UPDATE usuarios SET user ='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Text1.Text.ToLower) & "', password ='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(midescriptor.EncriptarCadena(Text2.Text)) & "',permisos ='" & tablaprivi & "',logsg=" & linmen & ",logsr=" & linmen & " WHERE user ='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Label4.Text) & "';") = True Then
                MsgBox("¡Usuario Modificado Satisfactoriamente!", MsgBoxStyle.Information, "Usuarios")
            Else
                MsgBox("¡No se realizo la modificación del Usuario solicitado!" & vbCrLf &
                       "Compruebe posibles errores", MsgBoxStyle.Exclamation, "Usuarios")
                Exit Sub
            End If
        End If

        Text1.Enabled = False
        Text2.Enabled = False
        Text3.Enabled = False
        Text3.Text = ""
        cmbmasteR.Enabled = False
        LVpermisos.Enabled = False
        crear1 = 0
        ' The list is reloaded from the database so it shows the row as actually stored.
        Call cargarUsers()
        toton = False
        LVw1.Enabled = True
        mnunuevo.Enabled = True
        mnudmo.Enabled = False
        mnudelete.Enabled = False
        cmnuevo.Enabled = True
        cddmo.Enabled = False
        cddelete.Enabled = False
        cmdsave.Enabled = False
        cmdcancel.Enabled = False
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuevo.Click
        mnunuevo.PerformClick()
    End Sub

    Private Sub btnrevisar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cddmo.Click
        mnudmo.PerformClick()
    End Sub

    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cddelete.Click
        mnudelete.PerformClick()
    End Sub
    Private Sub cmbmasteR_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbmasteR.SelectedIndexChanged
        ' Acts only on changes made by the user. Assigning cmbmasteR.Text in LVw1_Click or
        ' cmdcancel_Click would otherwise also rebuild the privilege list here.
        If Not cmbmasteR.Focused Then Exit Sub
        Dim messPermi As String

        lblpermisos.Text = cmbmasteR.Text
        ' Going back to the role the user had when loaded restores the stored mask from
        ' lblpermisos.Tag. Any other role gets an empty mask, which makes Listarprivilegios apply
        ' that role's default.
        If cmbmasteR.Text = cmbmasteR.Tag Then
            messPermi = lblpermisos.Tag
        Else
            messPermi = ""
        End If
        Call Listarprivilegios(cmbmasteR.Text, messPermi)
    End Sub
    ''' <summary>
    ''' Rebuilds LVpermisos for the role in cmbmasteR.Text. When the given mask is empty, the role's
    ''' default mask is used instead. Item number regi (counting from 0) is checked when character
    ''' regi+1 of the mask is "1", so a mask position means a different privilege under each role.
    ''' Inserting or reordering items shifts the meaning of masks already stored.
    ''' </summary>
    Private Sub Listarprivilegios(ByVal desing_privileges As String, ByVal listprivi As String)
        LVpermisos.Clear()
        LVpermisos.Items.Clear()
        LVpermisos.GridLines = True
        LVpermisos.View = View.Details
        LVpermisos.CheckBoxes = True
        LVpermisos.Columns.Add("Privilegios", 200, HorizontalAlignment.Left)
        Dim regi As Integer
        If cmbmasteR.Text = "Usuario" Then
            ' With the default mask, only the first of the ten items starts checked.
            If listprivi = "" Then listprivi = "1000000000000000000000000"
            LVpermisos.Items.Add("Iniciar/Cambiar Operador")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Selección de Empresa")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Devoluciones / Notas de Crédito")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Ingresar a Clientes")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Ingresar a Apartados")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Finalizar el día")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Abrir cajon de dinero")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Descontar pagos A Favor")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Desbloquear Mesas / Barras")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Permitir la Impresión de Pre-Facturas")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1

            Exit Sub
        ElseIf cmbmasteR.Text = "Usuario Avanzado" Then
            ' With this default, items 0 to 9 and 11 to 20 start checked. Item 10, the customer
            ' and supplier accounts entry, and item 21, pre-invoice printing, start unchecked.
            If listprivi = "" Then listprivi = "1111111111011111111110000"
            LVpermisos.Items.Add("Iniciar/Cambiar Operador")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Selección de Empresa")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Devoluciones / Notas de Crédito")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Finalizar el día")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Abrir cajon de dinero")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Autorizar Descuentos")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Descontar pagos A Favor")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Fijar/Cambiar Precio 2")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Desbloquear Mesas / Barras")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Ingresar a Clientes")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Ingresar a Cuentas Clientes y Proveedores")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Ingresar a Compras de Productos")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Ingresar a Inventario")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Ingresar a Retenciones")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Ingresar a Gastos y Servicios")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Devolver Productos desde Mesas/Barras/Rapidas")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Imprimir - Exportar Listado de Productos")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Quitar/Cambiar mesonero de Mesas/Barras")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Mover a, Cambiar a, en Mesas/Barras/Rapidas")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Ingresar en Retenciones recibidas de ISLR")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Permitir definir valor de cambio de Otras monedas")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Permitir la Impresión de Pre-Facturas")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1

            Exit Sub
        ElseIf cmbmasteR.Text = "Acceso total" Then

            ' For full access the mask is ignored and the single item is always shown checked.
            ' cmdsalvar_Click also stores an empty mask for this role.
            LVpermisos.Items.Add("Todos los permisos")
            LVpermisos.Items(regi).Checked = True
            Exit Sub
        ElseIf cmbmasteR.Text = "Administrador" Then
            ' With this default, items 2 to 10 start checked (from deleting expenses through
            ' changing a product code), and the other eight of the 17 items start unchecked.
            If listprivi = "" Then listprivi = "0011111111100000000000000"
            LVpermisos.Items.Add("Ingresar o Editar Configuración")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Eliminar producto")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Eliminar Gasto del listado")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Eliminar Cliente")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Eliminar Mesoneros")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Eliminar Deuda de cliente sin reflejar")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Eliminar Comisiones")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Eliminar Proveedor")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Anular Documentos")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Desaplicar Compra")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Cambiar Codigo Producto / Servicio")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Autorizar Autoconsumos")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Eliminar Cuenta Bancaria")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Reporte Administrativo Gerencial")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Ingresar a Empleados - Nomina")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Modificar Equipos, inmuebles y mobiliarios")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1
            LVpermisos.Items.Add("Eliminar Equipos, inmuebles y mobiliarios")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1

            Exit Sub
        ElseIf cmbmasteR.Text = "Auditor" Then
            ' For Auditor and Soporte the single item is checked by the default mask "1" followed
            ' by zeros.
            If listprivi = "" Then listprivi = "1000000000000000000000000"
            LVpermisos.Items.Add("Ingresar a Todos los Modulos")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1

            Exit Sub
        ElseIf cmbmasteR.Text = "Soporte" Then
            If listprivi = "" Then listprivi = "1000000000000000000000000"
            LVpermisos.Items.Add("Ingresar a Modulos de soporte|")
            LVpermisos.Items(regi).Checked = CalcPrivilegios(listprivi, regi)
            regi = regi + 1

            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Reads character ubica+1 of the mask, since Mid counts from 1, so position 0 reads the first
    ''' character. Option Strict Off converts that one-character string to an integer, and only a 1
    ''' gives True. The masks passed in are always 25 characters (padded or default) and no list
    ''' exceeds 22 items, so the read stays inside the string.
    ''' </summary>
    Public Function CalcPrivilegios(ByVal listo As String,
                                    ByVal ubica As Integer) As Boolean

        Dim ll As Integer
        ll = Mid(listo, ubica + 1, 1)
        If ll = 1 Then
            CalcPrivilegios = True
            Exit Function
        End If
        CalcPrivilegios = False
    End Function

    Private Sub users_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Focuses the form itself once it is first displayed.
        Me.Focus()
    End Sub
End Class
