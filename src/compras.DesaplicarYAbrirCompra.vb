' Code for the purchases form that reverses a saved purchase or credit note against product stock
' and loads a listed purchase back into the editor. Des_aplicarTe walks the item grid db3 and, per
' row, sends one UPDATE to productos, then writes a purchase-history entry and an inventory
' movement. Opening a purchase starts from the list grid Dbcompra: CellEnter, Click and KeyPress
' keep slrow on the chosen row, and double-click or Enter calls laccion1. laccion1 fills the
' header fields from that row and sets the menus by status. It then loads the items through
' AbrirComprafile and recalculates totals.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System
Imports System.Threading
Imports System.Math

Partial Public Class compras
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Undoes the stock effect of every row in db3; sopla = 0 subtracts, as when annulling a
    ''' purchase, and any other value adds back, as when annulling a credit note. Quantities come
    ''' from columns 20–23 and 0, each multiplied by column 27. The entry value is column 7 × column
    ''' 27 × column 0. Each number has "," replaced by "." so a comma-decimal locale still yields
    ''' valid SQL: 1,5 × 2 = 3 becomes "3", and 2,5 × 3 = 7,5 becomes "7.5". The product is matched
    ''' on column 1, with quotes doubled. Updates already sent before an exception are not undone
    ''' here.
    ''' </summary>
    Function Des_aplicarTe(Optional ByVal sopla As Short = 0) As Boolean

        Dim reg1 As Boolean
        ' Counts rows whose UPDATE did not succeed; the loop carries on past them.
        Dim error1 As Integer
        Try
            ' The progress bar runs from 0 to the row count, and pb1.Value is set to each row
            ' index as the loop advances.
            pb1.Maximum = db3.Rows.Count
            For I1 As Integer = 0 To db3.Rows.Count - 1
                If sopla = 0 Then
                    ' Example: column 20 = 2 and column 27 = 12 lower pexiste by 24. Column 7 =
                    ' 5.5, column 27 = 12 and column 0 = 2 lower ptotalentradas by 132. NULLIF
                    ' turns a zero divisor into NULL, and IFNULL then keeps the old pcostosalen
                    ' rather than storing NULL. pcostosalen is computed from the columns already
                    ' reduced in this same statement.
                    reg1 = CrearVarios("UPDATE productos SET pexiste = pexiste -" & Replace(CDbl(db3.Item(20, I1).Value) * CDbl(db3.Item(27, I1).Value), ",", ".") & ",pdeposito1 = pdeposito1 - " & Replace(CDbl(db3.Item(21, I1).Value) * CDbl(db3.Item(27, I1).Value), ",", ".") & ",pdeposito2 = pdeposito2 - " & Replace(CDbl(db3.Item(22, I1).Value) * CDbl(db3.Item(27, I1).Value), ",", ".") & ",pdeposito3 = pdeposito3 - " & Replace(CDbl(db3.Item(23, I1).Value) * CDbl(db3.Item(27, I1).Value), ",", ".") & ",pentradasx = pentradasx - " & Replace(CDbl(db3.Item(0, I1).Value) * CDbl(db3.Item(27, I1).Value), ",", ".") & ",ptotalentradas = ptotalentradas - " & Replace(CDbl(CDbl(db3.Item(7, I1).Value * CDbl(db3.Item(27, I1).Value)) * db3.Item(0, I1).Value), ",", ".") & ",pcostosalen = IFNULL(round((pcostoinventi + ptotalentradas) / NULLIF(pinventarioinicial + pentradasx, 0),2), pcostosalen) WHERE pcode ='" & Replace(db3(1, I1).Value & "", "'", "''") & "' ;")
                    If reg1 Then
                        If db3.Item(33, I1).Value <> "" And db3.Item(34, I1).Value <> "" Then
                        End If
                        ' History for the annulment puts the quantity and rounded cost in the
                        ' outgoing pair of arguments and zeros in the incoming pair. This is the
                        ' mirror of the credit-note branch below.
                        Call Hist_comprasSave(txtemite.Text, txtnumfac.Text, "Anular Compra a: " & Strings.Left(txtprov.Text, 30), 0, 0, db3.Item(0, I1).Value, Round(CDbl(db3.Item(7, I1).Value), decTot), UCase(db3.Item(1, I1).Value))
                        ' Movement type 2 is recorded with the cash date and time from main, the
                        ' user and the machine.
                        Modifica_inventarioTodos(main.lblfecaja.Text, 2, db3.Item(1, I1).Value, db3.Item(2, I1).Value, db3.Item(0, I1).Value, db3.Item(8, I1).Value, db3.Item(7, I1).Value, main.lblfecaja.Text, main.lblhora.Text, "Anulación de Compra # " & txtnumfac.Text & " " & Strings.Left(txtprov.Text, 20), UserOnline, YoSoy, False)
                    Else
                        error1 += 1
                    End If
                Else
                    ' Same statement with every sign flipped, so the quantities are put back. The
                    ' average cost here is divided directly by pinventarioinicial + pentradasx,
                    ' without the NULLIF/IFNULL guard used in the subtract branch.
                    reg1 = CrearVarios("UPDATE productos SET pexiste = pexiste + " & Replace(CDbl(db3.Item(20, I1).Value) * CDbl(db3.Item(27, I1).Value), ",", ".") & ",pdeposito1 = pdeposito1 + " & Replace(CDbl(db3.Item(21, I1).Value) * CDbl(db3.Item(27, I1).Value), ",", ".") & ",pdeposito2 = pdeposito2 + " & Replace(CDbl(db3.Item(22, I1).Value) * CDbl(db3.Item(27, I1).Value), ",", ".") & ",pdeposito3 = pdeposito3 + " & Replace(CDbl(db3.Item(23, I1).Value) * CDbl(db3.Item(27, I1).Value), ",", ".") & ",pentradasx = pentradasx + " & Replace(CDbl(db3.Item(0, I1).Value) * CDbl(db3.Item(27, I1).Value), ",", ".") & ",ptotalentradas = ptotalentradas + " & Replace(CDbl(CDbl(db3.Item(7, I1).Value * CDbl(db3.Item(27, I1).Value)) * db3.Item(0, I1).Value), ",", ".") & ",pcostosalen = round((pcostoinventi + ptotalentradas) / (pinventarioinicial + pentradasx),2) WHERE pcode ='" & Replace(db3(1, I1).Value & "", "'", "''") & "' ;")
                    If reg1 Then
                        If db3.Item(33, I1).Value <> "" And db3.Item(34, I1).Value <> "" Then
                        End If
                        ' Here the quantity and cost go in the incoming pair of history arguments,
                        ' opposite to the purchase branch.
                        Call Hist_comprasSave(txtemite.Text, txtnumfac.Text, "Anular Nota de Credito Anterior: " & Strings.Left(txtprov.Text, 30), db3.Item(0, I1).Value, Round(CDbl(db3.Item(7, I1).Value), decTot), 0, 0, UCase(db3.Item(1, I1).Value))
                        ' Movement type 0 marks the stock coming back in.
                        Modifica_inventarioTodos(main.lblfecaja.Text, 0, db3.Item(1, I1).Value, db3.Item(2, I1).Value, db3.Item(0, I1).Value, db3.Item(8, I1).Value, db3.Item(7, I1).Value, main.lblfecaja.Text, main.lblhora.Text, "Anulación de Nota de Crédito # " & txtnumfac.Text & " " & Strings.Left(txtprov.Text, 20), UserOnline, YoSoy, False)
                    Else
                        error1 += 1
                    End If
                End If
                pb1.Value = I1
                ' Pauses 100 ms per row, so a 50-row document takes at least 5 seconds.
                Thread.Sleep(100)
            Next
            If error1 <> 0 Then
            End If
            ' The bar is reset, and the function returns True whether or not error1 counted any
            ' failed rows.
            pb1.Value = 0
            Return True
        Catch ex As Exception
            ' Any exception ends the loop at the current row, shows its number and message, and
            ' returns False.
            MsgBox(Err.Number & " " & ex.Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Opens the supplier picker with lblaccion set to 1.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Try
            rba.Focus()
            Proveedor.lblaccion.Text = 1
            Proveedor.ShowDialog()
        Catch ex As Exception
            ' If showing fails, the default instance is closed and disposed. Touching Proveedor
            ' again then makes a fresh instance, which is set up and shown a second time.
            Proveedor.Close()
            Proveedor.Dispose()
            txtemite.Focus()
            Proveedor.lblaccion.Text = 1
            Proveedor.ShowDialog()
        End Try
    End Sub

    Private Sub txtexistencia_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtexistencia.TextChanged
        ' Recalculates only when the text parses as a number, so an empty box or a lone "-" while
        ' typing does nothing. The three deposit boxes below follow the same rule.
        If IsNumeric(txtexistencia.Text) Then
            sumarexis()
        End If
    End Sub

    Private Sub txtdeposito1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdeposito1.TextChanged
        If IsNumeric(txtdeposito1.Text) Then
            sumarexis()
        End If
    End Sub

    Private Sub txtdeposito2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdeposito2.TextChanged
        If IsNumeric(txtdeposito2.Text) Then
            sumarexis()
        End If
    End Sub

    Private Sub txtdeposito3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdeposito3.TextChanged
        If IsNumeric(txtdeposito3.Text) Then
            sumarexis()
        End If
    End Sub

    Private Sub dbcompra_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Dbcompra.CellEnter
        ' slrow is the row index that laccion1 reads from.
        slrow = Dbcompra.CurrentRow.Index
    End Sub

    Private Sub dbcompra_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dbcompra.Click
        ' Guards against CurrentRow being Nothing on an empty grid.
        If Dbcompra.Rows.Count = 0 Then Exit Sub
        slrow = Dbcompra.CurrentRow.Index
    End Sub

    Private Sub dbcompra_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dbcompra.DoubleClick
        If Dbcompra.Rows.Count = 0 Then Exit Sub
        laccion1()
    End Sub

    ''' <summary>
    ''' Loads the purchase at slrow into the edit fields and sets the menus for its status. It also
    ''' marks an unapplied purchase as in use and loads its items.
    ''' </summary>
    Private Sub laccion1()

        ' A save-enabled toolbar means another purchase is open for editing, so loading is
        ' refused.
        If tlsalvar.Enabled = True Then
            MsgBox("¡Se esta ejecutando una compra en este momento!", MsgBoxStyle.Exclamation, "Compras")
            Exit Sub
        End If

        lblcompran.Text = Dbcompra.Item(0, slrow).Value.ToString.ToUpper
        txtemite.Text = Dbcompra.Item(1, slrow).Value.ToString
        txtnumfac.Text = Dbcompra.Item(2, slrow).Value.ToString.ToUpper
        txtcontrol.Text = Dbcompra.Item(3, slrow).Value.ToString.ToUpper
        txtidprov.Text = Dbcompra.Item(4, slrow).Value
        txtna.Text = Dbcompra.Item(31, slrow).Value.ToString

        txtprov.Text = Dbcompra.Item(5, slrow).Value.ToString.ToUpper
        txtrifprov.Text = Dbcompra.Item(6, slrow).Value.ToString.ToUpper
        txtvence.Text = Dbcompra.Item(7, slrow).Value
        cmbmoneda.Text = Dbcompra.Item(8, slrow).Value
        lblformat.Text = cmbmoneda.Text
        Label51.Text = cmbmoneda.Text

        txtdesc1.Text = Reemplazardecimales(Dbcompra.Item(9, slrow).Value)
        txtdesc2.Text = Reemplazardecimales(Dbcompra.Item(10, slrow).Value)
        txtdesc3.Text = Reemplazardecimales(Dbcompra.Item(11, slrow).Value)
        txtrec.Text = Reemplazardecimales(Dbcompra.Item(12, slrow).Value)

        lblformula.Text = Dbcompra.Item(14, slrow).Value
        LBLSUBtotal.Text = Reemplazardecimales(Dbcompra.Item(16, slrow).Value)

        ' Blank or non-numeric cells are written back into the grid with defaults: 1 for the type
        ' flags in columns 19–20 and 0 for the amounts in columns 21–29. The reads that follow
        ' then always see usable values.
        If Dbcompra.Item(19, slrow).Value = "" Then Dbcompra.Item(19, slrow).Value = 1
        If Dbcompra.Item(20, slrow).Value = "" Then Dbcompra.Item(20, slrow).Value = 1
        If Not IsNumeric(Dbcompra.Item(21, slrow).Value) Then Dbcompra.Item(21, slrow).Value = 0
        If Not IsNumeric(Dbcompra.Item(22, slrow).Value) Then Dbcompra.Item(22, slrow).Value = 0
        If Not IsNumeric(Dbcompra.Item(23, slrow).Value) Then Dbcompra.Item(23, slrow).Value = 0
        If Not IsNumeric(Dbcompra.Item(24, slrow).Value) Then Dbcompra.Item(24, slrow).Value = 0
        If Not IsNumeric(Dbcompra.Item(25, slrow).Value) Then Dbcompra.Item(25, slrow).Value = 0
        If Not IsNumeric(Dbcompra.Item(26, slrow).Value) Then Dbcompra.Item(26, slrow).Value = 0
        If Not IsNumeric(Dbcompra.Item(27, slrow).Value) Then Dbcompra.Item(27, slrow).Value = 0
        If Not IsNumeric(Dbcompra.Item(28, slrow).Value) Then Dbcompra.Item(28, slrow).Value = 0
        If Not IsNumeric(Dbcompra.Item(29, slrow).Value) Then Dbcompra.Item(29, slrow).Value = 0

        ' Column 19 nonzero means a purchase invoice; zero means a credit note, and the labels
        ' change to match.
        If Val(Dbcompra.Item(19, slrow).Value) <> 0 Then
            rba.Checked = True
            rnc.Checked = False
            Label13.Text = "Factura #"
            Label55.Text = "Factura de Compra "
        Else
            rba.Checked = False
            rnc.Checked = True
            Label13.Text = "N. Credito"
            Label55.Text = "Nota de Credito "

        End If

        ' Column 20 nonzero fills the five local-cost boxes from columns 21–25. Zero fills the
        ' import-cost boxes from columns 21–29 and 34–37 and recomputes the import totals.
        If Val(Dbcompra.Item(20, slrow).Value) <> 0 Then
            rbamb.Checked = True
            txtprobase.Text = Dbcompra.Item(21, slrow).Value
            txtflt.Text = Dbcompra.Item(22, slrow).Value
            txtotr.Text = Dbcompra.Item(23, slrow).Value
            txtfl1.Text = Dbcompra.Item(24, slrow).Value
            txtfl2.Text = Dbcompra.Item(25, slrow).Value
        Else
            rbamb.Checked = False
            RadioButton3.Checked = True
            txtfobi.Text = Dbcompra.Item(21, slrow).Value
            txtfletei.Text = Dbcompra.Item(22, slrow).Value
            txtseguroi.Text = Dbcompra.Item(23, slrow).Value
            txtajusti.Text = Dbcompra.Item(24, slrow).Value
            txtotri.Text = Dbcompra.Item(25, slrow).Value
            txtderi.Text = Dbcompra.Item(26, slrow).Value
            txtnaci.Text = Dbcompra.Item(27, slrow).Value
            txtajus2i.Text = Dbcompra.Item(28, slrow).Value
            TextBox4.Text = Dbcompra.Item(29, slrow).Value
            txtotr1.Text = Dbcompra.Item(34, slrow).Value
            txtotr2.Text = Dbcompra.Item(35, slrow).Value
            txtprovee2.Text = Dbcompra.Item(36, slrow).Value
            lblid2.Text = Val(Dbcompra.Item(37, slrow).Value)
            sumarImporta()

        End If

        If Val(Dbcompra.Item(30, slrow).Value) = 0 Then
            rbcre.Checked = False
        Else
            rbcre.Checked = True
        End If

        ' With no application date stored, the emission date is used.
        If Dbcompra.Item(32, slrow).Value = "" Then
            txtaplica.Text = txtemite.Text
        Else
            txtaplica.Text = Dbcompra.Item(32, slrow).Value
        End If

        If Not IsNumeric(Dbcompra.Item(33, slrow).Value) Then Dbcompra.Item(33, slrow).Value = 0
        txtdescuentog1.Text = Dbcompra.Item(33, slrow).Value

        If Not IsNumeric(Dbcompra.Item(38, slrow).Value) Then Dbcompra.Item(38, slrow).Value = 0
        txtindirec.Text = Dbcompra.Item(38, slrow).Value

        lblprov1.Text = txtprov.Text.ToUpper
        lblfecha1.Text = txtemite.Text
        lblfact1.Text = txtnumfac.Text
        Label47.Text = LBLSUBtotal.Text
        LlamaListas()
        chktipoprod.CheckState = CheckState.Checked
        Label56.Text = "Total Unidades"

        tlkill.Enabled = True
        EliminarCompraAplicadaYQuitarLosProductosDelInventarioToolStripMenuItem.Enabled = True
        EliminarCompraAplicadaSINQuitarLosProductosDelInventarioToolStripMenuItem.Enabled = True
        EliminarCompraNoAplicadaSinAplicarToolStripMenuItem1.Enabled = True


        ' An applied purchase only gets its products locked and the applied-delete options. Any
        ' other status enables save and cancel, so laccion1 will refuse another load until the
        ' editor is cleared.
        If lblformula.Text = "Aplicada" Then
            BloquearProdts(True)
            TabControl1.SelectTab(1)
            TabC2.SelectTab(2)
            EliminarCompraNoAplicadaSinAplicarToolStripMenuItem1.Enabled = False
        Else
            EliminarCompraAplicadaYQuitarLosProductosDelInventarioToolStripMenuItem.Enabled = False
            EliminarCompraAplicadaSINQuitarLosProductosDelInventarioToolStripMenuItem.Enabled = False
            BloquearProdts(False)
            tlsalvar.Enabled = True
            tlcancel.Enabled = True
            button8.Enabled = True
            TabControl1.SelectTab(1)

            ' Records the current user, the machine and 'En Uso' on the lista_compras row for this
            ' purchase code.
            CrearVarios("UPDATE lista_compras SET Buy_usuario ='" & Replace(UserOnline, "'", "''") & "',buy_equipo ='" & Replace(YoSoy, "'", "''") & "',Buy_status='En Uso' where  buy_codigo='" & Replace(lblcompran.Text, "'", "''") & "';")

        End If
        'busco los items
        If Not AbrirComprafile(Dbcompra.Item(0, slrow).Value.ToString.ToUpper) Then
            ' Without items, deleting with stock removal is disabled and edondition is set to
            ' True; edondition is False when the items load.
            MsgBox("¡No puede encontrarse los Items de esta compra!", MsgBoxStyle.Exclamation, "Compras")
            EliminarCompraAplicadaYQuitarLosProductosDelInventarioToolStripMenuItem.Enabled = False
            edondition = True
        Else
            edondition = False
            siloca()
        End If
        ' Totals are recomputed in either case, including when no items were found.
        sumarcompra()

    End Sub

    ''' <summary>
    ''' Clears and refills the VAT, unit and pricing-mode lists with fixed choices and selects the
    ''' first of each, so repeated calls leave no duplicates.
    ''' </summary>
    Sub LlamaListas()
        cmbivacompra.Items.Clear()
        cmbivacompra.Items.Add("IVA1")
        cmbivacompra.Items.Add("IVA2")
        cmbivacompra.Items.Add("IVA3")
        cmbivacompra.Items.Add("EXENTO")
        cmbivacompra.Text = "IVA1"

        cmbunidas.Items.Clear()
        cmbunidas.Items.Add("UNIDAD")
        cmbunidas.Items.Add("BULTO")
        cmbunidas.Items.Add("CAJA")
        cmbunidas.Items.Add("EMPAQUE")
        cmbunidas.Items.Add("PAQUETE")
        cmbunidas.Text = "UNIDAD"

        cmbmelocambia.Items.Clear()
        cmbmelocambia.Items.Add("Definiendo el Porcentaje de Ganancia")
        cmbmelocambia.Items.Add("Estableciendo el Precio Manualmente")
        cmbmelocambia.Text = "Definiendo el Porcentaje de Ganancia"
    End Sub

    Private Sub Dbcompra_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Dbcompra.KeyPress
        If Dbcompra.Rows.Count = 0 Then Exit Sub
        ' Chr(13) is Enter, which opens the row the same way a double-click does.
        If e.KeyChar = Chr(13) Then
            laccion1()
        End If

    End Sub

    Private Sub db3_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles db3.CellEnter
        If db3.Rows.Count = 0 Then Exit Sub
        ' slrow1 tracks the current item row in db3, separate from slrow on the list grid.
        slrow1 = db3.CurrentRow.Index
    End Sub
End Class
