' Builds the product, removed-sale and per-seller reports on the Lreports form from tab-separated
' text files under RGlobaL & Empfolder. Inf_ProductosMostSealedDay first loads raw product lines
' into the dbhResult grid, filters and sorts them there, then copies up to 81 rows into the shown
' dbh grid with an added average-cost column. Inf_RemovidosVenta and Inf_VendedoresDiario fill dbh
' straight from their files. Each function opens its file as file number 1 through the legacy
' FileOpen API. Each returns False on an exception or an empty result, and calls its Suma routine
' after dbh is filled.
Partial Public Class Reportes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The "fP-IN" file is preferred, and the "P-IN" file is read only when the first one is
    ''' absent.
    ''' </summary>
    Friend Function Inf_ProductosMostSealedDay(ByVal nfile As String, ByVal condiciona As Boolean) As Boolean
        Dim myfile As String = RGlobaL & Empfolder & "Data\fP-IN" & nfile & ".Res"
        Dim Mirar As Boolean
        If Not My.Computer.FileSystem.FileExists(myfile) Then
            myfile = RGlobaL & Empfolder & "Data\P-IN" & nfile & ".Res"
            Mirar = True
        End If
        Dim datos As New System.Text.StringBuilder
        Dim mia() As String
        Dim ko, moto As Integer
        ' dbhResult is a staging grid holding the raw fields 0 to 9, where column 7 is the sales
        ' count that drives the filter and the sort.
        Lreports.dbhResult.Columns.Clear()
        Lreports.dbhResult.Rows.Clear()
        Lreports.dbhResult.Columns.Add(0, "Codigo")
        Lreports.dbhResult.Columns.Add(1, "Producto")
        Lreports.dbhResult.Columns.Add(2, "ID Depart")
        Lreports.dbhResult.Columns.Add(3, "Departamento")
        Lreports.dbhResult.Columns.Add(4, "ID Provee")
        Lreports.dbhResult.Columns.Add(5, "Proveedor")
        Lreports.dbhResult.Columns.Add(6, IVApais.ToString)
        Lreports.dbhResult.Columns.Add(7, "Salidas")
        ' With Programmatic sort mode a header click does not start the grid's built-in sort, so
        ' the row order comes only from the comparer applied below.
        Lreports.dbhResult.Columns(7).SortMode = DataGridViewColumnSortMode.Programmatic
        Lreports.dbhResult.Columns.Add(8, "Total Salidas S/" & IVApais.ToString & " " & Mone.ToString)
        Lreports.dbhResult.Columns.Add(9, "Total Costo " & Mone.ToString)
        Lreports.dbhResult.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.dbhResult.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.dbhResult.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Try
            FileOpen(1, myfile, OpenMode.Input)

            While Not EOF(1)
                ReDim mia(22)
                datos.Length = 0
                datos.Append(LineInput(1))
                ' The nine extra tabs pad short lines so that indexes 0 to 9 always exist; a line
                ' with 3 fields splits into 12 elements. The ReDim above is replaced by this
                ' Split.
                mia = Split(datos.ToString & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab, vbTab)
                ' A line with a non-numeric sales field is skipped, whatever its other fields
                ' hold.
                If IsNumeric(mia(7)) Then
                    ' condiciona True keeps items with sales above zero, and False keeps items
                    ' with exactly zero sales; a negative sales value is dropped in both modes.
                    If condiciona Then
                        If mia(7) > 0 Then
                            Lreports.dbhResult.Rows.Add(mia(0), mia(1), mia(2), mia(3), mia(4), mia(5), mia(6), mia(7), mia(8), mia(9))
                        End If
                    Else
                        If mia(7) = 0 Then
                            Lreports.dbhResult.Rows.Add(mia(0), mia(1), mia(2), mia(3), mia(4), mia(5), mia(6), mia(7), mia(8), mia(9))
                        End If
                    End If
                End If

            End While
        Catch d As Exception
            ' The file is closed before returning; the Finally block closes it again.
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try
        ' If no line passed the filter, nothing is copied to dbh and the caller gets False.
        If Lreports.dbhResult.RowCount < 1 Then Return False
        If Lreports.dbhResult.Rows.Count > 0 Then
            ' The sort uses the OrdenarColumnaNumerica comparer with descending order on column 7,
            ' and the copy loop below takes rows in the resulting order.
            Lreports.dbhResult.Sort(New OrdenarColumnaNumerica(SortOrder.Descending, 7))
        End If
        Try
            Lreports.dbh.Columns.Clear()
            Lreports.dbh.Rows.Clear()
            Lreports.dbh.Columns.Add(0, "Codigo")
            Lreports.dbh.Columns.Add(1, "Producto")
            Lreports.dbh.Columns.Add(2, "ID Depart")
            Lreports.dbh.Columns.Add(3, "Departamento")
            Lreports.dbh.Columns.Add(4, "ID Provee")
            Lreports.dbh.Columns.Add(5, "Proveedor")
            Lreports.dbh.Columns.Add(6, IVApais.ToString)
            ' dbh inserts the average cost at index 7, so the staging columns 7, 8 and 9 land at
            ' dbh indexes 8, 9 and 10.
            Lreports.dbh.Columns.Add(7, "Costo Promedio " & Mone.ToString)
            Lreports.dbh.Columns.Add(8, "Salidas")

            Dim dolar As String
            ' yesIva changes only the header text; column 9 is filled from staging field 8 in both
            ' cases.
            If yesIva Then
                dolar = "Total Salidas C/" & IVApais.ToString & " " & Mone.ToString
            Else
                dolar = "Total Salidas S/" & IVApais.ToString & " " & Mone.ToString
            End If
            Lreports.dbh.Columns.Add(9, dolar)
            Lreports.dbh.Columns.Add(10, "Costo Salidas" & Mone.ToString)
            Lreports.dbh.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.dbh.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.dbh.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.dbh.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            ' ko is capped at 80, so at most 81 rows (indexes 0 to 80) are copied. An empty grid
            ' cannot reach this point because of the earlier return.
            ko = Lreports.dbhResult.RowCount - 1
            If ko > 80 Then
                ko = 80
            End If
            For moto = 0 To ko
                Dim promedio As Double
                ' The average is total cost divided by sales, for example 150 / 6 = 25. The sales
                ' value is checked for zero first to avoid dividing by it.
                If IsNumeric(Lreports.dbhResult.Item(9, moto).Value) AndAlso CDbl(Lreports.dbhResult.Item(7, moto).Value) <> 0 Then
                    promedio = CDbl(Lreports.dbhResult.Item(9, moto).Value) / CDbl(Lreports.dbhResult.Item(7, moto).Value)
                End If
                ' CDbl on a non-numeric field 8 or 9 throws, and the Catch below then returns
                ' False with dbh partly filled.
                Lreports.dbh.Rows.Add(Lreports.dbhResult.Item(0, moto).Value, Lreports.dbhResult.Item(1, moto).Value, Lreports.dbhResult.Item(2, moto).Value, Lreports.dbhResult.Item(3, moto).Value, Lreports.dbhResult.Item(4, moto).Value, Lreports.dbhResult.Item(5, moto).Value, Lreports.dbhResult.Item(6, moto).Value, My_Formati(promedio, decTot, 1), Lreports.dbhResult.Item(7, moto).Value, My_Formati(CDbl(Lreports.dbhResult.Item(8, moto).Value), decTot, 1), My_Formati(CDbl(Lreports.dbhResult.Item(9, moto).Value), decTot, 1))
            Next
            SumaMostSealed()
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' aqui = 2 always reads the PMi-DEV file named from the last seven characters of nfile. Any
    ''' other value tries the Pi-DEV file for the full nfile and falls back to that PMi-DEV file.
    ''' </summary>
    Friend Function Inf_RemovidosVenta(ByVal nfile As String, ByVal aqui As Short) As Boolean
        Dim myfile As String
        If aqui = 2 Then
            myfile = RGlobaL & Empfolder & "Data\PMi-DEV" & Strings.Right(nfile, 7) & ".Res"
        Else
            myfile = RGlobaL & Empfolder & "Data\Pi-DEV" & nfile & ".Res"
            If Not My.Computer.FileSystem.FileExists(myfile) Then
                myfile = RGlobaL & Empfolder & "Data\PMi-DEV" & Strings.Right(nfile, 7) & ".Res"

            End If
        End If
        Dim datos As New System.Text.StringBuilder
        Dim mia() As String
        Dim fecha As String

        Lreports.lblmor.Text = ""
        Try
            Lreports.dbh.Columns.Clear()
            Lreports.dbh.Rows.Clear()
            Lreports.dbh.Columns.Add(0, "Fecha")
            Lreports.dbh.Columns.Add(1, "Hora")
            Lreports.dbh.Columns.Add(2, "Cantidad")
            Lreports.dbh.Columns.Add(3, "Codigo")
            Lreports.dbh.Columns.Add(4, "Producto")
            Lreports.dbh.Columns.Add(5, "Precio UNI " & Mone.ToString)
            Lreports.dbh.Columns.Add(6, "Sub Total " & Mone.ToString)
            Lreports.dbh.Columns.Add(7, "Lugar")
            Lreports.dbh.Columns.Add(8, "Cuenta")
            Lreports.dbh.Columns.Add(9, "Usuario")
            Lreports.dbh.Columns.Add(10, "ID Vend")
            Lreports.dbh.Columns.Add(11, "Equipo")
            Lreports.dbh.Columns.Add(12, "Usario SO")
            Lreports.dbh.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.dbh.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            FileOpen(1, myfile, OpenMode.Input)

            While Not EOF(1)
                ReDim mia(13)
                datos.Length = 0
                datos.Append(LineInput(1))
                ' One tab is appended so a line one field short of its layout still yields its
                ' last index.
                mia = Split(datos.ToString & vbTab, vbTab)
                ' A line starting with "*" carries its own date in field 0 after the star. Any
                ' other line has no date, so nfile with dashes turned into slashes is shown, the
                ' remaining fields shift one column right, and the last two columns stay blank.
                If Strings.Left(mia(0), 1) = "*" Then
                    fecha = Mid(mia(0), 2)
                    If aqui = 2 Then
                        ' Fields 5 and 6 go through CDbl, so a non-numeric price ends the whole
                        ' report with False.
                        Lreports.dbh.Rows.Add(fecha, mia(1), mia(2), mia(3), mia(4), Format(CDbl(mia(5)), "#,##0.00"), Format(CDbl(mia(6)), "#,##0.00"), mia(7), mia(8), mia(9), mia(10), mia(11), mia(12))
                    Else
                        ' Outside mode 2 the starred lines are filtered to those whose date, with
                        ' "/" replaced by "-", equals nfile. This lets the fallback PMi-DEV file
                        ' serve a single day.
                        If Replace(fecha, "/", "-") = nfile Then
                            Lreports.dbh.Rows.Add(Mid(mia(0), 2), mia(1), mia(2), mia(3), mia(4), Format(CDbl(mia(5)), "#,##0.00"), Format(CDbl(mia(6)), "#,##0.00"), mia(7), mia(8), mia(9), mia(10), mia(11), mia(12))
                        End If
                    End If

                Else

                    Lreports.dbh.Rows.Add(Replace(nfile, "-", "/"), Mid(mia(0), 2), mia(1), mia(2), mia(3), mia(4), Format(CDbl(mia(5)), "#,##0.00"), Format(CDbl(mia(6)), "#,##0.00"), mia(7), mia(8), mia(9), mia(10), "", "")
                End If
            End While
            ' Totals are computed before the empty check, so they also run when no row was added.
            SumaInformeRemovidosVenta()

            If Lreports.dbh.RowCount > 0 Then
                Return True
            Else
                Return False
            End If
        Catch d As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try
    End Function

    ''' <summary>
    ''' mia names the account file under "Cuentas" with the ".Ss1" extension. Each of its lines
    ''' gives a seller ID, amount, pieces and hour.
    ''' </summary>
    Friend Function Inf_VendedoresDiario(ByVal mia As String) As Boolean

        Dim datos As New System.Text.StringBuilder
        Dim mia1() As String

        Try
            Lreports.dbh.Columns.Clear()
            Lreports.dbh.Rows.Clear()
            Lreports.dbh.Columns.Add(0, "ID Vendedor")
            Lreports.dbh.Columns.Add(1, "Total Vendido " & Mone.ToString)
            Lreports.dbh.Columns.Add(2, "Total Piezas")
            Lreports.dbh.Columns.Add(3, "Hora")
            ' s is 1, so the EOF(1) and LineInput(1) calls below read this same file.
            Dim s As Integer = 1
            FileOpen(s, RGlobaL & Empfolder & "Cuentas\" & mia & ".Ss1", OpenMode.Input)

            While Not EOF(1)
                ReDim mia1(6)
                datos.Length = 0
                datos.Append(LineInput(1))
                ' There is no padding here, so a line with fewer than four fields throws and the
                ' function returns False.
                mia1 = Split(datos.ToString, vbTab)
                Lreports.dbh.Rows.Add(mia1(0), Format(CDbl(mia1(1)), "#,##0.00"), mia1(2), mia1(3))
            End While

            SumaVendedoresDiario()
            ' The explicit close is repeated by the Finally block.
            FileClose(1)
            If Lreports.dbh.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch d As Exception
            Return False
        Finally
            FileClose(1)
        End Try

    End Function

End Class
