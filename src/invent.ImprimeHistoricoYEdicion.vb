' Adds print, export, image, stock-entry and code-change features to the inventory form. The page
' handler is called once per printed page and keeps its place between pages in the shared
' ItemsImpresos and page1 fields, reading rows from the dbtemp grid up to index maximoTotal. Each
' menu handler returns at once while cmdsalvar is enabled. Changing a code runs in a fixed order:
' confirmation, Seguro authorization (which sets HRespA), the UPDATE, the file rename, then
' reloading the product under its new code.
Imports System.Drawing.Printing
Imports System.Data
Partial Public Class invent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws one page of the movement history and is raised again while HasMorePages is True. Each
    ''' call starts at row ItemsImpresos of dbtemp, redraws the heading and stock summary, then
    ''' fills rows until the page is full or the data ends.
    ''' </summary>
    Private Sub ImprimeOtro(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim titulo As New System.Drawing.Font("Arial", 12, FontStyle.Bold)
        Dim detalles As New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        Dim posy As Single
        Dim posx As Single
        ' Starts 70 units above the top margin so the heading uses part of the margin band.
        posy = ev.MarginBounds.Top - 70 ' dimensiones de arriba y abajo
        posx = 20 'dimensiones de izquierda a derecha
        Dim StrAlignCenter As New StringFormat()
        Dim centro As New StringFormat(StringFormatFlags.NoClip)
        Dim izq As New StringFormat(StringFormatFlags.NoClip)
        centro.Alignment = StringAlignment.Center
        izq.Alignment = StringAlignment.Near
        ' Despite its name this format is right-aligned (Far), so every x passed with it is the
        ' right edge of that column; "Cantidad" drawn at 480 ends at x = 480.
        StrAlignCenter.Alignment = StringAlignment.Far
        Dim rectangulo As Rectangle
        Dim x As Facturacion = New Facturacion
        ' TituloReportes draws the shared report heading for page page1 and returns the y where
        ' drawing continues; 10 units of gap follow.
        posy = x.TituloReportes(ev, posy, posx, page1) + 10
        ' The rectangle is 160 units wider than the margin area, and the title is centred across
        ' that width.
        rectangulo = New Rectangle(posx, posy, (ev.MarginBounds.Width) + 160, titulo.GetHeight(ev.Graphics))
        ev.Graphics.DrawString("HISTORICO DE MOVIMIENTO DE PRODUCTO", titulo, System.Drawing.Brushes.Blue, rectangulo, centro)
        posy = posy + titulo.GetHeight(ev.Graphics) + 2
        titulo.Dispose()
        titulo = New Font("Arial", 10, FontStyle.Bold)
        rectangulo = New Rectangle(posx, posy, (ev.MarginBounds.Width) + 160, titulo.GetHeight(ev.Graphics))
        ' Code and description are joined and cut to 120 characters so the subtitle stays on one
        ' line.
        ev.Graphics.DrawString(Strings.Left(txtcode.Text.ToUpper & " - " & txtdescribe.Text.ToUpper, 120), titulo, System.Drawing.Brushes.DarkGray, rectangulo, centro)

        posy = posy + titulo.GetHeight(ev.Graphics) + 5

        '-----------Encabezdos---------------------
        detalles.Dispose()
        detalles = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawLine(Pens.Gray, 20, posy, 800, posy)
        ev.Graphics.DrawString("Existencias Local = " & txtexistencia.Text & "  ***  Deposito 1 = " & txtdeposito1.Text & "  ***  Deposito 2 = " & txtdeposito2.Text & "  ***  Deposito 3 = " & txtdeposito3.Text, detalles, Brushes.Black, 20, posy)
        posy = posy + detalles.GetHeight(ev.Graphics) + 1
        ' Because + binds tighter than &, the six quantities are summed as numbers before being
        ' appended; local 5, deposits 2, 0 and 0, committed 1 and in production 3 print as 11.
        ev.Graphics.DrawString("Productos Comprometidos = " & txtcomprometido.Text & "  ***  En Producción = " & txtproduce.Text & "  ***  Total Existencias Generales = " & CDbl(txtdeposito2.Text) + CDbl(txtdeposito1.Text) + CDbl(txtdeposito3.Text) + CDbl(txtexistencia.Text) + CDbl(txtcomprometido.Text) + CDbl(txtproduce.Text), detalles, Brushes.Black, 20, posy)
        posy = posy + detalles.GetHeight(ev.Graphics) + 2
        ev.Graphics.DrawLine(Pens.Gray, 20, posy, 800, posy)
        posy = posy + detalles.GetHeight(ev.Graphics) + 1
        detalles.Dispose()
        detalles = New Font("Arial", 10, FontStyle.Bold)
        ' The "Entradas" label sits over the 400–560 band and "Salidas" over 580–800; the two
        ' lines drawn below underline exactly those bands.
        ev.Graphics.DrawString("Entradas", detalles, Brushes.Gray, 400, posy)
        ev.Graphics.DrawString("Salidas", detalles, Brushes.Gray, 580, posy)
        posy = posy + detalles.GetHeight(ev.Graphics) + 2
        detalles.Dispose()
        detalles = New Font("Arial", 7, FontStyle.Bold)
        ev.Graphics.DrawLine(Pens.Gray, 400, posy, 560, posy)
        ev.Graphics.DrawLine(Pens.Gray, 580, posy, 800, posy)
        posy = posy + detalles.GetHeight(ev.Graphics)
        ev.Graphics.DrawString("Fecha", detalles, Brushes.Black, 20, posy)
        ev.Graphics.DrawString("Documento", detalles, Brushes.Black, 150, posy, StrAlignCenter)
        ev.Graphics.DrawString("Descripción o Detalle", detalles, Brushes.Black, 170, posy)
        ev.Graphics.DrawString("Cantidad", detalles, Brushes.Black, 480, posy, StrAlignCenter)
        ev.Graphics.DrawString("Costo Uni. " & Mone.ToString, detalles, Brushes.Black, 560, posy, StrAlignCenter)
        ev.Graphics.DrawString("Cantidad", detalles, Brushes.Black, 640, posy, StrAlignCenter)
        ev.Graphics.DrawString("PVP Uni. " & Mone.ToString, detalles, Brushes.Black, 720, posy, StrAlignCenter)
        ' Column x values here must match the row drawing in the loop below, or headings and
        ' values drift apart.
        ev.Graphics.DrawString("Exist. Actual", detalles, Brushes.Black, 800, posy, StrAlignCenter)
        posy = posy + detalles.GetHeight(ev.Graphics) + 1

        detalles.Dispose()
        detalles = New Font("Arial", 7, FontStyle.Regular)
        ' The body runs before the test, so every page prints at least one row. It stops when y
        ' comes within 20 units of the bottom margin, or once the row at index maximoTotal has
        ' been printed, making maximoTotal an inclusive last index (maximoTotal = 4 prints rows 0
        ' to 4).
        Do
            ' Column 0 is cut to 10 characters and column 2 to 70, and the remaining columns to
            ' 20, so values fit between the fixed x positions.
            ev.Graphics.DrawString(Strings.Left(dbtemp.Item(0, ItemsImpresos).Value, 10), detalles, Brushes.Black, 20, posy)
            ev.Graphics.DrawString(dbtemp.Item(1, ItemsImpresos).Value, detalles, Brushes.Black, 150, posy, StrAlignCenter)
            ev.Graphics.DrawString(Strings.Left(dbtemp.Item(2, ItemsImpresos).Value, 70), detalles, Brushes.Black, 170, posy)

            ev.Graphics.DrawString(Strings.Left(dbtemp.Item(3, ItemsImpresos).Value, 20), detalles, Brushes.Black, 480, posy, StrAlignCenter)
            ev.Graphics.DrawString(Strings.Left(dbtemp.Item(4, ItemsImpresos).Value, 20), detalles, Brushes.Black, 560, posy, StrAlignCenter)
            ev.Graphics.DrawString(Strings.Left(dbtemp.Item(5, ItemsImpresos).Value, 20), detalles, Brushes.Black, 640, posy, StrAlignCenter)
            ev.Graphics.DrawString(Strings.Left(dbtemp.Item(6, ItemsImpresos).Value, 20), detalles, Brushes.Black, 720, posy, StrAlignCenter)
            ev.Graphics.DrawString(Strings.Left(dbtemp.Item(7, ItemsImpresos).Value, 20), detalles, Brushes.Black, 800, posy, StrAlignCenter)
            ItemsImpresos = ItemsImpresos + 1
            posy = posy + detalles.GetHeight(ev.Graphics) + 1
        Loop Until posy >= ev.MarginBounds.Bottom - 20 OrElse ItemsImpresos >= maximoTotal + 1 ' mantiene el ciclo mientras queden renglones
        ' ItemsImpresos past maximoTotal means every row is out; the counters are reset so the
        ' next print run starts again at row 0 and page 1.
        If ItemsImpresos > maximoTotal Then
            posy = posy + detalles.GetHeight(ev.Graphics)
            Using pie As New Font("Arial", 6, FontStyle.Regular)
                ' The footer is placed 20 units below the bottom margin, inside the margin band.
                ev.Graphics.DrawString("Sistemas DordaBex - Restaurant  Versión 1.0.49 - 23MR20 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", pie, Brushes.Black, posx, ev.MarginBounds.Bottom + 20)
            End Using
            ItemsImpresos = 0
            page1 = 1
            ev.HasMorePages = False
        Else
            ' The page filled before the data ended, so a continuation note is drawn, page1
            ' advances and another page is requested; ItemsImpresos already points at the next
            ' row.
            posx = 20
            posy = posy + detalles.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", detalles, Brushes.Black, posx, posy)
            posy = posy + detalles.GetHeight(ev.Graphics)
            Using pie As New Font("Arial", 6, FontStyle.Regular)
                ev.Graphics.DrawString("Sistemas DordaBex - Restaurant  Versión 1.0.49 - 23MR20 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", pie, Brushes.Black, posx, ev.MarginBounds.Bottom + 20)
            End Using
            page1 = page1 + 1
            ev.HasMorePages = True
        End If
        ' The fonts and string formats created in this call are released here; the first titulo
        ' and detalles fonts were already disposed when they were replaced.
        titulo.Dispose()
        detalles.Dispose()
        StrAlignCenter.Dispose()
        centro.Dispose()
        izq.Dispose()
    End Sub
    ''' <summary>
    ''' Needs a loaded product. The chosen image goes through CambiarImagePr with a 120 by 120 size
    ''' and is written as Data\&lt;code&gt;.jpg under the company folder; on success it is read back
    ''' into pbpicture with Returnimage.
    ''' </summary>
    Private Sub InsertarImagenDeProductoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertarImagenDeProductoToolStripMenuItem1.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If txtcode.Text = Nothing Then Exit Sub
        Dim Openfilem As OpenFileDialog = New OpenFileDialog
        Openfilem.Title = "Seleccionar Imagen como logotipo ... "
        Openfilem.Filter = "Imagenes (*.Jpg, Png, Gif, Bmp) |*.jpg; *.png; *.Gif; *.bmp"
        Try
            If Openfilem.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim NewFotoXX As String = Openfilem.FileName
                Dim Ancho As Integer = 120
                Dim Alto As Integer = 120
                ' Whether the image was stored is decided only by the Boolean from CambiarImagePr.
                If CambiarImagePr(NewFotoXX, Ancho, Alto, RGlobaL & Empfolder & "Data\" & txtcode.Text & ".jpg") Then
                    pbpicture.Image = Returnimage(txtcode.Text, RGlobaL & Empfolder & "Data\", ".jpg")
                    MsgBox("¡Imagen asociada a producto satisfactoriamente!", MsgBoxStyle.Information, "Imagen Asociada")
                Else
                    MsgBox("¡No se puede asociar esta imagen al producto " & txtcode.Text & "!", MsgBoxStyle.Exclamation, "Imagen de producto")
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub BuscarPorListadoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuscarPorListadoToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        ' Busqueda is configured through Tag, its label and its add button before it is shown, and
        ' this form is sent behind it.
        Busqueda.Tag = "28"
        Busqueda.lblllamada.Text = "Inventario"
        Busqueda.btnadd.Enabled = True
        Me.SendToBack()
        Busqueda.Show()
    End Sub
    ''' <summary>
    ''' Refuses products that DevTipoProdINT reports as type 1, refreshes the fields with
    ''' FindProduct, shows a warning and a Yes/No prompt, and only then passes the request to Seguro
    ''' with code 19 and a description.
    ''' </summary>
    Private Sub EntradaDeProToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EntradaDeProToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        Dim Rescon As Short
        If txtcode.Text = Nothing Then MsgBox("¡No se encuentra el producto!", MsgBoxStyle.Critical, "Existencia = 0") : Exit Sub
        If DevTipoProdINT(cmbtipoA.Text) = 1 Then MsgBox("¡No Puede añadir existencias a un Producto Compuesto!", MsgBoxStyle.Exclamation, "Producto Compuesto") : Exit Sub
        FindProduct(txtcode.Text)
        MsgBox("¡Dar entrada de productos por este modulo puede afectar la relación de Entradas!", MsgBoxStyle.Critical, "Entrada de productos")
        Rescon = MsgBox("¿Seguro que desea dar entrada al producto" & vbCrLf & txtcode.Text & " " & Strings.Left(txtdescribe.Text, 70), MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Entrada de existencia")
        If Rescon = vbNo Then Exit Sub
        Seguro(19, "Entrada a Producto " & txtcode.Text & " " & txtdescribe.Text)
    End Sub
    ''' <summary>
    ''' Loads every product ordered by description and writes a tab-separated text file. On an empty
    ''' table it exits before the file is opened, but Finally still runs and closes the connection
    ''' and file number 1.
    ''' </summary>
    Private Sub PreparaListaInv(ByVal nfile As String)
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Exit Sub
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select * FROM productos Order By pdescribe ASC"
        myAdapter.SelectCommand = myCommand
        Try
            myAdapter.Fill(myData)
            If myData.Rows.Count = 0 Then
                MsgBox("¡No existen registros para Crear este listado")
                Exit Sub
            End If
            ' File number 1 is fixed; OpenMode.Output creates the file or truncates an existing
            ' one.
            FileOpen(1, nfile, OpenMode.Output)
            PrintLine(1, NombreEmpresa.ToString)
            PrintLine(1, RifEmpresa.ToString)
            ' PrintLine adds its own line end after vbCrLf, so this leaves blank lines between the
            ' heading blocks.
            PrintLine(1, vbCrLf)
            PrintLine(1, "Inventario Exportado desde: Sistemas DordaBex - Restaurant ")
            PrintLine(1, vbCrLf)
            ' The header has 21 tab-separated columns, and the data line below writes 21 values in
            ' the same order; adding a field means editing both together.
            PrintLine(1, "#" & Chr(9) & _
                      "CODIGO" & Chr(9) & _
                      "DEPARTAMENTO" & Chr(9) & _
                      "DESCRIPCION" & Chr(9) & _
                      "P. COSTO" & Chr(9) & _
                      "PRECIO 1" & Chr(9) & _
                      "PRECIO 2" & Chr(9) & _
                      "MEDIDA" & Chr(9) & _
                      "IVA" & Chr(9) & _
                      "EXISTENCIA LOCAL" & Chr(9) & _
                      "DEPOSITO 1" & Chr(9) & _
                      "COMPROMETIDO" & Chr(9) & _
                      "ENTRADA" & Chr(9) & _
                      "ENTRADA EN " & Mone.ToString & Chr(9) & _
                      "SALIDA" & Chr(9) & _
                      "SALIDA EN " & Mone.ToString & Chr(9) & _
                      "AJUSTADO" & Chr(9) & _
                      "AJUSTADO EN " & Mone.ToString & Chr(9) & _
                      "Costo en Factura " & Chr(9) & _
                      "% Cost. Directo" & Chr(9) & _
                      "% Cost. Inderecto")

            ' a is written as the first column, so rows are numbered from 0 in file order.
            For a = 0 To myData.Rows.Count - 1
                PrintLine(1, a & Chr(9) & _
                         myData.Rows(a)("pcode").ToString & Chr(9) & _
                         myData.Rows(a)("pdepartamento").ToString & Chr(9) & _
                         myData.Rows(a)("pdescribe").ToString & Chr(9) & _
                         Reemplazardecimales(myData.Rows(a)("pcosto").ToString) & Chr(9) & _
                         Reemplazardecimales(myData.Rows(a)("pventa1").ToString) & Chr(9) & _
                         Reemplazardecimales(myData.Rows(a)("pventa2").ToString) & Chr(9) & _
                         myData.Rows(a)("pmedida").ToString & Chr(9) & _
                         myData.Rows(a)("piva").ToString & Chr(9) & _
                         Reemplazardecimales(myData.Rows(a)("pexiste").ToString) & Chr(9) & _
                         Reemplazardecimales(myData.Rows(a)("pdeposito1").ToString) & Chr(9) & _
                         Reemplazardecimales(myData.Rows(a)("pcomprometido").ToString) & Chr(9) & _
                         Reemplazardecimales(myData.Rows(a)("pentradasx").ToString) & Chr(9) & _
                         Reemplazardecimales(myData.Rows(a)("ptotalentradas").ToString) & Chr(9) & _
                         Reemplazardecimales(myData.Rows(a)("psalidasx").ToString) & Chr(9) & _
                         Reemplazardecimales(myData.Rows(a)("ptotalsalidas").ToString) & Chr(9) & _
                         Reemplazardecimales(myData.Rows(a)("pajustadox").ToString) & Chr(9) & _
                         Reemplazardecimales(myData.Rows(a)("ptotalajustado").ToString) & Chr(9) & _
                         Reemplazardecimales(myData.Rows(a)("pcostoreal").ToString) & Chr(9) & _
                         Reemplazardecimales(myData.Rows(a)("pgastos").ToString) & Chr(9) & _
                         Reemplazardecimales(myData.Rows(a)("pdesc1").ToString))
            Next
            FileClose(1)
            MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
        Catch ex As Exception
            ' The error is reported through Errores_locales; the Finally block closes the
            ' connection and file again afterwards.
            Errores_locales(Err.Number, ex.Message, "Exportar informe desde ventas")
            CN_Close(CoN)
        Finally
            CN_Close(CoN)
            FileClose(1)
        End Try
    End Sub
    ''' <summary>
    ''' Legaliza is checked before the cmdsalvar state, and the report is then started with
    ''' ImprimirAqui(1).
    ''' </summary>
    Private Sub InformeDeCostoDeInventarioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InformeDeCostoDeInventarioToolStripMenuItem.Click
        If Legaliza() = False Then Exit Sub
        If cmdsalvar.Enabled = True Then Exit Sub
        ImprimirAqui(1)
    End Sub
    ''' <summary>
    ''' Focus moves to the search box only once the form is visible, because Focus has no effect on
    ''' a hidden control.
    ''' </summary>
    Private Sub invent_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        txtsearch.Focus()
    End Sub
    ''' <summary>
    ''' Changes a product's code after several checks, authorization and a new code, then keeps the
    ''' related .d3x file and any branch sync in step with the change.
    ''' </summary>
    Private Sub ModificarCódigoDeProductoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarCódigoDeProductoToolStripMenuItem.Click
        Dim Resp As String
        If cmdsalvar.Enabled = True Then Exit Sub
        If txtcode.Text = "" Then Exit Sub
        ' FindProduct refreshes the committed and in-production fields so the check below uses
        ' stored values, not edited ones.
        FindProduct(txtcode.Text)
        If CDbl(txtcomprometido.Text) > 0 Or CDbl(txtproduce.Text) > 0 Then MsgBox("¡No puede modificar el codigo de este producto mientras la existencia esté: comprometida, apartada o en producción", MsgBoxStyle.Exclamation, "Inventarios") : Exit Sub

        ' A code used in a production formula is left untouched, since RevisarInProduce returning
        ' True ends the handler.
        If RevisarInProduce(txtcode.Text) Then
            MsgBox("¡Este producto esta Incluido en una o más formulas de produccion, No puede cambiar su código!", MsgBoxStyle.Critical, "Producto vinculado a formula de produccion")
            Exit Sub
        End If

        Resp = MsgBox("¿Desea Cambiar el codigo a este producto ?" & vbCrLf & "(" & txtcode.Text & ") , " & Strings.Left(txtdescribe.Text, 30) & "...", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Modificar Código")
        If Resp = vbNo Then Exit Sub
        ' HRespA is cleared first so only Seguro setting it during this call lets the change go
        ' ahead.
        HRespA = False
        Seguro(43, "Producto, Cod; (" & txtcode.Text & " " & txtdescribe.Text & ")")
        If HRespA = True Then
            Dim StrX As String
            StrX = InputBox("¡Introduzca un nuevo código!", "Cambio de código de producto")
            ' A cancelled or empty InputBox returns an empty string, which equals Nothing in this
            ' comparison.
            If StrX = Nothing Then MsgBox("¡Codigo invalido!", MsgBoxStyle.Information, "Codigo incorrecto") : Exit Sub
            ' Quotes are removed, the code is cut to 15 characters and trimmed; " AB'C12 " becomes
            ' "ABC12".
            StrX = Replace(StrX, "'", "")
            StrX = Trim(Strings.Left(StrX, 15))
            ' The old code is kept in txtcode.Tag because FindProduct later reloads txtcode with
            ' the new code; the WHERE clause and the branch call both need the old one.
            txtcode.Tag = txtcode.Text
            ' Both codes pass through MySqlHelper.EscapeString before being placed in the
            ' statement.
            Dim SqlCambio As String = "update productos set pcode ='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Trim(Strings.Left(StrX, 15))) & "' where pcode ='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(CStr(txtcode.Tag)) & "'"
            If CrearVarios(SqlCambio) Then

                Try
                    ' Runs before FindProduct, so txtcode still holds the old code and the old
                    ' .d3x file is found. A failed rename does not stop the rest of the change.
                    If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Data\inh\" & txtcode.Text & ".d3x") Then My.Computer.FileSystem.RenameFile(RGlobaL & Empfolder & "Data\inh\" & txtcode.Text & ".d3x", StrX & ".d3x")
                Catch ex As Exception

                End Try
                ' Reloads the form under the new code, which also confirms the update took effect.
                FindProduct(StrX)
                MsgBox("¡Código Cambiado!", MsgBoxStyle.Information, "Producto Modificado")
                txtsearch.Clear()
                ' When SucurRed is set, the old code and the same SQL text are passed to
                ' EntornoSucursalPrepara with mode 2.
                If SucurRed = True Then EntornoSucursalPrepara(2, txtcode.Tag, SqlCambio, 0, False)
                ' Tag is cleared so the old code is not reused by a later change.
                txtcode.Tag = ""
            Else
                MsgBox("¡No se pudo cambiar el código!", MsgBoxStyle.Exclamation, "Imposible realizar")
            End If
        End If
    End Sub
End Class
