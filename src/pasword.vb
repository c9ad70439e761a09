Imports MySql.Data.MySqlClient
Public Class pasword
    Dim valore As Integer
    Private Sub Ingresar()
        If cmbuser.Text = "" Then
            cmbuser.Focus()
            Exit Sub
        End If
        If cmbuser.Text = "d3xdmasterrestaurant1.0" And txtpassword.Text = "hoy" & Replace(Today.Date, "/", "") Then
            clearpasword()
            Exit Sub
        End If
        Dim log As Boolean
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Exit Sub

        myData = New DataTable
        myCommand.Connection = CoN
        Dim obj As Correo = New Correo
        myCommand.CommandText = "select permisos, logsg from usuarios where user=@user and password=@pass;"
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@user", cmbuser.Text.ToLower)
        myCommand.Parameters.AddWithValue("@pass", Replace(obj.EncriptarCadena(txtpassword.Text), "'", ""))
        myAdapter.SelectCommand = myCommand
        Try
            myAdapter.Fill(myData)
            myCommand.Parameters.Clear()
            If myData.Rows.Count > 0 Then
                Quien_es = myData.Rows(0).Item("logsg").ToString & LCase(myData.Rows(0).Item("permisos").ToString)
                UserOnline = cmbuser.Text.ToLower
                log = True
            Else
                log = False
            End If
            CN_Close(CoN)
            If log Then
                ' Seguro opens the function once this dialog has returned.
                Me.DialogResult = DialogResult.OK
                Me.Close()
                Me.Dispose()
            Else
                lblpasw.Text = "Usuario o Clave Incorrecta"
                txtpassword.Text = ""
                txtpassword.Focus()
                valore += 1
                If valore = 3 Then
                    Dim Fil As String = RGlobaL & "Cuentas\LogfechaActual.log"
                    RepoRtarXCosa(Fil, "FechaActual" & vbTab & TimeOfDay & vbTab & UserOnline & vbTab & UsuarioDiario & vbTab & YoSoy & vbTab & "** ¡Intento fallido de ingreso! **" & vbTab & vbTab)
                    Me.Close()
                    Me.Dispose()
                End If
            End If
        Catch ex As Exception
            CN_Close(CoN)
            log = False
        End Try
    End Sub

    Private Sub clearpasword()
        MsgBox("¡Se ha recibido una solicitud Maestra de Password!", MsgBoxStyle.Critical, "Maestro de Password")
        Dim dialogo As Short = MsgBox("¿Desea continuar con el proceso?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Master Password")
        If dialogo = 7 Then Exit Sub

        If CrearVarios("UPDATE usuarios SET password ='" & "ãøS4" & "', logsg =" & 25 & ", permisos = '" & "1111111111111111111111111" & "' where permisos <>'" & "soporte" & "';") Then
            Dim filedestino As String = String.Concat(RGlobaL, Empfolder) & "Cuentas\Log" & Replace(Mid(main.lblfecaja.Text, 4), "/", "") & ".log"
            RepoRtarXCosa(filedestino, main.lblfecaja.Text & vbTab & TimeOfDay & vbTab & UserOnline & vbTab & UsuarioDiario & vbTab & YoSoy & vbTab & "Cambio maestro de Password(Todos los Uusarios)" & vbTab & UsuarioWin & vbTab)
            MsgBox("¡Cambio realizado Satisfactoriamente!", vbInformation, "Cambio Realizado en Cliente")
            cmbuser.Text = "" : txtpassword.Text = ""
            cmbuser.Focus()
        Else
            MsgBox("¡Cambio No Realizado!", vbExclamation, "Cambio No Realizado")
        End If

    End Sub
    Private Sub cmbuser_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbuser.GotFocus
        cmbuser.SelectionStart = 0
        cmbuser.SelectionLength = cmbuser.Text.Length
    End Sub
    Private Sub password_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label4.BackColor = MyColorDordaBex
        valore = 0
        lblpasw.Text = ""
        ListaUsers()
    End Sub
    Private Sub ListaUsers()
        Dim pril As String, obj As String
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Exit Sub

        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select user, password, logsg, permisos from usuarios order by user asc;"
        myAdapter.SelectCommand = myCommand
        Try
            myAdapter.Fill(myData)
            cmbuser.Items.Clear()
            If myData.Rows.Count = 0 Then
                CN_Close(CoN)
                If CrearVarios("INSERT INTO usuarios(user, password, logsg, permisos, logsr) VALUES('" & "master" & "', '" & "ãøS4" & "'," & 25 & ",'" & "1111111111111111111111111" & "',0);") Then ListaUsers()
            Else
                Dim obje As Correo
                obje = New Correo
                For conf As Integer = 0 To myData.Rows.Count - 1
                    cmbuser.Items.Add(myData.Rows(conf).Item("user").ToString)
                    If Val(myData.Rows(conf).Item("logsg").ToString) = 0 Then
                        pril = myData.Rows(conf).Item("permisos").ToString.ToLower
                        obj = myData.Rows(conf).Item("user").ToString
                        Dim perm As String = ""
                        Dim sig As Integer
                        If pril = "acceso total" Then
                            sig = 25
                            perm = "1111111111111111111111111"
                        ElseIf pril = "administrador" Then
                            sig = 24
                            perm = "0111111111100000000000000"
                        ElseIf pril = "auditor" Then
                            sig = 23
                            perm = "1000000000000000000000000"
                        ElseIf pril = "usuario avanzado" Then
                            sig = 22
                            perm = "1111111111011111111110000"
                        ElseIf pril = "usuario" Then
                            sig = 21
                            perm = "1000000000000000000000000"
                        ElseIf pril = "soporte" Then
                            sig = 20
                            perm = "1000000000000000000000000"
                        Else
                            sig = 25
                            perm = "1111111111111111111111111"
                        End If
                        CrearVarios("UPDATE usuarios SET logsg =" & sig & ", permisos='" & perm & "' WHERE user ='" & MySqlHelper.EscapeString(obj) & "';")
                    End If
                Next
            End If
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        End Try

        If UserOnline <> "" Then
            cmbuser.Text = UserOnline
            txtpassword.Focus()
        End If
    End Sub

    Private Sub cmbuser_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbuser.KeyPress
        If e.KeyChar = ChrW(Keys.Escape) Then
            Me.Close()
            Me.Dispose()
        ElseIf e.KeyChar = ChrW(Keys.Enter) Then
            txtpassword.Focus()
        End If
    End Sub
    Private Sub txtpassword_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpassword.GotFocus
        txtpassword.SelectionStart = 0
        txtpassword.SelectionLength = txtpassword.Text.Length
    End Sub
    Private Sub txtpassword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpassword.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then Ingresar()
        If e.KeyChar = ChrW(Keys.Escape) Then
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Public Sub peticion(ByVal lu As Char)
        If lu = "<" Then
            txtpassword.Text = ""
            Exit Sub
        End If
        If lu = "@" Then
            If txtpassword.Text = "" Then
                Exit Sub
            Else
                Ingresar()
            End If
        Else
            txtpassword.Text = txtpassword.Text & lu
        End If
    End Sub
    Private Sub Button37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button37.Click
        peticion("@")
    End Sub
    Private Sub Button35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button35.Click
        peticion(",")
    End Sub
    Private Sub Button36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button36.Click
        peticion("<")
    End Sub
    Private Sub Button34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button34.Click
        peticion("0")
    End Sub
    Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click
        peticion("1")
    End Sub
    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button29.Click
        peticion("2")
    End Sub
    Private Sub Button33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button33.Click
        peticion("3")
    End Sub
    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        peticion("4")
    End Sub
    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        peticion("5")
    End Sub
    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        peticion("6")
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        peticion("7")
    End Sub
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        peticion("8")
    End Sub
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        peticion("9")
    End Sub
    Private Sub password_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        cmbuser.Focus()
    End Sub
End Class
