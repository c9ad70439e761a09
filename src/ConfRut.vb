''' <summary>
''' Datos del Servidor: edits one [EMP] block of RLocaL + Tnfileinfo (Center\eLoad.ini) and writes
''' the whole file back, in the order that leerIni reads the fields by position. Shown by the splash
''' when leerIni fails, by the main menu and Seguro(6) for the company in use, and by EmpresaS with
''' the title "Agregar Nueva Empresa" to append a new company.
''' </summary>
Public Class ConfRut
    ''' <summary>
    ''' Each block holds its 13 values in file order: NAME, TYPE, SERVER, DBASE, PASSDB (as stored,
    ''' encrypted), PATH1, PATH2, PATH3, PREF, PATH4, PATH5, PATH6, TASK.
    ''' </summary>
    Private bloques As New List(Of String())
    ''' <summary>
    ''' Index in bloques of the block on screen; equal to bloques.Count for a new company.
    ''' </summary>
    Private actual As Integer

    Private Sub ConfRut_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim campos() As String = {"NAME=", "TYPE=", "SERVER=", "DBASE=", "PASSDB=", "PATH1=", "PATH2=", "PATH3=", "PREF=", "PATH4=", "PATH5=", "PATH6=", "TASK="}
        Dim leidos As New List(Of String)
        Dim linea As String
        bloques.Clear()
        If My.Computer.FileSystem.FileExists(RLocaL & Tnfileinfo) Then
            Dim nf As Short = FreeFile()
            Try
                FileOpen(nf, RLocaL & Tnfileinfo, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
                Do While Not EOF(nf)
                    linea = LineInput(nf)
                    If linea = "[EMP]" Then leidos.Clear()
                    If Microsoft.VisualBasic.Left(linea, 1) = "#" Then leidos.Add(Mid(linea, 2))
                    ' A block with fewer than 13 "#" lines is one leerIni cannot read either, so it
                    ' is dropped when the file is written again.
                    If linea = "[/EMP]" And leidos.Count >= 13 Then
                        Dim blq(12) As String
                        For i As Integer = 0 To 12
                            blq(i) = Replace(leidos(i), campos(i), "", 1, 1)
                        Next
                        bloques.Add(blq)
                    End If
                Loop
            Catch ex As Exception
                Errores_locales(Err.Number, ex.Message, "Leyendo " & Tnfileinfo)
            Finally
                FileClose(nf)
            End Try
        End If

        ' The block in use is the one whose DBASE + PATH4 is DBGlobal on this server.
        actual = bloques.Count
        If Me.Text <> "Agregar Nueva Empresa" Then
            For i As Integer = 0 To bloques.Count - 1
                If (bloques(i)(3) & bloques(i)(9)).ToUpper = DBGlobal.ToUpper And bloques(i)(2).ToUpper = Ser_localHost.ToUpper Then actual = i : Exit For
            Next
        End If

        Dim cs As New Correo
        If actual < bloques.Count Then
            Dim b() As String = bloques(actual)
            txtname.Text = b(0)
            cmbtipo.SelectedIndex = If(Val(b(1)) >= 0 And Val(b(1)) <= 2, CInt(Val(b(1))), 0)
            txtserver.Text = b(2)
            txtdbase.Text = b(3)
            txtpass.Text = cs.DesEncriptarCadena(b(4))
            txtpath1.Text = b(5)
            txtpath2.Text = b(6)
            txtpath3.Text = b(7)
            chkpref.Checked = Val(b(8)) = 1
            txtpath4.Text = b(9)
            txtpath5.Text = b(10)
            txtpath6.Text = b(11)
            txttask.Text = b(12)
        Else
            ' A new company starts from the values in use, or from the program's defaults when no
            ' file exists yet: the program folder holds the data and its Backup subfolder the copies.
            txtname.Text = If(bloques.Count = 0, "Default", "")
            cmbtipo.SelectedIndex = 0
            txtserver.Text = Ser_localHost
            txtdbase.Text = TnDaBas
            txtpass.Text = Password_Global
            txtpath1.Text = If(RGlobaL = "", RLocaL, RGlobaL)
            txtpath2.Text = If(RBackup = "", RLocaL & "Backup\", RBackup)
            txtpath3.Text = RserverDBmysql
            chkpref.Checked = bloques.Count = 0
            txtpath4.Text = If(bloques.Count = 0, "", CStr(bloques.Count + 1))
            txtpath5.Text = txtpath4.Text
            txtpath6.Text = ""
            txttask.Text = ""
        End If
    End Sub

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        If Trim(txtname.Text) = "" Or Trim(txtserver.Text) = "" Or Trim(txtdbase.Text) = "" Or Trim(txtpath1.Text) = "" Then
            MsgBox("¡Debe indicar el Nombre de la Empresa, el Servidor, la Base de Datos y la Ruta Principal!", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If

        ' leerIni joins the values with "|", so a "|" inside a value would shift the fields after it.
        Dim cs As New Correo
        Dim b() As String = {Limpio(txtname.Text), CStr(Math.Max(cmbtipo.SelectedIndex, 0)), Limpio(txtserver.Text), Limpio(txtdbase.Text), cs.EncriptarCadena(Replace(txtpass.Text, "|", "")), _
                             Limpio(txtpath1.Text), Limpio(txtpath2.Text), Limpio(txtpath3.Text), If(chkpref.Checked, "1", "0"), Limpio(txtpath4.Text), Limpio(txtpath5.Text), Limpio(txtpath6.Text), Limpio(txttask.Text)}
        If actual < bloques.Count Then bloques(actual) = b Else bloques.Add(b)
        ' Only one company may be the default one.
        If chkpref.Checked Then
            For i As Integer = 0 To bloques.Count - 1
                If i <> actual Then bloques(i)(8) = "0"
            Next
        End If

        Dim nf As Short = FreeFile()
        Try
            If Not My.Computer.FileSystem.DirectoryExists(IO.Path.GetDirectoryName(RLocaL & Tnfileinfo)) Then My.Computer.FileSystem.CreateDirectory(IO.Path.GetDirectoryName(RLocaL & Tnfileinfo))
            FileOpen(nf, RLocaL & Tnfileinfo, OpenMode.Output)
            PrintLine(nf, "//--------------------------------------------")
            PrintLine(nf, "//" + SoftName)
            PrintLine(nf, "//" + MyOwnCode + "." + localVert)
            PrintLine(nf, "//--------------------------------------------")
            PrintLine(nf)
            For Each blq As String() In bloques
                PrintLine(nf, "[EMP]")
                PrintLine(nf, "#NAME=" + blq(0))
                PrintLine(nf, "#TYPE=" + blq(1))
                PrintLine(nf, "#SERVER=" + blq(2))
                PrintLine(nf, "#DBASE=" + blq(3))
                PrintLine(nf, "#PASSDB=" + blq(4))
                PrintLine(nf, "#PATH1=" + blq(5))
                PrintLine(nf, "#PATH2=" + blq(6))
                PrintLine(nf, "#PATH3=" + blq(7))
                PrintLine(nf, "#PREF=" + blq(8))
                PrintLine(nf, "#PATH4=" + blq(9))
                PrintLine(nf, "#PATH5=" + blq(10))
                PrintLine(nf, "#PATH6=" + blq(11))
                PrintLine(nf, "#TASK=" + blq(12))
                PrintLine(nf, "[/EMP]")
                PrintLine(nf, "")
            Next
            FileClose(nf)
        Catch ex As Exception
            FileClose(nf)
            MsgBox("¡No se pudo guardar la configuración!" & vbNewLine & ex.Message, MsgBoxStyle.Critical, RLocaL & Tnfileinfo)
            Exit Sub
        End Try

        ' The folders that the program reads under the new paths are made here, as an installation
        ' would; the company database itself is made by TestDataBase on the next connection.
        Try
            Dim raiz As String = b(5) & If(Microsoft.VisualBasic.Right(b(5), 1) = "\", "", "\")
            My.Computer.FileSystem.CreateDirectory(raiz)
            For Each carpeta As String In {"", "Data\", "Data\inh\", "Cuentas\", "Ventas\", "Clientes\", "Servicios\", "Presupuestos\", "RCust\Icount\"}
                My.Computer.FileSystem.CreateDirectory(raiz & TnFold & b(10) & "\" & carpeta)
            Next
            If b(6) <> "" Then My.Computer.FileSystem.CreateDirectory(b(6) & If(Microsoft.VisualBasic.Right(b(6), 1) = "\", "", "\"))
        Catch ex As Exception
            MsgBox("¡No se pudieron crear las carpetas de la Empresa!" & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try

        ' The globals now follow the file, so a start that waits on this dialog goes on with them.
        leerIni()
        Me.Close()
    End Sub

    Private Function Limpio(ByVal valor As String) As String
        Return Trim(Replace(valor, "|", ""))
    End Function

    Private Sub btnexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexit.Click
        ' The splash names the button "Salir": without a company file the program cannot start.
        If btnexit.Text = "Salir" Then End
        Me.Close()
    End Sub

    Private Sub ConfRut_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Disposed so that the next use starts from the title and buttons of the designer.
        Me.Dispose()
    End Sub

    Private Sub Buscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnpath1.Click, btnpath2.Click, btnpath3.Click, btnpath6.Click
        Dim destino As TextBox = txtpath1
        If sender Is btnpath2 Then destino = txtpath2
        If sender Is btnpath3 Then destino = txtpath3
        If sender Is btnpath6 Then destino = txtpath6
        fb1.SelectedPath = destino.Text
        If fb1.ShowDialog() = DialogResult.OK Then destino.Text = fb1.SelectedPath
    End Sub
End Class
