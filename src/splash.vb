' Drives the startup splash form: when shown, it runs a fixed sequence of checks, each announced
' through mustradatos, which updates two labels, repaints and pauses. The order is instance check,
' local setup, database test and version check, setup values, local configuration, local and
' optional remote backup, then license validation. ifail stores the license outcome in the shared
' ltrue flag, which decides whether MasterSaludo runs before main is shown. A failed version check
' or setup load ends the process with End.
Imports System.Data.SqlClient
Imports System.Threading

Public NotInheritable Class splash

    ''' <summary>
    ''' Compared against DayOfWeek.ToString, which yields the English enum names, so these must stay
    ''' in that form.
    ''' </summary>
    Private Const dayback1 As String = "Thursday"
    Private Const dayback2 As String = "Friday"

    Private Sub app_previntance()
        Dim Iproc() As Process
        ' When Mtask exceeds 2, only the Windows user name is recorded and the duplicate-process
        ' check is skipped.
        If Mtask > 2 Then
            UsuarioWin = System.Environment.UserName.ToString
        Else
            Iproc = System.Diagnostics.Process.GetProcessesByName(Application.ProductName.ToString)
            ' The current process is itself in the list, so a length above one means another copy
            ' is already running.
            If Iproc.Length > 1 Then
                MsgBox("Ya se está ejecutando una instancia de Sistemas DordaBex - Restaurant ", MsgBoxStyle.SystemModal + MsgBoxStyle.Information, "Sistemas DordaBex - Restaurant ")
                Application.Exit()
                End
            End If
        End If

    End Sub
    ''' <summary>
    ''' The whole startup runs on the UI thread inside Shown, so Refresh is needed to repaint the
    ''' labels before Sleep blocks for tim1 milliseconds.
    ''' </summary>
    Private Sub mustradatos(ByVal etitulo As String, ByVal eexplica As String, ByVal tim1 As Integer)
        lbltitle.Text = etitulo
        lblexplica.Text = eexplica
        Me.Refresh()
        System.Threading.Thread.Sleep(tim1)

    End Sub
    Private Sub SplashScreen_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        lblVersion.Text = "Versión: 1.0.49 - 23MR20"
        lblbits.Text = "32 Bits"
        Is64bits = 0
        MyColorDordaBex = Color.DarkSlateGray
        lblCopyright.Text = "© 2019 Sistemas DordaBex. Reservados todos los derechos"
    End Sub

    Private Sub ifail()
        Dim neoLic As New DordabexNprotolsNet
        Dim datcheck() As String = Split(neoLic.GetPadON, "|")
        ' StrComp returns 0 only on an exact match. A match relies on at least four pipe-separated
        ' fields, using field 3 and field 1.
        Select Case StrComp(datcheck(0), "Yes1521")
            Case 0
                lblstuck.Text = datcheck(3)
                lblfecha.Text = "¡Licencia Activada! - " & datcheck(1)
                ' ltrue is read later in splash_Shown to decide whether MasterSaludo runs.
                ltrue = True
                mustradatos("Licencia Validada", "Revisado Satisfactoriamente!....", 20)
                neoLic.ValidarAnswersGrl(datcheck)
            Case Else
                lblstuck.Text = "Licencia sin Activar"
                lblfecha.Text = "No Activada"
                ltrue = False
                mustradatos("Licencia sin Validar", "Modo demostrativo!....", 20)
        End Select

    End Sub

    Private Sub sIniciar()
        '//Iniciando.....
        RLocaL = My.Application.Info.DirectoryPath
        ' Adds a trailing backslash so later concatenation forms valid paths, for example C:\App
        ' becomes C:\App\.
        If Not (Strings.Right(RLocaL, 1) = "\") Then RLocaL = RLocaL & "\"
        YoSoy = My.Computer.Name
        ' When leerIni reports False, the splash is hidden and the configuration dialog is shown
        ' modally before startup continues.
        If leerIni() = False Then
            Me.Visible = False
            ConfRut.TopMost = True
            ConfRut.btnexit.Text = "Salir"
            ConfRut.ShowDialog()
            Me.Visible = True
        End If

    End Sub

    Private Sub splash_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Refresh()
        '//Mostramos la información de la carga Principal
        mustradatos("Iniciando Verificación de Instancia", "Revisando....>", 200)
        app_previntance()

        mustradatos("Abriendo Configuración de Punto", "Iniciando....>", 100)
        sIniciar()
        '//Iniciamos Base de Datos
        mustradatos("Probando Base de Datos", "Iniciando....>", 100)
        TestDataBase()
        '//Verificamos la actualización de la Base de Datos
        mustradatos("Validando Base de Datos", "Conectando e Iniciando....>", 100)
        If VerificarVerDB() Then
            mustradatos("Preparando Servidor", "Iniciando....>", 100)
            If CargarSetupValues() = True Then
                '//Abrimos la configuración Local
                mustradatos("Cargando Configuración Local", "Iniciando Configuración....>", 100)
                CONF_LOCAL_open()
                '//Iniciamos el proceso de Backup a Local y Remoto si lo hubiese
                mustradatos("Creando Punto de Restauración Local", "En proceso!....", 100)
                ' An empty route is passed for the local backup. A failed backup is only reported
                ' and does not stop startup.
                If AccionBackup("", DBGlobal, RifEmpresa.ToString) = True Then
                    mustradatos("Punto Restauración Local", "Creado Satisfactoriamente!....", 10)
                Else
                    mustradatos("Punto Restauración Local fallido", "No se pudo realizar!....", 10)
                End If
                ' The remote backup is attempted only when RoutInCloud is not empty.
                If Not (RoutInCloud = "") Then
                    mustradatos("Creando Punto de Restauración Remoto", "En proceso!....", 100)
                    If AccionBackup(RoutInCloud, DBGlobal, RifEmpresa.ToString) = True Then
                        mustradatos("Punto Restauración Remoto", "Creado Satisfactoriamente!....", 10)
                    Else
                        mustradatos("Punto Restauración Remoto fallido", "No se pudo realizar!....", 10)
                    End If
                Else
                    mustradatos("Punto Restauración Remoto fallido", "No existe ruta remota!....", 10)
                End If
                '//Verificando Licenciamiento
                mustradatos("Revisando Licenciamiento", "Chequeando....>", 200)
                ' ifail must run before the ltrue check below, because it sets that flag.
                ifail()
                mustradatos("Revisando Conexiones de Red Activa", "Verificando Conexión ....>", 100)
                If ltrue = True Then
                    MasterSaludo(Today.DayOfWeek.ToString)
                End If
                main.Show()
            Else
                End
            End If

        Else
            mustradatos("Cancelando Requerimiento de Servidor", "Reintentando....>", 100)
            End

        End If

    End Sub

    Private Sub MasterSaludo(ByVal alkkk As String)
        '//Destrabamos si es el caso..
        mustradatos("Verificando Restricciones", "Iniciando Certificados ....>", 50)
        ' If the marker file exists, Elvaloncito runs on any day. Otherwise it runs only when the
        ' day name is Thursday or Friday.
        If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Data\isoafS033.tmp") = True Then
            mustradatos("Validando Licencia", "Revisando y Estableciendo Certificados ....>", 50)
            Elvaloncito()
        Else
            If alkkk = dayback1 Or alkkk = dayback2 Then
                mustradatos("Validando Licencia", "Revisando y Estableciendo Certificados ....>", 200)
                Elvaloncito()
            End If
        End If

        ' Realtruck runs regardless of which branch was taken above.
        Realtruck()
    End Sub

    Private Sub Realtruck()
        Dim DBd3xd As DordabexNprotolsNet
        ' Nothing happens when the marker file is absent. When present, a False result from
        ' Si_Iniciar_Rev123 only changes the two license labels.
        If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Data\isoafS033.tmp") Then
            DBd3xd = New DordabexNprotolsNet
            If DBd3xd.Si_Iniciar_Rev123 = False Then
                lblstuck.Text = "Se ha detectado un Problema en Licencia"
                lblfecha.Text = "Error en Licencia y Parametros"
            Else
                mustradatos("Revisión OK", "Validación Satisfactoria", 10)
            End If
        End If
    End Sub
End Class
