' Handles the results of a physical inventory count on the scanpalm form. Each db1 row carries a
' status code in column 22 (200, 300, 100 or other), and that code drives the row colours, the
' counts on the four summary links and the filtered copy shown in dbresult. Results can be saved
' to and reloaded from semicolon-delimited .his files in TempRuta. Rows with status 200 and a
' positive column 7 can be posted as an autoconsumo, which writes a tab-delimited .dat file and
' inserts a traslado row. The shared value dondememeti, set when a tab is entered, decides which
' grid the export and print buttons use, and every file routine here uses VB file number 1, so
' they must not run nested.
Option Explicit On
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports System.Math

Partial Public Class scanpalm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Totals column 7 (labeled "Exist. Faltante" in the layout LoPasa copies into dbresult) and
    ''' its cost in column 8 over status-200 rows, then numbers the autoconsumo, writes its file and
    ''' records it.
    ''' </summary>
    Private Sub AutOreport1()
        Dim tpendT, viva As Double
        For a = 0 To db1.Rows.Count - 1
            ' Example: two status-200 rows with column 7 = 3 and 2 and column 8 = 15.5 and 4 give
            ' tpendT = 5 and viva = 19.5. Rows with another status or a quantity that is not
            ' positive are skipped.
            If db1.Item(7, a).Value > 0 And Val(db1.Item(22, a).Value) = 200 Then
                tpendT += db1.Item(7, a).Value
                viva += db1.Item(8, a).Value
            End If
        Next

        ' With nothing missing, no number, file or database row is created and no message is
        ' shown.
        If tpendT = 0 Then

            Exit Sub
        End If
        ' The same number names the .dat file and becomes trasref, which links the file to the
        ' database record.
        Dim elnumAut As Integer = AumentarNumbers("m"c)
        ' The file is written before the insert, so a failed write aborts with a warning and no
        ' traslado row is created.
        If GuardaAutoConsumo(elnumAut) = False Then
            MsgBox("Imposible crear el archivo del autoconsumo", 48, "Autoconsumo")
            Exit Sub
        End If
        ' Replace turns a comma decimal separator into a point so the totals are valid SQL
        ' literals, e.g. 19,5 becomes 19.5. The confirmation appears only when CrearVarios returns
        ' True; a failed insert is not reported here.
        If CrearVarios("insert into traslado(trasref, tras_fecha, trtipo, trmotivo, trextras, trresponsable, trfirma, trorigen, trdestino, trdpto, trcant, trcosto, trtotal, trcuantos, trestado, trequipo, trvacio) values(" & elnumAut & ", '" & main.lblfecaja.Text & "', 'AUTC', '" & "Ajuste por Recolección" & "', " & "'Realización fisica de Inventario " & "', " & "'" & NombreEmpresa.ToString() & "', '" & UserOnline & "', 'Todas exis.', '" & "Autoconsumo" & "', " & "'Admin', " & Replace(tpendT, ",", ".") & ", " & Replace(viva, ",", ".") & ", " & 0 & ", " & 0 & ", 'Libre', '" & YoSoy & "', '" & "DordaBex Soft" & "');") = True Then

            MsgBox("¡Se ha creado un autoconsumo con el # (" & elnumAut & ")!", MsgBoxStyle.Information, "Autoconsumo")
        End If

    End Sub
    ''' <summary>
    ''' Writes one tab-separated line for each db1 row whose column 10 is positive, overwriting any
    ''' existing Ar&lt;nfile&gt;.dat. This row filter is independent of the status code that
    ''' AutOreport1 uses for its totals.
    ''' </summary>
    Public Function GuardaAutoConsumo(ByVal nfile As String) As Boolean
        Dim its As String = RGlobaL & Empfolder & "Cuentas\Ar" & nfile & ".dat"
        Try
            FileOpen(1, its, OpenMode.Output)
            For b = 0 To db1.Rows.Count - 1
                If db1.Item(10, b).Value > 0 Then
                    ' Under late binding, a non-numeric cell in column 2 or column 10 throws here,
                    ' which ends in the Catch and a False result.
                    Dim dsdsd As Double = db1.Item(2, b).Value
                    Dim upmp As Integer = 0

                    ' Each line has 20 fields: columns 0, 1 and 2, column 2 again as a Double, the
                    ' location label, column 11, a zero, the cash-date label, column 18, six empty
                    ' fields, upmp (always 0), and then columns 3, 11, 4 and 12.
                    PrintLine(1, db1.Item(0, b).Value & Chr(9) & db1.Item(1, b).Value & Chr(9) & db1.Item(2, b).Value & Chr(9) & dsdsd & Chr(9) & lblubicac.Text & Chr(9) & db1.Item(11, b).Value & Chr(9) & 0 & Chr(9) & main.lblfecaja.Text & Chr(9) & db1.Item(18, b).Value & Chr(9) & "" & Chr(9) & "" & Chr(9) & "" & Chr(9) & "" & Chr(9) & "" & Chr(9) & "" & Chr(9) & upmp & Chr(9) & db1.Item(3, b).Value & Chr(9) & db1.Item(11, b).Value & Chr(9) & db1.Item(4, b).Value & Chr(9) & db1.Item(12, b).Value)
                End If
            Next
            Dim neg2 As Double = True
            Return neg2
        Catch localex As System.Exception
            Dim neg2 As Double = False
            Return neg2
        Finally
            ' Closing in Finally releases file 1 on both the success and failure paths.
            FileClose(1)
        End Try
    End Function
    ''' <summary>
    ''' Counts and colours rows by status: 200 is light green (modified), 300 is light sea green
    ''' (stock already correct) and 100 is light coral (failed). Any other value, including blank,
    ''' counts as unverified and is not coloured.
    ''' </summary>
    Private Sub RellenarYMarcarErrores()
        Dim erok As Integer = 0, erknoex As Integer = 0, erfaill As Integer = 0, no_ver As Integer = 0
        For y = 0 To db1.Rows.Count - 1
            If Val(db1.Item(22, y).Value) = 200 Then
                ColorearUnaLinea(db1, y, Color.LightGreen)
                erok += 1
            Else
                If Val(db1.Item(22, y).Value) = 300 Then
                    ColorearUnaLinea(db1, y, Color.LightSeaGreen)
                    erknoex += 1
                Else
                    If Val(db1.Item(22, y).Value) = 100 Then
                        ColorearUnaLinea(db1, y, Color.LightCoral)
                        erfaill += 1
                    Else
                        no_ver += 1
                    End If
                End If
            End If

            ' The labels are rewritten on every pass, so they end up showing the final counts.
            ' Setting Tag to 1 is what enables the link handlers, and when db1 is empty neither
            ' the text nor the Tag is touched.
            li1.Text = "Productos Modificados (" & erok & ")"
            li1.Tag = 1
            li2.Text = "Productos con Existencia Correcta (" & erknoex & ")"
            li2.Tag = 1
            li3.Text = "Productos No verificados (" & no_ver & ")"
            li3.Tag = 1
            li4.Text = "Productos que fallaron al aplicar (" & erfaill & ")"
            li4.Tag = 1
        Next
    End Sub
    ''' <summary>
    ''' Tries to delete every file listed in list1, counting failures rather than stopping, so one
    ''' file that can't be deleted doesn't block the rest. The list is then refreshed and db2
    ''' cleared either way, and the result is True only when no deletion failed.
    ''' </summary>
    Private Function eliminarFilketos() As Boolean
        Dim falls As Integer = 0
        For a = 0 To list1.Items.Count - 1
            Try
                My.Computer.FileSystem.DeleteFile(TempRuta & list1.Items(a))
            Catch ex As System.Exception
                falls += 1
            End Try
        Next
        mostrarFiles(TempRuta)
        db2.Rows.Clear()
        If falls = 0 Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Each cell is followed by ";", so a 23-column row splits back into 23 fields plus one
    ''' trailing empty field, which is the form AbrirHistoricos reads. Because of the prefix and
    ''' suffix, reading the file back requires the name "Rpdc_&lt;lname&gt;_89u".
    ''' </summary>
    Private Function AlmacenarResultadodeProcesos(ByVal lname As String) As Boolean
        Dim its As String = TempRuta & "Rpdc_" & lname & "_89u.his"
        Try
            FileOpen(1, its, OpenMode.Output)

            For a = 0 To db1.Rows.Count - 1
                Dim linea As String = ""
                For b = 0 To db1.ColumnCount - 1
                    linea &= db1.Item(b, a).Value & ";"
                Next
                PrintLine(1, linea)
            Next
            FileClose(1)
            Return True
        Catch ex As System.Exception
            Return False
        Finally
            FileClose(1)
        End Try
    End Function
    ''' <summary>
    ''' Picks the grid from dondememeti: 1 exports db2 with the collected-file totals, 2 exports
    ''' dbresult with its summary, 3 exports dbhistorico without a header, and any other value
    ''' exports db1 with the overall totals.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles tlexportar.Click

        Dim titulots As String = "Listado procesado de Datos Recolectados"
        Dim encabezados As String = ""
        Dim variofp As DataGridView = db1

        If dondememeti = 1 Then
            titulots = "Detalles de archivo Recolectado " & lblnfilet.Text
            encabezados = Label17.Text & Chr(9) & lblmaxitemsl.Text & Chr(9) & Label18.Text & Chr(9) & lblexis.Text & Chr(9) & lblexistot.Text & Chr(9) & lblexrecol.Text & Chr(9) & lblrecoltot.Text & Chr(9) & lblexfal.Text & Chr(9) & lblfaltot.Text & Chr(9) & lblexsobra.Text & Chr(9) & lblexsobratot.Text & Chr(9) & lblexajust.Text & Chr(9) & lblexajustot.Text & Chr(9) & lblexotrubi.Text & Chr(9) & lblexotrubitot.Text

            variofp = db2
        ElseIf dondememeti = 2 Then

            variofp = dbresult
            titulots = lblresultar.Text
            encabezados = ToolStripLabel1.Text & Chr(9) & lblrescnt.Text & Chr(9) & lbltexisrest.Text & Chr(9) & lbltotalres1.Text
        ElseIf dondememeti = 3 Then

            variofp = dbhistorico
            titulots = "Listado de Histórico de Procesos Aplicados"
            encabezados = ""
        Else
            Dim fninde As String = ""
            ' For a reloaded history, the lblfuncion text is inserted into the title.
            If itishistoric = True Then fninde = lblfuncion.Text
            titulots = "Listado " & fninde & " procesado de Datos Recolectados"
            encabezados = Label17.Text & Chr(9) & lblmaxitemsl.Text & Chr(9) & Label18.Text & Chr(9) & lblexis.Text & Chr(9) & lblexistot.Text & Chr(9) & lblexrecol.Text & Chr(9) & lblrecoltot.Text & Chr(9) & lblexfal.Text & Chr(9) & lblfaltot.Text & Chr(9) & lblexsobra.Text & Chr(9) & lblexsobratot.Text & Chr(9) & lblexajust.Text & Chr(9) & lblexajustot.Text & Chr(9) & lblexotrubi.Text & Chr(9) & lblexotrubitot.Text
            variofp = db1
        End If

        ' An empty grid exits before the save dialog opens.
        If variofp.Rows.Count = 0 Then Exit Sub
        Dim guarr As New SaveFileDialog
        guarr.Title = "Exportar " & titulots
        guarr.Filter = "Archivo de Excel (*.xls) |*.xls| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If guarr.ShowDialog() = DialogResult.OK Then
                ' The tab-joined header starts with a line break, and the export goes to whatever
                ' path the user chose.
                If ExportarReporteS(variofp, titulots, guarr.FileName, vbCrLf & encabezados) = True Then
                    MsgBox("¡Exportado satisfactoriamente!", 64, "Exportar")
                Else
                    MsgBox("Imposible Exportar archivo", 48, "No Encontrado")
                End If
            End If

        Catch ex As System.Exception

        End Try

    End Sub

    ''' <summary>
    ''' Each link opens its category only after RellenarYMarcarErrores has set that link's Tag to 1.
    ''' </summary>
    Private Sub li1_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles li1.LinkClicked
        If Val(li1.Tag) > 0 Then LoPasa(1)
    End Sub

    Private Sub li2_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles li2.LinkClicked
        If Val(li2.Tag) > 0 Then LoPasa(2)
    End Sub

    Private Sub li3_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles li3.LinkClicked
        If Val(li3.Tag) > 0 Then LoPasa(3)
    End Sub

    Private Sub li4_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles li4.LinkClicked
        If Val(li4.Tag) > 0 Then LoPasa(4)
    End Sub

    ''' <summary>
    ''' Rebuilds the 23 dbresult columns, then copies the db1 rows whose column-22 value matches the
    ''' chosen link (1 → 200, 2 → 300, 3 → 0, 4 → 100). It returns True when at least one row was
    ''' copied.
    ''' </summary>
    Private Function LoPasa(ilo As Integer) As Boolean
        Dim varresult As Boolean
        dbresult.Columns.Clear()
        dbresult.Columns.Add(0, "Código")
        dbresult.Columns.Add(1, "Producto")
        dbresult.Columns.Add(2, "Costo " & Mone.ToString())
        dbresult.Columns.Add(3, "Existencia Anterior")
        dbresult.Columns.Add(4, "Total. Costo " & Mone.ToString())

        dbresult.Columns.Add(5, "Exist. Recolectada")
        dbresult.Columns.Add(6, "Total. Costo " & Mone.ToString())
        dbresult.Columns.Add(7, "Exist. Faltante")
        dbresult.Columns.Add(8, "Total. Costo " & Mone.ToString())
        dbresult.Columns.Add(9, "Exist. Sobrante")
        dbresult.Columns.Add(10, "Total. Costo " & Mone.ToString())
        dbresult.Columns.Add(11, "Exist. Ajustada")
        dbresult.Columns.Add(12, "Total. Costo " & Mone.ToString())

        dbresult.Columns.Add(13, "Contabilizada")
        dbresult.Columns.Add(14, "ID Dep.")
        dbresult.Columns.Add(15, "Departamento.")
        dbresult.Columns.Add(16, "ID S-Dep.")
        dbresult.Columns.Add(17, "Sub Departamento.")
        dbresult.Columns.Add(18, "Medida")
        dbresult.Columns.Add(19, "Ubicación")
        dbresult.Columns.Add(20, "Exist. Otras Ubica")
        dbresult.Columns.Add(21, "Total. Costo " & Mone.ToString())
        dbresult.Columns.Add(22, "Acciones")
        dbresult.Columns.Item(0).Width = 100
        dbresult.Columns.Item(1).Width = 200
        dbresult.Columns.Item(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbresult.Columns.Item(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbresult.Columns.Item(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbresult.Columns.Item(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbresult.Columns.Item(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbresult.Columns.Item(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbresult.Columns.Item(21).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        dbresult.Rows.Clear()
        lblresultar.Text = "Sin Resultado"
        ' Run on the now-empty grid, this resets the count and total labels to zero. An ilo
        ' outside 1 to 4 leaves them that way, with "Sin Resultado".
        Sumar_Resultados()
        Dim buscar As Integer = 0

        If ilo = 1 Then
            buscar = 200
            lblresultar.Text = li1.Text
        ElseIf ilo = 2 Then
            buscar = 300
            lblresultar.Text = li2.Text
        ElseIf ilo = 3 Then
            ' Val of blank or non-numeric text is 0, so link 3 lists rows with no status. A code
            ' outside 0, 100, 200 and 300 is counted as unverified by RellenarYMarcarErrores but
            ' is not listed here.
            buscar = 0
            lblresultar.Text = li3.Text
        ElseIf ilo = 4 Then
            buscar = 100
            lblresultar.Text = li4.Text
        Else
            dbresult.Rows.Clear()
            Exit Function
        End If
        For a = 0 To db1.Rows.Count - 1
            Dim col As String = ""

            If Val(db1.Item(22, a).Value) = buscar Then
                ' Cells are copied by position, so db1 must keep the column order of the headers
                ' above. The array bound ColumnCount leaves one extra element set to Nothing.
                Dim row(db1.ColumnCount) As String

                For b = 0 To db1.ColumnCount - 1
                    row(b) = db1.Item(b, a).Value
                Next
                dbresult.Rows.Add(row)
            End If
        Next

        TabControl1.SelectTab(2)
        If dbresult.Rows.Count > 0 Then
            Sumar_Resultados()
            varresult = True
        Else
            varresult = False
        End If
        Return varresult
    End Function
    ''' <summary>
    ''' Sums column 3 (previous stock) and column 4 (its cost), skipping non-numeric cells. Example:
    ''' column 3 values 4 and 6 with column 4 values 10.5 and "n/a" give 10 units and a cost of
    ''' 10.5. Only the first two slots of sum are used.
    ''' </summary>
    Private Sub Sumar_Resultados()
        Dim sum(15) As Double
        For y = 0 To dbresult.Rows.Count - 1
            If IsNumeric(dbresult.Item(3, y).Value) Then
                sum(0) += dbresult.Item(3, y).Value
            End If
            If IsNumeric(dbresult.Item(4, y).Value) Then
                sum(1) += dbresult.Item(4, y).Value
            End If
        Next
        lblrescnt.Text = dbresult.RowCount
        lbltexisrest.Text = My_Formati(sum(0), 3, 1)
        ToolStripLabel2.Text = "Total " & Mone.ToString()
        lbltotalres1.Text = My_Formati(sum(1), decTot, 1)
    End Sub
    ''' <summary>
    ''' Replaces db1's rows with the lines of TempRuta &amp; lname &amp; ".his". A missing file
    ''' returns False and leaves db1 untouched.
    ''' </summary>
    Private Function AbrirHistoricos(ByVal lname As String) As Boolean
        Dim its As String = TempRuta & lname & ".his"
        If Not My.Computer.FileSystem.FileExists(its) Then Exit Function
        Try
            db1.Rows.Clear()

            FileOpen(1, its, OpenMode.Input)
            Do While Not EOF(1)

                Dim linea(24) As String
                linea = Split(LineInput(1), ";")
                ' A line with fewer than 23 fields throws here, so the function returns False with
                ' db1 only partly loaded.
                db1.Rows.Add(linea(0), linea(1), linea(2), linea(3), linea(4), linea(5), linea(6), linea(7), linea(8), linea(9), linea(10), linea(11), linea(12), linea(13), linea(14), linea(15), linea(16), linea(17), linea(18), linea(19), linea(20), linea(21), linea(22))
            Loop
            FileClose(1)
            ' After loading, the overall totals, colours and link counts are rebuilt from the
            ' reloaded rows.
            Sumar_AllTotalProds()
            RellenarYMarcarErrores()
            Return True
        Catch ex As System.Exception

            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try
    End Function

    ''' <summary>
    ''' Delegates to the menu item so both controls share one code path.
    ''' </summary>
    Private Sub ToolStripButton9_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton9.Click
        RegresarAVentasToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' These Enter handlers set dondememeti to 2, 0 and 1, the values the export and print buttons
    ''' branch on.
    ''' </summary>
    Private Sub TabPage1_Enter(sender As Object, e As System.EventArgs) Handles TabPage1.Enter
        dondememeti = 2
    End Sub

    Private Sub tbmain_Enter(sender As System.Object, e As System.EventArgs) Handles tbmain.Enter
        dondememeti = 0
    End Sub

    Private Sub tbcolect_Enter(sender As Object, e As System.EventArgs) Handles tbcolect.Enter
        dondememeti = 1
    End Sub

    ''' <summary>
    ''' Uses the same grid choice as the export button and passes the matching index to
    ''' imprimirtodos; an empty grid prints nothing.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton4.Click
        If dondememeti = 1 Then
            If db2.Rows.Count = 0 Then Exit Sub
            imprimirtodos(1, True)

        ElseIf dondememeti = 2 Then
            If dbresult.Rows.Count = 0 Then Exit Sub
            imprimirtodos(2, True)
        ElseIf dondememeti = 3 Then
            If dbhistorico.Rows.Count = 0 Then Exit Sub
            imprimirtodos(3, True)
        Else
            If db1.Rows.Count = 0 Then Exit Sub
            imprimirtodos(0, True)
        End If
    End Sub


End Class
