' Checks and repairs a MySQL database schema and reads settings from its single-row FIJOS table.
' CPruebaBase test-opens its own connection, CoNsus. The other methods go through ConectaLe, which
' works on the shared CoN connection and the module-level myCommand, myAdapter and myData objects;
' each call replaces myData and rewrites the command text. The FixProtocols methods call
' CheckNcampo once per column, then CrearVarios to add any missing column and set its NULLs to 0.
' Order matters there, because each new column is placed after an anchor column that must already
' exist.
Imports Microsoft.VisualBasic
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Data
Imports System.Data.SqlClient

Partial Module Module1
#Region "Base de Datos"

    ''' <summary>
    ''' Returns False when the connection opens and also for any MySqlException code other than the
    ''' two listed, so False alone does not mean success. Only MySqlException is caught; other
    ''' exceptions reach the caller. The server name is trimmed and upper-cased, the database name
    ''' only trimmed, and the user and password are used as given.
    ''' </summary>
    Friend Function CPruebaBase(ByVal cServer As String, ByVal cuser As String, ByVal cpassword As String, ByVal cDataBase As String) As Boolean

        CoNsus = New MySqlConnection
        CoNsus.ConnectionString = _
               "server=" & Trim(UCase(cServer)) & _
               "; user id=" & cuser & _
               "; password=" & cpassword & _
               "; database=" & Trim(cDataBase)
        Try
            If CoNsus.State = ConnectionState.Open Then
                CN_Close(CoNsus)
            End If
            ' The connection is opened only to prove the settings work, and is closed again at
            ' once.
            CoNsus.Open()
            CN_Close(CoNsus)
            Return False

        Catch ex As MySqlException
            CN_Close(CoNsus)
            ' MySQL error 1049 is an unknown database and 1044 is access denied to the database;
            ' both return True.
            If ex.Number = 1049 Then
                Return True
            ElseIf ex.Number = 1044 Then
                Return True
            Else
                Return False
            End If
        End Try
    End Function

    ''' <summary>
    ''' Maps the text in FIJOS.htipocontribuye to a number from 0 to 5. For example, "CONTRIBUYENTE
    ''' FORMAL Y AGT. DE RETENCION" gives 4. An unlisted text, an empty table, a failed connection
    ''' or a query error all give 0, so 0 cannot tell "ordinary" apart from "unknown".
    ''' </summary>
    Private Function ConvertirContribuyente() As Integer
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then
            Return 0
        End If

        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "Select htipocontribuye FROM FIJOS;"
        ' The Finally block closes CoN on every exit from this Try, including the early Return
        ' statements in the If chain.
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            If myData.Rows.Count = 0 Then
                CN_Close(CoN)
                Return 0
            End If
            ' Only the first row is read; FIJOS is treated as holding one row of settings.
            Dim myTipoAntiguo As String = myData.Rows(0)("htipocontribuye").ToString
            If myTipoAntiguo = "CONTRIBUYENTE ORDINARIO" Then
                Return 0
            ElseIf myTipoAntiguo = "CONTRIBUYENTE FORMAL" Then
                Return 1
            ElseIf myTipoAntiguo = "CONTRIBUYENTE NO SUJETO" Then
                Return 2
            ElseIf myTipoAntiguo = "CONTRIBUYENTE ORDINARIO Y AGT. DE RETENCION" Then
                Return 3
            ElseIf myTipoAntiguo = "CONTRIBUYENTE FORMAL Y AGT. DE RETENCION" Then
                Return 4
            ElseIf myTipoAntiguo = "CONTRIBUYENTE NO SUJETO Y AGT. DE RETENCION" Then
                Return 5
            Else
                Return 0
            End If

        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        Finally
            CN_Close(CoN)
        End Try


    End Function
    ''' <summary>
    ''' Adds each listed column to "ventas" if CheckNcampo reports it missing, then sets its NULLs
    ''' to 0. Returns how many ALTER statements CrearVarios reported as successful, so 0 means
    ''' nothing was added. The Sleep after ALTER runs even when ALTER fails; the second Sleep runs
    ''' only when UPDATE succeeds. With all 18 columns missing, the method waits up to 18 × 6 s =
    ''' 108 s.
    ''' </summary>
    Friend Function FixProtocols_Ventas() As Integer
        Dim mfixing As Integer = 0
        Dim campo As String
        Dim Tabla As String = "ventas"

        ' Each block's "after" anchor is the column added just before it, or an existing column,
        ' so reordering blocks can break the ALTER when its anchor does not exist yet.
        campo = "fretpago1"
        If CheckNcampo(campo, Tabla) = 0 Then
            If CrearVarios("ALTER TABLE " & Tabla & " ADD " & campo & " Double after fretiva;", 1) Then
                mfixing = mfixing + 1
            End If
            ' A fixed three-second pause between the schema change and the data update.
            System.Threading.Thread.Sleep(3000)
            If CrearVarios("UPDATE " & Tabla & " SET " & campo & "=0 where " & campo & " is NULL;", 1) Then
                System.Threading.Thread.Sleep(3000)
            End If
        End If
        campo = "fretis"
        If CheckNcampo(campo, Tabla) = 0 Then
            If CrearVarios("ALTER TABLE " & Tabla & " ADD " & campo & " Double after fretpago1;", 1) Then
                mfixing = mfixing + 1
            End If
            System.Threading.Thread.Sleep(3000)
            If CrearVarios("UPDATE " & Tabla & " SET " & campo & "=0 where " & campo & " is NULL;", 1) Then
                System.Threading.Thread.Sleep(3000)
            End If
        End If

        campo = "fcupon"
        If CheckNcampo(campo, Tabla) = 0 Then
            If CrearVarios("ALTER TABLE " & Tabla & " ADD " & campo & " Double after fretis;", 1) Then
                mfixing = mfixing + 1
            End If
            System.Threading.Thread.Sleep(3000)
            If CrearVarios("UPDATE " & Tabla & " SET " & campo & "=0 where " & campo & " is NULL;", 1) Then
                System.Threading.Thread.Sleep(3000)
            End If
        End If

        campo = "fmonid"
        If CheckNcampo(campo, Tabla) = 0 Then
            If CrearVarios("ALTER TABLE " & Tabla & " ADD " & campo & " Double after fcupon;", 1) Then
                mfixing = mfixing + 1
            End If
            System.Threading.Thread.Sleep(3000)
            If CrearVarios("UPDATE " & Tabla & " SET " & campo & "=0 where " & campo & " is NULL;", 1) Then
                System.Threading.Thread.Sleep(3000)
            End If
        End If

        ' fotrimp and, later, fiva4 both go "after fiva3". If both are added in one run, fiva4
        ' ends up directly after fiva3, ahead of fotrimp.
        campo = "fotrimp"
        If CheckNcampo(campo, Tabla) = 0 Then
            If CrearVarios("ALTER TABLE " & Tabla & " ADD " & campo & " Double after fiva3;", 1) Then
                mfixing = mfixing + 1
            End If
            System.Threading.Thread.Sleep(3000)
            If CrearVarios("UPDATE " & Tabla & " SET " & campo & "=0 where " & campo & " is NULL;", 1) Then
                System.Threading.Thread.Sleep(3000)
            End If
        End If

        campo = "fmaster"
        If CheckNcampo(campo, Tabla) = 0 Then
            If CrearVarios("ALTER TABLE " & Tabla & " ADD " & campo & " Double after ftr2;", 1) Then
                mfixing = mfixing + 1
            End If
            System.Threading.Thread.Sleep(3000)
            If CrearVarios("UPDATE " & Tabla & " SET " & campo & "=0 where " & campo & " is NULL;", 1) Then
                System.Threading.Thread.Sleep(3000)
            End If
        End If

        campo = "fameri"
        If CheckNcampo(campo, Tabla) = 0 Then
            If CrearVarios("ALTER TABLE " & Tabla & " ADD " & campo & " Double after fmaster;", 1) Then
                mfixing = mfixing + 1
            End If
            System.Threading.Thread.Sleep(3000)
            If CrearVarios("UPDATE " & Tabla & " SET " & campo & "=0 where " & campo & " is NULL;", 1) Then
                System.Threading.Thread.Sleep(3000)
            End If
        End If

        ' fespec is anchored on fcupon like fmonid, and facumul follows fespec, so a run adding
        ' all of them places fespec, then facumul, ahead of fmonid.
        campo = "fespec"
        If CheckNcampo(campo, Tabla) = 0 Then
            If CrearVarios("ALTER TABLE " & Tabla & " ADD " & campo & " Double after fcupon;", 1) Then
                mfixing = mfixing + 1
            End If
            System.Threading.Thread.Sleep(3000)
            If CrearVarios("UPDATE " & Tabla & " SET " & campo & "=0 where " & campo & " is NULL;", 1) Then
                System.Threading.Thread.Sleep(3000)
            End If
        End If

        campo = "facumul"
        If CheckNcampo(campo, Tabla) = 0 Then
            If CrearVarios("ALTER TABLE " & Tabla & " ADD " & campo & " Double after fespec;", 1) Then
                mfixing = mfixing + 1
            End If
            System.Threading.Thread.Sleep(3000)
            If CrearVarios("UPDATE " & Tabla & " SET " & campo & "=0 where " & campo & " is NULL;", 1) Then
                System.Threading.Thread.Sleep(3000)
            End If
        End If

        campo = "fbase4"
        If CheckNcampo(campo, Tabla) = 0 Then
            If CrearVarios("ALTER TABLE " & Tabla & " ADD " & campo & " Double after fbase3;", 1) Then
                mfixing = mfixing + 1
            End If
            System.Threading.Thread.Sleep(3000)
            If CrearVarios("UPDATE " & Tabla & " SET " & campo & "=0 where " & campo & " is NULL;", 1) Then
                System.Threading.Thread.Sleep(3000)
            End If
        End If

        campo = "fiva4"
        If CheckNcampo(campo, Tabla) = 0 Then
            If CrearVarios("ALTER TABLE " & Tabla & " ADD " & campo & " Double after fiva3;", 1) Then
                mfixing = mfixing + 1
            End If
            System.Threading.Thread.Sleep(3000)
            If CrearVarios("UPDATE " & Tabla & " SET " & campo & "=0 where " & campo & " is NULL;", 1) Then
                System.Threading.Thread.Sleep(3000)
            End If
        End If

        ' fvaliv1 to fvaliv4 form a chain, each placed after the one before, starting after fiva4,
        ' which the earlier block may have just added.
        campo = "fvaliv1"
        If CheckNcampo(campo, Tabla) = 0 Then
            If CrearVarios("ALTER TABLE " & Tabla & " ADD " & campo & " Double after fiva4;", 1) Then
                mfixing = mfixing + 1
            End If
            System.Threading.Thread.Sleep(3000)
            If CrearVarios("UPDATE " & Tabla & " SET " & campo & "=0 where " & campo & " is NULL;", 1) Then
                System.Threading.Thread.Sleep(3000)
            End If
        End If

        campo = "fvaliv2"
        If CheckNcampo(campo, Tabla) = 0 Then
            If CrearVarios("ALTER TABLE " & Tabla & " ADD " & campo & " Double after fvaliv1;", 1) Then
                mfixing = mfixing + 1
            End If
            System.Threading.Thread.Sleep(3000)
            If CrearVarios("UPDATE " & Tabla & " SET " & campo & "=0 where " & campo & " is NULL;", 1) Then
                System.Threading.Thread.Sleep(3000)
            End If
        End If
        campo = "fvaliv3"
        If CheckNcampo(campo, Tabla) = 0 Then
            If CrearVarios("ALTER TABLE " & Tabla & " ADD " & campo & " Double after fvaliv2;", 1) Then
                mfixing = mfixing + 1
            End If
            System.Threading.Thread.Sleep(3000)
            If CrearVarios("UPDATE " & Tabla & " SET " & campo & "=0 where " & campo & " is NULL;", 1) Then
                System.Threading.Thread.Sleep(3000)
            End If
        End If

        campo = "fvaliv4"
        If CheckNcampo(campo, Tabla) = 0 Then
            If CrearVarios("ALTER TABLE " & Tabla & " ADD " & campo & " Double after fvaliv3;", 1) Then
                mfixing = mfixing + 1
            End If
            System.Threading.Thread.Sleep(3000)
            If CrearVarios("UPDATE " & Tabla & " SET " & campo & "=0 where " & campo & " is NULL;", 1) Then
                System.Threading.Thread.Sleep(3000)
            End If
        End If

        ' fexport, fuuid and fcheckpos form their own chain anchored on fdetallef, with types int,
        ' varchar(50) and INT instead of Double.
        campo = "fexport"
        If CheckNcampo(campo, Tabla) = 0 Then
            If CrearVarios("ALTER TABLE " & Tabla & " ADD " & campo & " int after fdetallef;", 1) Then
                mfixing = mfixing + 1
            End If
            System.Threading.Thread.Sleep(3000)
            If CrearVarios("UPDATE " & Tabla & " SET " & campo & "=0 where " & campo & " is NULL;", 1) Then
                System.Threading.Thread.Sleep(3000)
            End If
        End If

        campo = "fuuid"
        If CheckNcampo(campo, Tabla) = 0 Then
            If CrearVarios("ALTER TABLE " & Tabla & " ADD " & campo & " varchar(50) after fexport;", 1) Then
                mfixing = mfixing + 1
            End If
            System.Threading.Thread.Sleep(3000)
            ' The same NULL-to-0 update is applied to the varchar column fuuid.
            If CrearVarios("UPDATE " & Tabla & " SET " & campo & "=0 where " & campo & " is NULL;", 1) Then
                System.Threading.Thread.Sleep(3000)
            End If
        End If

        campo = "fcheckpos"
        If CheckNcampo(campo, Tabla) = 0 Then
            If CrearVarios("ALTER TABLE " & Tabla & " ADD " & campo & " INT after fuuid;", 1) Then
                mfixing = mfixing + 1
            End If
            System.Threading.Thread.Sleep(3000)
            If CrearVarios("UPDATE " & Tabla & " SET " & campo & "=0 where " & campo & " is NULL;", 1) Then
                System.Threading.Thread.Sleep(3000)
            End If
        End If


        Return mfixing
    End Function
    ''' <summary>
    ''' Does the same as FixProtocols_Ventas for two tables: lista_gastos gets gvaliv1 to gvaliv4,
    ''' and lbcompras gets lbvaliv1 to lbvaliv4. The return counts successful ALTERs over both
    ''' tables, at most 8. If all 8 columns are missing, the waits add up to 48 s.
    ''' </summary>
    Friend Function FixProtocols_Compras() As Integer
        Dim mfixing As Integer = 0
        Dim campoAll As String
        Dim campoBefore As String
        Dim Tabla As String = "lista_gastos"

        ' campoBefore holds the anchor column. The first column goes after gbiva4, and each later
        ' one goes after the column handled just before it.
        campoAll = "gvaliv1"
        campoBefore = "gbiva4"

        If CheckNcampo(campoAll, Tabla) = 0 Then
            If CrearVarios("ALTER TABLE " & Tabla & " ADD " & campoAll & " Double after " & campoBefore & ";", 1) Then
                mfixing = mfixing + 1
            End If
            System.Threading.Thread.Sleep(3000)
            If CrearVarios("UPDATE " & Tabla & " SET " & campoAll & "=0 where " & campoAll & " is NULL;", 1) Then
                System.Threading.Thread.Sleep(3000)
            End If
        End If

        ' Shifting the current column into campoBefore chains the next ALTER after it. The column
        ' need not have been added in this run, only exist.
        campoBefore = campoAll
        campoAll = "gvaliv2"
        If CheckNcampo(campoAll, Tabla) = 0 Then
            If CrearVarios("ALTER TABLE " & Tabla & " ADD " & campoAll & " Double after " & campoBefore & ";", 1) Then
                mfixing = mfixing + 1
            End If
            System.Threading.Thread.Sleep(3000)
            If CrearVarios("UPDATE " & Tabla & " SET " & campoAll & "=0 where " & campoAll & " is NULL;", 1) Then
                System.Threading.Thread.Sleep(3000)
            End If
        End If

        campoBefore = campoAll
        campoAll = "gvaliv3"
        If CheckNcampo(campoAll, Tabla) = 0 Then
            If CrearVarios("ALTER TABLE " & Tabla & " ADD " & campoAll & " Double after " & campoBefore & ";", 1) Then
                mfixing = mfixing + 1
            End If
            System.Threading.Thread.Sleep(3000)
            If CrearVarios("UPDATE " & Tabla & " SET " & campoAll & "=0 where " & campoAll & " is NULL;", 1) Then
                System.Threading.Thread.Sleep(3000)
            End If
        End If

        campoBefore = campoAll
        campoAll = "gvaliv4"
        If CheckNcampo(campoAll, Tabla) = 0 Then
            If CrearVarios("ALTER TABLE " & Tabla & " ADD " & campoAll & " Double after " & campoBefore & ";", 1) Then
                mfixing = mfixing + 1
            End If
            System.Threading.Thread.Sleep(3000)
            If CrearVarios("UPDATE " & Tabla & " SET " & campoAll & "=0 where " & campoAll & " is NULL;", 1) Then
                System.Threading.Thread.Sleep(3000)
            End If
        End If

        ' The anchor restarts here, because lbcompras has its own starting column, lbiva4.
        Tabla = "lbcompras"

        campoBefore = "lbiva4"
        campoAll = "lbvaliv1"
        If CheckNcampo(campoAll, Tabla) = 0 Then
            If CrearVarios("ALTER TABLE " & Tabla & " ADD " & campoAll & " Double after " & campoBefore & ";", 1) Then
                mfixing = mfixing + 1
            End If
            System.Threading.Thread.Sleep(3000)
            If CrearVarios("UPDATE " & Tabla & " SET " & campoAll & "=0 where " & campoAll & " is NULL;", 1) Then
                System.Threading.Thread.Sleep(3000)
            End If
        End If

        campoBefore = campoAll
        campoAll = "lbvaliv2"
        If CheckNcampo(campoAll, Tabla) = 0 Then
            If CrearVarios("ALTER TABLE " & Tabla & " ADD " & campoAll & " Double after " & campoBefore & ";", 1) Then
                mfixing = mfixing + 1
            End If
            System.Threading.Thread.Sleep(3000)
            If CrearVarios("UPDATE " & Tabla & " SET " & campoAll & "=0 where " & campoAll & " is NULL;", 1) Then
                System.Threading.Thread.Sleep(3000)
            End If
        End If

        campoBefore = campoAll
        campoAll = "lbvaliv3"
        If CheckNcampo(campoAll, Tabla) = 0 Then
            If CrearVarios("ALTER TABLE " & Tabla & " ADD " & campoAll & " Double after " & campoBefore & ";", 1) Then
                mfixing = mfixing + 1
            End If
            System.Threading.Thread.Sleep(3000)
            If CrearVarios("UPDATE " & Tabla & " SET " & campoAll & "=0 where " & campoAll & " is NULL;", 1) Then
                System.Threading.Thread.Sleep(3000)
            End If
        End If

        campoBefore = campoAll
        campoAll = "lbvaliv4"
        If CheckNcampo(campoAll, Tabla) = 0 Then
            If CrearVarios("ALTER TABLE " & Tabla & " ADD " & campoAll & " Double after " & campoBefore & ";", 1) Then
                mfixing = mfixing + 1
            End If
            System.Threading.Thread.Sleep(3000)
            If CrearVarios("UPDATE " & Tabla & " SET " & campoAll & "=0 where " & campoAll & " is NULL;", 1) Then
                System.Threading.Thread.Sleep(3000)
            End If
        End If


        Return mfixing
    End Function
    ''' <summary>
    ''' Tests whether a column exists by selecting it from the table: -1 if the query runs, 0 if it
    ''' throws. A failed ConectaLe also returns 0, so the FixProtocols callers then try the ALTER
    ''' anyway. The query reads that column from every row into myData.
    ''' </summary>
    Private Function CheckNcampo(ByVal ncampo As String, ByVal ntabla As String) As Integer
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then
            Return 0
        End If

        myData = New DataTable
        myCommand.Connection = CoN
        ' The column and table names are joined straight into the SQL text, so they must be plain
        ' identifiers.
        myCommand.CommandText = "select " & ncampo & " FROM " & ntabla & ";"
        myAdapter.SelectCommand = myCommand
        Try
            myAdapter.Fill(myData)
            ' On success the connection is left as ConectaLe set it; only the failure path calls
            ' CN_Close here.
            Return -1
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Reads corre1 to corre17 from the first FIJOS row and returns them as 17 numbers joined by 16
    ''' "|" separators, for example "12|0|5|…". Returns "" when the connection fails. An empty table
    ''' also gives "": Rows(0) throws before myRetorno is assigned, and the Catch returns the empty
    ''' initial value.
    ''' </summary>
    Public Function MigrarCorrelatos() As String
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then
            Return ""
        End If

        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select corre1, corre2, corre3, corre4, corre5, corre6, corre7, corre8, corre9, corre10, corre11, corre12, corre13, corre14, corre15, corre16, corre17 FROM FIJOS;"
        myAdapter.SelectCommand = myCommand
        Dim myRetorno As String = ""
        Try
            myAdapter.Fill(myData)
            ' Val turns each field into a number. A NULL or non-numeric field becomes 0, and text
            ' such as "007" becomes 7, so leading zeros are lost.
            myRetorno = _
                Val(myData.Rows(0)("corre1").ToString) & "|" & _
                Val(myData.Rows(0)("corre2").ToString) & "|" & _
                Val(myData.Rows(0)("corre3").ToString) & "|" & _
                Val(myData.Rows(0)("corre4").ToString) & "|" & _
                Val(myData.Rows(0)("corre5").ToString) & "|" & _
                Val(myData.Rows(0)("corre6").ToString) & "|" & _
                Val(myData.Rows(0)("corre7").ToString) & "|" & _
                Val(myData.Rows(0)("corre8").ToString) & "|" & _
                Val(myData.Rows(0)("corre9").ToString) & "|" & _
                Val(myData.Rows(0)("corre10").ToString) & "|" & _
                Val(myData.Rows(0)("corre11").ToString) & "|" & _
                Val(myData.Rows(0)("corre12").ToString) & "|" & _
                Val(myData.Rows(0)("corre13").ToString) & "|" & _
                Val(myData.Rows(0)("corre14").ToString) & "|" & _
                Val(myData.Rows(0)("corre15").ToString) & "|" & _
                Val(myData.Rows(0)("corre16").ToString) & "|" & _
                Val(myData.Rows(0)("corre17").ToString)

            CN_Close(CoN)
            Return myRetorno
        Catch ex As Exception
            CN_Close(CoN)
            Return myRetorno
        End Try
    End Function
#End Region

End Module
