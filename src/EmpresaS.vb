''' <summary>
''' Lists the companies found in the [EMP] blocks of an INI file in grid db1 and lets the user open
''' one. Load builds thirteen columns and calls Read_ini to fill them. The form closes itself unless
''' Read_ini returns 1. Clicking a row or moving with the keys stores its index in slrow and shows
''' its data. Double-click, Enter or Button4 then run IniciarEmpresa, which copies that row into
''' shared settings, followed by TestDataBase, an extra Seguro check for type-2 rows,
''' ReinicioEmpresa and the backups.
''' </summary>
Public Class EmpresaS
    ''' <summary>
    ''' Index of the row last chosen by click or key. IniciarEmpresa and Button4 read the company
    ''' from this row, so it must be set before they run.
    ''' </summary>
    Private slrow As Short
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Me.Close()
        Me.Dispose()

    End Sub
    ''' <summary>
    ''' Returns 0 when the file is missing and 2 when no [EMP] block ends or reading fails. It
    ''' returns 1 after adding one row per block and highlighting the default row.
    ''' </summary>
    Friend Function Read_ini() As Short

        Dim Archivo As String = RLocaL & "Center\eLoad.ini"
        Dim i As Short
        Dim Ini As New System.Text.StringBuilder
        Dim CS As Correo
        Dim TypE As String

        If Not My.Computer.FileSystem.FileExists(Archivo) Then
            Return (0)
        End If

        'Lee los datos del Archivo                   
        Try
            FileOpen(1, Archivo, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            Ini.Length = 0
            CS = New Correo
            Dim linea As String
            Dim get_ini As Boolean = False
            Dim Var() As String
            db1.Rows.Clear()
            Do While Not EOF(1)
                linea = LineInput(1)
                ' Between [EMP] and [/EMP], only lines starting with "#" are kept, without the "#"
                ' and each followed by "|". For example, "#NAME=A" and "#TYPE=0" become
                ' "NAME=A|TYPE=0|".
                If linea = "[EMP]" Then
                    get_ini = True
                End If
                If get_ini Then
                    If Microsoft.VisualBasic.Left(linea, 1) = "#" Then
                        Ini.Append(Mid(linea, 2) & "|")
                    End If
                End If
                If linea = "[/EMP]" Then
                    get_ini = False
                    ' Fields are taken by position, not by key. A block needs at least twelve "#"
                    ' lines in the order NAME, TYPE, SERVER, DBASE, PASSDB, PATH1, PATH2, PATH3,
                    ' PREF, PATH4, PATH5, PATH6. A shorter block throws, and the Catch returns 2.
                    ReDim Var(12)
                    Var = Split(Ini.ToString, "|")
                    ' TYPE 0 shows as Local, 1 as Red, and anything else, 2 included, as Remota.
                    ' The raw number stays in column 1 for later tests.
                    If Replace(Var(1), "TYPE=", "", 1, -1, CompareMethod.Binary) = "0" Then
                        TypE = "Local"
                    ElseIf Replace(Var(1), "TYPE=", "", 1, -1, CompareMethod.Binary) = "1" Then
                        TypE = "Red"
                    Else
                        TypE = "Remota"
                    End If
                    ' Column layout: 0 name, 1 type number, 2 server, 3 database, 4 password
                    ' decrypted through Correo, 5 to 7 paths, 8 PREF, 9 to 11 further values, 12
                    ' type label.
                    db1.Rows.Add(Replace(Var(0), "NAME=", "", 1, -1, CompareMethod.Binary), Replace(Var(1), "TYPE=", "", 1, -1, CompareMethod.Binary), Replace(Var(2), "SERVER=", "", 1, -1, CompareMethod.Binary), Replace(Var(3), "DBASE=", "", 1, -1, CompareMethod.Binary), CS.DesEncriptarCadena(Replace(Var(4), "PASSDB=", "", 1, -1, CompareMethod.Binary)), Replace(Var(5), "PATH1=", "", 1, -1, CompareMethod.Binary), Replace(Var(6), "PATH2=", "", 1, -1, CompareMethod.Binary), Replace(Var(7), "PATH3=", "", 1, -1, CompareMethod.Binary), Replace(Var(8), "PREF=", "", 1, -1, CompareMethod.Binary), Replace(Var(9), "PATH4=", "", 1, -1, CompareMethod.Binary), Replace(Var(10), "PATH5=", "", 1, -1, CompareMethod.Binary), Replace(Var(11), "PATH6=", "", 1, -1, CompareMethod.Binary), TypE)
                    ' Emptying the builder keeps one block's fields out of the next block.
                    Ini.Length = 0
                    i = i + 1
                End If
            Loop

            FileClose(1)

            If i = 0 Then
                Return (2)
            ElseIf i = 1 Then
                db1.Item(0, 0).Style.BackColor = MyColorDordaBex
                db1.Item(0, 0).Style.ForeColor = Color.White
            Else
                Dim w As Integer
                Dim DefaultIndex As Integer
                ' The first row whose column 8 equals 1 becomes the default. If none matches, the
                ' loop leaves w at RowCount and the next line resets it to 0. For example, PREF
                ' values 0,1,0 highlight row 1.
                For w = 0 To db1.RowCount - 1
                    If Val(db1(8, w).Value) = 1 Then
                        DefaultIndex = 1
                        Exit For
                    End If
                Next
                If DefaultIndex = 0 Then w = 0
                db1.Item(0, w).Style.BackColor = MyColorDordaBex
                db1.Item(0, w).Style.ForeColor = Color.White
                db1.CurrentCell = db1.Rows(w).Cells(0)
            End If
            Return (1)
        Catch

            FileClose(1)
            Return (2)
        Finally
            FileClose(1)
        End Try

    End Function

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub EmpresaS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Label3.BackColor = MyColorDordaBex
        db1.Rows.Clear()
        db1.Columns.Clear()

        db1.Columns.Add(0, "Empresa")
        db1.Columns.Add(1, "Tipe")
        db1.Columns.Add(2, "Base")
        db1.Columns.Add(3, "")
        db1.Columns.Add(4, "")
        db1.Columns.Add(5, "")
        db1.Columns.Add(6, "")
        db1.Columns.Add(7, "")
        db1.Columns.Add(8, "")
        db1.Columns.Add(9, "")
        db1.Columns.Add(10, "")
        db1.Columns.Add(11, "")
        db1.Columns.Add(12, "")

        db1.Columns(0).Width = 360
        db1.Columns(12).Width = 40

        ' Hides columns 1 to 11, leaving only the name and the Local/Red/Remota label visible.
        For a As Short = 1 To db1.Columns.Count - 2
            db1.Columns(a).Visible = False
        Next
        Dim Amybe As Short
        Amybe = Read_ini()
        ' Only 1 keeps the form open. Both 0 (no file) and 2 (no entries or an error) close it
        ' during Load.
        If Amybe = 1 Then
            CargarEmpresas()
        Else
            Me.Close()
            Me.Dispose()

        End If

    End Sub

    Private Sub db1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles db1.Click
        If db1.RowCount = 0 Then Return
        slrow = db1.CurrentRow.Index
        ' Columns 3 and 9 are joined the same way IniciarEmpresa builds DBGlobal.
        lbldefault1.Text = db1(0, slrow).Value
        lbldatab.Text = db1(3, slrow).Value & db1(9, slrow).Value
        lblfolder.Text = "Base" & db1(10, slrow).Value & "\"

    End Sub

    Private Sub db1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles db1.DoubleClick

        If lbldefault1.Text = "" Then
            Exit Sub
        End If
        ' BeginInvoke delays the Button4 click until the double-click event has returned, because
        ' Button4 may close and dispose this form.
        BeginInvoke(New MethodInvoker(AddressOf Button4.PerformClick))
    End Sub

    Private Sub db1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles db1.KeyPress

        ' With nothing shown in lbldefault1, Enter does nothing instead of reaching Button4's
        ' warning.
        If e.KeyChar = Chr(Keys.Enter) Then

            If lbldefault1.Text = "" Then
                Exit Sub
            End If
            Button4.PerformClick()
        End If

    End Sub

    Private Sub db1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles db1.KeyUp

        If db1.Rows.Count = 0 Then Exit Sub
        ' Repeats db1_Click so that arrow keys also update slrow and the labels.
        slrow = db1.CurrentRow.Index
        lbldefault1.Text = db1(0, slrow).Value
        lbldatab.Text = db1(3, slrow).Value & db1(9, slrow).Value
        lblfolder.Text = "Base" & db1(10, slrow).Value & "\"

    End Sub

    Private Sub CargarEmpresas()
        ' The labels start empty even though a default row is highlighted. Button4 therefore
        ' refuses until the user clicks or presses a key on a row.
        lbldefault1.Text = ""
        lbldatab.Text = ""
        lblfolder.Text = ""
        db1.Focus()
    End Sub

    Private Sub SeleccionarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SeleccionarToolStripMenuItem.Click

        MsgBox("¡Si la Nueva Empresa No está Activada en este Equipo, debe Activarla!", MsgBoxStyle.Exclamation, "Agregar Nueva Empresa")

        Dim Answer As Short
        Answer = MsgBox("¿Desea Agregar una Nueva Empresa?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Nueva Empresa")
        If Answer = MsgBoxResult.No Then Exit Sub
        ' The form stays hidden while Seguro runs. HRespA then decides whether it reappears or
        ' ConfRut opens.
        Me.Visible = False
        Seguro(79, "Agregar Empresa Nueva")
        If Not HRespA Then
            Me.Visible = True
        Else
            Me.Close()
            ' Disposed only after ConfRut closes: under Mono a modal window disposed in its own
            ' handler waits for a quit message that the next dialog takes.
            ConfRut.Text = "Agregar Nueva Empresa"
            ConfRut.ShowDialog()
            Me.Dispose()


        End If

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        If lbldefault1.Text = "" Then
            MsgBox("¡Debe Seleccionar una Empresa del Listado!", MsgBoxStyle.Exclamation, "Selección de Empresa")
            Exit Sub
        End If

        Dim EmpA As Boolean = IniciarEmpresa()
        If EmpA Then
            Dim test As Boolean = TestDataBase()
            If test Then
                ' Remota rows (type 2) need one more Seguro check. HRespA is cleared first so a
                ' true value left from an earlier check cannot pass it.
                If Val(db1(1, slrow).Value) = 2 Then

                    Me.Visible = False
                    HRespA = False
                    Seguro(78, "") 'Servidor de Datos 
                    If Not HRespA Then
                        Me.Visible = True
                        leerIni()
                        Exit Sub
                    End If
                End If
                ' The form is closed and disposed before ReinicioEmpresa and the backups, which
                ' use DBGlobal and RoutInCloud as set by IniciarEmpresa. A second backup runs only
                ' when a cloud path is configured.
                Me.Close()
                Me.Dispose()
                ReinicioEmpresa()
                AccionBackup("", DBGlobal, RifEmpresa.ToString)
                If Not RoutInCloud = "" Then AccionBackup(RoutInCloud, DBGlobal, RifEmpresa.ToString)

            Else
                MsgBox("¡Imposible Conectar con la Empresa Seleccionada!", MsgBoxStyle.Critical, "Conexión Fallida")
                ' On each failure path the form stays open and leerIni runs.
                leerIni()
            End If

        Else
            MsgBox("¡Imposible Conectar con la Empresa Seleccionada!", MsgBoxStyle.Critical, "Conexión Fallida")
            leerIni()
        End If
    End Sub

    ''' <summary>
    ''' Copies the row at slrow into the shared connection and path settings. It returns False only
    ''' if reading a cell throws; the connection itself is tested later by TestDataBase.
    ''' </summary>
    Function IniciarEmpresa() As Boolean

        Try
            fantasia.Length = 0

            fantasia.Append(db1(0, slrow).Value)
            Ser_localHost = db1(2, slrow).Value
            DBGlobal = db1(3, slrow).Value & db1(9, slrow).Value
            Password_Global = db1(4, slrow).Value
            RGlobaL = db1(5, slrow).Value
            RBackup = db1(6, slrow).Value
            RserverDBmysql = db1(7, slrow).Value
            ' For example, a value of 7 in column 10 gives "mBase7\".
            Empfolder = "mBase" & db1(10, slrow).Value & "\"
            RoutInCloud = db1(11, slrow).Value

            If Val(db1(1, slrow).Value) = 2 Then
                WhereIam = True
            Else
                WhereIam = False
            End If

            ' Paths get a trailing backslash, so "C:\Data" becomes "C:\Data\". An empty
            ' RoutInCloud is left empty, so Button4's empty check still skips the cloud backup.
            If Not Microsoft.VisualBasic.Right(RGlobaL, 1) = "\" Then
                RGlobaL &= "\"
            End If
            If Not Microsoft.VisualBasic.Right(RBackup, 1) = "\" Then
                RBackup &= "\"
            End If

            If Not Microsoft.VisualBasic.Right(RserverDBmysql, 1) = "\" Then
                RserverDBmysql &= "\"
            End If

            If Not RoutInCloud = "" And Not Microsoft.VisualBasic.Right(RoutInCloud, 1) = "\" Then
                RoutInCloud &= "\"
            End If

            Return (True)
        Catch ex As Exception
            Return (False)
        End Try


    End Function

End Class
