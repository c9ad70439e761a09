Public Class enviarcorreo

    ''' <summary>
    ''' E-mail dialog. The caller fills txtrecip (recipients, separated by ; or ,), TextBox1
    ''' (subject), TextBox2 (path of the attached file) and TextBox3 (message); Enviar sends it through
    ''' Correo with the mail settings of setup. The addresses sent to are kept in
    ''' Clientes\Lsend_Mail.dat, the list that Contactos shows.
    ''' </summary>
    Private Sub enviarcorreo_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        txtrecip.Focus()
    End Sub

    ''' <summary>
    ''' Sends the message. Returns True when Correo delivered it to the mail server.
    ''' </summary>
    Friend Function EnviarMensaje() As Boolean
        If Trim(txtrecip.Text) = "" Then
            MsgBox("¡Debe indicar al menos un destinatario!", MsgBoxStyle.Exclamation, "Enviar Correo")
            txtrecip.Focus()
            Return False
        End If
        If TextBox2.Text <> "" And Not My.Computer.FileSystem.FileExists(TextBox2.Text) Then
            MsgBox("¡No se encuentra el archivo adjunto!", MsgBoxStyle.Exclamation, "Enviar Correo")
            Return False
        End If
        Dim envio As New Correo
        ' Correo sends the body as HTML, so line breaks are kept as <br>.
        Dim cuerpo As String = Replace(Replace(TextBox3.Text, vbCrLf, "<br>"), vbLf, "<br>")
        If Not envio.Enviar_correo(txtrecip.Text, TextBox1.Text, cuerpo, TextBox2.Text) Then
            MsgBox("¡No se pudo enviar el correo!" & vbNewLine & "Verifique la configuración de correo y la conexión.", MsgBoxStyle.Exclamation, "Enviar Correo")
            Return False
        End If
        GuardarContactos()
        Return True
    End Function

    ''' <summary>
    ''' Appends to Lsend_Mail.dat each recipient not listed yet; each line starts with a marker
    ''' character, which listasimple.Abrir_Correos drops.
    ''' </summary>
    Private Sub GuardarContactos()
        Dim archivo As String = RGlobaL & Empfolder & "Clientes\" & "Lsend_Mail.dat"
        Dim conocidos As String = ""
        Try
            If My.Computer.FileSystem.FileExists(archivo) Then conocidos = My.Computer.FileSystem.ReadAllText(archivo)
            FileOpen(1, archivo, OpenMode.Append)
            For Each dire As String In Split(Replace(txtrecip.Text, ",", ";"), ";")
                dire = Trim(dire)
                If dire <> "" And InStr(conocidos, "Ü" & dire & vbCrLf) = 0 And InStr(conocidos, "Ü" & dire & vbLf) = 0 Then
                    PrintLine(1, "Ü" & dire)
                    conocidos &= "Ü" & dire & vbLf
                End If
            Next
        Catch ex As Exception
        Finally
            FileClose(1)
        End Try
    End Sub

    Private Sub btnenviar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnenviar.Click
        Me.Cursor = Cursors.WaitCursor
        Dim enviado As Boolean = EnviarMensaje()
        Me.Cursor = Cursors.Default
        If enviado Then
            MsgBox("¡Correo enviado satisfactoriamente!", MsgBoxStyle.Information, "Enviar Correo")
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    Private Sub btncontactos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncontactos.Click
        ' listasimple adds the chosen address to txtrecip.
        listasimple.Abrir_Correos("Lista de Correos")
        listasimple.ShowDialog()
    End Sub

    Private Sub btnadjuntar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnadjuntar.Click
        Dim abrir As New OpenFileDialog
        abrir.Title = "Adjuntar archivo"
        If abrir.ShowDialog() = DialogResult.OK Then TextBox2.Text = abrir.FileName
    End Sub

    Private Sub btnsalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsalir.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
