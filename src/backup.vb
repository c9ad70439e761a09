' Backs up or restores one company's MySQL database and its support files from a single form. The
' user picks backup or restore, chooses a folder with Button2 (kept in tx2 with a trailing
' backslash), then starts the work with Button1. A backup runs mysqldump into a dated subfolder,
' checks the dump's size, and copies support files according to erango, retrying through Reparate
' while veces counts failures. A restore first dumps the current database through AccionBackup,
' then Desaccion validates R1.sql, feeds it to mysql through a generated batch file, and copies
' the support files back. eBlock disables the controls while work runs, and FormClosing uses
' Button3's enabled state to refuse closing until the work is done.
Imports System.IO
Imports MySql.Data.MySqlClient
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Drawing.Text

Public Class backup
    ''' <summary>
    ''' Counts consecutive failed dump checks in accion. It goes back to 0 on success or after the
    ''' third failure, and Reparate reads it to choose the Optimizar_Base argument.
    ''' </summary>
    Private veces As Integer
    ''' <summary>
    ''' Support-file mode used by OtrosDprocesos: 0 copies everything, 1 skips the files, and 2
    ''' copies only files whose month and year match today's. CheckedChanged fires on both check and
    ''' uncheck, so the value comes from whichever chkr box changed state last.
    ''' </summary>
    Private erango As Int16 = 0

    Private Sub RadioButton1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbcopia.CheckedChanged
        Label2.Text = "Destino de la copia de seguridad"
        gp1.Text = "Datos a Respaldar"
        TextBox3.Text = ("Realizar Copia ..." & vbCrLf)
        lblinforma.Text = "Esperando Datos"
    End Sub

    ''' <summary>
    ''' Button3 is enabled only while no operation runs, because eBlock(False) disables it, so
    ''' closing is refused in the middle of a backup or restore.
    ''' </summary>
    Private Sub backup_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Button3.Enabled Then
            e.Cancel = False
            Me.Dispose()
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub backup_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The name is cut to 30 characters and "..." is appended even when the name is shorter.
        lblempresa.Text = Microsoft.VisualBasic.Left(NombreEmpresa.ToString, 30) & "..."
        Label2.Text = "Destino de la copia de seguridad"
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbrestaura.CheckedChanged
        Label2.Text = "Origen de la copia de seguridad"
        gp1.Text = "Datos a Restaurar"
        TextBox3.Text = ("Restaurar desde Copia ..." & vbCrLf)
        lblinforma.Text = "Esperando Datos"
    End Sub

    ''' <summary>
    ''' Chooses the backup destination or the restore source. A restore needs two confirmations
    ''' before the folder dialog opens.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        If rbrestaura.Checked = True Then
            Dim sMessage As String
            MsgBox("¡Esta acción puede deteriorar su base de datos actual! " & vbCrLf & "No ejecute esta acción si no esta completamente seguro!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Restaurar desde Copia")
            sMessage = MsgBox("¿Desea restaurar desde una copia de seguridad previa?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Restaurar Base de Datos")
            If sMessage = vbNo Then Exit Sub
        End If
        ConfRut.fb1.ShowDialog()
        ' If the dialog returns no path, tx2 keeps whatever it held before.
        If ConfRut.fb1.SelectedPath <> Nothing Then
            tx2.Text = ConfRut.fb1.SelectedPath
        End If
        ' The trailing backslash lets later code build paths by plain concatenation. For example,
        ' D:\Copias becomes D:\Copias\, so tx2.Text & "R1.sql" is D:\Copias\R1.sql.
        If tx2.Text <> "" Then
            Button1.Enabled = True
            If Microsoft.VisualBasic.Right(tx2.Text, 1) <> "\" Then
                tx2.Text = tx2.Text & "\"
            End If
        End If
        TextBox3.Text = ""

    End Sub

    ''' <summary>
    ''' Close raises FormClosing, which allows the close here because Button3 is enabled and
    ''' disposes the form there.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        main.UpdateHere()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' An empty tx2 returns before eBlock(False), which matters because accion and Desaccion
        ' clear tx2 when they finish.
        pb1.Value = 0
        If tx2.Text = "" Then
            Exit Sub
        Else
            lblinforma.Text = "Esto puede tardar, Por favor espere hasta completar!"
            Me.Refresh()
        End If
        ' This check runs before both branches, so a restore also needs mysqldump.exe even though
        ' it loads the dump with MySql.exe.
        If Not My.Computer.FileSystem.FileExists(RserverDBmysql & "mysqldump.exe") Then
            MsgBox("¡No existe Acceso a Protocolo de MySQL Server para realizar copias de seguridad!", _
                    MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, _
                   "Verifique la Integridad o versión de MySQL Server en este equipo")
            Exit Sub
        End If
        ' From here on, the early exits below call eBlock(True) themselves, and accion and
        ' Desaccion do so in their Finally blocks.
        eBlock(False)
        If rbcopia.Checked = True Then
            'Opcion backup
            Dim Gg As Boolean
            ' A backup runs only when Legaliza returns True. Otherwise the controls are re-enabled
            ' and nothing is written.
            Gg = Legaliza()
            If Gg = False Then
                eBlock(True)
                Exit Sub
            Else
                lblinforma.Text = "Iniciando Respaldo..."
                Me.Refresh()
                Call accion()
                lblinforma.Text = ""
                Me.Refresh()
            End If
        Else
            Dim Hh As Boolean
            'Si es restaurar, debo mandar a traer la data para localizar el backup de dicha empresa?
            Hh = LTempData()
            If Hh = False Then
                MsgBox("¡No hay Privilegios administrativos en este Equipo!" & vbCrLf & "¡Debe ejecutar este programa como Administrador!")
                eBlock(True)
                Exit Sub
            Else
                lblinforma.Text = "Iniciando Restauración..."
                Me.Refresh()
            End If
            ' Takes a safety dump of the current database before it is overwritten. The name ends
            ' with the first three characters of the time with its colons removed, so a time shown
            ' as 14:35:07 becomes 143507 and contributes 143.
            AccionBackup("", DBGlobal, RifEmpresa.ToString & "BEFORE-Restore-at-time-" & Microsoft.VisualBasic.Left(Replace(TimeOfDay, ":", ""), 3))
            Threading.Thread.Sleep(400)
            ' The restore reads R1.sql straight from the chosen folder. The user must therefore
            ' pick the dated folder that accion creates, not its parent.
            If My.Computer.FileSystem.FileExists(tx2.Text & "R1.sql") Then
                Desaccion()
                lblinforma.Text = ""
                Me.Refresh()
            Else
                MsgBox("¡No existe información de Copia de Seguridad en la Ruta seleccionada!", _
                       MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, _
                           "Faltan soportes")
                lblinforma.Text = "En Espera..."
                Me.Refresh()
                eBlock(True)
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns working() unchanged. The caller treats False as a lack of administrator rights.
    ''' </summary>
    Private Function LTempData() As Boolean
        LTempData = working()
    End Function

    ''' <summary>
    ''' Turns every input control on or off together. Button3's state also decides whether
    ''' FormClosing lets the form close.
    ''' </summary>
    Public Sub eBlock(truep As Boolean)
        Button3.Enabled = truep
        Button1.Enabled = truep
        Button2.Enabled = truep
        rbcopia.Enabled = truep
        rbrestaura.Enabled = truep
        tbc1.Enabled = truep
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Accepts a dump only if it is at least 10000 bytes and its header names the current database.
    ''' Any exception, including a missing header, gives False.
    ''' </summary>
    Friend Function A_check(nfile As String) As Boolean

        Dim actualline As String, dbInfo As String = ""
        Dim Ctr As Int16 = 0

        Dim Peso1 As IO.FileInfo
        Try
            Peso1 = My.Computer.FileSystem.GetFileInfo(nfile)

            Dim Vf5 As Long = Val(Peso1.Length)
            If Vf5 < 10000 Then
                MsgBox("¡El Archivo de copia de Seguridad esta dañado!", MsgBoxStyle.Critical, _
                       "No puede usar este archivo")
                Return False
            End If

            'Busco la data, la empresa que lleva la data
            FileOpen(1, nfile, OpenMode.Input)
            ' Only the first four lines are scanned, because mysqldump writes its "-- Host:"
            ' header near the top of the file.
            Do Until EOF(1) Or Ctr = 4
                actualline = LineInput(1)
                If Microsoft.VisualBasic.Left(actualline, 8) = "-- Host:" Then
                    dbInfo = Trim(actualline)
                End If
                Ctr += 1
            Loop
            FileClose(1)

            Dim elementos(6) As String
            ' With a header such as "-- Host: localhost    Database: empresa1", splitting on ":"
            ' gives "-- Host", " localhost    Database" and " empresa1". Element 2 is trimmed and
            ' compared with DBGlobal, ignoring case. When no header was found, dbInfo is empty,
            ' element 2 does not exist, and the Catch returns False.
            elementos = Split(dbInfo, ":")
            If Trim(elementos(2).ToUpper) = Trim(DBGlobal.ToUpper) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try
    End Function


    ''' <summary>
    ''' Runs mysqldump into a new folder, verifies the result, then copies the support files. If the
    ''' check fails, it calls itself again after Reparate, up to three attempts in total.
    ''' </summary>
    Private Sub accion()
        Dim directorio, bkpData As New System.Text.StringBuilder
        Try
            ' The folder name is "Respaldo (", five characters from a fixed literal, "..) ", then
            ' the first 15 characters of the company name with double and single quotes removed,
            ' then day-month-year without leading zeros. A second backup of the same company on
            ' the same day therefore reuses the folder.
            bkpData.Append(tx2.Text & "Respaldo (" & Mid(("Sistemas DordaBex - Restaurant ").ToUpper, 17, 5) & ".." & ") " & Replace(Replace(Microsoft.VisualBasic.Left(NombreEmpresa.ToString, 15), Chr(34), ""), "'", "") & " " & _
                Today.Day & "-" & Month(Today) & "-" & Year(Today))
            If Not My.Computer.FileSystem.DirectoryExists(bkpData.ToString) Then
                My.Computer.FileSystem.CreateDirectory(bkpData.ToString)
            End If
            ' Checking again after CreateDirectory catches a folder that could not be created,
            ' which falls through to the error message.
            If My.Computer.FileSystem.DirectoryExists(bkpData.ToString) = True Then
                'Establecemos Destino de Archivo
                TextBox3.Text = "Preparando Destino" & vbCrLf
                directorio.Length = 0
                ' The -r path is the folder made above, ending in "\", so the dump lands where
                ' TryCheck looks for it.
                directorio.Append(bkpData.ToString & "\")

                'Exporta Base
                TextBox3.Text &= "-> Base de Empresa: " & lblempresa.Text & vbCrLf
                TextBox3.Text &= "-> Respaldando Base de Datos..." & vbCrLf
                Me.Refresh()
                Dim ezEXE As System.Diagnostics.Process
                Dim ezStartInfo As New System.Diagnostics.ProcessStartInfo

                ezStartInfo.FileName = RserverDBmysql & "mysqldump.exe"
                ' ArgQ quotes each value, so spaces or quotes in credentials or names stay inside
                ' a single argument. The --databases option makes the dump carry its own CREATE
                ' DATABASE and USE statements.
                ezStartInfo.Arguments = " --opt --user=" & ArgQ(User_root) & " --password=" & ArgQ(Password_root) & " --host=" & ArgQ(Ser_localHost) & " --databases " & ArgQ(DBGlobal) & " -r """ & directorio.ToString & "R1.sql"""
                ezStartInfo.WindowStyle = ProcessWindowStyle.Hidden

                ezEXE = System.Diagnostics.Process.Start(ezStartInfo)
                ' Waits for mysqldump to finish so TryCheck below sees the complete dump.
                ezEXE.WaitForExit()
                ' On success, R1.sql and the mBase and Pub folders sit side by side in the dated
                ' folder, the layout that a restore later expects. On failure, the first bad check
                ' sets veces to 1 and retries through Reparate(1); the second sets it to 2 and
                ' uses the second Optimizar_Base option; the third shows the error and resets
                ' veces to 0.
                If TryCheck(bkpData.ToString & "\R1.sql") = True Then
                    TextBox3.Text &= "-> Base de Datos Respaldada {OK}" & vbCrLf
                    Me.Refresh()
                    OtrosDprocesos(bkpData.ToString & "\", True)

                    pb1.Value = pb1.Maximum
                    veces = 0
                Else
                    veces = veces + 1
                    If veces >= 3 Then
                        veces = 0
                        TextBox3.Text &= "::: Error ::: -> ¡Fallo al respaldar la Base de Datos!" & vbCrLf
                        MsgBox("¡No se puede realizar la copia en la ruta especificada!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error al crear copia")
                    Else
                        ' If Reparate returns False, this attempt ends with no retry and no
                        ' message.
                        If Reparate() = True Then accion()
                    End If
                End If
            Else
                MsgBox("¡No se puede realizar la copia en la ruta especificada!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error al crear copia")
                Exit Sub
            End If
        Catch pap As Exception
            TextBox3.Text &= "-> Fallo al respaldar Base de Datos {Fallido}" & vbCrLf
            MsgBox(pap.Message.ToString, MsgBoxStyle.Critical, "Error ")
            pb1.Value = 0
        Finally
            ' tx2 is cleared after every run, so Button2 must be used again before the next backup
            ' or restore.
            eBlock(True)
            tx2.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' Quotes a value as one Windows command-line argument. Backslashes before a quote are doubled
    ''' and the quote is escaped, so a\"b becomes "a\\\"b". Trailing backslashes are also doubled,
    ''' so a\ becomes "a\\" and does not escape the closing quote. Appending "" turns Nothing into
    ''' an empty quoted argument.
    ''' </summary>
    Private Function ArgQ(ByVal valor As String) As String
        Dim limpio As String = System.Text.RegularExpressions.Regex.Replace(valor & "", "(\\*)""", "$1$1\""")
        limpio = System.Text.RegularExpressions.Regex.Replace(limpio, "(\\+)$", "$1$1")
        Return """" & limpio & """"
    End Function

    ''' <summary>
    ''' Batch files expand %name%, so each % is doubled after quoting. For example, p%1 is written
    ''' as "p%%1".
    ''' </summary>
    Private Function BatQ(ByVal valor As String) As String
        Return Replace(ArgQ(valor), "%", "%%")
    End Function

    ''' <summary>
    ''' Treats a missing file, an unreadable file or one under 1000 bytes as a failed dump.
    ''' </summary>
    Private Function TryCheck(ByVal rutita As String) As Boolean
        Dim dblengt As Long = 100
        Try
            Dim Clone As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(rutita)
            If Clone.Length < 1000 Then
                Return False
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Loads R1.sql from tx2 into DBGlobal and then restores the support files. Any exception after
    ''' the A_check only adds a failure line to TextBox3.
    ''' </summary>
    Private Sub Desaccion()
        'Carga sincronizado, solo una empresa
        Dim ExecE, drvname As String
        If A_check(tx2.Text & "R1.sql") = False Then
            MsgBox("¡El archivo de copia de seguridad no coincide con la Base de datos de la empresa actual!", _
                   MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, _
                       "Error en la data")
            eBlock(True)
            tx2.Text = ""
            Exit Sub
        End If

        Try
        ' Takes the drive letter of Program Files, for example C, and copies the dump to the root
        ' of that drive, overwriting any earlier R1.sql. If the drive is not ready, nothing is
        ' copied, but the command still reads from that root.
        drvname = Microsoft.VisualBasic.Left(My.Computer.FileSystem.SpecialDirectories.ProgramFiles, 1)

        If My.Computer.FileSystem.GetDriveInfo(drvname).IsReady = True Then
            My.Computer.FileSystem.CopyFile(tx2.Text & "R1.sql", drvname & ":\R1.sql", True)
        End If

        ' A False result only shows a message; the restore continues anyway.
        If borrate() = False Then
            MsgBox("¡No se puede Ejecutar el respaldo, debe existir una base de Datos Previa!", _
                   MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, _
                   "Falta Base de Datos")
        End If
        ' The mysql client reads the dump through "<" redirection, which needs a shell, so the
        ' command goes into a batch file rather than into ProcessStartInfo.Arguments. The --force
        ' option keeps it running past SQL errors.
        ExecE = """" & RserverDBmysql & "MySql.exe"" --host=" & BatQ(Ser_localHost) & " --user=" & BatQ(User_root) & " --password=" & BatQ(Password_root) & " --force " & BatQ(DBGlobal) & " < " & drvname & ":\R1.sql"
            TextBox3.Text = "Preparando restauración ..." & vbCrLf
            TextBox3.Text &= "-> Reescribiendo Base = " & lblempresa.Text & vbCrLf

            TextBox3.Text &= "-> Generando procesos ..." & vbCrLf
            TextoABat(ExecE, RLocaL & "batch.bat")
            Me.Refresh()
            Dim ezEXE As System.Diagnostics.Process
            Dim ezStartInfo As New System.Diagnostics.ProcessStartInfo

            ' The window is hidden, and WaitForExit waits until the batch file finishes.
            ezStartInfo.FileName = RLocaL & "batch.bat"
            ezStartInfo.WindowStyle = ProcessWindowStyle.Hidden
            ezEXE = System.Diagnostics.Process.Start(ezStartInfo)
            ezEXE.WaitForExit()
            Me.Refresh()
            ' Support files are restored only after the batch has finished, from the mBase and Pub
            ' folders beside R1.sql.
            OtrosDprocesos(tx2.Text, False)
            My.Computer.FileSystem.DeleteFile(RLocaL & "batch.bat")
            pb1.Value = pb1.Maximum
            TextBox3.Text &= "-> Restauración Satisfactoria {OK}" & vbCrLf
            Me.Refresh()

            ReinicioEmpresa()
        Catch pap As Exception
            TextBox3.Text &= "-> Fallo al restaurar Base de Datos {Fallido}" & vbCrLf
        Finally
            eBlock(True)
            tx2.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' Maps veces to the Optimizar_Base option: 1 and any other value use 1, and 2 uses 3. Returns
    ''' whatever Optimizar_Base reports.
    ''' </summary>
    Private Function Reparate() As Boolean
        If veces = 1 Then
            If Optimizar_Base(DBGlobal, 1) = True Then Return True Else Return False
        ElseIf veces = 2 Then
            If Optimizar_Base(DBGlobal, 3) = True Then Return True Else Return False
        Else
            If Optimizar_Base(DBGlobal, 1) = True Then Return True Else Return False
        End If
    End Function


    ''' <summary>
    ''' A QUE1HAGO of True copies RGlobaL &amp; Empfolder into RUTAA &amp; "mBase\" (backup); False
    ''' copies tx2's mBase back into RGlobaL &amp; Empfolder (restore). In full mode the Pub folder
    ''' is copied as well. The restore branch reads tx2.Text instead of RUTAA, and Desaccion passes
    ''' tx2.Text for both.
    ''' </summary>
    Private Sub OtrosDprocesos(ByVal RUTAA As String, ByVal QUE1HAGO As Boolean)
        'Ambos
        pb1.Value = 0
        lblinforma.Text = "Obteniendo Info de Archivos - Espere por favor..."
        Me.Refresh()
        ' Holds a file count from GetDirSize, not bytes. In monthly mode it stays 0, so those
        ' labels report 0 files.
        Dim xfoldsize As Long = 0

        If QUE1HAGO = False Then
            TextBox3.Text &= "-> Restaurando Archivos Soporte Completos..." & vbCrLf

            If erango = 0 Then
                If My.Computer.FileSystem.DirectoryExists(tx2.Text & "mBase") = True Then
                    xfoldsize = GetDirSize(tx2.Text & "mBase")
                    lblinforma.Text = "Preparando " & xfoldsize & " Archivos - Espere por favor..."
                    TextBox3.Text &= "-> Archivos Totales " & xfoldsize & "..." & vbCrLf
                    If Not My.Computer.FileSystem.DirectoryExists(RGlobaL & Empfolder) Then
                        My.Computer.FileSystem.CreateDirectory(RGlobaL & Empfolder)
                    End If
                    Me.Refresh()
                    ' CopyDirectory with overwrite True replaces existing files of the same name
                    ' and leaves other files in the target untouched.
                    My.Computer.FileSystem.CopyDirectory(tx2.Text & "mBase\", RGlobaL & Empfolder, True)
                    TextBox3.Text &= "-> Restauración Archivos (OK)" & vbCrLf
                    lblinforma.Text = "Restaurados " & xfoldsize & " Archivos..."
                End If
                If My.Computer.FileSystem.DirectoryExists(tx2.Text & "Pub\") = True Then
                    My.Computer.FileSystem.CopyDirectory(tx2.Text & "Pub\", RGlobaL & "Pub\", True)
                End If
            ElseIf erango = 1 Then
                TextBox3.Text &= "-> Omitir Archivos de Soporte ..." & vbCrLf
            ElseIf erango = 2 Then
                TextBox3.Text &= "-> Restaurando Archivos Soporte Mensuales..." & vbCrLf
                If My.Computer.FileSystem.DirectoryExists(tx2.Text & "mBase") = True Then
                    lblinforma.Text = "Preparando " & xfoldsize & " Archivos - Espere por favor..."
                    Me.Refresh()
                    If Not My.Computer.FileSystem.DirectoryExists(RGlobaL & Empfolder) Then
                        My.Computer.FileSystem.CreateDirectory(RGlobaL & Empfolder)
                    End If
                    ' Monthly mode compares each file's date with today, so only files changed in
                    ' the current month and year are copied.
                    Copydata("", _
                        tx2.Text & "mBase\", _
                        RGlobaL & Empfolder, _
                            Today().Date)

                    TextBox3.Text &= "-> Restauración Archivos (OK)" & vbCrLf
                    lblinforma.Text = "Restaurados " & xfoldsize & " Archivos..."
                    Me.Refresh()
                End If
            End If
        Else
            If erango = 0 Then
                TextBox3.Text &= "-> Respaldando Archivos Soporte Completos..." & vbCrLf
                If My.Computer.FileSystem.DirectoryExists(RGlobaL & Empfolder) = True Then
                    xfoldsize = GetDirSize(RGlobaL & Empfolder)
                    lblinforma.Text = "Preparando " & xfoldsize & " Archivos - Espere por favor..."
                    TextBox3.Text &= "-> Archivos Totales " & xfoldsize & "..." & vbCrLf
                    Me.Refresh()
                    If Not My.Computer.FileSystem.DirectoryExists(RUTAA & "mBase") Then
                        My.Computer.FileSystem.CreateDirectory(RUTAA & "mBase")
                    End If
                    Me.Refresh()
                    My.Computer.FileSystem.CopyDirectory(RGlobaL & Empfolder, RUTAA & "mBase\", True)
                    TextBox3.Text &= "-> Respaldo Archivos (OK)" & vbCrLf
                    lblinforma.Text = "Respaldados " & xfoldsize & " Archivos..."
                    Me.Refresh()
                End If
                If My.Computer.FileSystem.DirectoryExists(RGlobaL & "Pub\") = True Then
                    My.Computer.FileSystem.CopyDirectory(RGlobaL & "Pub\", RUTAA & "Pub\", True)
                End If
            ElseIf erango = 1 Then
                TextBox3.Text &= "-> Omitir Archivos de Soporte ..." & vbCrLf
            ElseIf erango = 2 Then
                TextBox3.Text &= "-> Respaldando Archivos Soporte Mensuales..." & vbCrLf
                If My.Computer.FileSystem.DirectoryExists(RGlobaL & Empfolder) = True Then
                    If Not My.Computer.FileSystem.DirectoryExists(RUTAA & "mBase") Then
                        My.Computer.FileSystem.CreateDirectory(RUTAA & "mBase")
                    End If
                    Me.Refresh()
                    Copydata("", _
                        RGlobaL & Empfolder, _
                             RUTAA & "mBase\", _
                             Today().Date)
                    TextBox3.Text &= "-> Respaldo Archivos (OK)" & vbCrLf
                    lblinforma.Text = "Respaldados " & xfoldsize & " Archivos..."
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Counts the files in every subfolder, which the labels show as the amount of work. Any error
    ''' returns the fixed value 1204 instead of a count.
    ''' </summary>
    Private Function GetDirSize(ByVal nfold As String) As Long
        Try
            Dim DirInfo = Directory.GetFiles(nfold, "*", SearchOption.AllDirectories)
            Dim sizeDir As Long = Convert.ToInt64(DirInfo.Length)
            Return sizeDir
        Catch ex As Exception
            Return 1204
        End Try

    End Function

    ''' <summary>
    ''' Copies the files under edesde whose last-write month and year equal those of lbfecha,
    ''' keeping each one's subfolder path. The first file whose info cannot be read stops the copy
    ''' with False, and other exceptions propagate to the caller.
    ''' </summary>
    Private Function Copydata(ByVal RUTAA As String, ByVal edesde As String, ByVal ahasta As String, ByVal lbfecha As String) As Boolean

        Dim vfechar As Date = eformatTime(lbfecha)

        Try
            For Each file As String In My.Computer.FileSystem.GetFiles(edesde, FileIO.SearchOption.SearchAllSubDirectories)
                If FileDateTime(file).Month = vfechar.Month And FileDateTime(file).Year = vfechar.Year Then
                    Dim vinfo As IO.FileInfo

                    Dim nam1, Carpe As String
                    Try

                        vinfo = My.Computer.FileSystem.GetFileInfo(file)
                        nam1 = vinfo.Directory.FullName
                        If Not Microsoft.VisualBasic.Right(nam1, 1) = "\" Then
                            nam1 = nam1 & "\"
                        End If

                        ' Strips the edesde prefix to get the relative subfolder. With edesde
                        ' C:\B\mBase\ (11 characters), a file in C:\B\mBase\fac\ gives fac\. A
                        ' file directly in edesde gives an empty string, which becomes \.
                        Carpe = Mid(nam1, edesde.Length + 1, nam1.Length)
                        If Not Microsoft.VisualBasic.Right(Carpe, 1) = "\" Then
                            Carpe = Carpe & "\"
                        End If
                    Catch ex As Exception
                        Return False
                    End Try

                    My.Computer.FileSystem.CopyFile(file, ahasta & Carpe & vinfo.Name, True)
                End If
            Next

        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' Writes strData to FullPath, replacing the file, and returns True only if the write and close
    ''' both succeed.
    ''' </summary>
    Private Function TextoABat(ByVal strData As String, ByVal FullPath As String, Optional ByVal ErrInfo As String = "") As Boolean
        Dim bAns As Boolean = False
        Try
            Dim objReader As New IO.StreamWriter(FullPath)
            objReader.Write(strData)
            objReader.Close()
            bAns = True
        Catch ex As Exception
            ErrInfo = ex.Message
        End Try
        Return bAns
    End Function

    ''' <summary>
    ''' The three handlers share erango, and the last one to fire sets the mode that OtrosDprocesos
    ''' uses.
    ''' </summary>
    Private Sub chkr1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkr1.CheckedChanged
        erango = 0
    End Sub

    Private Sub chkr2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkr2.CheckedChanged
        erango = 1
    End Sub
    Private Sub chkr3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkr3.CheckedChanged
        erango = 2
    End Sub
End Class
