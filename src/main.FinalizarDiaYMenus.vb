' Runs the main form's end-of-day closing, its clock and refresh timers, and a large set of menu
' and toolbar commands. Several handlers first apply the same gates before doing anything: an
' operator must be started when exOpera is set, toton must be off for administrative functions,
' and Legaliza must pass. They then hand off to Seguro with a numeric code or open another form.
' Toolbar buttons fire menu items with PerformClick so the menu handlers' checks still run. Day
' closing writes to diario1 through CrearVarios and calls UpdateHere afterwards, and the handlers
' read the day's state from lblestado and lblfecaja.
Partial Public Class main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Tick counter for tmrtime that runs from 1 to 9 and is then reset to 0, so the scheduled-time
    ''' check runs on every ninth tick.
    ''' </summary>
    Dim actuakli As Integer
    ''' <summary>
    ''' Tick counter for tmrtime that cycles 0, 1, 2, so the table, bar and delivery refresh runs on
    ''' every third tick.
    ''' </summary>
    Private Seis6 As Short

    ''' <summary>
    ''' Closes the business day. The steps run in order and any failed gate exits before diario1 is
    ''' changed: operator present, this machine allowed by claveBeginDay, day not already finished,
    ''' user confirmation, the optional Seguro(76) check, and the optional fiscal Z close. Only
    ''' after those gates do the email, the sales report, the database update and the backup run.
    ''' </summary>
    Private Sub mnucerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnucerrar.Click
        Dim opt As String

        ' When operators are in use and none is started, the operator login is opened instead and
        ' closing is abandoned.
        If exOpera = True And UsuarioDiario = Nothing Then
            MsgBox("¡Debe existir un operador iniciado!", MsgBoxStyle.Exclamation, "Operador de caja")
            mnuoperador.PerformClick()
            Exit Sub
        End If
        ' Runs UpdateHere before the state checks so that lblestado and lblfecaja reflect current
        ' values, and runs CONF_LOCAL_open before claveBeginDay and claveendday are read.
        UpdateHere()      'recupera las variables de inicio
        CONF_LOCAL_open() 'Carga datos modificables
        If claveBeginDay = False Then
            MsgBox("Función no permitida para este Equipo [" & YoSoy & "]" & _
                Chr(13) & Chr(10) & "Si desea cambiar este atributo ingrese en configuración y cambie los parametros que afecta a este equipo", MsgBoxStyle.Exclamation, "Acceso limitado")
            Exit Sub
        End If
        If lblestado.Text = "Finalizado" Then
            MsgBox("El día ya está finalizado", MsgBoxStyle.Critical, "Error de Inicio de Día")
            UpdateHere()
            Exit Sub
        End If
        ' This is only a warning and does not exit. If the program date equals the computer date,
        ' the user is told the day cannot be started again until tomorrow, and the confirmation
        ' below still decides.
        If CDate(lblfecaja.Text) = Today.Date Then
            MsgBox("La fecha del programa es: " & lblfecaja.Text & vbCrLf & "Fecha de computador: " & Today.Date & vbCrLf & _
                   "Si Finaliza el día no podrá iniciarlo hasta mañana", MsgBoxStyle.Critical, "Finalizar día")
        End If
        opt = MsgBox("¿Confirme que desea Finalizar el día  " & lblfecaja.Text & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Finalizar dia")
        If opt = MsgBoxResult.No Then Exit Sub

        ' HRespA is cleared before the call so that the code continues only if Seguro(76) sets it
        ' to True. A stale True from an earlier check cannot let the close through.
        If claveendday = True Then
            HRespA = False
            Seguro(76, "")
            If HRespA = False Then
                Exit Sub
            End If
        End If

        ' The customer display is written here, before the fiscal close and the database update,
        ' so it shows this text even if a later step exits.
        DisplayLCD(" Dia Terminado", NombreEmpresa.ToString)

        If Pfiscal = True Then
            PFNerror = False
            opt = MsgBox("¿Desea imprimir un CIERRE Z?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Cierre Fiscal")
            If opt = MsgBoxResult.Yes Then
                Dim jae As New fiscales
                ' If the printer cannot be reached, the handler exits before the day is marked
                ' finished. The day stays open and the close can be retried.
                If jae.Set_CierreZ(ImpFact.ToString) = False Then
                    MsgBox("No hay comunicaión con la Impresora", MsgBoxStyle.Critical, "Impresora Fiscal")
                    Exit Sub
                End If
            End If
        End If
        ' Email is prepared only when both EnvMail and EnvMail2 are True. Either flag alone does
        ' nothing.
        If EnvMail = True And EnvMail2 = True Then
            PrepararCorreo() 'para enviar el correo segun parametrizacion
        End If

        If impfindia = True Then 'si marco imprimir antes de finalizar el dia en Parametros
            rventas.date1.Enabled = False
            rventas.date2.Enabled = False
            rventas.cmbmoving.Enabled = True
            rventas.cmbmoving.Text = "HOY"
            rventas.cmbcriterio.Text = "Todos"
            rventas.lblopcione.Text = rventas.lblopcione.Tag & " " & "De " & rventas.cmbmoving.Text & " (" & lblfecaja.Text & ")"
            If rventas.CargarVentasR(lblfecaja.Text, lblfecaja.Text, "HOY", "Todos", "", "", "", True, False, "", "") = True Then rventas.mnurep_ventas.PerformClick() 'carga el reporte
        End If

        ' The UPDATE has no WHERE clause, so it sets destadodia to 'Finalizado' and stores the
        ' closing time in otros on every row of diario1. The success message and display text
        ' appear only when CrearVarios returns True.
        If CrearVarios("UPDATE diario1 SET destadodia ='Finalizado', otros ='" & TimeOfDay & "';") = True Then
            UpdateHere()
            DisplayLCD(NombreEmpresa.ToString, "** Dia Finalizado **")
            MsgBox("Dia Finalizado Satisfactoriamente", MsgBoxStyle.Information, "Día finalizado")
        End If


        ' The backup is not conditioned on the update above. It runs whenever MkBack1 is set, and
        ' its name is built from RifEmpresa plus a fixed suffix.
        If MkBack1 = True Then AccionBackup(RBackup, DBGlobal, RifEmpresa.ToString & "-DailyCopy-at-close")


    End Sub

    ''' <summary>
    ''' Drives the clock labels, a periodic reload at a few fixed times, the blinking status message
    ''' and the every-third-tick refresh of tables, bars and delivery.
    ''' </summary>
    Private Sub tmrtime_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrtime.Tick

        lblhora.Text = Format(TimeOfDay, "hh:mm tt")
        Lblfecat.Text = Today.Date

        ' On every ninth tick the time is compared with a fixed list. Because lblhora uses the
        ' 12-hour "hh:mm" format, "01:01" and "04:01" match both morning and afternoon. The
        ' counter resets to 0 whether or not a time matched.
        actuakli = actuakli + 1
        If actuakli = 9 Then
            If Strings.Left(lblhora.Text, 5) = "09:27" Or Strings.Left(lblhora.Text, 5) = "12:01" Or Strings.Left(lblhora.Text, 5) = "12:02" Or Strings.Left(lblhora.Text, 5) = "12:05" Or _
                Strings.Left(lblhora.Text, 5) = "01:01" Or Strings.Left(lblhora.Text, 5) = "04:01" Then
                UpdateHere()
                actuakli = 0
            End If
            actuakli = 0
        End If

        ' Hides the configuration label once the fade timer TMRENVOCA has stopped, in case it was
        ' left visible.
        If lblconfiguration.Visible = True And TMRENVOCA.Enabled = False Then lblconfiguration.Visible = False

        ' While a status message is present, its colour alternates between white and green-yellow
        ' on each tick, which makes it blink.
        If Not lblelmensaje.Text = Nothing Then
            If lblelmensaje.ForeColor = Color.White Then lblelmensaje.ForeColor = Color.GreenYellow Else lblelmensaje.ForeColor = Color.White
        End If
        ' Trace from Seis6 = 0: ticks leave it at 1, then 2, and on the next tick it is reset to 0
        ' and the refresh runs, so the refresh runs on every third tick.
        If Seis6 = 2 Then
            Seis6 = 0
            ARojos("M", MaxMesas)   'codigo de las mesas
            ARojos("B", MaxBarras)  'codigo "B" Barras
            ADelivery()
        Else
            Seis6 = Seis6 + 1
        End If


    End Sub
    ''' <summary>
    ''' Starts an operator. It does nothing silently when operators are not in use, refuses when the
    ''' day is finished or an operator is already started, and otherwise hands off to Seguro(22).
    ''' </summary>
    Private Sub mnuoperador_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuoperador.Click

        If exOpera = False Then Exit Sub
        If lblestado.Text = "Finalizado" Then
            MsgBox("Día Finalizado, Inicie el día", MsgBoxStyle.Information, "Denegado el Acceso")
            UpdateHere()
            Exit Sub
        End If


        If (UsuarioDiario <> Nothing) Then    'si hay operador rechaza el acceso
            MsgBox("Ya existe un operador Iniciado", MsgBoxStyle.Exclamation, "Ya esta inicado el operador")
            Exit Sub
        End If

        Seguro(22, "")
    End Sub


    ''' <summary>
    ''' Requires a started operator like the other operational menus, then prepares the info form
    ''' with AbrirInfO before showing it modally.
    ''' </summary>
    Private Sub mnuinfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuinfo.Click
        'nuevo módulo de informacion
        If exOpera = True And UsuarioDiario = Nothing Then
            MsgBox("¡Debe existir un operador iniciado!", MsgBoxStyle.Exclamation, "Operador de caja")
            mnuoperador.PerformClick()
            Exit Sub
        End If
        info.AbrirInfO()
        info.ShowDialog()

    End Sub

    ''' <summary>
    ''' Ends the current operator. UpdateHere runs first, so the UsuarioDiario test sees fresh
    ''' values before Seguro(23) is called.
    ''' </summary>
    Private Sub mnucerraroperador_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnucerraroperador.Click

        If exOpera = False Then Exit Sub
        UpdateHere()

        If UsuarioDiario = Nothing Then
            MsgBox("¡No hay ningun Operador para cerrar!", MsgBoxStyle.Information, "No hay operadores")
            Exit Sub
        End If

        If Not UsuarioDiario = Nothing Then
            Seguro(23, "")
        End If


    End Sub

    ''' <summary>
    ''' Returns or reviews a sale behind the same operator gate, then hands off to Seguro(24).
    ''' </summary>
    Private Sub mnudevolverventa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnudevolverventa.Click
        If exOpera = True And UsuarioDiario = Nothing Then
            MsgBox("¡Debe existir un operador iniciado!", MsgBoxStyle.Exclamation, "Operador de caja")
            mnuoperador.PerformClick()
            Exit Sub
        End If


        Seguro(24, "")

    End Sub

    Private Sub mnuprodtc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuprodtc.Click
        Seguro(10, "")

    End Sub

    Private Sub mnugastos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnugastos.Click
        gastos.Show()
    End Sub

    Private Sub OrdenDeCompraToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OrdenDeCompraToolStripMenuItem.Click
        orden.Show()
    End Sub

    Private Sub TrasladosYAjustesDeInventariosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrasladosYAjustesDeInventariosToolStripMenuItem.Click
        Seguro(14, "")
    End Sub

    Private Sub mnuprovee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuprovee.Click
        Seguro(7, "")
    End Sub

    Private Sub mnucomisiones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnucomisiones.Click
        Seguro(18, "")
    End Sub

    Private Sub LibroResumenDeIvaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LibroResumenDeIvaToolStripMenuItem.Click
        Seguro(38, "")
    End Sub

    Private Sub mnucheqdep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnucheqdep.Click
        Seguro(53, "")
    End Sub

    Private Sub mnusendcorreo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnusendcorreo.Click
        enviarcorreo.ShowDialog()

    End Sub

    ''' <summary>
    ''' Stores a short reminder for the status bar. Cancel or empty input exits. Single quotes and
    ''' backslashes are stripped before the text is cut to 50 characters, so a 55-character input
    ''' with three quotes becomes 52 characters and then 50. The UPDATE has no WHERE clause, so it
    ''' writes stranscc on every row of diario1, and UpdateHere then refreshes the display.
    ''' </summary>
    Private Sub ColocarUnMensajeDeRecordatorioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColocarUnMensajeDeRecordatorioToolStripMenuItem.Click
        Dim exdi As String
        exdi = InputBox("¡Escriba aqui su mensaje (Maximo 50 Letras)!", "Mensaje Recordativo en la Barra de estado")
        If exdi = "" Then Exit Sub
        If CrearVarios("UPDATE diario1 SET stranscc ='" & Strings.Left(Replace(Replace(exdi, "'", ""), "\", ""), 50) & "' ;") = True Then
            MsgBox("¡Mensaje asignado!", MsgBoxStyle.Information, "Mensaje Corto")
            UpdateHere()
        End If
    End Sub

    ''' <summary>
    ''' The visibility of mnucaja chooses the path: when it is visible, the server data goes through
    ''' Seguro(6); otherwise ConfRut opens directly with no Seguro call.
    ''' </summary>
    Private Sub DatosDelServidorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DatosDelServidorToolStripMenuItem.Click
        If mnucaja.Visible = True Then
            Seguro(6, "")
        Else
            ConfRut.ShowDialog()
        End If
    End Sub

    Private Sub mnufiscal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnufiscal.Click
        If Pfiscal = True Then FiscalInf.ShowDialog()
    End Sub

    Private Sub GrupoDeClientesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrupoDeClientesToolStripMenuItem.Click
        Seguro(40, "")
    End Sub


    ''' <summary>
    ''' Launches an external executable at a fixed subfolder of the Program Files directory. A
    ''' backslash is appended to the base path when missing so the join stays valid. If the file
    ''' does not exist, nothing happens and no message is shown. The message appears only if
    ''' Process.Start throws.
    ''' </summary>
    Private Sub AplicarRetencionesAComprasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuretenercompras.Click
        Dim pruta As String

        pruta = My.Computer.FileSystem.SpecialDirectories.ProgramFiles
        If Not Strings.Right(pruta, 1) = "\" Then pruta = pruta & "\"
        pruta = pruta & "Sistemas DordaBex\DordaBex-Retenciones\DordaBex-Retenciones.exe"
        If My.Computer.FileSystem.FileExists(pruta) = True Then
            Try
                Process.Start(pruta)
            Catch ex As Exception
                MsgBox("¡Modulo de Retención no disponible", MsgBoxStyle.Exclamation, "Retenciones")
            End Try

        End If
    End Sub

    Private Sub AplicarRetenciónAVentaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuivarec.Click
        Seguro(63, "")
    End Sub

    ''' <summary>
    ''' Runs only on a licensed main site: Legaliza must pass, and the function is refused on a
    ''' branch (soy_sucursal) or when WhereIam marks a remote company.
    ''' </summary>
    Private Sub ConectarASucursalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConectarASucursalToolStripMenuItem.Click
        If Legaliza() = False Then Exit Sub
        If soy_sucursal = True Then
            MsgBox("¡Función deshabilitada en sucursales!", MsgBoxStyle.Critical, "Función Deshabilitada en Sucrusales")
            Exit Sub
        End If
        If WhereIam = True Then
            MsgBox("¡Función deshabilitada para Empresa Remota!", MsgBoxStyle.Critical, "No permitido para: " & Ser_localHost)
            Exit Sub
        End If

        Seguro(54, "Conectar con sucursales")
    End Sub

    Private Sub ListarSucursalesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListarSucursalesToolStripMenuItem.Click
        If Legaliza() = False Then Exit Sub
        If soy_sucursal = True Then
            MsgBox("¡Función deshabilitada en sucursales!", MsgBoxStyle.Critical, "Función Deshabilitada en Sucrusales")
            Exit Sub
        End If
        If WhereIam = True Then
            MsgBox("¡Función deshabilitada para Empresa Remota!", MsgBoxStyle.Critical, "No permitido para: " & Ser_localHost)
            Exit Sub
        End If

        Seguro(49, "Ingresar a Surcursales")
    End Sub

    Private Sub BandejaDeComandaOnlineToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BandejaDeComandaOnlineToolStripMenuItem.Click
        Comand1.Show()
    End Sub

    Private Sub PublicidadAleatoriaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PublicidadAleatoriaToolStripMenuItem.Click
        Publicidad.Show()
    End Sub

    Private Sub MenuActivoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuActivoToolStripMenuItem.Click
        pantalla.Show()
    End Sub

    Private Sub EmpleadosToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmpleadosToolStripMenuItem1.Click
        Seguro(70, "") 'para administrar empleados y sus bonos a comiciones y salarios
    End Sub


    ''' <summary>
    ''' The same Cuenta form serves three account views. Each handler sets only its caption before
    ''' showing it.
    ''' </summary>
    Private Sub PorPagarToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PorPagarToolStripMenuItem1.Click
        Cuenta.Text = "Cuentas por pagar a proveedores" 'para proveedores
        Cuenta.Show()
    End Sub

    Private Sub CToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CToolStripMenuItem.Click
        Cuenta.Text = "Cuentas por cobrar a clientes" 'para clientes
        Cuenta.Show()
    End Sub

    Private Sub PorPagarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PorPagarToolStripMenuItem.Click
        Cuenta.Text = "Cuentas por pagar a clientes" 'para clientes pasivas
        Cuenta.Show()
    End Sub

    ''' <summary>
    ''' Refused while toton is True and when Legaliza fails, then handed to Seguro(80).
    ''' </summary>
    Private Sub mnuRepEmpresas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRepEmpresas.Click
        If toton = True Then
            MsgBox("¡Hay una función avanzada en Uso!", MsgBoxStyle.Exclamation, "Ejecución Administrativa")
            Exit Sub
        End If
        If Legaliza() = False Then
            Exit Sub
        End If

        Seguro(80, "Reporte varias empresas")
    End Sub


    ''' <summary>
    ''' The main form itself counts as an open form, so any count above 1 means another window is
    ''' still open, and switching company is refused.
    ''' </summary>
    Private Sub SelecciónDeEmpresaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelecciónDeEmpresaToolStripMenuItem.Click
        If Legaliza() = False Then Exit Sub
        Dim pulga As Short
        pulga = Val(My.Application.OpenForms.Count)
        If pulga > 1 Then
            MsgBox("¡Debe cerrar todas las ventanas abiertas antes de cambiar de empresa!", MsgBoxStyle.Exclamation, "Cambio de Empresa")
            Exit Sub
        End If
        EmpresaS.ShowDialog()


    End Sub

    ''' <summary>
    ''' Shrinks the configuration label's bold font by 8 points on each tick to make it fade. From a
    ''' Tag of 40, the sizes are 32, 24 and 16, then the Tag reaches 8 and the timer stops. The Tag
    ''' starts from whatever value the code that enables the timer placed there.
    ''' </summary>
    Private Sub TMRENVOCA_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TMRENVOCA.Tick
        TMRENVOCA.Tag = TMRENVOCA.Tag - 8
        If TMRENVOCA.Tag <= 8 Then
            TMRENVOCA.Enabled = False
        Else
            Try
                ' Any failure while building or assigning the font, such as an invalid size, hides
                ' the label and stops the timer instead of throwing on every tick.
                Dim okio As New Font(lblconfiguration.Font.FontFamily, CInt(TMRENVOCA.Tag), FontStyle.Bold) 'desvanecer permitido
                lblconfiguration.Font = okio
                If lblconfiguration.Visible = False Then lblconfiguration.Visible = True
            Catch ex As Exception
                lblconfiguration.Visible = False
                TMRENVOCA.Enabled = False
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Blocked while toton is True, then handed to Seguro(28).
    ''' </summary>
    Private Sub ImportarBaseDeDatosAPartirDeArchivosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportarBaseDeDatosAPartirDeArchivosToolStripMenuItem.Click
        If toton = True Then
            MsgBox("¡Hay una función avanzada en Uso!", MsgBoxStyle.Exclamation, "Ejecución Administrativa")
            Exit Sub
        End If

        Seguro(28, "Crear inventario a partir de archivos") 'para ActualizaINV menu principal
    End Sub

    ''' <summary>
    ''' The toolbar buttons below only fire the matching menu item, so the menu handler's gates and
    ''' Seguro checks apply to toolbar use too.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        mnuvender.PerformClick() 'Registrar num. ej: 221
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        mnusearch.PerformClick() 'buscar num. ej: 231
    End Sub

    Private Sub btnrevisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrevisar.Click
        mnudevolverventa.PerformClick() 'revisar num. ej
    End Sub

    Private Sub cmdsalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsalvar.Click
        mnuinventarios.PerformClick() 'inventario num. ej: 519
    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        mnusalir.PerformClick() 'salir num. ej: 819
    End Sub

    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        FichaDeClientesToolStripMenuItem.PerformClick() 'clientes num. ej: 415
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        mnucomisiones.PerformClick() 'lotes num. ej: 424
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        mnuprodtc.PerformClick() 'productos y servicios
    End Sub

    Private Sub mnuetiquetas22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuetiquetas22.Click
        etiquet.Show()
    End Sub

    Private Sub LoNuevoDelProductoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoNuevoDelProductoToolStripMenuItem.Click
        ' Sets the caption of the web1 form and points its browser control at a fixed page before
        ' showing it.
        web1.tlt1.Text = "http:\\www.vendor.example"
        web1.wbro1.Navigate("http://www.vendor.example/ve/productos/restaurant_/last_modified10.html")
        web1.Show()
    End Sub

    ''' <summary>
    ''' Switches to the delivery tab by its index, 2. Entering that tab triggers the delivery
    ''' refresh below.
    ''' </summary>
    Private Sub DeliveryEnviosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeliveryEnviosToolStripMenuItem.Click
        TabControl1.SelectTab(2) 'numero 2 tab delivery
    End Sub

    ''' <summary>
    ''' Refreshes the delivery list whenever the tab is entered, in addition to the timer's
    ''' every-third-tick refresh.
    ''' </summary>
    Private Sub TabPage3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage3.Enter
        ADelivery() 'actualizar delivery
    End Sub

    ''' <summary>
    ''' Toggles detallelugar between 0 and 1 and swaps the button icon to match. Any value other
    ''' than 0 goes back to 0.
    ''' </summary>
    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        If detallelugar = 0 Then
            detallelugar = 1
            ToolStripButton8.Image = My.Resources.comment_delete

        Else
            detallelugar = 0
            ToolStripButton8.Image = My.Resources.comment
        End If

    End Sub

    Private Sub EquiposYMobiliarioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EquiposYMobiliarioToolStripMenuItem.Click
        Seguro(91, "Ingresar a Equipos y Mobiliario") 'orden 1121
    End Sub

    Private Sub mnuretislrrec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuretislrrec.Click
        Seguro(92, "Retenciones de ISLR recibidas") '1122
    End Sub

    Private Sub ProcesosDeProducciónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProcesosDeProducciónToolStripMenuItem.Click
        Seguro(94, "Producción y procesos") '1123
    End Sub

    Private Sub ProductosDeServiciosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProductosDeServiciosToolStripMenuItem.Click
        Seguro(34, "") '1312
    End Sub

    Private Sub BuscarServiciosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuscarServiciosToolStripMenuItem.Click
        ListadoServicios.lblllamada.Text = "General"
        ListadoServicios.TextBox1.Focus()
        ListadoServicios.Show() 'buscar servicios su codigo va en el interno del formulario
    End Sub

    Private Sub CuponesDeDescuentoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CuponesDeDescuentoToolStripMenuItem.Click
        Seguro(97, "Cupones de Descuentos")
    End Sub

    ''' <summary>
    ''' Goes through the toton and Legaliza gates, then the form opens only if HRespA is True after
    ''' Seguro(102). HRespA is not cleared before the call here, so it holds whatever value Seguro
    ''' or earlier code left.
    ''' </summary>
    Private Sub BalanceAdministrativoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BalanceAdministrativoToolStripMenuItem.Click
        If toton = True Then
            MsgBox("¡Hay una función avanzada en Uso!", MsgBoxStyle.Exclamation, "Ejecución Administrativa")
            Exit Sub
        End If
        If Legaliza() = False Then
            Exit Sub
        End If

        Seguro(102, "")

        If HRespA = False Then Exit Sub

        BalanceEmpresa.Show()
    End Sub

    ''' <summary>
    ''' Shell throws when Calc.exe cannot be found or started. The exception is swallowed, so the
    ''' menu then does nothing and shows no message.
    ''' </summary>
    Private Sub CalculadoraToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalculadoraToolStripMenuItem.Click
        Try
            Shell("Calc.exe")
        Catch ex As Exception
            'si hay error es que no ha configurado la ruta de la aplicacion
        End Try
    End Sub

End Class
