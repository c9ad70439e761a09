' Renders business documents to PDF files with iTextSharp by placing text, rules and images at
' absolute coordinates on each page's direct content. The documents are quotations, invoices with
' credit and debit notes, purchase orders, column listings and a picture catalogue. Each PDF
' function takes a target path and a DataGridView passed as Object. It walks the rows while a
' vertical cursor counts down from the top of the page, and starts a new page with a repeated
' header once the cursor reaches a fixed floor. Quotation and invoice columns come from controls
' on the shared plantilla form, scaled through calcularmed; company data, tax rates and currency
' names come from shared globals. Each PDF function returns True after closing the document, or on
' any exception deletes the partial file and returns False.
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports TfhkaNet.IF
Imports System.Math
Imports System.IO

''' <summary>
''' Every function builds its own Document, writer and content byte, so separate calls share nothing
''' but the globals and the plantilla form they read.
''' </summary>
Public Class dPdf
    Dim maxItems As Int32
    ''' <summary>
    ''' Scales a layout value by 0.74375 and returns it as Int32. Assigning the Double result to the
    ''' Int32 return rounds to the nearest integer, with halves going to the even neighbour. For
    ''' example, 80 gives 59.5, which becomes 60, and 75 gives 55.78125, which becomes 56. Every
    ''' plantilla-driven position and the purchase order's fixed columns pass through here, so
    ''' changing the factor moves all of them together.
    ''' </summary>
    Private Function calcularmed(lico As Int32) As Int32
        Dim valor = (lico * 0.74375)
        calcularmed = (valor)
    End Function

    ''' <summary>
    ''' Draws a quotation on A4 from the grid and from totals the caller has already computed;
    ''' nothing here sums the rows. Row cells are read by position, matching the header labels
    ''' drawn: 0 quantity, 1 code, 2 description, 3 price, 4 line subtotal, 5 tax code, 6 unit, 7
    ''' guarantee and 16 discount. Columns 18 to 21, when present, add lot, size and colour. b1a to
    ''' b4a are printed as taxable bases with i1a to i4a as their tax, and bea as the exempt total.
    ''' Returns False if any drawing step throws.
    ''' </summary>
    Friend Function PDFPresupuesto(NombreArchivo As String, _
                            ByVal Ndoc1 As String, _
                            Obji As Object, _
                            SubTotal As Double, _
                            MontoApagar As Double, _
                            prdes As Double, _
                            Tot_Desc As Double, _
                           prRec As Double, _
                            Tot_Recargo As Double, _
                            Cond_pago As Boolean, _
                            clinti As String, _
                            cii As String, _
                            diri As String, _
                            tili As String, _
                            FechaEmite As String, _
                            FechaVence As String, _
                            vendedor As String, _
                            Transporte As String, _
                            CajasBul As String, _
                            OtroLoco As String, _
                            Mipago As Double, _
                            mensajeNuevo As String, _
                            PedNum As Integer, _
                            b1a As Double, _
                            b2a As Double, _
                            b3a As Double, _
                            b4a As Double, _
                            bea As Double, _
                            i1a As Double, _
                            i2a As Double, _
                            i3a As Double, _
                            i4a As Double, _
                            moned As String, _
                            retencionIva As Double, _
                            retencionislr As Double) As Boolean

        ' Zero margins on all four sides, so every coordinate below is an absolute point on the
        ' 595 by 842 A4 page, measured from the bottom-left corner.
        Dim docToPrint As New Document(PageSize.A4, 0, 0, 0, 0)
        Dim contador As Integer = 1
        Dim mydgv As DataGridView
        ' The conversion from Object to DataGridView happens before the Try. An argument of
        ' another type therefore raises an exception to the caller instead of producing a False
        ' return.
        mydgv = Obji
        Dim LosDefaul As New Facturacion
        ' Loads the quotation template settings keyed by "PR" plus the ImpPres value. When that
        ' call returns False, defaults for "PR" are loaded instead. This runs before any plantilla
        ' control is read for positions.
        If LosDefaul.Abre_conf_Fact("PR" & (ImpPres.ToString)) = False Then
            LosDefaul.CargardefaultVal("PR")
        End If

        Dim writer As iTextSharp.text.pdf.PdfWriter
        Dim cb As PdfContentByte
        Try

            ' FileMode.Create replaces any existing file of that name. FileShare.None means the
            ' call throws while another process holds the file, which sends control to the Catch
            ' and a False result.
            writer = PdfWriter.GetInstance(docToPrint, New FileStream(NombreArchivo, FileMode.Create, FileAccess.Write, FileShare.None))
            docToPrint.Open()
            ' All text, rules and boxes go through this one content byte. Text must stay between a
            ' BeginText and EndText pair on each page, so the page-break code below closes and
            ' reopens the text block around NewPage.
            cb = writer.DirectContent

            docToPrint.NewPage()
            cb.BeginText()
            Dim midd As Int32 = 15

            ' The cursor starts 60 points below the top edge, at 842 - 60 = 782. Each printed line
            ' subtracts its own spacing before it is drawn, so reordering blocks shifts everything
            ' beneath them.
            Dim vert As Int32 = PageSize.A4.Height
            vert -= 60
            Dim alto As Int32 = PageSize.A4.Height
            Dim ancho As Int32 = PageSize.A4.Width
            ' Only the BaseFont of each Font is kept, so the 12 passed here has no effect; each
            ' SetFontAndSize call chooses the real size. fuente1 and fuente2 are the same bold
            ' face and are used for different roles.
            Dim fuente As BaseFont = FontFactory.GetFont("Helvetica", 12, Font.NORMAL).BaseFont
            Dim fuente1 As BaseFont = FontFactory.GetFont("Helvetica", 12, Font.BOLD).BaseFont
            Dim fuente2 As BaseFont = FontFactory.GetFont("Helvetica", 12, Font.BOLD).BaseFont
            cb.SetColorFill(BaseColor.BLUE)
            cb.SetFontAndSize(fuente2, 14)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, NombreEmpresa.ToString, midd, vert, 0)
            Dim posimagen As Integer = 20
            ' The logo is drawn only when ImpPres is not "Tipo 1" and the file exists. It is a 70
            ' by 70 point image with its lower-left corner at x = 595 - 85 = 510 and y = 782 - 60
            ' = 722. posimagen then moves from 20 to 90, so right-aligned header text ends at 505,
            ' just left of the image.
            If (ImpPres.ToString.ToString <> "Tipo 1") Then
                If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Servicios\logo.jpg") = True Then
                    Dim img As Image
                    img = Image.GetInstance(RGlobaL & Empfolder & "Servicios\logo.jpg")
                    img.SetAbsolutePosition(ancho - 85, vert - 60)
                    img.ScaleAbsoluteHeight(70)
                    img.ScaleAbsoluteWidth(70)
                    ' Images go through Document.Add with an absolute position, not through the
                    ' content byte. They therefore land on whichever page is current at the time
                    ' of the call.
                    docToPrint.Add(img)
                    posimagen = 90
                End If

            End If

            cb.SetColorFill(BaseColor.BLACK)
            cb.SetFontAndSize(fuente, 8)
            vert -= 10
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IDpais.ToString & " " & RifEmpresa.ToString, midd, vert, 0)
            vert -= 8
            cb.SetFontAndSize(fuente, 6)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DirEmpresa.ToString, midd, vert, 0)
            vert -= 7
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, TelEmpresa.ToString, midd, vert, 0)
            ' The fiscal message line is printed only when it is longer than one character, so a
            ' one-character placeholder leaves no gap. When it is absent, the header is 7 points
            ' shorter.
            If MensajeFiscaltodo.ToString.Length > 1 Then
                vert -= 7
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, MensajeFiscaltodo.ToString, midd, vert, 0)
            End If

            vert -= 10
            ' When chkblack is unchecked, the document-number line is skipped and the cursor does
            ' not move. The date then takes that line's place.
            If plantilla.chkblack.CheckState = CheckState.Checked Then

                cb.SetFontAndSize(fuente2, 12)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Presupuesto # " & Ndoc1, ancho - posimagen, vert, 0)
                vert -= 10
            End If

            cb.SetFontAndSize(fuente, 8)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Fecha: " & FechaEmite, ancho - posimagen, vert, 0)
            vert -= 10
            cb.SetFontAndSize(fuente, 6)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Pagina: " & contador, ancho - posimagen, vert, 0)
            vert -= 30

            cb.SetFontAndSize(fuente, 7)
            ' Client labels are right-aligned ending at calcularmed(e1 + 75), and values start at
            ' calcularmed(e1 + 80). With e1 at 0 these are 56 and 60, which leaves a gap of about
            ' 4 points. Changing e1 moves the whole client block sideways.
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Nombre / Razón Social:", calcularmed(plantilla.e1.Value + 75), vert, 0)
            cb.SetFontAndSize(fuente1, 10)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, clinti, calcularmed(plantilla.e1.Value + 80), vert, 0)
            vert -= 10
            cb.SetFontAndSize(fuente, 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, IDpais.ToString & ":", calcularmed(plantilla.e1.Value + 75), vert, 0)
            cb.SetFontAndSize(fuente1, 10)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, cii, calcularmed(plantilla.e1.Value + 80), vert, 0)
            ' In Visual Basic, comparing a string with Nothing treats Nothing as an empty string.
            ' A vendedor that is either Nothing or "" therefore skips the seller label and value.
            If vendedor <> Nothing Then
                cb.SetFontAndSize(fuente1, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Vendedor:", calcularmed(plantilla.e1.Value + 200), vert, 0)
                cb.SetFontAndSize(fuente, 9)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, vendedor, calcularmed(plantilla.e1.Value + 205), vert, 0)
            End If

            vert -= 10
            cb.SetFontAndSize(fuente1, 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Dirección:", calcularmed(plantilla.e1.Value + 75), vert, 0)
            cb.SetFontAndSize(fuente, 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, diri, calcularmed(plantilla.e1.Value + 80), vert, 0)

            vert -= 10
            cb.SetFontAndSize(fuente1, 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Teléfono:", calcularmed(plantilla.e1.Value + 75), vert, 0)
            cb.SetFontAndSize(fuente, 8)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, tili, calcularmed(plantilla.e1.Value + 80), vert, 0)

            ' After the phone line the cursor drops 5 more points. The 48-point-high rectangle
            ' drawn upward from there encloses the four client lines above it, which are spaced 10
            ' points apart. It spans x = 15 to 580.
            vert -= 5
            cb.SetLineWidth(1)
            cb.Rectangle(midd, vert, ancho - 30, 48)
            cb.Stroke()
            vert -= 20

            cb.SetFontAndSize(fuente1, 7)
            ' Each column header is shown only when its plantilla checkbox is ticked, except
            ' Descripción, which is always shown. A header and its row values use the same
            ' calcularmed position, so right-aligned numeric headers end where the numbers end.
            If plantilla.chk1.CheckState = CheckState.Checked Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Cantidad", calcularmed(plantilla.c1.Value), vert, 0)
            End If

            If plantilla.chk2.CheckState = CheckState.Checked Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Código", calcularmed(plantilla.c2.Value), vert, 0)
            End If

            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Descripción", calcularmed(plantilla.c3.Value), vert, 0)

            If plantilla.chk4.CheckState = CheckState.Checked Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Garantía", calcularmed(plantilla.c4.Value), vert, 0)
            End If

            If plantilla.chk5.CheckState = CheckState.Checked Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Precio " + moned, calcularmed(plantilla.c5.Value), vert, 0)
            End If

            If plantilla.chk6.CheckState = CheckState.Checked Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Sub Total " & moned, calcularmed(plantilla.c6.Value), vert, 0)
            End If

            If plantilla.chk8.CheckState = CheckState.Checked Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Dcto", calcularmed(plantilla.c8.Value), vert, 0)
            End If
            If plantilla.chk7.CheckState = CheckState.Checked Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, IVApais.ToString, calcularmed(plantilla.c7.Value), vert, 0)
            End If

            ' A 15-point band is boxed around the header row, and the cursor then drops 10 points
            ' to the baseline of the first data row.
            vert -= 5
            cb.SetLineWidth(1)
            cb.Rectangle(midd, vert, ancho - 30, 15)
            cb.Stroke()
            vert -= 10
            cb.SetFontAndSize(fuente, 7)
            Dim arti As String
            Dim i As Integer
            ' Each grid row is drawn on the current baseline. Wrapped descriptions and lot lines
            ' move the cursor down within the row, and the shared 10-point step at the end of the
            ' loop starts the next row.
            For i = 0 To mydgv.RowCount - 1
                If plantilla.chk1.CheckState = CheckState.Checked Then
                    arti = ""
                    ' When chktipouni is ticked, the unit from column 6 is appended after two
                    ' spaces. For example, quantity 3 and unit UND print as "3  UND",
                    ' right-aligned at the quantity column.
                    If plantilla.chktipouni.CheckState = CheckState.Checked Then
                        arti = "  " & mydgv.Item(6, i).Value
                    End If
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, mydgv.Item(0, i).Value & arti, calcularmed(plantilla.c1.Value), vert, 0)
                End If

                If plantilla.chk2.CheckState = CheckState.Checked Then
                    ' The code is cut to nc2 characters so it cannot run into the description
                    ' column.
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Left(mydgv.Item(1, i).Value, (plantilla.nc2.Value)), calcularmed(plantilla.c2.Value), vert, 0) 'distancia 0
                End If
                Dim addLote As String = ""
                ' AndAlso prevents columns 18 and 19 from being read unless the grid has at least
                ' 20 columns. Both must be non-empty for "Lote # a-b" to be built. Size and colour
                ' need at least 22 columns and non-zero values of Val in 20 and 21. When no lot is
                ' present, the text starts with " Talla".
                If mydgv.ColumnCount > 19 AndAlso (CStr(mydgv.Item(18, i).Value) <> "" And CStr(mydgv.Item(19, i).Value) <> "") Then
                    addLote = "Lote # " & mydgv.Item(18, i).Value & "-" & mydgv.Item(19, i).Value
                End If
                If mydgv.ColumnCount > 21 AndAlso (Val(mydgv.Item(20, i).Value) <> 0 And Val(mydgv.Item(21, i).Value) <> 0) Then
                    addLote &= " Talla " & mydgv.Item(20, i).Value & ", Color " & mydgv.Item(21, i).Value
                End If
                ' The description is shown on at most two lines of nc3 characters each. With nc3 =
                ' 40, a 95-character text prints characters 1 to 40, then 41 to 80 one line lower;
                ' characters 81 to 95 are not printed.
                Dim Alistr As String = CStr(mydgv.Item(2, i).Value)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Left(Alistr, (plantilla.nc3.Value)), calcularmed(plantilla.c3.Value), vert, 0) 'distancia 0
                If Len(Alistr) > (plantilla.nc3.Value) Then
                    vert -= 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Mid(Alistr, (plantilla.nc3.Value) + 1, (plantilla.nc3.Value)), calcularmed(plantilla.c3.Value), vert, 0) 'distancia 0
                End If
                ' Only the description wraps. Guarantee, price, subtotal and tax are drawn after a
                ' wrap, so they sit on the second line's baseline.
                If plantilla.chk4.CheckState = CheckState.Checked Then
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, mydgv.Item(7, i).Value, calcularmed(plantilla.c4.Value), vert, 0) 'distancia 0
                End If
                If plantilla.chk5.CheckState = CheckState.Checked Then
                    ' CDbl throws on a non-numeric cell, which aborts the whole document through
                    ' the Catch. The "#,##0.00" pattern uses the current culture's separators; for
                    ' example, 1234.5 becomes 1,234.50 under a comma-thousands culture.
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Format(CDbl(mydgv.Item(3, i).Value), "#,##0.00"), calcularmed(plantilla.c5.Value), vert, 0)
                End If
                If plantilla.chk6.CheckState = CheckState.Checked Then
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Format(CDbl(mydgv.Item(4, i).Value), "#,##0.00"), calcularmed(plantilla.c6.Value), vert, 0)
                End If
                ' IsNumeric guards the CDbl conversion. A discount is printed only when the
                ' plantilla shows that column and the value is above zero. The "00.00" pattern
                ' pads the value, so 5 prints as 05.00 and 12.5 as 12.50.
                If IsNumeric(mydgv.Item(16, i).Value) = True Then
                    If (plantilla.chk8.CheckState = CheckState.Checked) And CDbl(mydgv.Item(16, i).Value) > 0 Then 'esto son los descuentos
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Format(CDbl(mydgv.Item(16, i).Value), "00.00"), _
                                           calcularmed(plantilla.c8.Value), vert, 0)
                    End If
                End If

                If plantilla.chk7.CheckState = CheckState.Checked Then
                    ' The tax code in column 5 selects which configured rate is printed: IVA1,
                    ' IVA2 or IVA3. Any other value, including empty, prints "(E)".
                    If mydgv.Item(5, i).Value = "IVA1" Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Iva1, calcularmed(plantilla.c7.Value), vert, 0)
                    ElseIf mydgv.Item(5, i).Value = "IVA2" Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Iva2, calcularmed(plantilla.c7.Value), vert, 0)
                    ElseIf mydgv.Item(5, i).Value = "IVA3" Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Iva3, calcularmed(plantilla.c7.Value), vert, 0)
                    Else
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "(E)", calcularmed(plantilla.c7.Value), vert, 0)
                    End If
                End If
                ' The lot, size and colour text goes on its own line under the description column,
                ' cut to 90 characters.
                If addLote <> "" Then
                    vert -= 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Left(addLote, 90), calcularmed(plantilla.c3.Value), vert, 0)
                End If

                ' The page-break test runs after the row is drawn but before the loop's 10-point
                ' step. A row drawn at 150 leaves the cursor at 140 for the next row, which is
                ' drawn and then triggers the break. If the last row triggers the break, the
                ' totals land on a fresh page that holds only the repeated header.
                If vert <= 140 Then
                    ' The continuation note sits 30 points below the last row, followed 10 points
                    ' lower by the fixed product footer with today's date.
                    vert -= 30
                    cb.SetFontAndSize(fuente, 8)

                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Continua en la siguiente pagina ... ", midd, vert, 0)
                    vert -= 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Sistemas DordaBex - Restaurant 1.0.49 - 23MR20, Impreso el " & Today.Date, midd, vert, 0)
                    ' The text block is closed before NewPage and reopened after it, so BeginText
                    ' and EndText stay balanced on both pages.
                    cb.EndText()
                    docToPrint.NewPage()
                    cb.BeginText()
                    contador += 1
                    midd = 15
                    ' Continuation pages use a shorter header: it starts 40 points from the top at
                    ' 802, in smaller type, is indented 20 points and has no logo. The document
                    ' number and page number are therefore right-aligned at ancho - 30 rather than
                    ' at posimagen.
                    vert = PageSize.A4.Height
                    cb.SetColorFill(BaseColor.BLACK)
                    vert -= 40
                    cb.SetFontAndSize(fuente1, 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, NombreEmpresa.ToString, midd + 20, vert, 0)
                    cb.SetFontAndSize(fuente, 7)
                    vert -= 8
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IDpais.ToString & " " & RifEmpresa.ToString, midd + 20, vert, 0)
                    vert -= 8
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DirEmpresa.ToString, midd + 20, vert, 0)

                    vert -= 7
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, TelEmpresa.ToString, midd + 20, vert, 0)
                    If plantilla.chkblack.CheckState = CheckState.Checked Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Presupuesto # " & Ndoc1, ancho - 30, vert, 0)
                    End If

                    vert -= 8
                    cb.SetFontAndSize(fuente, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Fecha:" & FechaEmite, midd + 20, vert, 0)
                    cb.SetFontAndSize(fuente, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Pagina:" & contador, ancho - 30, vert, 0)

                    vert -= 3
                    cb.SetLineWidth(1)
                    ' The 48-point box encloses the company lines of the continuation header. It
                    ' does not repeat the client block, which appears only on the first page.
                    cb.Rectangle(midd, vert, ancho - 30, 48)
                    cb.Stroke()

                    vert -= 10


                    ' The column headers are repeated with the same checkbox rules and positions
                    ' as on the first page, so the rows below line up with them.
                    cb.SetFontAndSize(fuente1, 7)
                    If plantilla.chk1.CheckState = CheckState.Checked Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Cantidad", calcularmed(plantilla.c1.Value), vert, 0)
                    End If
                    If plantilla.chk2.CheckState = CheckState.Checked Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Código", calcularmed(plantilla.c2.Value), vert, 0)
                    End If

                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Descripción", calcularmed(plantilla.c3.Value), vert, 0)

                    If plantilla.chk4.CheckState = CheckState.Checked Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Garantía", calcularmed(plantilla.c4.Value), vert, 0)
                    End If
                    If plantilla.chk5.CheckState = CheckState.Checked Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Precio " + moned, calcularmed(plantilla.c5.Value), vert, 0)
                    End If
                    If plantilla.chk6.CheckState = CheckState.Checked Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Sub Total " + moned, calcularmed(plantilla.c6.Value), vert, 0)
                    End If
                    If plantilla.chk8.CheckState = CheckState.Checked Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Dcto", calcularmed(plantilla.c8.Value), vert, 0)
                    End If
                    If plantilla.chk7.CheckState = CheckState.Checked Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, IVApais.ToString, calcularmed(plantilla.c7.Value), vert, 0)
                    End If

                    vert -= 5
                    cb.SetLineWidth(1)
                    cb.Rectangle(midd, vert, ancho - 30, 15)
                    cb.Stroke()
                    ' The row font is restored because the header row switched to bold 7, and the
                    ' next row is drawn without setting the font again.
                    cb.SetFontAndSize(fuente, 7)

                End If

                vert -= 10
            Next i
            ' The totals always start at a fixed height of 140 on the last page, whatever the
            ' height of the final row. Because the page-break floor is also 140, rows left on that
            ' page stay above this block.
            vert = 140
            If plantilla.chkmaxitems.CheckState = CheckState.Checked Then
                cb.SetFontAndSize(fuente, 6)
                ' After a completed For loop the counter equals RowCount, so this prints the
                ' number of grid rows. An empty grid prints 0.
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total Items " & i, calcularmed(plantilla.e3.Value), vert, 0)
                vert -= 15
            End If
            ' The totals column starts at half the page width. For A4, 595 / 2 = 297.5, and the
            ' Integer assignment rounds it to the even value 298.
            Dim meddos As Integer = ancho / 2
            cb.SetFontAndSize(fuente, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "SUB TOTAL " & moned.ToString, meddos, vert, 0)
            cb.SetFontAndSize(fuente1, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(SubTotal, decTot, 1), ancho - 30, vert, 0)

            vert -= 3
            cb.SetLineWidth(1)
            ' The subtotal box is shifted 5 points left, to x = 10 with a width of 565, and midd
            ' is restored right after it. The retention lines below therefore start back at x =
            ' 15.
            midd -= 5
            cb.Rectangle(midd, vert, ancho - 30, 14)
            cb.Stroke()

            vert -= 12
            midd += 5
            ' vert1 keeps the current height so the two retention lines print on the left side,
            ' level with the first tax rows on the right. Those rows keep moving vert, not vert1.
            Dim vert1 As Int32 = vert
            cb.SetFontAndSize(fuente, 6)
            ' The retention amounts are labelled with the national currency Mone, while the other
            ' totals use moned.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total Monto " & IVApais.ToString & " a Retener " & Mone.ToString & ": " & My_Formati(retencionIva, decTot, 1), midd, vert1, 0)
            vert1 -= 8
            cb.SetFontAndSize(fuente, 6)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total Monto ISLR a Retener " & Mone.ToString & ": " & My_Formati(retencionislr, decTot, 1), midd, vert1, 0)
            ' Each band, exempt amount or one of the four tax rates, is printed only when its base
            ' is above zero. The bands stack 12 points apart. Each is boxed from x = 298 - 6 = 292
            ' with a width of 595 - 298 - 14 = 283, ending at 575, and amounts are right-aligned
            ' at 565 inside the box.
            If bea > 0 Then
                cb.SetFontAndSize(fuente1, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "TOTAL EXENTO ", meddos, vert, 0)
                cb.SetFontAndSize(fuente, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(bea, decTot, 1), ancho - 30, vert, 0)
                vert -= 2
                cb.SetLineWidth(0.5)
                cb.Rectangle(meddos - 6, vert, ancho - meddos - 14, 12)
                cb.Stroke()
                vert -= 10
            End If
            If b1a > 0 Then
                cb.SetFontAndSize(fuente1, 8)
                ' The label shows the configured rate and the taxable base; the right-hand figure
                ' is the tax amount i1a passed by the caller.
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IVApais.ToString & " " & Iva1 & " % Sobre B.I. " & My_Formati(b1a, decTot, 1), meddos, vert, 0)
                cb.SetFontAndSize(fuente, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(i1a, decTot, 1), ancho - 30, vert, 0)
                vert -= 2
                cb.SetLineWidth(0.5)
                cb.Rectangle(meddos - 6, vert, ancho - meddos - 14, 12)
                cb.Stroke()
                vert -= 10
            End If
            If b2a > 0 Then
                cb.SetFontAndSize(fuente1, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IVApais.ToString & " " & Iva2 & " % Sobre B.I. " & My_Formati(b2a, decTot, 1), meddos, vert, 0)
                cb.SetFontAndSize(fuente, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(i2a, decTot, 1), ancho - 30, vert, 0)
                vert -= 2
                cb.SetLineWidth(0.5)
                cb.Rectangle(meddos - 6, vert, ancho - meddos - 14, 12)
                cb.Stroke()
                vert -= 10
            End If
            If b3a > 0 Then

                cb.SetFontAndSize(fuente1, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IVApais.ToString & " " & Iva3 & " % Sobre B.I. " & My_Formati(b3a, decTot, 1), meddos, vert, 0)
                cb.SetFontAndSize(fuente, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(i3a, decTot, 1), ancho - 30, vert, 0)
                vert -= 2
                cb.SetLineWidth(0.5)
                cb.Rectangle(meddos - 6, vert, ancho - meddos - 14, 12)
                cb.Stroke()
                vert -= 10
            End If
            If b4a > 0 Then

                cb.SetFontAndSize(fuente1, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IVApais.ToString & " " & Iva4 & " % Sobre B.I. " & My_Formati(b4a, decTot, 1), meddos, vert, 0)
                cb.SetFontAndSize(fuente, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(i4a, decTot, 1), ancho - 30, vert, 0)
                vert -= 2
                cb.SetLineWidth(0.5)
                cb.Rectangle(meddos - 6, vert, ancho - meddos - 14, 12)
                cb.Stroke()
                vert -= 10
            End If

            cb.SetFontAndSize(fuente, 8)
            ' The retained line adds the VAT and income-tax retentions given by the caller; it is
            ' printed even when both are zero.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "RETENIDO " & moned.ToString, meddos, vert, 0)
            cb.SetFontAndSize(fuente1, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(retencionIva + retencionislr, decTot, 1), ancho - 30, vert, 0)
            vert -= 2
            cb.SetLineWidth(0.5)
            cb.Rectangle(meddos - 6, vert, ancho - meddos - 14, 12)
            cb.Stroke()

            ' The grand total is MontoApagar exactly as received; no subtraction of retentions or
            ' discounts happens here.
            vert -= 14
            cb.SetFontAndSize(fuente1, 12)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "TOTAL " & moned, meddos, vert, 0)
            cb.SetFontAndSize(fuente1, 12)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(MontoApagar, decTot, 1), ancho - 30, vert, 0)
            vert -= 3
            cb.SetLineWidth(1)
            ' The rectangle path is already recorded at the current height, so lowering the cursor
            ' before Stroke does not move the outline.
            cb.Rectangle(meddos - 6, vert, ancho - meddos - 14, 14)
            vert -= 12
            cb.Stroke()
            vert -= 2
            ' When the document currency differs from the national one, a note restates the total
            ' with the exchange rate used. vmone1 is used when moned equals Mone1; any other
            ' currency uses vmone2.
            If moned <> Mone.ToString Then
                vert -= 6
                cb.SetFontAndSize(fuente1, 7)
                If moned = Mone1.ToString Then
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total General en Moneda Nacional " & Mone.ToString & " " + My_Formati(MontoApagar, decTot, 1) & _
                                " Calculado en Base a " & Mone.ToString & " " & vmone1 & " Por " & moned, midd, vert, 0)
                Else
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total General en Moneda Nacional " & Mone.ToString & " " + My_Formati(MontoApagar, decTot, 1) & _
                             " Calculado en Base a " & Mone.ToString & " " & vmone2 & " Por " & moned, midd, vert, 0)
                End If
                vert -= 8
            End If
            ' When chktotal is ticked, the text produced by Num2Text for the total is printed
            ' after "Son" and the currency name, inside a 12-point box from x = 10 that is 565
            ' wide.
            If plantilla.chktotal.CheckState = CheckState.Checked Then
                cb.SetFontAndSize(fuente, 7)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Son " & moned & " " & Num2Text(MontoApagar), midd + 5, vert, 0)

                vert -= 3
                cb.SetLineWidth(0.5)
                midd -= 5
                cb.Rectangle(midd, vert, ancho - 30, 12)
                cb.Stroke()
                vert -= 8
                midd += 5


            End If

            ' The closing quotation message is split into two lines of 115 characters: 1 to 115,
            ' then 116 to 230. Anything beyond 230 is not printed.
            If mensajePre.ToString <> Nothing Then
                cb.SetFontAndSize(fuente, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Left(mensajePre.ToString, 115), calcularmed(plantilla.e3.Value), vert, 0)
                If mensajePre.Length > 115 Then
                    vert -= 8
                    cb.SetFontAndSize(fuente, 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Mid(mensajePre.ToString, 116, 115), calcularmed(plantilla.e3.Value), vert, 0)
                End If

            End If
            midd = 0
            vert = 20


            ' EndText must come before Close so the last page has balanced text operators. Close
            ' then writes the PDF and closes the FileStream created above.
            cb.EndText()
            writer.Flush()
            docToPrint.Close()
            Return True

        Catch dex As Exception
            ' On any failure the partial file is removed so no half-written PDF remains. The
            ' document is closed first when it is open, which releases the stream. A failed delete
            ' is ignored, and the result is False either way.
            If System.IO.File.Exists(NombreArchivo) Then
                If docToPrint.IsOpen = True Then
                    docToPrint.Close()
                End If
                Try
                    System.IO.File.Delete(NombreArchivo)
                Catch ex As Exception

                End Try
            End If
            Return False
        Finally
            ' Clearing the locals only drops references. The file has already been closed on the
            ' success path, or closed and deleted on the failure path.
            cb = Nothing
            writer = Nothing
            docToPrint = Nothing
        End Try

    End Function


    ''' <summary>
    ''' Draws an invoice, credit note or debit note, with eltip selecting the title and the
    ''' reference line. It uses the same positional grid columns and plantilla positions as the
    ''' quotation, but has no discount or lot columns, wraps rows at 150 and repeats the full
    ''' header, logo included, on every page. Discounts and surcharges appear as separate totals
    ''' rows. nota1 and nota2 give the linked invoice number and date for notes.
    ''' </summary>
    Friend Function PDFDocFiscal(NombreArchivo As String, _
                            ByVal Ndoc1 As String, _
                            ByVal Ncontrol As String, _
                            ByVal eltip As Integer, _
                            Obji As Object, _
                            SubTotal As Double, _
                            MontoApagar As Double, _
                            prdes As Double, _
                            Tot_Desc As Double, _
                           prRec As Double, _
                            Tot_Recargo As Double, _
                            Cond_pago As Boolean, _
                            clinti As String, _
                            cii As String, _
                            diri As String, _
                            tili As String, _
                            FechaEmite As String, _
                            FechaVence As String, _
                            vendedor As String, _
                            Transporte As String, _
                            CajasBul As String, _
                            OtroLoco As String, _
                            Mipago As Double, _
                            mensajeNuevo As String, _
                            PedNum As Integer, _
                            b1a As Double, _
                            b2a As Double, _
                            b3a As Double, _
                            bea As Double, _
                            i1a As Double, _
                            i2a As Double, _
                            i3a As Double, _
                            i4a As Double, _
                            moned As String, _
                             retencionIva As Double, _
                            retencionislr As Double, nota1 As String, nota2 As String) As Boolean

        ' The margins are zero, so coordinates are absolute A4 points, as in the quotation.
        Dim docToPrint As New Document(PageSize.A4, 0, 0, 0, 0)
        Dim contador As Integer = 1
        Dim mydgv As DataGridView
        mydgv = Obji
        Dim LosDefaul As New Facturacion
        Dim writer As iTextSharp.text.pdf.PdfWriter
        Dim cb As PdfContentByte
        Try

            writer = PdfWriter.GetInstance(docToPrint, New FileStream(NombreArchivo, FileMode.Create, FileAccess.Write, FileShare.None))
            docToPrint.Open()
            cb = writer.DirectContent

            docToPrint.NewPage()
            cb.BeginText()
            Dim midd As Int32 = 15

            Dim vert As Int32 = PageSize.A4.Height
            vert -= 60
            Dim alto As Int32 = PageSize.A4.Height
            Dim ancho As Int32 = PageSize.A4.Width
            Dim fuente As BaseFont = FontFactory.GetFont("Helvetica", 12, Font.NORMAL).BaseFont
            Dim fuente1 As BaseFont = FontFactory.GetFont("Helvetica", 12, Font.BOLD).BaseFont
            Dim fuente2 As BaseFont = FontFactory.GetFont("Helvetica", 12, Font.BOLD).BaseFont
            cb.SetColorFill(BaseColor.BLUE)
            cb.SetFontAndSize(fuente2, 14)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, NombreEmpresa.ToString, midd, vert, 0)
            Dim posimagen As Integer = 20
            If (ImpPres.ToString.ToString <> "Tipo 1") Then
                If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Servicios\logo.jpg") = True Then

                    Dim img As Image

                    img = Image.GetInstance(RGlobaL & Empfolder & "Servicios\logo.jpg")
                    img.SetAbsolutePosition(ancho - 85, vert - 60)

                    img.ScaleAbsoluteHeight(70)
                    img.ScaleAbsoluteWidth(70)
                    docToPrint.Add(img)
                    posimagen = 90


                End If

            End If

            cb.SetColorFill(BaseColor.BLACK)
            cb.SetFontAndSize(fuente, 8)
            vert -= 10
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IDpais.ToString & " " & RifEmpresa.ToString, midd, vert, 0)
            vert -= 8
            cb.SetFontAndSize(fuente, 6)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DirEmpresa.ToString, midd, vert, 0)
            vert -= 7
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, TelEmpresa.ToString, midd, vert, 0)
            ' Up to three optional header messages follow the company phone line. Each is printed
            ' only when longer than one character and adds 7 points, so the header can grow by up
            ' to 21 points and push the whole client block down.
            If mensajeOtro.ToString.Length > 1 Then
                vert -= 7
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, mensajeOtro.ToString, midd, vert, 0)
            End If
            If MensajeFiscal1.ToString.Length > 1 Then
                vert -= 7
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, MensajeFiscal1.ToString, midd, vert, 0)
            End If
            If MensajeFiscaltodo.ToString.Length > 1 Then
                vert -= 7
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, MensajeFiscaltodo.ToString, midd, vert, 0)
            End If

            vert -= 10
            ' eltip 1 titles the page as a credit note and 2 as a debit note; every other value, 0
            ' included, as an invoice. Tbill is reused later for the page-break header and the
            ' reference line.
            Dim Tbill As String = "Factura "
            If eltip = 1 Then
                Tbill = "Nota de Crédito "
            ElseIf eltip = 2 Then
                Tbill = "Nota de Débito "
            Else
                Tbill = "Factura "
            End If

            cb.SetFontAndSize(fuente2, 12)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Tbill & "# " & Ndoc1, ancho - posimagen, vert, 0)
            vert -= 10
            If NControlft <> "" Then
                cb.SetFontAndSize(fuente2, 10)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Control N. " & Ncontrol, ancho - posimagen, vert, 0)
                vert -= 8
            End If

            cb.SetFontAndSize(fuente, 8)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Fecha: " & FechaEmite, ancho - posimagen, vert, 0)
            vert -= 10
            ' Only eltip 0 prints the payment condition, with credit or cash chosen by Cond_pago
            ' and followed by the due date. Every other eltip, including values above 2 that are
            ' titled as invoices, prints the line linking the document to invoice nota1 of date
            ' nota2.
            If eltip = 0 Then
                If Cond_pago = True Then
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Condición de Pago: CREDITO,   Vence: " & FechaVence, ancho - posimagen, vert, 0)
                Else
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Condición de Pago: CONTADO,   Vence: " & FechaVence, ancho - posimagen, vert, 0)
                End If
            Else
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Tbill & " Vinculada a la Factura # " & nota1 & ", de Fecha: " & nota2, ancho - posimagen, vert, 0)

            End If
            vert -= 10
            cb.SetFontAndSize(fuente, 6)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Pagina:" & contador, ancho - posimagen, vert, 0)
            vert -= 20

            cb.SetFontAndSize(fuente, 7)
            ' The client block uses the same e1-based positions as the quotation. For example,
            ' with e1 = 40 the labels end at calcularmed(115) = 86 and the values start at
            ' calcularmed(120) = 89.
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Nombre / Razón Social:", calcularmed(plantilla.e1.Value + 75), vert, 0)
            cb.SetFontAndSize(fuente1, 10)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, clinti, calcularmed(plantilla.e1.Value + 80), vert, 0)
            vert -= 10
            cb.SetFontAndSize(fuente, 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, IDpais.ToString & ":", calcularmed(plantilla.e1.Value + 75), vert, 0)
            cb.SetFontAndSize(fuente1, 10)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, cii, calcularmed(plantilla.e1.Value + 80), vert, 0)
            If vendedor <> Nothing Then
                cb.SetFontAndSize(fuente1, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Vendedor:", calcularmed(plantilla.e1.Value + 200), vert, 0)
                cb.SetFontAndSize(fuente, 9)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, vendedor, calcularmed(plantilla.e1.Value + 205), vert, 0)
            End If

            vert -= 10
            cb.SetFontAndSize(fuente1, 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Dirección:", calcularmed(plantilla.e1.Value + 75), vert, 0)
            cb.SetFontAndSize(fuente, 8)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, diri, calcularmed(plantilla.e1.Value + 80), vert, 0)

            vert -= 10
            cb.SetFontAndSize(fuente1, 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Teléfono:", calcularmed(plantilla.e1.Value + 75), vert, 0)
            cb.SetFontAndSize(fuente, 8)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, tili, calcularmed(plantilla.e1.Value + 80), vert, 0)

            ' No box is drawn around the client block here. The 5- and 20-point drops only leave
            ' space before the column header row.
            vert -= 5

            vert -= 20
            cb.SetFontAndSize(fuente1, 8)
            If plantilla.chk1.CheckState = CheckState.Checked Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Cantidad", calcularmed(plantilla.c1.Value), vert, 0)
            End If

            If plantilla.chk2.CheckState = CheckState.Checked Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Código", calcularmed(plantilla.c2.Value), vert, 0)
            End If

            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Descripción", calcularmed(plantilla.c3.Value), vert, 0)

            If plantilla.chk4.CheckState = CheckState.Checked Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Garantía", calcularmed(plantilla.c4.Value), vert, 0)
            End If

            If plantilla.chk5.CheckState = CheckState.Checked Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Precio " + moned, calcularmed(plantilla.c5.Value), vert, 0)
            End If

            If plantilla.chk6.CheckState = CheckState.Checked Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Sub Total " & moned, calcularmed(plantilla.c6.Value), vert, 0)
            End If

            If plantilla.chk7.CheckState = CheckState.Checked Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, IVApais.ToString, calcularmed(plantilla.c7.Value), vert, 0)
            End If

            vert -= 5
            cb.SetLineWidth(1)
            cb.Rectangle(midd, vert, ancho - 30, 15)
            cb.Stroke()
            ' The row font here is 8 points, one larger than in the quotation, with the same
            ' 10-point row spacing.
            vert -= 10
            cb.SetFontAndSize(fuente, 8)
            Dim arti As String
            Dim i As Integer
            For i = 0 To mydgv.RowCount - 1
                If plantilla.chk1.CheckState = CheckState.Checked Then
                    arti = ""
                    If plantilla.chktipouni.CheckState = CheckState.Checked Then
                        arti = "  " & mydgv.Item(6, i).Value
                    End If
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, mydgv.Item(0, i).Value & arti, calcularmed(plantilla.c1.Value), vert, 0)
                End If

                If plantilla.chk2.CheckState = CheckState.Checked Then
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Left(mydgv.Item(1, i).Value, (plantilla.nc2.Value)), calcularmed(plantilla.c2.Value), vert, 0) 'distancia 0
                End If

                ' The description cell is converted to String implicitly, and the wrap test
                ' measures the cell itself. Text longer than twice nc3 characters is cut after the
                ' second line.
                Dim Alistr As String = mydgv.Item(2, i).Value
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Left(Alistr, (plantilla.nc3.Value)), calcularmed(plantilla.c3.Value), vert, 0) 'distancia 0
                If Len(mydgv.Item(2, i).Value) > (plantilla.nc3.Value) Then
                    vert -= 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Mid(Alistr, (plantilla.nc3.Value) + 1, (plantilla.nc3.Value)), calcularmed(plantilla.c3.Value), vert, 0) 'distancia 0
                End If
                If plantilla.chk4.CheckState = CheckState.Checked Then
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, mydgv.Item(7, i).Value, calcularmed(plantilla.c4.Value), vert, 0) 'distancia 0
                End If
                If plantilla.chk5.CheckState = CheckState.Checked Then
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Format(CDbl(mydgv.Item(3, i).Value), "#,##0.00"), calcularmed(plantilla.c5.Value), vert, 0)
                End If
                If plantilla.chk6.CheckState = CheckState.Checked Then
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Format(CDbl(mydgv.Item(4, i).Value), "#,##0.00"), calcularmed(plantilla.c6.Value), vert, 0)
                End If
                ' The same IVA1, IVA2 and IVA3 mapping as in the quotation; any other code prints
                ' "(E)".
                If plantilla.chk7.CheckState = CheckState.Checked Then
                    If mydgv.Item(5, i).Value = "IVA1" Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Iva1, calcularmed(plantilla.c7.Value), vert, 0)
                    ElseIf mydgv.Item(5, i).Value = "IVA2" Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Iva2, calcularmed(plantilla.c7.Value), vert, 0)
                    ElseIf mydgv.Item(5, i).Value = "IVA3" Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Iva3, calcularmed(plantilla.c7.Value), vert, 0)
                    Else
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "(E)", calcularmed(plantilla.c7.Value), vert, 0)
                    End If
                End If

                ' The break floor here is 150, matching the fixed totals height set after the
                ' loop. The test follows the row drawing and comes before the 10-point step, so
                ' the row that reaches 150 is the last one on its page.
                If vert <= 150 Then
                    vert -= 30
                    cb.SetFontAndSize(fuente, 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Continua en la siguiente pagina ... ", midd, vert, 0)
                    vert -= 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Sistemas DordaBex - Restaurant 1.0.49 - 23MR20, Impreso el " & Today.Date, midd, vert, 0)
                    cb.EndText()
                    docToPrint.NewPage()
                    cb.BeginText()
                    contador += 1
                    midd = 15
                    ' Continuation pages rebuild the full first-page header from 802 down: company
                    ' name, optional logo, the three optional messages, document title, control
                    ' number, date, payment or reference line and the client block. posimagen
                    ' keeps its first-page value.
                    vert = PageSize.A4.Height
                    cb.SetColorFill(BaseColor.BLACK)
                    vert -= 40
                    cb.SetColorFill(BaseColor.BLUE)
                    cb.SetFontAndSize(fuente2, 14)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, NombreEmpresa.ToString, midd, vert, 0)
                    If ImpPres.ToString.ToString <> "Tipo 1" Then
                        If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Servicios\logo.jpg") = True Then

                            Dim img As Image
                            img = Image.GetInstance(RGlobaL & Empfolder & "Servicios\logo.jpg")
                            img.SetAbsolutePosition(ancho - 85, vert - 60)
                            img.ScaleAbsoluteHeight(70)
                            img.ScaleAbsoluteWidth(70)
                            docToPrint.Add(img)

                        End If

                    End If
                    cb.SetColorFill(BaseColor.BLACK)
                    cb.SetFontAndSize(fuente, 8)
                    vert -= 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IDpais.ToString & " " & RifEmpresa.ToString, midd, vert, 0)
                    vert -= 8
                    cb.SetFontAndSize(fuente, 6)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DirEmpresa.ToString, midd, vert, 0)
                    vert -= 7
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, TelEmpresa.ToString, midd, vert, 0)
                    If mensajeOtro.ToString.Length > 1 Then
                        vert -= 7
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, mensajeOtro.ToString, midd, vert, 0)
                    End If
                    If MensajeFiscal1.ToString.Length > 1 Then
                        vert -= 7
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, MensajeFiscal1.ToString, midd, vert, 0)
                    End If
                    If MensajeFiscaltodo.ToString.Length > 1 Then
                        vert -= 7
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, MensajeFiscaltodo.ToString, midd, vert, 0)
                    End If

                    vert -= 10
                    cb.SetFontAndSize(fuente2, 12)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Tbill & "# " & Ndoc1, ancho - posimagen, vert, 0)
                    vert -= 10
                    If NControlft <> "" Then
                        cb.SetFontAndSize(fuente2, 10)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Control N. " & Ncontrol, ancho - posimagen, vert, 0)
                        vert -= 8
                    End If

                    cb.SetFontAndSize(fuente, 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Fecha: " & FechaEmite, ancho - posimagen, vert, 0)
                    vert -= 10
                    If eltip = 0 Then
                        If Cond_pago = True Then
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Condición de Pago: CREDITO,   Vence: " & FechaVence, ancho - posimagen, vert, 0)
                        Else
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Condición de Pago: CONTADO,   Vence: " & FechaVence, ancho - posimagen, vert, 0)
                        End If
                    Else
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Tbill & " Vinculada a la Factura # " & nota1 & ", de Fecha: " & nota2, ancho - posimagen, vert, 0)

                    End If
                    vert -= 10
                    cb.SetFontAndSize(fuente, 6)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Pagina:" & contador, ancho - posimagen, vert, 0)
                    vert -= 20

                    cb.SetFontAndSize(fuente, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Nombre / Razón Social:", calcularmed(plantilla.e1.Value + 75), vert, 0)
                    cb.SetFontAndSize(fuente1, 10)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, clinti, calcularmed(plantilla.e1.Value + 80), vert, 0)
                    vert -= 10
                    cb.SetFontAndSize(fuente, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, IDpais.ToString & ":", calcularmed(plantilla.e1.Value + 75), vert, 0)
                    cb.SetFontAndSize(fuente1, 10)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, cii, calcularmed(plantilla.e1.Value + 80), vert, 0)
                    If vendedor <> Nothing Then
                        cb.SetFontAndSize(fuente1, 8)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Vendedor:", calcularmed(plantilla.e1.Value + 200), vert, 0)
                        cb.SetFontAndSize(fuente, 9)
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, vendedor, calcularmed(plantilla.e1.Value + 205), vert, 0)
                    End If

                    vert -= 10
                    cb.SetFontAndSize(fuente1, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Dirección:", calcularmed(plantilla.e1.Value + 75), vert, 0)
                    cb.SetFontAndSize(fuente, 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, diri, calcularmed(plantilla.e1.Value + 80), vert, 0)

                    vert -= 10
                    cb.SetFontAndSize(fuente1, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Teléfono:", calcularmed(plantilla.e1.Value + 75), vert, 0)
                    cb.SetFontAndSize(fuente, 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, tili, calcularmed(plantilla.e1.Value + 80), vert, 0)

                    vert -= 5

                    vert -= 20
                    cb.SetFontAndSize(fuente1, 8)
                    If plantilla.chk1.CheckState = CheckState.Checked Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Cantidad", calcularmed(plantilla.c1.Value), vert, 0)
                    End If
                    If plantilla.chk2.CheckState = CheckState.Checked Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Código", calcularmed(plantilla.c2.Value), vert, 0)
                    End If

                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Descripción", calcularmed(plantilla.c3.Value), vert, 0)

                    If plantilla.chk4.CheckState = CheckState.Checked Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Garantía", calcularmed(plantilla.c4.Value), vert, 0)
                    End If
                    If plantilla.chk5.CheckState = CheckState.Checked Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Precio " + moned, calcularmed(plantilla.c5.Value), vert, 0)
                    End If
                    If plantilla.chk6.CheckState = CheckState.Checked Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Sub Total " + moned, calcularmed(plantilla.c6.Value), vert, 0)
                    End If
                    If plantilla.chk7.CheckState = CheckState.Checked Then
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, IVApais.ToString, calcularmed(plantilla.c7.Value), vert, 0)
                    End If

                    ' The header band is boxed with the same 15-point height as on page one, and
                    ' the row font is reset to normal 8.
                    vert -= 5
                    cb.SetLineWidth(1)
                    cb.Rectangle(midd, vert, ancho - 30, 15)
                    cb.Stroke()
                    cb.SetFontAndSize(fuente, 8)

                End If

                vert -= 10
            Next i
            ' The totals start at 150 on the last page, and the column is placed from plantilla
            ' e4. For example, with e4 = 400 the labels start at calcularmed(400) = 298 and the
            ' amounts right-align at calcularmed(650) = 483.
            vert = 150
            If plantilla.chkmaxitems.CheckState = CheckState.Checked Then
                cb.SetFontAndSize(fuente, 6)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total Items " & i, calcularmed(plantilla.e3.Value), vert, 0)
                vert -= 15
            End If
            cb.SetFontAndSize(fuente, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "SUB TOTAL ", calcularmed(plantilla.e4.Value), vert, 0)
            cb.SetFontAndSize(fuente1, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Format(SubTotal, "#,##0.00"), calcularmed(plantilla.e4.Value + 250), vert, 0)
            vert -= 2
            cb.SetLineWidth(1)
            ' The subtotal box spans the full width from x = 15, lowered 2 extra points. The rows
            ' below use narrower boxes that start at calcularmed(e4 - 30).
            cb.Rectangle(midd, vert - 2, ancho - 30, 15)
            cb.Stroke()
            vert -= 12
            ' Discount and surcharge rows are always printed, even at zero. The percentage uses
            ' the default Double-to-string conversion, so 10 prints as "10" with no padding.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Descuentos " & prdes & " %", calcularmed(plantilla.e4.Value), vert, 0)
            cb.SetFontAndSize(fuente, 8)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Format(Tot_Desc, "#,##0.00"), calcularmed(plantilla.e4.Value + 250), vert, 0)
            vert -= 3
            cb.SetLineWidth(1)
            ' For e4 = 400, the box starts at calcularmed(370) = 275 and is 595 - 298 + 7 = 304
            ' wide, ending at 579.
            cb.Rectangle(calcularmed(plantilla.e4.Value - 30), vert, ancho - calcularmed(plantilla.e4.Value) + 7, 12)
            cb.Stroke()
            vert -= 10
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Recargos " & prRec & " %", calcularmed(plantilla.e4.Value), vert, 0)
            cb.SetFontAndSize(fuente, 8)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Format(Tot_Recargo, "#,##0.00"), calcularmed(plantilla.e4.Value + 250), vert, 0)
            vert -= 3
            cb.SetLineWidth(1)
            cb.Rectangle(calcularmed(plantilla.e4.Value - 30), vert, ancho - calcularmed(plantilla.e4.Value) + 7, 12)
            cb.Stroke()
            vert -= 10
            ' The extra consumption-tax row appears only when the country code global equals 170
            ' and i4a is above zero. For other codes the fourth tax band is never shown on this
            ' document.
            If MyCodeCountry = 170 Then
                If i4a > 0 Then
                    cb.SetFontAndSize(fuente1, 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "IMPUESTO NAC AL CONSUMO  " & Iva4 & " % Sobre Base " & Format(b1a, "#,##0.00"), calcularmed(plantilla.e4.Value), vert, 0)
                    cb.SetFontAndSize(fuente, 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Format(i4a, "#,##0.00"), calcularmed(plantilla.e4.Value + 250), vert, 0)
                    vert -= 3
                    cb.SetLineWidth(1)
                    cb.Rectangle(calcularmed(plantilla.e4.Value - 30), vert, ancho - calcularmed(plantilla.e4.Value) + 7, 12)
                    cb.Stroke()
                    vert -= 10
                End If
            End If
            ' As in the quotation, each exempt or tax band is printed only when its base is above
            ' zero, each taking 13 points with its box.
            If bea > 0 Then
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "TOTAL EXENTO ", calcularmed(plantilla.e4.Value), vert, 0)
                cb.SetFontAndSize(fuente, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Format(bea, "#,##0.00"), calcularmed(plantilla.e4.Value + 250), vert, 0)
                vert -= 3
                cb.SetLineWidth(1)
                cb.Rectangle(calcularmed(plantilla.e4.Value - 30), vert, ancho - calcularmed(plantilla.e4.Value) + 7, 12)
                cb.Stroke()
                vert -= 10
            End If
            If b1a > 0 Then

                cb.SetFontAndSize(fuente1, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IVApais.ToString & " " & Iva1 & " % Sobre B.I. " & Format(b1a, "#,##0.00"), calcularmed(plantilla.e4.Value), vert, 0)
                cb.SetFontAndSize(fuente, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Format(i1a, "#,##0.00"), calcularmed(plantilla.e4.Value + 250), vert, 0)
                vert -= 3
                cb.SetLineWidth(1)
                cb.Rectangle(calcularmed(plantilla.e4.Value - 30), vert, ancho - calcularmed(plantilla.e4.Value) + 7, 12)
                cb.Stroke()

                vert -= 10
            End If
            If b2a > 0 Then
                cb.SetFontAndSize(fuente1, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IVApais.ToString & " " & Iva2 & " % Sobre B.I. " & Format(b2a, "#,##0.00"), calcularmed(plantilla.e4.Value), vert, 0)
                cb.SetFontAndSize(fuente, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Format(i2a, "#,##0.00"), calcularmed(plantilla.e4.Value + 250), vert, 0)
                vert -= 3
                cb.SetLineWidth(1)
                cb.Rectangle(calcularmed(plantilla.e4.Value - 30), vert, ancho - calcularmed(plantilla.e4.Value) + 7, 12)
                cb.Stroke()
                vert -= 10
            End If
            If b3a > 0 Then

                cb.SetFontAndSize(fuente1, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IVApais.ToString & " " & Iva3 & " % Sobre B.I. " & Format(b3a, "#,##0.00"), calcularmed(plantilla.e4.Value), vert, 0)
                cb.SetFontAndSize(fuente, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Format(i3a, "#,##0.00"), calcularmed(plantilla.e4.Value + 250), vert, 0)
                vert -= 3
                cb.SetLineWidth(1)
                cb.Rectangle(calcularmed(plantilla.e4.Value - 30), vert, ancho - calcularmed(plantilla.e4.Value) + 7, 12)
                cb.Stroke()
                vert -= 10
            End If
            ' The total has an extra 10-point gap above it and a full-width box from x = 15, 14
            ' points high.
            vert -= 10
            cb.SetFontAndSize(fuente1, 12)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "TOTAL " & moned, calcularmed(plantilla.e4.Value), vert, 0)
            cb.SetFontAndSize(fuente1, 12)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Format(MontoApagar, "#,##0.00"), calcularmed(plantilla.e4.Value + 250), vert, 0)
            vert -= 3
            cb.SetLineWidth(1)
            cb.Rectangle(midd, vert, ancho - 30, 14)
            cb.Stroke()


            vert -= 10
            ' The foreign-currency note is placed 20 points lower at calcularmed(e3), using vmone1
            ' when moned equals Mone1 and vmone2 for any other currency.
            If moned <> Mone.ToString Then
                vert -= 20
                cb.SetFontAndSize(fuente1, 6)
                If moned = Mone1.ToString Then
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total General en Moneda Nacional " & Mone.ToString & " " + Format(MontoApagar, "#,##0.00") & _
                    " Calculado en Base a " & Mone.ToString & " " & vmone1 & " Por " & moned, calcularmed(plantilla.e3.Value), vert, 0)

                Else
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total General en Moneda Nacional " & Mone.ToString & " " + Format(MontoApagar, "#,##0.00") & _
                                               " Calculado en Base a " & Mone.ToString & " " & vmone2 & " Por " & moned, calcularmed(plantilla.e3.Value), vert, 0)
                End If
            End If
            ' When chktotal is ticked, the Num2Text line is printed 10 points lower at the e3
            ' position.
            If plantilla.chktotal.CheckState = CheckState.Checked Then
                vert -= 10
                cb.SetFontAndSize(fuente, 9)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Son " & moned & " " & Num2Text(MontoApagar), calcularmed(plantilla.e3.Value), vert, 0)
            End If
            ' The closing invoice message is printed at the current height, on lines of up to 115
            ' characters; anything past character 230 is not shown.
            If mensajeFac.ToString <> Nothing Then
                cb.SetFontAndSize(fuente, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Left(mensajeFac.ToString, 115), calcularmed(plantilla.e3.Value), vert, 0)
                If mensajeFac.Length > 115 Then
                    vert -= 8
                    cb.SetFontAndSize(fuente, 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Mid(mensajeFac.ToString, 116, 115), calcularmed(plantilla.e3.Value), vert, 0)
                End If
            End If
            midd = 0
            vert = 20

            ' The same close order as the quotation: end the text block, flush the writer, then
            ' close the document and its stream.
            cb.EndText()
            writer.Flush()
            docToPrint.Close()
            Return True

        Catch dex As Exception
            ' The same cleanup as the quotation: close the document if it is open, try to delete
            ' the partial file, ignore a failed delete and return False.
            If System.IO.File.Exists(NombreArchivo) Then
                If docToPrint.IsOpen = True Then
                    docToPrint.Close()
                End If
                Try
                    System.IO.File.Delete(NombreArchivo)
                Catch ex As Exception

                End Try
            End If
            Return False
        Finally
            cb = Nothing
            writer = Nothing
            docToPrint = Nothing
        End Try

    End Function


    ''' <summary>
    ''' Prints a generic listing of chosen grid columns on A4, portrait or landscape. The four
    ''' arrays run in parallel: matrices holds grid column indexes, msizes the maximum characters
    ''' shown, maligment 0 for left alignment or any other value for right alignment, and mcurrent
    ''' the offset added before each column's anchor. tamañoletra2 sizes the header row and
    ''' tamañoletra1 the data rows. The header, title and column headers repeat on each page.
    ''' </summary>
    Friend Function PDFListadosFiles(landscape As Boolean, NombreArchivo As String, Obji As Object, ititulo As String, ititulo1 As String,
                                tamañoletra1 As Integer, tamañoletra2 As Integer, ByVal matrices() As Integer, ByVal msizes() As Integer, ByVal maligment() As Integer, ByVal mcurrent() As Integer) As Boolean

        Dim docToPrint As New Document()
        ' The page size must be set before Open, because Open fixes the size of the first page.
        ' Rotate swaps A4 to 842 wide by 595 high.
        If landscape = True Then docToPrint.SetPageSize(PageSize.A4.Rotate) Else docToPrint.SetPageSize(PageSize.A4)
        Dim contador As Integer = 1
        Dim mydgv As DataGridView
        mydgv = Obji

        Dim writer As iTextSharp.text.pdf.PdfWriter
        Dim cb As PdfContentByte
        Try

            writer = PdfWriter.GetInstance(docToPrint, New FileStream(NombreArchivo, FileMode.Create, FileAccess.Write, FileShare.None))

            docToPrint.Open()
            cb = writer.DirectContent
            docToPrint.NewPage()
            cb.BeginText()
            Dim midd As Int32 = 15
            Dim midd1 As Int32 = 0
            Dim vert As Int32

            ' midd1 holds the page width, used for the logo position, the right-aligned page
            ' number, the centred title and the closing rule. vert starts at the page height: 842
            ' in portrait, 595 in landscape.
            If landscape = True Then
                vert = PageSize.A4.Rotate.Height()
                midd1 = PageSize.A4.Rotate.Width()

            Else
                vert = PageSize.A4.Height()
                midd1 = PageSize.A4.Width()

            End If
            vert -= 50

            Dim fuente As BaseFont = FontFactory.GetFont("Helvetica", 12, Font.NORMAL).BaseFont
            Dim fuente1 As BaseFont = FontFactory.GetFont("Helvetica", 12, Font.BOLD).BaseFont
            Dim fuente2 As BaseFont = FontFactory.GetFont("Helvetica", 12, Font.BOLD).BaseFont
            cb.SetColorFill(BaseColor.BLUE)
            cb.SetFontAndSize(fuente2, 14)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, NombreEmpresa.ToString, midd, vert, 0)
            Dim posimagen As Integer = 40
            ' The listing logo comes from RGlobaL plus logo.jpg, not the company folder used by
            ' invoices, and ImpPres is not checked. It sits at x = midd1 - 95: 500 in portrait,
            ' 747 in landscape.
            If My.Computer.FileSystem.FileExists(RGlobaL & "logo.jpg") = True Then
                Dim img As Image
                img = Image.GetInstance(RGlobaL & "logo.jpg")
                img.SetAbsolutePosition(midd1 - 95, vert - 60)
                img.ScaleAbsoluteHeight(70)
                img.ScaleAbsoluteWidth(70)
                docToPrint.Add(img)
                posimagen = 100
            End If

            cb.SetColorFill(BaseColor.BLACK)
            cb.SetFontAndSize(fuente, 8)
            vert -= 10
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Rif " & RifEmpresa.ToString, midd, vert, 0)
            vert -= 8
            cb.SetFontAndSize(fuente, 6)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DirEmpresa.ToString, midd, vert, 0)
            vert -= 7
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, TelEmpresa.ToString, midd, vert, 0)
            cb.SetFontAndSize(fuente, 7)
            ' Page number and date are right-aligned at midd1 - 40, or at midd1 - 100 when the
            ' logo is present, so they clear the 70-point image.
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Pagina " & contador, midd1 - posimagen, vert, 0)
            vert -= 8
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Today.Date, midd1 - posimagen, vert, 0)


            vert -= 20


            cb.SetFontAndSize(fuente2, 10)
            cb.SetColorFill(BaseColor.BLUE)
            ' ititulo is centred on half the page width: 297.5 in portrait, 421 in landscape.
            cb.ShowTextAligned(PdfContentByte.ALIGN_CENTER, ititulo, midd1 / 2, vert, 0)
            cb.SetColorFill(BaseColor.BLACK)
            vert -= 20
            ' Only matrices sets the column count. msizes, maligment and mcurrent must each have
            ' at least as many entries, or indexing throws and the function returns False.
            Dim cabus2 As Integer = UBound(matrices)

            cb.SetFontAndSize(fuente1, tamañoletra2)
            midd = 0

            ' Anchors build up from zero, each adding mcurrent(J) + 2. For example, mcurrent =
            ' {10, 60, 120} gives x = 12, 74 and 196. A right-aligned column ends at its anchor
            ' and a left-aligned one starts there.
            For J = 0 To cabus2

                midd += (mcurrent(J) + 2)
                If maligment(J) = 0 Then
                    ' Header text comes from the grid's own column headers, cut to the same
                    ' character limit as the values below.
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Left(mydgv.Columns(matrices(J)).HeaderText, msizes(J)), midd, vert, 0)
                Else
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Left(mydgv.Columns(matrices(J)).HeaderText, msizes(J)), midd, vert, 0)

                End If
            Next


            vert -= 10
            cb.SetFontAndSize(fuente, tamañoletra1)

            ' Each row restarts the anchor sum at zero, so the values line up with the header row
            ' computed the same way.
            For i = 0 To mydgv.RowCount - 1

                midd = 0

                For J = 0 To cabus2
                    midd += (mcurrent(J) + 2)

                    If maligment(J) = 0 Then
                        ' CStr turns each cell into text before truncation to msizes(J)
                        ' characters; numbers print in their default string form, without number
                        ' formatting.
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Left(CStr(mydgv.Item(matrices(J), i).Value), msizes(J)), midd, vert, 0)
                    Else
                        cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Left(CStr(mydgv.Item(matrices(J), i).Value), msizes(J)), midd, vert, 0)
                    End If
                Next


                vert -= 10


                ' Here the cursor drops 10 points before the test, and the break comes at 100 or
                ' below. The next page's header and column row are then drawn before any further
                ' rows.
                If vert <= 100 Then
                    vert -= 20
                    midd = 15
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Continua en la siguiente pagina ... ", midd, vert, 0)
                    ' The company line and the footer line are offset 8 and 15 points below the
                    ' continuation note instead of moving the cursor. The cursor is reset right
                    ' after for the new page.
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, NombreEmpresa.ToString & " " & RifEmpresa.ToString, midd, vert - 8, 0)
                    cb.SetFontAndSize(fuente, 6)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Sistemas DordaBex - Restaurant 1.0.49 - 23MR20  Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", midd, vert - 15, 0)

                    cb.EndText()
                    docToPrint.NewPage()
                    cb.BeginText()
                    contador += 1
                    ' The new page's cursor is recomputed from the orientation, while midd1 keeps
                    ' the width set at the start.
                    If landscape = True Then
                        vert = PageSize.A4.Rotate.Height()

                    Else
                        vert = PageSize.A4.Height()

                    End If
                    vert -= 50

                    cb.SetColorFill(BaseColor.BLUE)
                    cb.SetFontAndSize(fuente2, 14)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, NombreEmpresa.ToString, midd, vert, 0)
                    If My.Computer.FileSystem.FileExists(RGlobaL & "logo.jpg") = True Then
                        Dim img As Image
                        img = Image.GetInstance(RGlobaL & "logo.jpg")
                        img.SetAbsolutePosition(midd1 - 95, vert - 60)
                        img.ScaleAbsoluteHeight(70)
                        img.ScaleAbsoluteWidth(70)
                        docToPrint.Add(img)
                        posimagen = 100
                    End If

                    cb.SetColorFill(BaseColor.BLACK)
                    cb.SetFontAndSize(fuente, 8)
                    vert -= 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Rif " & RifEmpresa.ToString, midd, vert, 0)
                    vert -= 8
                    cb.SetFontAndSize(fuente, 6)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DirEmpresa.ToString, midd, vert, 0)
                    vert -= 7
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, TelEmpresa.ToString, midd, vert, 0)
                    cb.SetFontAndSize(fuente, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Pagina " & contador, midd1 - posimagen, vert, 0)
                    vert -= 8
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Today.Date, midd1 - posimagen, vert, 0)


                    vert -= 20


                    cb.SetFontAndSize(fuente2, 10)
                    cb.SetColorFill(BaseColor.BLUE)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_CENTER, ititulo, midd1 / 2, vert, 0)
                    cb.SetColorFill(BaseColor.BLACK)
                    vert -= 20

                    cb.SetFontAndSize(fuente1, tamañoletra2)
                    midd = 0

                    For J = 0 To cabus2

                        midd += (mcurrent(J) + 2)
                        If maligment(J) = 0 Then
                            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Left(mydgv.Columns(matrices(J)).HeaderText, msizes(J)), midd, vert, 0)
                        Else
                            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Left(mydgv.Columns(matrices(J)).HeaderText, msizes(J)), midd, vert, 0)

                        End If
                    Next


                    vert -= 10
                    cb.SetFontAndSize(fuente, tamañoletra1)


                End If




            Next i

            ' After the last row, a 1-point bar is drawn across the width from x = 15, with the
            ' company line and the footer below it. This closes the listing on its final page.
            midd = 15
            cb.SetColorFill(BaseColor.BLUE)
            cb.SetLineWidth(1)
            cb.Rectangle(midd, vert, midd1 - 35, 1)

            cb.Stroke()
            vert -= 10
            cb.SetColorFill(BaseColor.BLACK)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, NombreEmpresa.ToString & " " & RifEmpresa.ToString, midd, vert, 0)

            cb.SetFontAndSize(fuente, 6)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Sistemas DordaBex - Restaurant 1.0.49 - 23MR20  Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", midd, vert - 8, 0)

            cb.EndText()
            writer.Flush()
            docToPrint.Close()
            Return True

        Catch dex As Exception
            ' On failure the document is closed if open, the partial file is deleted and False is
            ' returned.
            If System.IO.File.Exists(NombreArchivo) Then
                If docToPrint.IsOpen = True Then
                    docToPrint.Close()
                End If
                System.IO.File.Delete(NombreArchivo)
            End If
            Return False
        Finally
            cb = Nothing
            writer = Nothing
            docToPrint = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Builds a picture catalogue from grid rows, finding the code, department, description and
    ''' price columns by header text among the columns listed in matrices. Each item shows an image,
    ''' the description, a line of its other listed values, the code and the price, followed by a
    ''' divider. A red department heading is inserted whenever the department changes. msizes,
    ''' maligment and mcurrent are accepted but not read.
    ''' </summary>
    Friend Function PDFCatalogoFiles(landscape As Boolean, NombreArchivo As String, Obji As Object, ititulo As String, ititulo1 As String, _
                                ByVal matrices() As Integer, ByVal msizes() As Integer, ByVal maligment() As Integer, ByVal mcurrent() As Integer) As Boolean

        Dim docToPrint As New Document()
        If landscape = True Then docToPrint.SetPageSize(PageSize.A4.Rotate) Else docToPrint.SetPageSize(PageSize.A4)
        Dim contador As Integer = 1
        Dim mydgv As DataGridView
        mydgv = Obji

        Dim writer As iTextSharp.text.pdf.PdfWriter
        Dim cb As PdfContentByte
        Try

            writer = PdfWriter.GetInstance(docToPrint, New FileStream(NombreArchivo, FileMode.Create, FileAccess.Write, FileShare.None))

            docToPrint.Open()
            cb = writer.DirectContent
            docToPrint.NewPage()
            cb.BeginText()
            Dim midd As Int32 = 15
            Dim midd1 As Int32 = 0
            Dim vert As Int32

            If landscape = True Then
                vert = PageSize.A4.Rotate.Height()
                midd1 = PageSize.A4.Rotate.Width()

            Else
                vert = PageSize.A4.Height()
                midd1 = PageSize.A4.Width()

            End If
            vert -= 50

            Dim fuente As BaseFont = FontFactory.GetFont("Helvetica", 12, Font.NORMAL).BaseFont
            Dim fuente1 As BaseFont = FontFactory.GetFont("Helvetica", 12, Font.BOLD).BaseFont
            Dim fuente2 As BaseFont = FontFactory.GetFont("Helvetica", 12, Font.BOLD).BaseFont
            cb.SetColorFill(BaseColor.BLUE)
            cb.SetFontAndSize(fuente2, 14)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, NombreEmpresa.ToString, midd, vert, 0)
            Dim posimagen As Integer = 40
            If My.Computer.FileSystem.FileExists(RGlobaL & "logo.jpg") = True Then
                Dim img As Image
                img = Image.GetInstance(RGlobaL & "logo.jpg")
                img.SetAbsolutePosition(midd1 - 95, vert - 60)
                img.ScaleAbsoluteHeight(70)
                img.ScaleAbsoluteWidth(70)
                docToPrint.Add(img)
                posimagen = 100

            End If

            cb.SetColorFill(BaseColor.BLACK)
            cb.SetFontAndSize(fuente, 8)
            vert -= 10
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Rif " & RifEmpresa.ToString, midd, vert, 0)
            vert -= 8
            cb.SetFontAndSize(fuente, 6)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DirEmpresa.ToString, midd, vert, 0)
            vert -= 7
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, TelEmpresa.ToString, midd, vert, 0)
            cb.SetFontAndSize(fuente, 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Pagina " & contador, midd1 - posimagen, vert, 0)
            vert -= 8
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Today.Date, midd1 - posimagen, vert, 0)


            vert -= 20


            cb.SetFontAndSize(fuente2, 10)
            cb.SetColorFill(BaseColor.BLUE)
            cb.ShowTextAligned(PdfContentByte.ALIGN_CENTER, ititulo, midd1 / 2, vert, 0)
            cb.SetColorFill(BaseColor.BLACK)
            vert -= 20
            Dim cabus2 As Integer = UBound(matrices)
            ' These hold grid column indexes found by header text. A header that is not among the
            ' listed columns leaves its index at 0, so grid column 0 is used for that role. The
            ' price column is the last listed header that starts with "Precio".
            Dim middCod, midd2, midd3, midd4 As Integer

            cb.SetFontAndSize(fuente1, 7)
            midd = 0


            For J = 0 To cabus2

                If mydgv.Columns(matrices(J)).HeaderText = "Código" Then
                    middCod = matrices(J)
                End If
                If mydgv.Columns(matrices(J)).HeaderText = "Departamento" Then
                    midd2 = matrices(J)
                End If
                If mydgv.Columns(matrices(J)).HeaderText = "Descripción" Then
                    midd3 = matrices(J)
                End If
                If Left(mydgv.Columns(matrices(J)).HeaderText, 6) = "Precio" Then
                    midd4 = matrices(J)
                End If
            Next

            ' tidepa holds the last department printed. A heading is emitted only when the row's
            ' department differs from it and is not empty, so rows must arrive sorted by
            ' department for each heading to appear once. Each heading costs 30 points of height.
            Dim tidepa As String = ""
            For i = 0 To mydgv.RowCount - 1

                midd = 15

                If tidepa <> mydgv.Item(midd2, i).Value Then
                    If mydgv.Item(midd2, i).Value <> "" Then
                        cb.SetColorFill(BaseColor.RED)
                        cb.SetFontAndSize(fuente2, 12)

                        vert -= 15
                        cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, mydgv.Item(midd2, i).Value, midd, vert, 0)
                        vert -= 15
                        tidepa = mydgv.Item(midd2, i).Value
                    End If
                End If

                ' The item image is the product code plus .jpg in the company Data folder. A
                ' fallback error image is used when it is missing, and when neither file exists no
                ' image is drawn.
                Dim SML As String = RGlobaL & Empfolder & "Data\" & mydgv.Item(middCod, i).Value & ".jpg"
                If My.Computer.FileSystem.FileExists(SML) = False Then
                    SML = RGlobaL & "Errores\ERRORIMAGEL.jpg"
                End If

                If My.Computer.FileSystem.FileExists(SML) = True Then

                    Dim img As Image

                    img = Image.GetInstance(SML)
                    ' The 50 by 50 image sits with its lower-left corner 38 points below the
                    ' description baseline. Text then shifts from x = 15 to 80 so it clears the
                    ' picture.
                    img.SetAbsolutePosition(midd, vert - 38)

                    img.ScaleAbsoluteHeight(50)
                    img.ScaleAbsoluteWidth(50)
                    docToPrint.Add(img)
                    midd = 80
                End If

                cb.SetColorFill(BaseColor.BLACK)
                cb.SetFontAndSize(fuente1, 10)

                ' The description is cut to 150 characters and never wraps.
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Left(mydgv.Item(midd3, i).Value, 150), midd, vert, 0)
                vert -= 12
                cb.SetFontAndSize(fuente, 8)
                Dim optic As String = ""
                ' Every listed column except description, price and code is joined with " - " when
                ' non-empty. For example, brand ACME and size L give "ACME - L - ", with the
                ' trailing separator kept; the line is cut to 180 characters.
                For J = 0 To cabus2
                    If (matrices(J) <> midd3) And (matrices(J) <> midd4) And (matrices(J) <> middCod) Then
                        If mydgv.Item(matrices(J), i).Value <> "" Then
                            optic &= mydgv.Item(matrices(J), i).Value & " - "
                        End If
                    End If
                Next
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Left(optic, 180), midd, vert, 0)
                vert -= 10
                cb.SetFontAndSize(fuente, 8)
                cb.SetColorFill(BaseColor.GRAY)
                ' The code prints in grey, cut to 15 characters. The price prints in blue,
                ' right-aligned 110 points past the text start: at 190 beside an image, 125
                ' without one.
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Left(mydgv.Item(middCod, i).Value, 15), midd, vert, 0)
                cb.SetColorFill(BaseColor.BLUE)
                cb.SetFontAndSize(fuente1, 10)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Mone.ToString & " " & Left(mydgv.Item(midd4, i).Value, 20), midd + 110, vert, 0)


                ' Each item uses 12 + 10 + 15 + 15 = 52 points, so in portrait about 13 items fit
                ' between the header and the 100-point floor, fewer when department headings
                ' appear.
                vert -= 15
                midd = 15
                cb.SetLineWidth(0.5)
                cb.SetColorStroke(BaseColor.GRAY)
                ' A zero-height rectangle strokes as a plain horizontal divider, drawn in grey at
                ' half-point width.
                cb.Rectangle(midd, vert, midd1 - 30, 0)
                cb.Stroke()
                vert -= 15

                ' The break floor is 100, tested after the item and its divider. The new page
                ' repeats the header and title but not the department heading, which returns only
                ' when the department changes.
                If vert <= 100 Then

                    vert -= 20
                    midd = 15
                    cb.SetColorFill(BaseColor.BLACK)
                    cb.SetFontAndSize(fuente, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Continua en la siguiente pagina ... ", midd, vert, 0)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, NombreEmpresa.ToString & " " & RifEmpresa.ToString, midd, vert - 8, 0)
                    cb.SetFontAndSize(fuente, 6)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Sistemas DordaBex - Restaurant 1.0.49 - 23MR20  Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", midd, vert - 15, 0)

                    cb.EndText()
                    docToPrint.NewPage()
                    cb.BeginText()
                    contador += 1
                    If landscape = True Then
                        vert = PageSize.A4.Rotate.Height()

                    Else
                        vert = PageSize.A4.Height()

                    End If
                    vert -= 50

                    cb.SetColorFill(BaseColor.BLUE)
                    cb.SetFontAndSize(fuente2, 14)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, NombreEmpresa.ToString, midd, vert, 0)
                    If My.Computer.FileSystem.FileExists(RGlobaL & "logo.jpg") = True Then
                        Dim img As Image
                        img = Image.GetInstance(RGlobaL & "logo.jpg")
                        img.SetAbsolutePosition(midd1 - 95, vert - 60)
                        img.ScaleAbsoluteHeight(70)
                        img.ScaleAbsoluteWidth(70)
                        docToPrint.Add(img)
                        posimagen = 100
                    End If

                    cb.SetColorFill(BaseColor.BLACK)
                    cb.SetFontAndSize(fuente, 8)
                    vert -= 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Rif " & RifEmpresa.ToString, midd, vert, 0)
                    vert -= 8
                    cb.SetFontAndSize(fuente, 6)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DirEmpresa.ToString, midd, vert, 0)
                    vert -= 7
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, TelEmpresa.ToString, midd, vert, 0)
                    cb.SetFontAndSize(fuente, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Pagina " & contador, midd1 - posimagen, vert, 0)
                    vert -= 8
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, Today.Date, midd1 - posimagen, vert, 0)


                    vert -= 20


                    cb.SetFontAndSize(fuente2, 10)
                    cb.SetColorFill(BaseColor.BLUE)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_CENTER, ititulo, midd1 / 2, vert, 0)
                    cb.SetColorFill(BaseColor.BLACK)
                    vert -= 20


                    cb.SetFontAndSize(fuente1, 7)
                    midd = 0


                End If

            Next i

            ' The catalogue ends with a bar and the company and footer lines below the last item.
            midd = 15
            cb.SetColorFill(BaseColor.BLUE)
            cb.SetLineWidth(1)
            cb.Rectangle(midd, vert, midd1 - 35, 1)

            cb.Stroke()
            vert -= 10
            cb.SetColorFill(BaseColor.BLACK)
            cb.SetFontAndSize(fuente, 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, NombreEmpresa.ToString & " " & RifEmpresa.ToString, midd, vert, 0)
            cb.SetFontAndSize(fuente, 6)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Sistemas DordaBex - Restaurant 1.0.49 - 23MR20  Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", midd, vert - 8, 0)

            cb.EndText()
            writer.Flush()
            docToPrint.Close()
            Return True

        Catch dex As Exception
            ' On failure the document is closed if open, the partial file is deleted and False is
            ' returned.
            If System.IO.File.Exists(NombreArchivo) Then
                If docToPrint.IsOpen = True Then
                    docToPrint.Close()
                End If
                System.IO.File.Delete(NombreArchivo)
            End If
            Return False
        Finally
            cb = Nothing
            writer = Nothing
            docToPrint = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Draws a purchase order on A4 with fixed column positions rather than plantilla settings. The
    ''' header holds supplier identity, address, contacts and payment terms, followed by one line
    ''' per grid row. A two-column summary closes the last page: counts and retentions on the left,
    ''' subtotal, tax bands, retentions and total on the right. The header is repeated in full at
    ''' each page break.
    ''' </summary>
    Friend Function PDFOrdenCompra(NombreArchivo As String, _
                            ByVal Ndoc1 As String, _
                            Obji As Object, _
                            SubTotal As Double, _
                            MontoApagar As Double, _
                            prdes As Double, _
                            Tot_Desc As Double, _
                           prRec As Double, _
                            Tot_Recargo As Double, _
                            Cond_pago As Boolean, _
                            clinti As String, _
                            cii As String, _
                            diri As String, _
                            tili As String, _
                            FechaEmite As String, _
                            FechaVence As String, _
                            vendedor As String, _
                            Transporte As String, _
                            CajasBul As String, _
                            OtroLoco As String, _
                            Mipago As Double, _
                            mensajeNuevo As String, _
                            PedNum As Integer, _
                            b1a As Double, _
                            b2a As Double, _
                            b3a As Double, _
                            b4a As Double, _
                            bea As Double, _
                            i1a As Double, _
                            i2a As Double, _
                            i3a As Double, _
                            i4a As Double, _
                            moned As String,
                            retIva As Double, _
                            retislr As Double) As Boolean

        Dim docToPrint As New Document(PageSize.A4, 0, 0, 0, 0)
        Dim contador As Integer = 1
        Dim mydgv As DataGridView
        mydgv = Obji

        Dim writer As iTextSharp.text.pdf.PdfWriter
        Dim cb As PdfContentByte
        Try

            writer = PdfWriter.GetInstance(docToPrint, New FileStream(NombreArchivo, FileMode.Create, FileAccess.Write, FileShare.None))
            docToPrint.Open()
            cb = writer.DirectContent
            docToPrint.NewPage()
            cb.BeginText()
            Dim midd As Int32 = 15

            Dim vert As Int32 = PageSize.A4.Height
            vert -= 60
            Dim alto As Int32 = PageSize.A4.Height
            Dim ancho As Int32 = PageSize.A4.Width
            Dim fuente As BaseFont = FontFactory.GetFont("Helvetica", 12, Font.NORMAL).BaseFont
            Dim fuente1 As BaseFont = FontFactory.GetFont("Helvetica", 12, Font.BOLD).BaseFont
            Dim fuente2 As BaseFont = FontFactory.GetFont("Helvetica", 12, Font.BOLD).BaseFont
            cb.SetColorFill(BaseColor.BLUE)
            cb.SetFontAndSize(fuente2, 14)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, NombreEmpresa.ToString, midd, vert, 0)
            Dim posimagen As Integer = 20
            If (ImpPres.ToString.ToString <> "Tipo 1") Then
                If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Servicios\logo.jpg") = True Then

                    Dim img As Image

                    img = Image.GetInstance(RGlobaL & Empfolder & "Servicios\logo.jpg")
                    img.SetAbsolutePosition(ancho - 85, vert - 60)

                    img.ScaleAbsoluteHeight(70)
                    img.ScaleAbsoluteWidth(70)
                    docToPrint.Add(img)
                    posimagen = 90


                End If

            End If

            cb.SetColorFill(BaseColor.BLACK)
            cb.SetFontAndSize(fuente, 8)
            vert -= 10
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IDpais.ToString & " " & RifEmpresa.ToString, midd, vert, 0)
            vert -= 8
            cb.SetFontAndSize(fuente, 6)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DirEmpresa.ToString, midd, vert, 0)
            vert -= 7
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, TelEmpresa.ToString, midd, vert, 0)

            vert -= 10
            cb.SetFontAndSize(fuente2, 12)
            ' The order number, date and page number are right-aligned at ancho - 20, or at ancho
            ' - 90 when the logo is drawn.
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Orden de Compra # " & Ndoc1, ancho - posimagen, vert, 0)
            vert -= 10
            cb.SetFontAndSize(fuente, 8)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Fecha: " & FechaEmite, ancho - posimagen, vert, 0)
            vert -= 10
            cb.SetFontAndSize(fuente, 6)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Pagina: " & contador, ancho - posimagen, vert, 0)
            vert -= 15
            ' The supplier block is indented 5 points more, to x = 20, and each label sits on its
            ' own line above its value.
            midd = midd + 5
            cb.SetFontAndSize(fuente, 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Proveedor", midd, vert, 0)
            vert -= 10
            cb.SetFontAndSize(fuente1, 10)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IDpais.ToString & ": " & cii & " - " & clinti, midd, vert, 0)


            vert -= 10
            cb.SetFontAndSize(fuente1, 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Dirección:", midd, vert, 0)
            vert -= 8
            cb.SetFontAndSize(fuente, 8)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, diri, midd, vert, 0)

            vert -= 10

            cb.SetFontAndSize(fuente1, 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Teléfonos y Correos", midd, vert, 0)
            vert -= 10
            cb.SetFontAndSize(fuente, 10)
            ' Both the phone text and vendedor are printed under the phones-and-emails label,
            ' separated by "/////".
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, tili & "  /////  " & vendedor, midd, vert, 0)
            vert -= 10
            cb.SetFontAndSize(fuente1, 7)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Acuerdos y/o Metodos de Pago", midd, vert, 0)
            vert -= 10
            cb.SetFontAndSize(fuente, 8)
            ' The three free-text terms fields are joined with "///" on one line under the
            ' payment-terms label.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Transporte & "  ///  " & CajasBul & "  ///  " & OtroLoco, midd, vert, 0)


            vert -= 5
            midd = 15
            cb.SetLineWidth(1)
            ' The 81-point box is drawn upward from 5 points below the terms line. It encloses the
            ' supplier block, which spans about 76 points above that baseline.
            cb.Rectangle(midd, vert, ancho - 30, 81)
            cb.Stroke()

            vert -= 20
            cb.SetFontAndSize(fuente1, 8)
            ' The columns use fixed values passed through calcularmed: 90 → 67, 110 → 82, 210 →
            ' 156, 630 → 469, 730 → 543 and 775 → 576. midd is rebuilt from 90 by the same
            ' additions for every row, so the header and rows stay aligned.
            midd = 90
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Cantidad", calcularmed(midd), vert, 0)
            midd = midd + 20
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Código", calcularmed(midd), vert, 0)
            midd = midd + 100
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Descripción", calcularmed(midd), vert, 0)
            midd = midd + 420
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Precio " + moned, calcularmed(midd), vert, 0)
            midd = midd + 100
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Sub Total " & moned, calcularmed(midd), vert, 0)
            midd = midd + 45
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, IVApais.ToString, calcularmed(midd), vert, 0)

            vert -= 10
            cb.SetFontAndSize(fuente, 8)
            Dim i As Integer
            For i = 0 To mydgv.RowCount - 1

                midd = 90
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, mydgv.Item(0, i).Value, calcularmed(midd), vert, 0)
                midd = midd + 20
                ' Code is cut to 18 characters. The description prints in lines of 50 characters,
                ' wrapping to one extra line, so characters after the hundredth are not shown.
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Left(mydgv.Item(1, i).Value, 18), calcularmed(midd), vert, 0)
                midd = midd + 100
                Dim Alistr As String = mydgv.Item(2, i).Value
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Left(Alistr, 50), calcularmed(midd), vert, 0)
                If Len(Alistr) > 50 Then
                    vert -= 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Mid(Alistr, 51, 50), calcularmed(midd), vert, 0)

                End If
                midd = midd + 420
                ' The three right-hand values come from grid columns 4, 5 and 3, in that order,
                ' formatted by My_Formati with decTot. CDbl throws on non-numeric text, which ends
                ' the document with False.
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(CDbl(mydgv.Item(4, i).Value), decTot, 1), calcularmed(midd), vert, 0)
                midd = midd + 100
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(CDbl(mydgv.Item(5, i).Value), decTot, 1), calcularmed(midd), vert, 0)
                midd = midd + 45
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(CDbl(mydgv.Item(3, i).Value), decTot, 1), calcularmed(midd), vert, 0)


                ' The break floor is 150, tested before the row's 10-point step. The continuation
                ' note and the footer with today's date go 30 and 40 points below the last row.
                If vert <= 150 Then
                    vert -= 30
                    midd = 15
                    cb.SetFontAndSize(fuente, 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Continua en la siguiente pagina ... ", midd, vert, 0)
                    vert -= 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Sistemas DordaBex - Restaurant 1.0.49 - 23MR20, Impreso el " & Today.Date, midd, vert, 0)
                    cb.EndText()
                    docToPrint.NewPage()
                    cb.BeginText()
                    contador += 1
                    midd = 15
                    vert = PageSize.A4.Height
                    cb.SetColorFill(BaseColor.BLACK)
                    vert -= 40
                    cb.SetColorFill(BaseColor.BLUE)
                    cb.SetFontAndSize(fuente2, 14)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, NombreEmpresa.ToString, midd, vert, 0)
                    ' posimagen is reset to 20 before the logo is checked again, so the
                    ' right-aligned header text on the new page matches whether the logo is
                    ' present.
                    posimagen = 20
                    If (ImpPres.ToString.ToString <> "Tipo 1") Then
                        If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Servicios\logo.jpg") = True Then

                            Dim img As Image

                            img = Image.GetInstance(RGlobaL & Empfolder & "Servicios\logo.jpg")
                            img.SetAbsolutePosition(ancho - 85, vert - 60)

                            img.ScaleAbsoluteHeight(70)
                            img.ScaleAbsoluteWidth(70)
                            docToPrint.Add(img)
                            posimagen = 90


                        End If

                    End If

                    cb.SetColorFill(BaseColor.BLACK)
                    cb.SetFontAndSize(fuente, 8)
                    vert -= 10
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IDpais.ToString & " " & RifEmpresa.ToString, midd, vert, 0)
                    vert -= 8
                    cb.SetFontAndSize(fuente, 6)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, DirEmpresa.ToString, midd, vert, 0)
                    vert -= 7
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, TelEmpresa.ToString, midd, vert, 0)

                    vert -= 10
                    cb.SetFontAndSize(fuente2, 12)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Orden de Compra # " & Ndoc1, ancho - posimagen, vert, 0)
                    vert -= 10
                    cb.SetFontAndSize(fuente, 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Fecha: " & FechaEmite, ancho - posimagen, vert, 0)
                    vert -= 10
                    cb.SetFontAndSize(fuente, 6)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Pagina: " & contador, ancho - posimagen, vert, 0)
                    vert -= 15
                    midd = midd + 5
                    cb.SetFontAndSize(fuente, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Proveedor", midd, vert, 0)
                    vert -= 10
                    cb.SetFontAndSize(fuente1, 10)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IDpais.ToString & cii & " - " & clinti, midd, vert, 0)


                    vert -= 10
                    cb.SetFontAndSize(fuente1, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Dirección:", midd, vert, 0)
                    vert -= 8
                    cb.SetFontAndSize(fuente, 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, diri, midd, vert, 0)

                    vert -= 10

                    cb.SetFontAndSize(fuente1, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Teléfonos y Correos", midd, vert, 0)
                    vert -= 10
                    cb.SetFontAndSize(fuente, 10)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, tili & "  /////  " & vendedor, midd, vert, 0)
                    vert -= 10
                    cb.SetFontAndSize(fuente1, 7)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Acuerdos y/o Metodos de Pago", midd, vert, 0)
                    vert -= 10
                    cb.SetFontAndSize(fuente, 8)
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, Transporte & "  ///  " & CajasBul & "  ///  " & OtroLoco, midd, vert, 0)


                    vert -= 5
                    midd = 15
                    cb.SetLineWidth(1)
                    cb.Rectangle(midd, vert, ancho - 30, 81)
                    cb.Stroke()

                    vert -= 20
                    cb.SetFontAndSize(fuente1, 8)
                    ' The column headers repeat with the same fixed offsets, then the cursor drops
                    ' 10 points for the first row on the new page.
                    midd = 90
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Cantidad", calcularmed(midd), vert, 0)
                    midd = midd + 20
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Código", calcularmed(midd), vert, 0)
                    midd = midd + 100
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Descripción", calcularmed(midd), vert, 0)
                    midd = midd + 420
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Precio " + moned, calcularmed(midd), vert, 0)
                    midd = midd + 100
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, "Sub Total " & moned, calcularmed(midd), vert, 0)
                    midd = midd + 45
                    cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, IVApais.ToString, calcularmed(midd), vert, 0)

                    vert -= 10
                    cb.SetFontAndSize(fuente, 8)

                End If


                vert -= 10
            Next i
            midd = 15
            ' The summary starts at 150 on the last page. The left column lists the row count,
            ' mensajeNuevo as the product total and both retention amounts, 8 points apart from
            ' 140 down.
            vert = 150
            Dim vert1 As Int32 = vert
            vert -= 10

            cb.SetFontAndSize(fuente, 6)
            ' After a completed For loop i equals RowCount, so this is the number of grid rows; it
            ' is 0 for an empty grid.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total Items / Renglones: " & i, midd, vert, 0)
            vert -= 8
            cb.SetFontAndSize(fuente, 6)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total Productos / Articulos: " & mensajeNuevo, midd, vert, 0)
            vert -= 8
            cb.SetFontAndSize(fuente, 6)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total Monto " & IVApais.ToString & " a Retener " & Mone.ToString & ": " & My_Formati(retIva, decTot, 1), midd, vert, 0)
            vert -= 8
            cb.SetFontAndSize(fuente, 6)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total Monto ISLR a Retener " & Mone.ToString & ": " & My_Formati(retislr, decTot, 1), midd, vert, 0)

            vert -= 3
            Dim meddos As Integer = ancho / 2
            ' The cursor returns to 150 so the right-hand totals start level with the left-hand
            ' summary rather than below it.
            vert = vert1
            cb.SetFontAndSize(fuente, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "SUB TOTAL " & moned.ToString, meddos, vert, 0)
            cb.SetFontAndSize(fuente1, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(SubTotal, decTot, 1), ancho - 30, vert, 0)

            vert -= 3
            cb.SetLineWidth(1)
            midd -= 5
            ' The subtotal box spans from x = 10 with a width of 565, and midd is restored to 15
            ' afterwards for the currency and text lines.
            cb.Rectangle(midd, vert, ancho - 30, 14)
            cb.Stroke()

            vert -= 12
            midd += 5


            ' Each band is printed only when its base is above zero, boxed from x = 292 with a
            ' width of 283, with amounts right-aligned at 565.
            If bea > 0 Then
                cb.SetFontAndSize(fuente1, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "TOTAL EXENTO ", meddos, vert, 0)
                cb.SetFontAndSize(fuente, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(bea, decTot, 1), ancho - 30, vert, 0)
                vert -= 2
                cb.SetLineWidth(0.5)
                cb.Rectangle(meddos - 6, vert, ancho - meddos - 14, 12)
                cb.Stroke()
                vert -= 10
            End If
            If b1a > 0 Then
                cb.SetFontAndSize(fuente1, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IVApais.ToString & " " & Iva1 & " % Sobre B.I. " & My_Formati(b1a, decTot, 1), meddos, vert, 0)
                cb.SetFontAndSize(fuente, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(i1a, decTot, 1), ancho - 30, vert, 0)
                vert -= 2
                cb.SetLineWidth(0.5)
                cb.Rectangle(meddos - 6, vert, ancho - meddos - 14, 12)
                cb.Stroke()
                vert -= 10
            End If
            If b2a > 0 Then
                cb.SetFontAndSize(fuente1, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IVApais.ToString & " " & Iva2 & " % Sobre B.I. " & My_Formati(b2a, decTot, 1), meddos, vert, 0)
                cb.SetFontAndSize(fuente, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(i2a, decTot, 1), ancho - 30, vert, 0)
                vert -= 2
                cb.SetLineWidth(0.5)
                cb.Rectangle(meddos - 6, vert, ancho - meddos - 14, 12)
                cb.Stroke()
                vert -= 10
            End If
            If b3a > 0 Then

                cb.SetFontAndSize(fuente1, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IVApais.ToString & " " & Iva3 & " % Sobre B.I. " & My_Formati(b3a, decTot, 1), meddos, vert, 0)
                cb.SetFontAndSize(fuente, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(i3a, decTot, 1), ancho - 30, vert, 0)
                vert -= 2
                cb.SetLineWidth(0.5)
                cb.Rectangle(meddos - 6, vert, ancho - meddos - 14, 12)
                cb.Stroke()
                vert -= 10
            End If
            If b4a > 0 Then

                cb.SetFontAndSize(fuente1, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, IVApais.ToString & " " & Iva4 & " % Sobre B.I. " & My_Formati(b4a, decTot, 1), meddos, vert, 0)
                cb.SetFontAndSize(fuente, 8)
                cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(i4a, decTot, 1), ancho - 30, vert, 0)
                vert -= 2
                cb.SetLineWidth(0.5)
                cb.Rectangle(meddos - 6, vert, ancho - meddos - 14, 12)
                cb.Stroke()
                vert -= 10
            End If

            cb.SetFontAndSize(fuente, 8)
            ' The retained amount is the sum of the two retentions passed in, and is printed even
            ' when zero.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "RETENIDO " & moned.ToString, meddos, vert, 0)
            cb.SetFontAndSize(fuente1, 9)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(retIva + retislr, decTot, 1), ancho - 30, vert, 0)
            vert -= 2
            cb.SetLineWidth(0.5)
            cb.Rectangle(meddos - 6, vert, ancho - meddos - 14, 12)
            cb.Stroke()


            vert -= 14
            cb.SetFontAndSize(fuente1, 12)
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "TOTAL " & moned, meddos, vert, 0)
            cb.SetFontAndSize(fuente1, 12)
            cb.ShowTextAligned(PdfContentByte.ALIGN_RIGHT, My_Formati(MontoApagar, decTot, 1), ancho - 30, vert, 0)
            vert -= 3
            cb.SetLineWidth(1)
            cb.Rectangle(meddos - 6, vert, ancho - meddos - 14, 14)


            vert -= 12
            cb.Stroke()

            vert -= 10
            ' When the order currency differs from the national one, the conversion note uses
            ' vmone1 for Mone1 and vmone2 for any other currency.
            If moned <> Mone.ToString Then
                vert -= 20
                cb.SetFontAndSize(fuente1, 6)
                If moned = Mone1.ToString Then

                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total General en Moneda Nacional " & Mone.ToString & " " + My_Formati(MontoApagar, decTot, 1) & _
                                       " Calculado en Base a " & Mone.ToString & " " & vmone1 & " Por " & moned, midd, vert, 0)
                Else
                    cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Total General en Moneda Nacional " & Mone.ToString & " " + My_Formati(MontoApagar, decTot, 1) & _
                                               " Calculado en Base a " & Mone.ToString & " " & vmone2 & " Por " & moned, midd, vert, 0)
                End If

            End If

            vert -= 10
            cb.SetFontAndSize(fuente, 9)
            ' Unlike the quotation and invoice, the amount-in-text line from Num2Text is always
            ' printed; no checkbox is consulted.
            cb.ShowTextAligned(PdfContentByte.ALIGN_LEFT, "Son " & moned & " " & Num2Text(MontoApagar), midd, vert, 0)

            midd = 0
            vert = 20


            cb.EndText()
            writer.Flush()
            docToPrint.Close()
            Return True

        Catch dex As Exception
            ' On failure the document is closed if open, and deleting the partial file is
            ' attempted with any delete error ignored. The result is False.
            If System.IO.File.Exists(NombreArchivo) Then
                If docToPrint.IsOpen = True Then
                    docToPrint.Close()
                End If
                Try
                    System.IO.File.Delete(NombreArchivo)
                Catch ex As Exception

                End Try
            End If
            Return False
        Finally
            cb = Nothing
            writer = Nothing
            docToPrint = Nothing
        End Try

    End Function

End Class
