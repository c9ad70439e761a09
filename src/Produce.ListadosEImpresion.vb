' Lists the production runs stored in the produce_list table and prints or exports them from the
' Produce form. On load, the form fills the active-runs grid db1 with rows whose plstatus is below
' 4. That listing then fills the finished-runs grid dbhistoric (plstatus equal to 4) for the
' period taken from the cash date, and that listing in turn calls ListarAllProductOnProcess. Both
' listings reuse the shared connection CoN and the shared command, adapter and DataTable, opening
' with ConectaLe and closing with CN_Close. Imprimirtodos picks a grid and a column layout by
' index for OpcionPrint, and the export buttons pass a grid, a title and a totals line to
' ExportarReporteS.
Imports System.Data.SqlClient
Imports MySql.Data
Imports MySql.Data.MySqlClient
Partial Public Class Produce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets up captions and colors, fills the location combos, then runs the first listing; the
    ''' currency captions come from Mone.
    ''' </summary>
    Private Sub Produce_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label14.BackColor = MyColorDordaBex
        Label113.BackColor = MyColorDordaBex
        Label6.BackColor = MyColorDordaBex
        lblidproduce.BackColor = MyColorDordaBex

        Label11.Text = "Total Costos " + Mone.ToString
        Label8.Text = "Total Costos " + Mone.ToString
        Label1.BackColor = MyColorDordaBex
        lblwhere.Text = "Del Mes actual"
        Label4.Text = "Total Costo " + Mone.ToString

        ' Both combos hold the same four locations in the same order, so a selected index means
        ' the same place in either list.
        cmbubicaini.Items.Clear()
        cmbubicaini.Items.Add("Existencia Local")
        cmbubicaini.Items.Add("Deposito 1")
        cmbubicaini.Items.Add("Deposito 2")
        cmbubicaini.Items.Add("Deposito 3")

        cmbubicafin.Items.Clear()
        cmbubicafin.Items.Add("Existencia Local")
        cmbubicafin.Items.Add("Deposito 1")
        cmbubicafin.Items.Add("Deposito 2")
        cmbubicafin.Items.Add("Deposito 3")


        Me.Location = New Point(2, 2)
        ' The working date is read from the caption on main and converted to a date implicitly.
        date1.Value = main.lblfecaja.Text
        ' Runs last, so the labels the listings write their totals into are already set up when
        ' the grids are filled.
        ListarProduccionesActivas()
    End Sub
    Private Sub ToolStripButton3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        ' Comparing the row count with Nothing is the same as comparing it with zero, so an empty
        ' grid prints nothing.
        If db1.Rows.Count = Nothing Then
            Exit Sub
        Else
            ' Index 0 selects the active-runs layout in Imprimirtodos.
            Imprimirtodos(0, True)
        End If

    End Sub
    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        If dbhistoric.Rows.Count = Nothing Then
            Exit Sub
        Else
            ' Index 1 selects the finished-runs layout, with lblwhere's period text as the
            ' subtitle.
            Imprimirtodos(1, True)
        End If

    End Sub
    ''' <summary>
    ''' The index i chooses the grid and the layout: 0 for active runs, 1 for finished runs, 2 for
    ''' dbcomproduce, 3 for dbfinalpr, and 4 for dbfinalpr loaded for the finished run in row
    ''' slrow1; any other value prints nothing. iNorma is passed unchanged to MadeReportPrinted.
    ''' Every branch builds six arrays with one entry per printed column, so xSize, xPosX, xFall,
    ''' xFooter and clasTule must stay the same length as xCols when a column is added.
    ''' </summary>
    Sub Imprimirtodos(ByVal i As Short, ByVal iNorma As Boolean)
        Dim eEsHoraint As Boolean = False 'ver si es hora o no
        Dim pOoO As New OpcionPrint
        If i = 0 Then
            Dim xCols As Integer() = {0, 1, 2, 3, 4, 5, 6, 7}
            Dim xSize As Integer() = {70, 150, 100, 100, 70, 70, 100, 100} ' tamaño columnas
            Dim xPosX As Integer() = {0, 75, 155, 105, 105, 75, 75, 105} 'espaciado o posicion
            Dim xFall As Integer() = {0, 0, 1, 0, 0, 0, 0, 0}
            Dim xFooter As String() = {"", "Total " + Mone.ToString, "", Label9.Text, "", "", "", ""} 'footer
            Dim clasTule As Integer() = {250, 350, 100, 10, 70, 70, 100, 100}
            ' The row limit is RowCount minus one, which is the grid's last row index; the
            ' arguments 7 and 8 are the same in every branch.
            pOoO.MadeReportPrinted(iNorma, db1, db1.RowCount - 1, Label14.Text, "", 7, 8, eEsHoraint, xCols, xSize, xPosX, xFall, xFooter, clasTule, 0, False)
        ElseIf i = 1 Then
            Dim xCols As Integer() = {0, 1, 2, 3, 4, 5, 6, 7}
            Dim xSize As Integer() = {70, 150, 100, 100, 70, 70, 100, 100}
            Dim xPosX As Integer() = {0, 75, 155, 105, 105, 75, 75, 105}
            Dim xFall As Integer() = {0, 0, 1, 0, 0, 0, 0, 0}
            Dim xFooter As String() = {"", "Total " + Mone.ToString, "", Label9.Text, "", "", "", ""}
            Dim clasTule As Integer() = {250, 350, 100, 10, 70, 70, 100, 100}
            pOoO.MadeReportPrinted(iNorma, dbhistoric, dbhistoric.RowCount - 1, Label1.Text, lblwhere.Text, 7, 8, eEsHoraint, xCols, xSize, xPosX, xFall, xFooter, clasTule, 0, False)
        ElseIf i = 2 Then
            ' Eight columns, with a footer labeled Totales that carries the measure total from
            ' lblmedidas and the cost total prefixed by the currency.
            Dim xCols As Integer() = {0, 1, 2, 3, 4, 5, 6, 7}
            Dim xSize As Integer() = {70, 190, 100, 50, 100, 100, 60, 60}
            Dim xPosX As Integer() = {0, 75, 190, 105, 55, 105, 110, 65}
            Dim xFall As Integer() = {0, 0, 1, 1, 1, 1, 0, 0}
            Dim xFooter As String() = {"Totales", "", lblmedidas.Text, "", "", Mone.ToString + " " + lblcostosactuales.Text, "", ""}
            Dim clasTule As Integer() = {75, 190, 105, 55, 105, 100, 65, 65}
            pOoO.MadeReportPrinted(iNorma, dbcomproduce, dbcomproduce.RowCount - 1, "Producción " + lblnamereceta.Text + ", ID (" + lblidreceta.Text + ")", "Resultado (" + lblproduceqtyfinal.Text + " " + lbltipounidad.Text + ") DE " + lblcodprodfinal.Text + "-" + lbldescribefinal.Text, 7, 8, eEsHoraint, xCols, xSize, xPosX, xFall, xFooter, clasTule, 0, False)
        ElseIf i = 3 Then
            ' Nine columns, one more than the other layouts, with an entirely empty footer.
            Dim xCols As Integer() = {0, 1, 2, 3, 4, 5, 6, 7, 8}
            Dim xSize As Integer() = {60, 150, 100, 50, 100, 100, 60, 60, 60}
            Dim xPosX As Integer() = {0, 65, 155, 105, 55, 105, 110, 65, 65}
            Dim xFall As Integer() = {0, 0, 1, 1, 1, 1, 0, 0, 0}
            Dim xFooter As String() = {"", "", "", "", "", "", "", "", ""}
            Dim clasTule As Integer() = {75, 190, 105, 55, 105, 100, 65, 65, 65}
            pOoO.MadeReportPrinted(iNorma, dbfinalpr, dbfinalpr.RowCount - 1, Label24.Text, lblprodprocc.Text, 7, 8, eEsHoraint, xCols, xSize, xPosX, xFall, xFooter, clasTule, 0, False)
        ElseIf i = 4 Then
            ' Column 6 of the selected finished row holds the production ID; if
            ' Open_Rep_ProducFinaliza returns False for it, the print stops before any layout is
            ' built.
            If Not Open_Rep_ProducFinaliza(dbhistoric.Item(6, slrow1).Value) Then
                Exit Sub
            End If
            Dim xCols As Integer() = {0, 1, 2, 3, 4, 5, 6, 7}
            Dim xSize As Integer() = {70, 190, 100, 50, 100, 100, 60, 60}
            Dim xPosX As Integer() = {0, 75, 190, 105, 55, 105, 110, 65}
            Dim xFall As Integer() = {0, 0, 1, 1, 1, 1, 0, 0}
            ' The footer totals come from the selected row itself: column 8 gives the components
            ' figure and column 7 the cost.
            Dim xFooter As String() = {"Totales", "", dbhistoric.Item(8, slrow1).Value, "", "", Mone.ToString + " " & dbhistoric.Item(7, slrow1).Value, "", ""}
            Dim clasTule As Integer() = {75, 190, 105, 55, 105, 100, 65, 65}
            Dim Head1 As String = "Producción # " & dbhistoric.Item(6, slrow1).Value & " de fecha " & dbhistoric.Item(0, slrow1).Value
            ' Strings.Left cuts the description from column 1 to its first 30 characters, which
            ' keeps the second heading short.
            Dim Head2 As String = "Resultado (" & dbhistoric.Item(3, slrow1).Value & " " & dbhistoric.Item(4, slrow1).Value & ") de " & dbhistoric.Item(2, slrow1).Value & "-" & Strings.Left(dbhistoric.Item(1, slrow1).Value, 30)
            pOoO.MadeReportPrinted(iNorma, dbfinalpr, dbfinalpr.RowCount - 1, Head1, Head2, 7, 8, eEsHoraint, xCols, xSize, xPosX, xFall, xFooter, clasTule, 0, False)
            ' After printing, ListarAllProductOnProcess runs again, because dbfinalpr was just
            ' loaded with the finished run's components.
            ListarAllProductOnProcess()
        End If
    End Sub
    ''' <summary>
    ''' Exports the finished-runs grid; the title joins Label1 and the period text, and the footer
    ''' joins the total caption and Label9 with a tab.
    ''' </summary>
    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        If dbhistoric.Rows.Count = Nothing Then
            Exit Sub
        Else
            Dim exportar As New SaveFileDialog
            exportar.Title = "Exportar Informe "
            ' The filter offers two file types, but ExportarReporteS receives only the chosen file
            ' name.
            exportar.Filter = "Archivo de Excel (*.xls) |*.xls| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
            ' Any exception from the dialog or the export ends the handler without a message.
            Try
                If exportar.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    If ExportarReporteS(dbhistoric, Label1.Text + " " + lblwhere.Text, exportar.FileName, Label4.Text + vbTab + Label9.Text) Then
                        MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                    Else
                        MsgBox("Imposible Exportar", MsgBoxStyle.Exclamation, "No Encontrado")
                    End If
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        If db1.Rows.Count = Nothing Then
            Exit Sub
        Else
            Dim exportar As New SaveFileDialog
            exportar.Title = "Exportar Informe "
            exportar.Filter = "Archivo de Excel (*.xls) |*.xls| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
            Try
                If exportar.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    ' Same flow as the finished-runs export, but for db1, with the active-runs
                    ' total taken from lbltotprodlist.
                    If ExportarReporteS(db1, Label14.Text, exportar.FileName, Label11.Text + vbTab + lbltotprodlist.Text) Then
                        MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                    Else
                        MsgBox("Imposible Exportar", MsgBoxStyle.Exclamation, "No Encontrado")
                    End If
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the db1 columns from scratch on each call, so column indexes 0 to 9 are fixed by
    ''' this order; any code that reads db1 cells by index depends on it.
    ''' </summary>
    Private Sub ListarProduccionesActivas()
        Dim totalproducs As Double
        db1.Columns.Clear()
        db1.Columns.Add(0, "Fecha Inicio")
        db1.Columns.Add(1, "Descripción de Proceso")
        db1.Columns.Add(2, "Producto final")
        db1.Columns.Add(3, "Cant. Preparaciones")
        db1.Columns.Add(4, "Tipo/unidad")
        db1.Columns.Add(5, "ID Formula")
        db1.Columns.Add(6, "ID Producción")
        db1.Columns.Add(7, "Costo " + Mone.ToString)
        db1.Columns.Add(8, "Componentes")
        db1.Columns.Add(9, "Status")
        db1.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(0).Width = 100
        db1.Columns(1).Width = 200
        db1.Columns(2).Width = 100
        ' These defaults stay on screen when the query returns no rows or the connection fails.
        lblcuentas.Text = "Sin Producciones activas"
        lbltotprodlist.Text = 0
        Dim getidp As Integer
        ' If the connection cannot be opened, the grid keeps its new, empty columns and the
        ' finished-runs listing is not run.
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then
            Exit Sub
        End If
        Try
            myData = New DataTable
            myCommand.Connection = CoN
            ' Status values below 4 count as active; the historic listing selects finished runs
            ' with status 4.
            myCommand.CommandText = "select * from produce_list where plstatus < 4 order by pldateini desc;"
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            ' Nothing again stands for zero rows; both branches clear the old rows before anything
            ' is added.
            If myData.Rows.Count = Nothing Then
                db1.Rows.Clear()
            Else
                db1.Rows.Clear()
                For getidp = 0 To myData.Rows.Count - 1
                    ' The running total adds plcostoinicia for every row, the same value shown
                    ' formatted in column 7.
                    totalproducs += Reemplazardecimales(myData.Rows(getidp).Item("plcostoinicia").ToString.ToUpper)
                    ' Column 4, headed Tipo/unidad, is filled from DevMedidaSTR of plcostofinal,
                    ' and column 9 from DevStatus of plstatus.
                    db1.Rows.Add(myData.Rows(getidp).Item("pldateini").ToString, myData.Rows(getidp).Item("plnombre").ToString.ToUpper + " (" + myData.Rows(getidp).Item("plinforma").ToString.ToUpper + ")", _
                                 myData.Rows(getidp).Item("plfinalprod").ToString.ToUpper, _
                                 Reemplazardecimales(myData.Rows(getidp).Item("plfinalqty").ToString.ToUpper), _
                                 DevMedidaSTR(Val(myData.Rows(getidp).Item("plcostofinal").ToString)), myData.Rows(getidp).Item("plformula").ToString, Val(myData.Rows(getidp).Item("plid").ToString), _
                                 My_Formati(Reemplazardecimales(myData.Rows(getidp).Item("plcostoinicia").ToString.ToUpper), decTot, 1), Reemplazardecimales(myData.Rows(getidp).Item("pltotqtyused").ToString.ToUpper), DevStatus(Val(myData.Rows(getidp).Item("plstatus").ToString)))
                Next
                lblcuentas.Text = "Producciones Activas (" + db1.RowCount.ToString + ")"
            End If
            ' Written even when there are no rows, in which case it shows the formatted zero
            ' total.
            lbltotprodlist.Text = My_Formati(totalproducs, decTot, 1)
            ' Runs the finished-runs listing with the cash date and mode 0 before CN_Close, so
            ' both queries share one open connection.
            ListarProduccionesHistoricas(main.lblfecaja.Text, 0)
            Call CN_Close(CoN)
        Catch ex As Exception
            ' The error text goes to lblcuentas, and the connection is closed so the next listing
            ' can reopen it.
            lblcuentas.Text = "Error!!!"
            Call CN_Close(CoN)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' fecha1 is a date string read by character position. ilos picks the period: 0, 1 and 2 filter
    ''' pldatefin by month; 3, 4 and 5 filter by year; any other value follows the same rule as 0 to
    ''' 2.
    ''' </summary>
    Private Sub ListarProduccionesHistoricas(ByVal fecha1 As String, ByVal ilos As Short)
        Dim sla As String
        Dim fecha11 As String
        Dim totalproducs As Double
        dbhistoric.Columns.Clear()
        dbhistoric.Columns.Add(0, "Fecha Final")
        dbhistoric.Columns.Add(1, "Descripción de Proceso")
        dbhistoric.Columns.Add(2, "Producto final")
        dbhistoric.Columns.Add(3, "Cant. Final")
        dbhistoric.Columns.Add(4, "Tipo/unidad")
        dbhistoric.Columns.Add(5, "ID Formula")
        dbhistoric.Columns.Add(6, "ID Producción")
        dbhistoric.Columns.Add(7, "Costo " + Mone.ToString)
        dbhistoric.Columns.Add(8, "Componentes")
        dbhistoric.Columns.Add(9, "Nro. Produc.")
        dbhistoric.Columns.Add(10, "Vencimiento")
        dbhistoric.Columns.Add(11, "Fecha Inicio")
        dbhistoric.Columns.Add(12, "Status")
        dbhistoric.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbhistoric.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbhistoric.Columns(0).Width = 100
        dbhistoric.Columns(1).Width = 200
        dbhistoric.Columns(2).Width = 100
        Dim getidp As Integer
        ' The total and the report toolstrip are reset before the query, so a failed or skipped
        ' query leaves them at zero and disabled.
        Label9.Text = 0
        tlinforme.Enabled = False
        ' An empty date skips the query entirely, and the grid keeps only its rebuilt columns.
        If fecha1 = "" Then
        Else
            If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then
                Exit Sub
            End If
            Try
                myData = New DataTable
                myCommand.Connection = CoN
                ' The shared command may still hold parameters from another query, so they are
                ' removed before @fpart1 and @fpart2 are added.
                myCommand.Parameters.Clear()
                If ilos = 1 Or ilos = 0 Or ilos = 2 Then
                    ' When EF_fechas accepts the string, its first two characters and the four
                    ' characters from position 7 are matched against the same positions of
                    ' pldatefin.
                    If EF_fechas(fecha1) Then
                        sla = " where substring(pldatefin,1,2)=@fpart1  and substring(pldatefin,7,4)=@fpart2"
                        myCommand.Parameters.AddWithValue("@fpart1", Strings.Left(fecha1, 2))
                        myCommand.Parameters.AddWithValue("@fpart2", Mid(fecha1, 7, 4))
                    Else
                        ' Otherwise, the seven characters from position 4 are compared; in a
                        ' string shaped dd/mm/yyyy, characters 4 to 10 are the mm/yyyy part.
                        sla = " where substring(pldatefin,4,7)=@fpart1"
                        myCommand.Parameters.AddWithValue("@fpart1", Mid(fecha1, 4, 7))
                    End If
                ElseIf ilos = 3 Or ilos = 4 Or ilos = 5 Then
                    ' The four characters from position 7 are the year part of a dd/mm/yyyy
                    ' string.
                    sla = " where substring(pldatefin,7,11)=@fpart1"
                    myCommand.Parameters.AddWithValue("@fpart1", Mid(fecha1, 7, 4))
                Else
                    If EF_fechas(fecha1) Then
                        sla = " where substring(pldatefin,1,2)=@fpart1  and substring(pldatefin,7,4)=@fpart2"
                        myCommand.Parameters.AddWithValue("@fpart1", Strings.Left(fecha1, 2))
                        myCommand.Parameters.AddWithValue("@fpart2", Mid(fecha1, 7, 4))
                    Else
                        sla = " where substring(pldatefin,4,7)=@fpart1"
                        myCommand.Parameters.AddWithValue("@fpart1", Mid(fecha1, 4, 7))
                    End If
                End If
                ' Adds plstatus=4 to the WHERE clause built above, so only finished runs are
                ' listed, newest end date first.
                myCommand.CommandText = "select * from produce_list" + sla + " and plstatus=4 order by pldatefin desc;"
                myAdapter.SelectCommand = myCommand
                myAdapter.Fill(myData)
                ' Cleared right after the fill, so the next user of the shared command starts
                ' without these parameters.
                myCommand.Parameters.Clear()

                If myData.Rows.Count = Nothing Then
                    dbhistoric.Rows.Clear()
                    Label2.Text = "Sin Resultados"
                Else
                    dbhistoric.Rows.Clear()
                    For getidp = 0 To myData.Rows.Count - 1
                        ' Same cost accumulation as in the active listing; Label9 receives the
                        ' formatted total.
                        totalproducs += Reemplazardecimales(myData.Rows(getidp).Item("plcostoinicia").ToString.ToUpper)
                        ' Columns 0 to 8 follow the db1 mapping; columns 9 to 11 come from
                        ' plnrolote, pldatevence and pldateini, and the status moves to column 12.
                        dbhistoric.Rows.Add(myData.Rows(getidp).Item("pldatefin").ToString, myData.Rows(getidp).Item("plnombre").ToString.ToUpper + " (" + myData.Rows(getidp).Item("plinforma").ToString.ToUpper + ")", _
                                            myData.Rows(getidp).Item("plfinalprod").ToString.ToUpper, _
                                            Reemplazardecimales(myData.Rows(getidp).Item("plfinalqty").ToString.ToUpper), DevMedidaSTR(Val(myData.Rows(getidp).Item("plcostofinal").ToString)), myData.Rows(getidp).Item("plformula").ToString, myData.Rows(getidp).Item("plid").ToString, _
                                            My_Formati(Reemplazardecimales(myData.Rows(getidp).Item("plcostoinicia").ToString.ToUpper), decTot, 1), Reemplazardecimales(myData.Rows(getidp).Item("pltotqtyused").ToString.ToUpper), myData.Rows(getidp).Item("plnrolote").ToString, myData.Rows(getidp).Item("pldatevence").ToString, myData.Rows(getidp).Item("pldateini").ToString, DevStatus(Val(myData.Rows(getidp).Item("plstatus").ToString)))
                    Next
                    Label2.Text = "Encontradas (" + dbhistoric.RowCount.ToString + ")"
                End If
                Label9.Text = My_Formati(totalproducs, decTot, 1)
                ' Called while CoN is still open, before it is closed.
                ListarAllProductOnProcess()
                Call CN_Close(CoN)
            Catch ex As Exception
                ' Parameters are cleared on failure as well, and the error shows in lblcuentas.
                myCommand.Parameters.Clear()
                lblcuentas.Text = "Error!!!"
                Call CN_Close(CoN)
                Exit Sub
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Each period menu item stores its caption in lblwhere and passes the same text to escoger;
    ''' that caption is also reused as the print and export subtitle.
    ''' </summary>
    Private Sub DelMesActualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelMesActualToolStripMenuItem.Click
        lblwhere.Text = "Del Mes actual"
        escoger(lblwhere.Text)
    End Sub

    Private Sub DelMesAnteriorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelMesAnteriorToolStripMenuItem.Click
        lblwhere.Text = "Del Mes anterior"
        escoger(lblwhere.Text)
    End Sub

    Private Sub DelMesEspecíficoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelMesEspecíficoToolStripMenuItem.Click
        lblwhere.Text = "Del Mes específico"
        escoger(lblwhere.Text)
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        lblwhere.Text = "Del Año actual"
        escoger(lblwhere.Text)
    End Sub

    Private Sub DelAñoAnteriorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelAñoAnteriorToolStripMenuItem.Click
        lblwhere.Text = "Del Año anterior"
        escoger(lblwhere.Text)
    End Sub

    Private Sub DelAñoEspecíficoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelAñoEspecíficoToolStripMenuItem.Click
        lblwhere.Text = "Del Año específico"
        escoger(lblwhere.Text)
    End Sub

End Class
