' Loads expense records for a chosen period from the MySQL table lista_gastos into the Dbcompra
' grid, shows their total and count, and tracks which grid row is selected. CargarGastos rebuilds
' the grid columns and builds a WHERE clause from the period option and the fiscal filter in
' cmbdiscrimina. It then opens the shared connection CoN with ConectaLe and fills myData through
' the shared myCommand and myAdapter. Next it copies each row into the grid while advancing pb1,
' closes the connection and calls hISTORICO_SUMA. The click and CellEnter handlers store the
' current row index in slrow, and a double-click hands off to laccion1.
Imports MySql.Data.MySqlClient
Imports TfhkaNet.IF

Partial Public Class gastos
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns True only after a successful load. A failed connection reaches Exit Function and so
    ''' returns the default False, and a failed query also returns False. fecha2 only matters for
    ''' the "POR RANGO" option.
    ''' </summary>
    Private Function CargarGastos(fecha1 As String, fecha2 As String, MyOpcion1 As String) As Boolean
        ' The columns are rebuilt on every call so that the headers pick up the current IDpais,
        ' IVApais and Mone. Their order must match the argument order of Rows.Add below, and
        ' hISTORICO_SUMA reads the total from column 16 by index.
        Dbcompra.Columns.Clear()
        Dbcompra.Columns.Add(0, "Referencia")
        Dbcompra.Columns.Add(1, "Fecha")
        Dbcompra.Columns.Add(2, "Docmto. #")
        Dbcompra.Columns.Add(3, "Control #")
        Dbcompra.Columns.Add(4, "ID")
        Dbcompra.Columns.Add(5, "Proveedor")
        Dbcompra.Columns.Add(6, "" & IDpais.ToString & "")
        Dbcompra.Columns.Add(7, "Vencimiento")
        Dbcompra.Columns.Add(8, "Descripción")
        Dbcompra.Columns.Add(9, "Base Imp. 1")
        Dbcompra.Columns.Add(10, "" & IVApais.ToString & "")
        Dbcompra.Columns.Add(11, "Base Imp. 2")
        Dbcompra.Columns.Add(12, "" & IVApais.ToString & "")
        Dbcompra.Columns.Add(13, "Base Imp. 3")
        Dbcompra.Columns.Add(14, "" & IVApais.ToString & "")
        Dbcompra.Columns.Add(15, "Exento")
        Dbcompra.Columns.Add(16, "Total Gasto")
        Dbcompra.Columns.Add(17, "Tipo")
        Dbcompra.Columns.Add(18, "Fiscal")
        Dbcompra.Columns.Add(19, "Usuario")
        Dbcompra.Columns.Add(20, "Equipo")
        Dbcompra.Columns.Add(21, "Fecha Aplica")
        Dbcompra.Columns.Add(22, "Fact. Afec")
        Dbcompra.Columns.Add(23, "Tipo Doc")
        Dbcompra.Columns.Add(24, "Tipo Acc")
        Dbcompra.Columns.Add(25, "Tipo Cuenta")
        Dbcompra.Columns.Add(26, "Base Imp. 4")
        Dbcompra.Columns.Add(27, "" & IVApais.ToString & "")
        Dbcompra.Columns.Add(28, "Valor Tax 1")
        Dbcompra.Columns.Add(29, "Valor Tax 2")
        Dbcompra.Columns.Add(30, "Valor Tax 3")
        Dbcompra.Columns.Add(31, "Valor Tax 4")
        Dbcompra.Columns.Add(32, "Pagado " & Mone.ToString)
        Dbcompra.Columns.Item(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft
        Dbcompra.Columns.Item(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbcompra.Columns.Item(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbcompra.Columns.Item(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbcompra.Columns.Item(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbcompra.Columns.Item(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbcompra.Columns.Item(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbcompra.Columns.Item(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbcompra.Columns.Item(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbcompra.Columns.Item(26).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbcompra.Columns.Item(27).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbcompra.Columns.Item(32).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Dbcompra.Columns.Item(0).Width = 100
        Dbcompra.Columns.Item(1).Width = 80
        Dbcompra.Columns.Item(2).Width = 80
        Dbcompra.Columns.Item(3).Width = 80
        Dbcompra.Columns.Item(4).Width = 40
        Dbcompra.Columns.Item(5).Width = 200
        Dbcompra.Columns.Item(6).Width = 80
        Dbcompra.Columns.Item(7).Width = 70
        Dbcompra.Columns.Item(8).Width = 200

        ' Chooses the display format of the date column by passing a fixed probe date to
        ' EF_fechas. When it returns True the grid shows the month first, otherwise the day first.
        If EF_fechas("28/01/2013") = True Then
            Dbcompra.Columns(1).DefaultCellStyle.Format = "MM/dd/yyyy"
        Else
            Dbcompra.Columns(1).DefaultCellStyle.Format = "dd/MM/yyyy"
        End If

        ' gfechaa is compared as text, so every clause below works on character positions rather
        ' than on date values.
        Dim consulta As String = "gfechaa =@fecha1"
        If MyOpcion1 = "HOY" Or MyOpcion1 = "AYER" Or MyOpcion1 = "EL DIA" Then
            consulta = "gfechaa =@fecha1"
        ElseIf MyOpcion1 = "MES ACTUAL" Or MyOpcion1 = "MES ANTERIOR" Or MyOpcion1 = "MES" Then
            If EF_fechas(fecha1) = True Then
                ' In month-first text, characters 1-2 hold the month and 7-10 the year. For
                ' example "03/15/2024" gives "03" and "2024".
                consulta = "substring(gfechaa,1,2)=substring(@fecha1,1,2)  and substring(gfechaa,7,4)=substring(@fecha1,7,4)"
            Else
                ' In day-first text, substring(4,7) covers both month and year at once. For
                ' example "15/03/2024" gives "03/2024".
                consulta = "substring(gfechaa,4,7)=substring(@fecha1,4,7)"
            End If
        ElseIf MyOpcion1 = "AÑO ACTUAL" Or MyOpcion1 = "AÑO ANTERIOR" Then
            ' Takes everything from position 7 onward, which is the year: "15/03/2024" gives
            ' "2024".
            consulta = "substring(gfechaa,7,11)=substring(@fecha1,7,11)"
        ElseIf MyOpcion1 = "POR RANGO" Then
            If EF_fechas(fecha1) = True Then
                ' Both the column and the bounds are rearranged into year/month/day text so that
                ' the string BETWEEN sorts by date. For example "03/15/2024" becomes "2024/03/15".
                ' Both ends of the range are included.
                consulta = " CONCAT(substring(gfechaa,7,4), '/', substring(gfechaa,1,2), '/', substring(gfechaa,4,2)) BETWEEN " & _
                 "CONCAT(substring(@fecha1,7,4), '/', substring(@fecha1,1,2), '/', substring(@fecha1,4,2)) and " & _
                 "CONCAT(substring(@fecha2,7,4), '/', substring(@fecha2,1,2), '/', substring(@fecha2,4,2))"
            Else
                consulta = " CONCAT(substring(gfechaa,7,4), '/', substring(gfechaa,4,2), '/', substring(gfechaa,1,2)) BETWEEN " & _
                "CONCAT(substring(@fecha1,7,4), '/', substring(@fecha1,4,2), '/', substring(@fecha1,1,2)) and " & _
                "CONCAT(substring(@fecha2,7,4), '/', substring(@fecha2,4,2), '/', substring(@fecha2,1,2))"
            End If
        Else
            ' Any unrecognised option resets the combo to "HOY" and filters on the single date in
            ' fecha1.
            cmbmoving.Text = "HOY"
            consulta = "gfechaa =@fecha1"
        End If

        ' Any other text in cmbdiscrimina adds no condition, so fiscal and non-fiscal expenses are
        ' both listed.
        If cmbdiscrimina.Text = "Fiscales (Ingresan al Libro de Compras)" Then
            consulta = consulta & " and gfiscal =1"
        ElseIf cmbdiscrimina.Text = "No Fiscales (No ingresan al Libro de Compras)" Then
            consulta = consulta & " and gfiscal =0"
        End If

        tl1.Text = ""
        pb1.Value = 0
        ' The label and progress bar are already reset at this point. On a connection failure the
        ' grid keeps its previous rows.
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then
            Exit Function
        End If
        myData = New DataTable
        myCommand.Connection = CoN
        pb1.Value = 0
        ' consulta is built only from fixed fragments, and both dates reach the server as
        ' parameters.
        myCommand.CommandText = "select * from lista_gastos where " & consulta & " order by gfecha Desc;"
        ' myCommand is shared, so parameters left over from an earlier call must be cleared.
        ' @fecha2 is added even when the clause does not use it.
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@fecha1", fecha1)
        myCommand.Parameters.AddWithValue("@fecha2", fecha2)
        myAdapter.SelectCommand = myCommand
        Try
            myAdapter.Fill(myData)
            ' The grid is cleared only after Fill succeeds, so a failing query leaves the earlier
            ' rows visible.
            Me.Dbcompra.Rows.Clear()
            Dim items As Integer
            ' The progress bar runs from 0 to count-1 during the copy and is then set back to 0.
            pb1.Maximum = myData.Rows.Count()
            If myData.Rows.Count() > 0 Then
                For items = 0 To myData.Rows.Count() - 1
                    ' Argument order follows columns 0-32. gfecha goes through CDate so that the
                    ' column 1 format applies, and an unparsable date ends up in the Catch.
                    ' Amounts pass through Reemplazardecimales and then My_Formati with decTot
                    ' decimals.
                    Me.Dbcompra.Rows.Add(myData.Rows(items)("gref").ToString, CDate(myData.Rows(items)("gfecha").ToString),
                                         myData.Rows(items)("gnumerof").ToString, myData.Rows(items)("gncontrol").ToString,
                                         myData.Rows(items)("gidprov").ToString, myData.Rows(items)("gprovnombre").ToString,
                                         myData.Rows(items)("gprovrif").ToString, myData.Rows(items)("gfechavence").ToString,
                                         myData.Rows(items)("gdescribe").ToString,
                                         My_Formati(Reemplazardecimales(myData.Rows(items)("gb1").ToString), decTot, 1),
                                         My_Formati(Reemplazardecimales(myData.Rows(items)("gbiva1").ToString), decTot, 1),
                                         My_Formati(Reemplazardecimales(myData.Rows(items)("gb2").ToString), decTot, 1),
                                         My_Formati(Reemplazardecimales(myData.Rows(items)("gbiva2").ToString), decTot, 1),
                                         My_Formati(Reemplazardecimales(myData.Rows(items)("gb3").ToString), decTot, 1),
                                         My_Formati(Reemplazardecimales(myData.Rows(items)("gbiva3").ToString), decTot, 1),
                                         My_Formati(Reemplazardecimales(myData.Rows(items)("gbex").ToString), decTot, 1),
                                         My_Formati(Reemplazardecimales(myData.Rows(items)("gbtotal").ToString), decTot, 1),
                                         myData.Rows(items)("gtipo").ToString, myData.Rows(items)("gfiscal").ToString,
                                         myData.Rows(items)("gusuario").ToString, Reemplazardecimales(myData.Rows(items)("gequipo").ToString),
                                         myData.Rows(items)("gfechaa").ToString, myData.Rows(items)("gnafect").ToString,
                                         myData.Rows(items)("bintro").ToString,
                                         Val(myData.Rows(items)("gnota").ToString), myData.Rows(items)("gstatus").ToString,
                                         My_Formati(Reemplazardecimales(myData.Rows(items)("gb4").ToString), decTot, 1),
                                         My_Formati(Reemplazardecimales(myData.Rows(items)("gbiva4").ToString), decTot, 1),
                                         Reemplazardecimales(myData.Rows(items)("gvaliv1").ToString),
                                         Reemplazardecimales(myData.Rows(items)("gvaliv2").ToString),
                                         Reemplazardecimales(myData.Rows(items)("gvaliv3").ToString),
                                         Reemplazardecimales(myData.Rows(items)("gvaliv4").ToString),
                                         Reemplazardecimales(myData.Rows(items)("gpagado").ToString))
                    pb1.Value = items
                Next
                pb1.Value = 0
            End If
            ' The connection is closed before summing because hISTORICO_SUMA reads only the grid,
            ' not the database.
            CN_Close(CoN)
            hISTORICO_SUMA()
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            ' A "Unknown column" error leads to a table repair. The message box title shows the
            ' error text from character 16 onward, FixProtocols_Compras runs, and the number it
            ' returns is displayed. The grid is not reloaded, so the caller gets False and must
            ' call again.
            If Microsoft.VisualBasic.Left(ex.Message, 14) = "Unknown column" Then
                MsgBox("¡Existe un problema con la estructura de tabla Reportes, Se intentara realizar un soporte de Reparación!", MsgBoxStyle.Exclamation, "Error en Tabla (" & Microsoft.VisualBasic.Mid(ex.Message, 16) & ")")
                MsgBox("¡Reparados (" & FixProtocols_Compras() & ") Problemas en la estructura de la tabla de Compras!", MsgBoxStyle.Exclamation,
                       "Reparación Realizada")

                Return False
            End If
            ' Other errors are not shown to the user; the only signal is the False result.
            CN_Close(CoN)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Adds up column 16 (Total Gasto) across the grid rows and shows the sum with two decimals,
    ''' along with the row count.
    ''' </summary>
    Private Sub hISTORICO_SUMA()
        Dim contador As Short
        Dim I As Integer
        Dim sumador As Double

        For contador = I To Dbcompra.Rows.Count - 1
            ' The cells hold text formatted by My_Formati. IsNumeric and CDbl parse it with the
            ' current culture, and cells that don't parse are skipped rather than counted as zero.
            If IsNumeric(Dbcompra.Item(16, contador).Value) Then
                sumador = sumador + CDbl(Dbcompra.Item(16, contador).Value)
            End If
        Next
        lbtotalg.Text = Format(sumador, "#,##0.00")
        lblitemsall.Text = Dbcompra.RowCount
    End Sub

    ''' <summary>
    ''' When CheckBox1 is checked, opens the proveedor dialog with action 4. Otherwise it offers to
    ''' reuse the supplier saved in lastprov.
    ''' </summary>
    Private Sub Button10_Click(sender As System.Object, e As System.EventArgs) Handles Button10.Click

        If CheckBox1.CheckState = CheckState.Checked Then
            Try
                txtemite.Focus()
                proveedor.lblaccion.Text = 4
                proveedor.ShowDialog()
            Catch exp As Exception
                proveedor.Close()
                proveedor.Dispose()
                txtemite.Focus()
                proveedor.lblaccion.Text = 4
                proveedor.ShowDialog()
            End Try
        Else
            If lastprov.ToString <> "" Then
                Try
                    ' lastprov holds fields separated by "ƒ", read here as name, RIF and id in
                    ' that order.
                    Dim arra() As String = Split(lastprov.ToString, "ƒ")
                    Dim op As Short
                    op = MsgBox("¿Desea Utilizar el Ultimo Proveedor Utilizado?" & vbNewLine & arra(0), MsgBoxStyle.Question + MsgBoxStyle.YesNo,
                                "Ultimo Proveedor Utilizado")
                    ' 6 is the Yes result of MsgBox. A lastprov with fewer than three fields
                    ' throws, and the empty Catch ignores it.
                    If op = 6 Then
                        txtidprov.Text = Val(arra(2))
                        txtprov.Text = arra(0)
                        txtrifprov.Text = arra(1)
                    End If
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' slrow records the selected row. Both the click and CellEnter update it, so it follows mouse
    ''' and keyboard moves.
    ''' </summary>
    Private Sub dbcompra_Click(sender As System.Object, e As System.EventArgs) Handles Dbcompra.Click
        If Dbcompra.Rows.Count = 0 Then
            Exit Sub
        End If
        slrow = Me.Dbcompra.CurrentRow.Index
    End Sub


    Private Sub dbcompra_CellEnter(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Dbcompra.CellEnter
        slrow = Me.Dbcompra.CurrentRow.Index
    End Sub

    ''' <summary>
    ''' Double-clicking a non-empty grid runs laccion1, which can use slrow to find the chosen row.
    ''' </summary>
    Private Sub dbcompra_DoubleClick(sender As System.Object, e As System.EventArgs) Handles Dbcompra.DoubleClick
        If Dbcompra.Rows.Count = 0 Then
            Exit Sub
        End If
        laccion1()
    End Sub


End Class
