' Keeps the per-product counters in the productos table in step with reservations, production,
' sales, returns, own use and transfers, and reads one product's stock or cost. Most operations
' have a plain-product form and a combo form. The combo form loads the combo's component rows from
' CombosS into a throwaway DataGridView, multiplies each component's cporc1 by the requested
' quantity, and applies the single-product SQL pattern to each component. Stock checks call
' Get_LocalTry, which caches four stock columns in instance fields that are read right after the
' call. Writes are separate UPDATE statements sent through CrearVarios, or CrearVariosSuc for the
' branch database. Paired Set_ and Des_ methods apply the same amounts with opposite signs, so a
' reversal must repeat the original quantity and location.
Option Strict Off
Imports MySql.Data.MySqlClient
Imports System
Imports System.Data
''' <summary>
''' Methods report their status as an Integer. The value is 1 when done, 2 for a stock shortage
''' where a check runs, and 3 when the connection, the query or an update fails or a combo has no
''' component rows. Methods that guard with Get_LocalTry and leave its Else branch empty return 0,
''' the Integer default, for a code absent from productos or an unreachable database.
''' </summary>
Public Class stock
    ''' <summary>
    ''' Stock figures of the product last found by Get_LocalTry: lexist comes from pexiste and ldep1
    ''' to ldep3 from pdeposito1 to pdeposito3, each rounded to three decimals. They are overwritten
    ''' only on a successful lookup, so after a failed lookup they still hold the previous product's
    ''' values. Read them only right after Get_LocalTry returns True.
    ''' </summary>
    Dim lexist, ldep1, ldep2, ldep3 As Double
    ''' <summary>
    ''' Converts any value, grid cell Objects included, to a string and escapes it with
    ''' MySqlHelper.EscapeString, so quotes and backslashes in a code don't end the single-quoted
    ''' literal it is placed in. Every WHERE clause in the class wraps its code with this.
    ''' </summary>
    Private Shared Function CodigoSql(ByVal valor As Object) As String
        Return MySqlHelper.EscapeString(CStr(valor))
    End Function
    ''' <summary>
    ''' Opens the connection, reads the four stock columns of product laidenti into the instance
    ''' fields, and returns True only when a row is found. A failed connection exits with the
    ''' Boolean default False before the shared command is touched. An empty result or any exception
    ''' from Fill or the conversions also returns False, and every path after the query is prepared
    ''' closes the connection.
    ''' </summary>
    Private Function Get_LocalTry(ByVal laidenti As String) As Boolean
        If Not (ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal)) Then
            Exit Function
        End If
        ' Fill appends to an existing table, so a fresh DataTable is needed for Rows(0) to be this
        ' product's row rather than one left by an earlier query.
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select pexiste,pdeposito1,pdeposito2,pdeposito3 FROM productos where pcode ='" & CodigoSql(laidenti) & "';"
        myAdapter.SelectCommand = myCommand
        Try
            myAdapter.Fill(myData)
            If myData.Rows.Count > 0 Then
                ' Each value goes through ToString and Reemplazardecimales before CDbl, then is
                ' rounded to three decimals. If one column can't be converted, the exception goes
                ' to the Catch and returns False, but the fields assigned before it keep their new
                ' values.
                Me.lexist = Math.Round(CDbl(Reemplazardecimales(myData.Rows(0).Item("pexiste").ToString)), 3)
                Me.ldep1 = Math.Round(CDbl(Reemplazardecimales(myData.Rows(0).Item("pdeposito1").ToString)), 3)
                Me.ldep2 = Math.Round(CDbl(Reemplazardecimales(myData.Rows(0).Item("pdeposito2").ToString)), 3)
                Me.ldep3 = Math.Round(CDbl(Reemplazardecimales(myData.Rows(0).Item("pdeposito3").ToString)), 3)
                CN_Close(CoN)
                Return True
            Else
                CN_Close(CoN)
                Return False
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Checks whether lacantidad of product laIdenti is available at one location: EX compares with
    ''' pexiste, and D1 to D3 with pdeposito1 to pdeposito3. The result starts at 1 and becomes 2
    ''' only when the quantity is strictly larger, so an equal amount counts as enough. An mSitio
    ''' outside these four skips every comparison and stays 1, and a product Get_LocalTry can't find
    ''' gives 3.
    ''' </summary>
    Friend Function Get_ExisteProducts(ByVal laIdenti As String, ByVal lacantidad As Double, ByVal mSitio As String) As Integer
        '3 = NO esta el producto en esta BD
        '2 = Nos supera la cantidad
        '1 = SE Verifican las cantidades con la cantidad requerida
        Get_ExisteProducts = 1
        ' The stock fields are valid only after this call succeeds, which is why every comparison
        ' sits inside it.
        If Get_LocalTry(laIdenti) Then
            If mSitio = "EX" Then
                ' Example: lexist = 4 with lacantidad = 4 keeps 1, while lacantidad = 4.5 makes it
                ' 2.
                If lacantidad > Me.lexist Then
                    Get_ExisteProducts = 2
                End If
            Else
                If mSitio = "D1" Then
                    If lacantidad > Me.ldep1 Then
                        Get_ExisteProducts = 2
                    End If
                Else
                    If mSitio = "D2" Then
                        If lacantidad > Me.ldep2 Then
                            Get_ExisteProducts = 2
                        End If
                    Else
                        If mSitio = "D3" Then
                            If lacantidad > Me.ldep3 Then
                                Get_ExisteProducts = 2
                            End If
                        End If
                    End If
                End If
            End If
        Else
            Get_ExisteProducts = 3
        End If
    End Function

    ''' <summary>
    ''' Checks that every component of combo laIdenti can cover lacantidad units, where each
    ''' component needs its cporc1 times lacantidad. It returns 1 only when the number of passing
    ''' components equals the number of component rows. A short or unknown component, an empty
    ''' recipe or a database error all give 3, so this method never produces the 2 listed below.
    ''' Only EX and D1 are compared; for any other mSitio a component that exists counts as passing.
    ''' Components with pdepaid 4 are checked here too.
    ''' </summary>
    Friend Function Get_ExisteCombos(ByVal laIdenti As String, ByVal lacantidad As Double, ByVal mSitio As String) As Integer
        '3 = NO esta el producto en esta BD
        '2 = Nos supera la cantidad
        '1 = SE Verifican las cantidades con la cantidad requerida
        Dim xContEXIST As Integer
        ' The grid serves only as an in-memory table of component rows and is never shown.
        Dim dGvCombos As DataGridView
        Dim mREquerido As Double
        Dim mEstado As Integer
        If Not (ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal)) Then
            Get_ExisteCombos = 3
            Exit Function
        End If
        dGvCombos = New DataGridView
        ' Disabling AllowUserToAddRows keeps the grid from holding the extra new-row placeholder.
        ' RowCount then equals the number of component rows, which the final count comparison
        ' relies on.
        dGvCombos.AllowUserToAddRows = False
        dGvCombos.Columns.Clear()
        dGvCombos.Rows.Clear()

        ' Cells are read by position, not by header text. Column 0 receives cporc1, used as the
        ' component quantity per combo unit. Column 1 receives ccode2, the component code, column
        ' 2 ccosto, column 3 cventa1 and column 4 pdepaid.
        dGvCombos.Columns.Add(0, "Cantidad")
        dGvCombos.Columns.Add(1, "Codigo")
        dGvCombos.Columns.Add(2, "Costo")
        dGvCombos.Columns.Add(3, "s total")
        dGvCombos.Columns.Add(4, "Tipo")
        myData = New DataTable
        myCommand.Connection = CoN
        ' Components are the CombosS rows whose ccode1 is the combo code, returned in ccode2
        ' order, which is also the order they are processed in.
        myCommand.CommandText = "select ccode2, ccosto, cventa1, cporc1, pdepaid FROM CombosS where ccode1 ='" & CodigoSql(laIdenti) & "' order by ccode2 asc;"
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            dGvCombos.Rows.Clear()
            If myData.Rows.Count > 0 Then
                For i As Integer = 0 To myData.Rows.Count - 1
                    ' Values are stored as text; the numeric ones pass through Reemplazardecimales
                    ' here and are converted with CDbl when used.
                    dGvCombos.Rows.Add(Reemplazardecimales(myData.Rows(i).Item("cporc1").ToString),
                                       myData.Rows(i).Item("ccode2").ToString,
                                       Reemplazardecimales(myData.Rows(i).Item("ccosto").ToString),
                                       Reemplazardecimales(myData.Rows(i).Item("cventa1").ToString),
                                       myData.Rows(i).Item("pdepaid").ToString)
                Next
                ' The connection is closed before the component loop because Get_LocalTry opens
                ' and closes its own connection for every component.
                CN_Close(CoN)
            Else
                CN_Close(CoN)
                ' A combo with no component rows can't be checked and is reported as 3.
                Get_ExisteCombos = 3
                Exit Function
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Get_ExisteCombos = 3
            Exit Function
        End Try
        mREquerido = 0
        For ixo As Integer = 0 To dGvCombos.RowCount - 1
            ' Example: cporc1 = 2 and lacantidad = 3 give mREquerido = 6, which is compared with
            ' pexiste for EX or pdeposito1 for D1.
            mREquerido = (CDbl(dGvCombos.Item(0, ixo).Value) * lacantidad)
            mEstado = 1
            ' The cell's Object value is passed as the String code through Option Strict Off
            ' conversion. mEstado is reset to 1 for each component, and 3 marks a component
            ' missing from productos.
            If Get_LocalTry(dGvCombos.Item(1, ixo).Value) Then
                If mSitio = "EX" Then
                    If mREquerido > Me.lexist Then
                        mEstado = 2
                    End If
                Else
                    If mSitio = "D1" Then
                        If mREquerido > Me.ldep1 Then
                            mEstado = 2
                        End If
                    End If
                End If
            Else
                mEstado = 3
            End If
            If mEstado = 1 Then
                xContEXIST += 1
            End If
        Next
        ' Example: three components with two passing give 2 of 3, so control falls through to 3.
        ' An empty recipe never reaches this test because it has already returned.
        If xContEXIST = dGvCombos.RowCount Then
            Get_ExisteCombos = 1
            Exit Function
        End If
        Get_ExisteCombos = 3
    End Function

    ''' <summary>
    ''' Returns pcosto of product laidenti rounded to three decimals. A missing product leaves
    ''' tempCan at its default and so returns 0, the same as a failed connection or an exception.
    ''' Callers can't tell these cases from a real cost of 0.
    ''' </summary>
    Friend Function Get_PcostoProducto(ByVal laidenti As String) As Double
        If Not (ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal)) Then
            Get_PcostoProducto = 0
            Exit Function
        End If
        myData = New DataTable
        Dim tempCan As Double
        myCommand.Connection = CoN
        myCommand.CommandText = "select pcosto FROM productos where pcode ='" & CodigoSql(laidenti) & "';"
        myAdapter.SelectCommand = myCommand
        Try
            myAdapter.Fill(myData)
            If myData.Rows.Count > 0 Then
                tempCan = Math.Round(CDbl(Reemplazardecimales(myData.Rows(0).Item("pcosto").ToString)), 3)
            End If
            CN_Close(CoN)
            Get_PcostoProducto = tempCan
        Catch ex As Exception
            CN_Close(CoN)
            Get_PcostoProducto = 0
        End Try
    End Function

    ''' <summary>
    ''' Returns 1 when scode laIdenti exists in servicios and 0 otherwise. A failed connection exits
    ''' with the Integer default, which is also 0, and a query exception is reported as 0 as well.
    ''' </summary>
    Friend Function Get_ExisteServicios(ByVal laIdenti As String) As Integer
        If Not (ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal)) Then
            Exit Function
        End If
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select scode FROM servicios where scode='" & CodigoSql(laIdenti) & "';"
        myAdapter.SelectCommand = myCommand
        Try
            myAdapter.Fill(myData)
            If myData.Rows.Count > 0 Then
                CN_Close(CoN)
                Return 1
            Else
                CN_Close(CoN)
                Return 0
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Follows Get_PcostoProducto but reads scosto from servicios. It returns the cost rounded to
    ''' three decimals, or 0 for a missing service, a failed connection or an exception.
    ''' </summary>
    Friend Function Get_PcostoServicio(ByVal laidenti As String) As Double
        If Not (ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal)) Then
            Get_PcostoServicio = 0
            Exit Function
        End If
        myData = New DataTable
        Dim tempCan As Double
        myCommand.Connection = CoN
        myCommand.CommandText = "select scosto FROM servicios where scode ='" & CodigoSql(laidenti) & "';"
        myAdapter.SelectCommand = myCommand
        Try
            myAdapter.Fill(myData)
            If myData.Rows.Count > 0 Then
                tempCan = Math.Round(CDbl(Reemplazardecimales(myData.Rows(0).Item("scosto").ToString)), 3)
            End If
            CN_Close(CoN)
            Get_PcostoServicio = tempCan
        Catch ex As Exception
            CN_Close(CoN)
            Get_PcostoServicio = 0
        End Try
    End Function

    ''' <summary>
    ''' Reserves lacantidad of a product by subtracting it from the chosen stock column and adding
    ''' it to pcomprometido in one UPDATE. FromWhere 1, 2 or 3 selects pdeposito1 to pdeposito3, and
    ''' any other value selects pexiste. Unless SinExistencia is True, a quantity above the cached
    ''' stock returns 2 before anything is written. Example: ldep1 = 5, lacantidad = 7 and FromWhere
    ''' = 1 return 2; with SinExistencia True the update still runs and subtracts 7 from pdeposito1.
    ''' </summary>
    Friend Function Set_Comprometer(ByVal laIdenti As String, ByVal lacantidad As Double, ByVal FromWhere As Short, Optional ByVal SinExistencia As Boolean = False) As Integer
        If Get_LocalTry(laIdenti) Then
            Dim campoSTock As String
            If FromWhere = 1 Then
                ' The check uses the figures Get_LocalTry has just read, while the UPDATE
                ' subtracts from whatever value the database holds when the statement runs.
                If lacantidad > Me.ldep1 And Not SinExistencia Then Return 2
                ' campoSTock holds only the start of the assignment, and the statement completes
                ' it. For example, 'pdeposito1 = pdeposito1' followed by ' - ' and '7' becomes
                ' pdeposito1 = pdeposito1 - 7.
                campoSTock = "pdeposito1 = pdeposito1"
            ElseIf FromWhere = 2 Then
                If lacantidad > Me.ldep2 And Not SinExistencia Then Return 2
                campoSTock = "pdeposito2 = pdeposito2"
            ElseIf FromWhere = 3 Then
                If lacantidad > Me.ldep3 And Not SinExistencia Then Return 2
                campoSTock = "pdeposito3 = pdeposito3"
            Else
                If lacantidad > Me.lexist And Not SinExistencia Then Return 2
                campoSTock = "pexiste = pexiste"
            End If

            ' Under Option Strict Off, the Double from Math.Round becomes text in the current
            ' culture. Replacing commas with dots keeps the SQL number valid where the decimal
            ' separator is a comma, so 2,5 becomes 2.5. The same rounded amount goes to both
            ' columns, so the sum of that stock column and pcomprometido stays unchanged.
            If CrearVarios("UPDATE productos SET " & campoSTock & " - " & Replace(Math.Round(lacantidad, 3), ",", ".") &
                       ", pcomprometido = pcomprometido + " & Replace(Math.Round(lacantidad, 3), ",", ".") &
                       " WHERE pcode ='" & CodigoSql(laIdenti) & "';") Then
                Return 1
            Else
                Return 3
            End If
        Else

        End If
    End Function
    ''' <summary>
    ''' Undoes Set_Comprometer by adding lacantidad back to the chosen stock column and subtracting
    ''' it from pcomprometido. It reads nothing first and checks no stock. It must receive the same
    ''' quantity and FromWhere as the reservation it cancels, or the amount lands in a different
    ''' column.
    ''' </summary>
    Friend Function Des_Comprometer(ByVal laIdenti As String, ByVal lacantidad As Double, ByVal FromWhere As Short) As Integer
        Dim campoSTock As String
        If FromWhere = 1 Then
            campoSTock = "pdeposito1 = pdeposito1"
        ElseIf FromWhere = 2 Then
            campoSTock = "pdeposito2 = pdeposito2"
        ElseIf FromWhere = 3 Then
            campoSTock = "pdeposito3 = pdeposito3"
        Else
            campoSTock = "pexiste = pexiste"
        End If
        If CrearVarios("UPDATE productos SET " & campoSTock & " + " & Replace(Math.Round(lacantidad, 3), ",", ".") &
                       ", pcomprometido = pcomprometido - " & Replace(Math.Round(lacantidad, 3), ",", ".") &
                       " WHERE pcode ='" & CodigoSql(laIdenti) & "';") Then
            Return 1
        Else
            Return 3
        End If
    End Function
    ''' <summary>
    ''' Reserves lacantidad units of a combo by reserving each component's share at the chosen
    ''' location. It then adds lacantidad to the combo's own pcomprometido without touching the
    ''' combo's stock columns. All components are validated before any write, so a shortage returns
    ''' 2 with nothing changed.
    ''' </summary>
    Friend Function Set_ComBO_Comprometer(ByVal laIdenti As String, ByVal lacantidad As Double,
                                            ByVal FromWhere As Short, Optional ByVal SinExistencia As Boolean = False) As Integer
        ' 1 = procesado con exito
        ' 2 = no es posible comprometer debido a las cantidades en un deposito
        ' 3 = Problemas en base de datos
        Dim dGvCombos As DataGridView
        Dim i, xMainI As Integer
        Dim EXISTEPROBLEM As Boolean = False
        Dim Existencia As Double
        Dim tcampo As String
        ' This connection serves the CombosS query and is closed as soon as the grid is filled.
        If Not (ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal)) Then
            Return 3
        End If
        dGvCombos = New DataGridView
        dGvCombos.AllowUserToAddRows = False
        dGvCombos.Columns.Clear()
        dGvCombos.Rows.Clear()

        dGvCombos.Columns.Add(0, "Cantidad")
        dGvCombos.Columns.Add(1, "Codigo")
        dGvCombos.Columns.Add(2, "Costo")
        dGvCombos.Columns.Add(3, "s total")
        dGvCombos.Columns.Add(4, "Tipo")
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select ccode2, ccosto, cventa1, cporc1, pdepaid FROM CombosS where ccode1 ='" & CodigoSql(laIdenti) & "' order by ccode2 asc;"
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            dGvCombos.Rows.Clear()
            If myData.Rows.Count > 0 Then
                For i = 0 To myData.Rows.Count - 1
                    dGvCombos.Rows.Add(Reemplazardecimales(myData.Rows(i).Item("cporc1").ToString),
                                       myData.Rows(i).Item("ccode2").ToString,
                                       Reemplazardecimales(myData.Rows(i).Item("ccosto").ToString),
                                       Reemplazardecimales(myData.Rows(i).Item("cventa1").ToString),
                                       myData.Rows(i).Item("pdepaid").ToString)
                Next
                CN_Close(CoN)
            Else
                CN_Close(CoN)
                Return 3
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Return 3
        End Try
        EXISTEPROBLEM = False

        ' First pass: components whose pdepaid is 4 are skipped. A component missing from
        ' productos is also skipped without raising a problem, because Get_LocalTry returns False
        ' and no comparison runs. Example: cporc1 = 0.5, lacantidad = 6, FromWhere = 2 and ldep2 =
        ' 2 give 3 > 2, so EXISTEPROBLEM becomes True.
        For i = 0 To dGvCombos.RowCount - 1
            If Not (Val(dGvCombos.Item(4, i).Value) = 4) Then
                If Get_LocalTry(dGvCombos.Item(1, i).Value) Then
                    If FromWhere = 1 Then
                        Existencia = Me.ldep1
                    ElseIf FromWhere = 2 Then
                        Existencia = Me.ldep2
                    ElseIf FromWhere = 3 Then
                        Existencia = Me.ldep3
                    Else
                        Existencia = Me.lexist
                    End If
                    If (CDbl(dGvCombos.Item(0, i).Value) * lacantidad > Existencia) And Not SinExistencia Then
                        EXISTEPROBLEM = True
                    End If
                End If
            End If
        Next
        If EXISTEPROBLEM = True Then
            Return 2
        End If

        xMainI = 0
        For i = 0 To dGvCombos.RowCount - 1
            ' Val turns the pdepaid text into a Double, and under Option Strict Off the literal
            ' "4" is converted to a number, so this is the same test as in the first pass. Type-4
            ' rows are counted as done without an update, so they don't keep xMainI from reaching
            ' RowCount.
            If Val(dGvCombos.Item(4, i).Value) = "4" Then
                xMainI = xMainI + 1
            Else
                If FromWhere = 1 Then
                    tcampo = "pdeposito1 = pdeposito1"
                ElseIf FromWhere = 2 Then
                    tcampo = "pdeposito2 = pdeposito2"
                ElseIf FromWhere = 3 Then
                    tcampo = "pdeposito3 = pdeposito3"
                Else
                    tcampo = "pexiste = pexiste"
                End If
                ' Each component is a separate UPDATE. If one fails, the loop goes on, components
                ' already updated stay changed, and the count falls short, so the method returns
                ' 3.
                If CrearVarios("UPDATE productos SET " & tcampo & " - " & Replace(Math.Round(CDbl(dGvCombos.Item(0, i).Value) * lacantidad, 3), ",", ".") &
                    ", pcomprometido = pcomprometido + " & Replace(Math.Round(CDbl(dGvCombos.Item(0, i).Value) * lacantidad, 3), ",", ".") &
                    " WHERE pcode ='" & CodigoSql(dGvCombos.Item(1, i).Value) & "';") Then
                    xMainI = xMainI + 1
                End If
            End If
        Next
        If xMainI = dGvCombos.RowCount Then
            dGvCombos.Dispose()
            ' The combo's own pcomprometido is raised only after every row has counted. The result
            ' of this last CrearVarios isn't checked, so 1 is returned either way.
            CrearVarios("UPDATE productos SET pcomprometido = pcomprometido + " & Replace(Math.Round(lacantidad, 3), ",", ".") &
                   " WHERE pcode ='" & CodigoSql(laIdenti) & "';")
            Return 1
        Else
            dGvCombos.Dispose()
            Return 3
        End If
    End Function

    ''' <summary>
    ''' Reverses Set_ComBO_Comprometer. For each component not of type 4, it adds cporc1 ×
    ''' lacantidad back to the chosen stock column and subtracts it from pcomprometido, then lowers
    ''' the combo's pcomprometido by lacantidad. No stock check is done.
    ''' </summary>
    Friend Function Des_ComBO_Comprometer(ByVal laIdenti As String, ByVal lacantidad As Double,
                                           ByVal FromWhere As Short, Optional ByVal SinExistencia As Boolean = False) As Integer
        Dim dGvCombos As DataGridView
        Dim i, xMainI As Integer
        Dim tcampo As String
        If Not (ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal)) Then
            Return 3
        End If
        dGvCombos = New DataGridView
        dGvCombos.AllowUserToAddRows = False
        dGvCombos.Columns.Clear()
        dGvCombos.Rows.Clear()

        dGvCombos.Columns.Add(0, "Cantidad")
        dGvCombos.Columns.Add(1, "Codigo")
        dGvCombos.Columns.Add(2, "Costo")
        dGvCombos.Columns.Add(3, "s total")
        dGvCombos.Columns.Add(4, "Tipo")
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select ccode2, ccosto, cventa1, cporc1, pdepaid FROM CombosS where ccode1 ='" & CodigoSql(laIdenti) & "' order by ccode2 asc;"
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            dGvCombos.Rows.Clear()
            If myData.Rows.Count > 0 Then
                For i = 0 To myData.Rows.Count - 1
                    dGvCombos.Rows.Add(Reemplazardecimales(myData.Rows(i).Item("cporc1").ToString),
                                       myData.Rows(i).Item("ccode2").ToString,
                                       Reemplazardecimales(myData.Rows(i).Item("ccosto").ToString),
                                       Reemplazardecimales(myData.Rows(i).Item("cventa1").ToString),
                                       myData.Rows(i).Item("pdepaid").ToString)
                Next
                CN_Close(CoN)
            Else
                CN_Close(CoN)
                Return 3
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Return 3
        End Try
        ' The FromWhere mapping and the rounding match the reservation, so equal arguments give
        ' exactly opposite changes. Example: cporc1 = 1.25 and lacantidad = 3 put 3.75 back.
        xMainI = 0
        For i = 0 To dGvCombos.RowCount - 1
            If Val(dGvCombos.Item(4, i).Value) = "4" Then
                xMainI = xMainI + 1
            Else
                If FromWhere = 1 Then
                    tcampo = "pdeposito1 = pdeposito1"
                ElseIf FromWhere = 2 Then
                    tcampo = "pdeposito2 = pdeposito2"
                ElseIf FromWhere = 3 Then
                    tcampo = "pdeposito3 = pdeposito3"
                Else
                    tcampo = "pexiste = pexiste"
                End If

                If CrearVarios("UPDATE productos SET " & tcampo & " + " & Replace(Math.Round(CDbl(dGvCombos.Item(0, i).Value) * lacantidad, 3), ",", ".") &
                       ", pcomprometido = pcomprometido - " & Replace(Math.Round(CDbl(dGvCombos.Item(0, i).Value) * lacantidad, 3), ",", ".") &
                       " WHERE pcode ='" & CodigoSql(dGvCombos.Item(1, i).Value) & "';") Then
                    xMainI = xMainI + 1
                End If
            End If
        Next
        If xMainI = dGvCombos.RowCount Then
            dGvCombos.Dispose()
            ' The combo row is changed only when every component counted, and the result of this
            ' update isn't checked before returning 1.
            CrearVarios("UPDATE productos SET pcomprometido = pcomprometido - " & Replace(Math.Round(lacantidad, 3), ",", ".") &
                 " WHERE pcode ='" & CodigoSql(laIdenti) & "';")
            Return 1
        Else
            dGvCombos.Dispose()
            Return 3
        End If
    End Function

    ''' <summary>
    ''' Starts production use of a product by moving lacantidad from the chosen stock column to
    ''' pproduce. It uses the same FromWhere mapping, stock check and SinExistencia override as
    ''' Set_Comprometer. It returns 2 on a shortage, 1 on a successful update, 3 if the update fails
    ''' and 0 when Get_LocalTry fails.
    ''' </summary>
    Friend Function Set_ProducirINI(ByVal laIdenti As String, ByVal lacantidad As Double, ByVal FromWhere As Short, Optional ByVal SinExistencia As Boolean = False) As Integer
        If Get_LocalTry(laIdenti) Then
            Dim campoSTock As String
            If FromWhere = 1 Then
                If lacantidad > Me.ldep1 And Not SinExistencia Then Return 2
                campoSTock = "pdeposito1 = pdeposito1"
            ElseIf FromWhere = 2 Then
                If lacantidad > Me.ldep2 And Not SinExistencia Then Return 2
                campoSTock = "pdeposito2 = pdeposito2"
            ElseIf FromWhere = 3 Then
                If lacantidad > Me.ldep3 And Not SinExistencia Then Return 2
                campoSTock = "pdeposito3 = pdeposito3"
            Else
                If lacantidad > Me.lexist And Not SinExistencia Then Return 2
                campoSTock = "pexiste = pexiste"
            End If
            ' pproduce holds the quantity taken out for production until Set_ProducirFIN moves it
            ' to pproducido or Des_ProducirINI returns it to stock.
            If CrearVarios("UPDATE productos SET " & campoSTock & "-" & Replace(Math.Round(lacantidad, 3), ",", ".") & ",pproduce=pproduce + " & Replace(Math.Round(lacantidad, 3), ",", ".") & " WHERE pcode='" & CodigoSql(laIdenti) & "';") Then
                Return 1
            Else
                Return 3
            End If
        Else

        End If
    End Function

    ''' <summary>
    ''' Returns lacantidad from pproduce to the chosen stock column. There is no lookup or check, so
    ''' it needs the arguments of the Set_ProducirINI call it reverses.
    ''' </summary>
    Friend Function Des_ProducirINI(ByVal laIdenti As String, ByVal lacantidad As Double, ByVal FromWhere As Short) As Integer
        Dim campoSTock As String
        If FromWhere = 1 Then
            campoSTock = "pdeposito1 = pdeposito1"
        ElseIf FromWhere = 2 Then
            campoSTock = "pdeposito2 = pdeposito2"
        ElseIf FromWhere = 3 Then
            campoSTock = "pdeposito3 = pdeposito3"
        Else
            campoSTock = "pexiste = pexiste"
        End If
        If CrearVarios("UPDATE productos SET " & campoSTock & "+" & Replace(Math.Round(lacantidad, 3), ",", ".") & ",pproduce=pproduce-" & Replace(Math.Round(lacantidad, 3), ",", ".") &
                       " WHERE pcode='" & CodigoSql(laIdenti) & "';") Then
            Return 1
        Else
            Return 3
        End If
    End Function

    ''' <summary>
    ''' Combo form of Set_ProducirINI. It first checks every component not of type 4, returning 2 on
    ''' any shortage unless SinExistencia is True. It then moves cporc1 × lacantidad of each from
    ''' the chosen stock column to pproduce. Unlike Set_ComBO_Comprometer, nothing is written to the
    ''' combo's own row.
    ''' </summary>
    Friend Function Set_ComBO_ProducirINI(ByVal laIdenti As String, ByVal lacantidad As Double,
                                            ByVal FromWhere As Short, Optional ByVal SinExistencia As Boolean = False) As Integer
        ' 1 = procesado con exito
        ' 2 = no es posible comprometer debido a las cantidades en un deposito
        ' 3 = Problemas en base de datos
        Dim dGvCombos As DataGridView
        Dim i, xMainI As Integer
        Dim EXISTEPROBLEM As Boolean = False
        Dim Existencia As Double
        Dim tcampo As String
        If Not (ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal)) Then
            Return 3
        End If
        dGvCombos = New DataGridView
        dGvCombos.AllowUserToAddRows = False
        dGvCombos.Columns.Clear()
        dGvCombos.Rows.Clear()

        dGvCombos.Columns.Add(0, "Cantidad")
        dGvCombos.Columns.Add(1, "Codigo")
        dGvCombos.Columns.Add(2, "Costo")
        dGvCombos.Columns.Add(3, "s total")
        dGvCombos.Columns.Add(4, "Tipo")
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select ccode2, ccosto, cventa1, cporc1, pdepaid FROM CombosS where ccode1 ='" & CodigoSql(laIdenti) & "' order by ccode2 asc;"
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            dGvCombos.Rows.Clear()
            If myData.Rows.Count > 0 Then
                For i = 0 To myData.Rows.Count - 1
                    dGvCombos.Rows.Add(Reemplazardecimales(myData.Rows(i).Item("cporc1").ToString),
                                           myData.Rows(i).Item("ccode2").ToString,
                                           Reemplazardecimales(myData.Rows(i).Item("ccosto").ToString),
                                           Reemplazardecimales(myData.Rows(i).Item("cventa1").ToString),
                                           myData.Rows(i).Item("pdepaid").ToString)
                Next
                CN_Close(CoN)
            Else
                CN_Close(CoN)
                Return 3
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Return 3
        End Try
        EXISTEPROBLEM = False

        ' This validation pass is identical to Set_ComBO_Comprometer's: type-4 rows and components
        ' missing from productos are not compared.
        For i = 0 To dGvCombos.RowCount - 1
            If Not (Val(dGvCombos.Item(4, i).Value) = 4) Then
                If Get_LocalTry(dGvCombos.Item(1, i).Value) Then
                    If FromWhere = 1 Then
                        Existencia = Me.ldep1
                    ElseIf FromWhere = 2 Then
                        Existencia = Me.ldep2
                    ElseIf FromWhere = 3 Then
                        Existencia = Me.ldep3
                    Else
                        Existencia = Me.lexist
                    End If
                    If (CDbl(dGvCombos.Item(0, i).Value) * lacantidad > Existencia) And Not SinExistencia Then
                        EXISTEPROBLEM = True
                    End If
                End If
            End If
        Next
        If EXISTEPROBLEM = True Then
            Return 2
        End If

        xMainI = 0
        For i = 0 To dGvCombos.RowCount - 1
            If Val(dGvCombos.Item(4, i).Value) = "4" Then
                xMainI = xMainI + 1
            Else
                If FromWhere = 1 Then
                    tcampo = "pdeposito1=pdeposito1"
                ElseIf FromWhere = 2 Then
                    tcampo = "pdeposito2=pdeposito2"
                ElseIf FromWhere = 3 Then
                    tcampo = "pdeposito3=pdeposito3"
                Else
                    tcampo = "pexiste=pexiste"
                End If

                ' Example: cporc1 = 0.2 and lacantidad = 10 subtract 2 from the component's stock
                ' column and add 2 to its pproduce.
                If CrearVarios("UPDATE productos SET " & tcampo & "-" & Replace(Math.Round(CDbl(dGvCombos.Item(0, i).Value) * lacantidad, 3), ",", ".") & ",pproduce=pproduce+" & Replace(Math.Round(CDbl(dGvCombos.Item(0, i).Value) * lacantidad, 3), ",", ".") &
                    " WHERE pcode='" & CodigoSql(dGvCombos.Item(1, i).Value) & "';") Then
                    xMainI = xMainI + 1
                End If
            End If
        Next
        If xMainI = dGvCombos.RowCount Then
            dGvCombos.Dispose()
            Return 1
        Else
            dGvCombos.Dispose()
            Return 3
        End If
    End Function

    ''' <summary>
    ''' Reverses Set_ComBO_ProducirINI per component by moving cporc1 × lacantidad from pproduce
    ''' back to the chosen stock column. Type-4 rows are counted without change, and the combo row
    ''' itself isn't touched.
    ''' </summary>
    Friend Function Des_ComBO_ProducirINI(ByVal laIdenti As String, ByVal lacantidad As Double,
                                           ByVal FromWhere As Short, Optional ByVal SinExistencia As Boolean = False) As Integer
        Dim dGvCombos As DataGridView
        Dim i, xMainI As Integer
        Dim tcampo As String
        If Not (ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal)) Then
            Return 3
        End If
        dGvCombos = New DataGridView
        dGvCombos.AllowUserToAddRows = False
        dGvCombos.Columns.Clear()
        dGvCombos.Rows.Clear()

        dGvCombos.Columns.Add(0, "Cantidad")
        dGvCombos.Columns.Add(1, "Codigo")
        dGvCombos.Columns.Add(2, "Costo")
        dGvCombos.Columns.Add(3, "s total")
        dGvCombos.Columns.Add(4, "Tipo")
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select ccode2, ccosto, cventa1, cporc1, pdepaid FROM CombosS where ccode1 ='" & CodigoSql(laIdenti) & "' order by ccode2 asc;"
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            dGvCombos.Rows.Clear()
            If myData.Rows.Count > 0 Then
                For i = 0 To myData.Rows.Count - 1
                    dGvCombos.Rows.Add(Reemplazardecimales(myData.Rows(i).Item("cporc1").ToString),
                                           myData.Rows(i).Item("ccode2").ToString,
                                           Reemplazardecimales(myData.Rows(i).Item("ccosto").ToString),
                                           Reemplazardecimales(myData.Rows(i).Item("cventa1").ToString),
                                           myData.Rows(i).Item("pdepaid").ToString)
                Next
                CN_Close(CoN)
            Else
                CN_Close(CoN)
                Return 3
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Return 3
        End Try
        xMainI = 0
        For i = 0 To dGvCombos.RowCount - 1
            If Val(dGvCombos.Item(4, i).Value) = "4" Then
                xMainI = xMainI + 1
            Else
                If FromWhere = 1 Then
                    tcampo = "pdeposito1 = pdeposito1"
                ElseIf FromWhere = 2 Then
                    tcampo = "pdeposito2 = pdeposito2"
                ElseIf FromWhere = 3 Then
                    tcampo = "pdeposito3 = pdeposito3"
                Else
                    tcampo = "pexiste = pexiste"
                End If
                If CrearVarios("UPDATE productos SET " & tcampo & "+" & Replace(Math.Round(CDbl(dGvCombos.Item(0, i).Value) * lacantidad, 3), ",", ".") &
                       ",pproduce=pproduce-" & Replace(Math.Round(CDbl(dGvCombos.Item(0, i).Value) * lacantidad, 3), ",", ".") &
                       " WHERE pcode='" & CodigoSql(dGvCombos.Item(1, i).Value) & "';") Then
                    xMainI = xMainI + 1
                End If
            End If
        Next
        ' Returning 1 requires every row to be counted; a failed UPDATE leaves the others applied
        ' and gives 3.
        If xMainI = dGvCombos.RowCount Then
            dGvCombos.Dispose()
            Return 1
        Else
            dGvCombos.Dispose()
            Return 3
        End If
    End Function

    ''' <summary>
    ''' Finishes production of lacantidad. It takes the quantity out of pproduce, adds it to
    ''' pproducido, and adds lacostouni × lacantidad rounded to decTot decimals to ptotalproducido,
    ''' then writes a history line. Get_LocalTry serves only as an existence test here; its stock
    ''' figures aren't used. Example: lacantidad = 4 and lacostouni = 2.5 add 10 to ptotalproducido.
    ''' </summary>
    Friend Function Set_ProducirFIN(ByVal laIdenti As String, ByVal lacantidad As Double, ByVal lacostouni As Double, ByVal ldetproduce As String) As Integer
        If Get_LocalTry(laIdenti) Then
            If CrearVarios("UPDATE productos SET pproduce=pproduce-" & Replace(Math.Round(lacantidad, 3), ",", ".") &
                           ",pproducido=pproducido+" & Replace(Math.Round(lacantidad, 3), ",", ".") &
                           ",ptotalproducido=ptotalproducido+" & Replace(Math.Round((lacostouni * lacantidad), decTot), ",", ".") &
                           " WHERE pcode='" & CodigoSql(laIdenti) & "';") Then
                ' The history line is written only after the UPDATE succeeds, with the date taken
                ' from main.lblfecaja.Text. Quantity and value go in the sixth and seventh
                ' arguments, the slots sales use; returns use the fourth and fifth.
                Hist_comprasSave(main.lblfecaja.Text, "", "Uso en producción " & ldetproduce, 0, 0, Math.Round(lacantidad, 3), Math.Round((lacostouni * lacantidad), decTot), laIdenti)
                Return 1
            Else
                Return 3
            End If
        Else

        End If

    End Function
    ''' <summary>
    ''' Finishes production for each component not of type 4. The quantity is cporc1 × lacantidad
    ''' rounded to three decimals, and the value is the component's ccosto times that quantity.
    ''' Example: cporc1 = 0.5, lacantidad = 4 and ccosto = 10 give 2 units and add 20 to
    ''' ptotalproducido.
    ''' </summary>
    Friend Function Set_ComBO_ProducirFIN(ByVal laIdenti As String, ByVal lacantidad As Double, ByVal ldetproduce As String) As Integer
        Dim dGvCombos As DataGridView
        Dim i, xMainI As Integer
        Dim CantidadNeeded As Double

        If Not (ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal)) Then
            Return 3
        End If
        dGvCombos = New DataGridView
        dGvCombos.AllowUserToAddRows = False
        dGvCombos.Columns.Clear()
        dGvCombos.Rows.Clear()

        dGvCombos.Columns.Add(0, "Cantidad")
        dGvCombos.Columns.Add(1, "Codigo")
        dGvCombos.Columns.Add(2, "Costo")
        dGvCombos.Columns.Add(3, "s total")
        dGvCombos.Columns.Add(4, "Tipo")
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select ccode2, ccosto, cventa1, cporc1, pdepaid FROM CombosS where ccode1 ='" & CodigoSql(laIdenti) & "' order by ccode2 asc;"
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            dGvCombos.Rows.Clear()
            If myData.Rows.Count > 0 Then
                For i = 0 To myData.Rows.Count - 1
                    dGvCombos.Rows.Add(Reemplazardecimales(myData.Rows(i).Item("cporc1").ToString),
                                           myData.Rows(i).Item("ccode2").ToString,
                                           Reemplazardecimales(myData.Rows(i).Item("ccosto").ToString),
                                           Reemplazardecimales(myData.Rows(i).Item("cventa1").ToString),
                                           myData.Rows(i).Item("pdepaid").ToString)
                Next
                CN_Close(CoN)
            Else
                CN_Close(CoN)
                Return 3
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Return 3
        End Try
        xMainI = 0
        For i = 0 To dGvCombos.RowCount - 1
            If Val(dGvCombos.Item(4, i).Value) = "4" Then
                xMainI = xMainI + 1
            Else
                ' Rounding once here makes the UPDATE, the value and the history line all use the
                ' same quantity.
                CantidadNeeded = Math.Round(CDbl(dGvCombos.Item(0, i).Value) * lacantidad, 3)
                If CrearVarios("UPDATE productos SET pproduce=pproduce-" & Replace(CantidadNeeded, ",", ".") &
                       ",pproducido=pproducido+" & Replace(CantidadNeeded, ",", ".") &
                       ",ptotalproducido=ptotalproducido+" & Replace(Math.Round((CDbl(dGvCombos.Item(2, i).Value) * CantidadNeeded), decTot), ",", ".") &
                       " WHERE pcode='" & CodigoSql(dGvCombos.Item(1, i).Value) & "';") Then
                    ' The history line carries the component's quantity and value but the combo
                    ' code laIdenti, not the component code.
                    Hist_comprasSave(main.lblfecaja.Text, "", "Uso en producción " & ldetproduce, 0, 0, CantidadNeeded, Math.Round((CDbl(dGvCombos.Item(2, i).Value) * CantidadNeeded), decTot), laIdenti)
                    xMainI = xMainI + 1
                End If
            End If
        Next
        If xMainI = dGvCombos.RowCount Then
            dGvCombos.Dispose()
            Return 1
        Else
            dGvCombos.Dispose()
            Return 3
        End If
    End Function

    ''' <summary>
    ''' Records the sale of lacantidad of a product. It lowers pcomprometido, raises psalidasx,
    ''' ptotalsalidas, phoy and ptotalhoy, and sets pfechav to the date in main.lblfecaja. No stock
    ''' column is touched; the subtraction from pcomprometido matches the stock that Set_Comprometer
    ''' moved there.
    ''' </summary>
    Friend Function Set_Vender(ByVal laIdenti As String, ByVal lacantidad As Double, ByVal VendidoEnBs As Double) As Integer
        ' The literal code SERVICIO marks a line with no stock and reports success without any
        ' update.
        If laIdenti = "SERVICIO" Then
            Return 1
        End If
        ' ptotalhoy is always rounded to 2 decimals while ptotalsalidas uses decTot, so the two
        ' can differ in precision.
        If CrearVarios("UPDATE productos SET pcomprometido = pcomprometido -" & Replace(Math.Round(lacantidad, 3), ",", ".") &
                       ",psalidasx=psalidasx + " & Replace(Math.Round(lacantidad, 3), ",", ".") &
                       ",ptotalsalidas = ptotalsalidas + " & Replace(Math.Round(VendidoEnBs, decTot), ",", ".") &
                       ",pfechav='" & main.lblfecaja.Text & "'" &
                       ",phoy=phoy + " & Replace(Math.Round(lacantidad, 3), ",", ".") &
                       ",ptotalhoy=ptotalhoy + " & Replace(Math.Round(VendidoEnBs, 2), ",", ".") &
                       " WHERE pcode='" & CodigoSql(laIdenti) & "';") Then
            ' NFacturaGeneral supplies the document number for the history line.
            Hist_comprasSave(main.lblfecaja.Text, NFacturaGeneral, "Venta en Factura ", 0, 0, Math.Round(lacantidad, 3), Math.Round(VendidoEnBs, decTot), laIdenti)
            Return 1
        Else
            Return 3
        End If
    End Function

    ''' <summary>
    ''' Reverses a sale as a return by putting lacantidad back into the chosen stock column rather
    ''' than into pcomprometido. It lowers psalidasx and ptotalsalidas, raises the return counters
    ''' pehoy and petotalhoy, and stamps pfechav. The history line uses the caller's ndoc1 and tipo1
    ''' and records the quantity and CostoEnBs in the fourth and fifth arguments.
    ''' </summary>
    Friend Function Des_Vender(ByVal laIdenti As String, ByVal lacantidad As Double, ByVal VendidoEnBs As Double, ByVal CostoEnBs As Double, ByVal FromWhere As Short, ByVal tipo1 As String, ByVal ndoc1 As String) As Integer
        Dim campoSTock As String
        If laIdenti = "SERVICIO" Then
            Return 1
        End If
        If FromWhere = 1 Then
            campoSTock = "pdeposito1 = pdeposito1"
        ElseIf FromWhere = 2 Then
            campoSTock = "pdeposito2 = pdeposito2"
        ElseIf FromWhere = 3 Then
            campoSTock = "pdeposito3 = pdeposito3"
        Else
            campoSTock = "pexiste = pexiste"
        End If
        If CrearVarios("UPDATE productos SET " & campoSTock & " + " & Replace(Math.Round(lacantidad, 3), ",", ".") &
                       ", psalidasx = psalidasx - " & Replace(lacantidad, ",", ".") &
                       ", ptotalsalidas = ptotalsalidas -" & Replace(Math.Round(VendidoEnBs, decTot), ",", ".") &
                       ", pfechav ='" & main.lblfecaja.Text & "'" &
                       ", pehoy = pehoy +" & Replace(Math.Round(lacantidad, 3), ",", ".") &
                       ", petotalhoy = petotalhoy + " & Replace(Math.Round(VendidoEnBs, decTot), ",", ".") &
                       " WHERE pcode ='" & CodigoSql(laIdenti) & "';") Then
            Hist_comprasSave(main.lblfecaja.Text, ndoc1, tipo1, Math.Round(lacantidad, 3), Math.Round(CostoEnBs, decTot), 0, 0, laIdenti)
            Return 1
        Else
            Return 3
        End If
    End Function

    ''' <summary>
    ''' Records the sale of a combo. For each component not of type 4, cporc1 × lacantidad moves
    ''' from pcomprometido to psalidasx and phoy, with a zero-value history line. The combo row then
    ''' gets the full sale figures as in Set_Vender. Money totals are written only on the combo row,
    ''' so component rows carry units but no sale value.
    ''' </summary>
    Friend Function Set_Combo_Vender(ByVal laIdenti As String, ByVal lacantidad As Double, ByVal VendidoEnBs As Double) As Integer
        Dim dGvCombos As DataGridView
        Dim xMainI, i As Integer
        Dim CantidadNeeded As Double
        If Not (ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal)) Then
            Return 3
        End If
        dGvCombos = New DataGridView
        dGvCombos.AllowUserToAddRows = False
        dGvCombos.Columns.Clear()
        dGvCombos.Rows.Clear()

        dGvCombos.Columns.Add(0, "Cantidad")
        dGvCombos.Columns.Add(1, "Codigo")
        dGvCombos.Columns.Add(2, "Costo")
        dGvCombos.Columns.Add(3, "s total")
        dGvCombos.Columns.Add(4, "Tipo")
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select ccode2, ccosto, cventa1, cporc1, pdepaid FROM CombosS where ccode1 ='" & CodigoSql(laIdenti) & "' order by ccode2 asc;"
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            dGvCombos.Rows.Clear()
            If myData.Rows.Count > 0 Then
                For i = 0 To myData.Rows.Count - 1
                    dGvCombos.Rows.Add(Reemplazardecimales(myData.Rows(i).Item("cporc1").ToString),
                                           myData.Rows(i).Item("ccode2").ToString,
                                           Reemplazardecimales(myData.Rows(i).Item("ccosto").ToString),
                                           Reemplazardecimales(myData.Rows(i).Item("cventa1").ToString),
                                           myData.Rows(i).Item("pdepaid").ToString)
                Next
                CN_Close(CoN)
            Else
                CN_Close(CoN)
                Return 3
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Return 3
        End Try
        xMainI = 0
        CantidadNeeded = 0
        For i = 0 To dGvCombos.RowCount - 1
            ' Example: cporc1 = 3 and lacantidad = 2 release 6 units from the component's
            ' pcomprometido and add them to its psalidasx.
            CantidadNeeded = CDbl(dGvCombos.Item(0, i).Value) * lacantidad
            If Val(dGvCombos.Item(4, i).Value) = "4" Then
                xMainI = xMainI + 1
            Else
                If CrearVarios("UPDATE productos SET pcomprometido = pcomprometido - " & Replace(Math.Round(CantidadNeeded, 3), ",", ".") &
                                   ", psalidasx = psalidasx + " & Replace(Math.Round(CantidadNeeded, 3), ",", ".") &
                                   ", pfechav ='" & main.lblfecaja.Text & "'" &
                                   ", phoy = phoy + " & Replace(Math.Round(CantidadNeeded, 3), ",", ".") &
                                   " WHERE pcode ='" & CodigoSql(dGvCombos.Item(1, i).Value) & "';") Then
                    Hist_comprasSave(main.lblfecaja.Text, NFacturaGeneral, "Venta en Factura (Compuesto) ", 0, 0, Math.Round(CantidadNeeded, 3), 0, dGvCombos.Item(1, i).Value)
                    xMainI = xMainI + 1
                End If
            End If
        Next
        If xMainI = dGvCombos.RowCount Then
            dGvCombos.Dispose()
            ' The result of this update isn't checked. Both ptotalsalidas and ptotalhoy are
            ' rounded to 2 decimals here, whereas Set_Vender rounds ptotalsalidas to decTot.
            CrearVarios("UPDATE productos SET pcomprometido = pcomprometido - " & Replace(Math.Round(lacantidad, 3), ",", ".") &
               ", psalidasx = psalidasx + " & Replace(Math.Round(lacantidad, 3), ",", ".") &
               ", ptotalsalidas = ptotalsalidas + " & Replace(Math.Round(VendidoEnBs, 2), ",", ".") &
               ", pfechav ='" & main.lblfecaja.Text & "'" &
               ", phoy = phoy + " & Replace(Math.Round(lacantidad, 3), ",", ".") &
               ", ptotalhoy = ptotalhoy + " & Replace(Math.Round(VendidoEnBs, 2), ",", ".") &
               " WHERE pcode ='" & CodigoSql(laIdenti) & "';")
            ' The combo's own history line carries VendidoEnBs rounded to decTot.
            Hist_comprasSave(main.lblfecaja.Text, NFacturaGeneral, "Venta en Factura ", 0, 0, Math.Round(lacantidad, 3), Math.Round(VendidoEnBs, decTot), laIdenti)
            Return 1
        Else
            dGvCombos.Dispose()
            Return 3
        End If

    End Function

    ''' <summary>
    ''' Reverses a combo sale. Each component not of type 4 gets cporc1 × lacantidad added to
    ''' pexiste, whatever location it was sold from, and removed from psalidasx, with one history
    ''' line per component. The combo row then has psalidasx and ptotalsalidas lowered and its
    ''' return counters raised, but its pexiste is left unchanged.
    ''' </summary>
    Friend Function Des_Combo_Vender(ByVal laIdenti As String, ByVal lacantidad As Double, ByVal VendidoEnBs As Double, ByVal CostoEnBs As Double, ByVal tipo1 As String, ByVal ndoc1 As String) As Integer
        Dim dGvCombos As DataGridView
        Dim xMainI, i As Integer
        Dim CantidadNeeded, TotalesEnBs As Double
        If Not (ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal)) Then
            Return 3
        End If
        dGvCombos = New DataGridView
        dGvCombos.Columns.Clear()
        dGvCombos.Rows.Clear()
        dGvCombos.AllowUserToAddRows = False

        dGvCombos.Columns.Add(0, "Cantidad")
        dGvCombos.Columns.Add(1, "Codigo")
        dGvCombos.Columns.Add(2, "Costo")
        dGvCombos.Columns.Add(3, "s total")
        dGvCombos.Columns.Add(4, "Tipo")
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select ccode2, ccosto, cventa1, cporc1, pdepaid FROM CombosS where ccode1 ='" & CodigoSql(laIdenti) & "' order by ccode2 asc;"
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            dGvCombos.Rows.Clear()
            If myData.Rows.Count > 0 Then
                For i = 0 To myData.Rows.Count - 1
                    dGvCombos.Rows.Add(Reemplazardecimales(myData.Rows(i).Item("cporc1").ToString),
                                           myData.Rows(i).Item("ccode2").ToString,
                                           Reemplazardecimales(myData.Rows(i).Item("ccosto").ToString),
                                           Reemplazardecimales(myData.Rows(i).Item("cventa1").ToString),
                                           myData.Rows(i).Item("pdepaid").ToString)
                Next
                CN_Close(CoN)
            Else
                CN_Close(CoN)
                Return 3
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Return 3
        End Try
        xMainI = 0
        CantidadNeeded = 0
        TotalesEnBs = 0
        For i = 0 To dGvCombos.RowCount - 1
            CantidadNeeded = CDbl(dGvCombos.Item(0, i).Value) * lacantidad
            ' TotalesEnBs is ccosto × lacantidad, without cporc1. Example: ccosto = 5, cporc1 = 2
            ' and lacantidad = 3 return 6 units but record a value of 15.
            TotalesEnBs = CDbl(dGvCombos.Item(2, i).Value) * lacantidad
            If Val(dGvCombos.Item(4, i).Value) = "4" Then
                xMainI = xMainI + 1
            Else
                If CrearVarios("UPDATE productos SET pexiste = pexiste + " & Replace(Math.Round(CantidadNeeded, 3), ",", ".") &
                               ", psalidasx = psalidasx - " & Replace(Math.Round(CantidadNeeded, 3), ",", ".") &
                               ", pfechav ='" & main.lblfecaja.Text & "'" &
                               ", pehoy = pehoy + " & Replace(Math.Round(CantidadNeeded, 3), ",", ".") &
                               " WHERE pcode ='" & CodigoSql(dGvCombos.Item(1, i).Value) & "';") Then
                    Hist_comprasSave(main.lblfecaja.Text, ndoc1, tipo1, Math.Round(CantidadNeeded, 3), Math.Round((TotalesEnBs), decTot), 0, 0, dGvCombos.Item(1, i).Value)
                    xMainI = xMainI + 1
                End If
            End If

        Next
        If xMainI = dGvCombos.RowCount Then
            dGvCombos.Dispose()
            CrearVarios("UPDATE productos SET psalidasx = psalidasx - " & Replace(Math.Round(lacantidad, 3), ",", ".") &
               ", ptotalsalidas = ptotalsalidas - " & Replace(Math.Round(VendidoEnBs, decTot), ",", ".") &
               ", pfechav ='" & main.lblfecaja.Text & "'" &
               ", pehoy = pehoy + " & Replace(Math.Round(lacantidad, 3), ",", ".") &
               ", petotalhoy = petotalhoy + " & Replace(Math.Round(VendidoEnBs, decTot), ",", ".") &
               " WHERE pcode ='" & CodigoSql(laIdenti) & "';")
            ' The combo's history line uses CostoEnBs as passed by the caller.
            Hist_comprasSave(main.lblfecaja.Text, ndoc1, tipo1, Math.Round(lacantidad, 3), Math.Round((CostoEnBs), decTot), 0, 0, laIdenti)
            Return 1
        Else
            dGvCombos.Dispose()
            Return 3
        End If
    End Function

    ''' <summary>
    ''' Takes lacantidad of a product out of stock as own use or an adjustment. It subtracts the
    ''' quantity from pdeposito1 to pdeposito3 for D1 to D3, or from pexiste for any other mSitio,
    ''' and adds it to pajustadox. lAtotal, rounded to 2 decimals, is added to ptotalajustado. No
    ''' stock check is made and no history line is written.
    ''' </summary>
    Friend Function Set_AutoconsumoProducts(ByVal laIdenti As String,
                                            ByVal lacantidad As Double, ByVal lAtotal As Double, ByVal mSitio As String, Optional ByVal dnumero As String = "0") As Integer
        Dim Strsets As String = Nothing
        If mSitio = "D1" Then
            Strsets = "pdeposito1 = pdeposito1 - " & Replace(Math.Round(lacantidad, 3), ",", ".") &
                      ", pajustadox = pajustadox + " & Replace(Math.Round(lacantidad, 3), ",", ".") &
                      ", ptotalajustado = ptotalajustado + " & Replace(Math.Round(lAtotal, 2), ",", ".")
        Else
            If mSitio = "D2" Then
                Strsets = "pdeposito2 = pdeposito2 - " & Replace(Math.Round(lacantidad, 3), ",", ".") &
                      ", pajustadox = pajustadox + " & Replace(Math.Round(lacantidad, 3), ",", ".") &
                      ", ptotalajustado = ptotalajustado + " & Replace(Math.Round(lAtotal, 2), ",", ".")
            Else
                If mSitio = "D3" Then
                    Strsets = "pdeposito3 = pdeposito3 - " & Replace(Math.Round(lacantidad, 3), ",", ".") &
                      ", pajustadox = pajustadox + " & Replace(Math.Round(lacantidad, 3), ",", ".") &
                      ", ptotalajustado = ptotalajustado + " & Replace(Math.Round(lAtotal, 2), ",", ".")
                Else
                    Strsets = "pexiste = pexiste - " & Replace(Math.Round(lacantidad, 3), ",", ".") &
                      ", pajustadox = pajustadox + " & Replace(Math.Round(lacantidad, 3), ",", ".") &
                      ", ptotalajustado = ptotalajustado + " & Replace(Math.Round(lAtotal, 2), ",", ".")
                End If
            End If
        End If
        If CrearVarios("UPDATE productos SET " & Strsets &
                            " WHERE pcode ='" & CodigoSql(laIdenti) & "';") Then
            Return 1
        Else
            Return 3
        End If
    End Function

    ''' <summary>
    ''' Applies own use to every component row, type 4 included. The amount requerido = cporc1 ×
    ''' lacantidad leaves the stock column chosen as in Set_AutoconsumoProducts. The value
    ''' requeridoBS = cventa1 × lacantidad goes to ptotalajustado. Example: cporc1 = 2, cventa1 =
    ''' 1.5 and lacantidad = 4 give 8 units and add 6.
    ''' </summary>
    Friend Function Set_AutoconsumoCombos(ByVal laIdenti As String,
                                            ByVal lacantidad As Double, ByVal lAtotal As Double, ByVal mSitio As String, Optional ByVal dnumero As String = "0") As Integer
        Dim dGvcom As DataGridView
        Dim Strsets As String = Nothing
        Dim xContador, i As Integer
        Dim requerido, requeridoBS As Double

        If Not (ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal)) Then
            Return 3
        End If
        dGvcom = New DataGridView
        dGvcom.AllowUserToAddRows = False
        dGvcom.Columns.Clear()
        dGvcom.Rows.Clear()

        dGvcom.Columns.Add(0, "Cantidad")
        dGvcom.Columns.Add(1, "Codigo")
        dGvcom.Columns.Add(2, "Costo")
        dGvcom.Columns.Add(3, "venta")
        dGvcom.Columns.Add(4, "Tipo")
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select ccode2, ccosto, cventa1, cporc1, pdepaid FROM CombosS where ccode1 ='" & CodigoSql(laIdenti) & "' order by ccode2 asc;"
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            dGvcom.Rows.Clear()
            If myData.Rows.Count > 0 Then
                For i = 0 To myData.Rows.Count - 1
                    dGvcom.Rows.Add(Reemplazardecimales(myData.Rows(i).Item("cporc1").ToString),
                                           myData.Rows(i).Item("ccode2").ToString,
                                           Reemplazardecimales(myData.Rows(i).Item("ccosto").ToString),
                                           Reemplazardecimales(myData.Rows(i).Item("cventa1").ToString),
                                           myData.Rows(i).Item("pdepaid").ToString)
                Next
                CN_Close(CoN)
            Else
                CN_Close(CoN)
                Return 3
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Return 3
        End Try

        xContador = 0
        requerido = 0
        requeridoBS = 0
        For i = 0 To dGvcom.RowCount - 1
            requerido = CDbl(dGvcom.Item(0, i).Value) * lacantidad
            requeridoBS = CDbl(dGvcom.Item(3, i).Value) * lacantidad

            If mSitio = "D1" Then
                Strsets = "pdeposito1 = pdeposito1 - " & Replace(Math.Round(requerido, 3), ",", ".") &
                          ", pajustadox = pajustadox + " & Replace(Math.Round(requerido, 3), ",", ".") &
                          ", ptotalajustado = ptotalajustado + " & Replace(Math.Round(requeridoBS, 2), ",", ".")
            Else
                If mSitio = "D2" Then
                    Strsets = "pdeposito2 = pdeposito2 - " & Replace(Math.Round(requerido, 3), ",", ".") &
                          ", pajustadox = pajustadox + " & Replace(Math.Round(requerido, 3), ",", ".") &
                          ", ptotalajustado = ptotalajustado + " & Replace(Math.Round(requeridoBS, 2), ",", ".")
                Else
                    If mSitio = "D3" Then
                        Strsets = "pdeposito3 = pdeposito3 - " & Replace(Math.Round(requerido, 3), ",", ".") &
                          ", pajustadox = pajustadox + " & Replace(Math.Round(requerido, 3), ",", ".") &
                          ", ptotalajustado = ptotalajustado + " & Replace(Math.Round(requeridoBS, 2), ",", ".")
                    Else
                        Strsets = "pexiste = pexiste - " & Replace(Math.Round(requerido, 3), ",", ".") &
                          ", pajustadox = pajustadox + " & Replace(Math.Round(requerido, 3), ",", ".") &
                          ", ptotalajustado = ptotalajustado + " & Replace(Math.Round(requeridoBS, 2), ",", ".")
                    End If
                End If
            End If
            If CrearVarios("UPDATE productos SET " & Strsets &
                               " WHERE pcode ='" & CodigoSql(dGvcom.Item(1, i).Value) & "';") Then
                xContador = xContador + 1
                ' Each successful component writes a history line under dnumero, with the combo
                ' code laIdenti rather than the component code.
                Hist_comprasSave(main.lblfecaja.Text, dnumero, "Autoconsumo o Ajuste por Combos", 0, 0, Math.Round(requerido, 3), Math.Round(requeridoBS, decTot), laIdenti)
            End If
        Next

        ' Returning 1 requires every component update to succeed; any that failed leave the others
        ' applied and give 3.
        If xContador = dGvcom.RowCount Then
            dGvcom.Dispose()
            Return 1
        Else
            dGvcom.Dispose()
            Return 3
        End If

    End Function
    ''' <summary>
    ''' Services carry no stock, so a sale adds lacantidad to ssalidasx and shoy and adds
    ''' VendidoEnBs, rounded to decTot, to stotalsalidas and stotalhoy of scode laIdenti.
    ''' </summary>
    Friend Function Set_VenderServicio(ByVal laIdenti As String, ByVal lacantidad As Double, ByVal VendidoEnBs As Double) As Integer
        If CrearVarios("UPDATE servicios SET ssalidasx = ssalidasx + " & Replace(Math.Round(lacantidad, 3), ",", ".") &
                       ", stotalsalidas = stotalsalidas + " & Replace(Math.Round(VendidoEnBs, decTot), ",", ".") &
                       ", shoy = shoy + " & Replace(Math.Round(lacantidad, 3), ",", ".") &
                       ", stotalhoy = stotalhoy + " & Replace(Math.Round(VendidoEnBs, decTot), ",", ".") &
                       " WHERE scode ='" & CodigoSql(laIdenti) & "';") Then
            Return 1
        Else
            Return 3
        End If
    End Function

    ''' <summary>
    ''' Reverses a service sale by lowering ssalidasx and stotalsalidas and raising the return
    ''' counters sehoy and setotalhoy.
    ''' </summary>
    Friend Function Des_VenderServicio(ByVal laIdenti As String, ByVal lacantidad As Double, ByVal VendidoEnBs As Double, ByVal lAtotal2 As Double) As Integer
        If CrearVarios("UPDATE servicios SET ssalidasx = ssalidasx - " & Replace(Math.Round(lacantidad, 3), ",", ".") &
                       ", stotalsalidas = stotalsalidas - " & Replace(Math.Round(VendidoEnBs, decTot), ",", ".") &
                       ", sehoy = sehoy + " & Replace(Math.Round(lacantidad, 3), ",", ".") &
                       ", setotalhoy = setotalhoy + " & Replace(Math.Round(VendidoEnBs, decTot), ",", ".") &
                       " WHERE scode ='" & CodigoSql(laIdenti) & "';") Then
            Return 1
        Else
            Return 3
        End If
    End Function

    ''' <summary>
    ''' Sending side of a transfer between locations: it subtracts lacantidad from pdeposito1 to
    ''' pdeposito3 for D1 to D3, or from pexiste for any other mSitio. The receiving side is
    ''' Set_TRasladosR, and the two run as separate statements.
    ''' </summary>
    Friend Function Set_TRasladosE(ByVal laIdenti As String, ByVal lacantidad As Double, ByVal mSitio As String) As Integer
        Dim Strsets As String = Nothing
        If mSitio = "D1" Then
            Strsets = "pdeposito1 = pdeposito1 - " & Replace(Math.Round(lacantidad, 3), ",", ".")
        Else
            If mSitio = "D2" Then
                Strsets = "pdeposito2 = pdeposito2 - " & Replace(Math.Round(lacantidad, 3), ",", ".")
            Else
                If mSitio = "D3" Then
                    Strsets = "pdeposito3 = pdeposito3 - " & Replace(Math.Round(lacantidad, 3), ",", ".")
                Else
                    Strsets = "pexiste = pexiste - " & Replace(Math.Round(lacantidad, 3), ",", ".")
                End If
            End If
        End If
        If CrearVarios("UPDATE productos SET " & Strsets &
                            " WHERE pcode ='" & CodigoSql(laIdenti) & "';") Then
            Return 1
        Else
            Return 3
        End If

    End Function
    ''' <summary>
    ''' Sends every component row, type 4 included, by subtracting cporc1 × lacantidad from the
    ''' chosen column of each. The combo row itself isn't changed.
    ''' </summary>
    Friend Function Set_TRasladosE_Combos(ByVal laIdenti As String, ByVal lacantidad As Double, ByVal mSitio As String) As Integer
        Dim dGvcom As DataGridView
        Dim Strsets As String
        Dim xContador, i As Integer
        Dim requerido As Double

        If Not (ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal)) Then
            Return 3
        End If
        dGvcom = New DataGridView
        dGvcom.AllowUserToAddRows = False
        dGvcom.Columns.Clear()
        dGvcom.Rows.Clear()

        dGvcom.Columns.Add(0, "Cantidad")
        dGvcom.Columns.Add(1, "Codigo")
        dGvcom.Columns.Add(2, "Costo")
        dGvcom.Columns.Add(3, "venta")
        dGvcom.Columns.Add(4, "Tipo")
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select ccode2, ccosto, cventa1, cporc1, pdepaid FROM CombosS where ccode1 ='" & CodigoSql(laIdenti) & "' order by ccode2 asc;"
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            dGvcom.Rows.Clear()
            If myData.Rows.Count > 0 Then
                For i = 0 To myData.Rows.Count - 1
                    dGvcom.Rows.Add(Reemplazardecimales(myData.Rows(i).Item("cporc1").ToString),
                                           myData.Rows(i).Item("ccode2").ToString,
                                           Reemplazardecimales(myData.Rows(i).Item("ccosto").ToString),
                                           Reemplazardecimales(myData.Rows(i).Item("cventa1").ToString),
                                           myData.Rows(i).Item("pdepaid").ToString)
                Next
                CN_Close(CoN)
            Else
                CN_Close(CoN)
                Return 3
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Return 3
        End Try

        xContador = 0
        requerido = 0
        For i = 0 To dGvcom.RowCount - 1
            requerido = CDbl(dGvcom.Item(0, i).Value) * lacantidad
            ' Strsets is cleared for each component so a row never reuses the previous component's
            ' clause.
            Strsets = ""
            If mSitio = "D1" Then
                Strsets = "pdeposito1 = pdeposito1 - " & Replace(Math.Round(requerido, 3), ",", ".")
            Else
                If mSitio = "D2" Then
                    Strsets = "pdeposito2 = pdeposito2 - " & Replace(Math.Round(requerido, 3), ",", ".")
                Else
                    If mSitio = "D3" Then
                        Strsets = "pdeposito3 = pdeposito3 - " & Replace(Math.Round(requerido, 3), ",", ".")
                    Else
                        Strsets = "pexiste = pexiste - " & Replace(Math.Round(requerido, 3), ",", ".")
                    End If
                End If
            End If
            If CrearVarios("UPDATE productos SET " & Strsets &
                               " WHERE pcode ='" & CodigoSql(dGvcom.Item(1, i).Value) & "';") Then
                xContador = xContador + 1
            End If
        Next
        If xContador = dGvcom.RowCount Then
            dGvcom.Dispose()
            Return 1
        Else
            dGvcom.Dispose()
            Return 3
        End If
    End Function
    ''' <summary>
    ''' Receiving side of a transfer: it adds lacantidad to pexiste for EX or to pdeposito1 to
    ''' pdeposito3 for D1 to D3. There is no default branch, so only these four codes produce a SET
    ''' clause.
    ''' </summary>
    Friend Function Set_TRasladosR(ByVal laIdenti As String, ByVal lacantidad As Double, ByVal mSitio As String) As Integer
        Dim Strsets As String = Nothing
        If mSitio = "EX" Then
            Strsets = "pexiste = pexiste + " & Replace(Math.Round(lacantidad, 3), ",", ".")
        Else
            If mSitio = "D1" Then
                Strsets = "pdeposito1 = pdeposito1 + " & Replace(Math.Round(lacantidad, 3), ",", ".")
            Else
                If mSitio = "D2" Then
                    Strsets = "pdeposito2 = pdeposito2 + " & Replace(Math.Round(lacantidad, 3), ",", ".")
                Else
                    If mSitio = "D3" Then
                        Strsets = "pdeposito3 = pdeposito3 + " & Replace(Math.Round(lacantidad, 3), ",", ".")
                    End If
                End If
            End If
        End If
        If CrearVarios("UPDATE productos SET " & Strsets &
            " WHERE pcode ='" & CodigoSql(laIdenti) & "';") Then
            Return 1
        Else
            Return 3
        End If
    End Function
    ''' <summary>
    ''' Receiving side for a combo, adding cporc1 × lacantidad to each component's chosen column,
    ''' type 4 included. Example: cporc1 = 2 and lacantidad = 5 add 10.
    ''' </summary>
    Friend Function Set_TRasladosR_Combos(ByVal laIdenti As String, ByVal lacantidad As Double, ByVal mSitio As String) As Integer
        Dim dGvcom As DataGridView
        Dim Strsets As String
        Dim xContador, i As Integer
        Dim requerido As Double

        If Not (ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal)) Then
            Return 3
        End If
        dGvcom = New DataGridView
        dGvcom.AllowUserToAddRows = False
        dGvcom.Columns.Clear()
        dGvcom.Rows.Clear()

        dGvcom.Columns.Add(0, "Cantidad")
        dGvcom.Columns.Add(1, "Codigo")
        dGvcom.Columns.Add(2, "Costo")
        dGvcom.Columns.Add(3, "venta")
        dGvcom.Columns.Add(4, "Tipo")
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select ccode2, ccosto, cventa1, cporc1, pdepaid FROM CombosS where ccode1 ='" & CodigoSql(laIdenti) & "' order by ccode2 asc;"
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            dGvcom.Rows.Clear()
            If myData.Rows.Count > 0 Then
                For i = 0 To myData.Rows.Count - 1
                    dGvcom.Rows.Add(Reemplazardecimales(myData.Rows(i).Item("cporc1").ToString),
                                           myData.Rows(i).Item("ccode2").ToString,
                                           Reemplazardecimales(myData.Rows(i).Item("ccosto").ToString),
                                           Reemplazardecimales(myData.Rows(i).Item("cventa1").ToString),
                                           myData.Rows(i).Item("pdepaid").ToString)
                Next
                CN_Close(CoN)
            Else
                CN_Close(CoN)
                Return 3
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Return 3
        End Try
        xContador = 0
        requerido = 0
        For i = 0 To dGvcom.RowCount - 1
            requerido = CDbl(dGvcom.Item(0, i).Value) * lacantidad
            ' Strsets starts empty for each component, so an mSitio other than EX, D1, D2 or D3
            ' leaves the SET clause empty.
            Strsets = ""
            If mSitio = "EX" Then
                Strsets = "pexiste = pexiste + " & Replace(Math.Round(requerido, 3), ",", ".")
            Else
                If mSitio = "D1" Then
                    Strsets = "pdeposito1 = pdeposito1 + " & Replace(Math.Round(requerido, 3), ",", ".")
                Else
                    If mSitio = "D2" Then
                        Strsets = "pdeposito2 = pdeposito2 + " & Replace(Math.Round(requerido, 3), ",", ".")
                    Else
                        If mSitio = "D3" Then
                            Strsets = "pdeposito3 = pdeposito3 + " & Replace(Math.Round(requerido, 3), ",", ".")
                        End If
                    End If
                End If
            End If
            If CrearVarios("UPDATE productos SET " & Strsets &
               " WHERE pcode ='" & CodigoSql(dGvcom.Item(1, i).Value) & "';") Then
                xContador = xContador + 1
            End If
        Next
        If xContador = dGvcom.RowCount Then
            dGvcom.Dispose()
            Return 1
        Else
            dGvcom.Dispose()
            Return 3
        End If
    End Function

    ''' <summary>
    ''' Sends lacantidad of a product to the branch database. On the branch row it adds to pexiste
    ''' and pentradasx, adds lAtotal to ptotalentradas, and overwrites pcosto and pventa1 with
    ''' mcosto and mventa. Only when that succeeds does the local row get ptrasladoenviado and
    ''' ptrasladorecibido raised and a history line written. Local stock columns aren't changed
    ''' here.
    ''' </summary>
    Friend Function Set_TRasladosESuc(ByVal laIdenti As String, ByVal lacantidad As Double, ByVal lAtotal As Double, ByVal mSitio As String, ByVal mcosto As Double, ByVal mventa As Double, Optional ByVal dnumero As String = "0") As Integer
        Dim Strsets2 As String = "pexiste = pexiste + " & Replace(Math.Round(lacantidad, 3), ",", ".") &
                                        ", pentradasx =pentradasx +" & Replace(Math.Round(lacantidad, 3), ",", ".") &
                                        ", ptotalentradas =ptotalentradas +" & Replace(lAtotal, ",", ".") &
                                        ", pcosto =" & Replace(mcosto, ",", ".") &
                                        ", pventa1 =" & Replace(mventa, ",", ".")
        If CrearVariosSuc(Suc_localHost.ToString,
                          User_root, Password_root, Suc_Global.ToString,
                          "UPDATE productos SET " & Strsets2 &
                          " WHERE pcode ='" & CodigoSql(laIdenti) & "';") Then
            ' The result of the local update isn't checked. ptrasladoenviado receives the
            ' quantity, while ptrasladorecibido receives the money amount lAtotal rounded to 2
            ' decimals.
            CrearVarios("UPDATE productos SET ptrasladoenviado =ptrasladoenviado +" & Replace(Math.Round(lacantidad, 3), ",", ".") &
                       ", ptrasladorecibido =ptrasladorecibido +" & Replace(Math.Round(lAtotal, 2), ",", ".") &
                       " WHERE pcode ='" & CodigoSql(laIdenti) & "';")
            Hist_comprasSave(main.lblfecaja.Text, dnumero, "Traslado a Sucursal ", 0, 0, Math.Round(lacantidad, 3), Math.Round(lAtotal, decTot), laIdenti)
            Return 1
        Else
            Return 3
        End If
    End Function

    ''' <summary>
    ''' Sends each component of a combo to the branch, type 4 included. If the branch lacks the
    ''' component, an insert built by Get_StrucForCreateProductos runs there first. The branch row
    ''' then gets cporc1 × lacantidad in pexiste and pentradasx, cventa1 × lacantidad in
    ''' ptotalentradas, and cventa1 as pcosto. The local component row and the history line follow
    ''' only when the branch update succeeds.
    ''' </summary>
    Friend Function Set_TRasladosESuc_Combos(ByVal laIdenti As String, ByVal lacantidad As Double, ByVal lAtotal As Double,
                                             ByVal mSitio As String, ByVal mcosto As Double, ByVal mventa As Double, Optional ByVal dnumero As String = "0") As Integer
        Dim dGvcom As DataGridView
        Dim xContador, i As Integer
        Dim requerido, requeridoBS, requeridoTotUNI As Double
        Dim StrValidar As Short
        Dim Strsets As String


        If Not (ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal)) Then
            Return 3
        End If
        dGvcom = New DataGridView
        dGvcom.AllowUserToAddRows = False
        dGvcom.Columns.Clear()
        dGvcom.Rows.Clear()

        dGvcom.Columns.Add(0, "Cantidad")
        dGvcom.Columns.Add(1, "Codigo")
        dGvcom.Columns.Add(2, "Costo")
        dGvcom.Columns.Add(3, "venta")
        dGvcom.Columns.Add(4, "Tipo")
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select ccode2, ccosto, cventa1, cporc1, pdepaid FROM CombosS where ccode1 ='" & CodigoSql(laIdenti) & "' order by ccode2 asc;"
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            dGvcom.Rows.Clear()
            If myData.Rows.Count > 0 Then
                For i = 0 To myData.Rows.Count - 1
                    dGvcom.Rows.Add(Reemplazardecimales(myData.Rows(i).Item("cporc1").ToString),
                                           myData.Rows(i).Item("ccode2").ToString,
                                           Reemplazardecimales(myData.Rows(i).Item("ccosto").ToString),
                                           Reemplazardecimales(myData.Rows(i).Item("cventa1").ToString),
                                           myData.Rows(i).Item("pdepaid").ToString)
                Next
                CN_Close(CoN)
            Else
                CN_Close(CoN)
                Return 3
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Return 3
        End Try
        xContador = 0
        requerido = 0
        requeridoBS = 0
        requeridoTotUNI = 0
        For i = 0 To dGvcom.RowCount - 1
            requerido = CDbl(dGvcom.Item(0, i).Value) * lacantidad
            requeridoBS = CDbl(dGvcom.Item(3, i).Value) * lacantidad
            ' requeridoTotUNI is the component's unit cventa1. Example: cventa1 = 3, cporc1 = 2
            ' and lacantidad = 4 give 8 units, 12 in ptotalentradas and pcosto = 3.
            requeridoTotUNI = CDbl(dGvcom.Item(3, i).Value)

            ' The lookup goes to the branch database named by Suc_localHost and Suc_Global.
            ' Whether or not the insert runs, the UPDATE that follows decides whether the
            ' component counts.
            StrValidar = VerificarALGO_en_SUC(Suc_localHost.ToString, User_root, Password_root, Suc_Global.ToString, "productos", "pcode", dGvcom.Item(1, i).Value)
            If StrValidar = 2 Then 'si no existe, grabar codigo en sucursal
                Dim mStrCR As String = Get_StrucForCreateProductos(dGvcom.Item(1, i).Value) 'creado insert para servidor
                Dim tbool As Boolean = False
                If Not mStrCR = "" Then
                    If CrearVariosSuc(Suc_localHost.ToString, User_root, Password_root, Suc_Global.ToString, mStrCR) Then tbool = True
                End If
            End If


            Strsets = "pexiste = pexiste + " & Replace(Math.Round(requerido, 3), ",", ".") &
                      ", pentradasx =pentradasx +" & Replace(Math.Round(requerido, 3), ",", ".") &
                      ", ptotalentradas =ptotalentradas +" & Replace(requeridoBS, ",", ".") &
                      ", pcosto =" & Replace(requeridoTotUNI, ",", ".")
            If CrearVariosSuc(Suc_localHost.ToString, User_root, Password_root, Suc_Global.ToString,
                              "UPDATE productos SET " & Strsets &
                              " WHERE pcode ='" & CodigoSql(dGvcom.Item(1, i).Value) & "';") Then
                CrearVarios("UPDATE productos SET ptrasladoenviado =ptrasladoenviado +" & Replace(Math.Round(requerido, 3), ",", ".") &
                           ", ptrasladorecibido =ptrasladorecibido +" & Replace(Math.Round(requeridoBS, 2), ",", ".") &
                           " WHERE pcode ='" & CodigoSql(dGvcom.Item(1, i).Value) & "';")
                Hist_comprasSave(main.lblfecaja.Text, dnumero, "Traslado a Sucursal ", 0, 0, Math.Round(requerido, 3), Math.Round(requeridoBS, decTot), dGvcom.Item(1, i).Value)
                xContador = xContador + 1
            End If
        Next
        ' Returning 1 requires every component's branch update to succeed; earlier components stay
        ' transferred if a later one fails.
        If xContador = dGvcom.RowCount Then
            dGvcom.Dispose()
            Return 1
        Else
            dGvcom.Dispose()
            Return 3
        End If
    End Function



End Class
