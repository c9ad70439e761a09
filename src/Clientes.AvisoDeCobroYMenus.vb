' Builds the client collection notice ("aviso de cobro") and handles the client form's menu,
' toolbar, movement-period and export controls. Imprime_Aviso is a PrintPage handler that draws
' one page per call from the rows of dbcontrolintegral. Between calls it keeps its place in three
' form fields: ItemsImpresos (next row to print), maximoTotal (last row index) and page1 (page
' number for the title). AvisoDeCobroToolStripMenuItem_Click must reset ItemsImpresos, fill the
' grid and set maximoTotal before printing starts. Most menu handlers exit while cmdsalvar is
' enabled, and toolbar buttons forward to menu items through PerformClick so they share those
' guards.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Partial Public Class Clientes
    Inherits System.Windows.Forms.Form

#Region "Imprimir Aviso de Cobro"
    ''' <summary>
    ''' Draws one printed page and tells the print engine whether another page follows. The page has
    ''' a client header, the document table continued from row ItemsImpresos, and then either the
    ''' grand total or a continuation note. The vertical position boundsF grows after each line
    ''' drawn. Both boundsF and lBounds start 70 units above and left of the margin rectangle, so
    ''' content begins outside the nominal margins.
    ''' </summary>
    Private Sub Imprime_Aviso(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        '' Pruebas Visuales' ''
        Dim tfont As New Font("Arial", 12, FontStyle.Bold)
        Dim fBold As New Font("Arial", 8, FontStyle.Bold)
        Dim fRegular As New Font("Arial", 8, FontStyle.Regular)
        Dim font As Font = fBold
        ' boundsF is the running vertical cursor and lBounds the fixed left edge that every x
        ' position is offset from.
        Dim boundsF As Single
        Dim lBounds As Single
        boundsF = ev.MarginBounds.Top - 70
        lBounds = ev.MarginBounds.Left - 70
        Dim objet As Rectangle                                  '' Objetos recibidos conjunto de valores de control altura - ancho'
        'inicio desplazamiento 
        Dim objeto As Rectangle                                  '' Objetos recibidos conjunto de valores de control altura - ancho'
        ' sformat is right-aligned, so labels and amounts drawn with it end at the given x. sf
        ' centres titles inside their rectangle.
        Dim sformat As StringFormat = New StringFormat()
        Dim sf As StringFormat = New StringFormat(StringFormatFlags.NoClip)
        sf.Alignment = StringAlignment.Center
        sformat.Alignment = StringAlignment.Far
        Dim vfactur As New Facturacion 'Variable para usar fun

        ' TituloReportes draws the report heading for page page1 and returns the vertical position
        ' below it. The 10 adds a gap before the "AVISO DE COBRO" title.
        boundsF = vfactur.TituloReportes(ev, boundsF, lBounds, Me.page1) + 10
        objet = New Rectangle(lBounds, boundsF, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("AVISO DE COBRO", tfont, Brushes.Blue, objet, sf)

        boundsF += tfont.GetHeight(ev.Graphics) + 10
        ' Gray divider at x+155, 145 units tall. It runs between the right-aligned labels, which
        ' end at x+150, and the values, which start at x+160.
        ev.Graphics.DrawLine(Pens.Gray, lBounds + 155, boundsF, lBounds + 155, boundsF + 145)

        font = fBold
        ev.Graphics.DrawString("ID Cliente:", font, Brushes.Gray, lBounds + 150, boundsF, sformat)
        font = fRegular
        ev.Graphics.DrawString(UCase(Me.lblidcl.Text), font, Brushes.Black, lBounds + 160, boundsF)
        boundsF += font.GetHeight(ev.Graphics) + 2
        font = fBold
        ' Label text for the tax-id row comes from modMaster.IDpais, so it follows whatever that
        ' setting holds.
        ev.Graphics.DrawString(modMaster.IDpais.ToString & " Cliente:", font, Brushes.Gray, lBounds + 150, boundsF, sformat)
        font = fRegular
        ev.Graphics.DrawString(UCase(Me.txtrif.Text), font, Brushes.Black, lBounds + 160, boundsF)
        boundsF += font.GetHeight(ev.Graphics) + 2
        font = fBold
        ev.Graphics.DrawString("Nombre del Cliente:", font, Brushes.Gray, lBounds + 150, boundsF, sformat)
        font = fRegular
        ev.Graphics.DrawString(UCase(Me.txtnombre.Text), font, Brushes.Black, lBounds + 160, boundsF)
        boundsF += font.GetHeight(ev.Graphics) + 2
        font = fBold
        ev.Graphics.DrawString("Dirección:", font, Brushes.Gray, lBounds + 150, boundsF, sformat)
        font = fRegular
        ' The address is drawn inside a rectangle two lines tall so that long text wraps. The
        ' cursor then moves down by two line heights instead of one.
        objeto = New Rectangle(lBounds + 160, boundsF, ev.MarginBounds.Width - lBounds, font.GetHeight(ev.Graphics) * 2)
        ev.Graphics.DrawString(UCase(Me.txtdir.Text), font, Brushes.Black, objeto)
        boundsF += (font.GetHeight(ev.Graphics) * 2) + 2
        font = fBold
        ev.Graphics.DrawString("Telefono:", font, Brushes.Gray, lBounds + 150, boundsF, sformat)
        font = fRegular
        ev.Graphics.DrawString(UCase(Me.txttel.Text), font, Brushes.Black, lBounds + 160, boundsF)
        boundsF += font.GetHeight(ev.Graphics) + 2
        font = fBold
        ev.Graphics.DrawString("Correo E:", font, Brushes.Gray, lBounds + 150, boundsF, sformat)
        font = fRegular
        ev.Graphics.DrawString(UCase(Me.txtemail.Text), font, Brushes.Black, lBounds + 160, boundsF)
        boundsF += font.GetHeight(ev.Graphics) + 2
        font = fBold
        ev.Graphics.DrawString("Grupo de Cliente:", font, Brushes.Gray, lBounds + 150, boundsF, sformat)
        font = fRegular
        Dim line As String
        ' An empty group id prints "SIN GRUPO" (UCase applies). Otherwise id and name are joined
        ' with a dash, for example "3-MAYORISTAS".
        If Me.txtidgrupo.Text = "" Then
            line = "Sin grupo"
        Else
            line = Me.txtidgrupo.Text & "-" & Me.txtgrupo.Text
        End If
        ev.Graphics.DrawString(UCase(line), font, Brushes.Black, lBounds + 160, boundsF)
        boundsF += font.GetHeight(ev.Graphics) + 2
        font = fBold
        ev.Graphics.DrawString("Vendedor Asignado:", font, Brushes.Gray, lBounds + 150, boundsF, sformat)
        font = fRegular
        ' The test is on the vendor name field, but the printed value joins the vendor id and
        ' name.
        If Me.txtvenden.Text = "" Then
            line = "No asignado"
        Else
            line = Me.txtidvende.Text & "-" & Me.txtvenden.Text
        End If
        ev.Graphics.DrawString(UCase(line), font, Brushes.Black, lBounds + 160, boundsF)
        boundsF += font.GetHeight(ev.Graphics) + 2
        font = fBold
        ev.Graphics.DrawString("Responsable:", font, Brushes.Gray, lBounds + 150, boundsF, sformat)
        font = fRegular
        ev.Graphics.DrawString(UCase(Me.txtobserva.Text), font, Brushes.Black, lBounds + 160, boundsF)
        boundsF += font.GetHeight(ev.Graphics) + 2
        objet = New Rectangle(lBounds, boundsF, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("Detalles de Documentos", tfont, Brushes.Blue, objet, sf)
        boundsF += tfont.GetHeight(ev.Graphics) + 10

        ' Column headers for the document table. The three amount headers are right-aligned and
        ' include the currency from Mone.
        font = fBold
        ev.Graphics.DrawString("Doc.", font, Brushes.Black, lBounds, boundsF)
        ev.Graphics.DrawString("Emitido", font, Brushes.Black, lBounds + 100, boundsF)
        ev.Graphics.DrawString("Vence", font, Brushes.Black, lBounds + 200, boundsF)
        ev.Graphics.DrawString("Tipo", font, Brushes.Black, lBounds + 300, boundsF)
        ev.Graphics.DrawString("Total Doc " & Mone.ToString, font, Brushes.Black, ev.MarginBounds.Width, boundsF, sformat)
        ev.Graphics.DrawString("A favor " & Mone.ToString, font, Brushes.Black, ev.MarginBounds.Width + 80, boundsF, sformat)
        ev.Graphics.DrawString("Pagado " & Mone.ToString, font, Brushes.Black, ev.MarginBounds.Width + 160, boundsF, sformat)
        boundsF += font.GetHeight(ev.Graphics) + 5
        ' Rows are printed only while ItemsImpresos has not passed the last index. With an empty
        ' grid, maximoTotal is -1 and 0 <= -1 is false, so the table is skipped and the total is
        ' printed directly.
        If ItemsImpresos <= maximoTotal Then
        ' Do...Loop Until checks after drawing, so each page that enters the loop prints at least
        ' one row. The bottom margin is tested only after a row is placed.
        Do
            font = fRegular
            ' Grid columns 1–3 are cut to 10, 80 and 18 characters so they stay inside their
            ' 100-unit column slots.
            ev.Graphics.DrawString(Strings.Left(dbcontrolintegral.Item(1, ItemsImpresos).Value, 10), font, Brushes.Black, lBounds, boundsF)
            ev.Graphics.DrawString(Strings.Left(dbcontrolintegral.Item(2, ItemsImpresos).Value, 80), font, Brushes.Black, lBounds + 100, boundsF)
            ev.Graphics.DrawString(Strings.Left(dbcontrolintegral.Item(3, ItemsImpresos).Value, 18), font, Brushes.Black, lBounds + 200, boundsF)
            ev.Graphics.DrawString(dbcontrolintegral.Item(4, ItemsImpresos).Value, font, Brushes.Black, lBounds + 300, boundsF)
            ev.Graphics.DrawString(My_Formati(dbcontrolintegral.Item(5, ItemsImpresos).Value, decRen, 1), font, Brushes.Black, ev.MarginBounds.Width - 50, boundsF, sformat)
            ev.Graphics.DrawString(My_Formati(dbcontrolintegral.Item(6, ItemsImpresos).Value, decRen, 1), font, Brushes.Black, ev.MarginBounds.Width + 50, boundsF, sformat)
            ' A document whose column 3 text starts with "*" shows its column 7 value in the paid
            ' column. Any other document prints 0 there.
            If Strings.Left(dbcontrolintegral.Item(3, ItemsImpresos).Value, 1) = "*" Then

                ev.Graphics.DrawString(My_Formati(dbcontrolintegral.Item(7, ItemsImpresos).Value, decRen, 1), font, Brushes.Black, ev.MarginBounds.Width + 150, boundsF, sformat)

            Else
                ev.Graphics.DrawString(0, font, Brushes.Black, ev.MarginBounds.Width + 150, boundsF, sformat)
            End If


            ' Advancing ItemsImpresos here is what lets the next PrintPage call resume at the
            ' first unprinted row.
            ItemsImpresos += 1
            boundsF += font.GetHeight(ev.Graphics)
        Loop Until boundsF >= ev.MarginBounds.Bottom Or ItemsImpresos >= maximoTotal + 1
        End If
        ' Example with 3 rows, where maximoTotal = 2. If all fit, the loop exits with
        ' ItemsImpresos = 3; since 3 > 2, the total is printed and printing ends. If the page
        ' filled after row 1, ItemsImpresos = 2 and 2 > 2 is false, so a continuation page follows
        ' and starts at row 2.
        If ItemsImpresos > maximoTotal Then
            boundsF += font.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Aviso de Cobro Total por " & Mone.ToString & "      " & My_Formati(Me.txtdeuda.Text, decRen, 1), New Font("Arial", 12, FontStyle.Bold), Brushes.Black, ev.MarginBounds.Width + 150, boundsF, sformat)
            boundsF += font.GetHeight(ev.Graphics) + 10
            ev.Graphics.DrawString("Sistemas DordaBex - Restaurant  Versión 1.0.49 - 23MR20 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.software-comercial.example", New Font("Arial", 6, FontStyle.Regular), Brushes.Black, lBounds, ev.MarginBounds.Bottom + 20)
            ' Resetting to 0 means the next print job starts at the first row again.
            ItemsImpresos = 0
            ev.HasMorePages = False
        Else
            boundsF += font.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", font, Brushes.Black, lBounds, boundsF)

            boundsF += font.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Sistemas DordaBex - Restaurant  Versión 1.0.49 - 23MR20 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.software-comercial.example", New Font("Arial", 6, FontStyle.Regular), Brushes.Black, lBounds, ev.MarginBounds.Bottom + 20)
            ' page1 is incremented before HasMorePages = True so the next page's title gets the
            ' new page number.
            Me.page1 += 1
            ev.HasMorePages = True

        End If
        tfont.Dispose()
        fBold.Dispose()
        fRegular.Dispose()

    End Sub
    ''' <summary>
    ''' Prints the collection notice for the loaded client. It does nothing while the save button is
    ''' enabled or when the client id label parses to 0. It resets the row cursor, fills
    ''' dbcontrolintegral through integral_pag_deuda, and sets maximoTotal to the last row index
    ''' (Rows.Count - 1) before calling ImprimirOrdenes(1).
    ''' </summary>
    Private Sub AvisoDeCobroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AvisoDeCobroToolStripMenuItem.Click
        If Me.cmdsalvar.Enabled = True Then
            Exit Sub
        End If
        If Val(Me.lblidcl.Text) = 0 Then
            Exit Sub
        End If
        'solicitemos saber si la informacion del Cliente se ha cargado ya que podriamos tener uno no valido
        'cargamos los datos en el listado --- Llamado a procedimiento
        ItemsImpresos = 0
        Me.integral_pag_deuda()
        'Ahora mandamos a imprimir 
        Me.maximoTotal = Me.dbcontrolintegral.Rows.Count - 1
        Me.ImprimirOrdenes(1)
    End Sub
#End Region
    ''' <summary>
    ''' Exports the client list to a path chosen in a save dialog, offering .xls or tab-delimited
    ''' .txt. Any exception from the dialog or ListaExporta is shown as an exclamation message box
    ''' rather than propagated.
    ''' </summary>
    Private Sub ExportarListadoDeClientesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarListadoDeClientesToolStripMenuItem.Click
        If Me.cmdsalvar.Enabled = True Then
            Exit Sub
        End If
        Dim Ruta As New SaveFileDialog
        Ruta.Title = "Exportar Informe "
        Ruta.Filter = "Archivo de Excel (*.xls) |*.xls| " & "Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If Ruta.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.ListaExporta(Ruta.FileName)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, 48 + 0, "Exportar")
        End Try
    End Sub
    ''''nuevo rango de deudas a Cliente
    Private Sub CrearNotaDeDebitoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CrearNotaDeDebitoToolStripMenuItem.Click
        If Me.cmdsalvar.Enabled = True Then
            Exit Sub
        End If
        If Val(Me.lblidcl.Text) = 0 Then
            Exit Sub
        End If
        ' Asks for confirmation before continuing. A "No" answer ends the handler.
        Dim rspm As Integer = MsgBox("¿Desea Agregar una Nota de Debito a este Cliente?", vbQuestion + vbYesNo, "Nueva Deuda")
        If rspm = vbNo Then
            Exit Sub
        End If
        '' Bloqueo Clave alta seguridad
        HRespA = False
        Call Seguro(68, "Crear Nota de Credito a Cliente " & Me.txtnombre.Text & " - " & Me.txtrif.Text)

        If HRespA = False Then
            Exit Sub
        End If
        'Inicio Carga
        Ndebito.lblidcl.Text = Me.lblidcl.Text
        Ndebito.txtnombre.Text = Me.txtnombre.Text
        Ndebito.txtrif.Text = Me.txtrif.Text

        Ndebito.ShowDialog()
    End Sub
    Private Sub BuscarPorListadosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuscarPorListadosToolStripMenuItem.Click
        If Me.cmdsalvar.Enabled = True Then
            Exit Sub
        End If
        ' Sets the checkbox caption on the list form before opening it modally.
        listaClientes.chkopcion.Text = "Agregar Resultados a Clientes"

        listaClientes.ShowDialog()

    End Sub
    'elegir un vendedior a Cliente actual
    Private Sub btnvende_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnvende.Click
        ' Unlike the other handlers, vendor selection runs only while the save button is enabled.
        If Me.cmdsalvar.Enabled = False Then
            Exit Sub
        End If
        Dim vd As Boolean
        ' Lista_Vendedores returns whether any vendors were loaded. If none were, the list form is
        ' disposed and a message is shown instead of opening an empty dialog.
        vd = listasimple.Lista_Vendedores("Selección de Vendedores para Clientes")
        If vd = True Then
            listasimple.ShowDialog()
        Else
            listasimple.Dispose()
            MsgBox("¡No existen Vendedores disponibles!", 48 + 0, "Error de Datos")

        End If
    End Sub
    ''' <summary>
    ''' The toolbar buttons below call PerformClick on their matching menu items, so each button
    ''' runs exactly the same guards and logic as the menu.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        NuevoClienteToolStripMenuItem.PerformClick()
    End Sub
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        EditarClienteToolStripMenuItem.PerformClick()
    End Sub
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        EliminarClienteToolStripMenuItem.PerformClick()
    End Sub
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        BuscarPorListadosToolStripMenuItem.PerformClick()
    End Sub
    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        EnviarCorreoAClienteToolStripMenuItem.PerformClick()
    End Sub
    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        CrearNotaDeDebitoToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Pays out the client's balance in favour. It requires a loaded client and a numeric txtafavor
    ''' that is not 0; a zero balance shows a message with the currency. The balance is passed to
    ''' PreparaCtrlPagoCobro as the amount in two argument positions, together with the cash date
    ''' from main.lblfecaja and the client id.
    ''' </summary>
    Private Sub DevoluciónDeSaldoAFavorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DevoluciónDeSaldoAFavorToolStripMenuItem.Click
        If Me.cmdsalvar.Enabled = True Then
            Exit Sub
        End If
        If Val(Me.lblidcl.Text) = 0 Then
            Exit Sub
        End If
        If IsNumeric(Me.txtafavor.Text) = False Then
            Exit Sub
        End If
        If CDbl(Me.txtafavor.Text) = 0 Then
            MsgBox("¡Saldo a Favor =  " & Mone.ToString & " " & Me.txtafavor.Text & "!", 48, "No hay Saldo a favor")
            Exit Sub
        End If
        Call modMaster.PreparaCtrlPagoCobro(3, 1, CDbl(Me.txtafavor.Text), "Egreso de Saldo a Favor - Clientes", "", "0", main.lblfecaja.Text, 0, CDbl(Me.txtafavor.Text), 0, False, Val(Me.lblidcl.Text), "")
    End Sub
    'Registrar desde el menu contextual
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        DevoluciónDeSaldoAFavorToolStripMenuItem.PerformClick()
    End Sub
    'cliente actual
    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        ClienteActualToolStripMenuItem.PerformClick()
    End Sub
    'Detalle movimientos
    Private Sub cmbmoving_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbmoving.KeyPress
        ' Only Enter (character code 13) passes through. Every other key is replaced with Chr(0),
        ' so the period can be chosen from the list but not typed.
        Dim k As Integer = Strings.Asc(e.KeyChar)
        If k = 13 Then Exit Sub
        e.KeyChar = Strings.Chr(0)
    End Sub

    ''' <summary>
    ''' Fills date1 and date2 from the cash date in main.lblfecaja according to the chosen period;
    ''' an empty choice is treated as "HOY". In every branch date2 equals date1. For example, "AYER"
    ''' with a cash date of 15/03 gives 14/03, and "MES ANTERIOR" gives 15/02.
    ''' </summary>
    Private Sub cmbmoving_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbmoving.SelectedIndexChanged
        If cmbmoving.Text = "" Or cmbmoving.Text = "HOY" Then
            cmbmoving.Text = "HOY"
            Me.date1.Text = main.lblfecaja.Text
            Me.date2.Text = Me.date1.Text
        ElseIf cmbmoving.Text = "AYER" Then
            Me.date1.Text = DateAdd(DateInterval.Day, -1, CDate(main.lblfecaja.Text))
            Me.date2.Text = Me.date1.Text
        ElseIf cmbmoving.Text = "MES ACTUAL" Then
            Me.date1.Text = main.lblfecaja.Text
            Me.date2.Text = Me.date1.Text
        ElseIf cmbmoving.Text = "MES ANTERIOR" Then
            Me.date1.Text = DateAdd(DateInterval.Month, -1, CDate(main.lblfecaja.Text))
            Me.date2.Text = Me.date1.Text
        End If
    End Sub
    Private Sub ctrlloc(ByVal jcc As Boolean)

    End Sub
    ''' <summary>
    ''' Preset-period mode: the manual date fields are locked, the period list is enabled and reset
    ''' to "HOY".
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        Me.date1.Enabled = False
        Me.date2.Enabled = False
        Me.cmbmoving.Enabled = True
        Me.cmdconsult.Enabled = True
        Me.cmbmoving.Text = "HOY"
    End Sub

    ''' <summary>
    ''' Manual range mode: the date fields are enabled, the period list is locked, and its text
    ''' shows "POR RANGO".
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        Me.date1.Enabled = True
        Me.date2.Enabled = True
        Me.cmbmoving.Enabled = False
        Me.cmdconsult.Enabled = True
        Me.cmbmoving.Text = "POR RANGO"
    End Sub
    'Exportar 
    Private Sub cmdexport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdexport.Click
        If Me.dbg1.RowCount = 0 Then Exit Sub
        If Me.cmdsalvar.Enabled = True Then
            Exit Sub
        End If
        Dim Ruta As New SaveFileDialog
        Ruta.Title = "Exportar Informe "
        Ruta.Filter = "Archivo de Excel (*.xls) |*.xls| " & "Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If Ruta.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The title includes the client name and tax id. The extra text adds two
                ' tab-separated rows of totals from lf1–lf5 and lg1–lg5, each preceded by five
                ' tabs so the values land five columns to the right. ExportarReporteS returns True
                ' on success, and the handler shows the matching message.
                If ExportarReporteS(Me.dbg1, "Historico de Cliente (" & Me.txtnombre.Text & ", " & Me.txtrif.Text & ")", Ruta.FileName, vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & Me.lf1.Text & vbTab & Me.lf2.Text & vbTab & Me.lf3.Text & vbTab & Me.lf4.Text & vbTab & Me.lf5.Text & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & Me.lg1.Text & vbTab & Me.lg2.Text & vbTab & Me.lg3.Text & vbTab & Me.lg4.Text & vbTab & Me.lg5.Text) = True Then
                    MsgBox("¡Exportado satisfactoriamente!", 32 + 0, "Exportar")
                Else
                    MsgBox("¡Imposible exportar información!", 48 + 0, "Exportar")
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, 48 + 0, "Exportar")
        End Try
    End Sub
End Class
