' Moves the inventory adjustment grid db1 between the productos table, the grid and a
' tab-separated text file. BuscaporBusqueda reads every product whose pden is not 1 and adds one
' row per product. In each row, every stock figure appears in both its original and adjusted
' column with a zero difference. GuardarAqui writes any grid to a file with marker-prefixed lines,
' and AbrirAqui rebuilds db1's 38 columns and reloads the data lines. Both file methods use VB
' file number 1, so one must close it before the other can open it.
Imports System.Data.Common
Partial Public Class AjLista
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds values by position, so db1 must already have the column layout that AbrirAqui builds.
    ''' If ConectaLe returns False the method exits before touching the grid or the labels.
    ''' </summary>
    Private Sub BuscaporBusqueda(ByVal bfind As String, ByVal todos As Integer)
        Dim stocklocal As Double
        Dim TCostLocal As Double
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Exit Sub

        Dim i As Integer
        ' A new DataTable on each call keeps Fill from appending to rows left by an earlier load.
        myData = New DataTable()
        myCommand.Connection = CoN
        myCommand.CommandText = "select pcode, pdescribe, pdepartamento, pextras, pcosto, pventa1, pventa2, pmedida, piva, " & _
                                "pexiste, pdeposito1, pdeposito2, pdeposito3, pcomprometido, " & _
                                "pproduce, pagotado, pden, pcostosalen, pmoneydif " & _
                                "FROM productos WHERE pden <> 1 order by pdescribe asc;"
        ' Any failure below is logged and shown in a message, and rows added before it stay in the
        ' grid.
        Try
            ' Create the DataAdapter & DataTable
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            ' Populate the datagrid with the values from the MySQL Database
            db1.Rows.Clear()
            ' The marked and changed-price counters restart at zero because every row is loaded
            ' fresh, with no differences and no price changes.
            lblmarcados.Text = 0
            lblchnprices.Text = 0
            For i = 0 To myData.Rows.Count - 1
                ' Total stock is the sum of the local, three deposit, committed and production
                ' quantities, rounded to 3 decimals; for example 10 + 5 + 0 + 2 + 1 + 0.5 gives
                ' 18.5.
                stocklocal = Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("pexiste").ToString())) + CDbl(Reemplazardecimales(myData.Rows(i).Item("pdeposito1").ToString())) + CDbl(Reemplazardecimales(myData.Rows(i).Item("pdeposito2").ToString())) + CDbl(Reemplazardecimales(myData.Rows(i).Item("pdeposito3").ToString())) + CDbl(Reemplazardecimales(myData.Rows(i).Item("pcomprometido").ToString())) + CDbl(Reemplazardecimales(myData.Rows(i).Item("pproduce").ToString())), 3)
                ' Total cost is total stock times unit cost, for example 18.5 × 2 = 37; it is
                ' rounded to decTot decimals only when placed in the grid.
                TCostLocal = stocklocal * Reemplazardecimales(myData.Rows(i).Item("pcosto").ToString())
                ' Each Ajustado column starts equal to its original and each Diferencia at 0. T.
                ' Ext. Antes and Actual both get the total stock, and T. Costo Antes and Actual
                ' both get the total cost. Referencia is blank, and prices 3 to 5, Qtyx5 and Pr
                ' CHA are 0. Imon comes from Val, so text that does not start with a number
                ' becomes 0. Done is left empty.
                db1.Rows.Add(myData.Rows(i).Item("pcode").ToString(), myData.Rows(i).Item("pdescribe").ToString(), Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("pexiste").ToString())), 3), Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("pexiste").ToString())), 3), 0, Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("pdeposito1").ToString())), 3), Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("pdeposito1").ToString())), 3), 0, Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("pdeposito2").ToString())), 3), Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("pdeposito2").ToString())), 3), 0, Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("pdeposito3").ToString())), 3), Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("pdeposito3").ToString())), 3), 0, Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("pcomprometido").ToString())), 3), 0, Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("pproduce").ToString())), 3), stocklocal, 0, stocklocal, Reemplazardecimales(myData.Rows(i).Item("pcosto").ToString()), Reemplazardecimales(myData.Rows(i).Item("pcostosalen").ToString()), Math.Round(TCostLocal, decTot), 0, Math.Round(TCostLocal, decTot), myData.Rows(i).Item("pdepartamento").ToString(), myData.Rows(i).Item("pmedida").ToString(), "", myData.Rows(i).Item("pden").ToString(), CDbl(Reemplazardecimales(myData.Rows(i).Item("pventa1").ToString())), CDbl(Reemplazardecimales(myData.Rows(i).Item("pventa2").ToString())), 0, 0, 0, 0, Val(myData.Rows(i).Item("pmoneydif").ToString()), 0)
            Next
            ' With no rows, lbltotalreg keeps its previous value and Corregir is not called.
            If db1.Rows.Count > 0 Then
                lbltotalreg.Text = db1.Rows.Count
                db1.Focus()
                Corregir(False)
            End If
            CN_Close(CoN)

        Catch ex As Exception
            CN_Close(CoN)
            ' The failure is logged, then shown; rows added before the error remain in db1.
            Errores_locales(Err.Number, ex.Message, "Cargando Ajuste de Inventarios")
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Cargando Ajuste de Inventarios")
        Finally
            ' Finally closes the connection on every path, including after a failure.
            CN_Close(CoN)
        End Try
    End Sub

    ''' <summary>
    ''' Saves every column header and cell of the given grid to nfile. The lines are in the format
    ''' AbrirAqui reads back, one file line per grid row.
    ''' </summary>
    Private Sub GuardarAqui(ByVal obji As Object, ByVal nfile As String)
        Dim dgv As DataGridView
        dgv = CType(obji, DataGridView)
        Dim i, j As Integer
        Dim sb As System.Text.StringBuilder
        Try
            sb = New System.Text.StringBuilder
            ' abre el archivo, agrega las filas y cierra
            FileOpen(1, nfile, OpenMode.Output)
            sb.Length = 0
            ' agrega los titulos
            For i = 0 To dgv.Columns.Count - 1
                sb.Append(dgv.Columns.Item(i).HeaderText & vbTab)
            Next
            ' The header line starts with a different marker from the data lines, so AbrirAqui
            ' skips it when reloading.
            PrintLine(1, "æ2" & sb.ToString)
            Pb1.Value = 0
            ' The progress bar's range is the row count, and it is advanced once per written row.
            Pb1.Maximum = dgv.Rows.Count
            i = 0
            For j = 0 To dgv.Rows.Count - 1
                sb.Length = 0
                For i = 0 To dgv.Columns.Count - 1
                    ' Every field, including the last, is followed by a tab; an empty cell
                    ' concatenates as an empty string, so it still takes up one tab-terminated
                    ' field.
                    sb.Append(dgv(i, j).Value & vbTab)
                Next
                ' ChrW(163) marks a data line; AbrirAqui keeps only lines starting with it.
                PrintLine(1, ChrW(163) & sb.ToString)
                Pb1.Value = j
            Next
            FileClose(1)
        Catch ex As Exception
            ' Errors are only logged, with no message to the user, and the file may hold only the
            ' lines written before the failure.
            Errores_locales(Err.Number, ex.Message, "Guardando Ajuste de Inventarios")
        Finally
            ' The progress bar is reset and file 1 is closed whether or not the save succeeded.
            Pb1.Value = 0
            FileClose(1)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds db1's columns, then replaces its rows with the data lines of nfile. Each column's
    ''' name is its index as text ("0" to "37"), and the header is the visible title.
    ''' </summary>
    Private Sub AbrirAqui(ByVal nfile As String)
        Dim i As Int16
        db1.Columns.Clear()
        i = 0
        db1.Columns.Add(i, "Codigo")
        i = i + 1
        db1.Columns.Add(i, "Descripción")
        i = i + 1
        ' i has already advanced, so i - 1 always addresses the column added just before.
        db1.Columns.Item(i - 1).Width = 200
        db1.Columns.Add(i, "Existencia Local")
        i = i + 1
        db1.Columns.Item(i - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns.Add(i, "Ajustado")
        i = i + 1
        db1.Columns.Item(i - 1).Width = 70
        db1.Columns.Item(i - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns.Add(i, "Diferencia")
        i = i + 1
        db1.Columns.Item(i - 1).Width = 70
        db1.Columns.Item(i - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns.Add(i, "Deposito 1")
        i = i + 1
        db1.Columns.Item(i - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns.Add(i, "Ajustado")
        i = i + 1
        db1.Columns.Item(i - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns.Item(i - 1).Width = 70
        db1.Columns.Add(i, "Diferencia")
        i = i + 1
        db1.Columns.Item(i - 1).Width = 70
        db1.Columns.Item(i - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns.Add(i, "Deposito 2")
        i = i + 1
        db1.Columns.Item(i - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns.Add(i, "Ajustado")
        i = i + 1
        db1.Columns.Item(i - 1).Width = 70
        db1.Columns.Item(i - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns.Add(i, "Diferencia")
        i = i + 1
        db1.Columns.Item(i - 1).Width = 70
        db1.Columns.Item(i - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns.Add(i, "Deposito 3")
        i = i + 1
        db1.Columns.Item(i - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns.Add(i, "Ajustado")
        i = i + 1
        db1.Columns.Item(i - 1).Width = 70
        db1.Columns.Item(i - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns.Add(i, "Diferencia")
        i = i + 1
        db1.Columns.Item(i - 1).Width = 70
        db1.Columns.Item(i - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns.Add(i, "Ext. Comprometida")
        i = i + 1
        db1.Columns.Item(i - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns.Add(i, "Ext. Apartada")
        i = i + 1
        db1.Columns.Item(i - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns.Add(i, "Ext. Producción")
        i = i + 1
        db1.Columns.Item(i - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns.Add(i, "T. Ext. Antes")
        i = i + 1
        db1.Columns.Item(i - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns.Add(i, "T. Ext. Ajustada")
        i = i + 1
        db1.Columns.Item(i - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns.Add(i, "T. Ext. Actual")
        i = i + 1
        db1.Columns.Item(i - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Money column headers carry the currency text held in Mone.
        db1.Columns.Add(i, "Costo Full x UNI " & Mone.ToString)
        i = i + 1
        db1.Columns.Item(i - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns.Add(i, "Costo Salida x UNI " & Mone.ToString)
        i = i + 1
        db1.Columns.Item(i - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns.Add(i, "T. Costo Antes " & Mone.ToString)
        i = i + 1
        db1.Columns.Item(i - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns.Add(i, "T. Costo Ajustado " & Mone.ToString)
        i = i + 1
        db1.Columns.Item(i - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns.Add(i, "T. Costo Actual " & Mone.ToString)
        i = i + 1
        db1.Columns.Item(i - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns.Add(i, "Departamento")
        i = i + 1
        db1.Columns.Add(i, "Unidad")
        i = i + 1
        db1.Columns.Add(i, "Referencia")
        i = i + 1
        db1.Columns.Add(i, "Tipo")
        i = i + 1
        db1.Columns.Add(i, "Precio 1 " & Mone.ToString)
        i = i + 1
        db1.Columns.Item(i - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns.Add(i, "Precio 2 " & Mone.ToString)
        i = i + 1
        db1.Columns.Item(i - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns.Add(i, "Precio 3 " & Mone.ToString)
        i = i + 1
        db1.Columns.Item(i - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns.Add(i, "Precio 4 " & Mone.ToString)
        i = i + 1
        db1.Columns.Item(i - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns.Add(i, "Precio 5 " & Mone.ToString)
        i = i + 1
        db1.Columns.Item(i - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns.Add(i, "Qtyx5")
        i = i + 1
        db1.Columns.Item(i - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns.Add(i, "Imon")
        i = i + 1
        db1.Columns.Item(i - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns.Add(i, "Pr CHA")
        i = i + 1
        db1.Columns.Item(i - 1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' Done is the 38th column, index 37.
        db1.Columns.Add(i, "Done")
        i = i + 1
        Dim sb As System.Text.StringBuilder
        Dim sr1 As String()
        ' valida que el archivo exista
        If My.Computer.FileSystem.FileExists(nfile) = False Then Exit Sub
        sb = New System.Text.StringBuilder
        Try
            ' borra el datagrid
            db1.Rows.Clear()
            ' abre el archivo
            FileOpen(1, nfile, OpenMode.Input)
            ' lee los datos del archivo y los carga en memoria
            While Not EOF(1)
                ' The Split result replaces this array, so its length comes from the line's field
                ' count, not from this size.
                ReDim sr1(39)
                sb.Length = 0
                sb.Append(LineInput(1))
                ' Only lines starting with ChrW(163) are loaded, so the header line and any other
                ' lines are skipped.
                If Strings.Left(sb.ToString, 1) = ChrW(163) Then
                    ' Mid$ from position 2 drops the marker, and the ten extra tabs pad short
                    ' lines. A line with 25 tab-terminated fields has 35 tabs, which gives 36
                    ' elements, just enough for index 35. A line with 24 fields gives 35 elements
                    ' and raises an index error on the next line.
                    sr1 = Split(Mid$(sb.ToString & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab, 2), vbTab)
                    ' Only the first 36 fields are used, so Pr CHA and Done stay empty, and every
                    ' value enters the grid as text.
                    db1.Rows.Add(sr1(0), sr1(1), sr1(2), sr1(3), sr1(4), sr1(5), sr1(6), sr1(7), sr1(8), sr1(9), sr1(10), sr1(11), sr1(12), sr1(13), sr1(14), sr1(15), sr1(16), sr1(17), sr1(18), sr1(19), sr1(20), sr1(21), sr1(22), sr1(23), sr1(24), sr1(25), sr1(26), sr1(27), sr1(28), sr1(29), sr1(30), sr1(31), sr1(32), sr1(33), sr1(34), sr1(35))
                End If
            End While
            ' As in BuscaporBusqueda, an empty result leaves lbltotalreg unchanged and skips
            ' Corregir.
            If db1.Rows.Count > 0 Then
                lbltotalreg.Text = db1.Rows.Count
                Corregir(False)
            End If
        Catch ex As Exception
            ' A read error closes the file, is logged and shown, and rows loaded before it remain
            ' in db1.
            FileClose(1)
            Errores_locales(Err.Number, ex.Message, "Abriendo Ajuste de Inventarios")
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Abriendo Ajuste de Inventarios")
        Finally
            ' y cierra el archvo
            FileClose(1)
        End Try
    End Sub

End Class
