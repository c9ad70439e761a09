' Looks up a product by code or reference, fills the purchase form with its stored costs, prices
' and stock, works out a full unit cost from the typed purchase cost, and appends the product as
' one row to the purchase table db3. Pressing Enter in txtsearch loads the product and sets
' lbloldcode, which the add button and AplicarFormula both treat as "a product is loaded". The add
' button validates the inputs, recalculates the cost, adds the row, then saves it as a new
' purchase or into the open one, depending on whether lblcompran is empty. The lookup uses the
' shared CoN, myCommand, myAdapter and myData objects, which must be connected through ConectaLe
' first.
Imports MySql.data
Imports MySql.Data.MySqlClient
Partial Public Class compras
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each failed check shows a message, focuses the field to fix and stops. The checks run in
    ''' order: loaded product, non-compound type, cost, sale price 1, the price warnings, tax
    ''' choice, then quantity.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnagregaprod.Click
        If lbloldcode.Text = Nothing Then
            MsgBox("¡No hay Ningun Producto especificado!", MsgBoxStyle.Exclamation, "Compras")
            txtsearch.Focus()
        Else
            ' txttipo holds the pden value loaded by the search; 1 blocks the product as compound.
            If Val(txttipo.Text) = 1 Then
                MsgBox("¡No puede agregar un producto compuesto a esta compra!", MsgBoxStyle.Exclamation, "Producto Compuesto")
            Else
                If Not IsNumeric(txtcosto.Text) Then
                    MsgBox("¡Debe especificar un precio de costo válido!", MsgBoxStyle.Exclamation, "Compras")
                    txtcosto.Focus()
                Else
                    If Not IsNumeric(txtprecio1.Text) Then
                        MsgBox("¡Debe especificar un precio de venta válido!", MsgBoxStyle.Exclamation, "Compras")
                        txtprecio1.Focus()
                    Else
                        ' Blank or non-numeric optional prices and percentages are set to 0 so the
                        ' row gets numbers.
                        If Not IsNumeric(txtprecio2.Text) Then txtprecio2.Text = 0
                        If Not IsNumeric(txtpr1.Text) Then txtpr1.Text = 0
                        If Not IsNumeric(txtpr2.Text) Then txtpr2.Text = 0
                        ' Equal counts too. For example, a full cost of 10 and a price 1 of 10
                        ' raises the warning; answering Yes keeps going.
                        If CDbl(lblpreciop1.Text) <= CDbl(lblelcostofull.Text) Then
                            Dim res As Short = MsgBox("¡El precio de venta (1) es menor O Igual al precio de costo!" & vbNewLine & "¿Desea Permitir esta exepción en Precio(1)?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Compras")
                            If res = vbNo Then
                                txtprecio1.Focus()
                                Exit Sub
                            End If
                        End If
                        ' Price 2 is only checked when it is above 0, and only a strictly lower
                        ' value warns, so price 2 may equal the cost.
                        If lblpreciop2.Text > 0 And CDbl(lblpreciop2.Text) < CDbl(lblelcostofull.Text) Then
                            Dim res As Short = MsgBox("¡El precio de venta (2) es menor que el precio de costo!" & vbNewLine & "¿Desea Permitir esta exepción en Precio(2)?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Compras")
                            If res = vbNo Then
                                txtprecio2.Focus()
                                Exit Sub
                            End If
                        End If
                        ' Only IVA1, IVA2, IVA3 and EXENTO pass, even though AplicarFormula also
                        ' knows IVA4.
                        If cmbivacompra.Text = "IVA1" Or cmbivacompra.Text = "IVA2" Or cmbivacompra.Text = "IVA3" Or cmbivacompra.Text = "EXENTO" Then
                            'continua
                        Else
                            MsgBox("¡Debe seleccionar un impuesto valido para (Precios de Costo)!", MsgBoxStyle.Exclamation, "Compras")
                            cmbivacompra.Focus()
                            Exit Sub
                        End If

                        If Not IsNumeric(txtexistencia.Text) Then txtexistencia.Text = 0
                        If Not IsNumeric(txtdeposito1.Text) Then txtdeposito1.Text = 0
                        If Not IsNumeric(txtdeposito2.Text) Then txtdeposito2.Text = 0
                        If Not IsNumeric(txtdeposito3.Text) Then txtdeposito3.Text = 0

                        ' Recalculates right before the row is built, so lblelcostofull matches
                        ' the latest inputs.
                        sumarexis()
                        AplicarFormula()
                        CalculoPreciosVenta()
                        ' Total quantity across the store field and the three deposits. For
                        ' example, 5 + 0 + 2 + 0 = 7, which becomes the row's first column and
                        ' multiplies the line cost.
                        Dim sum As Double = CDbl(txtexistencia.Text) + CDbl(txtdeposito1.Text) + CDbl(txtdeposito2.Text) + CDbl(txtdeposito3.Text)
                        If sum = 0 Then
                            MsgBox("¡No hay cantidades especificadas!", MsgBoxStyle.Exclamation, "Compras")
                            txtexistencia.Focus()
                            Exit Sub
                        End If
                        ' From here the panel is disabled and toton is False; toton is set back to
                        ' True only in the branch that creates a new purchase.
                        Panel1.Enabled = False
                        toton = False
                        ' Per its message, a False result means the code is already in the
                        ' purchase list.
                        If comprobarCodigO(lbloldcode.Text) = False Then
                            MsgBox("¡Ya existe este producto (" + lbloldcode.Text + ") en la lista de Compras!" & vbNewLine & "No puede duplicarlo en el mismo documento", MsgBoxStyle.Exclamation, "Producto Repetido")
                            Exit Sub
                        End If

                        Dim nwid As String = ""
                        Dim inter As String = ""
                        Dim facti As String = ""
                        Dim prox As String = ""
                        ' Values must follow db3's column order. The line cost is the typed cost
                        ' times the quantity, e.g. 12.5 × 7 = 87.5. The product type is stored as
                        ' the CheckState number, and the four empty strings fill the last columns.
                        db3.Rows.Add(sum, lbloldcode.Text, txtdescribe.Text, txtdescproducto.Text, cmbivacompra.Text,
                                     txtcosto.Text, CDbl(txtcosto.Text) * sum, lblelcostofull.Text,
                                     txtprecio1.Text, txtpr1.Text, txtprecio2.Text, txtpr2.Text,
                                     0, 0, 0, 0, txtemite.Text, txtnumfac.Text, txtidprov.Text, "",
                                     txtexistencia.Text, txtdeposito1.Text, txtdeposito2.Text, txtdeposito3.Text, 0, lblivapventa.Text, cmbunidas.Text, lblderiva.Text, Val(chktipoprod.CheckState), 0, 0, nwid, inter, facti, prox)
                        sumarcompra()

                        ' An empty lblcompran means no purchase has been saved yet. The invoice
                        ' header is copied, the purchase is created, today's list is reloaded and
                        ' the save/cancel buttons are enabled. Otherwise the row goes into the
                        ' purchase numbered in lblcompran.
                        If lblcompran.Text = Nothing Then
                            lblfact1.Text = txtnumfac.Text
                            lblfecha1.Text = txtemite.Text
                            lblprov1.Text = txtprov.Text

                            GuardarComPrA()
                            CargarCompras(date1.Text, date2.Text, "HOY", 0, False)
                            tlsalvar.Enabled = True
                            tlcancel.Enabled = True
                            button8.Enabled = True
                            toton = True

                        Else
                            GuardaComprafile(lblcompran.Text)
                        End If

                        ' Clears the inputs so the next product can be scanned into the search
                        ' box.
                        LIMPIAR_tODOS(True, False)
                        LimpiarAbajo()
                        sumarexis()
                        Label92.Focus()
                        txtsearch.Focus()
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Resets discount, prices, quantities and cost for the next item. lblderiva goes back to "1"
    ''' so AplicarFormula divides the cost by one.
    ''' </summary>
    Sub LimpiarAbajo()
        txtdescproducto.Text = 0

        txtprecio1.Text = ""
        txtprecio2.Text = ""
        lblpreciop1.Text = 0
        lblpreciop2.Text = 0
        txtexistencia.Text = 0
        txtdeposito1.Text = 0
        txtdeposito2.Text = 0
        txtdeposito3.Text = 0

        lblderiva.Text = "1"
        lblelcostofull.Text = 0
        txtcosto.Text = ""
    End Sub
    ''' <summary>
    ''' Only Enter starts a search, and an empty box is ignored. Apostrophes become hyphens before
    ''' the lookup.
    ''' </summary>
    Private Sub txtsearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtsearch.KeyPress
        If txtsearch.Text = Nothing Then Exit Sub
        If e.KeyChar = Chr(13) Then
            txtsearch.Text = Replace(txtsearch.Text, "'", "-")
            ' When Label6 reads "Ref...", the search matches the reference column instead of the
            ' product code.
            If Label6.Text = "Ref..." Then
                Buscar_producto_enCompras(txtsearch.Text, 1)
            Else
                Buscar_producto_enCompras(txtsearch.Text)
            End If
        End If
    End Sub
    '@buscar productos cuando tipea algo
    Friend Sub Buscar_producto_enCompras(ByVal bfind As String, Optional sear1 As Short = 0)
        ' If the connection cannot be opened, the form fields are left as they were.
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then
            Exit Sub
        End If
        myData = New DataTable
        myCommand.Connection = CoN
        Dim crit As String = "pcode"
        If sear1 = 1 Then
            crit = "preferencia"
        Else
            crit = "pcode"
        End If
        ' The column name comes only from the two fixed choices above; the typed value is passed
        ' as a parameter.
        myCommand.CommandText = "select * FROM productos where " + crit + " =@bfind;"
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@bfind", bfind)
        myAdapter.SelectCommand = myCommand
        myAdapter.Fill(myData)
        ' Only the first matching row is used.
        If myData.Rows.Count > 0 Then ' ya existe el cod de producto
            lbloldcode.Text = myData.Rows(0).Item("pcode").ToString
            txtdescribe.Text = myData.Rows(0).Item("pdescribe").ToString
            lblcostoa.Text = Reemplazardecimales(myData.Rows(0).Item("pcosto").ToString)
            lblcostofact.Text = Reemplazardecimales(myData.Rows(0).Item("pcostoreal").ToString)
            If Not IsNumeric(lblcostofact.Text) Then lblcostofact.Text = 0
            ' Other costs are the stored cost minus the real cost, e.g. 110 − 100 = 10, rounded to
            ' decRen decimals.
            txtotroscostos.Text = Math.Round(lblcostoa.Text - lblcostofact.Text, decRen)
            txtpr1.Text = Reemplazardecimales(myData.Rows(0).Item("pporc1").ToString)
            txtpr2.Text = Reemplazardecimales(myData.Rows(0).Item("pporc2").ToString)
            lblmonedasem.Text = Val(myData.Rows(0).Item("pmoneydif").ToString)
            lblconquemon.Text = Devlacosita(Val(lblmonedasem.Text))
            lblivapventa.Text = myData.Rows(0).Item("piva").ToString  '@iva de venta
            llenarCeldaIva()
            ' Once llenarCeldaIva has run, a positive lblf3 forces the purchase tax to EXENTO and
            ' locks the combo. Otherwise the sale tax is proposed and can be changed.
            If Val(lblf3.Text) > 0 Then
                cmbivacompra.Text = "EXENTO"
                cmbivacompra.Enabled = False
            Else
                cmbivacompra.Text = lblivapventa.Text
                cmbivacompra.Enabled = True
            End If

            txtmide.Text = myData.Rows(0).Item("pmedida").ToString
            ' Stock before this purchase is the store stock plus the three deposits.
            lblexantes.Text = (CDbl(Reemplazardecimales(myData.Rows(0).Item("pexiste").ToString)) + CDbl(Reemplazardecimales(myData.Rows(0).Item("pdeposito1").ToString)) + CDbl(Reemplazardecimales(myData.Rows(0).Item("pdeposito2").ToString)) + CDbl(Reemplazardecimales(myData.Rows(0).Item("pdeposito3").ToString)))
            lblcv1.Text = Reemplazardecimales(myData.Rows(0).Item("pventa1").ToString)
            lblp1.Text = Reemplazardecimales(myData.Rows(0).Item("pporc1").ToString)
            lblcv2.Text = Reemplazardecimales(myData.Rows(0).Item("pventa2").ToString)
            lblp2.Text = Reemplazardecimales(myData.Rows(0).Item("pporc2").ToString)
            txttipo.Text = Val(myData.Rows(0).Item("pden").ToString)
            ' Focus goes to the unit combo when it is usable, otherwise straight to the cost.
            If cmbunidas.Enabled = True Then
                cmbunidas.Focus()
            Else
                txtcosto.Focus()
            End If
            CalcularVmonedas()
        Else
            ' Not found: the product fields are cleared and lbloldcode is emptied, so adding and
            ' cost calculation refuse to run.
            lblmonedasem.Text = ""
            lbloldcode.Text = ""
            txtref.Text = ""
            txtdescribe.Text = ""
            lblcostoa.Text = 0
            lblcostofact.Text = 0
            txtotroscostos.Text = 0
            lblmonedasem.Text = 0
            lblconquemon.Text = Devlacosita(Val(lblmonedasem.Text))
            txtpr1.Text = 0
            txtpr2.Text = 0
            lblqtyempaque.Text = 1
            txteiva1.Text = 0
            lblexantes.Text = 0
            lblcv1.Text = 0
            lblp1.Text = 0
            lblcv2.Text = 0
            lblp2.Text = 0
            txttipo.Text = ""
            lblivapventa.Text = ""
            txtmide.Text = ""
            CalcularVmonedas()
            ' On Yes, the inventory form opens in create mode with the searched code uppercased
            ' and the supplier passed through the Tag properties. Its search and button 1 are
            ' disabled.
            Dim res As Integer = MsgBox("¡El Código " + bfind.ToUpper + ",solicitado no existe!" & vbNewLine & "¿Desea crear este producto?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Crear Producto")
            If res = vbYes Then
                invent.lblcrearaqui.Text = 1
                invent.txtidprovee.Tag = txtidprov.Text
                invent.txtprovee.Tag = txtprov.Text.ToUpper
                invent.Button1.Enabled = False 'quitamos el codigo en blanco
                invent.txtsearch.Enabled = False
                invent.TabControl1.SelectTab(0)
                invent.crearFromCompras(txtsearch.Text.ToUpper)
                invent.Show()
            End If
        End If
        ' Reached in both the found and not-found branches.
        CN_Close(CoN)
    End Sub

    ''' <summary>
    ''' Opens the search form marked with Tag "28" and "Compras" as caller, with its add button
    ''' enabled.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Busqueda.Tag = "28"
        Busqueda.lblllamada.Text = "Compras"
        Busqueda.btnadd.Enabled = True
        Busqueda.Show()
    End Sub


    Private Sub TextBox13_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdescproducto.KeyPress
        ' The typed separator goes through Cambiadecimales. Only digits, backspace, Enter, comma
        ' and period get through; any other key is swallowed as Chr(0). Enter moves on to the tax
        ' combo.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0"c To "9"c, Chr(8), Chr(13), ","c, "."c
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then cmbivacompra.Focus()

    End Sub

    Private Sub TextBox13_LostFocus(sender As Object, e As EventArgs) Handles txtdescproducto.LostFocus
        ' A blank or invalid discount becomes 0 before the cost is recalculated.
        If Not IsNumeric(txtdescproducto.Text) Then txtdescproducto.Text = 0
        AplicarFormula()
    End Sub
    '@aplicar el %iva ,costos ,etc
    Sub AplicarFormula()
        ' Needs a loaded product and a numeric cost above zero; otherwise lblelcostofull keeps its
        ' previous value.
        If lbloldcode.Text = "" Then Exit Sub
        If Not IsNumeric(txtcosto.Text) Then Exit Sub
        If txtcosto.Text <= 0 Then Exit Sub
        Dim porc As Double = txtdescproducto.Text
        Dim porce_iva As Double
        Dim comf1 As Double
        ' Any tax text not listed leaves the rate at 0.
        If cmbivacompra.Text = "IVA1" Then
            porce_iva = Iva1
        ElseIf cmbivacompra.Text = "IVA2" Then
            porce_iva = Iva2
        ElseIf cmbivacompra.Text = "IVA3" Then
            porce_iva = Iva3
        ElseIf cmbivacompra.Text = "IVA4" Then
            porce_iva = Iva4
        ElseIf cmbivacompra.Text = "EXENTO" Then
            porce_iva = 0
        End If
        '@calculo de monedas====
        If cmbmoneda.Text = Mone.ToString Then
            ' The base currency uses the cost as typed, while Mone1 and Mone2 multiply it by
            ' vmone1 or vmone2. If no currency matches, comf1 stays 0.
            comf1 = Math.Round(0.0 + txtcosto.Text, decRen)
        ElseIf cmbmoneda.Text = Mone1.ToString Then
            Dim ffm As Double = 1 * vmone1
            comf1 = Math.Round((txtcosto.Text * ffm), decRen)
        ElseIf cmbmoneda.Text = Mone2.ToString Then
            Dim ffm As Double = 1 * vmone2
            comf1 = Math.Round((txtcosto.Text * ffm), decRen)
        End If
        '@calculo de monedas fin
        If txtdesc1.Text > 0 Or txtdesc2.Text > 0 Or txtdesc3.Text > 0 Then
            ' The flag reflects whether any of the three extra discounts is positive.
            chkdesll.CheckState = CheckState.Checked
        Else
            chkdesll.CheckState = CheckState.Unchecked
        End If
        ' Each discount applies to the previous result, so they compound. For example, 100 with a
        ' 10% product discount gives 90; desc1 of 10 gives 81; with no further discounts, a 5%
        ' surcharge in txtrec gives 85.05.
        lblelcostofull.Text = (comf1 - ((comf1 * porc) / 100))
        lblelcostofull.Text = lblelcostofull.Text - ((lblelcostofull.Text * txtdesc1.Text) / 100)
        lblelcostofull.Text = lblelcostofull.Text - ((lblelcostofull.Text * txtdesc2.Text) / 100)
        lblelcostofull.Text = Math.Round(lblelcostofull.Text - ((lblelcostofull.Text * txtdesc3.Text) / 100), decRen)
        lblelcostofull.Text = Math.Round(lblelcostofull.Text + ((lblelcostofull.Text * txtrec.Text) / 100), decRen)
        'aplico el  iva  ===
        Dim incluyeiva As Double
        Dim indirectos As Double
        Dim iva_pais As Double
        ' Tax is added to the cost only when RadioButton3 is checked or the business is not a
        ' contributor; otherwise it is deductible and left out.
        If RadioButton3.Checked = True Or IsContribuyente = False Then ' Is no contribuyente... es el calculo del iva
            incluyeiva = (Math.Round((lblelcostofull.Text * Format(porce_iva, "00.00")) / 100, decRen))
            chkdirectos.CheckState = CheckState.Checked
            iva_pais = porce_iva
            chkdirectos.Text = "Directos " & (CDbl(lblpr1.Text) + iva_pais) & " %"
            Label3.Text = IVApais.ToString + " No deducible,Incluido como Costo Directo"
        Else
            incluyeiva = 0
            iva_pais = 0
            Label3.Text = IVApais.ToString + " Deducible,No Incluido como Costo"
        End If
        ' Tax, direct (lblpr1) and indirect (lblpr2) percentages are each taken from the
        ' discounted cost, not from each other. For example, 100 with 12% tax, 3% direct and 2%
        ' indirect gives 12 + 3 + 2, for a total of 117.
        If CDbl(lblpr1.Text) > 0 Then
            indirectos = Math.Round((lblelcostofull.Text * Format(CDbl(lblpr1.Text), "00.00")) / 100, decRen)
            chkdirectos.CheckState = CheckState.Checked
            chkdirectos.Text = "Directos " & (CDbl(lblpr1.Text) + iva_pais) & " %"
        Else
            indirectos = 0
            If iva_pais = 0 Then
                chkdirectos.CheckState = CheckState.Unchecked
                chkdirectos.Text = "Directos %"
            End If
        End If
        Dim forimp As Double
        If CDbl(lblpr2.Text) > 0 Then
            forimp = Math.Round((lblelcostofull.Text * Format(CDbl(lblpr2.Text), "00.00")) / 100, decRen)
            chkindirectos.CheckState = CheckState.Checked
            chkindirectos.Text = "Indirectos " & (lblpr2.Text) & " %"
        Else
            forimp = 0
            chkindirectos.CheckState = CheckState.Unchecked
            chkindirectos.Text = "Indirectos %"
        End If
        lblelcostofull.Text = Math.Round((lblelcostofull.Text + indirectos + forimp + incluyeiva), decRen)
        '@si tiene derivado
        Dim calpven As Double = Math.Round(lblelcostofull.Text / lblderiva.Text, decRen)
        lblelcostofull.Text = calpven
    End Sub
End Class
