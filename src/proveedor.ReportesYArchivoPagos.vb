' Prints supplier reports and stores a supplier's payments as tab-delimited text. reporte_Propio
' is a page handler that draws one page per call. Between calls it keeps its place in dbfact in
' ItemsImpresos and the page number in page1, and it leaves ItemsImpresos at 0 after the last
' page. imprimirtodos passes one of three grids, with parallel layout arrays, to
' OpcionPrint.MadeReportPrinted. Abrir_PProv and Guardar_PProv read and write dbpago as one row
' per line, with cells split by tabs, in a file whose path comes from RGlobaL, Empfolder and the
' supplier key. The other handlers deal with Enter in the search box, focus when the form is first
' shown, and list export.
Partial Public Class proveedor
    Inherits System.Windows.Forms.Form

#Region "Reportes"
    ''' <summary>
    ''' Each call draws one page. The company header, the supplier block and the detail column
    ''' titles repeat on every page. The rest of the page is filled with dbfact rows, starting at
    ''' ItemsImpresos. HasMorePages tells the print job whether to call again.
    ''' </summary>
    Private Sub reporte_Propio(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim x As Single
        Dim y As Single
        Dim font2 As System.Drawing.Font
        Dim RectT As System.Drawing.Rectangle
        Dim RectTD As System.Drawing.Rectangle

        Dim Titulo As System.Drawing.Font = New System.Drawing.Font("Arial", 12, FontStyle.Bold)
        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ' The origin is 70 units up and left of the margin box, so the header reaches into the top
        ' and left margins. Every later position is an offset from x and y.
        y = CSng(ev.MarginBounds.Top) - CSng(70)
        x = CSng(ev.MarginBounds.Left) - CSng(70)

        Dim StrFormat As New StringFormat()
        Dim StrFormatCenter As New StringFormat(StringFormatFlags.NoClip)
        StrFormatCenter.Alignment = StringAlignment.Center
        ' Far alignment at a point makes the text end at that x, so labels and amounts line up on
        ' their right edges. StrFormatCenter centres titles inside a rectangle.
        StrFormat.Alignment = StringAlignment.Far

        ' The logo is optional, and the page prints without it when the file is missing. Using
        ' disposes the image once it is drawn.
        If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Servicios\logo.jpg") = True Then
            Using logo As Image = Image.FromFile(RGlobaL & Empfolder & "Servicios\logo.jpg")
                ev.Graphics.DrawImage(logo, CSng(ev.MarginBounds.Width) + CSng(70), y, CSng(100), CSng(100))
            End Using
        End If

        ev.Graphics.DrawString(NombreEmpresa.ToString, Titulo, System.Drawing.Brushes.DarkBlue, x, y)
        y = CSng(y) + Titulo.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(IDpais.ToString & " " & RifEmpresa.ToString, font2, System.Drawing.Brushes.Black, x, y)
        font2 = New System.Drawing.Font("Arial", 7, FontStyle.Regular)
        ' The date text is read from a label on the main form and right-aligned at Width + 60.
        ev.Graphics.DrawString("Fecha " & main.lblfecaja.Text, font2, System.Drawing.Brushes.Black, CSng(ev.MarginBounds.Width) + CSng(60), y, StrFormat)
        y = CSng(y) + font2.GetHeight(ev.Graphics) + CSng(3)
        ev.Graphics.DrawString(DirEmpresa.ToString, font2, System.Drawing.Brushes.Black, x, y)
        y = CSng(y) + font2.GetHeight(ev.Graphics) + CSng(2)
        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Teléfonos: " & TelEmpresa.ToString, font2, System.Drawing.Brushes.Black, x, y)
        y = CSng(y) + font2.GetHeight(ev.Graphics)
        ' page1 is only advanced in the continuation branch at the end, so each page shows the
        ' number set by the call before it.
        ev.Graphics.DrawString("Pagina " & CStr(page1), font2, System.Drawing.Brushes.Black, CSng(ev.MarginBounds.Width) + CSng(60), y, StrFormat)
        ' Leaves a gap of one title height plus 30 before the supplier block.
        y = CSng(y) + Titulo.GetHeight(ev.Graphics) + CSng(30)
        '' -- Fin Cabecera -----
        ''Rectangulo Completo Transparente ---------------
        RectT = New Rectangle(CInt(x), CInt(y), CInt(ev.MarginBounds.Width + 160), 20)
        ' The title is centred in a rectangle 20 units high that runs from x to Width + 160.
        ev.Graphics.DrawString("Datos del Proveedor", Titulo, System.Drawing.Brushes.Blue, CType(RectT, RectangleF), StrFormatCenter)
        y = CSng(y) + Titulo.GetHeight(ev.Graphics) + CSng(10)
        ' The divider at x + 155 falls between the labels, which end at x + 150, and the values,
        ' which start at x + 160. It runs 110 units down, through the rows of the block.
        ev.Graphics.DrawLine(System.Drawing.Pens.Gray, x + 155, CSng(y), x + 155, CSng(y) + CSng(110))
        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Nombre del Proveedor", font2, System.Drawing.Brushes.Black, x + CSng(150), y, StrFormat)
        font2 = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(txtdescribe.Text.ToUpper, font2, System.Drawing.Brushes.Black, x + CSng(160), y)

        ' Each row advances by the height of the last font used, here the 10-point bold value
        ' font, plus 5.
        y = CSng(y) + font2.GetHeight(ev.Graphics) + CSng(5)
        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(IDpais.ToString & " de Proveedor", font2, System.Drawing.Brushes.Black, x + CSng(150), y, StrFormat)
        font2 = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(txtrif.Text.ToUpper, font2, System.Drawing.Brushes.Black, x + CSng(160), y)
        ' The right-hand column repeats the pattern: labels end at x + 500, the divider is at x +
        ' 505 and values start at x + 510. Its dividers (30 and 50 long) only cover the rows just
        ' below that use this column.
        ev.Graphics.DrawLine(System.Drawing.Pens.Gray, x + 505, CSng(y), x + 505, CSng(y) + CSng(30))
        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("ID", font2, System.Drawing.Brushes.Black, x + CSng(500), y, StrFormat)
        font2 = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(lblid.Text.ToUpper, font2, System.Drawing.Brushes.Black, x + CSng(510), y)

        y = CSng(y) + font2.GetHeight(ev.Graphics) + CSng(5)

        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Correo Electrónico", font2, System.Drawing.Brushes.Black, x + CSng(150), y, StrFormat)
        font2 = New System.Drawing.Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(txtcorreo.Text, font2, System.Drawing.Brushes.Black, x + CSng(160), y)

        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Teléfono", font2, System.Drawing.Brushes.Black, x + CSng(500), y, StrFormat)
        font2 = New System.Drawing.Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(txttel.Text, font2, System.Drawing.Brushes.Black, x + CSng(510), y)

        y = CSng(y) + font2.GetHeight(ev.Graphics) + CSng(5)

        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Dirección", font2, System.Drawing.Brushes.Black, x + CSng(150), y, StrFormat)
        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(txtdir.Text, font2, System.Drawing.Brushes.Black, x + CSng(160), y)

        y = CSng(y) + font2.GetHeight(ev.Graphics) + CSng(5)

        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Vendedor", font2, System.Drawing.Brushes.Black, x + CSng(150), y, StrFormat)
        font2 = New System.Drawing.Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(txtvendedor.Text, font2, System.Drawing.Brushes.Black, x + CSng(160), y)
        ev.Graphics.DrawLine(System.Drawing.Pens.Gray, x + 505, CSng(y), x + 505, CSng(y) + CSng(50))
        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Pagina Web", font2, System.Drawing.Brushes.Black, x + CSng(500), y, StrFormat)
        font2 = New System.Drawing.Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(txtweb.Text, font2, System.Drawing.Brushes.Black, x + CSng(510), y)

        y = CSng(y) + font2.GetHeight(ev.Graphics) + CSng(5)

        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Importante", font2, System.Drawing.Brushes.Black, x + CSng(150), y, StrFormat)
        font2 = New System.Drawing.Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(txtimport.Text, font2, System.Drawing.Brushes.Black, x + CSng(160), y)

        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Otros", font2, System.Drawing.Brushes.Black, x + CSng(500), y, StrFormat)
        font2 = New System.Drawing.Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(txtotros.Text, font2, System.Drawing.Brushes.Black, x + CSng(510), y)

        y = CSng(y) + font2.GetHeight(ev.Graphics) + CSng(5)

        font2 = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        ' Money labels carry the currency text from Mone.
        ev.Graphics.DrawString("Total Deuda " & Mone.ToString, font2, System.Drawing.Brushes.Black, x + CSng(150), y, StrFormat)
        font2 = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(lbldeuda.Text.ToUpper, font2, System.Drawing.Brushes.Black, x + CSng(160), y)

        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Saldo a Favor " & Mone.ToString, font2, System.Drawing.Brushes.Black, x + CSng(500), y, StrFormat)
        font2 = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(lblsaldo.Text, font2, System.Drawing.Brushes.Black, x + CSng(510), y)

        y = CSng(y) + font2.GetHeight(ev.Graphics) + CSng(5)
        ' A full-width rule closes the supplier block.
        ev.Graphics.DrawLine(System.Drawing.Pens.Gray, x, CSng(y), ev.MarginBounds.Width + CSng(160), CSng(y))
        font2 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        y = CSng(y) + font2.GetHeight(ev.Graphics)


        ''Rectangulo Completo Transparente -------
        RectTD = New Rectangle(CInt(x), CInt(y), CInt(ev.MarginBounds.Width + 160), 20)
        ev.Graphics.DrawString("Detalles de Documentos", Titulo, System.Drawing.Brushes.Blue, CType(RectTD, RectangleF), StrFormatCenter)
        y = CSng(y) + Titulo.GetHeight(ev.Graphics) + CSng(20)

        font2 = New System.Drawing.Font("Arial", 7, FontStyle.Bold)
        ' These title offsets must match the x positions used for the row cells in the loop below.
        ' Otherwise headings and values drift apart.
        ev.Graphics.DrawString("Fecha", New System.Drawing.Font("Arial", 7, FontStyle.Bold), System.Drawing.Brushes.Black, x, y)
        ev.Graphics.DrawString("Referencia", New System.Drawing.Font("Arial", 7, FontStyle.Bold), System.Drawing.Brushes.Black, x + CSng(70), y)
        ev.Graphics.DrawString("Documento", New System.Drawing.Font("Arial", 7, FontStyle.Bold), System.Drawing.Brushes.Black, x + CSng(170), y)
        ev.Graphics.DrawString("Control", New System.Drawing.Font("Arial", 7, FontStyle.Bold), System.Drawing.Brushes.Black, x + CSng(270), y)
        ev.Graphics.DrawString("Vencimiento", New System.Drawing.Font("Arial", 7, FontStyle.Bold), System.Drawing.Brushes.Black, x + CSng(370), y)
        ev.Graphics.DrawString("Total " & Mone.ToString, New System.Drawing.Font("Arial", 7, FontStyle.Bold), System.Drawing.Brushes.Black, CSng(ev.MarginBounds.Width) - CSng(80), y, StrFormat)
        ev.Graphics.DrawString("Pagado " & Mone.ToString, New System.Drawing.Font("Arial", 7, FontStyle.Bold), System.Drawing.Brushes.Black, CSng(ev.MarginBounds.Width), y, StrFormat)
        ev.Graphics.DrawString("Por Pagar " & Mone.ToString, New System.Drawing.Font("Arial", 7, FontStyle.Bold), System.Drawing.Brushes.Black, CSng(ev.MarginBounds.Width) + CSng(80), y, StrFormat)
        ev.Graphics.DrawString("Origen ", New System.Drawing.Font("Arial", 7, FontStyle.Bold), System.Drawing.Brushes.Black, CSng(ev.MarginBounds.Width) + CSng(160), y, StrFormat)

        ' Row spacing comes from the 7-point bold font, which is still held in font2.
        y = CSng(y) + font2.GetHeight(ev.Graphics) + CSng(2)
        font2 = New System.Drawing.Font("Arial", 7, FontStyle.Regular)
        ' Do...Loop While draws one row before testing, so each page prints at least one row even
        ' if y is already past the bottom margin.
        Do
            ' Date, reference and document are cut to 20 characters, and Origen to 15, so they
            ' keep within the 70 to 100 unit spacing between columns. The other cells are drawn
            ' whole.
            ev.Graphics.DrawString(Strings.Left(dbfact.Item(0, ItemsImpresos).Value, 20), font2, System.Drawing.Brushes.Black, x, CSng(y))
            ev.Graphics.DrawString(Strings.Left(dbfact.Item(1, ItemsImpresos).Value, 20), font2, System.Drawing.Brushes.Black, x + 70, CSng(y))
            ev.Graphics.DrawString(Strings.Left(dbfact.Item(2, ItemsImpresos).Value, 20), font2, System.Drawing.Brushes.Black, x + 170, CSng(y))
            ev.Graphics.DrawString(dbfact.Item(3, ItemsImpresos).Value, font2, System.Drawing.Brushes.Black, x + 270, CSng(y))
            ev.Graphics.DrawString(dbfact.Item(4, ItemsImpresos).Value, font2, System.Drawing.Brushes.Black, x + 370, CSng(y))
            ' The three amounts are right-aligned and end at Width - 80, Width and Width + 80.
            ev.Graphics.DrawString(dbfact.Item(5, ItemsImpresos).Value, font2, System.Drawing.Brushes.Black, CSng(ev.MarginBounds.Width) - CSng(80), CSng(y), StrFormat)
            ev.Graphics.DrawString(dbfact.Item(6, ItemsImpresos).Value, font2, System.Drawing.Brushes.Black, CSng(ev.MarginBounds.Width), CSng(y), StrFormat)
            ev.Graphics.DrawString(dbfact.Item(7, ItemsImpresos).Value, font2, System.Drawing.Brushes.Black, CSng(ev.MarginBounds.Width) + CSng(80), CSng(y), StrFormat)
            ev.Graphics.DrawString(Strings.Left(dbfact.Item(8, ItemsImpresos).Value, 15), font2, System.Drawing.Brushes.Black, CSng(ev.MarginBounds.Width) + CSng(160), CSng(y), StrFormat)

            ' ItemsImpresos lives outside this method, and advancing it is what lets the next page
            ' call carry on from the following row.
            ItemsImpresos = ItemsImpresos + 1
            y = CSng(y) + font2.GetHeight(ev.Graphics)
        Loop While CSng(y) < CSng(ev.MarginBounds.Bottom) AndAlso ItemsImpresos < maximoTotal + 1

        ' Rows 0 through maximoTotal are drawn across all pages, so maximoTotal is the last row
        ' index of dbfact, not a row count. Passing it ends the job. Anything else asks the
        ' printer for another page.
        If ItemsImpresos > maximoTotal Then

            ' Example: maximoTotal is 4 and a page holds three rows. The first call draws rows 0
            ' to 2, stops with ItemsImpresos at 3 and asks for another page. The second call draws
            ' rows 3 and 4, reaches 5 and ends here.
            y = CSng(y) + font2.GetHeight(ev.Graphics)

            ' The footer sits 20 units below the margin bottom, outside the area the row loop
            ' fills. Both branches draw it.
            ev.Graphics.DrawString("Sistemas Ejemplo - Restaurant  Versión 1.0.49 - 23MR20 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.ejemplo.example", New System.Drawing.Font("Arial", 6, FontStyle.Regular), System.Drawing.Brushes.Black, x, (CSng(ev.MarginBounds.Bottom) + 20))

            ' Resetting to 0 makes the next print job start from the first row. page1 is not reset
            ' here.
            ItemsImpresos = 0
            ev.HasMorePages = False
        Else
            y = CSng(y) + font2.GetHeight(ev.Graphics)
            ' The notice goes one line below the last row drawn on this page.
            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", font2, System.Drawing.Brushes.Black, x, y)
            y = CSng(y) + font2.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Sistemas Ejemplo - Restaurant  Versión 1.0.49 - 23MR20 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.ejemplo.example", New System.Drawing.Font("Arial", 6, FontStyle.Regular), System.Drawing.Brushes.Black, x, (CSng(ev.MarginBounds.Bottom) + 20))
            page1 = page1 + 1
            ev.HasMorePages = True
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Does nothing while cmdsaLVAR is enabled, or when lblid holds no nonzero number. Val gives 0
    ''' for empty or non-numeric text.
    ''' </summary>
    Private Sub ProveedorActualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProveedorActualToolStripMenuItem.Click
        If cmdsaLVAR.Enabled = True Then
            Exit Sub
        End If
        If Val(lblid.Text) = 0 Then Exit Sub
        imprimirRsimple(1)
    End Sub
    ''' <summary>
    ''' i chooses the grid: 0 for the supplier list db1, 1 for dbfact, 2 for dbhistoricpay. Any
    ''' other value prints nothing. In each branch the six arrays are parallel, with one entry per
    ''' column (7 for the list, 8 for the others), so a change to a grid's columns means resizing
    ''' all of them together.
    ''' </summary>
    Public Sub imprimirtodos(ByVal i As Short, ByVal iNorma As Boolean)

        Dim stop1 As Boolean = False

        Dim imprimir As New OpcionPrint
        Dim columtotal As Integer()
        Dim ColumWidth As Integer()
        Dim nopperPage As Integer()
        Dim ColumWidthDeta As Integer()
        Dim totalDetail As String()
        Dim ColumWidthHead As Integer()
        If i = 0 Then
            columtotal = New Integer() {0, 1, 2, 3, 6, 5, 4}
            ColumWidth = New Integer() {60, 200, 100, 100, 100, 100, 350}
            nopperPage = New Integer() {0, 60, 200, 70, 100, 100, 120}
            ColumWidthDeta = New Integer() {0, 0, 0, 0, 0, 1, 0}
            totalDetail = New String() {"", "", "", "", "", "", ""}
            ColumWidthHead = New Integer() {60, 200, 100, 100, 100, 100, 140}
            ' The row argument is the last row index (RowCount - 1), not a count. This matches how
            ' maximoTotal is used in reporte_Propio.
            imprimir.MadeReportPrinted(iNorma, db1, db1.RowCount - 1, "Lista de Proveedores", "", 6, 7, False, columtotal, ColumWidth, nopperPage, ColumWidthDeta, totalDetail, ColumWidthHead, 0, True)
        ElseIf i = 1 Then
            columtotal = New Integer() {0, 1, 2, 3, 4, 5, 6, 7}
            ColumWidth = New Integer() {60, 150, 100, 100, 60, 100, 100, 100}
            nopperPage = New Integer() {0, 60, 150, 100, 100, 60, 100, 100}
            ColumWidthDeta = New Integer() {0, 0, 0, 0, 0, 1, 1, 1}
            ' The totals come from form labels and sit at positions 5 to 7, the same positions
            ' where ColumWidthDeta holds 1.
            totalDetail = New String() {"", "Totales", "", "", "", lbltdeud.Text, lbltpagado.Text, lblsaldoinf.Text}
            ColumWidthHead = New Integer() {60, 50, 200, 100, 60, 100, 100, 100}
            imprimir.MadeReportPrinted(iNorma, dbfact, dbfact.RowCount - 1, "Documentos por Pagar", "", 6, 7, False, columtotal, ColumWidth, nopperPage, ColumWidthDeta, totalDetail, ColumWidthHead, 0, False)
        ElseIf i = 2 Then
            columtotal = New Integer() {0, 1, 2, 3, 4, 5, 6, 7}
            ColumWidth = New Integer() {60, 150, 100, 100, 60, 100, 100, 100}
            nopperPage = New Integer() {0, 60, 150, 100, 100, 60, 100, 100}
            ColumWidthDeta = New Integer() {0, 0, 0, 0, 0, 1, 1, 1}
            totalDetail = New String() {"", "Totales", "", "", "", Label30.Text, Label27.Text, ""}
            ColumWidthHead = New Integer() {60, 50, 200, 100, 60, 100, 100, 100}
            ' Unlike the other two branches, this one passes lblinforma.Text and uses 7 and 8
            ' instead of 6 and 7.
            imprimir.MadeReportPrinted(iNorma, dbhistoricpay, dbhistoricpay.RowCount - 1, "Historico de Documentos", lblinforma.Text, 7, 8, False, columtotal, ColumWidth, nopperPage, ColumWidthDeta, totalDetail, ColumWidthHead, 0, False)
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds the nine columns of dbpago, then loads the supplier's payment file into it. The
    ''' result is True only after every line is read. It is False when the file is missing, because
    ''' the Boolean default is never overwritten, and False when reading fails, in which case rows
    ''' added before the failure stay in the grid.
    ''' </summary>
    Public Function Abrir_PProv(ByVal nido As String) As Boolean
        dbpago.Columns.Clear()
        ' With the (name, header) overload, the integer becomes the column name, so the columns
        ' are named "0" to "8".
        dbpago.Columns.Add(0, "Fecha")

        dbpago.Columns.Add(1, "Forma de Pago")
        dbpago.Columns.Add(2, "Total Pago " & Mone.ToString)

        dbpago.Columns.Add(3, "Documento #")
        dbpago.Columns.Add(4, "Fecha Documento")
        dbpago.Columns.Add(5, "Status")
        dbpago.Columns.Add(6, "DetailsDocs")
        dbpago.Columns.Add(7, "IDPago")
        dbpago.Columns.Add(8, "Ambito")
        ' Column 6 is hidden but still filled here and written back by Guardar_PProv.
        dbpago.Columns(6).Visible = False

        Dim archivo As String
        Dim linea As String()
        archivo = RGlobaL & Empfolder & "Cuentas\pr_" & nido & "v.shc"

        If My.Computer.FileSystem.FileExists(archivo) = False Then
            Exit Function
        End If

        Try

            ' Rows are only cleared once the file is known to exist.
            dbpago.Rows.Clear()
            ' File number 1 is also used by Guardar_PProv, so the two cannot have files open at
            ' the same time.
            FileOpen(1, archivo, OpenMode.Input)

            Do While Not EOF(1)
                ReDim linea(10)
                ' The two added tabs pad short lines. A line with 7 fields gains two empty ones,
                ' so linea(7) and linea(8) exist. With fewer than 7 fields, the Add below throws
                ' and the Catch returns False. Lines written by Guardar_PProv end in a tab, so
                ' their extra pieces are ignored.
                linea = Split(LineInput(1) & vbTab & vbTab, vbTab)

                dbpago.Rows.Add(linea(0), linea(1), linea(2), linea(3), linea(4), linea(5), linea(6), linea(7), linea(8))

            Loop
            Abrir_PProv = True

        Catch ex As Exception
            FileClose(1)
            Abrir_PProv = False
        Finally
            FileClose(1)
        End Try
    End Function
    ''' <summary>
    ''' Replaces the file with every dbpago row, hidden column 6 included, in column order, so
    ''' Abrir_PProv reads each cell back into the same position. Any error returns False, and the
    ''' file may then be only partly written.
    ''' </summary>
    Friend Function Guardar_PProv(ByVal nido As String) As Boolean

        Dim archivo As String
        archivo = RGlobaL & Empfolder & "Cuentas\pr_" & nido & "v.shc"
        Try

            FileOpen(1, archivo, OpenMode.Output)
            Dim contador As Integer
            Dim contador1 As Integer
            Dim linetoprint As String
            For contador = 0 To dbpago.Rows.Count - 1
                linetoprint = ""
                For contador1 = 0 To dbpago.ColumnCount - 1
                    ' Each cell is followed by a tab. A cell holding Nothing adds an empty string,
                    ' so later cells keep their positions.
                    linetoprint &= dbpago.Item(contador1, contador).Value & vbTab
                Next
                ' PrintLine adds the line ending, giving exactly one grid row per line.
                PrintLine(1, linetoprint)
            Next
            FileClose(1)

            Guardar_PProv = True
        Catch ex As Exception
            Guardar_PProv = False
        Finally
            FileClose(1)

        End Try
    End Function


    ''' <summary>
    ''' Enter (character 13) runs ListaProveedores with the typed text. Focus moves into db1 only
    ''' when the list then has rows.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If e.KeyChar = ChrW(13) Then
            ListaProveedores(TextBox1.Text)
            If db1.Rows.Count > 0 Then
                db1.Focus()
            End If
        End If
    End Sub

    Private Sub proveedor_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Puts the cursor in the search box when the form is first displayed.
        TextBox1.Focus()
    End Sub

    Private Sub ExportarListadoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarListadoToolStripMenuItem.Click
        ' An empty list has nothing to export.
        If db1.Rows.Count = 0 Then Exit Sub
        Dim Exportar_Reporte As New SaveFileDialog
        Exportar_Reporte.Title = "Exportar Listado de Proveedores"
        ' The dialog offers an .xls entry and a tab-delimited .txt entry. ExportarReporte receives
        ' only the chosen file name.
        Exportar_Reporte.Filter = "Archivo de Excel (*.xls) |*.xls| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        ' A failed export is reported by ExportarReporte; an error from the dialog itself is
        ' swallowed.
        Try
            If Exportar_Reporte.ShowDialog = Windows.Forms.DialogResult.OK Then
                ExportarReporte(Exportar_Reporte.FileName)
            End If

        Catch ex As Exception

        End Try

    End Sub
End Class
