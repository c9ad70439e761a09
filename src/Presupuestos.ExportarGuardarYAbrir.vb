' Handles a quotation form's commands for saving, reopening, exporting and printing. A quotation
' is kept as a plain-text ".Ste" file in the company's Presupuestos folder. Its first line starts
' with "*" and holds the customer fields separated by "^". Each grid row follows on its own line,
' starting with "{" and holding fifteen tab-separated cells. GuardarPresup writes this layout and
' AbrirPresupuesto reads it back, so their field orders must stay matched. Export and print refuse
' a quotation whose number is still zero.
Imports MySql.Data.MySqlClient
Imports System.Text
Imports itex = iTextSharp.text
Imports ITS = iTextSharp.text.Phrase


Partial Public Class Presupuestos
    Inherits System.Windows.Forms.Form

    Private Sub ExportarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarToolStripMenuItem.Click

        If db1.Rows.Count = 0 Then Exit Sub
        ' Val gives 0 for empty or non-numeric text, so a quotation that was never saved, and so
        ' has no number, stops here.
        If Val(lblpedido.Text) = 0 Then MsgBox("¡Debe guardar el Presupuesto antes de ejecutar esta Operación!", vbExclamation, "Pedido sin número") : Exit Sub

        Dim savedr As New System.Windows.Forms.SaveFileDialog

        savedr.Title = "Exportar Presupuesto"
        ' The filter offers two types, but the branch below picks the format from the file name's
        ' last three characters, not from the selected filter.
        savedr.Filter = "Archivo PDF(*.pdf) |*.pdf| Archivo WEB (*.htm) |*.htm"
        Try
            If savedr.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' For example, "oferta.htm" goes to the web page writer, while "oferta.pdf" and
                ' any other ending go to the PDF writer.
                If Microsoft.VisualBasic.Right(savedr.FileName, 3) = "htm" Then
                    pagina_webPr(savedr.FileName, lblmoneda.Text)
                Else
                    pagina_PDF(savedr.FileName)

                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Errores_locales(Err.Number, ex.Message, "Exportar Presupuesto")
        End Try

    End Sub

    Private Sub pagina_PDF(ByVal domnde As String)



        Dim pdf As New dPdf
        ' The arguments are positional, so the literal zeros and empty strings fill fixed slots of
        ' PDFPresupuesto and must keep its parameter order. The cash date from the main form is
        ' passed twice.
        Dim rh As Boolean = pdf.PDFPresupuesto(domnde, lblpedido.Text, db1, LBLSUBtotal.Text, lbltotalventa.Text, 0, 0, 0, 0, 0, tx1.Text.ToUpper, tx2.Text, tx3.Text, tx4.Text, main.lblfecaja.Text, main.lblfecaja.Text, "", "", "", "", 0, "", 0, lblb1.Text, lblb2.Text, lblb3.Text, 0, lblb4.Text, lbli1.Text, lbli2.Text, lbli3.Text, 0, lblmoneda.Text, lblivaret.Text, lblislr.Text)
        ' A False result says that the export failed.
        If rh = True Then
            MsgBox("¡Creado Satisfactoriamente!" & vbNewLine & "Ruta:" & domnde, vbInformation, "Exportado en PDF")
        Else
            MsgBox("¡Imposible exportar información!", MsgBoxStyle.Exclamation, "Exportar")
        End If


        Exit Sub

    End Sub


    ''' <summary>
    ''' Writes the quotation as tab-separated text: company name, tax id, the quotation number, then
    ''' one header line and one line per grid row.
    ''' </summary>
    Private Sub ExportarReporte(ByVal nfile As String)
        Try
            Dim l As Integer
            Dim StrLinea As New StringBuilder
            Dim i As Integer
            ' This uses VB file number 1, which every file routine here shares. FileOpen fails if
            ' another routine still holds that number open.
            FileOpen(1, nfile, OpenMode.Output)

            PrintLine(1, NombreEmpresa.ToString)
            PrintLine(1, RifEmpresa.ToString)

            ' PrintLine adds its own line end after vbNewLine, so each of these calls leaves blank
            ' lines.
            PrintLine(1, vbNewLine)
            PrintLine(1, "Presupuesto " & lblpedido.Text)
            PrintLine(1, vbNewLine)
            StrLinea.Length = 0
            'Adiciona una cabecera con los titulos de las columnas
            For l = 0 To db1.Columns.Count - 1
                ' Every header gets a trailing tab, so the header line and each data line end with
                ' a tab.
                StrLinea.Append(db1.Columns.Item(l).HeaderText & Chr(9))
            Next
            PrintLine(1, StrLinea.ToString)

            'Adiciona una a una todas las lineas restantes
            l = 0 'para recorrer columnas
            For i = 0 To db1.Rows.Count - 1
                StrLinea.Length = 0 'limpia el texto de la linea
                'Recorre todas las columnas
                For l = 0 To db1.Columns.Count - 1
                    StrLinea.Append(db1.Item(l, i).Value & Chr(9))
                Next
                PrintLine(1, StrLinea.ToString)
            Next

            FileClose(1)
            MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")


        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Exportar Presupuesto")

        Finally
            ' Closing again in Finally releases the file when an exception stops the loop before
            ' the close above.
            FileClose(1)
        End Try
    End Sub

    Private Sub GuardarPedidoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuardarPedidoToolStripMenuItem.Click
        If db1.Rows.Count = 0 Then
            MsgBox("¡No hay nada que guardar!", MsgBoxStyle.Exclamation, "Pedido Vacio")
            Exit Sub
        End If

        ' A number of 0 tells GuardarPresup to assign a new one. On success, the title and
        ' Txtpedidito take the number that was stored.
        If GuardarPresup(db1, Val(lblpedido.Text)) = True Then
            Txtpedidito.Text = lblpedido.Text
            Text = "Presupuesto # " & Txtpedidito.Text
            mostrarFiles()
            lockpanel(True)
        End If
    End Sub

    ''' <summary>
    ''' When sidoc is False, enfile is only a quotation number and the full path is built from it.
    ''' When it is True, enfile is already a complete path, as the open dialog supplies. Returns
    ''' False on any read error.
    ''' </summary>
    Private Function AbrirPresupuesto(ByVal enfile As String, ByVal sidoc As Boolean) As Boolean
        Dim registro As New Text.StringBuilder
        Dim Archivo As String = RGlobaL & Empfolder & "Presupuestos\"
        Dim CodeErrorOp As System.Int16
        If sidoc = False Then
            Archivo = RGlobaL & Empfolder & "Presupuestos\" & enfile & ".Ste"
            CodeErrorOp = 1
        Else
            Archivo = enfile
            CodeErrorOp = 0
        End If

        Try
            ' The grid is emptied before reading. A failure partway through therefore leaves only
            ' the rows read so far and returns False.
            db1.Rows.Clear()
            FileOpen(1, Archivo, OpenMode.Input)
            Do While Not EOF(1)
                Dim MLinea(16) As String
                registro.Length = 0
                registro.Append(LineInput(1))
                If Microsoft.VisualBasic.Left(registro.ToString, 1) = "*" Then
                    ' Mid drops the leading "*", and the two added "^" make sure indexes up to 8
                    ' exist even with fewer fields. For "*12^B^A^C^D^7^m^1^0", index 1 "B" goes to
                    ' tx2 and index 2 "A" goes to tx1, the reverse of their order on screen, just
                    ' as GuardarPresup wrote them.
                    MLinea = Split(Mid(registro.ToString & "^^", 2), "^")
                    lblidcl.Text = MLinea(0)
                    tx1.Text = MLinea(2)
                    tx2.Text = MLinea(1)
                    tx3.Text = MLinea(3)
                    tx4.Text = MLinea(4)
                    lblpedido.Text = Val(MLinea(5))
                    lblemail.Text = MLinea(6)
                    ' The stored number becomes the check state directly: 0 is unchecked, 1 is
                    ' checked, 2 is indeterminate.
                    chkagente.CheckState = Val(MLinea(7))
                    chkfacturalibre.CheckState = Val(MLinea(8))
                ElseIf Microsoft.VisualBasic.Left(registro.ToString, 1) = "{" Then
                    ' The eight added tabs keep indexes 0 to 14 valid for any row with at least 7
                    ' fields. Seven fields plus the eight padding tabs split into 15 items.
                    MLinea = Split(Mid(registro.ToString & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab, 2), vbTab)
                    ' Every cell is added as text. The grid must have at least fifteen columns in
                    ' this order.
                    db1.Rows.Add(MLinea(0), MLinea(1), MLinea(2), MLinea(3), MLinea(4), MLinea(5), MLinea(6), MLinea(7), MLinea(8), MLinea(9), MLinea(10), MLinea(11), MLinea(12), MLinea(13), MLinea(14))
                End If
            Loop


            ' Finally still runs after this Return, so the file is closed on success too.
            Return True

        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try

    End Function

    ''' <summary>
    ''' obji is converted to a DataGridView and must be one. chups 0 asks for a fresh number from
    ''' AumentarNumbers, and any other value keeps lblpedido's number. OpenMode.Output overwrites an
    ''' existing file of the same number.
    ''' </summary>
    Private Function GuardarPresup(ByVal obji As Object, ByVal chups As Integer) As Boolean
        Dim dg As System.Windows.Forms.DataGridView = obji
        Dim n As Integer
        Dim Archivo As String = RGlobaL & Empfolder & "Presupuestos\"

        Try
            If chups = 0 Then : lblpedido.Text = AumentarNumbers("h") : End If

            FileOpen(1, Archivo & lblpedido.Text & ".Ste", OpenMode.Output)

            ' The order written here (id, tx2, tx1, tx3, tx4, number, e-mail, two flags) is the
            ' order AbrirPresupuesto reads. Change both together.
            PrintLine(1, New Object() {"*" & lblidcl.Text & "^" & tx2.Text & "^" & tx1.Text & "^" & tx3.Text & "^" & tx4.Text & "^" & Val(lblpedido.Text) & "^" & lblemail.Text & "^" & Val(chkagente.CheckState) & "^" & Val(chkfacturalibre.CheckState)})
            For n = 0 To dg.Rows.Count - 1
                ' An empty cell joins as an empty string. A tab inside a cell value would shift
                ' every later field when the file is reloaded.
                PrintLine(1, New Object() {"{" & dg.Item(0, n).Value & vbTab & dg.Item(1, n).Value & vbTab & dg.Item(2, n).Value & vbTab & dg.Item(3, n).Value & vbTab & dg.Item(4, n).Value & vbTab & dg.Item(5, n).Value & vbTab & dg.Item(6, n).Value & vbTab & dg.Item(7, n).Value & vbTab & dg.Item(8, n).Value & vbTab & dg.Item(9, n).Value & vbTab & dg.Item(10, n).Value & vbTab & dg.Item(11, n).Value & vbTab & dg.Item(12, n).Value & vbTab & dg.Item(13, n).Value & vbTab & dg.Item(14, n).Value})

            Next n
            FileClose(1)

            ' The status timer starts only after a successful write.
            tmrestado.Enabled = True
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
            Errores_locales(Err.Number, ex.Message, "Guardando Presupuestos")
            Return False

        Finally
            FileClose(1)
        End Try


    End Function

    ''' <summary>
    ''' These buttons forward to menu items, so both routes share one handler and its checks.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        GuardarPedidoToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        EnviarToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        ExportarToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        ImprimirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub BuscarClientesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuscarClientesToolStripMenuItem.Click
        listaClientes.chkopcion.Text = "Agregar Resultados a Presupuestos"
        listaClientes.Show()
    End Sub

    ''' <summary>
    ''' Moves the selected row back into the entry fields for editing, then deletes it from the grid
    ''' and recomputes the totals. Column 13 marks 1 as a service and 0 as a product. Any other
    ''' value loads nothing, yet the row is still removed.
    ''' </summary>
    Private Sub ModificarProductoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarProductoToolStripMenuItem.Click
        If db1.Rows.Count = 0 Then Exit Sub

        'modificar item en grilla
        If Val(db1(13, slrow).Value) = 1 Then
            lbltipe1.Text = "Servicios"
            txtsearch.Text = db1(1, slrow).Value
            px1.Text = db1(2, slrow).Value
            pxiva.Text = db1(5, slrow).Value
            ' CDbl throws if the quantity cell is not numeric. Services also take their price from
            ' column 3, while products call BuscarPorProductos instead.
            txtcant.Text = CDbl(db1(0, slrow).Value)
            txtprecio.Text = CDbl(db1(3, slrow).Value)
            pxtipo.Text = db1(6, slrow).Value
            px2.Text = db1(8, slrow).Value
            txtcant.Focus()
        ElseIf Val(db1(13, slrow).Value) = 0 Then
            lbltipe1.Text = "Productos"
            txtsearch.Text = db1(1, slrow).Value
            BuscarPorProductos(txtsearch.Text)
            px1.Text = db1(2, slrow).Value
            pxiva.Text = db1(5, slrow).Value
            txtcant.Text = CDbl(db1(0, slrow).Value)
            pxtipo.Text = db1(6, slrow).Value
            px2.Text = db1(8, slrow).Value
            txtcant.Focus()
        End If
        ' slrow must be a valid row index here, or RemoveAt throws.
        db1.Rows.RemoveAt(slrow)
        autosumaFac()
    End Sub

    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        ConvertirEnPedidoDeVentaToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ImprimirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripMenuItem.Click
        If db1.Rows.Count = 0 Then Exit Sub
        If Val(lblpedido.Text) = 0 Then MsgBox("¡Debe guardar el Presupuesto antes de ejecutar esta Operación!", vbExclamation, "Pedido sin número") : Exit Sub

        Dim imprifact As New Facturacion
        ' This uses the same positional pattern as the PDF export, with the extra model text and a
        ' final False flag.
        imprifact.PresupuestoImprimo(lblpedido.Text, lblmodelo.Text, "", "", db1, LBLSUBtotal.Text, lbltotalventa.Text, 0, 0, 0, 0, 0, tx1.Text.ToUpper, tx2.Text, tx3.Text, tx4.Text, main.lblfecaja.Text, main.lblfecaja.Text, "", "", "", "", 0, "", 0, lblb1.Text, lblb2.Text, lblb3.Text, lblb4.Text, lbli1.Text, lbli2.Text, lbli3.Text, lblmoneda.Text, lblivaret.Text, lblislr.Text, False)
    End Sub

    Private Sub AbrirPedidoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbrirPedidoToolStripMenuItem.Click
        Dim OF1 As New System.Windows.Forms.OpenFileDialog

        OF1.Title = "Abrir Presupuesto"
        OF1.Filter = "Archivos internos de DordaBex |*.ste"
        Try
            If OF1.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' True is passed because the dialog returns a full path. Totals are recomputed and
                ' the panel unlocked only after a successful load. Exceptions from the dialog are
                ' ignored.
                If AbrirPresupuesto(OF1.FileName, True) = True Then

                    autosumaFac()
                    lockpanel(False)
                End If
            End If

        Catch ex As Exception

        End Try

    End Sub

End Class
