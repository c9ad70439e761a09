Partial Module modMaster

    ''' <summary>
    ''' Name of the month 1 to 12; the callers take its first three letters for the monthly files
    ''' ("ENE-2024") or show it whole. Any other number gives "".
    ''' </summary>
    Friend Function Dev_Mes(ByVal nmes As Integer) As String
        Dim meses() As String = {"Enero", "Febrero", "Marzo", "Abril", "Mayo", "Junio", "Julio", "Agosto", "Septiembre", "Octubre", "Noviembre", "Diciembre"}
        If nmes < 1 Or nmes > 12 Then Return ""
        Return meses(nmes - 1)
    End Function

    ''' <summary>
    ''' VB6 Sgn: -1, 0 or 1 by the sign of the number.
    ''' </summary>
    Friend Function Sgn(ByVal numero As Double) As Integer
        Return Math.Sign(numero)
    End Function

    ''' <summary>
    ''' Country entry of a numeric code ("862" or "032"): alpha-2|alpha-3|code|name, or "" when no
    ''' country has that code.
    ''' </summary>
    Friend Function CountryListCode(ByVal codigo As String) As String
        Dim ps As New Prod_listados
        Dim reg As String = ps.Dev_Data_Country_Code(CInt(Val(codigo)))
        If reg = "" Then Return ""
        Dim f() As String = Split(reg, "|")
        Return f(15) & "|" & f(16) & "|" & f(0) & "|" & f(17)
    End Function

    ''' <summary>
    ''' Runs one statement on the company database with its values as parameters @p0, @p1, ... in
    ''' the order given, and returns the number of rows it changed, or -1 when it could not run.
    ''' </summary>
    Friend Function EjecutarSql(ByVal sql As String, ByVal ParamArray valores() As Object) As Integer
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Return -1
        Try
            myCommand.Connection = CoN
            myCommand.CommandText = sql
            myCommand.Parameters.Clear()
            For n As Integer = 0 To valores.Length - 1
                myCommand.Parameters.AddWithValue("@p" & n, valores(n))
            Next
            Return myCommand.ExecuteNonQuery()
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Ejecutando " & Left(sql, 40))
            Return -1
        Finally
            myCommand.Parameters.Clear()
            CN_Close(CoN)
        End Try
    End Function

    ''' <summary>
    ''' Reads one query on the company database with its values as parameters @p0, @p1, ... and
    ''' returns its rows, or Nothing when it could not run.
    ''' </summary>
    Friend Function LeerSql(ByVal sql As String, ByVal ParamArray valores() As Object) As DataTable
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Return Nothing
        Try
            myData = New DataTable
            myCommand.Connection = CoN
            myCommand.CommandText = sql
            myCommand.Parameters.Clear()
            For n As Integer = 0 To valores.Length - 1
                myCommand.Parameters.AddWithValue("@p" & n, valores(n))
            Next
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            Return myData
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Leyendo " & Left(sql, 40))
            Return Nothing
        Finally
            myCommand.Parameters.Clear()
            CN_Close(CoN)
        End Try
    End Function

    ''' <summary>
    ''' Appends one purchase withholding line (tab-separated, as the purchase and expense forms
    ''' build it) to the withholding file of the buying company, Data\Retenciones[RIF].res, which
    ''' the withholding program reads.
    ''' </summary>
    Friend Sub Save_RETENCIÓN_line(ByVal rifComprador As String, ByVal linea As String)
        Dim nf As Integer = FreeFile()
        Try
            FileOpen(nf, RGlobaL & Empfolder & "Data\Retenciones" & rifComprador & ".res", OpenMode.Append)
            PrintLine(nf, linea)
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Guardando línea de Retención " & rifComprador)
        Finally
            FileClose(nf)
        End Try
    End Sub

End Module
