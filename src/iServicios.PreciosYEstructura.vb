' Keeps two sale prices in step with a service's full cost, and draws percentage bar charts and
' tooltips from those prices. CalculoPreciosVenta works in one of two directions. It turns a
' markup percentage into a price, or a typed price back into a percentage, and it adds or removes
' the tax multiplier on the way. The TextChanged handlers call it only while their own box has
' focus, so its writes to the other boxes do not start another recalculation. The lblpreciop
' labels hold prices in the main currency, and txtprecio1/2 hold them in the currency picked in
' cmbmonedappal. KeyPress handlers filter numeric input and move focus forward on Enter.
Imports MySql.Data.MySqlClient
Imports System.Runtime.InteropServices.Marshal


Partial Public Class iServicios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only in edit mode (cmdsalvar enabled), with a service code loaded and a numeric,
    ''' positive full cost. Otherwise every price field is left as it is.
    ''' </summary>
    Private Sub CalculoPreciosVenta()
        If cmdsalvar.Enabled = False Then Exit Sub
        If txtcode.Text = "" Then Exit Sub
        If Not IsNumeric(lblelcostofull.Text) Then Exit Sub

        If lblelcostofull.Text <= 0 Then Exit Sub

        ' Called before txteiva1 is read below.
        llenarceldasIva()
        Dim miva As Double = 0
        ' When yesIva is false, miva stays 0, so the multiplier is 1 and prices carry no tax.
        If yesIva Then miva = txteiva1.Text

        'Calculo de Precios
        If txtprecio1.ReadOnly = True And txtpr1.ReadOnly = False Then
            ' Percentage-driven direction: the percentages can be edited and the prices are
            ' read-only, so each price is computed from the full cost and its percentage.
            txtpr1.Text = Reemplazardecimales(txtpr1.Text)
            ' A non-numeric percentage zeroes all three linked fields, so the > 0 test below fails
            ' and the price stays 0.
            If Not IsNumeric(txtpr1.Text) Then
                txtpr1.Text = 0
                txtprecio1.Text = 0
                lblpreciop1.Text = 0
            End If
            ' The main-currency price is DevPrecioVal of the full cost and the percentage, times
            ' the tax multiplier, rounded to decRen decimals. For example, if DevPrecioVal returns
            ' 110 and the rate is 12, the result is 110 × 1.12 = 123.2.
            If txtpr1.Text > 0 Then
                ' The tax multiplier is built as text: a rate of 12 formats as "12.00" (or
                ' "12,00"), any comma or dot is dropped, and Val reads "1.1200" as 1.12. A
                ' rate of 5 gives 1.05, and a rate of 0 gives 1.
                lblpreciop1.Text = Math.Round((DevPrecioVal(lblelcostofull.Text, CDbl(txtpr1.Text), "+"c)) * Val("1." & Replace(Replace(Format(miva, "00.00"), ",", ""), ".", "")), CInt(decRen))
                ' That main-currency price is then converted into the currency selected in
                ' cmbmonedappal and formatted to decTot decimals for the editable price box.
                txtprecio1.Text = My_Formati(PriceInDifMoneyDown(lblpreciop1.Text, DevMonedaPVPINT(cmbmonedappal.Text)), decTot, 0)
            Else
                txtprecio1.Text = 0
            End If
            'PARA EL PRECIO 2

            txtpr2.Text = Reemplazardecimales(txtpr2.Text)
            ' Price 2 repeats the price 1 steps exactly, using its own three fields.
            If Not IsNumeric(txtpr2.Text) Then
                txtpr2.Text = 0
                txtprecio2.Text = 0
                lblpreciop2.Text = 0
            End If
            If txtpr2.Text > 0 Then
                lblpreciop2.Text = Math.Round((DevPrecioVal(lblelcostofull.Text, CDbl(txtpr2.Text), "+"c)) * Val("1." & Replace(Replace(Format(miva, "00.00"), ",", ""), ".", "")), CInt(decRen))
                txtprecio2.Text = My_Formati(PriceInDifMoneyDown(lblpreciop2.Text, DevMonedaPVPINT(cmbmonedappal.Text)), decTot, 0)
            Else
                txtprecio2.Text = 0
            End If

        Else

            ' Price-driven direction: the typed price is the input, and the percentage is worked
            ' back from it.
            txtprecio1.Text = Reemplazardecimales(txtprecio1.Text)
            If Not IsNumeric(txtprecio1.Text) Then
                txtprecio1.Text = 0
                txtpr1.Text = 0
                lblpreciop1.Text = 0
            End If


            ' This runs even when the price is 0, so lblpreciop1 always reflects the current typed
            ' price converted to the main currency.
            lblpreciop1.Text = My_Formati(PriceInDifMoneyUP(txtprecio1.Text, DevMonedaPVPINT(cmbmonedappal.Text)), decTot, 1)

            If txtprecio1.Text > 0 Then
                ' Dividing by the multiplier removes the tax before the percentage is derived. For
                ' example, 112 at a rate of 12 gives 112 / 1.12 = 100, which DevPorcent then
                ' compares with the full cost.
                Dim vPorc1 As Double = lblpreciop1.Text / Val("1." & Replace(Replace(Format(miva, "00.00"), ",", ""), ".", ""))
                txtpr1.Text = DevPorcent(lblelcostofull.Text, vPorc1)
            Else
                txtpr1.Text = 0
            End If

            ' Same steps for price 2.
            txtprecio2.Text = Reemplazardecimales(txtprecio2.Text)
            If Not IsNumeric(txtprecio2.Text) Then
                txtprecio2.Text = 0
                txtpr2.Text = 0
                lblpreciop2.Text = 0
            End If
            lblpreciop2.Text = My_Formati(PriceInDifMoneyUP(txtprecio2.Text, DevMonedaPVPINT(cmbmonedappal.Text)), decTot, 1)
            If txtprecio2.Text > 0 Then
                Dim vPorc As Double = lblpreciop2.Text / Val("1." & Replace(Replace(Format(miva, "00.00"), ",", ""), ".", ""))
                txtpr2.Text = DevPorcent(lblelcostofull.Text, vPorc)
            Else
                txtpr2.Text = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' Searching is possible only outside edit mode. On Enter, quotes, slashes and backslashes are
    ''' removed and dots become commas before the term reaches FindServicio.
    ''' </summary>
    Private Sub txtsearch_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtsearch.KeyPress
        If cmdsalvar.Enabled = True Then Exit Sub
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtsearch.Text = Replace(Replace(Replace(Replace(txtsearch.Text, "'", ""), "/", ""), "\", ""), ".", ",")
            FindServicio(Trim(txtsearch.Text))
        End If
    End Sub
    Private Sub txtprecio1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtprecio1.KeyPress
        ' A dot or comma is first passed through Cambiadecimales, so the separator that gets typed
        ' is the one that function returns.
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If

        Select Case e.KeyChar
            ' Only digits, Backspace, Enter and the two separators get through; Enter then moves
            ' focus to the second price.
            Case "0" To "9", _
            ChrW(Keys.Back), _
            ChrW(Keys.Enter), _
            ",", _
            "."
            ' Fall through
        Case Else
            ' Suppress the keystroke.
            e.KeyChar = Chr(0)
    End Select
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtprecio2.Focus()
        End If
    End Sub
    ''' <summary>
    ''' The Focused guard limits recalculation to user typing, because CalculoPreciosVenta itself
    ''' writes txtprecio1 in the other direction.
    ''' </summary>
    Private Sub txtprecio1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtprecio1.TextChanged
        If txtprecio1.Focused = False Then Exit Sub

        CalculoPreciosVenta()
    End Sub
    ''' <summary>
    ''' Same filter as the price boxes; Enter moves focus to the second percentage.
    ''' </summary>
    Private Sub txtpr1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpr1.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If

        Select Case e.KeyChar
            Case "0" To "9", _
            ChrW(Keys.Back), _
            ChrW(Keys.Enter), _
            ",", _
            "."
            ' Fall through
        Case Else
            ' Suppress the keystroke.

            e.KeyChar = Chr(0)
    End Select
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtpr2.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same focus guard as txtprecio1, since the price-driven branch writes txtpr1.
    ''' </summary>
    Private Sub txtpr1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtpr1.TextChanged
        If txtpr1.Focused = False Then Exit Sub

        CalculoPreciosVenta()
    End Sub
    Private Sub txtpr1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtpr1.GotFocus
        ' Selecting the whole text on focus means the first key typed replaces the old percentage.
        txtpr1.SelectionStart = 0
        txtpr1.SelectionLength = txtpr1.Text.Length
    End Sub
    ''' <summary>
    ''' Same filter; Enter moves focus on to the tax combo.
    ''' </summary>
    Private Sub txtprecio2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtprecio2.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If

        Select Case e.KeyChar
            Case "0" To "9", _
            ChrW(Keys.Back), _
            ChrW(Keys.Enter), _
            ",", _
            "."
            ' Fall through
        Case Else
            ' Suppress the keystroke.
            e.KeyChar = Chr(0)
    End Select
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmbiva.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Focus guard, as for the other three inputs.
    ''' </summary>
    Private Sub txtprecio2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtprecio2.TextChanged
        If txtprecio2.Focused = False Then Exit Sub

        CalculoPreciosVenta()
    End Sub
    Private Sub txtpr2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtpr2.GotFocus
        txtpr2.SelectionStart = 0
        txtpr2.SelectionLength = txtpr2.Text.Length
    End Sub
    Private Sub txtpr2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtpr2.TextChanged
        If txtpr2.Focused = False Then Exit Sub

        CalculoPreciosVenta()
    End Sub
    ''' <summary>
    ''' Same filter; Enter moves focus on to the tax combo, like the second price box.
    ''' </summary>
    Private Sub txtpr2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpr2.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If

        Select Case e.KeyChar
            Case "0" To "9", _
            ChrW(Keys.Back), _
            ChrW(Keys.Enter), _
            ",", _
            "."
            ' Fall through
        Case Else
            ' Suppress the keystroke.
            e.KeyChar = Chr(0)
    End Select
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmbiva.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Returns aMonto as a percentage of basecAL, passed through a two-decimal format, so 20 of 80
    ''' gives 25. It returns 0 when either value is zero or negative.
    ''' </summary>
    Private Function DevPorcentGeneral(ByVal basecAL As Double, ByVal aMonto As Double) As Double
        If basecAL > 0 And aMonto > 0 Then
            Return Format(aMonto / basecAL * 100, "00.00")
        Else
            Return 0

        End If
    End Function
    ''' <summary>
    ''' The toolbar buttons here reuse menu items through PerformClick, so both paths run the same
    ''' handler.
    ''' </summary>
    Private Sub btnrevisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrevisar.Click
        ModificarYAgregarToolStripMenuItem.PerformClick()
    End Sub
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        showhelp1("inv_servicios", "")
    End Sub
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

#Region "Estructura de precios & Grafico"
    ''' <summary>
    ''' Fills in the invoice cost from the full cost when it is not numeric. It computes the two
    ''' derived costs only when the invoice cost is below the full cost; otherwise the derived
    ''' labels keep their previous values.
    ''' </summary>
    Public Sub PreparaCostos()
        'Calcula los costos derivados en GUI
        If Not IsNumeric(lblelcostofull.Text) Then Exit Sub
        If Not IsNumeric(txtcostfact.Text) Then txtcostfact.Text = lblelcostofull.Text


        ' The colon keeps both assignments inside the single-line If, so the label is reset only
        ' when the percentage is not numeric.
        If Not IsNumeric(txtprcosto1.Text) Then txtprcosto1.Text = 0 : lblprcosto1.Text = 0
        If Not IsNumeric(txtprcosto2.Text) Then txtprcosto2.Text = 0 : lblprcosto2.Text = 0

        If CDbl(txtcostfact.Text) < CDbl(lblelcostofull.Text) Then

            ' The percentage is rounded to two decimals through Format before it is applied. For
            ' example, an invoice cost of 200 at 5 gives 10, rounded to decRen decimals.
            lblprcosto1.Text = Math.Round(((CDbl(txtcostfact.Text) * CDbl(Format(CDbl(txtprcosto1.Text), "00.00"))) / 100), CInt(decRen))
            lblprcosto2.Text = Math.Round(((CDbl(txtcostfact.Text) * CDbl(Format(CDbl(txtprcosto2.Text), "00.00"))) / 100), CInt(decRen))
        End If

    End Sub
    ''' <summary>
    ''' Cost chart: the full cost is the 100% bar, and the invoice cost and the two derived costs
    ''' are drawn as segments of it. The fifth segment is passed as 0.
    ''' </summary>
    Private Sub LinkLabel4_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        If Not IsNumeric(lblelcostofull.Text) Or txtcode.Text = "" Then Exit Sub

        lblestructura.Text = "Representación Grafica porcentual de Costos"
        lblcaption1.Text = "1. Costo Total o Full"
        lblcaption2.Text = "2. Costo en Factura"
        lblcaption3.Text = "3. Costos Derivados"
        lblcaption4.Text = "4. Costos Fijos / Otros"
        lblcaption5.Text = ""
        egrafico(lblelcostofull.Text,
                 txtcostfact.Text,
                 lblprcosto1.Text,
                 lblprcosto2.Text, 0)


    End Sub
    ''' <summary>
    ''' Works only outside edit mode and with a positive price 1. It splits the main-currency price
    ''' into tax, full cost and the remainder as profit.
    ''' </summary>
    Private Sub LinkLabel5_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        If Not IsNumeric(lblelcostofull.Text) Or txtcode.Text = "" Then Exit Sub
        If cmdsalvar.Enabled = True Then Exit Sub
        If txtprecio1.Text <= 0 Then Exit Sub

        lblestructura.Text = "Representación Grafica porcentual del Precio de Venta 1"
        lblcaption1.Text = "1. Total Precio Venta 1"
        lblcaption2.Text = "2. Costo Total o Full"
        lblcaption3.Text = "3. Ganancia"
        lblcaption4.Text = "4. Impuestos " & IVApais.ToString
        lblcaption5.Text = ""

        Dim miciva As Double
        If yesIva = True Then
            ' The tax part is the price minus the price without tax. For example, 112 at a rate of
            ' 12 gives 112 − 100 = 12.
            miciva = Math.Round(lblpreciop1.Text - lblpreciop1.Text / Val("1." & Replace(Replace(Format(CDbl(txteiva1.Text), "00.00"), ",", ""), ".", "")), CInt(decRen))
        Else
            miciva = 0
        End If

        ' Profit is whatever is left after tax and full cost: 112 − (12 + 80) = 20. The
        ' thousands-formatted text is converted back to Double here.
        Dim Ganancia As Double = Format(lblpreciop1.Text - (miciva + lblelcostofull.Text), "#,##0.00")
        egrafico(lblpreciop1.Text, _
                 lblelcostofull.Text, _
                 Ganancia, _
                 Format(miciva, "#,##0.00"), 0)

    End Sub
    Private Sub LinkLabel6_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel6.LinkClicked
        If Not IsNumeric(lblelcostofull.Text) Or txtcode.Text = "" Then Exit Sub
        If cmdsalvar.Enabled = True Then Exit Sub
        ' Same as the price 1 chart, except that the guard reads lblpreciop2 rather than the price
        ' text box.
        If lblpreciop2.Text <= 0 Then Exit Sub

        lblestructura.Text = "Representación Grafica porcentual del Precio de Venta 2"
        lblcaption1.Text = "1. Total Precio Venta 2"
        lblcaption2.Text = "2. Costo Total o Full"
        lblcaption3.Text = "3. Ganancia"
        lblcaption4.Text = "4. Impuestos " & IVApais.ToString
        lblcaption5.Text = ""

        Dim miciva As Double
        If yesIva = True Then
            miciva = Math.Round(lblpreciop2.Text - lblpreciop2.Text / Val("1." & Replace(Replace(Format(CDbl(txteiva1.Text), "00.00"), ",", ""), ".", "")), CInt(decRen))
        Else
            miciva = 0
        End If

        Dim Ganancia As Double = Format(lblpreciop2.Text - (miciva + lblelcostofull.Text), "#,##0.00")
        egrafico(lblpreciop2.Text, _
                 lblelcostofull.Text, _
                 Ganancia, _
                 Format(miciva, "#,##0.00"), 0)

    End Sub
    ''' <summary>
    ''' Draws a 400-pixel bar in which lr1 stands for monototal. Each later segment gets a width and
    ''' percentage in proportion to monototal, so 80 of 112 gives 285.7 pixels and 71.43%. A total
    ''' of zero or less shrinks segments 2–4 and returns with the text labels unchanged.
    ''' </summary>
    Public Sub egrafico(ByVal monototal As Double, ByVal linea2 As Double, ByVal linea3 As Double, ByVal linea4 As Double, ByVal linea5 As Double)
        lr1.Width = 400
        lr2.Width = 0
        lr3.Width = 0
        lr4.Width = 0
        ' This check comes before any division, so monototal is never zero in the ratios below.
        If monototal <= 0 Then Exit Sub

        lr1.Text = Mone.ToString & " " & monototal & " - 100 % "

        llp1.Text = Format(100, "00.00")
        llt1.Text = Format(monototal, "0.00")
        If linea2 > 0 Then
            Dim wdidth As Double = linea2 / monototal * CDbl(400)
            Dim procnt As Double = (linea2 / monototal) * CDbl(100)
            lr2.Width = wdidth
            llp2.Text = Format(procnt, "00.00")
            llt2.Text = Format(linea2, "0.00")
        Else
            lr2.Width = 0
            llp2.Text = Format(0, "00.00")
            llt2.Text = Format(0, "0.00")
        End If

        If linea3 > 0 Then
            Dim wdidth As Double = linea3 / monototal * CDbl(400)
            Dim procnt As Double = (linea3 / monototal) * CDbl(100)
            ' Segments are stacked by placing each one where the previous one ends; a zero-width
            ' segment makes the next one start at its own left edge.
            lr3.Left = lr2.Left + lr2.Width
            lr3.Width = wdidth
            llp3.Text = Format(procnt, "00.00")
            llt3.Text = Format(linea3, "0.00")
        Else
            lr3.Width = 0
            llp3.Text = Format(0, "00.00")
            llt3.Text = Format(0, "0.00")
        End If

        If linea4 > 0 Then
            Dim wdidth As Double = linea4 / monototal * CDbl(400)
            Dim procnt As Double = (linea4 / monototal) * CDbl(100)
            lr4.Left = lr3.Left + lr3.Width
            lr4.Width = wdidth
            llp4.Text = Format(procnt, "00.00")
            llt4.Text = Format(linea4, "0.00")
        Else
            lr4.Width = 0
            llp4.Text = Format(0, "00.00")
            llt4.Text = Format(0, "0.00")
        End If

        If linea5 > 0 Then
            Dim wdidth As Double = linea5 / monototal * CDbl(400)
            Dim procnt As Double = (linea5 / monototal) * CDbl(100)
            lr5.Left = lr4.Left + lr4.Width
            lr5.Width = wdidth
            llp5.Text = Format(procnt, "00.00")
            llt5.Text = Format(linea5, "0.00")
        Else
            lr5.Width = 0
            llp5.Text = Format(0, "00.00")
            llt5.Text = Format(0, "0.00")
        End If

    End Sub
#End Region
    ''' <summary>
    ''' Enter moves focus on to the invoice cost field.
    ''' </summary>
    Private Sub txtdepartamento_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdepartamento.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtcostfact.Focus()
        End If
    End Sub

    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        EliminarProductoToolStripMenuItem.PerformClick()
    End Sub
    ''' <summary>
    ''' Typed characters other than Enter are dropped, so the tax combo can only be changed by
    ''' selection; Enter moves focus on to cmbimpresion.
    ''' </summary>
    Private Sub cmbiva_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbiva.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                ' Fall through
            Case Else
                ' Suppress the keystroke.
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmbimpresion.Focus()
        End If
    End Sub
#Region "Tooltip precios con iva"
    ''' <summary>
    ''' The tooltip shows the opposite tax view of a main-currency price. When prices include tax it
    ''' shows the net amount (112 → 100 at 12), and otherwise the amount with tax added (100 → 112).
    ''' </summary>
    Public Sub Lomuestraaqui(ByVal ilo As Integer)
        Dim TEXTO As String = ""
        Dim PTITLE As String
        Dim PRECIO As Double = 0
        Dim preciof As Double = 0
        PTITLE = ""
        Dim elcontrol As New Label

        ' Any ilo other than 1 or 2 leaves preciof at 0, so no tooltip is set.
        If ilo = 1 Then
            If IsNumeric(lblpreciop1.Text) Then preciof = lblpreciop1.Text
            elcontrol = lblpreciop1
        ElseIf ilo = 2 Then
            If IsNumeric(lblpreciop2.Text) Then preciof = lblpreciop2.Text
            elcontrol = lblpreciop2
        End If
        If yesIva Then
            PTITLE = " Precio de Venta sin " & IVApais.ToString
            PRECIO = Math.Round(preciof / Val("1." & Replace(Replace(Format(CDbl(txteiva1.Text), "00.00"), ",", ""), ".", "")), CInt(decRen))
            TEXTO = Mone.ToString & " " & PRECIO
        Else
            PTITLE = " Precio de Venta con " & IVApais.ToString
            PRECIO = Math.Round(preciof * Val("1." & Replace(Replace(Format(CDbl(txteiva1.Text), "00.00"), ",", ""), ".", "")), CInt(decRen))
            TEXTO = Mone.ToString & " " & PRECIO
        End If

        ' A non-positive price leaves whatever tooltip text the label already had.
        If preciof > 0 Then
            tpl1.SetToolTip(elcontrol, TEXTO)
            tpl1.ToolTipTitle = PTITLE
            tpl1.ToolTipIcon = ToolTipIcon.Info
        End If


    End Sub
    ''' <summary>
    ''' Maps a currency index to the combo text; DevMonedaPVPINT is its inverse, so changing one of
    ''' these strings means changing both.
    ''' </summary>
    Friend Function DevMonedaPVPSTR(ByVal cipo As Integer) As String
        If cipo = 1 Then
            Return "Precio venta en Moneda B (Secundaria)"
        ElseIf cipo = 2 Then
            Return "Precio venta en Moneda C (Terciaria)"
        Else
            Return "Precio venta en Moneda A (Principal)"
        End If
    End Function
    ''' <summary>
    ''' Any text other than the two secondary strings, including empty text, maps to 0, the main
    ''' currency.
    ''' </summary>
    Friend Function DevMonedaPVPINT(ByVal cipo As String) As Integer
        If cipo = "Precio venta en Moneda B (Secundaria)" Then
            Return 1
        ElseIf cipo = "Precio venta en Moneda C (Terciaria)" Then
            Return 2
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Labels the price boxes with the selected currency symbol and the main-price labels with the
    ''' main symbol. It then converts each typed price into the main currency, and a non-numeric
    ''' price shows as 0.
    ''' </summary>
    Public Sub CalcularVmonedas()
        Dim mxP As Integer = DevMonedaPVPINT(cmbmonedappal.Text)
        Dim mmone1 As String = Mone.ToString
        Dim mmone2 As String = Mone.ToString
        If mxP = 1 Then
            mmone1 = Mone1.ToString
        ElseIf mxP = 2 Then
            mmone1 = Mone2.ToString
        End If

        Dim PrecioPrincipal1 As Double
        Dim PrecioPrincipal2 As Double
        Label73.Text = mmone1
        Label75.Text = mmone1

        Label100.Text = Mone.ToString
        Label99.Text = Mone.ToString
        If IsNumeric(txtprecio1.Text) Then
            PrecioPrincipal1 = PriceInDifMoneyUP(txtprecio1.Text, mxP)
        End If

        If IsNumeric(txtprecio2.Text) Then
            PrecioPrincipal2 = PriceInDifMoneyUP(txtprecio2.Text, mxP)
        End If

        lblpreciop1.Text = My_Formati(PrecioPrincipal1, decTot, 1)
        lblpreciop2.Text = My_Formati(PrecioPrincipal2, decTot, 1)

    End Sub
    ''' <summary>
    ''' The focus guard keeps selections made in code from recalculating the prices.
    ''' </summary>
    Private Sub cmbmonedappal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbmonedappal.SelectedIndexChanged
        If cmbmonedappal.Focused = False Then Exit Sub

        CalcularVmonedas()
    End Sub
    ''' <summary>
    ''' Rebuilds the tooltip on every hover, so it reflects the current price and tax rate.
    ''' </summary>
    Private Sub lblpreciop1_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblpreciop1.MouseHover
        Lomuestraaqui(1)
    End Sub
    Private Sub lblpreciop2_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblpreciop2.MouseHover
        Lomuestraaqui(2)
    End Sub
#End Region

    ''' <summary>
    ''' Enter moves focus on to cmbambito, and from there to the toolbar.
    ''' </summary>
    Private Sub cmbimpresion_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbimpresion.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmbambito.Focus()
        End If
    End Sub
    Private Sub cmbambito_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbambito.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ToolStrip1.Focus()
        End If
    End Sub
End Class
