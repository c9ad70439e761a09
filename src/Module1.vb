Imports MySql.Data.MySqlClient
Imports MySql.Data

Partial Module Module1
    Friend CoN As MySqlConnection 'Conexión (Dim CoN)
    Friend myData As System.Data.DataTable
    Friend CoN2 As MySqlConnection
    Private coTs As Short
    Friend CoNsus As MySqlConnection
    Friend myCommand As New MySqlCommand
    Friend myAdapter As New MySqlDataAdapter
    Friend myCommand2 As New MySqlCommand
    Friend myCommandsus As New MySqlCommand
    ''' <summary>
    ''' Every path either opens CoN, returns True after creating the databases, or shows a message
    ''' and ends the whole application with End.
    ''' </summary>
    Friend Function ConectaLe(ByVal cServer As String, ByVal cuser As String, ByVal cpassword As String, ByVal cDataBase As String) As Boolean
        If CoN IsNot Nothing AndAlso CoN.State = ConnectionState.Open Then CN_Close(CoN)
        CoN = New MySqlConnection
        CoN.ConnectionString = "server=" & Trim(UCase(cServer)) & "; UID=" & cuser & "; PWD=" & cpassword & "; database=" & Trim(cDataBase)
        Try
            If CoN.State = ConnectionState.Open Then CN_Close(CoN)
            CoN.Open()
            ConectaLe = True
        Catch Ex As MySql.Data.MySqlClient.MySqlException
            CN_Close(CoN)
            Select Case Ex.Number
                Case 0
                    ' Error 0 is retried without a database name to see whether the server itself
                    ' is reachable. This call replaces CoN, so the next line closes the probe
                    ' connection.
                    coTs = Probar_MySqlCon(cServer, "root", Password_Global)
                    CN_Close(CoN)
                    ' 0 means the server answered with the global root password, so only the
                    ' databases are missing and get created.
                    If coTs = 0 Then 'CoN Extablecida con Server
                        Dim cPasjbgsd As Boolean = CrearDBase(DBGlobal, 1)
                        If cPasjbgsd = True Then
                            Return True
                        Else
                            MsgBox("¡Existe un Problema con el servidor de Base de Datos MySql Server!", MsgBoxStyle.Critical, "Error al tratar de Crear las Bases de Datos")
                            End
                        End If
                    ElseIf coTs = 1 Or coTs = 4 Then
                        MsgBox("¡Existe un Problema con el servidor de Base de Datos MySql Server!", MsgBoxStyle.Critical, "Error al tratar de Crear las Bases de Datos")
                        End
                    ElseIf coTs = 2 Or coTs = 3 Then
                        Dim msg As Boolean
                        Dim y As String
                        Dim xResultado As Boolean
                        xResultado = aCP1(cServer, "root", Password_Global)
                        If xResultado = True Then msg = True
                        If msg <> True Then
                            xResultado = aCP1(cServer, "root", "<ROOT_PASSWORD_A>")
                            If xResultado = True Then msg = True
                        End If
                        If msg <> True Then
                            xResultado = aCP1(cServer, "root", "<ROOT_PASSWORD_B>")
                            If xResultado = True Then msg = True
                        End If
                        If msg <> True Then
                            y = InputBox("¡Por favor introduzca la Clave del Servidor MySql!", "Clave de MySql")
                            ' Single quotes are stripped from the typed password before it goes
                            ' into the connection string.
                            xResultado = aCP1(cServer, "root", Replace(y, "'", ""))
                            If xResultado = True Then msg = True
                        End If
                        If msg = True Then
                            Dim cPasjbgsd As Boolean = CrearDBase(DBGlobal, 1)
                            If cPasjbgsd = True Then
                                Return True
                            Else
                                MsgBox("¡Existe un Problema con el servidor de Base de Datos MySql Server!", MsgBoxStyle.Critical, "Error al tratar de Crear las Bases de Datos")
                                End
                            End If
                        Else
                            MsgBox("¡Existe un Problema con el servidor de Base de Datos MySql Server!", MsgBoxStyle.Critical, "Error al tratar de Crear las Bases de Datos")
                            End
                        End If
                    End If
                Case 1042
                    MessageBox.Show("No se encuentra el Motor de Base de Datos de MySql" & vbNewLine & "¡No se ha detectado el Servicio en el servidor: (" & cServer & ")!", "Error E00: No se encuentra el Servicio de MySql", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    ' The password is logged as "***" so it never reaches the error log.
                    Call Errores_locales(Ex.Number, Ex.Message, "(" & cServer & "-" & cuser & "-" & "***" & "-" & cDataBase & ")")
                    End
                Case 1044
                    MessageBox.Show("¡No se puede ejecutar la conexión a la Base de Datos Especificada!", "Error E03: Acceso a Datos", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Call Errores_locales(Ex.Number, Ex.Message, "(" & cServer & "-" & cuser & "-" & "***" & "-" & cDataBase & ")")
                    End
                Case Else
                    MessageBox.Show("Error de Conexión a la Base de Datos: " & vbNewLine & Ex.Message & " (" & Ex.Number & ")")
                    CN_Close(CoN)
                    End
            End Select
            ConectaLe = False
        End Try
    End Function
    ''' <summary>
    ''' Returns 0 when connected, 1 for an unknown database (1049), 2 for access denied (1045), 3
    ''' for error 0 and 4 for anything else. It leaves CoN pointing at this probe connection.
    ''' </summary>
    Friend Function Probar_MySqlCon(ByVal cServer As String, ByVal cuser As String, ByVal cpassword As String) As Short
        CoN = New MySqlConnection
        CoN.ConnectionString = "server=" & Trim(UCase(cServer)) & "; UID=" & cuser & "; PWD=" & cpassword
        Try
            If CoN.State = ConnectionState.Open Then CN_Close(CoN)
            CoN.Open()
            Probar_MySqlCon = 0
        Catch Ex As MySql.Data.MySqlClient.MySqlException
            CoN.Dispose()
            Select Case Ex.Number
                Case 0
                    Return 3
                Case 1049
                    Return 1
                Case 1045
                    Return 2
                Case Else
                    Return 4
            End Select
        End Try
    End Function
    ''' <summary>
    ''' On success, CoN stays open and the password that worked becomes Password_Global, so later
    ''' connections and CrearDBase reuse it.
    ''' </summary>
    Friend Function aCP1(ByVal cServer As String, ByVal cuser As String, ByVal cpassword As String) As Boolean
        CoN = New MySqlConnection
        CoN.ConnectionString = "server=" & Trim(UCase(cServer)) & "; UID=" & cuser & "; PWD=" & cpassword
        Try
            CoN.Open()
            Password_Global = cpassword
            Return True
        Catch Ex As MySql.Data.MySqlClient.MySqlException
            CoN.Dispose()
            Return False
        End Try
    End Function
    Friend Function ConectaLe2(ByVal cServer As String, ByVal cuser As String, ByVal cpassword As String, ByVal cDataBase As String) As Boolean
        CoN2 = New MySqlConnection
        CoN2.ConnectionString = "server=" & Trim(UCase(cServer)) & "; UID=" & cuser & "; PWD=" & cpassword & "; database=" & Trim(cDataBase)
        Try
            If CoN2.State = ConnectionState.Open Then CN_Close(CoN2)

            CoN2.Open()
            ConectaLe2 = True
        Catch Ex As MySql.Data.MySqlClient.MySqlException
            ' Each error shows its own message, and then End terminates the application.
            Select Case Ex.Number
                Case 0, 1049
                    CN_Close(CoN2)
                    MessageBox.Show("Imposible conectar con Base de Datos", "Error E01: Conectando con Servidor", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Case 1045
                    CN_Close(CoN2)
                    MessageBox.Show("Permiso denegado para esta Operación", "Error E02: Conectando con Servidor", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Case 1044
                    CN_Close(CoN2)
                    MessageBox.Show("No hay Acceso a la Base de Datos Especificada", "Error E03: Conectando con Servidor", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Case Else
                    CN_Close(CoN2)
                    MessageBox.Show("Error de Conexión a la Base de Datos: " & vbNewLine & Ex.Message & " (" & Ex.Number, "Error E04: Relacionado con Servidor de Datos")
            End Select
            End
            ConectaLe2 = False
        End Try
    End Function
    Friend Function ConectaLe3(ByVal cServer As String, ByVal cuser As String, ByVal cpassword As String, ByVal cDataBase As String) As Boolean
        CoNsus = New MySqlConnection
        CoNsus.ConnectionString = "server=" & Trim(UCase(cServer)) & "; UID=" & cuser & "; PWD=" & cpassword & "; database=" & Trim(cDataBase)
        Try
            If CoNsus.State = ConnectionState.Open Then CN_Close(CoNsus)

            CoNsus.Open()
            ConectaLe3 = True
        Catch Ex As MySql.Data.MySqlClient.MySqlException
            ' Unlike the main connection, a branch failure only shows a message and returns False,
            ' so the program keeps running without the branch.
            Select Case Ex.Number
                Case 1049, 0
                    CN_Close(CoNsus)
                    MessageBox.Show("Imposible conectar con Sucursal", "Error E01: Conectando con Servidor", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Case 1045
                    CN_Close(CoNsus)
                    MessageBox.Show("Permiso en (SUCURSAL) denegado para esta Operación", "Error E02: Conectando con Servidor", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Case 1044
                    CN_Close(CoNsus)
                    MessageBox.Show("No hay Acceso a la Base de Datos Especificada en Sucursal", "Error E03: Conectando con Servidor", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Case Else
                    CN_Close(CoNsus)
                    MessageBox.Show("Error de Conexión a Sucursal: " & vbNewLine & Ex.Message & " (" & Ex.Number, "Error E04: Relacionado con Servidor de Datos")
            End Select
            ConectaLe3 = False
        End Try
    End Function
    'Cerrando Conexion:

    Public Sub CN_Close(ByVal cnn As MySqlConnection)
        ' Only an open connection is closed. Because cnn is passed ByVal, setting it to Nothing
        ' leaves the caller's variable holding the closed connection.
        If cnn.State = ConnectionState.Open Then
            Try
                cnn.Close()
                cnn = Nothing
            Catch ex As Exception
                cnn = Nothing
                MsgBox("Error " & ex.Message, MsgBoxStyle.Critical, "Error al cerrar")
            End Try
        End If
    End Sub
    Friend Sub Reestructurar()
        ' The database is rebuilt only when the drop succeeded.
        If dkill_dBase(DBGlobal) = True Then TestDataBase()
    End Sub
    Friend Function dkill_dBase(ByVal dbasetomake As String) As Boolean
        ' An empty name returns False before any backup or drop.
        If dbasetomake = "" Then Return False
        ' The backup runs before the drop. Its name uses the first three characters of the time
        ' with colons removed: 14:35:20 gives "143520" and then "143".
        Call AccionBackup(RBackup, dbasetomake, RifEmpresa.ToString & "Elimin-at-time-" & Microsoft.VisualBasic.Left(Replace(TimeOfDay, ":", ""), 3))
        ' Backticks in the name are doubled so it stays a single quoted identifier. If the drop
        ' fails, the function returns False.
        If CrearVarios("DROP DATABASE `" & Replace(dbasetomake, "`", "``") & "`") = True Then
            Return True
        Else

        End If
    End Function
End Module
