' Loads one supplier's unpaid purchase and expense documents into the dbfact grid, sums what is
' owed and paid into the summary labels, tracks the selected row range in that grid to switch the
' payment button on or off, and prints either the supplier list in db1 or the dbfact grid.
' MisComprasProd opens the shared connection CoN and runs two queries through myCommand, myAdapter
' and myData. It closes the connection before it fills the labels and calls Abrir_PProv. Printing
' shares the form-level counters ItemsImpresos, maximoTotal and page1. imprimirRsimple resets them
' before each job, and the PrintPage handler advances them from page to page.
Imports MySql.Data.MySqlClient
Partial Public Class proveedor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds dbfact from scratch and fills it with purchases, then expenses, each list newest
    ''' first. For each row, the balance is total minus paid. For example, a total of 100 with 40
    ''' paid adds 100 to TotalDebe and 40 to TotalPagado and shows 60 as Por Pagar.
    ''' </summary>
    Public Sub MisComprasProd(ByVal idproveedo As Integer)
        Dim TotalDebe As Double = 0
        Dim TotalPagado As Double = 0
        Dim Monto As Double
        Dim Recibido As Double

        ' If the connection cannot be opened, the grid and labels keep whatever the previous call
        ' left.
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then
            Exit Sub
        End If
        ' A fresh table means the first Fill does not append to rows from an earlier call.
        myData = New DataTable
        myCommand.Connection = CoN

        ' Primero llena las Compras del proveedor
        dbfact.Columns.Clear()
        ' Later code depends on these column indexes: 0 and 6 get coloured text, and 5 to 7 are
        ' right-aligned.
        dbfact.Columns.Add(0, "Fecha")
        dbfact.Columns.Add(1, "Referencia")
        dbfact.Columns.Add(2, "Factura")
        dbfact.Columns.Add(3, "Control")
        dbfact.Columns.Add(4, "Vencimiento")
        dbfact.Columns.Add(5, "Total " & Mone.ToString)
        dbfact.Columns.Add(6, "Pagado " & Mone.ToString)
        dbfact.Columns.Add(7, "Por Pagar " & Mone.ToString)
        dbfact.Columns.Add(8, "Origen")
        dbfact.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbfact.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbfact.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbfact.Columns(1).Width = 150
        ' The query returns only applied purchases with buy_doc '1' whose paid amount is below the
        ' total.
        myCommand.CommandText = "select buy_codigo, buy_fecha, buy_doc, buy_numerof, buy_ncontrol, buy_idprov, buy_fechavence, Buy_total, buy_pagado from lista_compras where buy_idprov ='" & CStr(idproveedo) & "' and buy_pagado < buy_total and Buy_conforma = 'Aplicada' and buy_doc ='1' order by buy_fecha Desc ;"
        myAdapter.SelectCommand = myCommand
        Dim i As Integer
        Dim cuentas As Integer = 0
        Try
            myAdapter.Fill(myData)
            dbfact.Rows.Clear()
            If myData.Rows.Count > 0 Then
                For i = 0 To myData.Rows.Count - 1
                    ' If the total cannot be converted by CDbl, an exception is thrown and the
                    ' Catch block handles it. An unreadable paid value is treated as 0 instead.
                    Monto = My_Formati(CDbl(Reemplazardecimales(myData.Rows(i).Item("Buy_total").ToString)), decTot, 0)
                    Recibido = 0
                    Dim restante As Double = 0
                    If IsNumeric(Reemplazardecimales(myData.Rows(i).Item("Buy_pagado").ToString)) Then
                        Recibido = My_Formati(CDbl(Reemplazardecimales(myData.Rows(i).Item("Buy_pagado").ToString)), decTot, 0)
                    End If
                    restante = My_Formati(Monto - Recibido, decTot, 0)
                    dbfact.Rows.Add(myData.Rows(i).Item("buy_fecha").ToString, myData.Rows(i).Item("buy_codigo").ToString, myData.Rows(i).Item("buy_numerof").ToString, myData.Rows(i).Item("buy_ncontrol").ToString, myData.Rows(i).Item("buy_fechavence").ToString, My_Formati(Monto, decTot, 1), My_Formati(Recibido, decTot, 1), My_Formati(restante, decTot, 1), "Compra")

                    ' Both running totals add the full amounts of every row, so their difference
                    ' equals the sum of the row balances.
                    TotalDebe = TotalDebe + Monto
                    TotalPagado = TotalPagado + Recibido
                    ' cuentas counts only rows that still have a positive balance. Those rows get
                    ' red text in the date and Pagado columns.
                    If restante > 0 Then
                        cuentas = cuentas + 1
                        dbfact(6, dbfact.RowCount - 1).Style.ForeColor = Color.Red
                        dbfact(0, dbfact.RowCount - 1).Style.ForeColor = Color.Red
                    Else
                        dbfact(6, dbfact.RowCount - 1).Style.ForeColor = Color.Black
                        dbfact(0, dbfact.RowCount - 1).Style.ForeColor = Color.Black
                    End If
                    ' A row is highlighted as overdue when the cash date in main is later than its
                    ' due date and money is still owed. If either date cannot be parsed, CDate
                    ' throws and the Catch block runs. Expense rows never get this highlight.
                    If (CDate(eformatTime(main.lblfecaja.Text)) > CDate(eformatTime(myData.Rows(i).Item("buy_fechavence").ToString))) And restante > 0 Then
                        ColorearUnaLinea(dbfact, dbfact.RowCount - 1, Color.LightSkyBlue)
                    End If
                Next
            End If
            ' BUSCANDO LOS GASTOS
            myData.Rows.Clear()
            ' After myData.Rows.Clear, the expense loop sees only expense rows. Rows go on being
            ' appended to dbfact after the purchases.
            myCommand.CommandText = "select gref, gfecha, gnumerof, gncontrol, gidprov, gfechavence, gbtotal, gtipo, gfiscal, gusuario, gequipo, bintro, gvarios, gpagado from lista_gastos where gidprov ='" & CStr(idproveedo) & "' and gpagado < gbtotal and gnota  <> '1' order by gfecha Desc ;"
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            If myData.Rows.Count > 0 Then
                For i = 0 To myData.Rows.Count - 1
                    Monto = My_Formati(CDbl(Reemplazardecimales(myData.Rows(i).Item("gbtotal").ToString)), decTot, 0)
                    Recibido = 0
                    Dim Restante As Double = 0
                    If IsNumeric(Reemplazardecimales(myData.Rows(i).Item("gpagado").ToString)) Then
                        Recibido = My_Formati(CDbl(Reemplazardecimales(myData.Rows(i).Item("gpagado").ToString)), decTot, 0)
                    End If
                    Restante = My_Formati(Monto - Recibido, decTot, 0)
                    Restante = My_Formati(Monto - Recibido, decTot, 0)
                    ' The last column marks the origin as "Gasto", so both kinds of document can
                    ' be told apart in one grid.
                    dbfact.Rows.Add(myData.Rows(i).Item("gfecha").ToString, myData.Rows(i).Item("gref").ToString, myData.Rows(i).Item("gnumerof").ToString, myData.Rows(i).Item("gncontrol").ToString, myData.Rows(i).Item("gfechavence").ToString, My_Formati(Monto, decTot, 1), My_Formati(Recibido, decTot, 1), My_Formati(Restante, decTot, 1), "Gasto")
                    TotalDebe = TotalDebe + Monto
                    TotalPagado = TotalPagado + Recibido
                    If Restante > 0 Then
                        cuentas = cuentas + 1
                        dbfact(6, dbfact.RowCount - 1).Style.ForeColor = Color.Red
                        dbfact(0, dbfact.RowCount - 1).Style.ForeColor = Color.Red
                    Else
                        dbfact(6, dbfact.RowCount - 1).Style.ForeColor = Color.Black
                        dbfact(0, dbfact.RowCount - 1).Style.ForeColor = Color.Black
                    End If
                Next
            End If
            ' The connection is closed on both the success path and the error path.
            CN_Close(CoN)
            ' The outstanding debt is shown in two labels, and the document count is shown in two
            ' more.
            lbldeuda.Text = My_Formati(TotalDebe - TotalPagado, decTot, 1)
            lblsaldoinf.Text = lbldeuda.Text

            lblfact.Text = CStr(cuentas)
            lbltdocs.Text = lblfact.Text
            lbltdeud.Text = My_Formati(TotalDebe, decTot, 1)
            lbltpagado.Text = My_Formati(TotalPagado, decTot, 1)
            ' Abrir_PProv gets the id from lblid.Text, not from the idproveedo parameter.
            Abrir_PProv(lblid.Text)
        Catch ex As Exception
            CN_Close(CoN)
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Stores the lowest and highest selected row index in selinicio and selfin, the selection
    ''' count in selmax, and endon in seldonde, and returns selmax. With rows 2, 3 and 4 selected,
    ''' whatever their order in SelectedRows, the result is selinicio 2, selfin 4 and a return value
    ''' of 3. Only the first and last entries are compared, so a non-contiguous selection gives a
    ''' range that spans the rows in between. With no selection, every value is 0.
    ''' </summary>
    Private Function SeleccionarDocumentos(ByVal objtt As DataGridView, ByVal endon As Int16) As Integer
        Dim a As Integer
        Dim b As Integer
        selinicio = 0
        selfin = 0
        seldonde = endon
        selmax = 0
        Dim total As Integer = objtt.Rows.GetRowCount(DataGridViewElementStates.Selected)
        If total > 0 Then
            a = CInt(objtt.SelectedRows(0).Index.ToString)
            b = CInt(objtt.SelectedRows(total - 1).Index.ToString)
            If b < a Then
                selinicio = b
                selfin = a
            Else
                selinicio = a
                selfin = b
            End If
            selmax = total
        End If
        Return selmax
    End Function

    ''' <summary>
    ''' Key and mouse releases both re-check the selection, so the payment button stays in step with
    ''' it however the rows were selected.
    ''' </summary>
    Private Sub dbfact_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dbfact.KeyUp
        If SeleccionarDocumentos(dbfact, 1) > 0 Then
            tlpagar.Enabled = True
        Else
            tlpagar.Enabled = False
        End If
    End Sub

    Private Sub dbfact_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dbfact.MouseUp
        If SeleccionarDocumentos(dbfact, 1) > 0 Then
            tlpagar.Enabled = True
        Else
            tlpagar.Enabled = False
        End If
    End Sub

    Private Sub ListadoDeProveedoresToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoDeProveedoresToolStripMenuItem.Click
        ' An empty supplier grid prints nothing.
        If db1.Rows.Count = 0 Then Exit Sub
        imprimirtodos(0, True)
    End Sub
    ''' <summary>
    ''' i = 0 prints the supplier list in db1 in landscape through reportesimple. i = 1 prints
    ''' dbfact in portrait through reporte_Propio. Any other value does nothing.
    ''' </summary>
    Private Sub imprimirRsimple(ByVal i As Int16)
        Dim pagina1 As New Drawing.Printing.PageSettings
        Dim Cuadro As New PrintDialog
        Dim Doc_a_Imprimir As New Drawing.Printing.PrintDocument
        ControladorImpresion.Usar(Doc_a_Imprimir)
        'Asignar las propiedades del cuadro de dialogo de impresion.
        Cuadro.UseEXDialog = True
        Dim respuestadialogo As DialogResult
        ' The page and item counters are reset here because the PrintPage handler only moves them
        ' forward.
        page1 = 1
        If i = 0 Then

            Try
                ItemsImpresos = 0
                ' maximoTotal holds the last row index, so the handler stops once ItemsImpresos
                ' reaches maximoTotal + 1.
                maximoTotal = db1.Rows.Count - 1
                Doc_a_Imprimir.DefaultPageSettings = pagina1
                Cuadro.Document = Doc_a_Imprimir
                respuestadialogo = Cuadro.ShowDialog()
                ' Orientation is set after the dialog closes but before Print, so it applies to
                ' the pages that are printed.
                Doc_a_Imprimir.DefaultPageSettings.Landscape = True
                If respuestadialogo = Windows.Forms.DialogResult.OK Then
                    ' The handler is attached only after OK. Each call builds a new PrintDocument,
                    ' so handlers do not pile up across jobs.
                    AddHandler Doc_a_Imprimir.PrintPage, AddressOf reportesimple
                    Doc_a_Imprimir.Print()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)

            End Try
        ElseIf i = 1 Then

            Try
                ItemsImpresos = 0
                maximoTotal = dbfact.Rows.Count - 1
                Doc_a_Imprimir.DefaultPageSettings = pagina1
                Cuadro.Document = Doc_a_Imprimir
                respuestadialogo = Cuadro.ShowDialog()
                Doc_a_Imprimir.DefaultPageSettings.Landscape = False
                If respuestadialogo = Windows.Forms.DialogResult.OK Then
                    AddHandler Doc_a_Imprimir.PrintPage, AddressOf reporte_Propio
                    Doc_a_Imprimir.Print()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Draws one page: the company header, the title and the column headings, then supplier rows
    ''' starting at ItemsImpresos until the bottom margin or the last row is reached. It sets
    ''' HasMorePages so the print system calls it again for the rest.
    ''' </summary>
    Private Sub reportesimple(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim Pfont10 As Font = New Font("Arial", 12, FontStyle.Bold)
        Dim Pfont7 As Font = New Font("Arial", 8, FontStyle.Bold)
        Dim yy, xx As Single

        Dim rectArea As Rectangle
        ' The header starts 70 units above and to the left of the margin bounds.
        yy = ev.MarginBounds.Top - 70
        xx = ev.MarginBounds.Left - 70

        Dim sf As New StringFormat
        Dim sb = New StringFormat(StringFormatFlags.NoClip)
        sb.Alignment = StringAlignment.Center
        sf.Alignment = StringAlignment.Far

        '' Cabecera del Papel
        If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Servicios\logo.jpg") Then
            ' The logo is drawn only if the file exists. Using releases the image file once it has
            ' been drawn.
            Using logo As Image = Image.FromFile(RGlobaL & Empfolder & "Servicios\logo.jpg")
                ev.Graphics.DrawImage(logo, ev.MarginBounds.Width + 70, yy, 100, 100)
            End Using
        End If

        ev.Graphics.DrawString(NombreEmpresa.ToString, Pfont10, Brushes.DarkBlue, xx, yy)
        yy += Pfont10.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(IDpais.ToString & " " & RifEmpresa.ToString, Pfont7, Brushes.Black, xx, yy)
        Pfont7 = New Font("Arial", 7, FontStyle.Regular)
        ev.Graphics.DrawString("Fecha " & main.lblfecaja.Text, Pfont7, Brushes.Black, ev.MarginBounds.Width + 60, yy, sf)
        yy += Pfont7.GetHeight(ev.Graphics) + 3
        ev.Graphics.DrawString(DirEmpresa.ToString, Pfont7, Brushes.Black, xx, yy)
        yy += Pfont7.GetHeight(ev.Graphics) + 2
        Pfont7 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Teléfonos: " & TelEmpresa.ToString, Pfont7, Brushes.Black, xx, yy)
        yy += Pfont7.GetHeight(ev.Graphics)
        ev.Graphics.DrawString("Pagina " & CStr(page1), Pfont7, Brushes.Black, ev.MarginBounds.Width + 60, yy, sf)


        yy += Pfont10.GetHeight(ev.Graphics) + 30
        rectArea = New Rectangle(xx, yy, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("Listado general de Distribuidores", Pfont10, Brushes.Blue, rectArea, sb)
        yy += Pfont10.GetHeight(ev.Graphics) + 10

        ' These x positions must match the positions used for each row in the loop below.
        ev.Graphics.DrawString("ID", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 20, yy)
        ev.Graphics.DrawString("Proveedor", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 70, yy)
        ev.Graphics.DrawString(IDpais.ToString, New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 310, yy)
        ev.Graphics.DrawString("Telefono", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 400, yy)
        ev.Graphics.DrawString("Correo", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 530, yy)
        ev.Graphics.DrawString("Dirección", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 700, yy)


        yy += 15

        Dim letra6 As New Font("Arial", 6, FontStyle.Regular)
        Dim letra7 As New Font("Arial", 7, FontStyle.Regular)
        ' The loop draws a row before it tests the condition, so every page prints at least one
        ' row. Each field is cut to a fixed length with Strings.Left. The email comes from column
        ' 6 and is printed before the address from column 4.
        Do
            ev.Graphics.DrawString(Strings.Left(db1.Item(0, ItemsImpresos).Value, 12), letra6, Brushes.Black, 20, yy) ' ID
            ev.Graphics.DrawString(Strings.Left(db1.Item(1, ItemsImpresos).Value, 50), letra6, Brushes.Black, 70, yy) ' proveedor
            ev.Graphics.DrawString(Strings.Left(db1.Item(2, ItemsImpresos).Value, 15), letra7, Brushes.Black, 310, yy) ' RIF
            ev.Graphics.DrawString(Strings.Left(db1.Item(3, ItemsImpresos).Value, 22), letra6, Brushes.Black, 400, yy) ' TELEFONO
            ev.Graphics.DrawString(Strings.Left(db1.Item(6, ItemsImpresos).Value, 30), letra6, Brushes.Black, 530, yy) ' CORREO 
            ev.Graphics.DrawString(Strings.Left(db1.Item(4, ItemsImpresos).Value, 120), letra6, Brushes.Black, 700, yy) ' dirección
            ItemsImpresos = ItemsImpresos + 1
            ' The line height comes from Pfont7, which by this point is Arial 8 regular.
            yy += Pfont7.GetHeight(ev.Graphics)
        Loop While ((yy < ev.MarginBounds.Bottom) And (ItemsImpresos < maximoTotal + 1))
        letra6.Dispose()
        letra7.Dispose()

        ' When every row is printed, ItemsImpresos is reset and the job ends. Otherwise the page
        ' number goes up and HasMorePages makes the next call continue from the current
        ' ItemsImpresos.
        If ItemsImpresos >= maximoTotal + 1 Then
            ''imprimir pie de pagina.
            yy += Pfont7.GetHeight(ev.Graphics)

            ' The footer is drawn below the bottom margin, in the area the rows never reach.
            ev.Graphics.DrawString("Sistemas DordaBex - Restaurant  Versión 1.0.49 - 23MR20 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", New Font("Arial", 6, FontStyle.Regular), Brushes.Black, xx, ev.MarginBounds.Bottom + 20)

            ItemsImpresos = 0
            ev.HasMorePages = False
        Else
            yy += Pfont7.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", Pfont7, Brushes.Black, xx, yy)

            yy += Pfont7.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Sistemas DordaBex - Restaurant  Versión 1.0.49 - 23MR20 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", New Font("Arial", 6, FontStyle.Regular), Brushes.Black, xx, ev.MarginBounds.Bottom + 20)

            page1 = page1 + 1
            ev.HasMorePages = True
        End If

    End Sub

End Class
