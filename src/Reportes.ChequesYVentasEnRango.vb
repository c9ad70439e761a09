' Builds two reports into the shared Lreports.dbh grid: a check listing read from a tab-separated
' file, and a product sales summary for a date range. For the summary, Inf_EPrepareRango queries
' the ventas table for sales in the range and resets the hidden VirtualGrid through
' PreparaVirtualGrid. It then calls Inf_ProductosVendidosEnRango once per sale to merge that
' sale's items into VirtualGrid, with _EncuentraResultado finding an existing row to add into. A
' last call with prepararfinal True copies VirtualGrid into Lreports.dbh with tax columns, so
' VirtualGrid carries the state between these calls and they must run in that order.
Imports System.Drawing.Printing
Imports System.Text

Partial Public Class Reportes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Off-screen buffer for the sales summary. Column 1 is the match key, and columns 0, 4 and 9
    ''' are summed when rows merge.
    ''' </summary>
    Private VirtualGrid As System.Windows.Forms.DataGridView

    Friend Function Inf_ChequesInt(ByVal nfile As String, ByVal intlo As Short) As Boolean
        ' The file is CHK plus nfile with extension .cqs, in the Servicios folder under RGlobaL
        ' and Empfolder.
        Dim fichero As String = RGlobaL & Empfolder & "Servicios\CHK" & nfile & ".cqs"
        Dim stFichero As New StringBuilder
        Try
            Lreports.BorrarAqui()
            Lreports.dbh.Columns.Clear()
            Lreports.dbh.Rows.Clear()
            'Creando Columnas"
            Lreports.dbh.Columns.Add(0, "Fecha")
            Lreports.dbh.Columns.Add(1, "Referencia")
            Lreports.dbh.Columns.Add(2, "Banco")
            Lreports.dbh.Columns.Add(3, "Monto " & Mone.ToString)
            Lreports.dbh.Columns.Add(4, "Pedido")
            Lreports.dbh.Columns.Add(5, "Concepto")

            Lreports.dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            ' File number 1 is fixed, so opening fails if that number is already open; the failure
            ' is caught and returns False.
            FileOpen(1, fichero, OpenMode.Input)
            Do Until EOF(1)
                Dim Tmparray(8) As String
                stFichero.Length = 0
                stFichero.Append(LineInput(1))
                ' Each line is tab-separated: fields 0 and 2 to 6 are shown and field 1 is the
                ' filter value. A line with fewer than seven fields, or a non-numeric field 1 or
                ' 4, throws, and the Catch turns the whole report into False.
                Tmparray = Split(stFichero.ToString, vbTab)
                ' With intlo 1 only lines whose field 1 equals 2 are kept; any other intlo keeps
                ' every line.
                If intlo = 1 And CDbl(Tmparray(1)) = 2 Then
                    Lreports.dbh.Rows.Add(Tmparray(0), Tmparray(2), Tmparray(3), Format(CDbl(Tmparray(4)), "#,##0.00"), Tmparray(5), Tmparray(6))
                ElseIf intlo <> 1 Then
                    Lreports.dbh.Rows.Add(Tmparray(0), Tmparray(2), Tmparray(3), Format(CDbl(Tmparray(4)), "#,##0.00"), Tmparray(5), Tmparray(6))
                End If
            Loop
            ' True only when at least one line passed the filter, so an empty file yields False.
            If Lreports.dbh.RowCount > 0 Then Return True
            Return False
        Catch er As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try
    End Function
    Friend Function Inf_EPrepareRango(ByVal fecha1 As String, fecha2 As String, ByVal MyOpcion1 As String, ByVal MyCriterio1 As String, shinforme As Short) As Boolean
        fecha1 = Replace(fecha1, "-", "/")
        fecha2 = Replace(fecha2, "-", "/")
        Dim s_Where_2 As String = "fdate ='" & fecha1 & "'"
        Dim rangoDesde As String
        Dim rangoHasta As String
        ' EF_fechas True means month-first input, otherwise day-first. Both the stored fdate text
        ' and the two bounds are rebuilt as yyyy/mm/dd, so BETWEEN compares the text in date
        ' order.
        If EF_fechas(fecha1) = True Then
            s_Where_2 = " CONCAT(substring(fdate,7,4), '/', substring(fdate,1,2), '/', substring(fdate,4,2)) BETWEEN @rangoDesde and @rangoHasta"
            ' A month-first bound mm/dd/yyyy is cut at positions 7-10, 1-2 and 4-5 to give
            ' yyyy/mm/dd. This relies on two-digit day and month.
            rangoDesde = Mid$(fecha1, 7, 4) & "/" &
                     Mid$(fecha1, 1, 2) & "/" &
                     Mid$(fecha1, 4, 2)
            rangoHasta = Mid$(fecha2, 7, 4) & "/" &
                     Mid$(fecha2, 1, 2) & "/" &
                     Mid$(fecha2, 4, 2)
        Else
            s_Where_2 = " CONCAT(substring(fdate,7,4), '/', substring(fdate,4,2), '/', substring(fdate,1,2)) BETWEEN @rangoDesde and @rangoHasta"
            rangoDesde = Mid$(fecha1, 7, 4) & "/" &
                     Mid$(fecha1, 4, 2) & "/" &
                     Mid$(fecha1, 1, 2)
            rangoHasta = Mid$(fecha2, 7, 4) & "/" &
                     Mid$(fecha2, 4, 2) & "/" &
                     Mid$(fecha2, 1, 2)
        End If

        ' If the connection fails no Return runs, so the function yields False, the Boolean
        ' default.
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then
            myData = New DataTable()
            myCommand.Connection = CoN
            'Antes Servicios
            Dim myEjec As String = "select fpedid, fdate, ftipo, fpdesc from ventas where " + s_Where_2 + " Order By fdate Desc;"
            myCommand.CommandText = myEjec
            Dim ii As Integer
            Try
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@rangoDesde", rangoDesde)
                myCommand.Parameters.AddWithValue("@rangoHasta", rangoHasta)
                myAdapter.SelectCommand = myCommand
                myAdapter.Fill(myData)
                If myData.Rows.Count > 0 Then
                    ' Each of shinforme 0 to 4 resets VirtualGrid to 15 columns before any sale is
                    ' merged.
                    If shinforme = 0 Or shinforme = 1 Or shinforme = 2 Or shinforme = 4 Then
                        PreparaVirtualGrid(14)
                    ElseIf shinforme = 3 Then
                        PreparaVirtualGrid(14)
                    End If
                    Dim Total As Integer
                    For ii = 0 To myData.Rows.Count - 1
                        ' Each sale passes its order id, its type, the last four characters of
                        ' fdate (read as a date and turned back into text) plus a backslash, and
                        ' its discount. shinforme 0 merges by code over item types 0 and 1, 1
                        ' selects type 4 items (eserv 1), and 2 and 4 merge by code and price
                        ' (comitem 1).
                        If shinforme = 0 Then
                            Total += Inf_ProductosVendidosEnRango(myData.Rows(ii).Item("fpedid").ToString, myData.Rows(ii).Item("ftipo").ToString, _
                                                                  Strings.Right(CDate(myData.Rows(ii).Item("fdate").ToString), 4) + "\", 0, 0, _
                                                                  Reemplazardecimales(myData.Rows(ii).Item("fpdesc").ToString), False)
                        ElseIf shinforme = 1 Then
                            Total += Inf_ProductosVendidosEnRango(myData.Rows(ii).Item("fpedid").ToString, myData.Rows(ii).Item("ftipo").ToString, _
                                                               Strings.Right(CDate(myData.Rows(ii).Item("fdate").ToString), 4) + "\", 1, 0, _
                                                               Reemplazardecimales(myData.Rows(ii).Item("fpdesc").ToString), False)
                        ElseIf shinforme = 2 Then
                            Total += Inf_ProductosVendidosEnRango(myData.Rows(ii).Item("fpedid").ToString, myData.Rows(ii).Item("ftipo").ToString, _
                                                               Strings.Right(CDate(myData.Rows(ii).Item("fdate").ToString), 4) + "\", 0, 1, _
                                                               Reemplazardecimales(myData.Rows(ii).Item("fpdesc").ToString), False)
                        ElseIf shinforme = 4 Then
                            Total += Inf_ProductosVendidosEnRango(myData.Rows(ii).Item("fpedid").ToString, myData.Rows(ii).Item("ftipo").ToString, _
                                                                Strings.Right(CDate(myData.Rows(ii).Item("fdate").ToString), 4) + "\", 0, 1, _
                                                                Reemplazardecimales(myData.Rows(ii).Item("fpdesc").ToString), False)
                        End If

                    Next
                    ' The connection is closed once every sale is merged, because the final pass
                    ' works only on VirtualGrid.
                    CN_Close(CoN)

                    ' Total counts item rows merged across all sales; zero means no item passed
                    ' the filter, so no report is built.
                    If Total > 0 Then
                        If shinforme = 0 Then
                            ' In the final pass only prepararfinal is read, so the other argument
                            ' values there have no effect.
                            Inf_ProductosVendidosEnRango("", "", "", 0, 0, 0, True)
                        ElseIf shinforme = 1 Then
                            Inf_ProductosVendidosEnRango("", "", "", 1, 0, 0, True)
                        ElseIf shinforme = 2 Then
                            Inf_ProductosVendidosEnRango("", "", "", 0, 1, 0, True)
                        ElseIf shinforme = 4 Then
                            Inf_ProductosVendidosEnRango("", "", "", 0, 2, 0, True)
                        End If
                        Return True
                    Else
                        Return False
                    End If
                Else
                    CN_Close(CoN)
                    Return False
                End If
            Catch er As Exception
                CN_Close(CoN)
                Return False
            End Try

        End If
    End Function
    Public Sub PreparaVirtualGrid(ByVal ilo As Integer)
        VirtualGrid.Columns.Clear()
        ' The loop is inclusive, so ilo 14 gives 15 columns, list0 to list14.
        For i As Integer = 0 To ilo
            VirtualGrid.Columns.Add(i, "list" & i)
        Next
        VirtualGrid.Rows.Clear()
        ' Without this, the blank new row would count in RowCount and be scanned by the lookup and
        ' the final copy.
        VirtualGrid.AllowUserToAddRows = False
    End Sub
    Public Function Inf_ProductosVendidosEnRango(ByVal nfile As String, ByVal ante As String, ByVal ndate As String, ByVal eserv As Short, ByVal comitem As Short, ByVal GlobalDescuento As Double, ByVal prepararfinal As Boolean) As Integer
        If prepararfinal = False Then
            ' A scratch grid with 15 columns holds one sale's items, filled by
            ' Inf_EncontrarItemsHere from nfile, ante and ndate. If that returns False the sale
            ' contributes 0.
            Dim ihereprod As New DataGridView()
            For i As Integer = 0 To 14
                ihereprod.Columns.Add(i, "c" & i)
            Next
            ihereprod.AllowUserToAddRows = False
            If Inf_EncontrarItemsHere(nfile, ante, ndate, ihereprod) = False Then Return 0
            Dim dd, ss As Short
            Dim existe As String = ""
            Dim total As Integer
            For i As Integer = 0 To ihereprod.RowCount - 1
                ' eserv 0 keeps items whose column 8 is 0 or 1; eserv 1 keeps only type 4.
                If eserv = 0 Then
                    dd = 0 : ss = 1
                ElseIf eserv = 1 Then
                    dd = 4 : ss = 4
                End If
                If Val(ihereprod.Item(8, i).Value) = dd Or Val(ihereprod.Item(8, i).Value) = ss Then
                    ' comitem 0 matches on code in column 1 alone. comitem 1 also requires the
                    ' same column 3 value, so one code at two prices stays as two rows.
                    If comitem = 0 Then
                        existe = _EncuentraResultado(ihereprod.Item(1, i).Value, 1, 0, "", 0)
                    ElseIf comitem = 1 Then
                        existe = _EncuentraResultado(ihereprod.Item(1, i).Value, 1, 1, ihereprod.Item(3, i).Value, 3)
                    End If
                    ' Example with comitem 1: code A at price 10 with column 0 values 2 then 3
                    ' gives one VirtualGrid row with column 0 equal to 5, and total 2.
                    If existe = "x" Then
                        'Si no encuentra el producto
                        VirtualGrid.Rows.Add(ihereprod.Item(0, i).Value, ihereprod.Item(1, i).Value, ihereprod.Item(2, i).Value, ihereprod.Item(3, i).Value, _
                                             ihereprod.Item(4, i).Value, ihereprod.Item(5, i).Value, ihereprod.Item(6, i).Value, ihereprod.Item(7, i).Value, _
                                             ihereprod.Item(8, i).Value, ihereprod.Item(9, i).Value)
                        ' Only columns 0 to 9 are copied; the scratch grid's columns 10 to 14 are
                        ' dropped.
                        total += 1
                    Else
                        ' existe holds the matching row index as text. Only columns 0, 4 and 9 are
                        ' summed, and the other cells keep the first item's values.
                        Dim jnt As Integer = Val(existe)
                        VirtualGrid(0, jnt).Value += CDbl(ihereprod.Item(0, i).Value)
                        VirtualGrid(4, jnt).Value += CDbl(ihereprod.Item(4, i).Value)
                        VirtualGrid(9, jnt).Value += CDbl(ihereprod.Item(9, i).Value)
                        total += 1
                    End If
                End If
            Next
            Return total
        Else
            ' Final pass: rebuilds Lreports.dbh from VirtualGrid with 11 display columns.
            Lreports.dbh.Columns.Clear()
            Lreports.dbh.Rows.Clear()
            'Creando Columnas"
            Lreports.dbh.Columns.Add(0, "Codigo")
            Lreports.dbh.Columns.Add(1, "Producto")
            Lreports.dbh.Columns.Add(2, "Departamento")
            Lreports.dbh.Columns.Add(3, "Precio " & Mone.ToString)
            Lreports.dbh.Columns.Add(4, IVApais.ToString)
            Lreports.dbh.Columns.Add(5, "Salidas")
            Lreports.dbh.Columns.Add(6, "Total Salidas S/" & IVApais.ToString & " " & Mone.ToString)
            Lreports.dbh.Columns.Add(7, "Total Costo " & Mone.ToString)
            Lreports.dbh.Columns.Add(8, "Total " & IVApais.ToString & " " & Mone.ToString)
            Lreports.dbh.Columns.Add(9, "Tipo Unidad")
            Lreports.dbh.Columns.Add(10, "Producto")
            Lreports.dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.dbh.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.dbh.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.dbh.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Dim ivas As Double
            Dim iv As String
            Dim K As Integer
            For K = 0 To VirtualGrid.RowCount - 1
                ' The tax label in column 5 picks Iva1 to Iva4; any other label gives a rate of 0.
                If VirtualGrid.Item(5, K).Value = "IVA1" Then
                    ivas = Iva1
                ElseIf VirtualGrid.Item(5, K).Value = "IVA2" Then
                    ivas = Iva2
                ElseIf VirtualGrid.Item(5, K).Value = "IVA3" Then
                    ivas = Iva3
                ElseIf VirtualGrid.Item(5, K).Value = "IVA4" Then
                    ivas = Iva4
                Else
                    ivas = 0
                End If
                ' Tax is column 4 times the rate, rounded to two decimals, divided by 100; for 100
                ' at rate 16 this gives 16.00.
                iv = Format(CDbl(VirtualGrid.Item(4, K).Value) * CDbl(Format(ivas, "00.00")) / 100, "#,##0.00")
                ' Output order differs from VirtualGrid: code from 1, name 2, department 7, price
                ' 3, tax label 5, Salidas 0, then totals from 4 and 9, the tax, unit type from 6,
                ' and the product type text from column 8.
                Lreports.dbh.Rows.Add(VirtualGrid.Item(1, K).Value, VirtualGrid.Item(2, K).Value, VirtualGrid.Item(7, K).Value, VirtualGrid.Item(3, K).Value,
                                      VirtualGrid.Item(5, K).Value, VirtualGrid.Item(0, K).Value, Format(CDbl(VirtualGrid.Item(4, K).Value), "#,##0.00"),
                                      Format(CDbl(VirtualGrid.Item(9, K).Value), "#,##0.00"), iv, VirtualGrid.Item(6, K).Value,
                                      DevTipoProdSTR(Val(VirtualGrid.Item(8, K).Value)))
            Next
            ' Rows are sorted by product name before Suma_Inf_ProdVendidosEnRango runs on them.
            Lreports.dbh.Sort(Lreports.dbh.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
            Call Suma_Inf_ProdVendidosEnRango()
            ' After the loop K equals VirtualGrid.RowCount, for example 3 for three rows, or 0
            ' when empty.
            Return K
        End If

    End Function
    Public Function _EncuentraResultado(ByVal icomp As String, ByVal ubicafield As Integer, ByVal ifirst As Short, ByVal icomp1 As String, ByVal ubicafield1 As Integer) As String
        ' Linear, case-insensitive search through UCase that returns the first matching row index
        ' as text, or x when none matches. The merge path only appends a row when this finds none,
        ' so each key occurs once.
        If VirtualGrid.Rows.Count = 0 Then Return "x"
        Dim exist As String = "x"
        Dim recauxfile As Integer
        For recauxfile = 0 To VirtualGrid.RowCount - 1
            ' ifirst 1 needs both columns to match; any other value compares only ubicafield.
            If ifirst = 1 Then
                If (UCase(icomp) = UCase(VirtualGrid.Item(ubicafield, recauxfile).Value)) And (UCase(icomp1) = UCase(VirtualGrid.Item(ubicafield1, recauxfile).Value)) Then
                    exist = recauxfile
                    Exit For
                End If
            Else
                If UCase(icomp) = UCase(VirtualGrid.Item(ubicafield, recauxfile).Value) Then
                    exist = recauxfile
                    Exit For
                End If
            End If
        Next
        Return exist
    End Function
End Class
