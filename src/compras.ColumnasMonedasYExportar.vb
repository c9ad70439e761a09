' Sets up the purchase-line grid db3, sends the three delete menu items to deletecompras with
' different codes, switches between editing sale prices and editing profit percentages, shows
' prices in another currency and with or without tax in tooltips, and exports or prints purchase
' data. The export handlers follow one pattern: reset HRespA, call Seguro(15, ""), go on only if
' HRespA became True, fill a grid, then pass it to ExportarReporteS with a title and an optional
' footer. The print buttons set ItemsImpresos to 0 and maximoTotal to the last row index before
' calling imprimirtodos, with 1 for db3 and 0 for Dbcompra.
Partial Public Class compras
    Inherits System.Windows.Forms.Form

    ''Impresion de facturas
    Friend Sub LocalColumns()
        ' Once db3 has more than one column the method leaves it alone, so the headers built from
        ' IVApais and Mone are not rebuilt if those values change later.
        If db3.ColumnCount > 1 Then Exit Sub
        db3.Columns.Clear()
        ' Columns are found by position, so code reading db3.Item(n, i) relies on this order; for
        ' example, the current-purchase export copies columns 0 to 7.
        db3.Columns.Add(0, "Cantidad") ''0
        db3.Columns.Add(1, "Codigo") ''1
        db3.Columns.Add(2, "Detalle") ''2
        db3.Columns.Add(3, "Desc %") ''3
        db3.Columns.Add(4, IVApais.ToString + " Compra") ''4
        db3.Columns.Add(5, "Costo " + Mone.ToString) ''5
        db3.Columns.Add(6, "Sub Total " + Mone.ToString) ''6
        db3.Columns.Add(7, "Costo Full " + Mone.ToString) ''7
        db3.Columns.Add(8, "Precio 1 " + Mone.ToString) ''8
        db3.Columns.Add(9, "Porc 1 % ")
        db3.Columns.Add(10, "Precio 2 " + Mone.ToString)
        db3.Columns.Add(11, "Porc 2 % ")
        db3.Columns.Add(12, "Precio 3 " + Mone.ToString)
        db3.Columns.Add(13, "Porc 3 % ")
        db3.Columns.Add(14, "Precio 4 " + Mone.ToString)
        db3.Columns.Add(15, "Porc 4 % ")
        db3.Columns.Add(16, "Fecha")
        db3.Columns.Add(17, "Factura")
        db3.Columns.Add(18, "ID Proveedor")
        db3.Columns.Add(19, "Otros")
        db3.Columns.Add(20, "Existencia")
        db3.Columns.Add(21, "Dep. 1")
        db3.Columns.Add(22, "Dep. 2")
        db3.Columns.Add(23, "Dep. 3")
        db3.Columns.Add(24, "Sucursal")
        db3.Columns.Add(25, IVApais.ToString + " Venta")
        db3.Columns.Add(26, "Presen")
        db3.Columns.Add(27, "U. Derivada")
        db3.Columns.Add(28, "No Aplica")
        db3.Columns.Add(29, "Precio 5 " + Mone.ToString)
        db3.Columns.Add(30, "Porc 5 %")
        db3.Columns.Add(31, "Lote")
        db3.Columns.Add(32, "Vence")
        db3.Columns.Add(33, "Talla")
        db3.Columns.Add(34, "Color")
        ' Only columns 5 to 15 (costs, prices 1 to 4 and their percentages) are right-aligned;
        ' Precio 5 and Porc 5 at 29 and 30 keep the default alignment.
        db3.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db3.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db3.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db3.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db3.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db3.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db3.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db3.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db3.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db3.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db3.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub
    Private Sub EliminarCompraAplicadaSINQuitarLosProductosDelInventarioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminarCompraAplicadaSINQuitarLosProductosDelInventarioToolStripMenuItem.Click
        ' The three delete items differ only in the code passed to deletecompras (1 here, 0 and 2
        ' below); the message shows only when it returns True.
        If deletecompras(1) = True Then MsgBox("¡Compra eliminada Satisfactoriamente!", MsgBoxStyle.Exclamation, "Eliminar Compra")
    End Sub

    Private Sub EliminarCompraAplicadaYQuitarLosProductosDelInventarioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminarCompraAplicadaYQuitarLosProductosDelInventarioToolStripMenuItem.Click
        If deletecompras(0) = True Then MsgBox("¡Compra eliminada Satisfactoriamente!", MsgBoxStyle.Exclamation, "Eliminar Compra")
    End Sub

    Private Sub EliminarCompraNoAplicadaSinAplicarToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminarCompraNoAplicadaSinAplicarToolStripMenuItem1.Click
        If deletecompras(2) = True Then MsgBox("¡Compra eliminada Satisfactoriamente!", MsgBoxStyle.Exclamation, "Eliminar Compra")
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' Reuses tlnueva's click handler so both controls do the same thing.
        tlnueva.PerformClick()
    End Sub

    Private Sub cmbmelocambia_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbmelocambia.KeyPress
        ' Enter moves the focus to whichever first input is editable: the price box if it is
        ' writable, otherwise the percentage box txtpr1.
        If e.KeyChar = Chr(13) Then
            If txtprecio1.ReadOnly = False Then
                txtprecio1.Focus()
            Else
                txtpr1.Focus()
            End If
        End If
    End Sub

    Private Sub cmbmelocambia_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbmelocambia.SelectedIndexChanged
        ' Only a change made by the user while the combo has focus is handled; code that sets
        ' cmbmelocambia itself must call siloca if it wants the read-only states updated.
        If cmbmelocambia.Focused = False Then Exit Sub
        siloca()
    End Sub
    Sub siloca()
        ' This is an exact text match: any other text, including empty, makes the price boxes 1
        ' and 2 editable and the percentage boxes read-only.
        If cmbmelocambia.Text = "Definiendo el Porcentaje de Ganancia" Then
            txtprecio1.ReadOnly = True
            txtprecio2.ReadOnly = True
            txtpr1.ReadOnly = False
            txtpr2.ReadOnly = False
        Else
            txtpr1.ReadOnly = True
            txtpr2.ReadOnly = True
            txtprecio1.ReadOnly = False
            txtprecio2.ReadOnly = False
        End If
        ' Prices are recalculated right away so the boxes match the mode just chosen.
        CalculoPreciosVenta()
    End Sub
    Sub CalcularVmonedas()
        Dim Mgeneral As String
        ' Val reads the leading digits of lblmonedasem: 1 picks Mone1, 2 picks Mone2, and any
        ' other value, including 0 or text with no digits, keeps Mone.
        Dim Mactual As Integer = Val(lblmonedasem.Text)

        Mgeneral = Mone.ToString
        Dim sep As String = Mone.ToString
        Dim preF1, preF2 As Double

        Select Case Mactual
            Case 1
                Mgeneral = Mone1.ToString
            Case 2
                Mgeneral = Mone2.ToString
        End Select
        Label179.Text = Mgeneral
        Label99.Text = Mgeneral
        Label181.Text = Mone.ToString
        Label186.Text = Mone.ToString
        ' A price box with text that isn't numeric leaves its value at 0, so the label shows zero
        ' with decTot decimals.
        If IsNumeric(txtprecio1.Text) Then preF1 = PriceInDifMoneyUP(txtprecio1.Text, Mactual)
        If IsNumeric(txtprecio2.Text) Then preF2 = PriceInDifMoneyUP(txtprecio2.Text, Mactual)
        lblpreciop1.Text = My_Formati(preF1, decTot, 1)
        lblpreciop2.Text = My_Formati(preF2, decTot, 1)
    End Sub

    Private Sub lblpreciop1_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblpreciop1.MouseHover
        Lomuestraaqui(1)
    End Sub

    Private Sub lblpreciop2_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblpreciop2.MouseHover
        Lomuestraaqui(2)
    End Sub
    Sub Lomuestraaqui(ByVal ilo As Integer)
        Dim M As String = ""
        Dim Vc As String
        Dim Vredondeado, Vseparado As Double
        Vredondeado = 0.0
        Vseparado = 0.0
        Vc = ""
        ' ilab is replaced by lblpreciop1 or lblpreciop2; for any ilo other than 1 or 2 it stays a
        ' detached label and Vseparado stays 0, so no tooltip is set.
        Dim ilab As New System.Windows.Forms.Label

        If ilo = 1 Then
            If IsNumeric(lblpreciop1.Text) = True Then
                ' The label text is turned into a Double by implicit conversion, which follows the
                ' current culture's decimal separator.
                Vseparado = lblpreciop1.Text
            End If
            ilab = lblpreciop1
        ElseIf ilo = 2 Then
            If IsNumeric(lblpreciop2.Text) = True Then
                Vseparado = lblpreciop2.Text
            End If
            ilab = lblpreciop2
        End If
        ' When yesIva is True the label value is treated as including tax and divided by the
        ' multiplier, otherwise it is multiplied: 112 at a rate of 12 gives 100 in the first case
        ' and 125.44 in the second, rounded to decRen decimals. CDbl throws if txteiva1 is not
        ' numeric.
        If yesIva Then
            Vc = " Precio de Venta sin " + IVApais.ToString
            ' The tax multiplier is built as text: Format pads the rate to two integer digits and
            ' Replace drops the decimal comma or dot, so a rate of 12 gives "12,00" or "12.00" →
            ' "1.1200", read as 1.12, and 12.5 gives 1.125. A rate of 5
            ' gives 1.05. txteiva1 must hold a number below 100.
            Vredondeado = Math.Round(Vseparado / Val("1." + Replace(Replace(Format(CDbl(txteiva1.Text), "00.00"), ",", ""), ".", "")), decRen)
            M = Mone.ToString + " " & Vredondeado
        Else
            Vc = " Precio de Venta con " + IVApais.ToString
            Vredondeado = Math.Round(Vseparado * Val("1." + Replace(Replace(Format(CDbl(txteiva1.Text), "00.00"), ",", ""), ".", "")), decRen)
            M = Mone.ToString + " " & Vredondeado
        End If

        ' The tooltip is only set for a positive value; for zero or below, any tooltip set before
        ' stays on the label.
        If Vseparado > 0 Then
            ToolTip1.SetToolTip(ilab, M) ' configura el tooltip que mostrara la imagen y el valor del label
            ToolTip1.ToolTipTitle = Vc
            ToolTip1.ToolTipIcon = ToolTipIcon.Info ' configura el icono info del tooltip
        End If

    End Sub
    Private Sub cmbivacompra_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbivacompra.SelectedIndexChanged
        ' As with cmbmelocambia, the formula is only reapplied for a change made while the combo
        ' has focus.
        If cmbivacompra.Focused = False Then Exit Sub
        AplicarFormula()
    End Sub

    Private Sub ToolStripButton3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        If db3.Rows.Count = 0 Then Exit Sub
        ItemsImpresos = 0
        ' maximoTotal is the last row index, not the row count: five rows give 4.
        maximoTotal = db3.Rows.Count - 1
        imprimirtodos(1, True)
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        If Dbcompra.Rows.Count = 0 Then Exit Sub
        ItemsImpresos = 0
        maximoTotal = Dbcompra.Rows.Count - 1
        imprimirtodos(0, True)
    End Sub
    Private Sub ToolStripButton5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        If db3.Rows.Count = 0 Then Exit Sub
        ' HRespA is set to False before Seguro so the export stops unless Seguro sets it to True.
        HRespA = False : Seguro(15, "")
        If HRespA = False Then
            Exit Sub
        End If
        ' A temporary grid holds the first eight db3 columns plus the document's date, invoice and
        ' supplier, so every exported row carries its own header data.
        Dim dbComprasNuevoF As New DataGridView
        If dbComprasNuevoF.ColumnCount > 1 Then Exit Sub
        dbComprasNuevoF.Columns.Clear()
        dbComprasNuevoF.Columns.Add(0, "Cantidad")
        dbComprasNuevoF.Columns.Add(1, "Codigo")
        dbComprasNuevoF.Columns.Add(2, "Detalle")
        dbComprasNuevoF.Columns.Add(3, "Desc %")
        dbComprasNuevoF.Columns.Add(4, IVApais.ToString + " Compra")
        dbComprasNuevoF.Columns.Add(5, "Costo " + Mone.ToString)
        dbComprasNuevoF.Columns.Add(6, "Sub Total " + Mone.ToString)
        dbComprasNuevoF.Columns.Add(7, "Costo Full " + Mone.ToString)
        dbComprasNuevoF.Columns.Add(8, "Fecha")
        dbComprasNuevoF.Columns.Add(9, "Factura")
        dbComprasNuevoF.Columns.Add(10, "Proveedor")

        For i As Integer = 0 To db3.RowCount - 1
            ' The last three values come from lblfecha1, lblfact1 and lblprov1, so every row gets
            ' the same header fields.
            dbComprasNuevoF.Rows.Add(db3.Item(0, i).Value, db3.Item(1, i).Value, db3.Item(2, i).Value, db3.Item(3, i).Value, db3.Item(4, i).Value, db3.Item(5, i).Value, db3.Item(6, i).Value, db3.Item(7, i).Value, lblfecha1.Text, lblfact1.Text, lblprov1.Text)
        Next
        Dim S As SaveFileDialog = New SaveFileDialog
        S.Title = "Exportar Productos en Compra Actual"
        ' The filter offers .xls first and tab-delimited .txt second.
        S.Filter = "Archivo de Excel (*.xls) |*.xls| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        ' The Try covers both the dialog and the export; an exception shows the same failure
        ' message as a False return, with the exception's text added.
        Try
            If S.ShowDialog = Windows.Forms.DialogResult.OK Then
                If ExportarReporteS(dbComprasNuevoF, "Productos Incluidos en Documento " + lblfact1.Text + " de fecha " + lblfecha1.Text, S.FileName, "") = True Then MsgBox("¡Reporte Exportado Satisfactoriamente!", MsgBoxStyle.Information, "Reporte Satisfactorio") Else MsgBox("¡No se pudo exportar el reporte!", MsgBoxStyle.Critical, "Error al Exportar")
            End If
        Catch ex As Exception
            MsgBox("¡No se pudo exportar el reporte!" + vbNewLine + ex.Message, MsgBoxStyle.Critical, "Error al Exportar")
        End Try
    End Sub

    Private Sub ExportarElListadoDeComprasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarElListadoDeComprasToolStripMenuItem.Click
        If Dbcompra.Rows.Count = 0 Then Exit Sub
        HRespA = False : Seguro(15, "")
        If HRespA = False Then
            Exit Sub
        End If
        Dim S As SaveFileDialog = New SaveFileDialog
        S.Title = "Exportar Todas las compras"
        S.Filter = "Archivo de Excel (*.xls) |*.xls| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If S.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The footer is "Totales", then 16 tab characters, then lbtotalg, which puts the
                ' total 16 tab stops to the right in the delimited output.
                If ExportarReporteS(Dbcompra, "Listado Historico de Compras " + cmbmoving.Text + ",desde " + date1.Text + " hasta " + date2.Text, S.FileName, "Totales" + StrDup(16, Chr(9)) + lbtotalg.Text) = True Then MsgBox("¡Reporte Exportado Satisfactoriamente!", MsgBoxStyle.Information, "Reporte Satisfactorio") Else MsgBox("¡No se pudo exportar el reporte!", MsgBoxStyle.Critical, "Error al Exportar")
            End If
        Catch ex As Exception
            MsgBox("¡No se pudo exportar el reporte!" + vbNewLine + ex.Message, MsgBoxStyle.Critical, "Error al Exportar")
        End Try
    End Sub

    Private Sub ExportarTodosLosProductosEnCadaCompraListadaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarTodosLosProductosEnCadaCompraListadaToolStripMenuItem.Click
        If Dbcompra.RowCount < 1 Then Exit Sub
        HRespA = False : Seguro(15, "")
        If HRespA = False Then
            Exit Sub
        End If
        Dim dbComprasProductos As New DataGridView
        If dbComprasProductos.ColumnCount > 1 Then Exit Sub
        dbComprasProductos.Columns.Clear()

        dbComprasProductos.Columns.Add(0, "Cantidad")
        dbComprasProductos.Columns.Add(1, "Codigo")
        dbComprasProductos.Columns.Add(2, "Detalle")
        dbComprasProductos.Columns.Add(3, "Desc %")
        dbComprasProductos.Columns.Add(4, IVApais.ToString + " Compra")
        dbComprasProductos.Columns.Add(5, "Costo " + Mone.ToString)
        dbComprasProductos.Columns.Add(6, "Sub Total " + Mone.ToString)
        dbComprasProductos.Columns.Add(7, "Costo Full " + Mone.ToString)
        dbComprasProductos.Columns.Add(8, "Fecha")
        dbComprasProductos.Columns.Add(9, "Factura")
        dbComprasProductos.Columns.Add(10, "Proveedor")
        dbComprasProductos.Rows.Clear()
        Dim fallidos As Integer
        Dim filecarga As String
        For i As Integer = 0 To Dbcompra.RowCount - 1
            ' Each purchase's lines are read from a .dat file under RGlobaL + Empfolder +
            ' "Servicios\", named after column 0 of the list in upper case.
            filecarga = RGlobaL + Empfolder + "Servicios\" + Dbcompra.Item(0, i).Value.ToString.ToUpper + ".dat"
            Try
                ' File number 1 is shared by every pass, which is why it is closed in both Catch
                ' and Finally before the next file opens.
                FileOpen(1, filecarga, OpenMode.Input)

                Dim Vect(39) As String
                Do Until EOF(1)
                    ' Split replaces Vect with an array as long as the line has fields; a line
                    ' with fewer than eight tab-separated fields throws on the next line, so the
                    ' purchase counts as failed while the rows already added from its file stay.
                    Vect = Split(LineInput(1), vbTab)
                    ' Dbcompra columns 1, 2 and 5 go into the Fecha, Factura and Proveedor
                    ' columns, with the supplier in upper case.
                    dbComprasProductos.Rows.Add(Vect(0), Vect(1), Vect(2), Vect(3), Vect(4), Vect(5), Vect(6), Vect(7), Dbcompra.Item(1, i).Value, Dbcompra.Item(2, i).Value, Dbcompra.Item(5, i).Value.ToString.ToUpper)
                Loop

            Catch ex As Exception
                FileClose(1)
                ' fallidos counts purchases whose file could not be opened or fully read, not
                ' single lines.
                fallidos += 1
            Finally
                FileClose(1)
            End Try
        Next
        ' If no file gave any row, the handler ends without a message.
        If dbComprasProductos.Rows.Count = 0 Then Exit Sub
        ' If any file failed, nothing is exported: only the warning with the number of failed
        ' purchases is shown, even though the other rows were loaded.
        If fallidos > 0 Then
            MsgBox("¡No se pudo encontrar toda la información relacionada con las compras!" + vbNewLine + "Faltaron " & fallidos & " Soportes de Documentos", MsgBoxStyle.Exclamation, "Error de Soporte de Archivos")
        Else
            Dim S As SaveFileDialog = New SaveFileDialog
            S.Title = "Exportar Productos en Listado Historico"
            S.Filter = "Archivo de Excel (*.xls) |*.xls| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
            Try
                If S.ShowDialog = Windows.Forms.DialogResult.OK Then
                    If ExportarReporteS(dbComprasProductos, "Productos Incluidos en Historico de Compras (" + cmbmoving.Text + ")", S.FileName, "") = True Then MsgBox("¡Reporte Exportado Satisfactoriamente!", MsgBoxStyle.Information, "Reporte Satisfactorio") Else MsgBox("¡No se pudo exportar el reporte!", MsgBoxStyle.Critical, "Error al Exportar")
                End If
            Catch ex As Exception
                MsgBox("¡No se pudo exportar el reporte!" + vbNewLine + ex.Message, MsgBoxStyle.Critical, "Error al Exportar")
            End Try
        End If
    End Sub

End Class
