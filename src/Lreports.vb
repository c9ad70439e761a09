''' <summary>
''' Shows a report in the grid dbh, with caption labels lbl1–lbl18 and their values lblp1–lblp18
''' under it, and uses the code in Label1 to choose the print layout and the help anchor. Toolbar
''' buttons print (loimprimoAqui into imprimirtodos, which builds a layout array set for
''' OpcionPrint.MadeReportPrinted), export the grid plus the label rows to a chosen file, or export
''' to a fixed path and open the enviarcorreo form. When lblmor holds text, a double-click or Enter
''' on a row starts a drill-down. MadeMarcasReport copies the matching dbhResult rows into the
''' scratch grid HolePlay and leaves its totals in echifla. Layout 12 prints them, and proceder then
''' empties HolePlay again. slrow1 (set on click) and echifla (set by MadeMarcasReport, read by
''' layout 12) are the state shared between these steps.
''' </summary>
Public Class Lreports
    ''' <summary>
    ''' Row index used by proceder. It is only updated in dbh_Click, so on a fresh form it is 0, the
    ''' first row, and moving with the keyboard does not change it.
    ''' </summary>
    Dim slrow1 As Integer
    ''' <summary>
    ''' Close is followed by Dispose, so this form instance cannot be shown again afterwards.
    ''' ToolStripButton2 reaches this same handler through PerformClick.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        ' An empty grid leaves nothing to export, so no dialog is shown.
        If dbh.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim saveFileDialog1 As New SaveFileDialog()
        saveFileDialog1.Title = "Exportar Informe "
        saveFileDialog1.Filter = "Archivo de Excel (*.xls) |*.xls| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If saveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The footer is two tab-separated lines so the values sit under their captions.
                ' With lbl1 "Documentos " and lblp1 "3", line one is "TOTALES <Mone>\tDocumentos
                ' \t…" and line two is "\t3\t…". The leading tab on line two leaves the first cell
                ' empty, under the "TOTALES" cell.
                If modMaster.ExportarReporteS(dbh, lbltitulor.Text, saveFileDialog1.FileName, vbCrLf & _
                                              "TOTALES " & modMaster.Mone.ToString & vbTab & lbl1.Text & vbTab & lbl2.Text & vbTab & lbl3.Text & vbTab & lbl4.Text & vbTab & lbl5.Text & vbTab & lbl6.Text & vbTab & lbl7.Text & vbTab & lbl8.Text & vbTab & lbl9.Text & vbTab & lbl10.Text & vbTab & lbl11.Text & vbTab & lbl12.Text & vbTab & lbl13.Text & vbTab & lbl14.Text & vbTab & lbl15.Text & vbTab & lbl16.Text & vbTab & lbl17.Text & vbTab & lbl18.Text & vbCrLf & vbTab & lblp1.Text & vbTab & lblp2.Text & vbTab & lblp3.Text & vbTab & lblp4.Text & vbTab & lblp5.Text & vbTab & lblp6.Text & vbTab & lblp7.Text & vbTab & lblp8.Text & vbTab & lblp9.Text & vbTab & lblp10.Text & vbTab & lblp11.Text & vbTab & lblp12.Text & vbTab & lblp13.Text & vbTab & lblp14.Text & vbTab & lblp15.Text & vbTab & lblp16.Text & vbTab & lblp17.Text & vbTab & lblp18.Text) Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    ' A False return from ExportarReporteS lands here. Exceptions take the Catch
                    ' path instead, which also shows ex.Message.
                    MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, "No Encontrado")
                End If
            End If
        Catch ex As Exception
            MsgBox("Imposible Exportar archivo" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Exportar")
        End Try


    End Sub
    ''' <summary>
    ''' Picks the help anchor in the "reportes" help from the code held in Label1. Codes that share
    ''' a layout family reuse an anchor.
    ''' </summary>
    Sub AyudaAqui()
        If Label1.Text = "01" Then
            showhelp1("reportes", "#r1")
        ElseIf Label1.Text = "02" Then
            showhelp1("reportes", "#r2")
        ElseIf Label1.Text = "03" Then
            showhelp1("reportes", "#r3")
        ElseIf Label1.Text = "04" Then
            showhelp1("reportes", "#r4")
        ElseIf Label1.Text = "05" Then
            showhelp1("reportes", "#r5")
        ElseIf Label1.Text = "06" Then
            showhelp1("reportes", "#r6")
        ElseIf Label1.Text = "10" Then
            showhelp1("reportes", "#r10")
        ElseIf Label1.Text = "11" Then
            showhelp1("reportes", "#r11")
        ElseIf Label1.Text = "16" Then
            showhelp1("reportes", "#r1")
        ElseIf Label1.Text = "18" Then
            showhelp1("reportes", "#r1")
        ElseIf Label1.Text = "22" Then
            showhelp1("reportes", "#r22")
        ElseIf Label1.Text = "23" Then
            showhelp1("reportes", "#r23")
        ElseIf Label1.Text = "27" Then
            showhelp1("reportes", "#r23")
        ElseIf Label1.Text = "29" Then
            showhelp1("reportes", "#r29")
        Else
            showhelp1("reportes", "#r")
        End If
    End Sub
    ''' <summary>
    ''' Maps the text in Label1 to a layout number for imprimirtodos and passes Npreview through
    ''' unchanged. The comparison is on exact text, so "01" matches but "1" does not.
    ''' </summary>
    Sub loimprimoAqui(ByVal Npreview As Boolean)
        If dbh.Rows.Count = 0 Then
            Exit Sub
        End If
        If Label1.Text = "01" Then
            imprimirtodos(1, Npreview)
        ElseIf Label1.Text = "02" Then
            imprimirtodos(2, Npreview)
        ElseIf Label1.Text = "03" Then
            imprimirtodos(7, Npreview)
        ElseIf Label1.Text = "04" Then
            imprimirtodos(9, Npreview)
        ElseIf Label1.Text = "05" Then
            imprimirtodos(13, Npreview)
        ElseIf Label1.Text = "06" Then
            imprimirtodos(14, Npreview)
        ElseIf Label1.Text = "8" Then
            imprimirtodos(15, Npreview)
        ElseIf Label1.Text = "10" Then
            imprimirtodos(0, Npreview)
        ElseIf Label1.Text = "11" Then
            imprimirtodos(11, Npreview)
        ElseIf Label1.Text = "16" Then
            imprimirtodos(8, Npreview)
        ElseIf Label1.Text = "18" Then
            imprimirtodos(10, Npreview)
        ElseIf Label1.Text = "22" Then
            imprimirtodos(3, Npreview)
        ElseIf Label1.Text = "23" Then
            imprimirtodos(4, Npreview)
        ElseIf Label1.Text = "27" Then
            imprimirtodos(5, Npreview)
        ElseIf Label1.Text = "29" Then
            ' Codes not listed here print nothing. Layout 12 is never chosen from this method;
            ' only proceder uses it.
            imprimirtodos(6, Npreview)
        End If
    End Sub
    ''' <summary>
    ''' Builds one layout as parallel arrays and hands them, with the grid, its last row index
    ''' (RowCount - 1) and the title, to a new OpcionPrint. Any label text passed through CDbl must
    ''' hold a number; otherwise CDbl raises an exception, and with no Try here it goes to the
    ''' caller. Array lengths differ between layouts, so a change to one array in a branch must be
    ''' matched in the others of that branch.
    ''' </summary>
    Sub imprimirtodos(ByVal i As Int16, ByVal iNorma As Boolean)

        Dim printr As New OpcionPrint
        Dim pack() As String
        Dim leftlist() As Integer, Psize() As Integer, lalign() As Integer, valig() As Integer
        Dim anchocols() As Integer
        Dim ColsList() As String
        If i = 0 Then
            ' For layout 0, leftlist lists grid column indexes in print order. Columns 2–6 and 15
            ' are not in the list.
            leftlist = {0, 1, 7, 8, 9, 10, 11, 12, 13, 14, 16, 17, 18, 19, 20}
            Psize = {60, 150, 60, 80, 80, 50, 50, 50, 50, 80, 80, 80, 75, 40, 60}
            lalign = {0, 60, 150, 60, 80, 80, 51, 51, 51, 51, 81, 81, 81, 78, 50}
            valig = {0, 0, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1, 1}
            ' Text values such as lblp1 and lblp4–lblp7 go through as they are. lblp2, lblp8 and
            ' lblp10–lblp12 and lblp16 are reparsed and reformatted, so "1234.5" prints as
            ' "1,234.50".
            ColsList = {"", "Totales", lblp1.Text, Format(CDbl(lblp2.Text), "#,##0.00"), "-", lblp4.Text, lblp5.Text, _
                      lblp6.Text, lblp7.Text, Format(CDbl(lblp8.Text), "#,##0.00"), Format(CDbl(lblp10.Text), "#,##0.00"), _
                      Format(CDbl(lblp11.Text), "#,##0.00"), Format(CDbl(lblp12.Text), "#,##0.00"), _
                      lblp15.Text, Format(CDbl(lblp16.Text), "#,##0.00")}
            anchocols = {0, 160, 110, 80, 80, 51, 51, 51, 51, 81, 81, 81, 76, 38, 70}
            printr.MadeReportPrinted(iNorma, Me.dbh, dbh.RowCount - 1, Me.lbltitulor.Text, "", 6, 7, False, _
            leftlist, Psize, lalign, valig, ColsList, anchocols, 0, True)
        ElseIf i = 1 Then
            leftlist = {0, 1, 3, 7, 8, 9, 11}
            Psize = {100, 240, 100, 100, 100, 100, 100}
            lalign = {0, 80, 250, 60, 100, 100, 100}
            valig = {0, 0, 0, 1, 1, 1, 1}
            ' The totals row puts lblp4 before lblp3, so the on-screen label order is not the
            ' printed order.
            ColsList = {"", "", "Totales", lblp1.Text, Format(CDbl(lblp4.Text), "#,##0.00"), Format(CDbl(lblp3.Text), "#,##0.00"), ""}
            anchocols = {0, 80, 310, 100, 100, 100, 100}
            printr.MadeReportPrinted(iNorma, Me.dbh, dbh.RowCount - 1, Me.lbltitulor.Text, "", 6, 8, False, _
            leftlist, Psize, lalign, valig, ColsList, anchocols, 0, False)
        ElseIf i = 2 Then
            ' Columns print in the order 1, 2, 0, 4, 5, not in grid order.
            leftlist = {1, 2, 0, 4, 5}
            Psize = {300, 100, 80, 200, 100}
            lalign = {0, 310, 80, 100, 200}
            valig = {0, 0, 0, 0, 1}
            ' Caption and value are joined into one cell. With lbl1 "Documentos " and lblp1 "3"
            ' from sumeSimple, the cell reads "Documentos   3".
            ColsList = {"", lbl1.Text & "  " & lblp1.Text, "", "", lbl2.Text & "  " & Format(CDbl(lblp2.Text), "#,##0.00")}
            anchocols = {0, 310, 80, 100, 200}
            printr.MadeReportPrinted(iNorma, Me.dbh, dbh.RowCount - 1, Me.lbltitulor.Text, "", 7, 8, False, _
            leftlist, Psize, lalign, valig, ColsList, anchocols, 0, False)
       
        ElseIf i = 3 Then
            leftlist = {0, 1, 3, 2, 4}
            Psize = {100, 100, 80, 350, 100}
            lalign = {10, 60, 90, 70, 420}
            valig = {0, 0, 0, 0, 1}
            ' Only lblp1 feeds this totals row, and it is reformatted with two decimals.
            ColsList = {"", "", "", "Totales", Format(CDbl(lblp1.Text), "#,##0.00")}
            anchocols = {100, 150, 100, 200, 200}
            printr.MadeReportPrinted(iNorma, Me.dbh, dbh.RowCount - 1, Me.lbltitulor.Text, "", 6, 8, False, _
            leftlist, Psize, lalign, valig, ColsList, anchocols, 0, False)
        ElseIf i = 4 Then
            leftlist = {0, 1, 2, 3, 4, 5, 6, 7}
            Psize = {80, 30, 100, 200, 80, 90, 90, 100}
            lalign = {20, 70, 20, 120, 200, 80, 80, 80}
            valig = {0, 0, 1, 0, 0, 0, 0, 1}
            ColsList = {"", "", "", "Totales", Format(CDbl(lblp1.Text), "#,##0.00"), "", ""}
            anchocols = {20, 200, 200, 100, 200, 200, 0, 0}
            printr.MadeReportPrinted(iNorma, Me.dbh, dbh.RowCount - 1, Me.lbltitulor.Text, "", 7, 8, True, _
            leftlist, Psize, lalign, valig, ColsList, anchocols, 0, False)
        ElseIf i = 5 Then
            leftlist = {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10}
            Psize = {80, 50, 80, 100, 185, 80, 80, 70, 50, 50, 50}
            lalign = {10, 50, 30, 90, 70, 190, 70, 100, 60, 40, 40}
            valig = {0, 0, 1, 0, 0, 1, 1, 0, 0, 0, 0}
            ColsList = {"", "", "Totales", lblp1.Text, "", "", "", Format(CDbl(lblp2.Text), "#,##0.00"), "", "", ""}
            anchocols = {10, 50, 30, 90, 70, 190, 60, 100, 70, 40, 40}
            printr.MadeReportPrinted(iNorma, Me.dbh, dbh.RowCount - 1, Me.lbltitulor.Text, "", 6, 7, True, _
            leftlist, Psize, lalign, valig, ColsList, anchocols, 0, False)
        ElseIf i = 6 Then
            leftlist = {0, 1, 2, 3, 6, 8, 9, 10}
            Psize = {80, 190, 40, 100, 50, 90, 90, 100}
            lalign = {20, 90, 200, 50, 90, 30, 100, 100}
            valig = {0, 0, 0, 0, 0, 1, 1, 1}
            ColsList = {"", "", "", "", "Totales", lblp1.Text, Format(CDbl(lblp2.Text), "#,##0.00"), Format(CDbl(lblp3.Text), "#,##0.00")}
            anchocols = {100, 130, 100, 50, 100, 100, 100, 110}
            printr.MadeReportPrinted(iNorma, Me.dbh, dbh.RowCount - 1, Me.lbltitulor.Text, "", 8, 9, True, _
            leftlist, Psize, lalign, valig, ColsList, anchocols, 0, False)
        ElseIf i = 7 Then
            leftlist = {0, 1, 2, 3, 4, 5, 6, 7, 8, 9}
            Psize = {60, 180, 100, 80, 30, 80, 80, 80, 80, 30}
            lalign = {0, 60, 190, 80, 90, 10, 80, 80, 80, 90}
            valig = {0, 0, 0, 1, 0, 1, 1, 1, 1, 0}
            ' Unlike the other layouts, the first two totals cells hold the caption lbl5 and its
            ' value instead of blanks.
            ColsList = {lbl5.Text, Format(CDbl(lblp5.Text), "#,##0.00"), "", "", "", lblp1.Text, Format(CDbl(lblp3.Text), "#,##0.00"), Format(CDbl(lblp2.Text), "#,##0.00"), Format(CDbl(lblp4.Text), "#,##0.00")}
            anchocols = {150, 100, 100, 60, 90, 10, 80, 80, 80, 90}
            printr.MadeReportPrinted(iNorma, Me.dbh, dbh.RowCount - 1, Me.lbltitulor.Text, "", 6, 7, False, _
            leftlist, Psize, lalign, valig, ColsList, anchocols, 0, False)
        ElseIf i = 8 Then
            leftlist = {0, 1, 2, 3, 4, 5}
            Psize = {20, 300, 100, 100, 100, 100}
            lalign = {20, 50, 300, 100, 100, 100}
            valig = {0, 0, 1, 1, 1, 1}
            ColsList = {"", "Totales", lblp1.Text, Format(CDbl(lblp2.Text), "#,##0.00"), Format(CDbl(lblp3.Text), "#,##0.00"), Format(CDbl(lblp4.Text), "#,##0.00")}
            anchocols = {20, 300, 160, 100, 100, 100}
            printr.MadeReportPrinted(iNorma, Me.dbh, dbh.RowCount - 1, Me.lbltitulor.Text, "", 7, 8, True, _
            leftlist, Psize, lalign, valig, ColsList, anchocols, 0, False)
        ElseIf i = 9 Then
            ' The column order ends 8, 9, 7, so column 7 prints last.
            leftlist = {0, 1, 2, 3, 4, 5, 6, 8, 9, 7}
            Psize = {70, 80, 150, 80, 80, 80, 50, 30, 30, 150}
            lalign = {0, 70, 80, 140, 80, 80, 82, 50, 40, 40}
            valig = {0, 0, 0, 1, 1, 1, 0, 0, 0, 0}
            ColsList = {"", "", "Totales", lblp1.Text, Format(CDbl(lblp2.Text), "#,##0.00"), "", "", "", "", ""}
            anchocols = {0, 70, 100, 200, 80, 80, 82, 50, 40, 40}
            printr.MadeReportPrinted(iNorma, Me.dbh, dbh.RowCount - 1, Me.lbltitulor.Text, "", 7, 8, False, _
            leftlist, Psize, lalign, valig, ColsList, anchocols, 0, False)
        ElseIf i = 10 Then
            leftlist = {0, 1, 2, 3, 4, 5, 6}
            Psize = {100, 200, 70, 90, 90, 90, 90}
            lalign = {20, 100, 230, 70, 90, 90, 90}
            valig = {0, 0, 0, 1, 1, 1, 1}
            ' lblp2 is placed before lblp1, and lblp4 is skipped.
            ColsList = {"", "", "Totales", Format(CDbl(lblp2.Text), "#,##0.00"), lblp1.Text, Format(CDbl(lblp3.Text), "#,##0.00"), Format(CDbl(lblp5.Text), "#,##0.00")}
            anchocols = {20, 220, 150, 130, 90, 90, 90}
            printr.MadeReportPrinted(iNorma, Me.dbh, dbh.RowCount - 1, Me.lbltitulor.Text, "", 7, 8, True, _
            leftlist, Psize, lalign, valig, ColsList, anchocols, 0, False)
        ElseIf i = 11 Then
            leftlist = {0, 1, 2, 3, 4, 5}
            Psize = {50, 100, 100, 100, 100, 300}
            lalign = {20, 80, 100, 100, 100, 100}
            valig = {0, 0, 0, 0, 0, 0}
            ' Layouts 11, 13 and 14 pass an all-empty totals row.
            ColsList = {"", "", "", "", "", ""}
            anchocols = {20, 80, 10, 100, 100, 100}
            printr.MadeReportPrinted(iNorma, Me.dbh, dbh.RowCount - 1, Me.lbltitulor.Text, "", 8, 9, True, _
            leftlist, Psize, lalign, valig, ColsList, anchocols, 0, False)
        ElseIf i = 12 Then

            ' This is the drill-down layout over HolePlay. Entries 11, 15 and 16 are the same
            ' columns whose sums MadeMarcasReport stores in echifla, and ColsList places those
            ' sums at the matching positions 3–5.
            leftlist = {0, 26, 1, 11, 15, 16}
            Psize = {100, 100, 220, 100, 100, 100}
            lalign = {20, 100, 100, 230, 100, 100}
            valig = {0, 0, 0, 1, 1, 1}
            ' echifla holds "name|sum11|sum15|sum16|". The trailing pipe gives five parts, and
            ' indexes 0–3 are used. For example, "Ventas|3|150.5|90|" gives the subtitle "Ventas",
            ' the value "3", then "150.50" and "90.00".
            pack = Split(echifla.ToString, "|")
            ColsList = {"", "", "Totales", pack(1), _
                        Format(CDbl(pack(2)), "#,##0.00"), Format(CDbl(pack(3)), "#,##0.00")}
            anchocols = {120, 110, 100, 230, 100, 100}
            ' Only this layout prints HolePlay instead of dbh and passes a subtitle (pack(0))
            ' where the others pass "".
            printr.MadeReportPrinted(iNorma, Me.HolePlay, HolePlay.RowCount - 1, Me.lbltitulor.Text, pack(0), 7, 8, True, _
            leftlist, Psize, lalign, valig, ColsList, anchocols, 0, False)
        ElseIf i = 13 Then
            leftlist = {0, 1, 2}
            Psize = {300, 100, 100}
            lalign = {30, 450, 100}
            valig = {0, 1, 1}
            ColsList = {"", "", ""}
            anchocols = {50, 50, 50}
            printr.MadeReportPrinted(iNorma, Me.dbh, dbh.RowCount - 1, Me.lbltitulor.Text, "", 7, 8, False, _
            leftlist, Psize, lalign, valig, ColsList, anchocols, 0, False)
        ElseIf i = 14 Then
            leftlist = {0, 1, 2, 3, 4, 5}
            Psize = {80, 100, 120, 100, 100, 200}
            lalign = {0, 80, 100, 100, 120, 120}
            valig = {0, 0, 0, 1, 0, 0}
            ColsList = {"", "", "", "", "", ""}
            anchocols = {0, 80, 100, 150, 100, 100}
            printr.MadeReportPrinted(iNorma, Me.dbh, dbh.RowCount - 1, Me.lbltitulor.Text, "", 7, 8, False, _
            leftlist, Psize, lalign, valig, ColsList, anchocols, 0, False)
        ElseIf i = 15 Then
            leftlist = {0, 1, 10, 11, 12, 13, 14, 15}
            Psize = {60, 150, 80, 100, 80, 100, 80, 100}
            lalign = {0, 60, 150, 80, 100, 80, 100, 80}
            valig = {0, 0, 1, 1, 1, 1, 1, 1}
            ' The values in lblp4, lblp6 and lblp8 are prefixed with Mone, and the other values
            ' are passed as text without reformatting.
            ColsList = {"", "Totales", lblp3.Text, Mone.ToString & " " & lblp4.Text, lblp5.Text, _
                        Mone.ToString & " " & lblp6.Text, lblp7.Text, Mone.ToString & " " & lblp8.Text}
            anchocols = {0, 98, 194, 100, 80, 100, 80, 100}
            printr.MadeReportPrinted(iNorma, Me.dbh, dbh.RowCount - 1, Me.lbltitulor.Text, "", 6, 7, False, _
            leftlist, Psize, lalign, valig, ColsList, anchocols, 0, False)
        End If
    End Sub
    ''' <summary>
    ''' Sums the numeric cells of column campo into lblp2 and puts the row count in lblp1. Cells
    ''' that IsNumeric rejects are skipped, not treated as errors.
    ''' </summary>
    Friend Sub sumeSimple(ByVal campo As Integer)
        If dbh.RowCount = 0 Then
            Exit Sub
        End If
        ' Only total(0) accumulates.
        Dim total(1) As Double
        Dim i As Integer

        For i = 0 To dbh.Rows.Count - 1
            If IsNumeric(dbh.Item(campo, i).Value) Then
                total(0) = total(0) + CDbl(dbh.Item(campo, i).Value)
            End If
        Next
        lbl1.Text = "Documentos "
        lbl2.Text = "Total Deudas " & Mone.ToString
        ' After the For loop, i holds one past the last index, which equals the row count. For 3
        ' rows the loop runs 0..2 and ends with i = 3, so lblp1 shows "3".
        lblp1.Text = CStr(i)
        lblp2.Text = Format(total(0), "#,##0.00")
    End Sub

    ''' <summary>
    ''' Rebuilds HolePlay from the dbhResult rows whose key column equals localizar and leaves the
    ''' totals in echifla. It returns True only when at least one row was copied.
    ''' </summary>
    Friend Function MadeMarcasReport(ByVal localizar As String, ByVal HP1 As Int16, ByVal NDEPAA As String) As Boolean
        Dim kyc As Int16
        ' HP1 chooses the key column: 16→2, 24→24, 25→5, 26→22. Any other value leaves kyc at its
        ' default of 0, so matching then uses column 0.
        If HP1 = 16 Then
            kyc = 2
        ElseIf HP1 = 24 Then
            kyc = 24
        ElseIf HP1 = 25 Then
            kyc = 5
        ElseIf HP1 = 26 Then
            kyc = 22
        End If
        Try
            ' The columns are recreated on each call because proceder clears both the rows and the
            ' columns after printing.
            HolePlay.Columns.Clear()
            ' Each header follows the position of the dbhResult column that is copied into it, so
            ' dbhResult column k lands under header k.
            HolePlay.Columns.Add(0, "Codigo")
            HolePlay.Columns.Add(1, "Producto")
            HolePlay.Columns.Add(2, "ID Depart")
            HolePlay.Columns.Add(3, "Departamento")
            HolePlay.Columns.Add(4, "ID Provee")
            HolePlay.Columns.Add(5, "Proveedor")
            HolePlay.Columns.Add(6, "IVA")
            HolePlay.Columns.Add(7, "Inventario Inicial")
            HolePlay.Columns.Add(8, "Costo Inicial " & Mone.ToString)
            HolePlay.Columns.Add(9, "Costo Promedio " & Mone.ToString)
            HolePlay.Columns.Add(10, "Entradas")
            HolePlay.Columns.Add(11, "Salidas")
            HolePlay.Columns.Add(12, "Ajustado")
            HolePlay.Columns.Add(13, "Existencia actual")
            HolePlay.Columns.Add(14, "Costo Entradas " & Mone.ToString)
            HolePlay.Columns.Add(15, "Total Salidas" & Mone.ToString)
            HolePlay.Columns.Add(16, "Costo Salidas" & Mone.ToString)
            HolePlay.Columns.Add(17, "Costo Autoconsumo" & Mone.ToString)
            HolePlay.Columns.Add(18, "Costo Actual " & Mone.ToString)
            HolePlay.Columns.Add(19, "Enviado a Sucursal")
            HolePlay.Columns.Add(20, "Total Enviado " & Mone.ToString)
            HolePlay.Columns.Add(21, "Tipo")
            HolePlay.Columns.Add(22, "Id Line")
            HolePlay.Columns.Add(23, "Linea")
            HolePlay.Columns.Add(24, "Id Marca")
            HolePlay.Columns.Add(25, "Marca")
            HolePlay.Columns.Add(26, "Referencia")
            HolePlay.Rows.Clear()

            Dim dcds(4) As Double
            ' Rows are copied only when the key matches, column 11 is numeric and above 0, and
            ' column 0 is not empty.
            For i = 0 To dbhResult.Rows.Count - 1
                If localizar = dbhResult(kyc, i).Value Then
                    ' And, unlike AndAlso, evaluates both tests even when the first is False.
                    If IsNumeric(dbhResult.Item(11, i).Value) And dbhResult.Item(0, i).Value <> "" Then
                        If CDbl(dbhResult.Item(11, i).Value) > 0 Then
                            ' All 27 cells are copied in order. Only cells 15 and 16 are
                            ' reformatted as "#,##0.00", and these are also the ones summed below.
                            HolePlay.Rows.Add(dbhResult.Item(0, i).Value, dbhResult.Item(1, i).Value, dbhResult.Item(2, i).Value, dbhResult.Item(3, i).Value, dbhResult.Item(4, i).Value, _
                                              dbhResult.Item(5, i).Value, dbhResult.Item(6, i).Value, dbhResult.Item(7, i).Value, dbhResult.Item(8, i).Value, dbhResult.Item(9, i).Value, _
                                                dbhResult.Item(10, i).Value, dbhResult.Item(11, i).Value, dbhResult.Item(12, i).Value, dbhResult.Item(13, i).Value, _
                                                dbhResult.Item(14, i).Value, Format(CDbl(dbhResult.Item(15, i).Value), "#,##0.00"), Format(CDbl(dbhResult.Item(16, i).Value), "#,##0.00"), _
                                                dbhResult.Item(17, i).Value, dbhResult.Item(18, i).Value, dbhResult.Item(19, i).Value, dbhResult.Item(20, i).Value, _
                                                dbhResult.Item(21, i).Value, dbhResult.Item(22, i).Value, dbhResult.Item(23, i).Value, dbhResult.Item(24, i).Value, dbhResult.Item(25, i).Value, _
                                                dbhResult.Item(26, i).Value)
                            ' Only rows that were copied count toward dcds(0..2), the sums of
                            ' columns 11, 15 and 16.
                            dcds(0) += dbhResult.Item(11, i).Value
                            dcds(1) += dbhResult.Item(15, i).Value
                            dcds(2) += dbhResult.Item(16, i).Value
                        End If
                    End If
                End If
            Next
            ' Clearing with Length = 0 keeps the same builder, so layout 12 always reads this
            ' call's values. The sums are written with CStr, and imprimirtodos reads them back
            ' with CDbl.
            echifla.Length = 0
            echifla.Append(NDEPAA & "|" & CStr(dcds(0)) & "|" & CStr(dcds(1)) & "|" & CStr(dcds(2)) & "|")
            If HolePlay.RowCount > 0 Then
                Return True
            End If
            Return False


        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Carries the drill-down title and sums from MadeMarcasReport to layout 12 of imprimirtodos.
    ''' </summary>
    Dim echifla As New System.Text.StringBuilder
    ''' <summary>
    ''' Empties every caption and value label. A later ColoreSub then finds them empty and leaves
    ''' their background colors unchanged.
    ''' </summary>
    Friend Sub BorrarAqui()
        lbl1.Text = Nothing
        lbl2.Text = Nothing
        lbl3.Text = Nothing
        lbl4.Text = Nothing
        lbl5.Text = Nothing
        lbl6.Text = Nothing
        lbl7.Text = Nothing
        lbl8.Text = Nothing
        lbl9.Text = Nothing
        lbl10.Text = Nothing
        lbl11.Text = Nothing
        lbl12.Text = Nothing
        lbl13.Text = Nothing
        lbl14.Text = Nothing
        lbl15.Text = Nothing
        lbl16.Text = Nothing
        lbl17.Text = Nothing
        lbl18.Text = Nothing
        lblp1.Text = Nothing
        lblp2.Text = Nothing
        lblp3.Text = Nothing
        lblp4.Text = Nothing
        lblp5.Text = Nothing
        lblp6.Text = Nothing
        lblp7.Text = Nothing
        lblp8.Text = Nothing
        lblp9.Text = Nothing
        lblp10.Text = Nothing
        lblp11.Text = Nothing
        lblp12.Text = Nothing
        lblp13.Text = Nothing
        lblp14.Text = Nothing
        lblp15.Text = Nothing
        lblp16.Text = Nothing
        lblp17.Text = Nothing
        lblp18.Text = Nothing
    End Sub
    ''' <summary>
    ''' Calls loimprimoAqui with True, the same flag ToolStripButton1 passes as False.
    ''' </summary>
    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        loimprimoAqui(True)
    End Sub

    ''' <summary>
    ''' Exports to a fixed path built from RLocaL and the title, then opens the enviarcorreo form
    ''' with the file filled in. Unlike ToolStripButton5 there is no Try, so export exceptions go to
    ''' the caller.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        If dbh.Rows.Count = 0 Then
            Exit Sub
        End If
        ' "/" in the title becomes "-" because Windows file names cannot contain "/". A title
        ' "Ventas 01/02" gives RLocaL & "Ventas 01-02.xls".
        If ExportarReporteS(dbh, lbltitulor.Text, RLocaL & Replace(lbltitulor.Text, "/", "-") & ".xls", vbCrLf & _
             "TOTALES " & modMaster.Mone.ToString & vbTab & lbl1.Text & vbTab & lbl2.Text & vbTab & lbl3.Text & vbTab & lbl4.Text & vbTab & lbl5.Text & vbTab & lbl6.Text & vbTab & lbl7.Text & vbTab & lbl8.Text & vbTab & lbl9.Text & vbTab & lbl10.Text & vbTab & lbl11.Text & vbTab & lbl12.Text & vbTab & lbl13.Text & vbTab & lbl14.Text & vbTab & lbl15.Text & vbTab & lbl16.Text & vbTab & lbl17.Text & vbTab & lbl18.Text & vbCrLf & vbTab & lblp1.Text & vbTab & lblp2.Text & vbTab & lblp3.Text & vbTab & lblp4.Text & vbTab & lblp5.Text & vbTab & lblp6.Text & vbTab & lblp7.Text & vbTab & lblp8.Text & vbTab & lblp9.Text & vbTab & lblp10.Text & vbTab & lblp11.Text & vbTab & lblp12.Text & vbTab & lblp13.Text & vbTab & lblp14.Text & vbTab & lblp15.Text & vbTab & lblp16.Text & vbTab & lblp17.Text & vbTab & lblp18.Text) Then
            ' The export result alone is not trusted; the file must also exist before it is
            ' offered.
            If My.Computer.FileSystem.FileExists(RLocaL & Replace(lbltitulor.Text, "/", "-") & ".xls") Then
                ' The three boxes are filled with the title plus company name, the file path, and
                ' a block of title, company, RIF and phone lines.
                enviarcorreo.TextBox1.Text = lbltitulor.Text & NombreEmpresa.ToString
                enviarcorreo.TextBox2.Text = RLocaL & Replace(lbltitulor.Text, "/", "-") & ".xls"
                enviarcorreo.TextBox3.Text = lbltitulor.Text & vbCrLf & NombreEmpresa.ToString & vbCrLf & RifEmpresa.ToString & vbCrLf & TelEmpresa.ToString & vbCrLf
                enviarcorreo.txtrecip.Focus()
                ' ShowDialog blocks until the enviarcorreo form is closed.
                enviarcorreo.ShowDialog()
            Else
                MsgBox("Imposible enviar este archivo", MsgBoxStyle.Exclamation, "No Encontrado")
            End If
        Else
            MsgBox("¡Imposible exportar información!", MsgBoxStyle.Exclamation, "Exportar")
        End If
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        loimprimoAqui(False)
    End Sub
    ''' <summary>
    ''' Stores the clicked row for proceder. The empty-grid check avoids reading CurrentRow when
    ''' there are no rows.
    ''' </summary>
    Private Sub dbh_Click(sender As Object, e As EventArgs) Handles dbh.Click
        If dbh.Rows.Count < 1 Then Exit Sub
        slrow1 = dbh.CurrentRow.Index
    End Sub
    ''' <summary>
    ''' A double-click starts the drill-down on the row stored in slrow1.
    ''' </summary>
    Private Sub dbh_DoubleClick(sender As Object, e As EventArgs) Handles dbh.DoubleClick
        If dbh.Rows.Count < 1 Then Exit Sub
        proceder()
    End Sub
    Private Sub dbh_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dbh.KeyPress
        If dbh.Rows.Count < 1 Then Exit Sub
        ' Enter is compared by its character code through ChrW(Keys.Enter), and it uses the row
        ' stored in slrow1, not necessarily the highlighted one.
        If e.KeyChar = ChrW(Keys.Enter) Then
            proceder()
        End If
    End Sub

    ''' <summary>
    ''' Drills into the stored row, using column 0 as the key, column 1 as the title and the numeric
    ''' value of lblmor.Tag as HP1.
    ''' </summary>
    Private Sub proceder()
        If dbh.Rows.Count < 1 Then Exit Sub
        ' An empty lblmor turns the drill-down off for this report.
        If lblmor.Text = "" Then
            Exit Sub
        End If
        ' Val turns a missing or non-numeric Tag into 0, which leaves kyc at 0 in
        ' MadeMarcasReport.
        If MadeMarcasReport(dbh.Item(0, slrow1).Value, Val(lblmor.Tag), dbh.Item(1, slrow1).Value) Then
            imprimirtodos(12, False)
            ' HolePlay only serves as a scratch grid for printing, so it is emptied once the print
            ' call returns.
            HolePlay.Rows.Clear()
            HolePlay.Columns.Clear()
        Else
            MsgBox("¡No se encuentran los detalles del reporte!", MsgBoxStyle.Exclamation, "Datos No Encontrados")
        End If
    End Sub

    ''' <summary>
    ''' The rows get Beige through ColorFilas only when the drill-down is active, i.e. lblmor has
    ''' text.
    ''' </summary>
    Private Sub Lreports_Load(sender As Object, e As EventArgs) Handles Me.Load
        lbltitulor.BackColor = MyColorDordaBex
        If lblmor.Text <> "" Then
            ColorFilas(dbh, Color.Beige)
        End If
        ColoreSub()
    End Sub

    ''' <summary>
    ''' Runs twice on Load: once through its own Handles Me.Load and once through the explicit call
    ''' in Lreports_Load. Setting the same colors again gives the same result. Only labels that
    ''' already hold text get a background.
    ''' </summary>
    Private Sub ColoreSub() Handles Me.Load
        If lbl1.Text.Length > 0 Then lbl1.BackColor = Color.WhiteSmoke
        If lblp1.Text.Length > 0 Then lblp1.BackColor = Color.White
        If lbl2.Text.Length > 0 Then lbl2.BackColor = Color.WhiteSmoke
        If lblp2.Text.Length > 0 Then lblp2.BackColor = Color.White
        If lbl3.Text.Length > 0 Then lbl3.BackColor = Color.WhiteSmoke
        If lblp3.Text.Length > 0 Then lblp3.BackColor = Color.White
        If lbl4.Text.Length > 0 Then lbl4.BackColor = Color.WhiteSmoke
        If lblp4.Text.Length > 0 Then lblp4.BackColor = Color.White
        If lbl5.Text.Length > 0 Then lbl5.BackColor = Color.WhiteSmoke
        If lblp5.Text.Length > 0 Then lblp5.BackColor = Color.White
        If lbl6.Text.Length > 0 Then lbl6.BackColor = Color.WhiteSmoke
        If lblp6.Text.Length > 0 Then lblp6.BackColor = Color.White
        If lbl7.Text.Length > 0 Then lbl7.BackColor = Color.WhiteSmoke
        If lblp7.Text.Length > 0 Then lblp7.BackColor = Color.White
        If lbl8.Text.Length > 0 Then lbl8.BackColor = Color.WhiteSmoke
        If lblp8.Text.Length > 0 Then lblp8.BackColor = Color.White
        If lbl9.Text.Length > 0 Then lbl9.BackColor = Color.WhiteSmoke
        If lblp9.Text.Length > 0 Then lblp9.BackColor = Color.White
        If lbl10.Text.Length > 0 Then lbl10.BackColor = Color.WhiteSmoke
        If lblp10.Text.Length > 0 Then lblp10.BackColor = Color.White
        If lbl11.Text.Length > 0 Then lbl11.BackColor = Color.WhiteSmoke
        If lblp11.Text.Length > 0 Then lblp11.BackColor = Color.White
        If lbl12.Text.Length > 0 Then lbl12.BackColor = Color.WhiteSmoke
        If lblp12.Text.Length > 0 Then lblp12.BackColor = Color.White
        If lbl13.Text.Length > 0 Then lbl13.BackColor = Color.WhiteSmoke
        If lblp13.Text.Length > 0 Then lblp13.BackColor = Color.White
        If lbl14.Text.Length > 0 Then lbl14.BackColor = Color.WhiteSmoke
        If lblp14.Text.Length > 0 Then lblp14.BackColor = Color.White
        If lbl15.Text.Length > 0 Then lbl15.BackColor = Color.WhiteSmoke
        If lblp15.Text.Length > 0 Then lblp15.BackColor = Color.White
        If lbl16.Text.Length > 0 Then lbl16.BackColor = Color.WhiteSmoke
        If lblp16.Text.Length > 0 Then lblp16.BackColor = Color.White
        If lbl17.Text.Length > 0 Then lbl17.BackColor = Color.WhiteSmoke
        If lblp17.Text.Length > 0 Then lblp17.BackColor = Color.White
        If lbl18.Text.Length > 0 Then lbl18.BackColor = Color.WhiteSmoke
        If lblp18.Text.Length > 0 Then lblp18.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Reuses the menu handler, so closing and disposing follow the same path.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' The help anchor depends on the current code in Label1.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        AyudaAqui()
    End Sub
End Class
