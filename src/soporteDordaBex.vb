''' <summary>
''' A support form that first checks the company's licence data and, if that check passes, offers a
''' list of coded support actions. Valida shows the check panel, and btninter_Click calls valgo and
''' then cargar, which fills the list. Choosing an item sends its three-character code to
''' FindSolutions, which shows the problem and fix text and sets up btntroble. Clicking btntroble
''' sends the same code to Solutionar, which confirms with the user and then runs the action. The
''' list's item text is the only state shared between the two, so the code prefix of each item must
''' match a Case label in both methods.
''' </summary>
Public Class soporteDordaBex
    ''' <summary>
    ''' Counts failed licence checks in btninter_Click. The support message is shown only when the
    ''' count reaches exactly 4.
    ''' </summary>
    Dim chupi As Int16

    ''' <summary>
    ''' Disposes the form on every close, so later use goes through a new instance and a fresh chupi
    ''' count.
    ''' </summary>
    Private Sub soporteDordaBex_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    Private Sub soporteDordaBex_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Clears both labels so nothing shows until FindSolutions fills them for a chosen item.
        Me.lblerror.Text = ""
        Me.lblsolución.Text = ""
    End Sub
    ''' <summary>
    ''' Shows Panel1 at the top-left corner and rebuilds the list from scratch, so repeated calls
    ''' never duplicate items. Each item text starts with a three-character code that the selection
    ''' and button handlers cut off with Left(…, 3). For example, "10C. Resetear Claves de Acceso"
    ''' yields "10C".
    ''' </summary>
    Friend Sub cargar()
        Panel1.Enabled = True
        Panel1.Left = 0
        Panel1.Top = 0
        Me.Panel1.Visible = True

        cmblist1.Items.Clear()

        ' When SS_ID is 2 or 4, the date fix (10A) and the numbering change (10B) are left out.
        ' Any other value adds both.
        If modMaster.SS_ID = 2 Then
        ElseIf modMaster.SS_ID = 4 Then

        Else
            cmblist1.Items.Add("10A. Corregir Errores en la Fecha del Programa")
            cmblist1.Items.Add("10B. Modificar Numeros Correlativos")
        End If
       
        cmblist1.Items.Add("10C. Resetear Claves de Acceso")
        cmblist1.Items.Add("10D. Base de Datos con Problemas al Actualizar")

        cmblist1.Items.Add("E00. Error del Servicio de Datos MySql")
        cmblist1.Items.Add("E01. Error de conexión de Base de Datos MySql")
        cmblist1.Items.Add("E02. Error de Claves para configurar MySql")
        cmblist1.Items.Add("E03. Error de Acceso a Base de Datos MySql")
        cmblist1.Items.Add("E04. Error desconocido en servidor de Datos MySql")

        ' The activation removal (50B) and billing control (50C) items are listed only when
        ' quien_es begins with "20".
        If Microsoft.VisualBasic.Left(quien_es, 2) = "20" Then
            cmblist1.Items.Add("50B. Quitar/Eliminar Activación de este Equipo")
            cmblist1.Items.Add("50C. Crear un Control de Cobro")
        End If
   
    End Sub
    ''' <summary>
    ''' Sets the two labels and btntroble for the chosen code. An unmatched code leaves the labels
    ''' as they were and the button disabled.
    ''' </summary>
    Private Sub FindSolutions(ByVal ecod As String)
        ' Disabling the button first means a case that leaves it alone, such as 10A when its check
        ' fails, ends with the action blocked.
        btntroble.Enabled = False
        Select Case ecod
            Case "10A"
                lblerror.Text = "Error: Fecha de programa Adelantada: Ocurre cuando el día se inicia sin tomar en cuenta que el reloj de la Pc esta adelantado.. Tomando como fecha del día la Fecha Adelantada del PC"
                lblsolución.Text = "1. Asegurese que la fecha del Programa es Superior o Igual a La fecha de la Computadora.  2. El día debe estar Finalizado.  3. Para Corregir pulse el Botón -->"

                ' The date fix is offered only when the program's cash date in main is on or after
                ' today's PC date, which is the ahead-of-clock situation it repairs. CDate throws
                ' if lblfecaja holds text that is not a date.
                If CDate(main.lblfecaja.Text) >= Today.Date Then
                    btntroble.Enabled = True
                    btntroble.Text = "Corregir Problema"
                    btntroble.Focus()
                End If

            Case "10B"
                lblerror.Text = "Soporte: Por seguridad estan bloqueados los numeros correlativos, para proteger la integridad del sistema"
                lblsolución.Text = "1. Asegurese de que no se esta utilizando el programa en ningun otro equipo.  2. Una vez cambiado los correlativos debe almacenar los cambios.  3. Salir del programa e iniciarlo de Nuevo"

                btntroble.Enabled = True
                btntroble.Text = "Solucionar Soporte"
                btntroble.Focus()

            Case "10C"
                lblerror.Text = "Soporte: Reiniciar todas las contraseñas a '0000' y con el atributo 'Acceso Total'"
                lblsolución.Text = "Si ejecuta esta función todos los usuarios tendran 'Acceso Total' ..."

                btntroble.Enabled = True
                btntroble.Text = "Ejecutar Soporte"
                btntroble.Focus()
            Case "10D"
                lblerror.Text = "Soporte: Base de Datos con problemas luego de realizar la actualización, sucede si hubieron conflictos al iniciar la actualización"
                lblsolución.Text = "1. Asegurese de tener una Copia de Seguridad 2. Ejecute la Reparación. Esto llevara la base de Datos a la Versión 127"

                btntroble.Enabled = True
                btntroble.Text = "Reparar Problema"
                btntroble.Focus()

            Case "50A"
                lblerror.Text = "Avanzado: Cambiar la activación existente en este equipo, util cuando desea cambiar los datos de la empresa"
                lblsolución.Text = "Advertencia: Si ejecuta esta función se reescribiran todas las activaciones de todas las empresas en este equipo"

                btntroble.Enabled = True
                btntroble.Text = "Ejecutar Avanzado"
                btntroble.Focus()

            Case "50B"
                lblerror.Text = "Avanzado: Esta función permite eliminar todas las activaciones existentes en este equipo"
                lblsolución.Text = "Advertencia: Si ejecuta esta función se perderán todas las activaciones de todas las empresas en este equipo"

                btntroble.Enabled = True
                btntroble.Text = "Ejecutar Avanzado"
                btntroble.Focus()

            Case "50C"
                lblerror.Text = "Avanzado: Crear un control de Cobro, función de Seguridad para bloquear el sistema a una fecha determinada sino se cumple cierta condición"
                lblsolución.Text = "Advertencia: Si no toma nota de la clave de desbloqueo, se perdera toda la información en este equipo."

                btntroble.Enabled = True
                btntroble.Text = "Ejecutar Avanzado"
                btntroble.Focus()

            Case "E00"
                lblerror.Text = "Error:  Del Servicio de Datos MySql, No esta Instalado el Servidor MySql en el equipo determinado, o el servicio esta finalizado"
                lblsolución.Text = "Recomendaciones: Instale MySql, o asegurese de que el servicio este ejecutandose en el servidor especificado o direccione a otro Servidor valido"

                ' The MySql error codes are information only, so the button stays disabled and its
                ' caption says no action is available.
                btntroble.Enabled = False
                btntroble.Text = "Sin Acciones"
                'MySql.Data.MySqlClient.MySqlException,Server (using password: YES)	  , MySql.Data.MySqlClient.MySqlException,Can't connect to MySQL server on '' (10061)
            Case "E01"
                lblerror.Text = "Error:  De conexión de Base de Datos MySql, No se puede conectar a ala Base de Datos especificada"
                lblsolución.Text = "Recomendaciones: Verifique que existala base de datos y que tenga acceso mediande los puertos TCP, verifique antivirus y firewalls"

                btntroble.Enabled = False
                btntroble.Text = "Sin Acciones"
                'MySql.Data.MySqlClient.MySqlException,Can't connect to MySQL server on '192.168.0.120' (10061)

            Case "E02"
                lblerror.Text = "Error:  con Acceso al Servidor MySql Server con clave incorrecta"
                lblsolución.Text = "Recomendaciones: Reconfigurar MySql utilizando el asistente, para restaurar el Servicio y colocar la clave valida"

                btntroble.Enabled = False
                btntroble.Text = "Sin Acciones"
                'MySql.Data.MySqlClient.MySqlException,Access denied for user 'root@Prueba-PC' (using password: YES)	  

            Case "E03"
                lblerror.Text = "Error:  De Acceso a Base de Datos MySql, la base de datos a conectarse no existe dentro del servidor especificado"
                lblsolución.Text = "Recomendaciones: Asegurese de que exista la base de Datos en el Servidor, reconfigure los Datos del Servidor a una base de Datos valida."

                btntroble.Enabled = False
                btntroble.Text = "Sin Acciones"
                'MySql.Data.MySqlClient.MySqlException,Unknown database 'wpos9' ,   

            Case "E04"
                lblerror.Text = "Error:  Desconocido en servidor de Datos MySql "
                lblsolución.Text = "Recomendaciones: Realizar copia de seguridad, desinstalar MySql y volver a Instalar"

                btntroble.Enabled = False
                btntroble.Text = "Sin Acciones"

        End Select
    End Sub
    ''' <summary>
    ''' Runs the action for a code after asking the user. Every branch can leave early through Exit
    ''' Function when the user declines or a precondition fails.
    ''' </summary>
    Private Function Solutionar(ByVal ecod As String) As Boolean
        Select Case ecod
            Case "10A"
                ' UpdateHere runs before lblestado is read, so the check sees main's current day
                ' state.
                main.UpdateHere()

                ' The date reset is refused while the day is still "Iniciado". The day must be
                ' finished first.
                If main.lblestado.Text = "Iniciado" Then
                    MsgBox("¡El día debe estar Finalizado!", vbExclamation, "Solución de Problemas")
                    Exit Function
                End If

                MsgBox("¡Esta función es solo para corregir errores derivados por la finalización incorrecta del día!", vbCritical, "Solucionar error de fecha")
                Dim Resp As String = MsgBox("El Sistema quedará Iniciado con la fecha " & Today.Date & vbNewLine & "¿Confirme que desea corregir la fecha del programa?", vbQuestion + vbYesNo, "Error en la fecha de programa")

                ' Seguro is called with action 4 only if the user answers Yes. A No leaves the
                ' program date unchanged.
                If CDbl(Resp) = vbYes Then
                    Seguro(4, "Reinicio de Fecha al " & Today.Date)
                End If

            Case "10B"
                'numeros Correlativos
                Dim Resp As String = MsgBox("Este Cambio puede afectar la integridad del sistema" & vbNewLine & "Confirme, Si desea continuar", vbInformation + vbYesNo, "Modificar Correlativos")

                ' Answering No exits before the numbering lock on setup is changed.
                If CDbl(Resp) = vbNo Then Exit Function

                ' Unlocks setup's sequential numbers and moves both tab controls to the numbering
                ' page before setup is shown.
                setup.dBloquercorre(True)
                setup.TabControl2.SelectTab(0)
                setup.TabControl1.SelectTab(3)

                ' This form is closed and disposed before setup opens modally, so only setup stays
                ' on screen while the user edits.
                Me.Close()
                Me.Dispose()

                setup.ShowDialog()
            Case "10C"
                MsgBox("¡Se ha recibido una solicitud Maestra de Password!", vbCritical, "Maestro de Password")
                Dim Resp As Int16 = MsgBox("¿Desea continuar con el proceso?", vbQuestion + vbYesNo, "Master Password")

                If Resp = vbNo Then Exit Function

                ' A single UPDATE sets every user whose permisos is not 'soporte' to the fixed
                ' password, with logsg 0 and full access. Support accounts keep their settings.
                ' The log, the restart and the close happen only if CrearVarios reports success.
                If CrearVarios("UPDATE usuarios SET password ='ãøS4', logsg = 0, permisos = 'acceso total' where permisos <>'soporte';") Then
                    ' Appends a tab-separated line to a monthly log. If the cash date reads
                    ' dd/mm/yyyy, Mid from position 4 keeps "mm/yyyy" and Replace turns it into
                    ' "mmyyyy", which gives a file named Log plus that value plus ".log" under the
                    ' company's Cuentas folder.
                    RepoRtarXCosa(RGlobaL & Empfolder & "Cuentas\Log" & Replace(Mid(main.lblfecaja.Text, 4), "/", "") & ".log", main.lblfecaja.Text & vbTab & TimeOfDay & vbTab & modMaster.UserOnline & vbTab & modMaster.UsuarioDiario & vbTab & modMaster.YoSoy & vbTab & "Cambio maestro de Password(Todos los Uusarios)" & vbTab & modMaster.UsuarioWin & vbTab)
                    MsgBox("¡Cambio realizado Satisfactoriamente!", vbInformation, "Cambio Realizado en Cliente")
                    ' Calls ReinicioEmpresa after the password change, and only then closes this
                    ' form.
                    ReinicioEmpresa()

                    Me.Close()
                    Me.Dispose()
                Else
                    MsgBox("¡Cambio No Realizado!", vbExclamation, "Cambio No Realizado")
                End If
            Case "10D"
                Dim Resp As Object = MsgBox("¿Esta seguro que desea Iniciar la Reparación (Atrasada) de la Base de Datos?", vbQuestion + vbYesNo, "Atrasar Versión Base de Datos")
                If Resp = vbNo Then Exit Function
                ' Writes 26 to hdbmysqlversion in fijos. The success message appears only when
                ' CrearVarios returns True, and a failure shows nothing.
                If CrearVarios("UPDATE fijos SET hdbmysqlversion ='26';") Then
                    ' Uses the same monthly log file and format as the password reset, with its
                    ' own action text.
                    RepoRtarXCosa(RGlobaL & Empfolder & "Cuentas\Log" & Replace(Mid(main.lblfecaja.Text, 4), "/", "") & ".log", main.lblfecaja.Text & vbTab & TimeOfDay & vbTab & modMaster.UserOnline & vbTab & modMaster.UsuarioDiario & vbTab & modMaster.YoSoy & vbTab & "Reparación atrasada a la base de Datos (Ver 26)" & vbTab & modMaster.UsuarioWin & vbTab)
                    MsgBox("Reparación realizada Satisfactoriamente", vbInformation, "Corregido")
                End If
            Case "50A"

            Case "50B"
                Dim resp As Int16
                resp = MsgBox("¡Esta función elimina todas las activaciones de este equipo!" & vbNewLine & "¿Desea continuar con la Eliminación?", vbQuestion + vbYesNo, "Quitar Activación de Equipo")
                If resp = vbNo Then Exit Function

                ' Removal stops here when working() returns False, with a message that the program
                ' must run as administrator.
                If working() = False Then
                    MsgBox("¡Este programa debe Ejecutarse como Administrador!", vbExclamation, "Permisos denegados")
                    Exit Function
                End If

                ' HRespA is cleared before Seguro runs, so a True left over from an earlier call
                ' cannot let the removal go ahead. Removal continues only if HRespA is True when
                ' Seguro returns.
                HRespA = False
                Seguro(69, "Elimando Todas las activación Registradas en este equipo")
                If Not HRespA Then Exit Function
                Dim NuevoI As New InternosInst.Vlocinf
                ' The Vlocinf instance performs the removal through Kim_ProfileAfter. This form
                ' then closes, since its activation-based options no longer apply.
                NuevoI.Kim_ProfileAfter("3", Val("1"), Val("0"))
                Me.Close()
                Me.Dispose()
            Case "50C"
                Dim resp As Int16 = MsgBox("¿Crear un control de cobro?", vbYesNo + vbCritical, "Control de cobro")
                If resp = vbNo Then Exit Function


                ' This form is closed first. The billing-control form is then given main's cash
                ' date as its starting date and shown modally.
                Me.Close()
                Me.Dispose()
                ccobro.date1.Text = main.lblfecaja.Text
                ccobro.ShowDialog()
        End Select
    End Function
    ''' <summary>
    ''' Entry point that shows Panel2 with the company RIF filled in before any support action is
    ''' offered. The support panel appears only after btninter passes the check.
    ''' </summary>
    Friend Sub Valida()
        Panel2.Enabled = True
        Panel2.Left = 0
        Panel2.Top = 0
        Me.Panel2.Visible = True
        Label2.Text = RifEmpresa.ToString
        txtcase.Text = Label2.Text
        btninter.Focus()
    End Sub
    ''' <summary>
    ''' A passing check hides Panel2 and builds the support list. A failing check raises the counter
    ''' and closes the form.
    ''' </summary>
    Private Sub btninter_Click(sender As Object, e As EventArgs) Handles btninter.Click
        If valgo() Then
            Panel2.Enabled = False
            Panel2.Visible = False
            Call cargar()
        Else
            chupi = chupi + 1
            If chupi = 4 Then MsgBox("¡Comuniquese con Sistemas DordaBex, para obtener soporte!", vbInformation, "Datos incorrectos de Licenciamiento")
            Me.Close()
            Me.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Passes the company RIF, trimmed and upper-cased, to ValidarDatosACTs, and returns True only
    ''' when that call succeeds.
    ''' </summary>
    Private Function valgo() As Boolean
        If ValidarDatosACTs(Trim(RifEmpresa.ToString).ToUpper) Then
            Return True
        Else
            Return False
        End If
    End Function
    Private Sub btntroble_Click(sender As Object, e As EventArgs) Handles btntroble.Click
        ' Passes the selected item's three-character code to Solutionar. The Boolean it returns is
        ' ignored.
        Call Solutionar(Microsoft.VisualBasic.Left(cmblist1.Text, 3))
    End Sub

    Private Sub cmblist1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmblist1.SelectedIndexChanged
        ' Runs on every selection change, so the labels and button always match the chosen item.
        Call FindSolutions(Microsoft.VisualBasic.Left(cmblist1.Text, 3))
    End Sub


End Class
