Imports MySql.Data.MySqlClient

Partial Module Module1
    ''' <summary>
    ''' Schema and first rows of a company database, shipped beside the program. It is read from the
    ''' program's folder itself: RLocaL ends in "\", which Linux keeps as part of a file name.
    ''' </summary>
    Private Const TnEsquema As String = "JalvaFen.sql"

    ''' <summary>
    ''' Runs one INSERT, UPDATE, DELETE or DDL statement on the company database. Returns True when
    ''' it ran. A failure is logged; with silencio = 1 no message is shown, as for the repairs that
    ''' are expected to fail when there is nothing to repair.
    ''' </summary>
    Friend Function CrearVarios(ByVal sentencia As String, Optional ByVal silencio As Integer = 0) As Boolean
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Return False
        Try
            Dim cmd As New MySqlCommand(sentencia, CoN)
            cmd.ExecuteNonQuery()
            CN_Close(CoN)
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            ' Only the start of the statement is logged: some carry encrypted passwords.
            Errores_locales(Err.Number, ex.Message, Microsoft.VisualBasic.Left(sentencia, 60))
            If silencio <> 1 Then MsgBox("¡No se pudo guardar la información en la Base de Datos!" & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "Error en Base de Datos")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Creates the company database nbase with the schema and first rows of TnEsquema, as root with
    ''' Password_Global on the server that ConectaLe has just probed. An existing database keeps
    ''' its rows. The callers always ask for the company database (tipo 1).
    ''' </summary>
    Friend Function CrearDBase(ByVal nbase As String, ByVal tipo As Integer) As Boolean
        Dim cnn As New MySqlConnection("server=" & Trim(UCase(Ser_localHost)) & "; UID=root; PWD=" & Password_Global)
        Try
            cnn.Open()
            Dim cmd As New MySqlCommand("CREATE DATABASE IF NOT EXISTS `" & Replace(Trim(nbase), "`", "``") & "` DEFAULT CHARACTER SET utf8mb4;", cnn)
            cmd.ExecuteNonQuery()
            cnn.ChangeDatabase(Trim(nbase))
            Return CargarEsquema(cnn)
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Creando Base de Datos (" & nbase & ")")
            Return False
        Finally
            CN_Close(cnn)
        End Try
    End Function

    ''' <summary>
    ''' Runs TnEsquema on an open connection. Its statements create only missing tables and fill
    ''' only empty single-row tables; @empresa names the company in a new FIJOS row.
    ''' </summary>
    Private Function CargarEsquema(ByVal cnn As MySqlConnection) As Boolean
        Try
            Dim cmd As New MySqlCommand(IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, TnEsquema), System.Text.Encoding.UTF8), cnn)
            cmd.Parameters.AddWithValue("@empresa", Microsoft.VisualBasic.Left(fantasia.ToString(), 150))
            cmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Cargando " & TnEsquema)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Tries the company database; ConectaLe creates it when the server answers without it, and
    ''' ends the program when the server cannot be used.
    ''' </summary>
    Friend Function TestDataBase() As Boolean
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Return False
        CN_Close(CoN)
        Return True
    End Function

    ''' <summary>
    ''' Brings a database of an older version (dbVersion) up to MyDBersion: missing tables and
    ''' first rows from TnEsquema, the columns that FixProtocols_Ventas and FixProtocols_Compras add,
    ''' the text tax status of FIJOS as a code, and the FIJOS counters in a new correlos table.
    ''' </summary>
    Friend Function ActualizarBasedeDatos(ByVal dbVersion As Integer) As Boolean
        Dim Correlativos As String = ""
        If CheckNcampo("corre1", "correlos") = 0 Then Correlativos = MigrarCorrelatos()
        Dim contribuye As Integer = ConvertirContribuyente()

        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Return False
        Dim listo As Boolean = CargarEsquema(CoN)
        CN_Close(CoN)
        If Not listo Then Return False

        FixProtocols_Ventas()
        FixProtocols_Compras()

        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Return False
        Try
            Dim cmd As New MySqlCommand("UPDATE fijos SET htipocontribuye = @tipo WHERE htipocontribuye LIKE 'CONTRIBUYENTE%';", CoN)
            cmd.Parameters.AddWithValue("@tipo", contribuye)
            cmd.ExecuteNonQuery()
            If Correlativos <> "" Then
                Dim valores() As String = Split(Correlativos, "|")
                cmd = New MySqlCommand("", CoN)
                Dim sets As New List(Of String)
                For i As Integer = 0 To valores.Length - 1
                    sets.Add("corre" & (i + 1) & " = @c" & (i + 1))
                    cmd.Parameters.AddWithValue("@c" & (i + 1), CInt(Val(valores(i))))
                Next
                cmd.CommandText = "UPDATE correlos SET " & Join(sets.ToArray(), ", ") & ";"
                cmd.ExecuteNonQuery()
            End If
            cmd = New MySqlCommand("UPDATE fijos SET hdbmysqlversion = @ver;", CoN)
            cmd.Parameters.AddWithValue("@ver", MyDBersion)
            cmd.ExecuteNonQuery()
            CN_Close(CoN)
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            Errores_locales(Err.Number, ex.Message, "Actualizando Base de Datos desde la versión " & dbVersion)
            MsgBox("¡No se pudo actualizar la Base de Datos!" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Actualización de Base de Datos")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the company name of a branch database, or Nothing when it cannot be reached.
    ''' </summary>
    Friend Function VerificarSucursal(ByVal cServer As String, ByVal cuser As String, ByVal cpassword As String, ByVal cDataBase As String) As String
        Dim cnn As New MySqlConnection("server=" & Trim(UCase(cServer)) & "; UID=" & cuser & "; PWD=" & cpassword & "; database=" & Trim(cDataBase))
        Try
            cnn.Open()
            Dim nombre As Object = New MySqlCommand("select hempresaf FROM fijos;", cnn).ExecuteScalar()
            Return If(nombre Is Nothing, "", nombre.ToString)
        Catch ex As Exception
            Return Nothing
        Finally
            CN_Close(cnn)
        End Try
    End Function

    ''' <summary>
    ''' CrearVarios on a branch database (ConectaLe3 shows why a branch cannot be reached).
    ''' </summary>
    Friend Function CrearVariosSuc(ByVal cServer As String, ByVal cuser As String, ByVal cpassword As String, ByVal cDataBase As String, ByVal sentencia As String) As Boolean
        If Not ConectaLe3(cServer, cuser, cpassword, cDataBase) Then Return False
        Try
            myCommandsus = New MySqlCommand(sentencia, CoNsus)
            myCommandsus.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Sucursal " & cServer & ": " & Microsoft.VisualBasic.Left(sentencia, 60))
            Return False
        Finally
            CN_Close(CoNsus)
        End Try
    End Function

    ''' <summary>
    ''' Looks for valor in column campo of table tabla of a branch database: 1 found, 2 not found,
    ''' 3 the branch cannot be reached or read.
    ''' </summary>
    Friend Function VerificarALGO_en_SUC(ByVal cServer As String, ByVal cuser As String, ByVal cpassword As String, ByVal cDataBase As String, ByVal tabla As String, ByVal campo As String, ByVal valor As String) As Short
        If Not ConectaLe3(cServer, cuser, cpassword, cDataBase) Then Return 3
        Try
            myCommandsus = New MySqlCommand("select " & campo & " FROM " & tabla & " where " & campo & " = @valor;", CoNsus)
            myCommandsus.Parameters.AddWithValue("@valor", valor)
            Dim hay As Object = myCommandsus.ExecuteScalar()
            Return If(hay Is Nothing, 2, 1)
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Sucursal " & cServer & ": " & tabla)
            Return 3
        Finally
            CN_Close(CoNsus)
        End Try
    End Function

    ''' <summary>
    ''' Optimizes (modo 1) or repairs (modo 3) every table of the database, as backup does before it
    ''' retries a failed copy. Returns True when the server ran it.
    ''' </summary>
    Friend Function Optimizar_Base(ByVal nbase As String, ByVal modo As Integer) As Boolean
        If Not ConectaLe(Ser_localHost, User_root, Password_root, nbase) Then Return False
        Try
            Dim tablas As New List(Of String)
            Dim lector As MySqlDataReader = New MySqlCommand("SHOW TABLES;", CoN).ExecuteReader()
            Do While lector.Read()
                tablas.Add("`" & Replace(lector.GetString(0), "`", "``") & "`")
            Loop
            lector.Close()
            If tablas.Count = 0 Then CN_Close(CoN) : Return False
            Dim lector2 As MySqlDataReader = New MySqlCommand(If(modo = 3, "REPAIR", "OPTIMIZE") & " TABLE " & Join(tablas.ToArray(), ", ") & ";", CoN).ExecuteReader()
            Do While lector2.Read()
            Loop
            lector2.Close()
            CN_Close(CoN)
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            Errores_locales(Err.Number, ex.Message, "Optimizando Base de Datos (" & nbase & ")")
            Return False
        End Try
    End Function
End Module
