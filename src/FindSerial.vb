' Searches the sales documents listed in the rventas.db1 grid for serial numbers or products,
' shows the matches in db1, and lets the user export, print or open them. A search runs from
' tlfind to ToFindHere, which builds the columns with PrepararLugar and then, for each FCT, NCD or
' NDB row, calls RevisarFolder to decrypt that document's .low file line by line and append
' matching rows. The text of lblquien chooses serial mode ("Seriales") or product mode, and the
' column layout, the rows added, the print layout and the PDF column lists must all agree on that
' mode. Print position is kept in the class fields between PrintPage calls, and slrow carries the
' selected row to proceder.
Imports System.Data.OleDb
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Printing
Public Class FindSerial
    ''' <summary>
    ''' esimple counts file lines handled in a search; ItemsImpresos, maximoTotal and PAGE1 hold
    ''' print progress between pages; slrow is the grid row last clicked or keyed, used by proceder.
    ''' </summary>
    Dim esimple, ItemsImpresos, maximoTotal, PAGE1, slrow As Integer
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Switches to listing every serial and empties the grid and disables the output buttons, so
    ''' results from the previous mode can't be exported or printed.
    ''' </summary>
    Private Sub TodosLosSerialesEnElRangoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TodosLosSerialesEnElRangoToolStripMenuItem.Click
        lblestado.Text = "Todos"
        Txtpedidito.Enabled = False
        db1.Rows.Clear()
        db1.Columns.Clear()
        localclear(False)
    End Sub
    ''' <summary>
    ''' Switches to searching one value; the grid is emptied and the output buttons disabled until a
    ''' new search finds something.
    ''' </summary>
    Private Sub UnSerialEspecificoEnElRangoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnSerialEspecificoEnElRangoToolStripMenuItem.Click
        lblestado.Text = "Especifico"
        Txtpedidito.Enabled = True
        Txtpedidito.Focus()
        db1.Rows.Clear()
        db1.Columns.Clear()
        localclear(False)
    End Sub

    ''' <summary>
    ''' Enables or disables the save, print and PDF buttons together; they are only enabled after a
    ''' search adds at least one row.
    ''' </summary>
    Sub localclear(ByVal falsep As Boolean)
        Me.btnsave.Enabled = falsep
        Me.btnprint.Enabled = falsep
        btnpdf.Enabled = falsep
    End Sub

    Private Sub tlfind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlfind.Click
        If lblestado.Text = "Todos" Then
            Txtpedidito.Text = ""
        End If
        ToFindHere(Txtpedidito.Text, rventas.db1)
    End Sub
    ''' <summary>
    ''' nfile here is the search text, not a file name; each qualifying row's Pedido column (2)
    ''' supplies the file name and its Tipo column (1) the prefix, so Tipo "FCT" with Pedido "123"
    ''' reads FCT123.low.
    ''' </summary>
    Private Sub ToFindHere(ByVal nfile As String, ByVal dbgrid As DataGridView)
        PrepararLugar()
        esimple = 0
        Dim countra, countp As Integer
        Dim lparameters() As String
        For ventas = 0 To dbgrid.Rows.Count - 1
            ' Only invoices and credit or debit notes are searched; any other document type in the
            ' source grid is skipped.
            If dbgrid.Item(1, ventas).Value = "FCT" Or dbgrid.Item(1, ventas).Value = "NCD" Or dbgrid.Item(1, ventas).Value = "NDB" Then
                ' Copies source columns 0, 1, 2, 3, 5 and 6 (column 4 is skipped) into the first
                ' six cells of every result row built from this document.
                ReDim lparameters(5)
                lparameters(0) = dbgrid.Item(0, ventas).Value
                lparameters(1) = dbgrid.Item(1, ventas).Value
                lparameters(2) = dbgrid.Item(2, ventas).Value
                lparameters(3) = dbgrid.Item(3, ventas).Value
                lparameters(4) = dbgrid.Item(5, ventas).Value
                lparameters(5) = dbgrid.Item(6, ventas).Value
                ' The folder is the last four characters of the date in column 0 plus a backslash,
                ' so a date ending in 2020 gives "2020\"; the "1" is converted to Int16 for the
                ' dile test.
                If RevisarFolder(nfile, dbgrid.Item(2, ventas).Value, dbgrid.Item(1, ventas).Value, Microsoft.VisualBasic.Right(dbgrid.Item(0, ventas).Value, 4) & "\", lparameters, "1") Then
                    countra = countra + 1
                End If
            End If
        Next
        ' countra counts documents with at least one hit, and the output buttons are enabled only
        ' when that count is above zero.
        If countra > 0 Then
            Me.localclear(True)
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the db1 columns for the current mode: eight columns in serial mode and ten in
    ''' product mode, matching the number of values RevisarFolder adds to each row.
    ''' </summary>
    Friend Function PrepararLugar() As Boolean
        db1.Columns.Clear()
        db1.Rows.Clear()
        db1.Columns.Add(0, "Fecha")
        db1.Columns.Add(1, "Tipo")
        db1.Columns.Add(2, "Pedido")
        db1.Columns.Add(3, "N. Doc.")
        db1.Columns.Add(4, "Razon Social")
        db1.Columns.Add(5, IDpais.ToString)
        ' In serial mode column 6 is headed with lblquien's text ("Seriales") and column 7 holds
        ' the warranty field.
        If lblquien.Text = "Seriales" Then
            db1.Columns.Add(6, lblquien.Text)
            db1.Columns.Add(7, "Garantía")
        Else
            db1.Columns.Add(6, "Codigo")
            db1.Columns.Add(7, "Describe")
            db1.Columns.Add(8, "Precio")
            db1.Columns.Add(9, "Cantidad")
            db1.Columns.Item(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            db1.Columns.Item(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End If
        ' The date display format follows EF_fechas on the main form's date label: month first
        ' when it returns True, day first otherwise.
        If EF_fechas(main.lblfecaja.Text) = True Then
            db1.Columns.Item(0).DefaultCellStyle.Format = "MM/dd/yyyy"
        Else
            db1.Columns.Item(0).DefaultCellStyle.Format = "dd/MM/yyyy"
        End If
    End Function
    ''' <summary>
    ''' Reads one document's encrypted .low file and appends a row to db1 for each matching line;
    ''' returns True when the count of added or counted lines is above zero, and False when the file
    ''' can't be opened or read.
    ''' </summary>
    Private Function RevisarFolder(ByVal especifico As String, ByVal nfile As String, ByVal ante As String, ByVal ndate As String, ByVal lparameters() As String, ByVal dile As Int16) As Boolean
        Dim resulta, sw As Boolean
        ' Makes sure the year subfolder exists before the path is built, so the first lookup under
        ' a new year doesn't fail on a missing folder.
        If My.Computer.FileSystem.DirectoryExists(RGlobaL & Empfolder & "Ventas\" & ndate) = False Then My.Computer.FileSystem.CreateDirectory(RGlobaL & Empfolder & "Ventas\" & ndate)
        Dim Archivo As String = RGlobaL & Empfolder & "Ventas\" & ndate & ante & nfile & ".low"
        ' If the file is not in the year subfolder, the same name is tried directly under Ventas\.
        If My.Computer.FileSystem.FileExists(Archivo) = False Then
            Archivo = RGlobaL & Empfolder & "Ventas\" & ante & nfile & ".low"
        End If
        Try
            Dim c As New Correo
            ' File number 1 is fixed, so this code can't run while other code holds file number 1
            ' open.
            FileOpen(1, Archivo, OpenMode.Input)
            Dim lnsx() As String
            Dim Saux As String
            Dim num, count As Integer
            Do Until EOF(1)
                ReDim lnsx(23)
                Saux = c.DesEncriptarCadena(LineInput(1))
                ' Appending nine tabs adds nine empty fields, so a line with five fields still
                ' splits into 14 elements and indexes such as 10 and 13 exist.
                lnsx = Split(Saux & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab, vbTab)
                ' In serial mode, field 10 holds the '#'-separated serials and field 7 the
                ' warranty; lines with an empty field 10 are ignored.
                If lblquien.Text = "Seriales" Then
                    If (lnsx(10).Length > 0) Then
                        If Not especifico = "" Then
                            Dim dats() As String = Split(lnsx(10), "#")
                            sw = False
                            ' The last piece after the split is not compared: "A#B#" splits into
                            ' A, B and an empty string, and only A and B are checked.
                            For num = LBound(dats) To UBound(dats) - 1
                                If (dats(num) = especifico) Then
                                    sw = True
                                End If
                            Next
                            If sw = True Then
                                db1.Rows.Add(lparameters(0), lparameters(1), lparameters(2), lparameters(3), lparameters(4), lparameters(5), lnsx(10), lnsx(7))
                            End If
                            ' In this branch count rises for every line that has serials, whether
                            ' or not it matched, so the return value reflects lines with serials
                            ' rather than matches.
                            esimple = esimple + 1
                            count = count + 1
                        Else
                            db1.Rows.Add(lparameters(0), lparameters(1), lparameters(2), lparameters(3), lparameters(4), lparameters(5), lnsx(10), lnsx(7))
                            esimple = esimple + 1
                            count = count + 1
                        End If
                    End If
                Else
                    ' In product mode, field 1 is compared with the search text, and fields 1, 2,
                    ' 3 and 0 fill Codigo, Describe, Precio and Cantidad.
                    If Not especifico = "" Then
                        ' With dile = 1, a line whose field 13 evaluates to 1 is left out even
                        ' when its code matches.
                        If lnsx(1) = especifico And Val(lnsx(13)) <> dile Then 'fraccionados bote comentario
                            db1.Rows.Add(lparameters(0), lparameters(1), lparameters(2), lparameters(3), lparameters(4), lparameters(5), lnsx(1), lnsx(2), lnsx(3), lnsx(0))
                            count = count + 1
                        End If
                        esimple = esimple + 1
                    Else
                        db1.Rows.Add(lparameters(0), lparameters(1), lparameters(2), lparameters(3), lparameters(4), lparameters(5), lnsx(1), lnsx(2), lnsx(3), lnsx(0))

                        esimple = esimple + 1
                        count = count + 1
                    End If
                End If
            Loop
            ' An exception skips this line, so resulta keeps its default False and the Catch sets
            ' it again.
            If count > 0 Then resulta = True Else resulta = False
        Catch ex As Exception
            FileClose(1)
            resulta = False
        Finally
            ' Finally closes file 1 on both paths; the extra close in the Catch runs first when an
            ' error occurs.
            FileClose(1)
        End Try
        Return resulta
    End Function
    ''' <summary>
    ''' Exports the grid to .xls through ExportarReporteS with a title built from lblquien;
    ''' exceptions are caught and ignored, so a failure inside the dialog shows no message.
    ''' </summary>
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        If db1.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim savefile As New SaveFileDialog
        savefile.Title = "Exportar Informe de " & lblquien.Text
        savefile.Filter = "Archivo Excel (*.xls) |*.xls"
        Try
            If savefile.ShowDialog() = DialogResult.OK Then
                If ExportarReporteS(db1, lblquien.Text & " en Documentos", savefile.FileName, "") = True Then
                    MsgBox("¡Exportado Satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, "Exportar")
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Prints the whole grid; the early exit keeps listadoEsp from reading row 0 of an empty grid,
    ''' since its loop always draws at least one row.
    ''' </summary>
    Private Sub btnprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprint.Click
        If db1.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim pd As New PageSettings
        Dim pdet As New PrintDialog
        Dim tmptamanio As Printing.PaperKind = Nothing
        pdet.UseEXDialog = True
        tmptamanio = PaperKind.Letter
        ' maximoTotal is the last row index, so listadoEsp stops once ItemsImpresos reaches
        ' RowCount; with 3 rows maximoTotal is 2 and printing ends after ItemsImpresos becomes 3.
        maximoTotal = db1.RowCount - 1

        ' Print progress is reset before each job, so a print that was cancelled earlier doesn't
        ' resume partway through.
        PAGE1 = 1
        ItemsImpresos = 0
        Dim docu As New PrintDocument
        ControladorImpresion.Usar(docu)
        Try
            docu.DefaultPageSettings = pd
            pdet.Document = docu
            If pdet.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The PrintPage handler is attached to a fresh PrintDocument after the dialog is
                ' accepted, so it is attached once per print job.
                AddHandler docu.PrintPage, AddressOf listadoEsp
                docu.DefaultPageSettings.Landscape = False
                ' The paper size is forced to Letter and portrait orientation whatever the user
                ' chose in the dialog.
                docu.DefaultPageSettings.PaperSize.RawKind = tmptamanio
                docu.Print()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Draws one page of the list. It continues from ItemsImpresos and returns HasMorePages = True
    ''' until every row is drawn, so the printing system keeps calling it page by page.
    ''' </summary>
    Private Sub listadoEsp(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim Font As New Font("Arial", 12, FontStyle.Bold)
        Dim Font1 As New Font("Arial", 8, FontStyle.Bold)
        ' Drawing starts 70 units above and to the left of the margins, and TituloReportes draws
        ' the header for page PAGE1 and returns the y where the body starts.
        Dim y As Single = ev.MarginBounds.Top - 70
        Dim x As Single = ev.MarginBounds.Left - 70

        Dim objFormat As New StringFormat()
        Dim sf1compleft = New StringFormat(StringFormatFlags.NoClip)
        Dim sf1compleft2 = New StringFormat(StringFormatFlags.NoClip)
        sf1compleft.Alignment = StringAlignment.Center
        sf1compleft2.Alignment = StringAlignment.Near
        objFormat.Alignment = StringAlignment.Far

        Dim titu As New Facturacion
        y = titu.TituloReportes(ev, y, x, PAGE1)

        Dim ffingre As New Rectangle(x, y, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("Listados de " & lblquien.Text & " (" & Txtpedidito.Text & ") en Rango ", Font, Brushes.Blue, ffingre, sf1compleft)
        y += Font.GetHeight(ev.Graphics) + 10

        Font1.Dispose()
        Font1 = New Font("Arial", 6, FontStyle.Bold)
        ' The headers use fixed x steps of 50, 30, 50, 50, 110 and 70, and the data rows below
        ' repeat the same steps so each cell sits under its header.
        ev.Graphics.DrawString(db1.Columns.Item(0).HeaderText, Font1, Brushes.Black, x, y)
        x += 50
        ev.Graphics.DrawString(db1.Columns.Item(1).HeaderText, Font1, Brushes.Black, x, y)
        x += 30
        ev.Graphics.DrawString(db1.Columns.Item(2).HeaderText, Font1, Brushes.Black, x, y)
        x += 50
        ev.Graphics.DrawString(db1.Columns.Item(3).HeaderText, Font1, Brushes.Black, x, y)
        x += 50
        ev.Graphics.DrawString(db1.Columns.Item(4).HeaderText, Font1, Brushes.Black, x, y)
        x += 110
        ev.Graphics.DrawString(db1.Columns.Item(5).HeaderText, Font1, Brushes.Black, x, y)
        x += 70
        ' Serial mode prints Garantía (column 7) before the serial list (column 6), and the row
        ' loop keeps that order.
        If lblquien.Text = "Seriales" Then
            ev.Graphics.DrawString(db1.Columns.Item(7).HeaderText, Font1, Brushes.Black, x, y)
            x += 50
            ev.Graphics.DrawString(db1.Columns.Item(6).HeaderText, Font1, Brushes.Black, x, y)
            x += 50
        Else
            ev.Graphics.DrawString(db1.Columns.Item(6).HeaderText, Font1, Brushes.Black, x, y)
            x += 50
            ev.Graphics.DrawString(db1.Columns.Item(7).HeaderText, Font1, Brushes.Black, x, y)
            ' Price and quantity are right-aligned, ending at MarginBounds.Width and 80 units past
            ' it, rather than following the running x.
            ev.Graphics.DrawString(db1.Columns.Item(8).HeaderText, Font1, Brushes.Black, ev.MarginBounds.Width, y, objFormat)
            ev.Graphics.DrawString(db1.Columns.Item(9).HeaderText, Font1, Brushes.Black, ev.MarginBounds.Width + 80, y, objFormat)
        End If

        Font1.Dispose()
        Font1 = New Font("Arial", 6, FontStyle.Regular)
        y += Font1.GetHeight(ev.Graphics) + 2
        ' A post-test loop: one row is drawn before the bottom margin is checked, and the loop
        ' stops when y reaches MarginBounds.Bottom or all rows are drawn.
        Do
            x = ev.MarginBounds.Left - 70
            ev.Graphics.DrawString(db1.Item(0, ItemsImpresos).Value, Font1, Brushes.Black, x, y)
            x += 50
            ev.Graphics.DrawString(db1.Item(1, ItemsImpresos).Value, Font1, Brushes.Black, x, y)
            x += 30
            ev.Graphics.DrawString(db1.Item(2, ItemsImpresos).Value, Font1, Brushes.Black, x, y)
            x += 50
            ev.Graphics.DrawString(db1.Item(3, ItemsImpresos).Value, Font1, Brushes.Black, x, y)
            x += 50
            ' Razon Social is drawn into a 100-wide, one-line rectangle, which cuts off long names
            ' instead of letting them run into the next column.
            Dim ffingre1 As New Rectangle(x, y, 100, Font1.GetHeight(ev.Graphics))
            ev.Graphics.DrawString(db1.Item(4, ItemsImpresos).Value, Font1, Brushes.Black, ffingre1, sf1compleft2)
            x += 110
            ev.Graphics.DrawString(db1.Item(5, ItemsImpresos).Value, Font1, Brushes.Black, x, y)
            x += 70

            If lblquien.Text = "Seriales" Then
                ev.Graphics.DrawString(db1.Item(7, ItemsImpresos).Value, Font1, Brushes.Black, x, y)
                x += 50
                ev.Graphics.DrawString(db1.Item(6, ItemsImpresos).Value, Font1, Brushes.Black, x, y)
                x += 50
            Else
                ev.Graphics.DrawString(db1.Item(6, ItemsImpresos).Value, Font1, Brushes.Black, x, y)
                x += 50
                Dim ffingre2 As New Rectangle(x, y, 100, Font1.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(db1.Item(7, ItemsImpresos).Value, Font1, Brushes.Black, ffingre2, sf1compleft2)
                ev.Graphics.DrawString(db1.Item(8, ItemsImpresos).Value, Font1, Brushes.Black, ev.MarginBounds.Width, y, objFormat)
                ev.Graphics.DrawString(db1.Item(9, ItemsImpresos).Value, Font1, Brushes.Black, ev.MarginBounds.Width + 80, y, objFormat)
            End If

            ItemsImpresos += 1
            y += Font1.GetHeight(ev.Graphics) + 1
        Loop While (y < ev.MarginBounds.Bottom And ItemsImpresos < maximoTotal + 1)
        x = ev.MarginBounds.Left - 70

        ' On the last page a closing block is drawn and the counters are reset, so the next print
        ' starts again at row 0, page 1.
        If (ItemsImpresos >= maximoTotal + 1) Then
            ItemsImpresos = 0
            ev.Graphics.DrawLine(Pens.Gray, x, y, ev.MarginBounds.Width + 160, y)
            y += Font1.GetHeight(ev.Graphics)
            y += Font1.GetHeight(ev.Graphics) + 5
            ev.Graphics.DrawLine(Pens.Gray, x, y, ev.MarginBounds.Width + 160, y)
            y += Font1.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Sistemas DordaBex - Restaurant  Versión 1.0.49 - 23MR20 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", Font1, Brushes.Black, x, ev.MarginBounds.Bottom + 20)

            PAGE1 = 1
            ItemsImpresos = 0
            ev.HasMorePages = False
        Else
            y += Font1.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", Font1, Brushes.Black, x, y)
            y += Font1.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Sistemas DordaBex - Restaurant  Versión 1.0.49 - 23MR20 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", Font1, Brushes.Black, x, ev.MarginBounds.Bottom + 20)
            PAGE1 = PAGE1 + 1
            ev.HasMorePages = True
        End If
        Font.Dispose()
        Font1.Dispose()
    End Sub

    ''' <summary>
    ''' Sets the menu texts from lblquien; product mode hides the "all" option, so only a specific
    ''' product can be searched.
    ''' </summary>
    Private Sub FindSerial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If lblquien.Text = "Seriales" Then
            TodosLosSerialesEnElRangoToolStripMenuItem.Text = "Todos los Seriales en el Rango"
            UnSerialEspecificoEnElRangoToolStripMenuItem.Text = "Un Serial Especifico en el Rango"
        Else
            TodosLosSerialesEnElRangoToolStripMenuItem.Visible = False
            UnSerialEspecificoEnElRangoToolStripMenuItem.Text = "Un Producto Especifico en el Rango"
        End If
    End Sub

    ''' <summary>
    ''' Exports the grid to PDF through dPdf.PDFListadosFiles, passing mode-specific arrays by
    ''' position; exceptions are caught and ignored.
    ''' </summary>
    Private Sub btnpdf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnpdf.Click
        If db1.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim savefile As New SaveFileDialog
        savefile.Title = "Exportar Informe con Resultados"
        savefile.Filter = "Archivo de Adobe (*.pdf) |*.pdf"
        Try
            If savefile.ShowDialog() = DialogResult.OK Then
                Dim mipdf As New dPdf
                Dim rutapdf As String = savefile.FileName
                Dim dats(), encabe(), anchos(), alineatabla() As Integer
                If (lblquien.Text = "Seriales") Then
                    ' encabe lists grid column indices in output order; both modes leave out
                    ' column 3, and serial mode lists 7 before 6 to match the printed layout.
                    encabe = {0, 1, 2, 4, 5, 7, 6}
                    anchos = {20, 40, 20, 40, 100, 50, 50}
                    alineatabla = {0, 0, 0, 0, 0, 0, 0}
                    dats = {15, 15, 15, 20, 15, 20, 100}
                Else
                    encabe = {0, 1, 2, 4, 5, 6, 7, 8, 9}
                    anchos = {20, 40, 20, 40, 100, 50, 50, 180, 50}
                    ' In product mode, the alignment value 1 is given only to the last two
                    ' entries, price and quantity.
                    alineatabla = {0, 0, 0, 0, 0, 0, 0, 1, 1}
                    dats = {15, 15, 15, 20, 15, 20, 30, 15, 15}
                End If
                If mipdf.PDFListadosFiles(False, rutapdf, db1, "Listados de " & lblquien.Text & " (" & Txtpedidito.Text & ") en Rango ", "", 8, 7, encabe, dats, alineatabla, anchos) = True Then
                    MsgBox("¡Creado Satisfactoriamente!" & vbNewLine & "Ruta:" & rutapdf, MsgBoxStyle.Information, "Exportado en PDF")
                Else
                    MsgBox("Imposible crear el PDF", MsgBoxStyle.Exclamation, "Exportar en PDF")
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Records the current row so that a later double-click or Enter opens that document.
    ''' </summary>
    Private Sub db1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles db1.Click
        If db1.Rows.Count < 1 Then Exit Sub
        slrow = db1.CurrentRow.Index
    End Sub

    Private Sub db1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles db1.KeyDown
        If db1.Rows.Count < 1 Then Exit Sub
        slrow = db1.CurrentRow.Index
    End Sub

    ''' <summary>
    ''' Double-clicking opens the document of the row saved in slrow.
    ''' </summary>
    Private Sub db1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles db1.DoubleClick
        If db1.Rows.Count < 1 Then
            Exit Sub
        Else
            proceder()
        End If

    End Sub

    Private Sub db1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles db1.KeyPress
        If db1.Rows.Count < 1 Then
            Exit Sub
        End If
        ' Pressing Enter in the grid does the same as a double-click.
        If e.KeyChar = Chr(Keys.Enter) Then
            proceder()
        End If
    End Sub

    ''' <summary>
    ''' Opens the source document of row slrow: Pedido (column 2), Tipo (column 1) and Fecha (column
    ''' 0) are passed to MostrarMyDoducumento, and only when it returns True is the Emisiones form
    ''' shown as a modal dialog.
    ''' </summary>
    Private Sub proceder()
        If db1.Rows.Count < 1 Then Exit Sub
        Dim mydb As Boolean
        If db1.Item(1, slrow).Value = "FCT" Then
            mydb = MostrarMyDoducumento(db1.Item(2, slrow).Value, "FCT", db1.Item(0, slrow).Value, False)
            If mydb = True Then
                Emisiones.ShowDialog()
            Else
                MsgBox("¡Imposible mostrar la Factura seleccionada!", MsgBoxStyle.Exclamation, "Datos no encontrados")
            End If
        Else
            If db1.Item(1, slrow).Value = "NCD" Then
                mydb = MostrarMyDoducumento(db1.Item(2, slrow).Value, "NCD", db1.Item(0, slrow).Value, False)
                If mydb = True Then
                    Emisiones.ShowDialog()
                Else
                    MsgBox("¡Imposible mostrar la Nota de Credito selecionada!", MsgBoxStyle.Exclamation, "Datos no encontrados")
                End If
            Else
                If db1.Item(1, slrow).Value = "NDB" Then
                    mydb = MostrarMyDoducumento(db1.Item(2, slrow).Value, "NDB", db1.Item(0, slrow).Value, False)
                    If mydb = True Then
                        Emisiones.ShowDialog()
                    Else
                        MsgBox("¡Imposible mostrar la Nota de Credito selecionada!", MsgBoxStyle.Exclamation, "Datos no encontrados")
                    End If
                Else

                    ' Any type other than FCT, NCD or NDB only shows this message.
                    MsgBox("¡No se puede mostrar este tipo de documentos!", MsgBoxStyle.Exclamation, "Datos no encontrados")
                    Exit Sub
                End If
            End If
        End If
    End Sub
End Class
