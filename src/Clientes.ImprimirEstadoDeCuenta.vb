' Prints a client's account statement, and other documents, from this form. ImprimirOrdenes shows
' a print dialog, attaches one page handler chosen by a numeric selector, and starts printing.
' Imprime_Detalle is the handler for selector 0. On each page it draws the report header through
' Facturacion, then the client data read from the form's text boxes, then rows of the
' dbcontrolintegral grid. The form fields ItemsImpresos and page1 carry the next row index and the
' page number from one PrintPage call to the next, so they must hold their starting values before
' printing begins.
Imports MySql.Data.MySqlClient

Partial Public Class Clientes
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The selector picks the page layout: 0 is the account detail, and 1 to 4 are the other
    ''' printed forms. Any other value attaches no PrintPage handler. A new PrintDocument is built
    ''' on every call, so handlers never pile up across calls.
    ''' </summary>
    Private Sub ImprimirOrdenes(ByVal una As Short)

        Try

            Dim docImprimir As New Printing.PrintDocument
            ' The document is handed to ControladorImpresion before any settings or handlers are
            ' attached to it.
            ControladorImpresion.Usar(docImprimir)

            Dim PageSettings As New Printing.PageSettings
            Dim VistaP As New PrintPreviewDialog
            Dim dlg As New PrintDialog
            dlg.UseEXDialog = True

            docImprimir.DefaultPageSettings = PageSettings
            dlg.Document = docImprimir

            ' Nothing is printed unless the user confirms the dialog with OK. Cancelling leaves
            ' ItemsImpresos and page1 untouched.
            Dim res As DialogResult = dlg.ShowDialog
            If res = DialogResult.OK Then

                If una = 0 Then
                    AddHandler docImprimir.PrintPage, AddressOf Imprime_Detalle
                ElseIf una = 1 Then
                    AddHandler docImprimir.PrintPage, AddressOf Imprime_Aviso
                ElseIf una = 2 Then
                    AddHandler docImprimir.PrintPage, AddressOf ImprimeDetallesHistoricos
                ElseIf una = 3 Then
                    AddHandler docImprimir.PrintPage, AddressOf ImprimePostal
                ElseIf una = 4 Then
                    AddHandler docImprimir.PrintPage, AddressOf ImprimeReferencia
                End If

                ' Print fires PrintPage again for as long as the handler sets HasMorePages to
                ' True. That is how a long statement spreads over several pages.
                docImprimir.Print()

            End If

        Catch ex As Exception
            ' Any error raised in this Try resets the row cursor to 0 and the page number to 1.
            ' This way a later attempt starts from the first row on page one, not midway through.
            ItemsImpresos = 0 : page1 = 1
            MsgBox("Ha ocurrido un error al imprimir", vbCritical, "Error de impresora")
        End Try
    End Sub

    ''' <summary>
    ''' Runs once per printed page. Every page repeats the full header and client block, then
    ''' continues the rows from ItemsImpresos. The last page is detected by comparing ItemsImpresos
    ''' with maximoTotal.
    ''' </summary>
    Private Sub Imprime_Detalle(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim fuente As Font = New Drawing.Font("Arial", 12, FontStyle.Bold)
        Dim fuente0 As Font = New Drawing.Font("Arial", 08, FontStyle.Bold)
        Dim AltoDetalle, AnchoDetalle As Single
        Dim RectanguloTitulo As Rectangle
        Dim ColumnaDetalle As Rectangle
        Dim Detalle As New StringFormat
        Dim texto As String
        Dim DetalleTitulo As New StringFormat(StringFormatFlags.NoClip)

        ' Both the start row and the start column begin 70 units above and to the left of the
        ' margin corner. The same x offset then serves as the left edge for every column below.
        AltoDetalle = ev.MarginBounds.Top - 70
        AnchoDetalle = ev.MarginBounds.Left - 70
        DetalleTitulo.Alignment = StringAlignment.Center
        Detalle.Alignment = StringAlignment.Far


        Dim Titulo As New Facturacion
        ' TituloReportes draws the shared report header for page page1 and returns the y where
        ' drawing can continue. The extra 10 leaves a gap before the title.
        AltoDetalle = Titulo.TituloReportes(ev, AltoDetalle, AnchoDetalle, Me.page1) + 10

        '===============================================
        'imprimo el titulo 
        '===============================================
        RectanguloTitulo = New Rectangle(AnchoDetalle, AltoDetalle, ev.MarginBounds.Width + 155, 20)
        ev.Graphics.DrawString("ESTADO DE CUENTA DEL CLIENTE", fuente, Brushes.Blue, RectanguloTitulo, DetalleTitulo)

        ' After each block, y advances by the height of the font just used, plus a small gap. This
        ' keeps lines from overlapping whatever the printer resolution.
        AltoDetalle = AltoDetalle + fuente.GetHeight(ev.Graphics) + 10
        ' A gray vertical line at x+155, 210 units tall, runs between the right-aligned labels and
        ' the values that follow.
        ev.Graphics.DrawLine(Pens.Gray, AnchoDetalle + 155, AltoDetalle, AnchoDetalle + 155, AltoDetalle + 210)


        fuente0 = New Drawing.Font("Arial", 08, FontStyle.Bold)
        ' With StringAlignment.Far and a point origin, each label ends at x+150. Each value starts
        ' at x+160, so labels and values line up on either side of the gray line.
        ev.Graphics.DrawString("ID Cliente:", fuente0, Brushes.Gray, AnchoDetalle + 150, AltoDetalle, Detalle)
        fuente0 = New Drawing.Font("Arial", 08, FontStyle.Regular)
        ev.Graphics.DrawString(UCase(Me.lblidcl.Text), fuente0, Brushes.Black, AnchoDetalle + 160, AltoDetalle)

        AltoDetalle = AltoDetalle + fuente0.GetHeight(ev.Graphics) + 2
        fuente0 = New Drawing.Font("Arial", 08, FontStyle.Bold)
        ev.Graphics.DrawString(IDpais.ToString + " Cliente:", fuente0, Brushes.Gray, AnchoDetalle + 150, AltoDetalle, Detalle)
        fuente0 = New Drawing.Font("Arial", 08, FontStyle.Regular)
        ev.Graphics.DrawString(UCase(Me.txtrif.Text), fuente0, Brushes.Black, AnchoDetalle + 160, AltoDetalle)

        AltoDetalle = AltoDetalle + fuente0.GetHeight(ev.Graphics) + 2
        fuente0 = New Drawing.Font("Arial", 08, FontStyle.Bold)
        ev.Graphics.DrawString("Nombre del Cliente:", fuente0, Brushes.Gray, AnchoDetalle + 150, AltoDetalle, Detalle)
        fuente0 = New Drawing.Font("Arial", 08, FontStyle.Regular)
        ev.Graphics.DrawString(UCase(Me.txtnombre.Text), fuente0, Brushes.Black, AnchoDetalle + 160, AltoDetalle)

        AltoDetalle = AltoDetalle + fuente0.GetHeight(ev.Graphics) + 2
        fuente0 = New Drawing.Font("Arial", 08, FontStyle.Bold)
        ev.Graphics.DrawString("Dirección:", fuente0, Brushes.Gray, AnchoDetalle + 150, AltoDetalle, Detalle)
        fuente0 = New Drawing.Font("Arial", 08, FontStyle.Regular)
        ' The address is drawn inside a rectangle two lines high, so long text wraps onto a second
        ' line instead of running off the page.
        RectanguloTitulo = New Rectangle(AnchoDetalle + 160, AltoDetalle, ev.MarginBounds.Width - AnchoDetalle, fuente0.GetHeight(ev.Graphics) * 2)
        ev.Graphics.DrawString(UCase(Me.txtdir.Text), fuente0, Brushes.Black, RectanguloTitulo)

        ' The address took two lines, so y moves down by twice the line height.
        AltoDetalle = AltoDetalle + fuente0.GetHeight(ev.Graphics) * 2 + 2
        fuente0 = New Drawing.Font("Arial", 08, FontStyle.Bold)
        ev.Graphics.DrawString("Telefono:", fuente0, Brushes.Gray, AnchoDetalle + 150, AltoDetalle, Detalle)
        fuente0 = New Drawing.Font("Arial", 08, FontStyle.Regular)
        ev.Graphics.DrawString(UCase(Me.txttel.Text), fuente0, Brushes.Black, AnchoDetalle + 160, AltoDetalle)

        AltoDetalle = AltoDetalle + fuente0.GetHeight(ev.Graphics) + 2
        fuente0 = New Drawing.Font("Arial", 08, FontStyle.Bold)
        ev.Graphics.DrawString("Correo E:", fuente0, Brushes.Gray, AnchoDetalle + 150, AltoDetalle, Detalle)
        fuente0 = New Drawing.Font("Arial", 08, FontStyle.Regular)
        ev.Graphics.DrawString(UCase(Me.txtemail.Text), fuente0, Brushes.Black, AnchoDetalle + 160, AltoDetalle)

        AltoDetalle = AltoDetalle + fuente0.GetHeight(ev.Graphics) + 2
        fuente0 = New Drawing.Font("Arial", 08, FontStyle.Bold)
        ev.Graphics.DrawString("Grupo de Cliente:", fuente0, Brushes.Gray, AnchoDetalle + 150, AltoDetalle, Detalle)
        fuente0 = New Drawing.Font("Arial", 08, FontStyle.Regular)
        ' If the group id is empty, the statement prints "Sin grupo". Otherwise it prints the id
        ' and the name joined by a dash.
        If Me.txtidgrupo.Text = "" Then
            texto = "Sin grupo"
        Else
            texto = Me.txtidgrupo.Text + "-" + Me.txtgrupo.Text
        End If
        ev.Graphics.DrawString(UCase(texto), New Drawing.Font("Arial", 08, FontStyle.Bold), Brushes.Black, AnchoDetalle + 160, AltoDetalle)

        AltoDetalle = AltoDetalle + fuente0.GetHeight(ev.Graphics) + 2
        fuente0 = New Drawing.Font("Arial", 08, FontStyle.Bold)
        ev.Graphics.DrawString("Vendedor Asignado:", fuente0, Brushes.Gray, AnchoDetalle + 150, AltoDetalle, Detalle)
        fuente0 = New Drawing.Font("Arial", 08, FontStyle.Regular)
        ' The vendor test looks at the name field but prints the id and the name together. For
        ' example, id 12 and name "ANA" print as "12-ANA".
        If Me.txtvenden.Text = "" Then
            texto = "No asignado"
        Else
            texto = Me.txtidvende.Text + "-" + Me.txtvenden.Text
        End If
        ev.Graphics.DrawString(UCase(texto), fuente0, Brushes.Black, AnchoDetalle + 160, AltoDetalle)

        AltoDetalle = AltoDetalle + fuente0.GetHeight(ev.Graphics) + 2
        fuente0 = New Drawing.Font("Arial", 08, FontStyle.Bold)
        ev.Graphics.DrawString("Responsable:", fuente0, Brushes.Gray, AnchoDetalle + 150, AltoDetalle, Detalle)
        fuente0 = New Drawing.Font("Arial", 08, FontStyle.Regular)
        ev.Graphics.DrawString(UCase(Me.txtobserva.Text), fuente0, Brushes.Black, AnchoDetalle + 160, AltoDetalle)

        AltoDetalle = AltoDetalle + fuente0.GetHeight(ev.Graphics) + 2
        fuente0 = New Drawing.Font("Arial", 08, FontStyle.Bold)
        ev.Graphics.DrawString("Limite de crédito " + Mone.ToString, fuente0, Brushes.Gray, AnchoDetalle + 150, AltoDetalle, Detalle)
        fuente0 = New Drawing.Font("Arial", 08, FontStyle.Regular)
        ' The amount fields are converted with CDbl, so they must hold numeric text when the page
        ' is drawn.
        ev.Graphics.DrawString(My_Formati(CDbl(Me.txtlimite.Text), decRen, 1), fuente0, Brushes.Black, AnchoDetalle + 160, AltoDetalle)

        AltoDetalle = AltoDetalle + fuente0.GetHeight(ev.Graphics) + 2
        fuente0 = New Drawing.Font("Arial", 08, FontStyle.Bold)
        ev.Graphics.DrawString("Total comprado " + Mone.ToString, fuente0, Brushes.Gray, AnchoDetalle + 150, AltoDetalle, Detalle)
        fuente0 = New Drawing.Font("Arial", 08, FontStyle.Regular)
        ev.Graphics.DrawString(My_Formati(CDbl(Me.txtrecordbs.Text), decRen, 1), fuente0, Brushes.Black, AnchoDetalle + 160, AltoDetalle)

        AltoDetalle = AltoDetalle + fuente0.GetHeight(ev.Graphics) + 2
        fuente0 = New Drawing.Font("Arial", 08, FontStyle.Bold)
        ev.Graphics.DrawString("Total a favor " + Mone.ToString, fuente0, Brushes.Gray, AnchoDetalle + 150, AltoDetalle, Detalle)
        fuente0 = New Drawing.Font("Arial", 08, FontStyle.Regular)
        ev.Graphics.DrawString(My_Formati(CDbl(Me.txtafavor.Text), decRen, 1), fuente0, Brushes.Black, AnchoDetalle + 160, AltoDetalle)

        AltoDetalle = AltoDetalle + fuente0.GetHeight(ev.Graphics) + 2
        fuente0 = New Drawing.Font("Arial", 08, FontStyle.Bold)
        ev.Graphics.DrawString("Total Deuda pendiente" + Mone.ToString, fuente0, Brushes.Gray, AnchoDetalle + 150, AltoDetalle, Detalle)
        fuente0 = New Drawing.Font("Arial", 08, FontStyle.Regular)
        ev.Graphics.DrawString(My_Formati(CDbl(Me.txtdeuda.Text), decRen, 1), fuente0, Brushes.Black, AnchoDetalle + 160, AltoDetalle)

        AltoDetalle = AltoDetalle + fuente0.GetHeight(ev.Graphics) + 5
        ColumnaDetalle = New Rectangle(AnchoDetalle, AltoDetalle, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("Detalles de Documentos", fuente, Brushes.Blue, ColumnaDetalle, DetalleTitulo)
        AltoDetalle = AltoDetalle + fuente.GetHeight(ev.Graphics) + 10

        fuente0 = New Drawing.Font("Arial", 08, FontStyle.Bold)
        ev.Graphics.DrawString("Doc.", fuente0, Brushes.Black, AnchoDetalle, AltoDetalle)
        ev.Graphics.DrawString("Emitido", fuente0, Brushes.Black, AnchoDetalle + 100, AltoDetalle)
        ev.Graphics.DrawString("Vence", fuente0, Brushes.Black, AnchoDetalle + 200, AltoDetalle)
        ev.Graphics.DrawString("Tipo", fuente0, Brushes.Black, AnchoDetalle + 300, AltoDetalle)
        ' The money columns are placed relative to MarginBounds.Width and drawn right-aligned, so
        ' their figures end at the same x as these headers.
        ev.Graphics.DrawString("Total Doc " + Mone.ToString, fuente0, Brushes.Black, ev.MarginBounds.Width - 50, AltoDetalle, Detalle)
        ev.Graphics.DrawString("A favor " + Mone.ToString, fuente0, Brushes.Black, ev.MarginBounds.Width + 50, AltoDetalle, Detalle)
        ev.Graphics.DrawString("Pagado " + Mone.ToString, fuente0, Brushes.Black, ev.MarginBounds.Width + 150, AltoDetalle, Detalle)
        AltoDetalle = AltoDetalle + fuente0.GetHeight(ev.Graphics) + 5

        ' The Do loop always draws at least one row before it checks the page bottom. It stops
        ' when the page is full or once row maximoTotal has been drawn, so rows 0 through
        ' maximoTotal are printed in total.
        If dbcontrolintegral.RowCount > 0 Then
            Do
                fuente0.Dispose()
                fuente0 = New Drawing.Font("Arial", 08, FontStyle.Regular)
                ' The document, issue and due fields are cut to 10, 80 and 18 characters, which
                ' keeps them inside their 100-unit column steps.
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbcontrolintegral.Item(1, ItemsImpresos).Value, 10), fuente0, Brushes.Black, AnchoDetalle, AltoDetalle)
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbcontrolintegral.Item(2, ItemsImpresos).Value, 80), fuente0, Brushes.Black, AnchoDetalle + 100, AltoDetalle)
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbcontrolintegral.Item(3, ItemsImpresos).Value, 18), fuente0, Brushes.Black, AnchoDetalle + 200, AltoDetalle)
                ev.Graphics.DrawString(CStr(dbcontrolintegral.Item(4, ItemsImpresos).Value), fuente0, Brushes.Black, AnchoDetalle + 300, AltoDetalle)
                ev.Graphics.DrawString(My_Formati(CDbl(dbcontrolintegral.Item(5, ItemsImpresos).Value), decRen, 1), fuente0, Brushes.Black, ev.MarginBounds.Width - 50, AltoDetalle, Detalle)
                ev.Graphics.DrawString(My_Formati(CDbl(dbcontrolintegral.Item(6, ItemsImpresos).Value), decRen, 1), fuente0, Brushes.Black, ev.MarginBounds.Width + 50, AltoDetalle, Detalle)
                ' The paid column shows grid column 7 only when column 3 starts with "*". In every
                ' other case it prints 0.
                If Microsoft.VisualBasic.Left(dbcontrolintegral.Item(3, ItemsImpresos).Value, 1) = "*" Then
                    ev.Graphics.DrawString(My_Formati(CDbl(dbcontrolintegral.Item(7, ItemsImpresos).Value), decRen, 1), fuente0, Brushes.Black, ev.MarginBounds.Width + 150, AltoDetalle, Detalle)
                Else
                    ev.Graphics.DrawString(CStr(0), fuente0, Brushes.Black, ev.MarginBounds.Width + 150, AltoDetalle, Detalle)
                End If

                ' ItemsImpresos is advanced for each row drawn, so the next page resumes at the
                ' first row not yet printed.
                ItemsImpresos = ItemsImpresos + 1
                AltoDetalle = AltoDetalle + fuente0.GetHeight(ev.Graphics)
            Loop While AltoDetalle < ev.MarginBounds.Bottom And ItemsImpresos < maximoTotal + 1
        End If

        '=======================================
        'Datos de continuacion
        '=======================================
        If ItemsImpresos > maximoTotal Then
            ' This is the last page, because every row up to maximoTotal is printed. The closing
            ' total and footer go here, and the footer sits 20 units below the bottom margin.
            AltoDetalle = AltoDetalle + fuente0.GetHeight(ev.Graphics) + 5
            ev.Graphics.DrawString("Total Deuda " & Mone.ToString & "  " & My_Formati(CDbl(Me.txtdeuda.Text), decRen, 1), New Drawing.Font("Arial", 12, FontStyle.Bold), Brushes.Black, ev.MarginBounds.Width + 150, AltoDetalle, Detalle)

            AltoDetalle = AltoDetalle + fuente0.GetHeight(ev.Graphics) + 10
            ev.Graphics.DrawString("Sistemas DordaBex - Restaurant  Versión 1.0.49 - 23MR20 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", New Drawing.Font("Arial", 06, FontStyle.Regular), Brushes.Black, AnchoDetalle, ev.MarginBounds.Bottom + 20)

            ' The cursor returns to 0 so the next print job starts at the first row. For example,
            ' with maximoTotal 4, the loop ends when ItemsImpresos reaches 5, which lands here.
            ItemsImpresos = 0
            ev.HasMorePages = False
        Else
            'Continua en la siguiente pagina
            AltoDetalle = AltoDetalle + fuente0.GetHeight(ev.Graphics)
            ' This branch covers a page that filled up before the last row. For example, with
            ' maximoTotal 4 and room for 3 rows, ItemsImpresos is 3 here, so the notice and footer
            ' are drawn and the next call resumes at row 3.
            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", fuente0, Brushes.Black, AnchoDetalle, AltoDetalle)
            AltoDetalle = AltoDetalle + fuente0.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Sistemas DordaBex - Restaurant  Versión 1.0.49 - 23MR20 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", New Drawing.Font("Arial", 06, FontStyle.Regular), Brushes.Black, AnchoDetalle, ev.MarginBounds.Bottom + 20)
            ' The page number is raised here so that TituloReportes shows the right number on the
            ' next page.
            page1 = page1 + 1
            ev.HasMorePages = True
        End If
        ' Only the last font objects held in fuente0 and fuente are disposed here.
        fuente0.Dispose()
        fuente.Dispose()
    End Sub

End Class
