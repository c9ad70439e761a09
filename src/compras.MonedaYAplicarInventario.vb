' Handles the purchase form's currency selector and posts the purchase grid db3 to the productos
' table. Choosing a currency copies it into two labels, sets an exchange factor in Label91 and
' then recomputes totals through sumarImporta. APlicarTe walks every grid row. When rba is
' checked, it adds the row's quantities and new prices to the product; otherwise it subtracts them
' as a credit note. For each update that succeeds, it writes history, label and inventory-movement
' records, and it returns True only when no update failed and no exception was raised.
Imports MySql.Data.MySqlClient

Partial Public Class compras
    Inherits System.Windows.Forms.Form

    Private Sub cmbmoneda_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbmoneda.KeyPress
        ' Enter is the only key that survives. Every other key is replaced by Chr(0), so nothing
        ' can be typed into the combo, and Enter moves on to the base price box.
        Select Case e.KeyChar
            Case Chr(13)
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then
            txtprobase.Focus()
        End If

    End Sub
    Private Sub cmbmoneda_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbmoneda.SelectedIndexChanged
        Label51.Text = cmbmoneda.SelectedItem
        lblformat.Text = cmbmoneda.SelectedItem
        ' The factor defaults to vmone1. The base currency Mone gets 1, Mone1 and Mone2 get their
        ' own rates, and any other text keeps the default.
        Label91.Text = vmone1
        If cmbmoneda.Text = Mone.ToString Then
            Label91.Text = 1
        ElseIf cmbmoneda.Text = Mone1.ToString Then
            Label91.Text = vmone1
        ElseIf cmbmoneda.Text = Mone2.ToString Then
            Label91.Text = vmone2
        End If
        sumarImporta()
    End Sub

    Public Function APlicarTe() As Boolean
        Dim errores As Integer
        Dim f As Integer
        Dim proveedor As String
        Dim idProveedor As String
        Dim iva, costoReal, gastos, desc1 As Double
        Try
            ' RadioButton3 switches to the second pair of supplier fields, and only that name is
            ' upper-cased.
            If RadioButton3.Checked Then
                proveedor = txtprovee2.Text.ToUpper
                idProveedor = lblid2.Text
            Else
                proveedor = txtprov.Text
                idProveedor = txtidprov.Text
            End If
            ' Each pass sets pb1.Value to f, so the bar stops one step short of Maximum before it
            ' is reset to 0.
            pb1.Maximum = db3.Rows.Count
            For f = 0 To db3.Rows.Count - 1
                iva = 0
                ' A VAT rate is added only when RadioButton3 is checked or the business is not a
                ' contribuyente. Unrecognised combo text also gives 0.
                If RadioButton3.Checked Or Not IsContribuyente Then
                    If cmbivacompra.Text = "IVA2" Then
                        iva = Iva2
                    ElseIf cmbivacompra.Text = "IVA3" Then
                        iva = Iva3
                    ElseIf cmbivacompra.Text = "IVA4" Then
                        iva = Iva4
                    ElseIf cmbivacompra.Text = "IVA1" Then
                        iva = Iva1
                    Else
                        iva = 0
                    End If
                Else
                    iva = 0
                End If
                If rba.Checked Then
                    ' An empty VAT code is stored back into the grid as IVA1 before it is saved to
                    ' piva and passed to EtiquetasGuarda.
                    If db3(25, f).Value = "" Then db3(25, f).Value = "IVA1"
                    ' Example: lblpr1 showing 5 with iva 12 stores pgastos = 17.
                    gastos = CDbl(lblpr1.Text) + iva
                    desc1 = CDbl(lblpr2.Text)
                    ' The quantity handed to calcularcostoReal is column 0 times the unit factor
                    ' in column 27.
                    costoReal = calcularcostoReal(db3(6, f).Value, db3(3, f).Value, CDbl(db3(0, f).Value) * CDbl(db3(27, f).Value))
                    ' Replace turns a comma decimal separator into a dot so the SQL literal
                    ' parses. Stock and each deposit grow by their column times factor 27: 2 units
                    ' times 12 adds 24 to pexiste. MySQL applies single-table SET assignments left
                    ' to right, so pcostosalen averages over the already increased ptotalentradas
                    ' and pentradasx.
                    If CrearVarios("UPDATE productos SET pproid ='" & MySqlHelper.EscapeString(idProveedor) & "',pproveedor ='" & MySqlHelper.EscapeString(proveedor) & "',piva ='" & MySqlHelper.EscapeString(db3(25, f).Value & "") & "',pcosto =" & Replace(CDbl(db3(7, f).Value), ",", ".") & _
                                   ",pcostoreal =" & Replace(costoReal, ",", ".") & ",pgastos =" & Replace(gastos, ",", ".") & ",pdesc1 =" & Replace(desc1, ",", ".") & _
                                   ",pventa1 =" & Replace(CDbl(db3(8, f).Value), ",", ".") & ",pporc1 =" & Replace(CDbl(db3(9, f).Value), ",", ".") & _
                                   ",pventa2 =" & Replace(CDbl(db3(10, f).Value), ",", ".") & ",pporc2 =" & Replace(CDbl(db3(11, f).Value), ",", ".") & _
                                   ",pexiste = pexiste +" & Replace(CDbl(db3(20, f).Value) * CDbl(db3(27, f).Value), ",", ".") & _
                                   ",pdeposito1 = pdeposito1 + " & Replace(CDbl(db3(21, f).Value) * CDbl(db3(27, f).Value), ",", ".") & _
                                   ",pdeposito2 = pdeposito2 + " & Replace(CDbl(db3(22, f).Value) * CDbl(db3(27, f).Value), ",", ".") & _
                                   ",pdeposito3 = pdeposito3 + " & Replace(CDbl(db3(23, f).Value) * CDbl(db3(27, f).Value), ",", ".") & _
                                   ",pentradasx =pentradasx +" & Replace(CDbl(db3(0, f).Value) * CDbl(db3(27, f).Value), ",", ".") & _
                                   ",ptotalentradas =ptotalentradas +" & Replace(CDbl(CDbl(db3(7, f).Value * CDbl(db3(27, f).Value)) * db3(0, f).Value), ",", ".") & _
                                   ",pcostosalen = round((pcostoinventi + ptotalentradas) / (pinventarioinicial + pentradasx),2) WHERE pcode ='" & MySqlHelper.EscapeString(db3(1, f).Value & "") & "';") Then
                        ' History records the quantity and rounded cost in the purchase columns
                        ' and leaves the credit columns at zero. The credit branch mirrors this.
                        Hist_comprasSave(txtemite.Text, txtnumfac.Text, "Compra a: " & Strings.Left(proveedor, 40), CDbl(db3(0, f).Value), Math.Round(CDbl(db3(7, f).Value), decTot), 0, 0, UCase(db3(1, f).Value))
                        EtiquetasGuarda(My.Forms.main.lblfecaja.Text, db3(1, f).Value & vbTab & db3(2, f).Value & vbTab & db3(8, f).Value & vbTab & db3(0, f).Value & vbTab & "REF: *" & Val(idProveedor) & "-" & txtnumfac.Text & "-" & txtemite.Text & "*" & vbTab & txtemite.Text & vbTab & db3(25, f).Value, "Compra " & idProveedor & " " & txtnumfac.Text & " " & Strings.Left(Replace(txtemite.Text, "/", ""), 4))
                        ' Movement type 0 marks an incoming purchase, as opposed to type 2 in the
                        ' credit branch.
                        Modifica_inventarioTodos(My.Forms.main.lblfecaja.Text, 0, db3(1, f).Value, db3(2, f).Value, db3(0, f).Value, db3(8, f).Value, db3(7, f).Value, My.Forms.main.lblfecaja.Text, My.Forms.main.lblhora.Text, "Compra Factura # " & txtnumfac.Text & " " & Strings.Left(proveedor, 20), UserOnline, YoSoy, False)
                    Else
                        ' A failed row is only counted, and the loop goes on. Rows already applied
                        ' stay in the database.
                        errores += 1
                    End If
                Else
                    ' The credit note reverses the same quantities and totals. NULLIF turns a zero
                    ' divisor into NULL, and IFNULL then keeps the previous pcostosalen instead of
                    ' failing.
                    If CrearVarios("UPDATE productos SET pexiste = pexiste -" & Replace(CDbl(db3(20, f).Value) * CDbl(db3(27, f).Value), ",", ".") & _
                                   ",pdeposito1 = pdeposito1 - " & Replace(CDbl(db3(21, f).Value) * CDbl(db3(27, f).Value), ",", ".") & _
                                   ",pdeposito2 = pdeposito2 - " & Replace(CDbl(db3(22, f).Value) * CDbl(db3(27, f).Value), ",", ".") & _
                                   ",pdeposito3 = pdeposito3 - " & Replace(CDbl(db3(23, f).Value) * CDbl(db3(27, f).Value), ",", ".") & _
                                   ",pentradasx = pentradasx - " & Replace(CDbl(db3(0, f).Value) * CDbl(db3(27, f).Value), ",", ".") & _
                                   ",ptotalentradas = ptotalentradas - " & Replace(CDbl(CDbl(db3(7, f).Value * CDbl(db3(27, f).Value)) * db3(0, f).Value), ",", ".") & _
                                   ",pcostosalen = IFNULL(round((pcostoinventi + ptotalentradas) / NULLIF(pinventarioinicial + pentradasx, 0),2), pcostosalen) WHERE pcode ='" & MySqlHelper.EscapeString(db3(1, f).Value & "") & "';") Then
                        Hist_comprasSave(txtemite.Text, txtnumfac.Text, "Nota de Credito: " & Strings.Left(txtprov.Text, 40), 0, 0, CDbl(db3(0, f).Value), Math.Round(CDbl(db3(7, f).Value), decTot), UCase(db3(1, f).Value))
                        ' This movement, of type 2, is logged only when the update succeeded.
                        Modifica_inventarioTodos(My.Forms.main.lblfecaja.Text, 2, db3(1, f).Value, db3(2, f).Value, db3(0, f).Value, db3(8, f).Value, db3(7, f).Value, My.Forms.main.lblfecaja.Text, My.Forms.main.lblhora.Text, "Compra Nota de Crédito # " & txtnumfac.Text & " " & Strings.Left(txtprov.Text, 20), UserOnline, YoSoy, False)
                    Else
                        errores += 1
                    End If
                End If
                pb1.Value = f
                ' This sleep blocks the UI thread 100 ms per row, so 50 rows take at least 5
                ' seconds.
                Threading.Thread.Sleep(100)
            Next
            pb1.Value = 0
            APlicarTe = (errores = 0)
        Catch ex As Exception
            ' An exception stops the remaining rows. Earlier updates are kept, and pb1 is not
            ' reset on this path.
            MsgBox(Err.Number & " " & ex.Message)
            APlicarTe = False
        End Try
    End Function
End Class
