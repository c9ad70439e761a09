' Loads a client's collection payments into a grid, prints paged client listings, exports clients
' to a tab-separated text file, deletes a client and builds a combined debt-and-payment grid for
' printing. Queries go through the shared myCommand, myAdapter, myData and CoN: ConectaLe opens
' the connection and CN_Close closes it on each exit path. The printed listing spans several
' calls: a menu handler resets listadoUno, page1 and ItemsImpresos, Listados fills myData and sets
' maximoTotal, and Imprimirhacer then runs once per page. The code reads those values between
' pages and advances them as it goes.
Imports System.Data
Imports System.Data.Common
Imports MySql.Data
Imports System.ComponentModel.ComponentResourceManager
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class Clientes

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills DBPago with the 'COB' sales rows for client nido and document npedid. Returns True
    ''' only when rows were found and loaded. Returns False when the connection fails, no rows match
    ''' or the query throws.
    ''' </summary>
    Public Function iAbrir_CLP(ByVal nido As String, ByVal npedid As String) As Boolean
        ' Columns are created only when the grid has none. Rows.Clear also sits inside this block,
        ' so later calls add their rows after the ones already there.
        If DBPago.ColumnCount < 1 Then
            DBPago.Columns.Add(0, "Fecha")
            DBPago.Columns.Add(1, "Forma de Pago")
            ' The currency text in this header is fixed when the column is first created.
            DBPago.Columns.Add(2, "Total Pago " & Mone.ToString)
            DBPago.Columns.Add(3, "Documento #")
            DBPago.Columns.Add(4, "Hora")
            DBPago.Columns.Add(5, "Referencia")
            DBPago.Columns.Add(6, "Equipo")
            DBPago.Columns.Add(7, "Tipo")
            DBPago.Rows.Clear()
            DBPago.Columns(1).Width = 200
        End If
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then
            Return False
        End If
        myData = New DataTable
        myCommand.Connection = CoN
        ' myCommand is shared with other queries, so parameters left over from an earlier call are
        ' removed before @npedid is added.
        myCommand.Parameters.Clear()
        ' Val turns nido into a number, so a non-numeric id is sent as 0. The document number is
        ' bound as a parameter, and rows come back oldest first.
        myCommand.CommandText = "select fdate, fdetallepago, ftotal, fnumero, fequipo, ftipo, fhora, fdetallef from ventas where ftipo ='COB' and fclienteid='" & Val(nido) & "' and fnumero = @npedid Order By fdate asc;"
        myCommand.Parameters.AddWithValue("@npedid", npedid)
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            myCommand.Parameters.Clear()

            If myData.Rows.Count > 0 Then
                Dim fpagguayar As String
                For i = 0 To myData.Rows.Count - 1
                    ' fdetallef goes through Val and then Devolver_MediosdePago, and the result is
                    ' put in front of fdetallepago in the payment column.
                    fpagguayar = Devolver_MediosdePago(Val(myData.Rows(i).Item("fdetallef").ToString))
                    ' The grid order differs from the SELECT order: fhora goes to column 4, an
                    ' empty Referencia to column 5, then fequipo and ftipo. ftotal passes through
                    ' Reemplazardecimales and CDbl and is then formatted. For example, 1234.5
                    ' shows as 1,234.50 under a culture that uses a comma for thousands and a
                    ' period for decimals.
                    DBPago.Rows.Add(myData.Rows(i).Item("fdate").ToString, fpagguayar & " " & myData.Rows(i).Item("fdetallepago").ToString, Format(CDbl(Reemplazardecimales(myData.Rows(i).Item("ftotal").ToString)), "#,##0.00"), myData.Rows(i).Item("fnumero").ToString, myData.Rows(i).Item("fhora").ToString, "", myData.Rows(i).Item("fequipo").ToString, myData.Rows(i).Item("ftipo").ToString)
                Next
                CN_Close(CoN)
                ' The export button depends on the row count of dbg1, not on the DBPago rows just
                ' loaded.
                If dbg1.RowCount > 0 Then cmdexport.Enabled = True
                ' SumarHistoricos runs on both the found and not-found paths, but not when an
                ' exception is caught below.
                SumarHistoricos()
                Return True
            Else
                CN_Close(CoN)
                cmdexport.Enabled = False
                SumarHistoricos()
                Return False
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Opens the debt for manual editing. It runs only when no edit is pending (cmdsalvar
    ''' disabled), a client is loaded, the user answers Yes and the check passes.
    ''' </summary>
    Private Sub ModificaciónAvanzadaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ModificaciónAvanzadaToolStripMenuItem.Click
        Dim rspModif As Integer
        If cmdsalvar.Enabled = True Then Exit Sub
        If Val(lblidcl.Text) = 0 Then Exit Sub
        rspModif = MsgBox("¿Desea Realizar una modificación avanzada de la Deuda Total?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Clientes")
        ' 7 is the value MsgBox returns for No.
        If rspModif = 7 Then Exit Sub
        ' HRespA is cleared first so that a True left by an earlier check cannot let this edit
        ' through. The code continues only if HRespA is True after Seguro(5, "").
        HRespA = False
        Seguro(5, "")
        If HRespA = False Then Exit Sub
        ' The row-delete button is enabled only when db1 has rows to remove.
        If db1.Rows.Count > 0 Then cmdelimirafila.Enabled = True
        txtdeuda.ReadOnly = False
        clientes_block(False)
        cmdsalvar.Enabled = True
        cmdcancel.Enabled = True
        txtsearch.Enabled = False
        ' modiavanced, toton and Toacc = 1 mark the form's edit mode for the save and cancel logic
        ' that reads them.
        modiavanced = True
        toton = True
        Toacc = 1
        lblinforma.Text = "¡Modificar Cliente!"
        tab2.SelectTab(0)
        txtrif.Focus()
    End Sub
    Private Sub Cliente_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        txtsearch.Focus()
    End Sub
    ''' <summary>
    ''' If showing the group dialog throws, the form is closed, disposed and shown once more, and
    ''' this second attempt has no handler of its own.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Try
            grupos.Text = "Seleccionar grupo de clientes"
            grupos.ShowDialog()
        Catch ex As Exception
            grupos.Close()
            grupos.Dispose()
            grupos.Text = "Seleccionar grupo de clientes"
            grupos.ShowDialog()
        End Try
    End Sub
    ''' <summary>
    ''' page1 and ItemsImpresos must start at 1 and 0 here, because Imprimirhacer carries them from
    ''' page to page.
    ''' </summary>
    Private Sub ListadoDeClientesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ListadoDeClientesToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        listadoUno = "Todos"
        page1 = 1
        ItemsImpresos = 0
        Call Listados(0)
    End Sub
    ''' <summary>
    ''' h selects the list: 0 for all clients and 1 for clients with cdeuda above zero, both sorted
    ''' by name. Any other value leaves the command text from the previous query in place.
    ''' </summary>
    Private Sub Listados(h As Short)
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Exit Sub
        myData = New DataTable
        myCommand.Connection = CoN
        If h = 0 Then myCommand.CommandText = "select Cid, crif, cnombre, cdireccion, ctelefono, cdeuda, cpagado, ciafavor, cigrupo FROM clientes order by cnombre asc;"
        If h = 1 Then myCommand.CommandText = "select Cid, crif, cnombre, cdireccion, ctelefono, cdeuda, cpagado, ciafavor, cigrupo FROM clientes where cdeuda > 0 order by cnombre asc;"

        myAdapter.SelectCommand = myCommand
        Try
            myAdapter.Fill(myData)
            ' With no rows, the method reports the fact and leaves. The Finally block still closes
            ' the connection.
            If myData.Rows.Count = 0 Then
                MsgBox("¡No existen registros para imprimir este listado")
                Exit Sub
            End If
            ' maximoTotal holds the last row index. Imprimirhacer stops once ItemsImpresos passes
            ' it.
            maximoTotal = myData.Rows.Count - 1

            Dim pkDefaultSettings As New Printing.PageSettings
            Dim ppvPrintPreview As New PrintPreviewDialog
            Dim pdPrintDialog As New PrintDialog
            Dim pdPrintRecord As New Printing.PrintDocument
            ControladorImpresion.Usar(pdPrintRecord)

            pdPrintDialog.UseEXDialog = True

            Try
                pdPrintRecord.DefaultPageSettings = pkDefaultSettings
                pdPrintDialog.Document = pdPrintRecord
                Dim Result As DialogResult

                ' Only an OK from the print dialog leads to printing. A cancel just closes the
                ' connection.
                Result = pdPrintDialog.ShowDialog()
                If Result = DialogResult.OK Then
                    ' Both branches attach the same page handler. The two lists differ only by
                    ' their query and the listadoUno title.
                    If h = 1 Then
                        AddHandler pdPrintRecord.PrintPage, New Printing.PrintPageEventHandler(AddressOf Imprimirhacer)
                    Else
                        AddHandler pdPrintRecord.PrintPage, New Printing.PrintPageEventHandler(AddressOf Imprimirhacer)
                    End If

                    ' Print raises PrintPage again for as long as Imprimirhacer sets HasMorePages
                    ' to True.
                    pdPrintRecord.Print()
                End If

                CN_Close(CoN)
            Catch ex As Exception
                ' Print errors are shown to the user and not rethrown, so the outer Finally still
                ' closes the connection.
                MsgBox("Ha ocurrido un error al imprimir", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, _
                      "Error de impresora")
            End Try

        Catch ex As Exception
            CN_Close(CoN)
        Finally
            CN_Close(CoN)
        End Try
    End Sub

    ''' <summary>
    ''' Draws one page: the company header, the column titles and as many client rows as fit. It
    ''' uses ItemsImpresos to know where the previous page stopped.
    ''' </summary>
    Private Sub Imprimirhacer(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim fuent As New Font("Arial", 12, FontStyle.Bold)
        Dim fuentdetalle As New Font("Arial", 8, FontStyle.Bold)

        Dim myRect As New Rectangle
        Dim yPos As Single = 0
        ' Despite its name, leftMargin is the vertical start, 70 units above the top margin.
        ' leftMAo is the horizontal start, 70 units left of the left margin.
        Dim leftMargin As Single = ev.MarginBounds.Top - 70
        Dim leftMAo As Single = ev.MarginBounds.Left - 70
        Dim myRight As New StringFormat
        Dim myFormatCenter As StringFormat
        myFormatCenter = New StringFormat(StringFormatFlags.NoClip)
        myFormatCenter.Alignment = StringAlignment.Center

        Dim myLeft As New StringFormat(StringFormatFlags.NoClip)
        myLeft.Alignment = StringAlignment.Near

        myRight.Alignment = StringAlignment.Far

        ''  SE IMPRIME EMPRESA

        If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Servicios\logo.jpg") Then
            Using logo As Image = Image.FromFile(RGlobaL & Empfolder & "Servicios\logo.jpg")
                ev.Graphics.DrawImage(logo, ev.MarginBounds.Width + 70, leftMargin, 100, 100)
            End Using
        End If

        ev.Graphics.DrawString(NombreEmpresa.ToString, fuent, Brushes.DarkBlue, leftMAo, leftMargin)

        yPos = leftMargin + (fuent.GetHeight(ev.Graphics))
        ev.Graphics.DrawString(IDpais.ToString & " " & RifEmpresa.ToString, fuentdetalle, Brushes.Black, leftMAo, yPos)

        fuentdetalle = New Font("Arial", 7, FontStyle.Regular)
        ev.Graphics.DrawString("Fecha " & main.lblfecaja.Text, fuentdetalle, Brushes.Black, ev.MarginBounds.Width + 60, yPos, myRight)

        yPos += (fuentdetalle.GetHeight(ev.Graphics)) + 3

        ev.Graphics.DrawString(DirEmpresa.ToString, fuentdetalle, Brushes.Black, leftMAo, yPos)

        yPos += fuentdetalle.GetHeight(ev.Graphics) + 2


        fuentdetalle = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Teléfonos: " & TelEmpresa.ToString, fuentdetalle, Brushes.Black, leftMAo, yPos)
        yPos += fuentdetalle.GetHeight(ev.Graphics)
        ' The page number comes from page1, which grows by one each time another page is
        ' requested.
        ev.Graphics.DrawString("Pagina " & page1, fuentdetalle, Brushes.Black, ev.MarginBounds.Width + 60, yPos, myRight)

        yPos += fuent.GetHeight(ev.Graphics) + 30
        myRect = New Rectangle(leftMAo, yPos, ev.MarginBounds.Width + 160, 20)

        ev.Graphics.DrawString("LISTADO DE CLIENTES  (" & UCase(listadoUno) & ")  " & main.lblfecaja.Text, fuent, Brushes.Blue, myRect, myFormatCenter)
        yPos += fuent.GetHeight(ev.Graphics) + 10
        fuentdetalle = New Font("Arial", 7, FontStyle.Bold)

        ' Code is right-aligned so it ends at left+60. Name starts at +80, the ID at +330 and the
        ' phone at +430. The three amounts are right-aligned at the margin width, +80 and +160.
        ev.Graphics.DrawString("Codigo", fuentdetalle, Brushes.Black, (leftMAo + 60), yPos, myRight)
        ev.Graphics.DrawString("Nombre", fuentdetalle, Brushes.Black, (leftMAo + 80), yPos)
        ev.Graphics.DrawString(IDpais.ToString & " ", fuentdetalle, Brushes.Black, (leftMAo + 330), yPos)
        ev.Graphics.DrawString("Telefono", fuentdetalle, Brushes.Black, (leftMAo + 430), yPos)

        ev.Graphics.DrawString("A favor " & Mone.ToString, fuentdetalle, Brushes.Black, ev.MarginBounds.Width, yPos, myRight)
        ev.Graphics.DrawString("Pagado " & Mone.ToString, fuentdetalle, Brushes.Black, ev.MarginBounds.Width + 80, yPos, myRight)
        ev.Graphics.DrawString("Deuda " & Mone.ToString, fuentdetalle, Brushes.Black, ev.MarginBounds.Width + 160, yPos, myRight)

        yPos += (fuentdetalle.GetHeight(ev.Graphics)) + 5

        ' A Do...Loop While runs its body before testing, so each page prints at least one row
        ' even when yPos is already near the bottom.
        Do

            ev.Graphics.DrawString(myData.Rows(ItemsImpresos).Item("cid").ToString, fuentdetalle, Brushes.Black, (leftMAo + 60), yPos, myRight)

            ' The name is drawn inside a 240-wide, one-line rectangle, so long names are cut at
            ' that width.
            Dim reg04 As New Rectangle(leftMAo + 80, yPos, 240, fuentdetalle.GetHeight(ev.Graphics))
            ev.Graphics.DrawString(myData.Rows(ItemsImpresos).Item("cnombre").ToString, fuentdetalle, Brushes.Black, reg04, myLeft)
            ev.Graphics.DrawString(myData.Rows(ItemsImpresos).Item("crif").ToString, fuentdetalle, Brushes.Black, leftMAo + 330, yPos)

            ' Only the first 18 characters of the phone are printed.
            ev.Graphics.DrawString(Strings.Left(myData.Rows(ItemsImpresos).Item("ctelefono").ToString, 18), fuentdetalle, Brushes.Black, leftMAo + 430, yPos)

            ' Amounts are rounded to decTot decimals. With decTot = 2, 10.456 prints as 10.46.
            ev.Graphics.DrawString(Math.Round(CDbl(Reemplazardecimales(myData.Rows(ItemsImpresos).Item("ciafavor").ToString)), decTot), fuentdetalle, Brushes.Black, ev.MarginBounds.Width, yPos, myRight)
            ev.Graphics.DrawString(Math.Round(CDbl(Reemplazardecimales(myData.Rows(ItemsImpresos).Item("cpagado").ToString)), decTot), fuentdetalle, Brushes.Black, ev.MarginBounds.Width + 80, yPos, myRight)
            ev.Graphics.DrawString(Math.Round(CDbl(Reemplazardecimales(myData.Rows(ItemsImpresos).Item("cdeuda").ToString)), decTot), fuentdetalle, Brushes.Black, ev.MarginBounds.Width + 160, yPos, myRight)



            ItemsImpresos += 1
            yPos = yPos + (fuentdetalle.GetHeight(ev.Graphics))
        Loop While (yPos < ev.MarginBounds.Bottom) AndAlso (ItemsImpresos < maximoTotal + 1)

        ' With 5 rows, maximoTotal is 4 and the list ends once ItemsImpresos reaches 5. Until
        ' then, the Else branch asks for another page.
        If ItemsImpresos >= maximoTotal + 1 Then
            yPos += (fuentdetalle.GetHeight(ev.Graphics)) + 5
            ev.Graphics.DrawString("Total Deuda " & Mone.ToString, (New Font("Arial", 12, FontStyle.Regular)), Brushes.Black, ev.MarginBounds.Width + 160, yPos, myRight)
            yPos += (fuentdetalle.GetHeight(ev.Graphics)) + 5
            ' The printed total is the sum of the debt of the listed rows.
            Dim totDeuda As Double = 0
            ' The total covers every row in myData, not only the rows on this last page.
            For k As Integer = 0 To maximoTotal
                totDeuda += CDbl(Reemplazardecimales(myData.Rows(k).Item("cdeuda").ToString))
            Next
            ev.Graphics.DrawString(Math.Round(totDeuda, decTot).ToString, (New Font("Arial", 12, FontStyle.Bold)), Brushes.Black, ev.MarginBounds.Width + 160, yPos, myRight)
            yPos += (fuentdetalle.GetHeight(ev.Graphics)) + 10
            ' The footer is drawn 20 units below the bottom margin, outside the area the row loop
            ' fills.
            ev.Graphics.DrawString("Sistemas DordaBex - Restaurant  Versión 1.0.49 - 23MR20 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.software-rest.example", (New Font("Arial", 6, FontStyle.Regular)), Brushes.Black, leftMAo, ev.MarginBounds.Bottom + 20)

            ' Resetting ItemsImpresos lets a later print start again from the first row.
            ItemsImpresos = 0
            ev.HasMorePages = False
        Else
            yPos += (fuentdetalle.GetHeight(ev.Graphics))
            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", fuentdetalle, Brushes.Black, leftMAo, yPos)
            yPos += (fuentdetalle.GetHeight(ev.Graphics))
            ev.Graphics.DrawString("Sistemas DordaBex - Restaurant  Versión 1.0.49 - 23MR20 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.software-rest.example", (New Font("Arial", 6, FontStyle.Regular)), Brushes.Black, leftMAo, ev.MarginBounds.Bottom + 20)

            ' Raising page1 here gives the next PrintPage call the right page number.
            page1 += 1
            ev.HasMorePages = True   ' esta es la instruccion que dispara de nuevo el evento "pint page"

        End If
    End Sub
    ''' <summary>
    ''' Writes all clients, sorted by name, as a header block followed by tab-separated lines into
    ''' nfile. The target is opened in Output mode, so an existing file is overwritten.
    ''' </summary>
    Private Sub ListaExporta(ByVal nfile As String)
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Exit Sub
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select Cid, crif, cnombre, cdireccion, ctelefono, cdeuda, cpagado, ciafavor, cigrupo FROM clientes order by cnombre asc;"

        myAdapter.SelectCommand = myCommand
        Try
            myAdapter.Fill(myData)
            If myData.Rows.Count > 0 Then
                Try
                    ' File number 1 is fixed, so this code assumes no other file is open under
                    ' that number.
                    FileOpen(1, nfile, OpenMode.Output)
                    PrintLine(1, NombreEmpresa.ToString)
                    PrintLine(1, RifEmpresa.ToString)

                    ' PrintLine adds its own line end after vbNewLine, so each of these calls
                    ' leaves two line breaks.
                    PrintLine(1, vbNewLine)
                    PrintLine(1, "Listado General de Clientes")

                    PrintLine(1, vbNewLine)
                    PrintLine(1, "Codigo " & vbTab & "Nombre" & vbTab & IDpais.ToString & vbTab & "Telefono" & vbTab & "Dirección" & vbTab & "A favor" & vbTab & "Pagado" & vbTab & "Total deuda")
                    For i = 0 To myData.Rows.Count - 1
                        ' Amounts are written as stored, without Reemplazardecimales or rounding,
                        ' unlike the printed list.
                        PrintLine(1, myData.Rows(i).Item("cid").ToString & vbTab & myData.Rows(i).Item("cnombre").ToString & vbTab & myData.Rows(i).Item("crif").ToString & vbTab & myData.Rows(i).Item("ctelefono").ToString & vbTab & myData.Rows(i).Item("cdireccion").ToString & vbTab & myData.Rows(i).Item("ciafavor").ToString & vbTab & myData.Rows(i).Item("cpagado").ToString & vbTab & myData.Rows(i).Item("cdeuda").ToString)
                    Next
                    FileClose(1)
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Catch ex As Exception
                    ' A failure while writing is logged through Errores_locales and shown to the
                    ' user. The Finally block still closes file 1.
                    Errores_locales(Err.Number, ex.Message, "Exportar informe desde Clientes")
                    MsgBox("¡Imposible exportar información!", MsgBoxStyle.Exclamation, "Exportar")
                Finally
                    FileClose(1)
                End Try
            End If

            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        Finally
            CN_Close(CoN)
        End Try
    End Sub
    Private Sub SoloDeudoresToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SoloDeudoresToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        listadoUno = "Solo deudores"
        page1 = 1
        ItemsImpresos = 0
        Call Listados(1)
    End Sub
    ''' <summary>
    ''' Deletes the loaded client only when no edit is pending, the debt and credit are not above
    ''' zero, the user confirms and the Seguro(47) check sets HRespA.
    ''' </summary>
    Private Sub EliminarClienteToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EliminarClienteToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If Val(lblidcl.Text) = 0 Then Exit Sub
        Dim msgrespt As String
        ' Comparing the text boxes with 0 converts their text to numbers, so a positive value in
        ' either one blocks the delete.
        If txtdeuda.Text > 0 Or txtafavor.Text > 0 Then
            MsgBox("¡No Puede Eliminar un Cliente con Deuda o Saldo a Favor!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Inconsistencia de Datos")
            Exit Sub
        End If
        tab2.SelectTab(0)
        ' 4 + 32 asks a Yes/No question with the question icon. The name is cut to 30 characters
        ' for the prompt, and a reply of 7 (No) cancels.
        msgrespt = MsgBox("¿Desea Eliminar este Cliente?" & vbNewLine & "#" & lblidcl.Text & ", " & Strings.Left(txtnombre.Text, 30) & "...", 4 + 32, "Eliminar Cliente")
        If msgrespt = 7 Then Exit Sub
        HRespA = False
        Seguro(47, "")
        If HRespA = True Then
            ' CrearVarios runs the DELETE and reports success as a Boolean. On success,
            ' mi_cargaClientes(False) reloads the client list.
            If (CrearVarios("DELETE FROM clientes where cid ='" & Val(lblidcl.Text) & "'")) Then
                MsgBox("¡Cliente Eliminado Satisfactoriamente!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Eliminación de clientes")
                mi_cargaClientes(False)
            Else
                MsgBox("¡Petición no realizada!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Error al Eliminar")
            End If

        End If
    End Sub
    ''' <summary>
    ''' Prints the current client's statement. integral_pag_deuda must run first, because
    ''' maximoTotal is read from the rows it builds in dbcontrolintegral.
    ''' </summary>
    Private Sub ClienteActualToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ClienteActualToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If Val(lblidcl.Text) = 0 Then Exit Sub
        page1 = 1
        ItemsImpresos = 0
        Call integral_pag_deuda()
        maximoTotal = dbcontrolintegral.Rows.Count - 1
        Call ImprimirOrdenes(0)
    End Sub
    ''' <summary>
    ''' Rebuilds dbcontrolintegral with nine columns. It copies the first eight cells of each db1
    ''' row and then adds one row per DBPago payment.
    ''' </summary>
    Public Sub integral_pag_deuda()
        dbcontrolintegral.Rows.Clear()
        dbcontrolintegral.Columns.Clear()
        dbcontrolintegral.Columns.Add(0, "add")
        dbcontrolintegral.Columns.Add(1, "add")
        dbcontrolintegral.Columns.Add(2, "add")
        dbcontrolintegral.Columns.Add(3, "add")
        dbcontrolintegral.Columns.Add(4, "add")
        dbcontrolintegral.Columns.Add(5, "add")
        dbcontrolintegral.Columns.Add(6, "add")
        dbcontrolintegral.Columns.Add(7, "add")
        dbcontrolintegral.Columns.Add(8, "add")
        For i = 0 To db1.Rows.Count - 1
            dbcontrolintegral.Rows.Add(db1.Item(0, i).Value, db1.Item(1, i).Value, db1.Item(2, i).Value, db1.Item(3, i).Value, db1.Item(4, i).Value, db1.Item(5, i).Value, db1.Item(6, i).Value, db1.Item(7, i).Value)
        Next
        ''  Solo impresion 
        For i = 0 To DBPago.Rows.Count - 1
            ' Each payment row has 0 as the first value, the document number and date next, "**
            ' Pago" as a marker, the payment description, two zeros and the paid total in the
            ' eighth column.
            dbcontrolintegral.Rows.Add(0, DBPago.Item(3, i).Value, DBPago.Item(0, i).Value, "** Pago", DBPago.Item(1, i).Value, 0, 0, DBPago.Item(2, i).Value)
        Next
        ' Only the sort arrow is set, and the rows stay in the order they were added.
        dbcontrolintegral.Columns(1).HeaderCell.SortGlyphDirection = SortOrder.Ascending
    End Sub
End Class
