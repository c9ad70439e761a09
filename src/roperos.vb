''' <summary>
''' Walks the user through activating the program by switching between stacked panels: a readme
''' panel, a license panel, a registration-details panel and a phone-activation panel, each moved to
''' the top-left corner by its own loader method. Typed entries are cached in a temp file by
''' TempData and read back by BuscarData1, so a reopened form comes up prefilled. Online activation
''' builds a "~~"-delimited payload in varfull, and ToConecct sends it through Cakusw in two stages,
''' accepting only exact reply strings. Phone activation compares the typed code with the code
''' lonprp stores in Me.Tag. Both routes succeed through preparation and then end the process, while
''' chupi counts failures and, at set counts, steers the user to phone activation.
''' </summary>
Public Class roperos
    Private Sub prepara_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub
    Const Nsoport As String = "Números Telefónicos para soporte de su pais, verifique datos en la Web: www.dordabex.com"
    Private Sub prepara_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblnewenterprise.BackColor = MyColorDordaBex
        Label5.BackColor = MyColorDordaBex
        lbltel1.BackColor = MyColorDordaBex
        ' GetIpLocal may return an empty string; a placeholder replaces it so the IP field of the
        ' payload and the block-marker text are never blank.
        Dim D3xDconM As New DordabexNprotolsNet
        MyIp = D3xDconM.GetIpLocal()
        If MyIp = "" Then
            MyIp = "Desconocido"
        End If
        ' Runs after the colors and MyIp are set, because it may immediately click through to the
        ' license panel.
        CargarLeame()
    End Sub
    ''' <summary>
    ''' Shows the readme panel with Ayuda\Activar.rtf, built by plain concatenation, so RLocaL must
    ''' already end with a path separator. Without the file, the agree step is triggered in code and
    ''' the user lands straight on the license panel.
    ''' </summary>
    Private Sub CargarLeame()
        Me.Width = 544
        Me.Height = 448
        pread.Top = 0
        pread.Left = 0
        pread.Visible = True
        If My.Computer.FileSystem.FileExists(RLocaL & "Ayuda\Activar.rtf") = True Then
            richt1.LoadFile(RLocaL & "Ayuda\Activar.rtf")
            richt1.Focus()
        Else
            ' PerformClick does not raise Click on a disabled button, so the button is enabled
            ' first.
            btnagree.Enabled = True
            btnagree.PerformClick()
        End If
    End Sub
    Dim encore As New InternosInst.Vlocinf
    ''' <summary>
    ''' Computes the expected phone-activation code from the RIF, the absolute numeric value of
    ''' GetDDsrn (Val gives 0 for non-numeric text), the certificate and the serial. Button2_Click
    ''' compares the typed code against Me.Tag, so this must run whenever the phone panel opens.
    ''' </summary>
    Private Sub lonprp()
        Dim D3xDconM As New DordabexNprotolsNet
        Me.Tag = D3xDconM.myG30(txtrif.Text, Math.Abs(Val(encore.GetDDsrn)), txtcertificate.Text.Trim, txtcd.Text.Trim)
    End Sub
    ''' <summary>
    ''' Failed-attempt counter shared by both routes: wrong phone codes and first-stage online
    ''' failures each add one. Five wrong phone codes end the program, and ToConecct reacts at 6 and
    ''' at 9.
    ''' </summary>
    Private chupi As Int16
    ''' <summary>
    ''' Online payload, rebuilt by the btncontinuar handler and read by ToConecct for both requests.
    ''' </summary>
    Private varfull As New System.Text.StringBuilder
    ''' <summary>
    ''' Writes a marker file to the temp folder. While that file exists, the btncontinuar handler
    ''' skips online activation and opens the phone panel. Returns False after logging if the file
    ''' cannot be written.
    ''' </summary>
    Private Function BloqueAinternet() As Boolean
        Try
            FileOpen(1, My.Computer.FileSystem.SpecialDirectories.Temp & "\elDatosg31063r.txt", OpenMode.Output)
            PrintLine(1, "Activacion por Internet Bloqueada a " & MyIp & "¦")
            FileClose(1)
            Return True
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Bloquear acceso a internet")
            FileClose(1)
            Return False
        End Try
    End Function
    Private tiempo As Integer
    Private MyNewEmpresa As New System.Text.StringBuilder
    Private MyIp As String
    ''' <summary>
    ''' Saves the ten entry fields, uppercased except the email, which is lowercased, joined by "¦"
    ''' with a trailing "¦" and with tabs removed. BuscarData1 reads them back by index, so the
    ''' order here and there must match.
    ''' </summary>
    Private Function TempData() As Boolean
        Try
            FileOpen(1, My.Computer.FileSystem.SpecialDirectories.Temp & "\isetempg31063r.tmp", OpenMode.Output)
            PrintLine(1, Replace(UCase(txtrif.Text) & "¦" & UCase(txtcd.Text) & "¦" & UCase(txtcertificate.Text) & "¦" & UCase(txtenter.Text) & "¦" & UCase(txtcity.Text) & "¦" & UCase(txtstate.Text) & "¦" & UCase(txtdir.Text) & "¦" & UCase(txttel.Text) & "¦" & LCase(txtcorreo.Text) & "¦" & UCase(txtcountry.Text) & "¦", Chr(9), ""))
            FileClose(1)
            Return True
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Información general para activar")
            FileClose(1)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Fills the country list first, so that a restored country name is set into a populated
    ''' control.
    ''' </summary>
    Private Sub BuscarData1()
        Dim tcela As New Prod_listados
        tcela.Country_list_integred(txtcountry)
        If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "\isetempg31063r.tmp") = False Then

        Else
            Dim Getdata As New System.Text.StringBuilder
            Dim arraylist(9) As String

            Try
                FileOpen(1, My.Computer.FileSystem.SpecialDirectories.Temp & "\isetempg31063r.tmp", OpenMode.Input)
                Do While Not EOF(1)
                    ' LineInput drops line breaks, so every line of the file is joined into one
                    ' string before splitting.
                    Getdata.Append(LineInput(1))
                Loop
                ' Because of the trailing "¦", Split yields eleven items and the last is empty. If
                ' a shorter file raises an index error, Catch stops filling at that point and the
                ' remaining boxes keep their values.
                arraylist = Split(Getdata.ToString, "¦")
                txtrif.Text = arraylist(0)
                txtcd.Text = arraylist(1)
                txtcertificate.Text = arraylist(2)
                txtenter.Text = arraylist(3)
                txtcity.Text = arraylist(4)
                txtstate.Text = arraylist(5)
                txtdir.Text = arraylist(6)
                txttel.Text = arraylist(7)
                txtcorreo.Text = arraylist(8)
                txtcountry.Text = arraylist(9)
            Catch
                FileClose(1)
            Finally
                FileClose(1)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Scrolling the readme is what enables the agree button and Button4.
    ''' </summary>
    Private Sub RichTextBox1_VScroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles richt1.VScroll
        btnagree.Enabled = True
        Button4.Enabled = True
    End Sub
    ''' <summary>
    ''' Restores the connection-state controls before closing and disposing the form.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        close_internet()
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Opens the phone panel with the company name and the trimmed, uppercased RIF. The expected
    ''' code is recomputed here from whatever the fields hold at this moment.
    ''' </summary>
    Private Sub CargarPhone()
        lnombre1.Text = txtenter.Text
        lrif1.Text = Trim(UCase(txtrif.Text))
        Label7.Text = Nsoport
        lonprp()
        Pinter.Visible = False
        ptel.Visible = True
        ptel.Height = 331
        ptel.Width = 524
        ptel.Top = 0
        ptel.Left = 0
        txtdecode.Focus()
    End Sub
    ''' <summary>
    ''' Saves the fields before validating, so they are cached even if a check fails. A TempData
    ''' failure is reported to the user as missing administrator rights.
    ''' </summary>
    Private Sub btninter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btninter.Click
        If TempData() = False Then
            MsgBox("¡No hay Privilegios administrativos en este Equipo!" & vbCrLf & "¡Debe ejecutar este programa como Administrador!")
            Exit Sub
        End If
        txtenter.BackColor = System.Drawing.SystemColors.Window
        txtrif.BackColor = System.Drawing.SystemColors.Window
        txtcd.BackColor = System.Drawing.SystemColors.Window
        txtcertificate.BackColor = System.Drawing.SystemColors.Window
        lblintent.Text = ""

        If txtenter.Text = "" Then
            MsgBox("¡Debe especificar el Nombre de la Empresa!", MsgBoxStyle.Information, "Datos incompletos")
            txtenter.BackColor = Color.LightPink
            txtenter.Focus()
            Exit Sub
        Else
            If txtenter.Text.Length < 3 Then
                MsgBox("¡Nombre de Empresa Incorrecto!" & vbCrLf & " (Especifique el Nombre de la Empresa)", MsgBoxStyle.Information, "Datos incompletos")
                txtenter.BackColor = Color.LightPink
                txtenter.Focus()
                Exit Sub
            End If
        End If
        If txtrif.Text = "" Then
            MsgBox("¡Debe especificar el Número de Registro Fiscal (" & IDpais.ToString & ")!", MsgBoxStyle.Information, "Datos incompletos")
            txtrif.BackColor = Color.LightPink
            txtrif.Focus()
            Exit Sub
        End If
        If txtcd.Text = "" Then
            MsgBox("¡Debe especificar el Número de Serie del Programa (Licencia)!", MsgBoxStyle.Information, "Datos incompletos")
            txtcd.BackColor = Color.LightPink
            txtcd.Focus()
            Exit Sub
        End If
        ' The serial is trimmed and uppercased before its length check, so surrounding spaces do
        ' not count toward the minimum of 5.
        txtcd.Text = Trim(UCase(txtcd.Text))
        If Len(txtcd.Text) < 5 Then
            MsgBox("Número de Serie Incorrecto", MsgBoxStyle.Information, "Datos incompletos")
            txtcd.Focus()
            txtcd.BackColor = Color.LightPink
            Exit Sub
        End If
        If txtcertificate.Text = "" Then
            MsgBox("Debe especificar el Número de certificado de Autenticidad", MsgBoxStyle.Information, "Datos incompletos")
            txtcertificate.Focus()
            txtcertificate.BackColor = Color.LightPink
            Exit Sub
        End If
        If Len(txtcertificate.Text) < 6 Then
            MsgBox("Número de certificado de autenticidad Incorrecto", MsgBoxStyle.Information, "Datos incompletos")
            txtcertificate.BackColor = Color.LightPink
            txtcertificate.Focus()
            Exit Sub
        End If

        ' Apostrophes in the company name become acute accents, and dots and dashes are removed
        ' from the RIF; for example "j-12.345.678-9" becomes "J123456789".
        txtenter.Text = Replace(Trim(txtenter.Text.ToUpper), Chr(39), ChrW(180))
        txtrif.Text = Replace(Trim(txtrif.Text.ToUpper), ".", "")
        txtrif.Text = Replace(Trim(txtrif.Text.ToUpper), "-", "")
        lnombre.Text = txtenter.Text
        lrif.Text = txtrif.Text

        Dim sh As Int16 = MsgBox("Verifique que el Nombre de la Empresa y Registro Fiscal esten correctos" & vbCrLf & "Empresa: " & txtenter.Text & vbCrLf & IDpais.ToString & " " & txtrif.Text.ToUpper, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Validar Datos")
        ' MsgBox returns 7 for the No button.
        If sh = 7 Then Exit Sub
        ' When no activation is registered for this RIF, the license is still refused if the
        ' serial equals the one NpremisE1 reads back. When an activation is registered, the
        ' company is refused outright.
        If ValidarDatosACTs(txtrif.Text) = False Then
            If txtcd.Text.ToUpper = NpremisE1() Then
                MsgBox("¡La licencia [" & txtcd.Text & "], ya está activada en este Equipo!", MsgBoxStyle.Exclamation, "Licencia Utilizada")
                Exit Sub
            End If
        Else
            MsgBox("¡Ya existe una activación Registrada para la empresa [" & txtrif.Text & " - " & txtenter.Text & "] en este Equipo!", MsgBoxStyle.Exclamation, "Empresa ya Activada")
            MsgBox("¡Si desea vincular la empresa con la Activación existente, defina los datos en la configuración!", MsgBoxStyle.Exclamation, "Empresa ya está activada")
            Exit Sub
        End If

        panellic.Visible = False
        CargarDataReg()
    End Sub
    Private Sub CargarDataReg()
        Me.Width = 544
        Me.Height = 448
        Pinter.Visible = True
        Pinter.Top = 0
        Pinter.Left = 0
        txtcountry.Focus()
    End Sub
    Private Sub txtenter_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtenter.KeyPress
        If e.KeyChar = Chr(13) Then
            txtrif.Focus()
        End If
    End Sub
    Private Sub txtrif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtrif.KeyPress
        If e.KeyChar = Chr(13) Then
            txtcd.Focus()
        End If
    End Sub
    Private Sub txtcd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcd.KeyPress
        If e.KeyChar = Chr(13) Then
            txtcertificate.Focus()
        End If
    End Sub
    Private Sub txtcertificate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcertificate.KeyPress
        If e.KeyChar = Chr(13) Then
            btninter.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Construct_ProfileInst receives the entry fields plus fixed arguments and signals success
    ''' with a leading "1" in its returned text. txtcountry.Tag is only set in the btncontinuar
    ''' handler. Returns True whenever that leading "1" is present.
    ''' </summary>
    Public Function preparation() As Boolean
        Dim almacen As New System.Text.StringBuilder
        almacen.Length = 0
        almacen.Append(encore.Construct_ProfileInst(txtrif.Text.Trim, txtenter.Text.ToUpper.Trim, txtcountry.Tag, "0", txtcorreo.Text.ToLower.Trim, txtcd.Text.Trim, txtcertificate.Text.Trim, "3", "0", "200", "0", "0", "Lg1", "1", "0", "49", "23MR20".Trim, "ValidatyOf", "", "", ""))
        If StrComp(Strings.Left(almacen.ToString, 1), "1") = 0 Then
            Dim m As New Correo
            ' The empty branch skips the fijos update when the form is in new-company mode and
            ' RifEmpresa differs from its placeholder text.
            If lblnewenterprise.Text = "Datos de la Nueva Empresa" And RifEmpresa.ToString <> "Rif Empresa" Then
            Else
                ' Apostrophes and backslashes are stripped from the text values; the RIF is passed
                ' through EncriptarCadena and stored with a "%" prefix, and the address joins
                ' address, city and state with commas.
                CrearVarios("update fijos set hempresaf = '" & Replace(Replace(txtenter.Text.ToUpper, "'", ""), "\", "") & "', hregistro = '%" & m.EncriptarCadena(Replace(txtrif.Text.ToUpper, "'", "")) & "', hdireccion = '" & Replace(Replace(txtdir.Text.ToUpper & ", " & txtcity.Text.ToUpper & ", " & txtstate.Text.ToUpper, "'", ""), "\", "") & "', htelefono = '" & Replace(Replace(txttel.Text.ToUpper, "'", ""), "\", "") & "';")
            End If
            Return True
        Else
            Return False
        End If
    End Function
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndecode.Click
        If txtdecode.Text = "" Then
            MsgBox("¡Escriba el Código de Activación! ", MsgBoxStyle.Information, "Datos incompletos")
            txtdecode.Focus()
            Exit Sub
        End If

        ' Case and dashes are ignored on both sides, so a typed "ab-cd" matches a stored "ABCD".
        Dim varoku As String = Replace(txtdecode.Text.Trim.ToUpper, "-", "")
        Dim ifValid As Int16 = StrComp(varoku, Replace(UCase(Me.Tag), "-", ""))

        If ifValid = 0 Then
            If preparation() = True Then
                MsgBox("¡Activación realizada satisfactoriamente!", MsgBoxStyle.Information, "Activación Realizada")
                ' A successful activation ends the whole process with End, not just this form.
                sayjello()
                End 'finaliza el programa para que el usario lo vuelva a abrir
            Else
                MsgBox("¡Imposible activar el programa!" & vbCrLf & "Comuniquese con soporte técnico: ", MsgBoxStyle.Critical, "Activación")
            End If
        Else
            MsgBox("Código de Activación Incorrecto", MsgBoxStyle.Critical, "Código incorrecto")
            ' The fifth wrong code ends the process; the counter is shared with online failures,
            ' so earlier failures bring that point closer.
            chupi = chupi + 1
            If chupi = 5 Then
                MsgBox("Comuniquese con Soporte Técnico para  obtener la Activación", MsgBoxStyle.Information, "Cerrando Programa")
                End
            End If
        End If
    End Sub
    ''' <summary>
    ''' Locks or unlocks the registration inputs and the exit and license buttons while a connection
    ''' is in progress.
    ''' </summary>
    Private Sub bloqHere(ByVal sumbale As Boolean)
        txtcity.Enabled = sumbale
        txtstate.Enabled = sumbale
        txtdir.Enabled = sumbale
        txttel.Enabled = sumbale
        txtcorreo.Enabled = sumbale
        txtcountry.Enabled = sumbale
        btnexit.Enabled = sumbale
        btninter.Enabled = sumbale
    End Sub
    ''' <summary>
    ''' At a count of 6 the user only gets a warning and the attempt continues. At 9 the block
    ''' marker is written and the phone panel replaces online activation, so later attempts go
    ''' straight to phone activation.
    ''' </summary>
    Public Sub ToConecct()
        If chupi = 6 Then
            MsgBox("¡Antes de Continuar, Verifique los Datos (Registro Fiscal (RIF,NIT,ID,ETC.), Numero de Licencia y Certificado) para evitar bloqueo de Activación", MsgBoxStyle.Information, "Activación en linea")
        ElseIf chupi = 9 Then
            MsgBox("Comuniquese con Soporte Técnico para obtener la Activación vía Teléfonica", MsgBoxStyle.Information, "Activación Teléfonica")
            BloqueAinternet()
            CargarPhone()
            Exit Sub
        End If

        Dim totales As String
        Dim varoku, varfinduo As String
        pb1.Visible = True
        pb1.Value = 0
        Timer1.Enabled = True
        lblinformo.ForeColor = Color.Blue
        lblinformo.Text = "Preparando Conexión "
        btncontinuar.Enabled = False
        btnback.Enabled = False
        btnexit.Enabled = False
        ' Repaints before the blocking Cakusw call so the status text and progress bar show.
        Me.Refresh()

        lblinformo.Text = "Procesando Activación"
        Label3.ForeColor = Color.Green
        Dim D3xDconM As New DordabexNprotolsNet
        ' First stage: a fixed prefix plus varfull. Only an exact match with the expected reply
        ' continues. "ErrConectionFree" sends the user to the phone panel without counting an
        ' attempt, and any other reply adds one to chupi.
        varoku = "irf15v1d1a"
        totales = varoku & varfull.ToString
        varfinduo = D3xDconM.Cakusw(totales)
        If StrComp(varfinduo, "I67itsOkcontactivactin") = 0 Then 'Se da luz verde a la activación
            ' Administrator rights are checked again before the second request.
            If working() = False Then
                MsgBox("¡No hay privilegios de Administrador para realizar la activación en este equipo!", MsgBoxStyle.Exclamation, "Permisos denegados para escribir en este equipo")
                close_internet()
                Exit Sub
            Else
                ' Second stage: the same payload with a different prefix. preparation runs only if
                ' the reply matches exactly.
                varoku = "i1rf17vr2d"
                totales = varoku & varfull.ToString
                varfinduo = D3xDconM.Cakusw(totales)
                If StrComp(varfinduo, "itsOkValidateReady") = 0 Then
                    If preparation() = True Then
                        lblinformo.Text = "Activación Satisfactoria"
                        lblinformo.ForeColor = Color.Green
                        close_internet()
                        MsgBox("¡Activación realizada satisfactoriamente!", MsgBoxStyle.Information, "Activación Lista")
                        sayjello()
                        End
                    Else
                        MsgBox("¡Imposible activar el programa!, Comuniquese con Soporte", MsgBoxStyle.Critical, "Activación No Procesada")
                    End If
                Else
                    ' ItsInterpretationInfo turns the reply code into the message shown to the
                    ' user.
                    MsgBox(D3xDconM.ItsInterpretationInfo(varfinduo), MsgBoxStyle.Exclamation, "Error en la activación")
                End If
            End If
        Else
            If StrComp(varfinduo, "ErrConectionFree") = 0 Then
                MsgBox("¡No se puede conectar con el servidor!", MsgBoxStyle.Exclamation, "Sin conexión de datos")
                lblinformo.Text = "Imposible establecer la conexión"
                lblintent.Text = "No se ha detectado el servidor"
                lblinformo.ForeColor = Color.Red
                close_internet()
                bloqHere(True)
                CargarPhone()

                Exit Sub
            End If
            chupi = chupi + 1
            MsgBox(D3xDconM.ItsInterpretationInfo(varfinduo), MsgBoxStyle.Exclamation, "Error al Activar")
            lblinformo.Text = D3xDconM.ItsInterpretationInfo(varfinduo)
            lblintent.Text = "Persisten los mismos Errores"
            lblinformo.ForeColor = Color.Red
            close_internet()
            Me.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' The value goes 5, 10, and so on up to 95, then resets and goes to 5 again, so it never
    ''' passes 95 and stays within the bar's range.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If pb1.Value >= 95 Then
            pb1.Value = 0
        End If
        pb1.Value += 5
    End Sub
    ''' <summary>
    ''' Unlocks the inputs, stops the animation and re-enables continue, back and exit, but leaves
    ''' btninter disabled. Any exception is ignored.
    ''' </summary>
    Private Sub close_internet()
        Try
            bloqHere(True)
            Timer1.Enabled = False
            lblinformo.ForeColor = Color.Red
            pb1.Value = 0
            lblinformo.Text = "Conexión Finalizada"
            btncontinuar.Enabled = True
            btnback.Enabled = True
            btninter.Enabled = False
            btnexit.Enabled = True
        Catch ex As Exception
        End Try
    End Sub
    Private Sub txtcity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcity.KeyPress
        If e.KeyChar = Chr(13) Then
            txtdir.Focus()
        End If
    End Sub

    Private Sub txtstate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtstate.KeyPress
        If e.KeyChar = Chr(13) Then
            txtcity.Focus()
        End If
    End Sub

    Private Sub txtdir_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdir.KeyPress
        If e.KeyChar = Chr(13) Then
            txttel.Focus()
        End If
    End Sub

    Private Sub txttel_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttel.KeyPress
        If e.KeyChar = Chr(13) Then
            txtcorreo.Focus()
        End If
    End Sub

    Private Sub txtcorreo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcorreo.KeyPress
        If e.KeyChar = Chr(13) Then
            btncontinuar.Focus()
        End If
    End Sub
    ''' <summary>
    ''' The Enter key moves focus country, state, city, address, phone, email and then the continue
    ''' button; it only moves focus and never clicks.
    ''' </summary>
    Private Sub txtcountry_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcountry.KeyPress
        If e.KeyChar = Chr(13) Then
            txtstate.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus to btndecode but does not submit.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdecode.KeyPress
        If e.KeyChar = Chr(13) Then
            btndecode.Focus()
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Leaves the readme panel for the license panel and restores the cached entries.
    ''' </summary>
    Private Sub btnagree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnagree.Click
        pread.Visible = False
        cargarLicData()
        BuscarData1()
    End Sub
    Private Sub cargarLicData()
        Me.Width = 544
        Me.Height = 448
        panellic.Visible = True
        panellic.Height = 331
        panellic.Width = 524
        panellic.Top = 0
        panellic.Left = 0
        btninter.Enabled = True
        txtenter.Focus()
    End Sub
    ''' <summary>
    ''' Checks administrator rights and caches the fields before anything else. If the block marker
    ''' exists, the user goes straight to the phone panel. Minimum lengths are then checked:
    ''' country, state and city need 3 characters, address and phone need 6.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncontinuar.Click
        If working() = False Then
            MsgBox("¡Este programa debe Ejecutarse como Administrador!", MsgBoxStyle.Exclamation, "Permisos denegados")
            Exit Sub
        End If
        If TempData() = False Then
            MsgBox("¡No hay Privilegios administrativos en este Equipo!" & vbCrLf & "¡Debe ejecutar este programa como Administrador!")
            Exit Sub
        End If
        If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.Temp & "\elDatosg31063r.txt") Then
            CargarPhone()
            Exit Sub
        End If
        txtcountry.Text = txtcountry.Text.ToUpper
        If txtcountry.Text.Length < 3 Then
            MsgBox("¡Debe especificar el Pais! ", MsgBoxStyle.Information, "Datos incompletos")
            txtcountry.Focus()
            Exit Sub
        End If
        If txtstate.Text.Length < 3 Then
            MsgBox("¡Debe especificar el nombre del Estado!", MsgBoxStyle.Information, "Datos incompletos")
            txtstate.Focus()
            Exit Sub
        End If
        If txtcity.Text.Length < 3 Then
            MsgBox("¡Debe especificar la Ciudad de Ubicación! ", MsgBoxStyle.Information, "Datos incompletos")
            txtcity.Focus()
            Exit Sub
        End If
        If txtdir.Text.Length < 6 Then
            MsgBox("¡Especifique la dirección de la Empresa!", MsgBoxStyle.Information, "Datos incompletos")
            txtdir.Focus()
            Exit Sub
        End If
        If txttel.Text.Length < 6 Then
            MsgBox("¡Especifique el número de Teléfono de la Empresa!", MsgBoxStyle.Information, "Datos incompletos")
            txttel.Focus()
            Exit Sub
        End If
        If checkMail(txtcorreo) = False Then
            txtcorreo.Focus()
            Exit Sub
        End If

        Dim codx As New Prod_listados
        ' The country lookup returns "|"-separated text; its first field, read with Val (0 when
        ' not numeric), becomes the country code in txtcountry.Tag.
        Dim obtener() As String = Split(codx.Dev_Data_Integrated_Country(txtcountry.Text.Trim), "|")
        txtcountry.Tag = Val(obtener(0))
        Dim Esj, above As String

        Esj = Replace(Replace(Trim(txtrif.Text), "-", ""), ".", "")

        ' Half of GetDDsrn is used. Its first two digits are taken as a character code in the
        ' range A to Z (65 to 90), falling back to 65. Example: "15000" gives 7500, digits 75 and
        ' "K7500"; "3000" gives 1500, digits 15, below range, so "A1500".
        above = Val(encore.GetDDsrn) / 2
        Dim VarD3xDistem As String = Math.Abs(Int(Val(encore.GetDDsrn) / 2))
        Dim irf1 As String = Strings.Left(Math.Abs(Int(Val(above))), 2)
        If irf1 < 65 Or irf1 > 90 Then irf1 = 65

        above = Chr(irf1) & VarD3xDistem

        ' Cleared so that a repeated click does not append a second payload.
        varfull.Length = 0
        varfull.Length = 0
        ' Field order is fixed: the "03200" header with the serial lowercased and without spaces,
        ' then certificate, RIF, company, city, state, address, phone, email, lblshowdler without
        ' spaces or dashes, country code, IP, the derived value, 3, the country name and a version
        ' string. Each field is followed by "~~".
        varfull.Append(Strings.Right("03", 2) & "2" & "0" & "0" & Replace(txtcd.Text.ToLower.Trim, " ", "") & "~~" & Replace(txtcertificate.Text, " ", "") & "~~" & Replace(Esj, " ", "") & "~~" & UCase(txtenter.Text) & "~~" & UCase(txtcity.Text) & "~~" & UCase(txtstate.Text) & "~~" & txtdir.Text & "~~" & txttel.Text & "~~" & txtcorreo.Text & "~~" & Replace(Replace(lblshowdler.Text, " ", ""), "-", "") & "~~" & txtcountry.Tag & "~~" & MyIp & "~~" & above & "~~" & 3 & "~~" & txtcountry.Text & "~~" & "1.0.49 - 23MR20" & "~~")

        Timer1.Enabled = True
        lblintent.Text = "Preparando conexión con el servidor"
        ' The inputs are locked before connecting; close_internet or a fallback to the phone panel
        ' unlocks them.
        bloqHere(False)
        ToConecct()
    End Sub
    ''' <summary>
    ''' Returns to the license panel; the entered data stays in the boxes.
    ''' </summary>
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnback.Click
        Pinter.Visible = False
        cargarLicData()
    End Sub
    ''' <summary>
    ''' GetPadON returns "|"-separated text. When its first field equals the fixed marker, the third
    ''' field, trimmed, is returned; otherwise the result is an empty string.
    ''' </summary>
    Friend Function NpremisE1() As String
        Dim DV As New DordabexNprotolsNet
        Dim Dato() As String = Split(DV.GetPadON, "|")
        NpremisE1 = ""
        If StrComp(Dato(0), "Yes1521") = 0 Then NpremisE1 = Dato(2).Trim
    End Function
End Class
