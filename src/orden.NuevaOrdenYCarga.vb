' Runs the purchase-order form. Loading fills labels, colors and the tax-rate list from shared
' settings. Starting a new order first offers to save the current grid through GuardarOrden, then
' clears everything. Grid edits and key releases recompute totals through SumaOrden. The field
' slrow is shared between handlers: a click or key press records the current row, and a Delete key
' release removes that row.
Partial Public Class orden
    Inherits System.Windows.Forms.Form

    Private Sub Button10_Click(sender As System.Object, e As System.EventArgs) Handles Button10.Click
        ' The action code 3 is set on proveedor before it is shown modally. If showing it throws,
        ' the dialog is closed and disposed without any message.
        proveedor.lblaccion.Text = 3
        Try
            proveedor.ShowDialog()
        Catch ex As Exception
            proveedor.Close()
            proveedor.Dispose()
        End Try
    End Sub
    Private Sub AgregarClienteToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AgregarClienteToolStripMenuItem.Click
        ' Saving is only considered when the grid has rows and the order number is 0. In every
        ' other case the form goes straight to the reset below.
        If db1.Rows.Count > 0 And lblordennro.Text = 0 Then
            ' A "Guardado" status means the order already has a file in lblruta, so it is
            ' rewritten there without asking. A False result from GuardarOrden stops the new
            ' order.
            If lblestado.Text = "Guardado" Then
                If GuardarOrden(db1, lblruta.Text) = True Then
                    lblestado.Text = "Guardado"
                    Me.Text = "Orden de compra existente (" & lblruta.Text & ")"
                Else
                    Exit Sub
                End If
            Else
                ' Answering No skips saving and falls through to the reset.
                Dim result As Short = MsgBox("¿Desea guardar los cambios en la orden de compra actual?", vbQuestion + vbYesNo, "Guardar Orden")
                If result = vbYes Then
                    Dim saveFileDialog1 As New SaveFileDialog
                    saveFileDialog1.Title = "Guardar Orden de Compra"
                    saveFileDialog1.Filter = "Archivos internos de DordaBex |*.pst"
                    ' This branch needs an order number of 0, so the suggested name is always
                    ' "Orden de Compra 0".
                    saveFileDialog1.FileName = "Orden de Compra " & lblordennro.Text
                    ' Any exception from the dialog or from GuardarOrden is shown, and the new
                    ' order is not started after a failed save.
                    Try
                        If saveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                            If GuardarOrden(db1, saveFileDialog1.FileName) = True Then
                                lblestado.Text = "Guardado"
                                lblruta.Text = saveFileDialog1.FileName

                            Else
                                Exit Sub
                            End If
                        Else
                            ' Cancelling the dialog keeps the current order and skips the reset.
                            Exit Sub
                        End If
                    Catch ex As Exception
                        MsgBox(ex.Message, vbExclamation, "Guardar Orden")
                        Exit Sub
                    End Try
                End If
            End If
        End If
        ' This reset runs after a successful save or when the user chose No, in which case unsaved
        ' lines are discarded.
        lblestado.Text = "Nuevo"
        lblruta.Text = ""
        lblordennro.Text = 0
        lbldate.Text = main.lblfecaja.Text
        ' LimpiarTodo empties the grid, and SumaOrden then recomputes the totals for zero rows.
        LimpiarTodo()
        SumaOrden()
        Me.txtrifprov.Focus()
    End Sub

    ''' <summary>
    ''' Clears the supplier, payment and tax inputs and every grid row. It leaves the status, path,
    ''' number and date labels to the caller.
    ''' </summary>
    Private Sub LimpiarTodo()
        txtprov.Text = ""
        txtrifprov.Text = ""
        txttelef.Text = ""
        txtidprov.Text = ""
        txtdir.Text = ""
        txtmail.Text = ""
        cmbmedio.Text = ""
        txtref.Text = ""
        txtdetails.Text = ""
        txtivaret.Text = ""
        txtislr.Text = ""
        pxiva.Text = ""
        db1.Rows.Clear()
    End Sub

    Private Sub Orden_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Label1.Text = "Sub Total " & Mone.ToString
        Label5.Text = "Total " & Mone.ToString
        ' The tax column header and tax labels take their names from IVApais.
        db1.Columns(3).HeaderText = IVApais.ToString
        Label8.Text = "Total " & IVApais.ToString
        Label18.Text = IVApais.ToString
        Label19.Text = IDpais.ToString
        lblruta.Text = ""
        Label4.BackColor = MyColorDordaBex
        Label9.BackColor = MyColorDordaBex
        lbldate.BackColor = MyColorDordaBex
        lbldate.Text = main.lblfecaja.Text
        Label13.Text = "A Retener por " & IVApais.ToString
        cmbmedio.Text = ""
        cmbmedio.Items.Clear()
        cmbmedio.Items.Add("Deposito")
        cmbmedio.Items.Add("Transferencia")
        cmbmedio.Items.Add("Otros Pagos")
        cmbmedio.Items.Add("Definir luego")
        Me.Location = New Point(3, 5)
        ' The retention field is editable only when IsAgenteIva is True.
        txtivaret.Enabled = False
        If IsAgenteIva = True Then
            txtivaret.Enabled = True
        End If

        ' Each of IVA1 to IVA4 is added only if its rate is above zero, and EXENTO is always added
        ' last. The default is IVA1 when Iva1 > 0. For example, Iva1 = 0 and Iva2 = 8 give the
        ' items IVA2 and EXENTO, with EXENTO selected.
        pxiva.Items.Clear()
        If Iva1 > 0 Then
            pxiva.Items.Add("IVA1")
            pxiva.Text = "IVA1"
        Else
            pxiva.Text = "EXENTO"
        End If
        If Iva2 > 0 Then
            pxiva.Items.Add("IVA2")
        End If
        If Iva3 > 0 Then
            pxiva.Items.Add("IVA3")
        End If
        If Iva4 > 0 Then
            pxiva.Items.Add("IVA4")
        End If
        pxiva.Items.Add("EXENTO")
    End Sub
    Private Sub db1_CellLeave(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles db1.CellLeave
    End Sub
    Private Sub db1_CellValueChanged(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles db1.CellValueChanged
        If db1.Rows.Count = 0 Then Exit Sub
        ' Column 5 is the subtotal that SumaOrden itself writes back.
        If e.ColumnIndex = 5 Then Exit Sub
        SumaOrden()
    End Sub
    Private Sub db1_Click(sender As System.Object, e As System.EventArgs) Handles db1.Click
        If db1.Rows.Count = 0 Then Exit Sub
        ' Records the clicked row for a later Delete, and enables btndevol1.
        slrow = db1.CurrentRow.Index
        btndevol1.Enabled = True
    End Sub
    Private Sub db1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles db1.KeyDown
        If db1.CurrentRow Is Nothing Then Exit Sub
        slrow = db1.CurrentRow.Index
    End Sub
    Private Sub db1_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles db1.KeyUp
        If db1.RowCount = 0 Then Exit Sub
        If e.KeyCode = Keys.Delete Then
            ' slrow is used only while it is a valid index of a committed row. It is set only by a
            ' click or a key press on the grid.
            If slrow >= 0 AndAlso slrow < db1.RowCount AndAlso Not db1.Rows(slrow).IsNewRow Then
                db1.Rows.RemoveAt(slrow)
            End If
        End If
        ' Totals are recomputed after every key release on the grid, not only after Delete.
        SumaOrden()
    End Sub

End Class
