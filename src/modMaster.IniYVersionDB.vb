' Reads a configuration file of company profiles, picks one, and loads its server, database,
' password and folder settings into module-level globals. VerificarVerDB then uses those globals
' to connect and compare the stored database version with MyDBersion, starting an upgrade when the
' stored version is older. VerificarINtegrity depends on Empfolder, which leerIni sets. The
' remaining routines check write access through Vlocinf or a temporary file, or write a short text
' file. File number 1 is shared by every file routine here.
Imports System.Net.NetworkInformation
Imports System.IO.Compression
Imports System.Text

Partial Module modMaster


    ''' <summary>
    ''' Returns False when the file cannot be created, holds no [EMP]...[/EMP] block, or parsing
    ''' throws. Otherwise it fills the globals from the chosen block and returns True.
    ''' </summary>
    Friend Function leerIni() As Boolean
        Dim ifilepath As String = RLocaL + Tnfileinfo
        ' A missing file is handed to Enewini to create; only its failure stops the read.
        If Not My.Computer.FileSystem.FileExists(ifilepath) Then
            If Not Enewini() Then
                leerIni = False
                Exit Function
            End If
        End If
        Try
            Dim grLine As Boolean
            Dim strold As StringBuilder
            Dim ounts As Short
            Dim auxLine As String
            Dim dbpass As String
            Dim counter As Short
            Dim clin(20) As String
            Dim cliner As Correo
            strold = New StringBuilder
            cliner = New Correo
            strold.Length = 0

            FileOpen(1, ifilepath, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            Do While Not EOF(1)
                auxLine = LineInput(1)
                ' Inside a block, only lines starting with "#" are kept, minus the "#", and joined
                ' with "|". The marker lines themselves are never stored.
                If auxLine = "[EMP]" Then grLine = True
                If grLine = True Then
                    If Left(auxLine, 1) = "#" Then strold.Append(Mid(auxLine, 2) + "|")
                End If
                If auxLine = "[/EMP]" Then
                    grLine = False
                    ' Fields are taken by position, not by key. Replace only strips each prefix,
                    ' so the 13 "#" lines must come in the order NAME, TYPE, SERVER, DBASE,
                    ' PASSDB, PATH1, PATH2, PATH3, PREF, PATH4, PATH5, PATH6, TASK. Example:
                    ' "#SERVER=localhost" becomes "localhost". Fewer fields throws into the Catch.
                    Dim guClin() As String = New String(12) {}
                    guClin = Split(strold.ToString, "|")
                    ' The password is stored encrypted and is decrypted with
                    ' Correo.DesEncriptarCadena before it joins the record.
                    dbpass = Replace(guClin(4), "PASSDB=", "")
                    clin(counter) = Replace(guClin(0), "NAME=", "") + "|" + Replace(guClin(1), "TYPE=", "") + "|" + _
                        Replace(guClin(2), "SERVER=", "") + "|" + Replace(guClin(3), "DBASE=", "") + "|" + _
                        cliner.DesEncriptarCadena(dbpass) + "|" + _
                        Replace(guClin(5), "PATH1=", "") + "|" + Replace(guClin(6), "PATH2=", "") + "|" + _
                        Replace(guClin(7), "PATH3=", "") + "|" + Replace(guClin(8), "PREF=", "") + "|" + _
                        Replace(guClin(9), "PATH4=", "") + "|" + Replace(guClin(10), "PATH5=", "") + "|" + Replace(guClin(11), "PATH6=", "") + "|" + Replace(guClin(12), "TASK=", "")
                    counter += 1
                    ' The buffer is cleared so the next block starts empty; counter and ounts both
                    ' count finished blocks.
                    strold.Length = 0
                    ounts += 1
                End If
            Loop
            FileClose(1)
            If ounts = 0 Then
                leerIni = False
                Exit Function
            ElseIf ounts = 1 Then
                Dim es() As String = New String(12) {}
                es = Split(clin(0), "|")
                fantasia.Length = 0
                fantasia.Append(es(0))
                Ser_localHost = es(2)
                ' The database name is DBASE joined with the PATH4 field; for example, "ventas"
                ' and "01" give "ventas01". Empfolder is TnFold plus PATH5 plus a backslash.
                DBGlobal = es(3) + es(9)
                Password_Global = es(4)
                RGlobaL = es(5)
                RBackup = es(6)
                RserverDBmysql = es(7)
                Empfolder = TnFold + es(10) + "\"
                RoutInCloud = es(11)
                ' TASK is accepted only from 3 to 19. Otherwise Mtask keeps its previous value;
                ' for example, "25" or an empty field changes nothing.
                If Val(es(12)) > 2 And Val(es(12)) < 20 Then Mtask = Val(es(12))
                ' TYPE 2 sets WhereIam to True. Any other value, including text that Val turns
                ' into 0, sets it to False.
                If Val(es(1)) = 2 Then WhereIam = True Else WhereIam = False
                ' A trailing backslash is added so file names can be appended directly.
                ' RoutInCloud gets one only when it is not empty, so an unset cloud path stays
                ' empty.
                If CStr(Microsoft.VisualBasic.Right(RGlobaL, 1)) <> "\" Then RGlobaL = RGlobaL & "\"
                If CStr(Microsoft.VisualBasic.Right(RBackup, 1)) <> "\" Then RBackup = RBackup & "\"
                If CStr(Microsoft.VisualBasic.Right(RserverDBmysql, 1)) <> "\" Then RserverDBmysql = RserverDBmysql & "\"
                If RoutInCloud <> "" And CStr(Microsoft.VisualBasic.Right(RoutInCloud, 1)) <> "\" Then RoutInCloud = RoutInCloud & "\"
                leerIni = True
            Else

                ' With several profiles, the first block whose PREF field is 1 wins. If none has
                ' it, the first block is used. Example: PREF values 0, 1, 1 select the second
                ' block.
                Dim selfini(13) As String
                Dim selfinicounter As Integer
                Dim empselcheck As Integer
                For selfinicounter = 0 To counter - 1
                    selfini = Split(clin(selfinicounter), "|")
                    If Val(selfini(8)) = 1 Then
                        empselcheck = 1
                        Exit For
                    End If
                Next
                ' When the loop ends without Exit For, selfinicounter equals counter, one past the
                ' last record, so it must be reset to 0.
                If empselcheck = 0 Then selfinicounter = 0
                selfini = Split(clin(selfinicounter), "|")
                fantasia.Length = 0
                fantasia.Append(selfini(0))
                Ser_localHost = selfini(2)
                DBGlobal = selfini(3) + selfini(9)
                Password_Global = selfini(4)
                RGlobaL = selfini(5)
                RBackup = selfini(6)
                RserverDBmysql = selfini(7)
                Empfolder = TnFold + selfini(10) + "\"
                RoutInCloud = selfini(11)
                If Val(selfini(12)) > 2 And Val(selfini(12)) < 20 Then Mtask = Val(selfini(12))
                If Val(selfini(1)) = 2 Then WhereIam = True Else WhereIam = False
                If CStr(Microsoft.VisualBasic.Right(RGlobaL, 1)) <> "\" Then RGlobaL = RGlobaL & "\"
                If CStr(Microsoft.VisualBasic.Right(RBackup, 1)) <> "\" Then RBackup = RBackup & "\"
                If CStr(Microsoft.VisualBasic.Right(RserverDBmysql, 1)) <> "\" Then RserverDBmysql = RserverDBmysql & "\"
                If RoutInCloud <> "" And CStr(Microsoft.VisualBasic.Right(RoutInCloud, 1)) <> "\" Then RoutInCloud = RoutInCloud & "\"
                ' The companies menu is shown only when more than one profile exists.
                My.Forms.main.mnuRepEmpresas.Visible = True
                leerIni = True
            End If
        Catch ex As Exception
            ' Closing handle 1 here lets later FileOpen(1, ...) calls reuse the number after a
            ' parse error.
            FileClose(1)
            leerIni = False
        End Try
    End Function

    Private Sub VerificarINtegrity()
        ' Migration starts only when a Ventas folder exists under RLocaL. Empfolder must already
        ' be set by leerIni. Existing targets are overwritten, and any failure stops the remaining
        ' moves and shows a message.
        If My.Computer.FileSystem.DirectoryExists((RLocaL + "Ventas")) Then
            Try
                MsgBox("¡Se Migrará una gran cantidad de Archivos, durante este proceso puede" & vbCrLf _
                       & "que el equipo No responda, tenga Paciencia!", MsgBoxStyle.Information, "Moviendo directorio")
                ' Each known data folder found directly under RLocaL is moved into a folder of the
                ' same name under RLocaL + Empfolder.
                If My.Computer.FileSystem.DirectoryExists((RLocaL + "Clientes\")) Then My.Computer.FileSystem.MoveDirectory((RLocaL + "Clientes\"), ((RLocaL + Empfolder) + "Clientes\"), True)
                If My.Computer.FileSystem.DirectoryExists((RLocaL + "Cuentas\")) Then My.Computer.FileSystem.MoveDirectory((RLocaL + "Cuentas"), ((RLocaL + Empfolder) + "Cuentas\"), True)
                If My.Computer.FileSystem.DirectoryExists((RLocaL + "Ventas\")) Then My.Computer.FileSystem.MoveDirectory((RLocaL + "Ventas"), ((RLocaL + Empfolder) + "Ventas\"), True)
                If My.Computer.FileSystem.DirectoryExists((RLocaL + "Servicios\")) Then My.Computer.FileSystem.MoveDirectory((RLocaL + "Servicios"), ((RLocaL + Empfolder) + "Servicios\"), True)
                If My.Computer.FileSystem.DirectoryExists((RLocaL + "RCust\")) Then My.Computer.FileSystem.MoveDirectory((RLocaL + "RCust"), ((RLocaL + Empfolder) + "RCust\"), True)
                If My.Computer.FileSystem.DirectoryExists((RLocaL + "Data\")) Then My.Computer.FileSystem.MoveDirectory((RLocaL + "Data"), ((RLocaL + Empfolder) + "Data\"), True)
                If My.Computer.FileSystem.DirectoryExists((RLocaL + "Presupuestos\")) Then My.Computer.FileSystem.MoveDirectory((RLocaL + "Presupuestos"), ((RLocaL + Empfolder) + "Presupuestos\"), True)
            Catch ex As Exception
                MsgBox("No se pudo completar la migración de directorios. Algunos directorios pueden haber quedado sin mover." & vbCrLf _
                       & ex.Message, MsgBoxStyle.Critical, "Moviendo directorio")
            End Try

        End If
    End Sub


    ''' <summary>
    ''' Returns the result of Vlocinf.CheckRutaWrite unchanged.
    ''' </summary>
    Friend Function working() As Boolean
        Dim wa As InternosInst.Vlocinf
        wa = New InternosInst.Vlocinf
        If wa.CheckRutaWrite() Then working = True Else working = False
    End Function

    ''' <summary>
    ''' Tests a location by writing a file with the company name, date and path, then deleting it.
    ''' The result is True only when both steps succeed, and any existing file at mdruta is
    ''' overwritten and removed.
    ''' </summary>
    Friend Function working_network(ByVal mdruta As String) As Boolean

        Try
            FileOpen(1, mdruta, OpenMode.Output)
            PrintLine(1, (NombreEmpresa.ToString + " " + CStr(Today.Date) + "  " + mdruta))
            FileClose(1)
            If My.Computer.FileSystem.FileExists(mdruta) Then
                Try
                    My.Computer.FileSystem.DeleteFile(mdruta)
                    working_network = True
                Catch ex As Exception
                    working_network = False
                End Try
            End If
        Catch ex As Exception
            FileClose(1)
            working_network = False
        End Try
    End Function

    ''' <summary>
    ''' Writes the company name and date, then errormsg, as two lines. Write errors are swallowed
    ''' after closing the handle.
    ''' </summary>
    Sub ArchivoClon(ByVal Otrose As String, ByVal errormsg As String)
        Try
            FileOpen(1, Otrose, OpenMode.Output)
            PrintLine(1, (NombreEmpresa.ToString + "     " + CStr(Today.Date)))
            PrintLine(1, errormsg)
            FileClose(1)
        Catch ex As Exception
            FileClose(1)
        End Try
    End Sub



    ''' <summary>
    ''' Connects with the root credentials to DBGlobal on Ser_localHost, so leerIni must have run
    ''' first. A stored version above MyDBersion ends the program, and a lower one runs
    ''' ActualizarBasedeDatos. An equal one returns True.
    ''' </summary>
    Public Function VerificarVerDB() As Boolean
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then
            VerificarVerDB = False
        Else

            myData = New DataTable
            myCommand.Connection = CoN
            myCommand.CommandText = "Select hdbmysqlversion FROM FIJOS;"
            myAdapter.SelectCommand = myCommand
            Try
                myAdapter.Fill(myData)
                If myData.Rows.Count = 0 Then
                    CN_Close(CoN)
                    MsgBox("No se encuentra la Base de Datos", MsgBoxStyle.SystemModal + MsgBoxStyle.Critical, "No existe Base de datos")
                    Return False
                End If


                Dim dbVersion As Integer
                ' Val of the trimmed text gives 0 for non-numeric content. Example: a stored 10
                ' against MyDBersion "12" takes the upgrade path starting from 10.
                dbVersion = Val(Trim(myData.Rows(0).Item("hdbmysqlversion").ToString()))
                ' The connection is closed before any message or upgrade call.
                CN_Close(CoN)
                If dbVersion > Val(MyDBersion) Then
                    ' End terminates the whole application immediately after the message is
                    ' dismissed.
                    MsgBox("¡Debe tener una Versión Superior del Programa a 1.0.49 - 23MR20!", MsgBoxStyle.Exclamation, "Incompatibilidad de Base de Datos")
                    End
                    VerificarVerDB = False
                    Exit Function
                End If
                If dbVersion < Val(MyDBersion) Then
                    ' IupdateYes is set only when the upgrade reports success, so callers can tell
                    ' that this run changed the schema.
                    If ActualizarBasedeDatos(dbVersion) Then
                        IupdateYes = True
                        VerificarVerDB = True
                        Exit Function
                    Else
                        VerificarVerDB = False
                        Exit Function
                    End If
                End If
                VerificarVerDB = True
            Catch ex As Exception
                ' A failure in the query, the read or the upgrade closes the connection and
                ' returns False.
                CN_Close(CoN)
                VerificarVerDB = False
            End Try
        End If

    End Function
End Module
