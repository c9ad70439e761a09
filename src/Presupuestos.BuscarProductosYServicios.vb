' Handles item lookup and the line grid of the quote form. Product and service searches query the
' database by exact code, fill the entry fields and offer up to two sale prices, and the grid
' handlers show a line's price with tax and remove lines. Both searches share the form-level
' command, adapter, table and connection: they open the connection first and close it on each exit
' path. Clicking or pressing a key in the grid stores the current row in slrow, which the context
' menu's remove command uses later, and every change to the grid's rows is followed by autosumaFac
' to recompute totals.
Partial Public Class Presupuestos
    Inherits System.Windows.Forms.Form

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Resets the form to a new quote: it clears client and item fields, empties the price list,
    ''' sets the tax code from IsContribuyente, clears the grid, recomputes totals over the empty
    ''' grid and puts focus on tx1.
    ''' </summary>
    Private Sub _localclear()
        lblestado.Text = "Nuevo"
        tx1.Clear()
        tx2.Clear()
        tx3.Clear()
        tx4.Clear()
        lblidcl.Text = 0
        lblemail.Clear()
        txtsearch.Clear()
        px1.Clear()
        txtprecio.Items.Clear()
        txtprecio.Text = 0
        txtcant.Clear()
        px2.Text = Nothing
        pxexist.Text = Nothing
        pxtipo.Text = Nothing
        If IsContribuyente Then
            pxiva.Text = "IVA1"
        Else
            pxiva.Text = "EXENTO"
        End If
        db1.Rows.Clear()
        autosumaFac()
        tx1.Focus()
    End Sub
    ''' <summary>
    ''' The tax code picks Iva1, Iva2 or Iva3. Any other code, including "EXENTO", uses rate 0, so
    ''' the multiplier is 1.0 and the price shows unchanged, rounded to decRen places.
    ''' </summary>
    Private Sub calcularPrecioIva(ByVal precio As Double, ByVal esiva As String)
        Try
            Dim ientero As Double

            If esiva = "IVA1" Then
                ientero = Iva1
            ElseIf esiva = "IVA2" Then
                ientero = Iva2
            ElseIf esiva = "IVA3" Then
                ientero = Iva3
            Else
                ientero = 0
            End If

            ' Builds the multiplier as "1." followed by the rate's digits with any comma or dot
            ' removed, and Val always reads "." as the decimal point. So rate 16 gives "1.1600" →
            ' 1.16, and price 100 shows 116. Rate 5.5 gives "1.0550" → 1.055. Rates are assumed to
            ' be under 100.
            lblprecioiva.Text = Math.Round(precio * Val("1." & Replace(Replace(Format(ientero, "00.00"), ",", ""), ".", "")), decRen)
        Catch ex As Exception
            ' Any conversion failure, such as a non-numeric price cell, shows 0 instead.
            lblprecioiva.Text = 0
        End Try
    End Sub
    Private Sub db1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles db1.Click
        If db1.Rows.Count = 0 Then Exit Sub
        ' slrow is form state shared with the remove command, so it has to be set here before a
        ' line can be removed.
        slrow = db1.CurrentRow.Index
        ' Column 3 holds the line's price and column 5 its tax code.
        calcularPrecioIva(db1.Item(3, slrow).Value, db1.Item(5, slrow).Value)
    End Sub

    Private Sub db1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles db1.KeyDown
        If db1.Rows.Count = 0 Then Exit Sub
        ' Does the same as the click handler, so the taxed price also updates when the user
        ' presses a key in the grid.
        slrow = db1.CurrentRow.Index
        calcularPrecioIva(db1.Item(3, slrow).Value, db1.Item(5, slrow).Value)
    End Sub

    Private Sub db1_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles db1.MouseClick
        ' Only a right click opens the context menu, placed at the pointer inside the grid.
        If e.Button = MouseButtons.Right Then
            Me.mc1.Show(db1, e.Location)
        End If
    End Sub
    Private Sub DevolverTodosToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DevolverTodosToolStripMenuItem.Click
        db1.Rows.Clear()
        autosumaFac()
    End Sub
    Private Sub DevolverToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DevolverToolStripMenuItem.Click
        If db1.Rows.Count = 0 Then Exit Sub
        ' Removes the row whose index slrow holds; the empty-grid check above keeps RemoveAt from
        ' running when there are no rows.
        db1.Rows.RemoveAt(slrow)
        autosumaFac()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Runs the menu item's search by raising its click.
        BuscarClientesToolStripMenuItem.PerformClick()
    End Sub
    Friend Function BuscarPorProductos(ByVal bfind As String) As Boolean
        ' Returns False without touching any field when the connection cannot be opened.
        If Not (ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal)) Then Return False
        myData = New DataTable
        myCommand.Connection = CoN

        myCommand.CommandText = "select pcode, pdescribe, pdepaid, pdepartamento, pproid, pproveedor, pextras, pcosto, pventa1, pporc1, pventa2, pporc2, pcmd, pden, pmedida, piva, pexiste, pdeposito1,pmoneydif from productos where pcode =@bfind;"
        ' The command object is shared, so old parameters are cleared before the code is bound;
        ' the query matches pcode exactly.
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@bfind", bfind)
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            If myData.Rows.Count > 0 Then
                lblsearch.Text = myData.Rows(0).Item("pcode").ToString.ToUpper
                px1.Text = myData.Rows(0).Item("pdescribe").ToString.ToUpper
                px2.Text = myData.Rows(0).Item("pdepartamento").ToString.ToUpper
                pxtipo.Text = myData.Rows(0).Item("pmedida").ToString
                lblextrax.Text = myData.Rows(0).Item("pextras").ToString 'Colores

                ' A non-contributor quote always shows "EXENTO", whatever the product's piva says.
                If IsContribuyente Then
                    pxiva.Text = myData.Rows(0).Item("piva").ToString.ToUpper
                Else
                    pxiva.Text = "EXENTO"
                End If

                If Val(lblubica.Text) = 1 Then
                    ' A lblubica value of 1 reads stock from pdeposito1, and any other value reads
                    ' pexiste. Adding the text to 0.0 forces a numeric conversion, and Math.Round
                    ' keeps three decimals, so 12.34567 becomes 12.346.
                    pxexist.Text = Reemplazardecimales(Math.Round(0.0 + myData.Rows(0).Item("pdeposito1").ToString, 3)) 'BUSCAR EN EL SERVIDOR EL DEPOSITO 1
                Else
                    pxexist.Text = Reemplazardecimales(Math.Round(0.0 + myData.Rows(0).Item("pexiste").ToString, 3)) 'EN pUNT DE VENTAs
                End If

                lblelcosto.Text = Reemplazardecimales(myData.Rows(0).Item("pcosto").ToString)
                lblden.Text = Val(myData.Rows(0).Item("pden").ToString)
                ' A pden of 1 overrides the stock just shown with "~".
                If lblden.Text = "1" Then pxexist.Text = "~" 'P/P

                ' The text is converted to a number for the comparison. A zero or negative price
                ' becomes 0, and a non-numeric one throws into the Catch.
                If myData.Rows(0).Item("pventa1").ToString > 0 Then
                    iprecio1 = Reemplazardecimales(myData.Rows(0).Item("pventa1").ToString)
                Else : iprecio1 = 0
                End If

                If myData.Rows(0).Item("pventa2").ToString > 0 Then
                    iprecio2 = Reemplazardecimales(myData.Rows(0).Item("pventa2").ToString)
                Else : iprecio2 = 0
                End If


                ' Val gives 0 for empty or non-numeric text, and that factor is passed to
                ' PriceInDifMoneyUP for both prices.
                lblotracambia.Text = Val(myData.Rows(0).Item("pmoneydif").ToString)

                iprecio1 = PriceInDifMoneyUP(iprecio1, Val(lblotracambia.Text))
                iprecio2 = PriceInDifMoneyUP(iprecio2, Val(lblotracambia.Text))

                ' Only nonzero prices enter the list, so it holds zero, one or two entries.
                txtprecio.Items.Clear()
                If iprecio1 > 0 Then txtprecio.Items.Add(iprecio1)
                If iprecio2 > 0 Then txtprecio.Items.Add(iprecio2)

                ' The first price is the default. When PredBs2 is set and a second price exists,
                ' the second wins: with prices 50 and 45 and PredBs2 on, the field shows 45.
                txtprecio.Text = iprecio1 'Por defecto

                If PredBs2 And iprecio2 > 0 Then
                    txtprecio.Text = iprecio2 'POR DEFECTO 
                End If

                ' Tag keeps the search text that produced this match.
                txtsearch.Tag = txtsearch.Text
                CN_Close(CoN)
                Return True
            Else

                ' When no row matches, the fields are blanked and False is returned.
                LimpiarProducto()
                CN_Close(CoN)
                Return False
            End If

        Catch ex As Exception

            ' On any exception the fields are blanked and the function ends without a Return, so
            ' it yields the Boolean default, False.
            LimpiarProducto()
            CN_Close(CoN)
        End Try
    End Function
    ''' <summary>Blanks every product field of the quote's entry line.</summary>
    Private Sub LimpiarProducto()
        lblsearch.Text = ""
        px1.Text = ""
        px2.Text = ""
        pxtipo.Text = ""
        pxexist.Text = ""
        pxiva.Text = ""
        lblelcosto.Text = "0"
        txtprecio.Items.Clear()
        txtprecio.Text = ""
        ' Zeroing both shared price fields keeps them in step with the emptied price list.
        iprecio2 = 0
        iprecio1 = 0
        lblotracambia.Text = 0
        lblden.Text = 0
        lblrestringir.Text = ""
    End Sub

    ''' <summary>
    ''' Follows the same flow as BuscarPorProductos but reads the servicios table. It sets no
    ''' extras, uses no deposit choice, and fixes lblden at 4 instead of reading it from the row.
    ''' </summary>
    Friend Function BuscarPorServicios(ByVal bfind As String) As Boolean
        If Not (ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal)) Then Return False
        myData = New DataTable
        myCommand.Connection = CoN

        myCommand.CommandText = "select scode, sdescribe, sdepartamento, scosto, sventa1, sventa2, scmd, smedida, siva, smoneydif from servicios where scode =@bfind;"
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@bfind", bfind)
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            If myData.Rows.Count > 0 Then
                lblsearch.Text = myData.Rows(0).Item("scode").ToString.ToUpper
                px1.Text = myData.Rows(0).Item("sdescribe").ToString.ToUpper
                px2.Text = myData.Rows(0).Item("sdepartamento").ToString.ToUpper
                pxtipo.Text = myData.Rows(0).Item("smedida").ToString
                lblextrax.Text = ""
                If IsContribuyente Then
                    pxiva.Text = myData.Rows(0).Item("siva").ToString.ToUpper
                Else
                    pxiva.Text = "EXENTO"
                End If

                ' Stock is always 0 here, and because lblden is never 1 the "~" override does not
                ' apply.
                pxexist.Text = 0
                lblelcosto.Text = Reemplazardecimales(myData.Rows(0).Item("scosto").ToString)
                lblden.Text = 4 'servicio

                If myData.Rows(0).Item("sventa1").ToString > 0 Then
                    iprecio1 = Reemplazardecimales(myData.Rows(0).Item("sventa1").ToString)
                Else : iprecio1 = 0
                End If

                If myData.Rows(0).Item("sventa2").ToString > 0 Then
                    iprecio2 = Reemplazardecimales(myData.Rows(0).Item("sventa2").ToString)
                Else : iprecio2 = 0
                End If


                lblotracambia.Text = Val(myData.Rows(0).Item("smoneydif").ToString)

                iprecio1 = PriceInDifMoneyUP(iprecio1, Val(lblotracambia.Text))
                iprecio2 = PriceInDifMoneyUP(iprecio2, Val(lblotracambia.Text))


                txtprecio.Items.Clear()

                If iprecio1 > 0 Then txtprecio.Items.Add(iprecio1)
                If iprecio2 > 0 Then txtprecio.Items.Add(iprecio2)

                txtprecio.Text = iprecio1
                If PredBs2 And iprecio2 > 0 Then
                    txtprecio.Text = iprecio2 'POR DEFECTO 
                End If

                txtsearch.Tag = txtsearch.Text
                CN_Close(CoN)
                Return True
            Else

                LimpiarProducto()
                CN_Close(CoN)
                Return False
            End If

        Catch ex As Exception

            ' As with products, an exception blanks the fields and the function returns the
            ' default, False.
            LimpiarProducto()
            CN_Close(CoN)
        End Try
    End Function
End Class
