Imports MySql.Data.MySqlClient

' The tests share the program's globals, so none may run beside another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Shared fixture: a temp company folder and a fresh company database, made by the program's own
''' start (TestDataBase, VerificarVerDB, CargarSetupValues, CONF_LOCAL_open), so that a test can
''' then call program code against MariaDB.
''' </summary>
Module TestDb
    ''' <summary>
    ''' The program's own root password for its database-creating branch, as it starts.
    ''' </summary>
    Private ReadOnly claveInicial As String = Password_Global

    ''' <summary>
    ''' Drops database nbase, points the globals at a new temp folder (returned, ending in "/") and
    ''' lets the start create the database again. The program's paths then name files such as
    ''' "&lt;temp&gt;/datos/mBase\Data\x" (RGlobaL &amp; Empfolder &amp; "Data\x").
    ''' </summary>
    Friend Function Preparar(ByVal nbase As String) As String
        ' Each company database keeps its own pool; the last one's connections are let go.
        MySqlConnection.ClearAllPools()
        Dim cnn As New MySqlConnection("server=localhost; UID=" & User_root & "; PWD=" & Password_root)
        cnn.Open()
        Call New MySqlCommand("DROP DATABASE IF EXISTS `" & nbase & "`;", cnn).ExecuteNonQuery()
        cnn.Close()

        JalvaFen.My.MyApplication.FechaCorta()
        Dim raiz As String = Path.Combine(Path.GetTempPath(), "jf_" & nbase) & "/"
        If Directory.Exists(raiz) Then Directory.Delete(raiz, True)
        RLocaL = raiz
        RGlobaL = raiz & "datos/"
        RBackup = raiz & "backup/"
        RserverDBmysql = raiz & "mysqlbin/"
        Empfolder = "mBase\"
        For Each carpeta As String In {"", "Data\inh\", "Cuentas\", "Ventas\", "Clientes\", "Servicios\", "Presupuestos\", "RCust\Icount\"}
            Directory.CreateDirectory(RGlobaL & Empfolder & carpeta)
        Next
        Directory.CreateDirectory(RBackup)
        Directory.CreateDirectory(RserverDBmysql)
        ' mysqldump.exe and MySql.exe are the MariaDB client, as the run's PATH3 folder holds them.
        Process.Start("ln", "-s /usr/bin/mysqldump " & RserverDBmysql & "mysqldump.exe").WaitForExit()
        Process.Start("ln", "-s /usr/bin/mysql " & RserverDBmysql & "MySql.exe").WaitForExit()

        Ser_localHost = "localhost"
        Password_Global = claveInicial
        DBGlobal = nbase
        YoSoy = Environment.MachineName
        fantasia.Length = 0 : fantasia.Append("Empresa " & nbase)

        Assert.True(TestDataBase())
        Assert.True(VerificarVerDB())
        Assert.True(CargarSetupValues())
        CONF_LOCAL_open()
        Return raiz
    End Function

    ''' <summary>
    ''' First column of the first row of a query on the company database, or Nothing.
    ''' </summary>
    Friend Function Valor(ByVal sql As String) As Object
        Using cnn As New MySqlConnection("server=localhost; UID=" & User_root & "; PWD=" & Password_root & "; database=" & DBGlobal)
            cnn.Open()
            Return New MySqlCommand(sql, cnn).ExecuteScalar()
        End Using
    End Function
End Module
