' Works out sale prices, cost shares and cost or price charts for the inventory form, and also
' holds toolbar shortcuts and key filters. CalculoPreciosVenta starts from the full cost in
' lblelcostofull and runs in one of two modes: it turns the markups txtpr1/txtpr2 into
' tax-inclusive prices, or it turns typed prices back into markups. The chart links read those
' results, split a price or cost into parts, and hand the parts to egrafico to draw as bars.
' RepararCombos and Get_ListProductosinPedidos share the CoN connection, myCommand, myAdapter and
' myData, open them with ConectaLe and close them with CN_Close on both the success and error
' paths. Several buttons only click a menu item, so the button and the menu run one handler.
Imports System.Data.OleDb

Imports MySql.Data.MySqlClient


Partial Public Class invent
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Looks up every ccode1 in comboss whose ccode2 equals bfind, leaving out rows with pdepaid 4,
    ''' and passes each of those products to frmcombo.IniciarCombos. Returns False when the
    ''' connection fails or no row matches, and True once the loop has finished.
    ''' </summary>
    Private Function RepararCombos(ByVal bfind As String) As Boolean
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Return False
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select ccode1 FROM comboss where ccode2 =@bfind and pdepaid <> 4;"
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@bfind", bfind)
        myAdapter.SelectCommand = myCommand
        Dim CantCBincluidos As Integer
        Try
            myAdapter.Fill(myData)
            If myData.Rows.Count = 0 Then CN_Close(CoN) : Return False
            ' A VB array bound is its upper index, so this array has Rows.Count + 1 slots and the
            ' last slot stays Nothing.
            Dim m_TextMatriz(myData.Rows.Count) As String
            Dim i3 As Integer
            For i3 = 0 To myData.Rows.Count - 1
                m_TextMatriz(i3) = myData.Rows(i3)("ccode1").ToString
            Next
            ' The codes are copied into the array and the connection is closed before any
            ' FindProduct call runs.
            CN_Close(CoN)
            ' After the For loop above, i3 equals Rows.Count, so this loop visits each stored
            ' code: with 3 rows, i3 is 3 and i4 runs from 0 to 2.
            For i4 As Integer = 0 To i3 - 1
                ' FindProduct loads the product into the form fields that the next call reads:
                ' code, description, both cost percentages and both markups.
                FindProduct(m_TextMatriz(i4))
                If frmcombo.IniciarCombos(txtcode.Text, txtdescribe.Text, 3, txtprcosto1.Text, txtprcosto2.Text, _
                                          txtpr1.Text, _
                                          txtpr2.Text, _
                                          0, 0) = True Then
                    CantCBincluidos += 1
                End If
            Next

            ' frmcombo is closed and disposed only after every code has been passed, and only on
            ' the path without an exception.
            With frmcombo
                .Close()
                .Dispose()
            End With

            Return True
        Catch ex As Exception
            ' After this the function falls off its end, so an exception makes it return the
            ' Boolean default, False.
            CN_Close(CoN)
        End Try
    End Function

    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        CancelarToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Runs only while editing (cmdsalvar enabled), with a code present and a full cost above 0.
    ''' Without tax, PCIVA1 stays 0 and the tax factor reads "1.0000", which is 1, so prices carry
    ''' no tax.
    ''' </summary>
    Private Sub CalculoPreciosVenta()
        Dim PCIVA1, porcentaje1, PorcentajeIIva As Double
        If cmdsalvar.Enabled = False Then Exit Sub
        If txtcode.Text = "" Then Exit Sub
        If IsNumeric(lblelcostofull.Text) = False Then Exit Sub
        If CDbl(lblelcostofull.Text) <= 0 Then Exit Sub
        ' Called before PCIVA1 reads txteiva1, so the rate reflects the current tax selection.
        llenarceldasIva()
        PCIVA1 = 0
        If yesIva = True Then
            PCIVA1 = txteiva1.Text
        End If
        ' The read-only flags alone choose the direction: a locked price with an editable markup
        ' means markup gives price, and any other combination means price gives markup.
        If txtprecio1.ReadOnly = True And txtpr1.ReadOnly = False Then
            'Calculo automatico de Precios
            txtpr1.Text = Reemplazardecimales(txtpr1.Text)
            ' A non-numeric markup resets the markup, the price and the label to 0, and the > 0
            ' test below then sends it to the Else branch.
            If IsNumeric(txtpr1.Text) = False Then txtpr1.Text = 0 : txtprecio1.Text = 0 : lblpreciop1.Text = 0
            If CDbl(txtpr1.Text) > 0 Then
                ' The tax factor comes from Val on "1." plus the two-digit rate with commas and
                ' dots removed. For 16 the text is "1.1600", and Val reads 1.16; 12.5 gives 1.125.
                ' The "00" format makes 5 give 1.05, not 1.5.
                lblpreciop1.Text = Math.Round(DevPrecioVal(CDbl(lblelcostofull.Text), CDbl(txtpr1.Text), "+") * Val("1." & Replace(Replace(Format(PCIVA1, "00.00"), ",", ""), ".", "")), decRen)
                ' The rounded tax-inclusive price in lblpreciop1 is converted for the currency
                ' chosen in cmbmonedappal and formatted with decTot decimals for display.
                txtprecio1.Text = My_Formati(PriceInDifMoneyDown(lblpreciop1.Text, CShort(DevMonedaPVPINT(cmbmonedappal.Text))), decTot, 0)
            Else
                txtprecio1.Text = 0
            End If
            txtpr2.Text = Reemplazardecimales(txtpr2.Text)

            If IsNumeric(txtpr2.Text) = False Then txtpr2.Text = 0 : txtprecio2.Text = 0 : lblpreciop2.Text = 0
            If CDbl(txtpr2.Text) > 0 Then
                lblpreciop2.Text = Math.Round(DevPrecioVal(CDbl(lblelcostofull.Text), CDbl(txtpr2.Text), "+") * Val("1." & Replace(Replace(Format(PCIVA1, "00.00"), ",", ""), ".", "")), decRen)
                txtprecio2.Text = My_Formati(PriceInDifMoneyDown(lblpreciop2.Text, CShort(DevMonedaPVPINT(cmbmonedappal.Text))), decTot, 0)
            Else
                txtprecio2.Text = 0
            End If

        Else
            'Calculo automatico de Porc
            txtprecio1.Text = Reemplazardecimales(txtprecio1.Text)

            If IsNumeric(txtprecio1.Text) = False Then txtprecio1.Text = 0 : txtpr1.Text = 0 : lblpreciop1.Text = 0
            ' lblpreciop1 is set before the > 0 test, so a zero price still updates the label.
            lblpreciop1.Text = My_Formati(PriceInDifMoneyUP(txtprecio1.Text, CShort(DevMonedaPVPINT(cmbmonedappal.Text))), decTot, 1)

            If CDbl(txtprecio1.Text) > 0 Then
                ' Despite its name, porcentaje1 holds the price with tax removed: 116 at a rate of
                ' 16 gives 116 / 1.16 = 100. DevPorcent then relates it to the full cost.
                porcentaje1 = (CDbl(lblpreciop1.Text) / Val("1." & Replace(Replace(Format(PCIVA1, "00.00"), ",", ""), ".", "")))
                txtpr1.Text = DevPorcent(CDbl(lblelcostofull.Text), porcentaje1)

            Else
                txtpr1.Text = 0

            End If

            txtprecio2.Text = Reemplazardecimales(txtprecio2.Text)

            If IsNumeric(txtprecio2.Text) = False Then txtprecio2.Text = 0 : txtpr2.Text = 0 : lblpreciop2.Text = 0
            lblpreciop2.Text = My_Formati(PriceInDifMoneyUP(txtprecio2.Text, CShort(DevMonedaPVPINT(cmbmonedappal.Text))), decTot, 1)

            If CDbl(txtprecio2.Text) > 0 Then
                ' PorcentajeIIva likewise holds the tax-free price 2, not a percentage.
                PorcentajeIIva = (CDbl(lblpreciop2.Text) / Val("1." & Replace(Replace(Format(PCIVA1, "00.00"), ",", ""), ".", "")))
                txtpr2.Text = DevPorcent(CDbl(lblelcostofull.Text), PorcentajeIIva)

            Else
                txtpr2.Text = 0

            End If

        End If

    End Sub

    Private Sub cmdsalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsalvar.Click
        GuardarToolStripMenuItem.PerformClick()
    End Sub


    ''' <summary>
    ''' Works out the two derived cost amounts as percentages of the invoice cost. With an invoice
    ''' cost of 200 and txtprcosto1 at 5, lblprcosto1 becomes 200 × 5 / 100 = 10.
    ''' </summary>
    Public Sub PreparaCostos()
        If IsNumeric(lblelcostofull.Text) = False Then Exit Sub
        ' With no numeric invoice cost, it defaults to the full cost, and the test below then
        ' fails, so the labels keep their previous values.
        If IsNumeric(txtcostfact.Text) = False Then txtcostfact.Text = lblelcostofull.Text
        If IsNumeric(txtprcosto1.Text) = False Then txtprcosto1.Text = 0 : lblprcosto1.Text = 0
        If IsNumeric(txtprcosto2.Text) = False Then txtprcosto2.Text = 0 : lblprcosto2.Text = 0
        If CDbl(txtcostfact.Text) < CDbl(lblelcostofull.Text) Then
            ' Formatting with "00.00" and converting back rounds the percentage to two decimals
            ' before it is multiplied.
            lblprcosto1.Text = Math.Round((CDbl(txtcostfact.Text) * CDbl(Format(CDbl(txtprcosto1.Text), "00.00")) / 100), decRen)
            lblprcosto2.Text = Math.Round((CDbl(txtcostfact.Text) * CDbl(Format(CDbl(txtprcosto2.Text), "00.00")) / 100), decRen)
        End If
    End Sub

    ''' <summary>
    ''' On an existing product (Esnuevo 0), reloading it by its code throws away the edits. On a new
    ''' product the code is cleared. Esnuevo is reset either way.
    ''' </summary>
    Private Sub CancelarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelarToolStripMenuItem.Click
        Inv_bloqCotroles(True) : MsgBox("¡Se ha cancelado el Proceso!", MsgBoxStyle.Exclamation, "Proceso Cancelado") : toton = False
        If Esnuevo = 0 Then
            If txtcode.Text <> "" Then FindProduct(txtcode.Text)
        Else
            txtcode.Text = ""
        End If
        Esnuevo = 0
        Button1.Enabled = True
        txtsearch.Enabled = True
        txtsearch.Text = ""
        txtsearch.Focus()
    End Sub

    ''' <summary>
    ''' Saves stock and deposit 1, reloads the product, and returns True if either value differs.
    ''' Both fields must hold numeric text because they are converted to Double. With no code there
    ''' is no reload, so the result is False. The form is left showing the reloaded values.
    ''' </summary>
    Friend Function havechagenProduct() As Boolean
        Dim adato(5) As Double
        adato(0) = txtexistencia.Text
        adato(1) = txtdeposito1.Text
        Dim contacambios As Int16
        If txtcode.Text <> "" Then FindProduct(txtcode.Text)
        contacambios = 0
        If adato(0) <> txtexistencia.Text Then contacambios += 1
        If adato(1) <> txtdeposito1.Text Then contacambios += 1

        If contacambios > 0 Then Return True Else Return False

    End Function
    Private Sub btninicia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btninicia.Click
        DuplicarImagenDeProductoToolStripMenuItem.PerformClick()
    End Sub


    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        ToolStripMenuItem2.PerformClick()
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        showhelp1("inventario", "")
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        ModificarCódigoDeProductoToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        InsertarImagenDeProductoToolStripMenuItem1.PerformClick()
    End Sub

    Private Sub btnrevisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrevisar.Click
        ModificarYAgregarToolStripMenuItem.PerformClick()

    End Sub
    Private Sub invent_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Keeps the picture box's right edge 19 pixels inside the form's outer width as the form
        ' resizes.
        pbpicture.Left = Me.Width - (pbpicture.Width + 19)
    End Sub

    ''' <summary>
    ''' Draws a bar 400 pixels wide for monototal (100 %), with up to four segments laid end to end
    ''' and sized by their share. With a total of 200 and linea2 of 50, lr2 is 100 pixels and reads
    ''' 25.00 %.
    ''' </summary>
    Public Sub egrafico(ByVal monototal As Double, ByVal linea2 As Double, ByVal linea3 As Double, ByVal linea4 As Double, ByVal linea5 As Double)
        lr1.Width = 400
        lr2.Width = 0 : lr3.Width = 0 : lr4.Width = 0
        ' With a total of 0 or less, lr2 to lr4 are already zeroed, but lr5 and every text label
        ' keep their old contents.
        If monototal <= 0 Then Exit Sub
        lr1.Text = Mone.ToString & " " & monototal & " - 100 % "
        llp1.Text = Format(100, "00.00")
        llt1.Text = Format(monototal, "0.00")

        Dim resultado As Double
        Dim resultadoP As Double

        If linea2 > 0 Then
            resultado = linea2 / monototal * 400
            resultadoP = linea2 / monototal * 100
            lr2.Width = resultado
            llp2.Text = Format(resultadoP, "00.00")
            llt2.Text = Format(linea2, "0.00")
        Else
            lr2.Width = 0
        End If
        If linea3 > 0 Then
            resultado = linea3 / monototal * 400
            resultadoP = linea3 / monototal * 100
            ' Each segment starts at the right edge of the one before. A zero-width lr2 puts lr3
            ' at lr2.Left, and a zero segment keeps its old labels.
            lr3.Left = lr2.Left + lr2.Width
            lr3.Width = resultado
            llp3.Text = Format(resultadoP, "00.00")
            llt3.Text = Format(linea3, "0.00")
        Else
            lr3.Width = 0
        End If
        If linea4 > 0 Then
            resultado = linea4 / monototal * 400
            resultadoP = linea4 / monototal * 100
            lr4.Left = lr3.Left + lr3.Width
            lr4.Width = resultado
            llp4.Text = Format(resultadoP, "00.00")
            llt4.Text = Format(linea4, "0.00")
        Else
            lr4.Width = 0
        End If
        If linea5 > 0 Then
            resultado = linea5 / monototal * 400
            resultadoP = linea5 / monototal * 100

            lr5.Left = lr4.Left + lr4.Width
            lr5.Width = resultado
            llp5.Text = Format(resultadoP, "00.00")
            llt5.Text = Format(linea5, "0.00")
        Else
            lr5.Width = 0
        End If

    End Sub

    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        If IsNumeric(lblelcostofull.Text) = False Or txtcode.Text = "" Then Exit Sub

        lblestructura.Text = "Representación Grafica porcentual de Costos"
        lblcaption1.Text = "1. Costo Total o Full"
        lblcaption2.Text = "2. Costo en Factura"
        lblcaption3.Text = "3. Costos Derivados"
        lblcaption4.Text = "4. Costos Fijos / Otros"
        lblcaption5.Text = ""
        ' Cost structure: full cost as the total, with the invoice cost and the two amounts from
        ' PreparaCostos as segments. The texts are converted to Double implicitly, so they must be
        ' numeric.
        egrafico(lblelcostofull.Text, txtcostfact.Text, lblprcosto1.Text, lblprcosto2.Text, 0)
    End Sub
    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        'calculo 1.
        If IsNumeric(lblelcostofull.Text) = False Or txtcode.Text = "" Then Exit Sub
        ' The price charts are available only when not editing, so they read saved values rather
        ' than values being typed.
        If cmdsalvar.Enabled = True Then Exit Sub
        If CDbl(txtprecio1.Text) <= 0 Then Exit Sub
        lblestructura.Text = "Representación Grafica porcentual del Precio de Venta 1"
        lblcaption1.Text = "1. Total Precio Venta 1"
        lblcaption2.Text = "2. Costo Total o Full"
        lblcaption3.Text = "3. Ganancia"
        lblcaption4.Text = "4. Impuestos " & IVApais.ToString
        lblcaption5.Text = ""
        Dim calculoImpuesto As Double
        ' The tax is the part of the tax-inclusive price that the rate adds, and the profit is what is left.
        ' A price of 116 at 16 % with a cost of 60 gives tax 16.00 and profit 40.00.
        If yesIva = True Then
            calculoImpuesto = Math.Round((CDbl(lblpreciop1.Text) * CDbl(Format(CDbl(txteiva1.Text), "00.00")) / (100 + CDbl(Format(CDbl(txteiva1.Text), "00.00")))), decRen)
        Else
            calculoImpuesto = 0
        End If
        Dim calculoGanacia As Double
        ' Formatting with "#,##0.00" and converting back rounds the profit to two decimals. Cost,
        ' profit and tax add up to the price, so the segments fill the bar.
        calculoGanacia = CDbl(Format(CDbl(lblpreciop1.Text) - (calculoImpuesto + CDbl(lblelcostofull.Text)), "#,##0.00"))
        egrafico(lblpreciop1.Text, lblelcostofull.Text, calculoGanacia, Format(calculoImpuesto, "#,##0.00"), 0)

    End Sub

    Private Sub LinkLabel6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        'calculo 2.
        If IsNumeric(lblelcostofull.Text) = False Or txtcode.Text = "" Then Exit Sub
        ' Same breakdown for price 2, except that the guard checks lblpreciop2 rather than the
        ' displayed price box.
        If cmdsalvar.Enabled = True Then Exit Sub
        If CDbl(lblpreciop2.Text) <= 0 Then Exit Sub

        lblestructura.Text = "Representación Grafica porcentual del Precio de Venta 2"
        lblcaption1.Text = "1. Total Precio Venta 2"
        lblcaption2.Text = "2. Costo Total o Full"
        lblcaption3.Text = "3. Ganancia"
        lblcaption4.Text = "4. Impuestos " & IVApais.ToString
        lblcaption5.Text = ""
        Dim calculoImpuesto As Double
        If yesIva = True Then
            calculoImpuesto = Math.Round((CDbl(lblpreciop2.Text) * CDbl(Format(CDbl(txteiva1.Text), "00.00")) / (100 + CDbl(Format(CDbl(txteiva1.Text), "00.00")))), decRen)
        Else
            calculoImpuesto = 0
        End If
        Dim calculoGanacia As Double
        calculoGanacia = CDbl(Format(CDbl(lblpreciop2.Text) - (calculoImpuesto + CDbl(lblelcostofull.Text)), "#,##0.00"))
        egrafico(lblpreciop2.Text, lblelcostofull.Text, calculoGanacia, Format(calculoImpuesto, "#,##0.00"), 0)

    End Sub

    Private Sub cmbiva_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbiva.SelectedIndexChanged
        ' CalculoPreciosVenta calls llenarceldasIva as well, before it reads txteiva1.
        llenarceldasIva()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        mnuVerMovimientosDelProductoSel.PerformClick()
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        EntradaDeProToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        ' In VB, comparing a string with Nothing using = also matches "", so an empty code skips
        ' the reload.
        If txtcode.Text = Nothing Then Exit Sub
        FindProduct(txtcode.Text)

    End Sub

    ''' <summary>
    ''' Accepts only digits, Backspace and Enter. Setting KeyChar to Chr(0) discards any other key,
    ''' including a decimal point or a minus sign.
    ''' </summary>
    Private Sub txtpzmax_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpzmax.KeyPress
        Select Case e.KeyChar
            Case "0"c To "9"c, ChrW(Keys.Back), ChrW(Keys.Enter)
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then ToolStrip1.Focus()

    End Sub

    ''' <summary>
    ''' Counts the npedido rows whose lcode is ecode and whose lden is idtipo. Returns 0 when
    ''' nothing matches or the query fails, and the Int32 default, 0, when the connection fails.
    ''' </summary>
    Public Function Get_ListProductosinPedidos(ByVal ecode As String, ByVal idtipo As Int32) As Int32
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Exit Function
        myData = New DataTable

        myCommand.Connection = CoN
        myCommand.CommandText = "select lcode from npedido where lcode=@ecode and lden=" & idtipo & ";"
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@ecode", ecode)
        myAdapter.SelectCommand = myCommand
        Dim CantProd As Int32
        Try
            myAdapter.Fill(myData)
            CantProd = myData.Rows.Count
            CN_Close(CoN)
            If CantProd > 0 Then Return CantProd Else Return 0
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function

    Private Sub cmdprovee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdprovee.Click
        ' Focus is placed on txtextras before the modal supplier dialog opens, with its lblaccion
        ' set to 2.
        txtextras.Focus()
        proveedor.lblaccion.Text = 2
        proveedor.ShowDialog()
    End Sub
    Private Sub loExplica()
        ' Type 1 and any unrecognised type get the same text, so only types 2 and 3 change the
        ' message.
        Select Case DevTipoProdINT(cmbtipoA.Text)
            Case 3
                Label6.Text = "Es un Contorno"
            Case 2
                Label6.Text = "No Puede Incluir Contornos"
            Case 1
                Label6.Text = "Puede Incluirle Contornos"
            Case Else
                Label6.Text = "Puede Incluirle Contornos"
        End Select
    End Sub

    Private Sub cmbimpresion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbimpresion.KeyPress
        Select Case e.KeyChar
            Case Chr(13)
            Case Else
                e.KeyChar = Chr(0)
        End Select
        ' In a nested single-line If, Else binds to the inner If. Enter moves focus to cmbacc when
        ' gcont is enabled and to cmbuni otherwise.
        If e.KeyChar = Chr(13) Then If gcont.Enabled = True Then cmbacc.Focus() Else cmbuni.Focus()
    End Sub

    Private Sub cmbacc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbacc.KeyPress
        ' Every key except Enter is discarded, so the value can change only by choosing from the
        ' list. The two handlers below do the same for cmbacc1 and cmbacc2.
        Select Case e.KeyChar
            Case Chr(13)
                Exit Sub
            Case Else
                e.KeyChar = Chr(0)
        End Select
    End Sub

    Private Sub cmbacc1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbacc1.KeyPress
        Select Case e.KeyChar
            Case Chr(13)
                Exit Sub
            Case Else
                e.KeyChar = Chr(0)
        End Select
    End Sub

    Private Sub cmbacc2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbacc2.KeyPress
        Select Case e.KeyChar
            Case Chr(13)
                Exit Sub
            Case Else
                e.KeyChar = Chr(0)
        End Select
    End Sub

    Private Sub cmbacc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbacc.SelectedIndexChanged
        If cmdsalvar.Enabled = False Then Exit Sub
        ' Maps the choice to a code in txtcod: "Escoger en Mesa" gives 1, "Contorno Fijo" gives 2,
        ' and anything else gives 0 and forces the text to "Sin Contorno". Every branch clears
        ' txtacc and the pbc image.
        If cmbacc.Text = "Escoger en Mesa" Then txtcod.Text = 1 : txtacc.Text = "" : pbc.Image = Nothing Else If cmbacc.Text = "Contorno Fijo" Then txtcod.Text = 2 : txtacc.Text = "" : pbc.Image = Nothing Else txtcod.Text = 0 : cmbacc.Text = "Sin Contorno" : txtacc.Text = "" : pbc.Image = Nothing
    End Sub

    Private Sub cmbacc1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbacc1.SelectedIndexChanged
        If cmdsalvar.Enabled = False Then Exit Sub
        ' Same mapping for the second set: cmbacc1 to txtcod1, txtacc1 and pbc1, and only while
        ' editing.
        If cmbacc1.Text = "Escoger en Mesa" Then txtcod1.Text = 1 : txtacc1.Text = "" : pbc1.Image = Nothing Else If cmbacc1.Text = "Contorno Fijo" Then txtcod1.Text = 2 : txtacc1.Text = "" : pbc1.Image = Nothing Else txtcod1.Text = 0 : cmbacc1.Text = "Sin Contorno" : txtacc1.Text = "" : pbc1.Image = Nothing
    End Sub

End Class
