' Prints a DataGridView as a paged table report, and prints cheque faces, cheque vouchers and
' cheque backs, either after the print dialog or in a print preview. MadeReportPrinted and
' MadeBankingData copy their arguments into class fields, build a PrintDocument and attach one
' PrintPage handler, and that handler reads those fields on every page. The table handler keeps
' the next row index and the page number in fields, so each PrintPage call resumes where the
' previous page stopped. ToPrintStaff, CheckBasic and Checkcomp catch drawing errors and keep them
' in errorImpresion. The entry method rethrows that error after printing so a message box reports
' it.
Imports System.Drawing.Printing

Public Class OpcionPrint
    ''' <summary>
    ''' Index of the next grid row to draw. It survives between PrintPage calls so each page resumes
    ''' after the last row drawn, and it is reset to 0 when the report finishes.
    ''' </summary>
    Private ItemsImpresos As Integer
    ''' <summary>
    ''' Index of the last grid row to print, not a count: rows 0 through maximoTotal are drawn, so
    ''' 50 rows need 49 and -1 prints no rows.
    ''' </summary>
    Private maximoTotal As Integer
    ''' <summary>
    ''' Page number handed to TituloReportes. It grows by one for each continued page and returns to
    ''' 1 when the table ends.
    ''' </summary>
    Private PAGE1 As Integer
    Dim temprinter As New System.Text.StringBuilder
    ''' <summary>
    ''' Grid being printed; matrices supplies its column indexes and ItemsImpresos its row index.
    ''' </summary>
    Private Objjt As DataGridView
    Private ititulo, ititulo1 As String
    Private nfontsize1 As Integer = 6
    Private nfontsize2 As Integer = 6
    ''' <summary>
    ''' Per-column layout arrays, matched by position. matrices(j) is the grid column index,
    ''' msizes(j) the cell width, and maligment(j) selects left alignment (0) or right alignment
    ''' (any other value). mcurrent(j) is added to the running X before column j is drawn. Only
    ''' UBound(matrices) is used as the loop bound, so the other three arrays need at least as many
    ''' elements.
    ''' </summary>
    Private matrices(), msizes(), maligment(), mcurrent() As Integer
    ''' <summary>
    ''' When True, a row-number column is drawn before the data columns and every column shifts 10
    ''' units right.
    ''' </summary>
    Dim IC1 As Boolean = False
    ''' <summary>
    ''' Strings for the table's totals line, or the cheque fields for MadeBankingData; each entry
    ''' method overwrites it. Mtotales below is this same field, since Visual Basic names ignore
    ''' case.
    ''' </summary>
    Dim mtotales() As String
    ''' <summary>
    ''' X step added before each total is drawn, matched by position with mtotales.
    ''' </summary>
    Dim mcurr_tot() As Integer
    ''' <summary>
    ''' Selects the Checkcomp layout: True prints the cheque face alone at a fixed offset, False
    ''' prints the full voucher with a pasting box and signature lines.
    ''' </summary>
    Dim ajustecheque As Boolean = False
    ''' <summary>
    ''' Exception caught inside a PrintPage handler. The entry methods clear it before printing and
    ''' rethrow it afterwards, since errors caught in the handlers would otherwise never reach them.
    ''' </summary>
    Dim errorImpresion As Exception = Nothing
    '************************************************************
    '************************************************************
    '************************************************************
    ' Imp-General
    '************************************************************
    '************************************************************
    '************************************************************
    Friend Function MadeReportPrinted(ByVal Simprime As Boolean, ByVal objtt1 As DataGridView, ByVal MaximoA As Integer, ByVal titula As String, ByVal titulb As String, ByVal tamañoletra1 As Integer, ByVal tamañoletra2 As Integer, ByVal ncontadorFirst As Boolean, ByVal matrices1() As Integer, ByVal msizes1() As Integer, ByVal mcurrent1() As Integer, ByVal maligment1() As Integer, ByVal mtotales1() As String, ByVal mcurr_tot1() As Integer, ByVal nletterLegal As Short, ByVal nsizepaper As Boolean) As Boolean
        ' Copies the layout arguments into fields for ToPrintStaff. It then prints after the print
        ' dialog when Simprime is True, or opens a preview otherwise. It returns True unless a
        ' drawing error was stored or raised, so cancelling the print dialog also returns True.
        Dim docToPrint As System.Drawing.Printing.PrintDocument
        Dim pagedetails As New System.Drawing.Printing.PageSettings
        Dim PrintPreview As New PrintPreviewDialog
        Dim printDialog As New PrintDialog
        Dim FullSize As New System.Drawing.Printing.PaperKind
        Dim LetterLegal As New System.Drawing.Printing.PaperKind

        printDialog.UseEXDialog = True
        FullSize = Printing.PaperKind.Letter
        LetterLegal = Printing.PaperKind.Legal
        ' Counters are reset here because a run that ended in an error leaves them where it
        ' stopped.
        maximoTotal = MaximoA
        PAGE1 = 1
        ItemsImpresos = 0
        errorImpresion = Nothing
        Objjt = objtt1
        ititulo = titula
        ititulo1 = titulb
        nfontsize1 = tamañoletra1
        nfontsize2 = tamañoletra2
        IC1 = ncontadorFirst
        matrices = matrices1
        msizes = msizes1
        mcurrent = mcurrent1
        maligment = maligment1
        mtotales = mtotales1
        mcurr_tot = mcurr_tot1

        ' A new document on each call means the handler attached below belongs to this run only.
        docToPrint = New System.Drawing.Printing.PrintDocument
        ControladorImpresion.Usar(docToPrint)
        ' The new PageSettings is installed before Landscape is set, so the orientation lands on
        ' the settings the document prints with.
        docToPrint.DefaultPageSettings = pagedetails
        ' Linking the dialog to the document makes the printer chosen in the dialog the one Print
        ' uses.
        printDialog.Document = docToPrint
        '********************** Para que se instale un Tamaño de Papel diferente
        If nsizepaper = True Then   ' Landscape
            ' Orientation is the only page setting changed; the paper size is left as the new
            ' PageSettings gives it.
            docToPrint.DefaultPageSettings.Landscape = True
        Else
            docToPrint.DefaultPageSettings.Landscape = False
        End If
        Try

            If Simprime = True Then
                Dim dr2 As DialogResult
                dr2 = printDialog.ShowDialog
                If dr2 = Windows.Forms.DialogResult.OK Then
                    ' The handler is attached only after OK, so a cancelled dialog draws nothing.
                    AddHandler docToPrint.PrintPage, AddressOf ToPrintStaff
                    docToPrint.Print()
                End If
            Else
                AddHandler docToPrint.PrintPage, AddressOf ToPrintStaff
                ' The preview raises PrintPage itself while ShowDialog is open. Its own print
                ' button runs the document again, which is why ToPrintStaff resets its counters
                ' when it finishes.
                PrintPreview.Document = docToPrint
                Call PrintPreview.ShowDialog()
            End If
            PrintPreview.Dispose()
            ' ToPrintStaff swallowed the error so the print job could end; rethrowing it here
            ' sends it to the Catch below.
            If errorImpresion IsNot Nothing Then Throw errorImpresion

            MadeReportPrinted = True
        Catch ex As Exception
            ' Every failure, whether from the dialogs or rethrown from drawing, becomes a warning
            ' box and a False result.
            MessageBox.Show(ex.Message, "Error de Impresión " & Err.Number, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            MadeReportPrinted = False
        End Try

    End Function

    ''' <summary>
    ''' Draws one page of the table report per PrintPage event, starting at row ItemsImpresos. It
    ''' sets HasMorePages to request another call until the last row is past. PrintDocument ignores
    ''' the Boolean result; failures travel through errorImpresion instead.
    ''' </summary>
    Friend Function ToPrintStaff(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs) As Boolean

        Dim nY As Single
        Dim LargeFont As New Font("Arial", 12, FontStyle.Bold)  ' General Titula
        Dim TextHeading As New Font("Arial", 8, FontStyle.Bold) ' Cabeceras de Tabla
        Dim nX As Single
        ' Drawing starts 70 units above the top margin; with the default 100-unit margins that is
        ' Y = 30.
        nY = ev.MarginBounds.Top - 70
        nX = 20
        Dim ncentrado As New System.Drawing.StringFormat(StringFormatFlags.NoClip)
        Dim LeftFormat As New StringFormat(StringFormatFlags.NoClip)
        Dim RightFormat As New StringFormat(StringFormatFlags.NoClip)
        LeftFormat.Alignment = StringAlignment.Center
        RightFormat.Alignment = StringAlignment.Near
        ncentrado.Alignment = StringAlignment.Far

        Dim Fact As New Facturacion
        ' TituloReportes receives the current page number and returns a Y, and the title begins 10
        ' units below it.
        nY = Fact.TituloReportes(ev, nY, nX, PAGE1) + 10
        '************************************************
        ' Titulo del Reporte
        '************************************************


        If nfontsize1 < 6 Then
            ' A size under 6 becomes 6. This also keeps the row-number font, which uses the size
            ' minus 2, at 4 or more.
            nfontsize1 = 6
        End If
        If nfontsize2 < 6 Then
            nfontsize2 = 8
        End If

        ' Any exception inside this Try ends the job after a partial page, because HasMorePages is
        ' left False, and MadeReportPrinted reports it. Examples are a null subtitle or a bad column
        ' index. An empty grid prints its headings and totals.
        Try

            ' The title is centred, since LeftFormat has Center alignment, in a box 160 units
            ' wider than the margin area and starting at X = 20. On Letter portrait with 100-unit
            ' margins that box is 650 + 160 = 810 wide.
            Dim LayoutRectangle0 As New Rectangle(nX, nY, ev.MarginBounds.Width + 160, LargeFont.GetHeight(ev.Graphics))
            ev.Graphics.DrawString(ititulo.ToUpper, LargeFont, Brushes.Blue, LayoutRectangle0, LeftFormat)
            ' A subtitle of one character or less is treated as absent, and the title then gets a
            ' 10-unit gap instead of a subtitle line.
            If ititulo1.Length > 1 Then
                nY = nY + LargeFont.GetHeight(ev.Graphics) + 2
                LargeFont = New Font("Arial", 10, FontStyle.Bold)  ' General Titula
                LayoutRectangle0 = New Rectangle(nX, nY, ev.MarginBounds.Width + 160, LargeFont.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(ititulo1.ToUpper, LargeFont, Brushes.DarkGray, LayoutRectangle0, LeftFormat)
                nY = nY + LargeFont.GetHeight(ev.Graphics) + 5
            Else
                nY = nY + LargeFont.GetHeight(ev.Graphics) + 10
            End If

            '*************************************************
            Dim I1 As Integer = UBound(matrices)
            TextHeading = New Font("Arial", nfontsize1, FontStyle.Bold)  ' TextCabeceras
            nX = 20
            ' The "#" heading is right-aligned at X = 30 in a font 2 points smaller; ncentrado has
            ' Far alignment despite its name.
            If IC1 = True Then
                nX = nX + 10
                ev.Graphics.DrawString("#", New Font("Arial", Me.nfontsize1 - 2, FontStyle.Regular), Brushes.Gray, nX, nY + 1, ncentrado)
            End If
            ' Offsets accumulate. With mcurrent = {0, 120, 80} and no counter, columns start at X
            ' = 20, 140 and 220, each in a box msizes(j) wide. maligment 0 uses RightFormat, whose
            ' alignment is Near, so those cells are left-aligned.
            For j As Integer = 0 To I1
                nX = nX + mcurrent(j)
                LayoutRectangle0 = New Rectangle(nX, nY, msizes(j), TextHeading.GetHeight(ev.Graphics))
                If maligment(j) = 0 Then
                    ev.Graphics.DrawString(Objjt.Columns.Item(matrices(j)).HeaderText, TextHeading, Brushes.Black, LayoutRectangle0, RightFormat)
                Else
                    ev.Graphics.DrawString(Objjt.Columns.Item(matrices(j)).HeaderText, TextHeading, Brushes.Black, LayoutRectangle0, ncentrado)
                End If
            Next

            ' Reinicia la list de los Datos desde ItemsImpresos hasta el final
            nX = 20
            nY = nY + TextHeading.GetHeight(ev.Graphics)  ' Avance Pre Cabecera del Campo Dato
            ' The rule under the headings ends at the same right edge as the title box.
            ev.Graphics.DrawLine(Pens.Gray, nX, nY, ev.MarginBounds.Width + 160, nY)
            ' Data rows use the heading size but in regular weight.
            TextHeading = New Font("Arial", nfontsize1, FontStyle.Regular)  ' Avance Pre Cabecera del Campo Dato

            ' Rows are drawn while more than 20 units remain above the bottom margin and the row
            ' index has not passed maximoTotal. Example: with maximoTotal = 49 and 30 rows fitting
            ' per page, page 1 draws rows 0–29 and leaves ItemsImpresos at 30; page 2 draws rows
            ' 30–49 and leaves it at 50.
            Do While (nY < ev.MarginBounds.Bottom - 20 AndAlso Me.ItemsImpresos < maximoTotal + 1)
                nX = 20
                If IC1 = True Then
                    nX = nX + 10
                    Using rowFont As New Font("Arial", Me.nfontsize1 - 2, FontStyle.Regular)
                        ' The printed number is 1-based, one more than the row index.
                        ev.Graphics.DrawString(Me.ItemsImpresos + 1, rowFont, Brushes.Gray, nX, nY + 1, ncentrado)
                    End Using
                End If
                For j As Integer = 0 To I1
                    nX = nX + mcurrent(j)
                    LayoutRectangle0 = New Rectangle(nX, nY, msizes(j), TextHeading.GetHeight(ev.Graphics))
                    If maligment(j) = 0 Then
                        ' Objjt.Item takes the column first and the row second, so matrices(j)
                        ' picks the column and ItemsImpresos the row.
                        ev.Graphics.DrawString(Objjt.Item(matrices(j), Me.ItemsImpresos).Value, TextHeading, Brushes.Black, LayoutRectangle0, RightFormat)
                    Else
                        ev.Graphics.DrawString(Objjt.Item(matrices(j), Me.ItemsImpresos).Value, TextHeading, Brushes.Black, LayoutRectangle0, ncentrado)
                    End If
                Next
                ItemsImpresos += 1
                ' Each row advances by the regular font height plus 1.
                nY = nY + TextHeading.GetHeight(ev.Graphics) + 1 'avance pre size del campo
            Loop

            ' The report ends when the row counter has passed maximoTotal at this page break.
            ' Otherwise another page is requested and the next call resumes drawing at
            ' ItemsImpresos.
            If Me.ItemsImpresos > maximoTotal Then  ' Se termina la impresión la tabla puede ser mas corta que la cantidad de datos
                nX = 20
                ' Counters are cleared here and again after the footer, so a later run, or a
                ' reprint from the preview, starts at row 0 on page 1.
                Me.ItemsImpresos = 0
                ev.Graphics.DrawLine(Pens.Gray, nX, nY, ev.MarginBounds.Width + 160, nY)
                nY = nY + 2

                '******************************************************
                '** #3 Imprimir los Totales General del Reporte
                '****************************************************
                TextHeading = New Font("Arial", nfontsize2, FontStyle.Bold)  ' Avance Pre Cabecera del Campo Dato
                ' Totals follow the same cumulative X rule as the columns, using mcurr_tot, and
                ' each is right-aligned at its X. mcurr_tot needs at least as many elements as
                ' mtotales.
                I1 = UBound(Mtotales)
                For j As Integer = 0 To I1
                    nX = nX + mcurr_tot(j)
                    ev.Graphics.DrawString(Mtotales(j), TextHeading, Brushes.Black, nX, nY, ncentrado)
                Next


                '******************************************************
                ' ## Legal
                '******************************************************
                nX = 20
                nY = nY + TextHeading.GetHeight(ev.Graphics) + 2
                nY = nY + TextHeading.GetHeight(ev.Graphics)   'avance a un renglones
                ' The footer is placed 20 units below the bottom margin rather than at nY, so it
                ' sits at the same height on every page.
                ev.Graphics.DrawString("Sistemas Ejemplo - Restaurant  Versión 1.0.49 - 23MR20 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.softejemplo.example", New Font("Arial", 6, FontStyle.Regular), Brushes.Black, nX, ev.MarginBounds.Bottom + 20)
                Me.ItemsImpresos = 0
                PAGE1 = 1
                ' HasMorePages set to False ends the PrintDocument's page loop.
                ev.HasMorePages = False

            Else
                nX = 20
                ' On a continued page the notice goes one line below the last row. The page
                ' counter then grows before HasMorePages requests the next page.
                nY = nY + TextHeading.GetHeight(ev.Graphics)
                ev.Graphics.DrawString("Continua en la siguiente pagina ... ", TextHeading, Brushes.Black, nX, nY)
                nY = nY + TextHeading.GetHeight(ev.Graphics)
                ev.Graphics.DrawString("Sistemas Ejemplo - Restaurant  Versión 1.0.49 - 23MR20 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.softejemplo.example", New Font("Arial", 6, FontStyle.Regular), Brushes.Black, nX, ev.MarginBounds.Bottom + 20)
                PAGE1 = PAGE1 + 1
                ev.HasMorePages = True
            End If

            ToPrintStaff = True
        Catch ex As Exception
            ' The error is kept instead of rethrown so the job ends normally. HasMorePages stays
            ' False, which stops the job after this page.
            errorImpresion = ex
            ToPrintStaff = False
        End Try

    End Function


    ''' <summary>
    ''' Prints one cheque page from MisDatos1 in the layout chosen by casus. 0 draws the face with
    ''' CheckBasic, 1 the full voucher with Checkcomp, 2 the face alone in Checkcomp's offset
    ''' layout, and 3 the back with CheckBack; any other value attaches no handler. Like
    ''' MadeReportPrinted, it prints after the dialog's OK or shows a preview, and it returns False
    ''' only after a reported error.
    ''' </summary>
    Friend Function MadeBankingData(ByVal Simprime As Boolean, ByVal casus As Short, ByVal MisDatos1() As String, ByVal nsizepaper As Boolean) As Boolean
        Dim docToPrint As System.Drawing.Printing.PrintDocument
        Dim pagedetails As New System.Drawing.Printing.PageSettings
        Dim PrintPreview As New PrintPreviewDialog
        Dim printDialog As New PrintDialog
        Dim FullSize As New System.Drawing.Printing.PaperKind
        Dim LetterLegal As New System.Drawing.Printing.PaperKind

        printDialog.UseEXDialog = True
        FullSize = Printing.PaperKind.Letter
        LetterLegal = Printing.PaperKind.Legal
        PAGE1 = 1
        errorImpresion = Nothing

        ' The cheque strings go into mtotales, the field the table report uses for totals, and
        ' every cheque handler reads them from there.
        mtotales = MisDatos1
        docToPrint = New System.Drawing.Printing.PrintDocument
        ControladorImpresion.Usar(docToPrint)
        docToPrint.DefaultPageSettings = pagedetails
        printDialog.Document = docToPrint

        '********************** Para que se instale un Tamaño de Papel diferente
        If nsizepaper = True Then   ' Landscape
            docToPrint.DefaultPageSettings.Landscape = True
        Else
            docToPrint.DefaultPageSettings.Landscape = False
        End If

        Try
            If Simprime = True Then
                Dim dr2 As DialogResult
                dr2 = printDialog.ShowDialog
                If dr2 = Windows.Forms.DialogResult.OK Then

                    If casus = 0 Then
                        AddHandler docToPrint.PrintPage, AddressOf CheckBasic
                    ElseIf casus = 1 Then
                        ' ajustecheque must be set before Print, because Checkcomp reads it while
                        ' drawing.
                        ajustecheque = False
                        AddHandler docToPrint.PrintPage, AddressOf Checkcomp
                    ElseIf casus = 2 Then
                        ajustecheque = True
                        AddHandler docToPrint.PrintPage, AddressOf Checkcomp
                    ElseIf casus = 3 Then
                        AddHandler docToPrint.PrintPage, AddressOf CheckBack
                    End If
                    docToPrint.Print()
                End If
            Else
                ' The preview path repeats the same handler choice, since it skips the dialog
                ' branch.
                If casus = 0 Then
                    AddHandler docToPrint.PrintPage, AddressOf CheckBasic
                ElseIf casus = 1 Then
                    ajustecheque = False
                    AddHandler docToPrint.PrintPage, AddressOf Checkcomp
                ElseIf casus = 2 Then
                    ajustecheque = True
                    AddHandler docToPrint.PrintPage, AddressOf Checkcomp
                ElseIf casus = 3 Then
                    AddHandler docToPrint.PrintPage, AddressOf CheckBack
                End If

                PrintPreview.Document = docToPrint
                Call PrintPreview.ShowDialog()
            End If
            ' Errors stored by CheckBasic or Checkcomp are rethrown here so the Catch reports
            ' them.
            If errorImpresion IsNot Nothing Then Throw errorImpresion

            MadeBankingData = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error de Impresión " & Err.Number, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            MadeBankingData = False
        End Try

    End Function

    ''' <summary>
    ''' This draws only the cheque face text at fixed page positions, ignoring margins, so it lines
    ''' up with a cheque fed into the printer. Errors leave the page as drawn so far and are
    ''' passed back to MadeBankingData.
    ''' </summary>
    Private Sub CheckBasic(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim TextTotal As New Font("Arial", 8, FontStyle.Bold) ' Items de Totales
        Dim nY As Single = 0
        Dim nX As Single = 20

        Dim ncentrado As New System.Drawing.StringFormat(StringFormatFlags.NoClip)
        Dim LeftFormat As New StringFormat(StringFormatFlags.NoClip)
        Dim RightFormat As New StringFormat(StringFormatFlags.NoClip)
        LeftFormat.Alignment = StringAlignment.Center
        RightFormat.Alignment = StringAlignment.Near
        ncentrado.Alignment = StringAlignment.Far

        Try
            ' The amount in words is built first, from mtotales(7) with two decimals and a
            ' trailing asterisk group. A non-numeric amount makes CDbl throw before anything is
            ' drawn.
            Dim letras As String = modMaster.Num2Text(Format(CDbl(Mtotales(7)), "0.00")) & " **** "
            ' mtotales(9) shifts the whole face down 3 units per step, so "4" moves it 12 units;
            ' Val gives 0 for text that is not a number.
            nY = nY + Val(mtotales(9)) * 3

            nX = 675
            TextTotal = New Font("Arial", 12, FontStyle.Bold)
            ' The figure follows the currency text and is right-aligned at X = 675. In a culture
            ' with comma grouping, 1234.5 appears as 1,234.50.
            ev.Graphics.DrawString(modMaster.Mone.ToString & " *** " & Format(CDbl(Mtotales(7)), "#,##0.00"), TextTotal, Brushes.Black, nX, nY, ncentrado)
            nY = nY + 60

            nX = 110
            TextTotal = New Font("Arial", 12, FontStyle.Bold)
            ' Payee, uppercased and cut to 120 characters.
            ev.Graphics.DrawString(Left(UCase(mtotales(5)), 120), TextTotal, Brushes.Black, nX, nY)
            nY = nY + 30

            nX = 105
            TextTotal = New Font("Arial", 8, FontStyle.Bold)
            ev.Graphics.DrawString(letras, TextTotal, Brushes.Black, nX, nY)
            nY = nY + 40

            nX = 55
            TextTotal = New Font("Arial", 11, FontStyle.Bold)
            ' When mtotales(8) has text, up to 30 of its characters come before mtotales(0),
            ' joined by a comma.
            If mtotales(8) <> "" Then
                ev.Graphics.DrawString(Left(mtotales(8), 30) & ",  " & Mtotales(0), TextTotal, Brushes.Black, nX, nY)
            Else
                ev.Graphics.DrawString(Mtotales(0), TextTotal, Brushes.Black, nX, nY)
            End If
            nY = nY + 95

            nX = 625
            TextTotal = New Font("Arial", 10, FontStyle.Bold)
            ' Each endorsement line is printed only when its flag parses to exactly 1; both lines
            ' are right-aligned at X = 625.
            If Val(Mtotales(10)) = 1 Then ev.Graphics.DrawString("No Endosable", TextTotal, Brushes.Black, nX, nY, ncentrado)
            nY = nY + 15

            TextTotal = New Font("Arial", 8, FontStyle.Bold)
            If Val(Mtotales(11)) = 1 Then ev.Graphics.DrawString("Unicamente para ser depositado en cuenta de Beneficiario", TextTotal, Brushes.Red, nX, nY, ncentrado)

            ev.HasMorePages = False
        Catch ex As Exception
            errorImpresion = ex
        End Try

    End Sub

    ''' <summary>
    ''' Draws the same cheque face at its own fixed positions, most of them 15 to 25 units right of
    ''' CheckBasic's. When ajustecheque is False, a voucher page with the cheque details, a box to
    ''' paste the cheque into and signature lines surrounds the face.
    ''' </summary>
    Private Sub Checkcomp(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim LargeFont As New Font("Arial", 12, FontStyle.Bold)  ' General Titula
        Dim TextHeading As New Font("Arial", 8, FontStyle.Bold) ' Cabeceras de Tabla

        Dim nX As Single
        Dim nY As Single = ev.MarginBounds.Top - 70
        nX = 20
        Dim ncentrado As New System.Drawing.StringFormat()
        Dim LeftFormat As New StringFormat(StringFormatFlags.NoClip)
        Dim RightFormat As New StringFormat(StringFormatFlags.NoClip)
        LeftFormat.Alignment = StringAlignment.Center
        RightFormat.Alignment = StringAlignment.Near
        ncentrado.Alignment = StringAlignment.Far

        Try
            Dim letras As String = modMaster.Num2Text(Format(CDbl(Mtotales(7)), "0.00")) & " **** "
            ' The Y computed from the margins above is replaced by 20 before any drawing.
            nY = 20
            If ajustecheque = True Then
                ' With ajustecheque True the voucher section is skipped and the face starts lower.
                ' 381 plus the 43 added below gives 424, before the mtotales(9) offset is applied.
                nY = 381
            Else
                Dim Fact As New Facturacion
                nY = Fact.TituloReportes(ev, nY, nX, PAGE1) + 10
                '************************************************
                ' Titulo del Reporte
                '************************************************

                nX = 20
                Dim LayoutRectangle0 As New Rectangle(nX, nY, ev.MarginBounds.Width + 160, LargeFont.GetHeight(ev.Graphics))
                ev.Graphics.DrawString("Comprobante de Egreso".ToUpper, LargeFont, Brushes.Blue, LayoutRectangle0, LeftFormat)
                nY = nY + 40

                nX = 20
                TextHeading = New Font("Arial", 10, FontStyle.Bold)
                ev.Graphics.DrawString("Datos del Cheque y Beneficiario", TextHeading, Brushes.DarkGray, nX, nY)
                nY = nY + 20

                ev.Graphics.DrawLine(Pens.Gray, nX, nY, ev.MarginBounds.Width + 150, nY)
                nY = nY + 5

                nX = 190
                TextHeading = New Font("Arial", 8, FontStyle.Regular)
                ' Labels are right-aligned to X = 190 and their values start at X = 200, leaving a
                ' 10-unit gap in each pair.
                ev.Graphics.DrawString("Fecha de Emisión:", TextHeading, Brushes.Black, nX, nY, ncentrado)
                nX = 200

                ' The emission date comes from a label on the main form, not from the cheque
                ' strings.
                ev.Graphics.DrawString(main.lblfecaja.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, nX, nY)

                nX = 540
                TextHeading = New Font("Arial", 8, FontStyle.Regular)
                ev.Graphics.DrawString("Fecha de Cobro:", TextHeading, Brushes.Black, nX, nY, ncentrado)
                nX = 550

                ' mtotales(0) through mtotales(7) fill the detail lines in order: cashing date,
                ' cheque number, account number, account holder, bank, payee, purpose and amount.
                ev.Graphics.DrawString(Mtotales(0), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, nX, nY)
                nY = nY + 20

                nX = 190
                TextHeading = New Font("Arial", 8, FontStyle.Regular)
                ev.Graphics.DrawString("Numero de Cheque:", TextHeading, Brushes.Black, nX, nY, ncentrado)
                nX = 200

                ev.Graphics.DrawString(Mtotales(1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, nX, nY)

                nX = 540
                TextHeading = New Font("Arial", 8, FontStyle.Regular)
                ev.Graphics.DrawString("Numero de Cuenta:", TextHeading, Brushes.Black, nX, nY, ncentrado)
                nX = 550

                ev.Graphics.DrawString(Mtotales(2), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, nX, nY)
                nY = nY + 20


                nX = 190
                TextHeading = New Font("Arial", 8, FontStyle.Regular)
                ev.Graphics.DrawString("Titular de Cuenta:", TextHeading, Brushes.Black, nX, nY, ncentrado)
                nX = 200
                ev.Graphics.DrawString(Mtotales(3), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, nX, nY)
                nY = nY + 20

                nX = 190
                TextHeading = New Font("Arial", 8, FontStyle.Regular)
                ev.Graphics.DrawString("Banco:", TextHeading, Brushes.Black, nX, nY, ncentrado)
                nX = 200
                ev.Graphics.DrawString(Mtotales(4), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, nX, nY)
                nY = nY + 20

                nX = 190
                TextHeading = New Font("Arial", 9, FontStyle.Regular)
                ev.Graphics.DrawString("Beneficiario:", TextHeading, Brushes.Black, nX, nY, ncentrado)
                nX = 200
                TextHeading = New Font("Arial", 9, FontStyle.Bold)
                ev.Graphics.DrawString(Left(UCase(mtotales(5)), 120), TextHeading, Brushes.Black, nX, nY) 'Beneficiario
                nY = nY + 20


                nX = 20
                TextHeading = New Font("Arial", 10, FontStyle.Bold)
                ev.Graphics.DrawString("Motivo, Destino y Total en " & modMaster.Mone.ToString & " del Cheque", TextHeading, Brushes.DarkGray, nX, nY)
                nY = nY + 20

                ev.Graphics.DrawLine(Pens.Gray, nX, nY, ev.MarginBounds.Width + 150, nY)
                nY = nY + 5

                nX = 190
                TextHeading = New Font("Arial", 10, FontStyle.Regular)
                ev.Graphics.DrawString("Destino", TextHeading, Brushes.Black, nX, nY, ncentrado)
                nX = 200
                TextHeading = New Font("Arial", 10, FontStyle.Bold)
                ev.Graphics.DrawString(Mtotales(6).ToUpper, TextHeading, Brushes.Black, nX, nY)
                nY = nY + 20


                nX = 190
                TextHeading = New Font("Arial", 10, FontStyle.Regular)
                ev.Graphics.DrawString("Cheque Por " & modMaster.Mone.ToString, TextHeading, Brushes.Black, nX, nY, ncentrado)
                nX = 200
                TextHeading = New Font("Arial", 10, FontStyle.Bold)
                ev.Graphics.DrawString(Format(CDbl(Mtotales(7)), "#,##0.00"), TextHeading, Brushes.Black, nX, nY)
                nY = nY + 20


                nX = 190
                TextHeading = New Font("Arial", 9, FontStyle.Regular)
                ev.Graphics.DrawString("Total en letras " & modMaster.Mone.ToString, TextHeading, Brushes.Black, nX, nY, ncentrado)
                nX = 200
                TextHeading = New Font("Arial", 9, FontStyle.Bold)
                ev.Graphics.DrawString(letras, TextHeading, Brushes.Black, nX, nY)
                nY = nY + 20


                nX = 20
                TextHeading = New Font("Arial", 10, FontStyle.Bold)
                ev.Graphics.DrawString("Guía de Impresión del Cheque", TextHeading, Brushes.DarkGray, nX, nY)
                nY = nY + 20
                ev.Graphics.DrawLine(Pens.Gray, nX, nY, ev.MarginBounds.Width + 150, nY)
                nY = nY + 5
            End If


            If ajustecheque = False Then
                nX = 20
                TextHeading = New Font("Arial", 8, FontStyle.Regular)
                ev.Graphics.DrawString("-------- Pegar el cheque Aqui -------", TextHeading, Brushes.Gray, nX, nY)
                nY = nY + 25
                ' The box is drawn at X = 20 with width nX + 683 = 703 and height 319, and the
                ' face text then starts 18 units into it.
                ev.Graphics.DrawRectangle(Pens.Gray, nX, nY, nX + 683, 319)
                nY = nY + 18
            Else
                ' Without the box the face gets the same 43 units (25 + 18) as with it, so
                ' mtotales(9) adjusts both layouts alike.
                nY = nY + 43
            End If

            nY = nY + Val(mtotales(9)) * 3

            nX = 690
            TextHeading = New Font("Arial", 12, FontStyle.Bold)
            ev.Graphics.DrawString(modMaster.Mone.ToString & " *** " & Format(CDbl(Mtotales(7)), "#,##0.00"), TextHeading, Brushes.Black, nX, nY, ncentrado)
            nY = nY + 60


            nX = 135
            TextHeading = New Font("Arial", 12, FontStyle.Bold)
            ev.Graphics.DrawString(Left(UCase(mtotales(5)), 120), TextHeading, Brushes.Black, nX, nY)
            nY = nY + 30

            nX = 130
            TextHeading = New Font("Arial", 8, FontStyle.Bold)
            ev.Graphics.DrawString(letras, TextHeading, Brushes.Black, nX, nY)
            nY = nY + 40

            nX = 80
            TextHeading = New Font("Arial", 11, FontStyle.Bold)
            If mtotales(8) <> "" Then
                ev.Graphics.DrawString(Left(mtotales(8), 30) & ",  " & Mtotales(0), TextHeading, Brushes.Black, nX, nY)
            Else
                ev.Graphics.DrawString(Mtotales(0), TextHeading, Brushes.Black, nX, nY)
            End If
            nY = nY + 95

            nX = 600
            TextHeading = New Font("Arial", 10, FontStyle.Bold)
            ' Unlike the other face positions, the endorsement lines sit 25 units left of
            ' CheckBasic's.
            If Val(Mtotales(10)) = 1 Then ev.Graphics.DrawString("No Endosable", TextHeading, Brushes.Black, nX, nY, ncentrado)
            nY = nY + 15

            TextHeading = New Font("Arial", 8, FontStyle.Bold)
            If Val(Mtotales(11)) = 1 Then ev.Graphics.DrawString("Unicamente para ser depositado en cuenta de Beneficiario", TextHeading, Brushes.Red, nX, nY, ncentrado)


            ' Signature lines and the footer belong to the voucher only; the face-only layout ends
            ' after the endorsement lines.
            If ajustecheque = False Then
                nX = 50
                nY = nY + 100

                ev.Graphics.DrawString("Recibe Conforme:", New Font("Arial", 6, FontStyle.Bold), Brushes.Black, 100, nY)
                ev.Graphics.DrawString("Entrega Conforme:", New Font("Arial", 6, FontStyle.Bold), Brushes.Black, 550, nY)
                nY = nY + 60

                TextHeading = New Font("Arial", 10, FontStyle.Bold)
                ev.Graphics.DrawString("BENEFICIARIO", TextHeading, Brushes.Black, 100, nY)
                ev.Graphics.DrawString("EMISOR", TextHeading, Brushes.Black, 550, nY)

                nX = 20
                nY = nY + TextHeading.GetHeight(ev.Graphics) + 2
                nY = nY + TextHeading.GetHeight(ev.Graphics)   'avance a un renglones
                ' As in the table report, the footer sits 20 units below the bottom margin
                ' regardless of nY.
                ev.Graphics.DrawString("Sistemas Ejemplo - Restaurant  Versión 1.0.49 - 23MR20 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.softejemplo.example", New Font("Arial", 6, FontStyle.Regular), Brushes.Black, nX, ev.MarginBounds.Bottom + 20)
            End If
            ev.HasMorePages = False
        Catch ex As Exception
            errorImpresion = ex
        End Try

    End Sub

    ''' <summary>
    ''' Draws the back of the cheque from a fixed Y of 410. It uses mtotales(0) as the account, up
    ''' to 70 characters of mtotales(1) after "De:", and mtotales(2) as the bank. It has no Try, so
    ''' an error here is not stored in errorImpresion.
    ''' </summary>
    Private Sub CheckBack(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim nY As Integer = 400
        nY = nY + 10
        ev.Graphics.DrawString("Unicamente para ser depositado en la cuenta ", New Font("Arial", 6, FontStyle.Bold), Brushes.Black, 20, nY)
        nY = nY + 10
        ev.Graphics.DrawString(Mtotales(0), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, 20, nY)
        nY = nY + 15
        ev.Graphics.DrawString("De: " & Left(Mtotales(1), 70), New Font("Arial", 6, FontStyle.Bold), Brushes.Black, 20, nY)
        nY = nY + 10
        ev.Graphics.DrawString("En el Banco: " & Mtotales(2), New Font("Arial", 6, FontStyle.Bold), Brushes.Black, 20, nY)
        ev.HasMorePages = False
    End Sub

End Class
