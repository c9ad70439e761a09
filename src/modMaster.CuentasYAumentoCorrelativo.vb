' Loads an order account for a place (Mesa, Barra, Delivery or Rapida) from the npedido table into
' the sales grid, shows a summary of a place's pending total, merges duplicate grid lines, and
' advances one of twenty numeric counters in correlos. The database functions share the
' module-level connection CoN and the myCommand, myAdapter and myData objects. Each query points
' myCommand at CoN after ConectaLe, fills a fresh myData, and closes CoN with CN_Close after the
' fill, on both the success and exception paths. AbrirCuentaV fills ventas.dbcuenta and may hand
' it to ReordenarRowsVentas, which relies on CheckiNBuc to find and accumulate matching lines.
Imports System.Text
Imports System.Data
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices.Marshal
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Reflection
Imports System.Windows.Forms
Imports MySql.Data
Imports MySql.Data.MySqlClient

Partial Module modMaster



    ''' <summary>
    ''' Returns True only when at least one row exists for the place number ante, the place type and
    ''' account ncuenta; it returns False on connection failure, on no rows, or on any exception.
    ''' EUP selects the type code: "M" 0, "B" 1, "D" 3, anything else 2.
    ''' </summary>
    Friend Function AbrirCuentaV(ByVal PreparaPuesto As Boolean, ByVal EUP As String, ByVal ante As Int32, ByVal ncuenta As Integer) As Boolean
        ' The grid is cleared and totals recomputed before connecting, so a failed connection
        ' leaves an empty account on screen.
        If PreparaPuesto Then eLocal_inicia(ventas.dbcuenta)
        ventas.dbcuenta.Rows.Clear()
        ventas.AutosumaFac()
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Return False
        Dim tip As Integer

        ' YevOk becomes True only when the flag for the chosen type is on; type 2 never sets it.
        ' It later decides whether the default service value d10 is shown.
        Dim YevOk As Boolean
        If EUP = "M" Then
            tip = 0
            If yesMes Then YevOk = True
        ElseIf EUP = "B" Then
            tip = 1
            If yesBar Then YevOk = True
        ElseIf EUP = "D" Then
            tip = 3
            If yesDeliv Then YevOk = True
        Else
            tip = 2
        End If
        Try
            myData = New DataTable
            myCommand.Connection = CoN
            ' The three filter values are numbers concatenated straight into the SQL text.
            myCommand.CommandText = "select * FROM npedido where lmesa =" & ante & " and ltipoi =" & tip & " and lcuenta =" & ncuenta & ";"
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            Dim cont As Integer = 0
            Dim TodoOk As Boolean = False
            Dim ServicioEncontrado As Double
            Dim DescontEncontrado As Double
            If myData.Rows.Count = 0 Then
                CN_Close(CoN)
                TodoOk = False
            Else
                For k As Integer = 0 To myData.Rows.Count - 1
                    ' Type 2 rows are added only when the first 50 characters of lempty equal the
                    ' first 50 of YoSoy; other rows are added unconditionally. Since the query
                    ' already filters on ltipoi, this check only matters when EUP maps to type 2.
                    If Val(myData.Rows(k)("ltipoi").ToString) = 2 Then
                        If Left(myData.Rows(k)("lempty").ToString, 50) = Left(YoSoy, 50) Then
                            ' The 16 values follow the grid's column order. ReordenarRowsVentas
                            ' and CheckiNBuc use these same indexes: 0 quantity, 1 code, 3 price,
                            ' 4 subtotal, and 10 to 14 for the command and cont fields.
                            ventas.dbcuenta.Rows.Add(Reemplazardecimales((myData.Rows(k)("lcant").ToString)),
                            myData.Rows(k)("lcode").ToString,
                            myData.Rows(k)("ldescribe").ToString,
                            Format(CDbl(Reemplazardecimales((myData.Rows(k)("lprecio").ToString))), "0.00"),
                            Format(CDbl(Reemplazardecimales((myData.Rows(k)("lsubtotal").ToString))), "0.00"),
                            myData.Rows(k)("liva").ToString,
                            myData.Rows(k)("lmedida").ToString,
                            myData.Rows(k)("ldeparta").ToString,
                            myData.Rows(k)("lden").ToString,
                            Reemplazardecimales(myData.Rows(k)("lcosto").ToString),
                            myData.Rows(k)("lcmd").ToString,
                            myData.Rows(k)("lcmdr").ToString,
                             myData.Rows(k)("lcont1").ToString,
                            myData.Rows(k)("lcont2").ToString,
                             myData.Rows(k)("lcont3").ToString,
                             myData.Rows(k)("lmsg").ToString
                          )
                        End If
                    Else
                        ventas.dbcuenta.Rows.Add(Reemplazardecimales((myData.Rows(k)("lcant").ToString)),
                            myData.Rows(k)("lcode").ToString,
                            myData.Rows(k)("ldescribe").ToString,
                            Format(CDbl(Reemplazardecimales((myData.Rows(k)("lprecio").ToString))), "0.00"),
                            Format(CDbl(Reemplazardecimales((myData.Rows(k)("lsubtotal").ToString))), "0.00"),
                            myData.Rows(k)("liva").ToString,
                            myData.Rows(k)("lmedida").ToString,
                            myData.Rows(k)("ldeparta").ToString,
                            myData.Rows(k)("lden").ToString,
                            Reemplazardecimales(myData.Rows(k)("lcosto").ToString),
                            myData.Rows(k)("lcmd").ToString,
                            myData.Rows(k)("lcmdr").ToString,
                             myData.Rows(k)("lcont1").ToString,
                            myData.Rows(k)("lcont2").ToString,
                             myData.Rows(k)("lcont3").ToString,
                             myData.Rows(k)("lmsg").ToString
                          )
                    End If

                    ' The single-line If puts both the increment and the assignment in the Else
                    ' branch. The value kept is the last row's, so a final row with an empty
                    ' nserv1 resets it to 0. cont counts every non-empty nserv1 or ndesc1 across
                    ' all rows.
                    If myData.Rows(k)("nserv1").ToString = "" Then ServicioEncontrado = 0 Else cont += 1 : ServicioEncontrado = Reemplazardecimales(myData.Rows(k)("nserv1").ToString)

                    If myData.Rows(k)("ndesc1").ToString = "" Then DescontEncontrado = 0 Else cont += 1 : DescontEncontrado = Reemplazardecimales(myData.Rows(k)("ndesc1").ToString)

                Next
                CN_Close(CoN)

                ' Merging works on the grid only, after the connection is closed, so npedido keeps
                ' its separate lines.
                If SiGroupMathProdutcs Then ReordenarRowsVentas(ventas.dbcuenta)

                If PreparaPuesto Then GetDataPlaces(tip, ante)
                TodoOk = True

            End If
            ' This block also runs when no rows were found. Example: rows with nserv1 "10" then ""
            ' (ndesc1 empty) give cont 1 and ServicioEncontrado 0, so the service label shows 0.
            If cont > 0 Then
                ventas.lblmiserv.Text = ServicioEncontrado
                ventas.lblmidesc.Text = DescontEncontrado
            Else
                ventas.lblmiserv.Text = 0
                ventas.lblmidesc.Text = 0
                ' d10 is applied only when no row carried a service or discount value, and only
                ' for types whose flag set YevOk.
                If YevOk Then ventas.lblmiserv.Text = d10
            End If
            ' Totals are recomputed again now that the rows and labels are final.
            ventas.AutosumaFac()
            Return TodoOk

        Catch ex As Exception
            ' The labels keep their previous values here, and any rows already added before the
            ' exception stay in the grid.
            CN_Close(CoN)
            Return False

        End Try
    End Function


    ''' <summary>
    ''' Shows a message box with the summed subtotal, the name and client fields, and the open or
    ''' edit status for all accounts of one place, without loading the grid. It returns False on
    ''' connection failure, no rows or an exception, and True after the message is shown.
    ''' </summary>
    Friend Function SoloInforma(ByVal EUP As String, ByVal ante As Int32) As Boolean

        Dim sTark As String
        Dim tip As Integer
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then SoloInforma = False : Exit Function

        If EUP = "M" Then
            tip = 0
            sTark = "Mesa"
        ElseIf EUP = "B" Then
            tip = 1
            sTark = "Barra"
        ElseIf EUP = "D" Then
            tip = 3
            sTark = "Delivery"
        Else
            tip = 2
            sTark = "Rapida"
        End If
        Try
            myData = New DataTable
            myCommand.Connection = CoN
            ' Unlike AbrirCuentaV there is no lcuenta filter, so every account at the place is
            ' summed together.
            myCommand.CommandText = "select * FROM npedido where lmesa =" & ante & " and ltipoi =" & tip & ";"
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            If myData.Rows.Count = 0 Then
                CN_Close(CoN)
                SoloInforma = False : Exit Function
            Else
                Dim SumaPuesto As Double
                For k As Integer = 0 To myData.Rows.Count - 1

                    ' Type 2 rows are skipped, so when EUP maps to 2 the total is always 0.
                    If Not Val(myData.Rows(k)("ltipoi").ToString) = 2 Then SumaPuesto = SumaPuesto + Reemplazardecimales(myData.Rows(k)("lsubtotal").ToString())
                Next
                CN_Close(CoN)
                Dim mySt As String
                Dim datosw(3) As String
                Dim mes As String
                ' GetDataPlaces_local returns a "|"-separated string. Field 0 is shown as the
                ' client, field 1 under MesoneroName, and field 2 is read as the open flag.
                mes = GetDataPlaces_local(tip, ante)
                ' When mes is empty, datosw keeps its four Nothing elements, which concatenate as
                ' empty text.
                If mes <> "" Then datosw = Split(mes, "|")
                Dim bu = "Abierta por otro equipo"
                ' OrElse skips the field 2 test when mes is empty. A field 2 equal to False marks
                ' the place as free to edit.
                If mes = "" OrElse datosw(2) = False Then bu = "Lista para editar"
                mySt = "Total puesto en " & Mone.ToString & " " & SumaPuesto & vbNewLine & MesoneroName.ToString & ": " & datosw(1) & vbNewLine & "Cliente: " & datosw(0) & vbNewLine & "Estatus de Puesto: " & bu
                ' The title joins the type word chosen above with the place number, for example
                ' "Mesa 5".
                MsgBox(mySt, MsgBoxStyle.Information, sTark & " " & ante)

                SoloInforma = True
            End If

        Catch ex As Exception
            CN_Close(CoN)
            SoloInforma = False
        End Try

    End Function

    ''' <summary>
    ''' Merges lines that share code, price text and columns 10 to 14 into one line with summed
    ''' quantity and subtotal, keeping the order of first appearance. Example: two lines of code A
    ''' at 5.00 with quantities 1 and 2 and subtotals 5.00 and 10.00 become one line with quantity 3
    ''' and subtotal 15.00.
    ''' </summary>
    Friend Sub ReordenarRowsVentas(ByVal objtt As DataGridView)
        If objtt.RowCount <= 1 Then Exit Sub ' no ordenar si no hace falta
        ' The scratch grid is never shown. With AllowUserToAddRows off, RowCount counts only real
        ' rows. It is prepared with eLocal_inicia, the same call AbrirCuentaV uses on
        ' ventas.dbcuenta.
        Dim NewTita As New DataGridView With {.AllowUserToAddRows = False}
        eLocal_inicia(NewTita)
        NewTita.Rows.Clear()

        For o As Integer = 0 To objtt.RowCount - 1 ' buscar items iguales

            ' Quantity (column 0) and subtotal (column 4) are passed for accumulation, not
            ' matching. The description and columns 5 to 9 are not compared, so merged lines keep
            ' the first line's values there.
            Dim encontre As Boolean = CheckiNBuc(NewTita, objtt.Item(1, o).Value, objtt.Item(3, o).Value, objtt.Item(10, o).Value, objtt.Item(11, o).Value, objtt.Item(0, o).Value, objtt.Item(4, o).Value, objtt.Item(12, o).Value, objtt.Item(13, o).Value, objtt.Item(14, o).Value)
            If Not encontre Then
                NewTita.Rows.Add(objtt.Item(0, o).Value, objtt.Item(1, o).Value, objtt.Item(2, o).Value, objtt.Item(3, o).Value, objtt.Item(4, o).Value, objtt.Item(5, o).Value, objtt.Item(6, o).Value, objtt.Item(7, o).Value, objtt.Item(8, o).Value, objtt.Item(9, o).Value, objtt.Item(10, o).Value, objtt.Item(11, o).Value, objtt.Item(12, o).Value, objtt.Item(13, o).Value, objtt.Item(14, o).Value, objtt.Item(15, o).Value)
            End If
        Next
        ' The original grid is rewritten only if the scratch grid received rows.
        If NewTita.RowCount > 0 Then ' si hubiese items mayores 0
            objtt.Rows.Clear() ' limpiar data
            Dim z As Integer = 0
            For z = 0 To NewTita.RowCount - 1 ' cargar items ordenados
                ' Price and subtotal are reformatted to two decimals because CheckiNBuc stores
                ' merged subtotals as Double. The quantity is written back as it stands.
                objtt.Rows.Add(NewTita.Item(0, z).Value, NewTita.Item(1, z).Value, NewTita.Item(2, z).Value, Format(CDbl(NewTita.Item(3, z).Value), "0.00"), Format(CDbl(NewTita.Item(4, z).Value), "0.00"), NewTita.Item(5, z).Value, NewTita.Item(6, z).Value, NewTita.Item(7, z).Value, NewTita.Item(8, z).Value, NewTita.Item(9, z).Value, NewTita.Item(10, z).Value, NewTita.Item(11, z).Value, NewTita.Item(12, z).Value, NewTita.Item(13, z).Value, NewTita.Item(14, z).Value, NewTita.Item(15, z).Value)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Adds cuantos to the quantity and preciol to the subtotal of each line in objt whose code,
    ''' price text and columns 10 to 14 equal the given values. Returns True if any line matched.
    ''' The fields are compared as text, so "5.00" and "5" do not match.
    ''' </summary>
    Private Function CheckiNBuc(ByVal objt As DataGridView, ByVal bfind As String, ByVal precioal As String, ByVal cmd1 As String, ByVal cmd2 As String, ByVal cuantos As Double, ByVal preciol As Double, ByVal ect1 As String, ByVal ect2 As String, ByVal ect3 As String) As Boolean
        Try
            Dim exist As Boolean = False

            For i As Integer = 0 To objt.RowCount - 1

                If bfind = objt.Item(1, i).Value And precioal = CStr(objt.Item(3, i).Value) And cmd1 = CStr(objt.Item(10, i).Value) And cmd2 = CStr(objt.Item(11, i).Value) And ect1 = CStr(objt.Item(12, i).Value) And ect2 = CStr(objt.Item(13, i).Value) And ect3 = CStr(objt.Item(14, i).Value) Then
                    Dim cant As Double = 0
                    Dim canti As Double = 0

                    ' Each cell is updated only if it already holds a number. Otherwise the line
                    ' still counts as a match but keeps its old value.
                    If IsNumeric(objt.Item(0, i).Value) Then objt.Item(0, i).Value = CDbl(objt.Item(0, i).Value) + cuantos
                    If IsNumeric(objt.Item(4, i).Value) Then objt.Item(4, i).Value = CDbl(objt.Item(4, i).Value) + preciol

                    exist = True
                End If
            Next

            Return exist

        Catch ex As Exception
            ' An exception reports no match, so the caller adds the line as a new one.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Advances one counter in correlos and returns its new value, or 0 when the update, connection
    ''' or read fails. Letters a to n select corre1 to corre14, "ñ" selects corre15, and o to s
    ''' select corre16 to corre20.
    ''' </summary>
    Public Function AumentarNumbers(ByVal iSec As Char) As Integer

        LoadSecuencial_Numbers(iSec)
        Dim x As String = Nothing
        Dim correlativo As String = Nothing
        If iSec = "a" Then
            x = "corre1 = corre1 + 1"
            correlativo = "corre1"

        ElseIf iSec = "b" Then
            x = "corre2 = corre2 + 1"
            correlativo = "corre2"

        ElseIf iSec = "c" Then
            x = "corre3 = corre3 + 1"
            correlativo = "corre3"

        ElseIf iSec = "d" Then
            x = "corre4 = corre4 + 1"
            correlativo = "corre4"

        ElseIf iSec = "e" Then
            x = "corre5 = corre5 + 1"
            correlativo = "corre5"

        ElseIf iSec = "f" Then
            x = "corre6 = corre6 + 1"
            correlativo = "corre6"

        ElseIf iSec = "g" Then
            x = "corre7 = corre7 + 1"
            correlativo = "corre7"

        ElseIf iSec = "h" Then
            x = "corre8 = corre8 + 1"
            correlativo = "corre8"

        ElseIf iSec = "i" Then
            x = "corre9 = corre9 + 1"
            correlativo = "corre9"

        ElseIf iSec = "j" Then
            x = "corre10 = corre10 + 1"
            correlativo = "corre10"

        ElseIf iSec = "k" Then
            x = "corre11 = corre11 + 1"
            correlativo = "corre11"

        ElseIf iSec = "l" Then
            x = "corre12 = corre12 + 1"
            correlativo = "corre12"

        ElseIf iSec = "m" Then
            x = "corre13 = corre13 + 1"
            correlativo = "corre13"

        ElseIf iSec = "n" Then
            x = "corre14 = corre14 + 1"
            correlativo = "corre14"

        ElseIf iSec = "ñ" Then
            x = "corre15 = corre15 + 1"
            correlativo = "corre15"

        ElseIf iSec = "o" Then
            x = "corre16 = corre16 + 1"
            correlativo = "corre16"

        ElseIf iSec = "p" Then
            x = "corre17 = corre17 + 1"
            correlativo = "corre17"

        ElseIf iSec = "q" Then
            x = "corre18 = corre18 + 1"
            correlativo = "corre18"

        ElseIf iSec = "r" Then
            x = "corre19 = corre19 + 1"
            correlativo = "corre19"

        ElseIf iSec = "s" Then
            x = "corre20 = corre20 + 1"
            correlativo = "corre20"

        End If
        ' The UPDATE has no WHERE clause, so it applies to every row of correlos; the value is
        ' then read back from the first row by a separate SELECT. Example: iSec "c" with corre3 at
        ' 41 updates it to 42 and returns 42.
        If CrearVarios("UPDATE correlos SET " & x & ";") Then
            If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Return Nothing

            myData = New DataTable
            myCommand.Connection = CoN
            myCommand.CommandText = "select " & correlativo & " FROM correlos;"
            myAdapter.SelectCommand = myCommand
            Try
                myAdapter.Fill(myData)

                ' A NULL column gives empty text, which Val turns into 0.
                Dim iActual As Integer = Val(myData.Rows(0)(correlativo).ToString)
                CN_Close(CoN)

                ' A counter that reads 0 after the increment is set to 1 and 1 is returned. If
                ' that update fails, 0 is returned.
                If iActual = 0 Then
                    If CrearVarios("UPDATE correlos SET " & correlativo & "=1;", 1) Then
                        iActual = 1 : Return iActual
                    Else
                        Return iActual
                    End If
                Else
                    Return iActual
                End If

            Catch ex As Exception
                ' A read failure also returns 0, so the result alone does not tell the failure
                ' paths apart.
                Dim iActual As Integer = 0
                CN_Close(CoN)
                Return iActual
            End Try
        Else
            Return Nothing
        End If
    End Function




End Module
