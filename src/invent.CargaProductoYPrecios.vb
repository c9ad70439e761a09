' Loads one product record into the inventory form, or resets the form to blank defaults, and
' switches its controls between locked and editable. mi_carga is the central loader: it reads
' columns from the first row of the shared myData table into text boxes, combos and labels, then
' calls helpers that depend on those values. crearFromCompras prepares a blank form for a new
' product code by clearing fields, unlocking controls and then re-locking some boxes. The
' key-press handlers limit numeric boxes to digits, backspace, Enter and a decimal sign, and move
' focus along a fixed entry chain. The TextChanged handlers recalculate only while their box has
' focus, so values set in code during a load don't trigger a recalculation.
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient

Partial Public Class invent
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' With okfind True, every value comes from myData.Rows(0), so myData must hold at least one
    ''' row. With False, each field gets a fixed default and the helpers are called in the
    ''' no-product mode.
    ''' </summary>
    Private Sub mi_carga(ByVal okfind As Boolean)
        If okfind Then


            txtcode.Text = myData.Rows(0)("pcode").ToString
            txtdescribe.Text = myData.Rows(0)("pdescribe").ToString
            ' Label37 repeats the description that is shown in txtdescribe.
            Label37.Text = myData.Rows(0)("pdescribe").ToString()
            txtiddep.Text = myData.Rows(0)("pdepaid").ToString
            txtdepartamento.Text = myData.Rows(0)("pdepartamento").ToString
            txtidprovee.Text = myData.Rows(0)("pproid").ToString
            txtprovee.Text = myData.Rows(0)("pproveedor").ToString

            txtextras.Text = myData.Rows(0)("pextras").ToString

            ' Val turns the stored code into a number and returns 0 for text that isn't numeric,
            ' so a blank column gets the product-type text for code 0.
            cmbtipoA.Text = DevTipoProdSTR(Val(myData.Rows(0)("pden").ToString))
            lblelcostofull.Text = Reemplazardecimales(myData.Rows(0)("pcosto").ToString)


            txtcostfact.Text = Reemplazardecimales(myData.Rows(0)("pcostoreal").ToString)
            txtprcosto1.Text = Reemplazardecimales(myData.Rows(0)("pgastos").ToString)
            txtprcosto2.Text = Reemplazardecimales(myData.Rows(0)("pdesc1").ToString)
            ' PreparaCostos runs after the three cost boxes are filled and before the currency and
            ' price boxes are loaded.
            PreparaCostos()

            cmbmonedappal.Text = DevMonedaPVPSTR(Val(myData.Rows(0)("pmoneydif").ToString))
            txtprecio1.Text = Reemplazardecimales(myData.Rows(0)("pventa1").ToString)
            txtprecio2.Text = Reemplazardecimales(myData.Rows(0)("pventa2").ToString)

            txtpr1.Text = Reemplazardecimales(myData.Rows(0)("pporc1").ToString)
            txtpr2.Text = Reemplazardecimales(myData.Rows(0)("pporc2").ToString)

            cmbuni.Text = myData.Rows(0)("pmedida").ToString
            cmbiva.Text = myData.Rows(0)("piva").ToString

            cmbimpresion.Text = DevComandaSTR(Val(myData.Rows(0)("pcmd").ToString))
            ' This call has to come after cmbiva.Text is set, because llenarceldasIva reads that
            ' text to pick the VAT rate.
            llenarceldasIva()

            ' Adding 0.0 makes VB convert the column text to Double, and the value is then rounded
            ' to three decimals. For example, a stored 12.34567 shows as 12.346. The column must
            ' hold numeric text for the conversion to succeed.
            txtexistencia.Text = Reemplazardecimales(Math.Round(0.0 + myData.Rows(0)("pexiste").ToString, 3))
            txtdeposito1.Text = Reemplazardecimales(Math.Round(0.0 + myData.Rows(0)("pdeposito1").ToString, 3))
            txtdeposito2.Text = Reemplazardecimales(Math.Round(0.0 + myData.Rows(0)("pdeposito2").ToString, 3))
            txtdeposito3.Text = Reemplazardecimales(Math.Round(0.0 + myData.Rows(0)("pdeposito3").ToString, 3))
            txtcomprometido.Text = Reemplazardecimales(Math.Round(0.0 + myData.Rows(0)("pcomprometido").ToString, 3))
            txtproduce.Text = Reemplazardecimales(Math.Round(0.0 + myData.Rows(0)("pproduce").ToString, 3))
            ' Unlike the stock quantities above, this value and the received transfers below are
            ' shown without rounding.
            txtagotado.Text = Reemplazardecimales(myData.Rows(0)("pagotado").ToString)

            ' Cost amounts are converted with CDbl and formatted by My_Formati using the shared
            ' decTot decimal count and mode 1.
            lblcostocopy.Text = My_Formati(CDbl(Reemplazardecimales(myData.Rows(0)("pcostoxuniini").ToString)), decTot, 1)
            lblcostoponderado.Text = My_Formati(CDbl(Reemplazardecimales(myData.Rows(0)("pcostosalen").ToString)), decTot, 1)

            lblinventinicial.Text = Reemplazardecimales(Math.Round(0.0 + myData.Rows(0)("pinventarioinicial").ToString, 3))
            lblcostoinicial.Text = My_Formati(CDbl(Reemplazardecimales(myData.Rows(0)("pcostoinventi").ToString)), decTot, 1)

            lblentradas.Text = Reemplazardecimales(Math.Round(0.0 + myData.Rows(0)("pentradasx").ToString, 3))
            lblcostoentradas.Text = My_Formati(CDbl(Reemplazardecimales(CDbl(myData.Rows(0)("ptotalentradas").ToString))), decTot, 1)

            lblsalidas.Text = Reemplazardecimales(Math.Round(0.0 + myData.Rows(0)("psalidasx").ToString, 3))
            lblcostosalidas.Text = My_Formati(CDbl(Reemplazardecimales(CDbl(myData.Rows(0)("ptotalsalidas").ToString))), decTot, 1)

            lblajustado.Text = Reemplazardecimales(Math.Round(0.0 + myData.Rows(0)("pajustadox").ToString, 3))
            lblcostoajustado.Text = My_Formati(CDbl(Reemplazardecimales(CDbl(myData.Rows(0)("ptotalajustado").ToString))), decTot, 1)

            lblcantproduce.Text = Reemplazardecimales(Math.Round(0.0 + myData.Rows(0)("pproducido").ToString, 3))
            lblcostoproduce.Text = My_Formati(CDbl(Reemplazardecimales(CDbl(myData.Rows(0)("ptotalproducido").ToString))), decTot, 1)

            lblcantingproduce.Text = Reemplazardecimales(Math.Round(0.0 + myData.Rows(0)("pinproduce").ToString, 3))
            lblcostoingproduce.Text = My_Formati(CDbl(Reemplazardecimales(CDbl(myData.Rows(0)("ptotinproduce").ToString))), decTot, 1)

            lbltrasladose.Text = Reemplazardecimales(Math.Round(0.0 + myData.Rows(0)("ptrasladoenviado").ToString, 3))
            lbltrasladosR.Text = Reemplazardecimales(myData.Rows(0)("ptrasladorecibido").ToString)

            lblhoysale.Text = Reemplazardecimales(myData.Rows(0)("phoy").ToString)
            lblhoytotal.Text = My_Formati(CDbl(Reemplazardecimales(myData.Rows(0)("ptotalhoy").ToString)), decTot, 1)
            lblhoyentra.Text = Reemplazardecimales(myData.Rows(0)("pehoy").ToString)
            lblhoyentratotal.Text = My_Formati(CDbl(Reemplazardecimales(myData.Rows(0)("petotalhoy").ToString)), decTot, 1)
            lblutimafecha.Text = myData.Rows(0)("pfechav").ToString()

            ' The observation text is always shown in upper case.
            txtalerta.Text = UCase(myData.Rows(0)("pobservacion").ToString())

            ' The stored number is applied directly as a CheckState: 0 is Unchecked, 1 is Checked
            ' and 2 is Indeterminate.
            chkrestringe.CheckState = Val(myData.Rows(0)("prestinge").ToString)
            txtpzmax.Text = Val(myData.Rows(0)("prestinmax").ToString)

            txtmaxdesc.Text = Reemplazardecimales(myData.Rows(0)("pdescuenta").ToString)

            txtacc.Text = myData.Rows(0)("pncombo").ToString
            txtacc1.Text = myData.Rows(0)("pncombo1").ToString
            txtacc2.Text = myData.Rows(0)("pncombo2").ToString
            ' Val turns non-numeric codes into 0 before they are written back as text.
            txtcod.Text = Val(myData.Rows(0)("pcont1").ToString)
            txtcod1.Text = Val(myData.Rows(0)("pcont2").ToString)
            txtcod2.Text = Val(myData.Rows(0)("pcont3").ToString)
            ' llenarContornos runs only after all three name boxes and code boxes are filled.
            llenarContornos()
            ' The modify-and-add menu item is enabled only while a product is loaded, and the
            ' reset branch disables it.
            ModificarYAgregarToolStripMenuItem.Enabled = True
            ' CalcularVmonedas and IEstadistica run last, after every price, cost and stock field
            ' has been set.
            CalcularVmonedas()
            IEstadistica(True)

            loExplica()

        Else
            ' Some controls are reset only in this branch: lblprcosto1, lblprcosto2, txteiva1, the
            ' three contour combos and the three contour pictures.
            txtcode.Text = ""
            txtdescribe.Text = ""
            Label37.Text = ""
            txtiddep.Text = ""
            txtdepartamento.Text = ""
            txtidprovee.Text = ""
            txtprovee.Text = ""

            txtextras.Text = ""


            lblelcostofull.Text = "0"
            cmbtipoA.Text = DevTipoProdSTR(0)


            ' Numeric literals assigned to Text are converted by VB to the string "0".
            txtcostfact.Text = 0
            txtprcosto1.Text = 0
            txtprcosto2.Text = 0
            lblprcosto1.Text = 0
            lblprcosto2.Text = 0


            cmbmonedappal.Text = DevMonedaPVPSTR(0)
            txtprecio1.Text = "0"
            txtprecio2.Text = "0"

            txtpr1.Text = "0"
            txtpr2.Text = "0"

            ' The unit defaults to "UNI" and the VAT combo is left blank. The VAT rate box is
            ' zeroed directly below instead of through llenarceldasIva.
            cmbuni.Text = "UNI"
            cmbiva.Text = ""
            cmbimpresion.Text = DevComandaSTR(0)

            txteiva1.Text = 0
            cmbtipoA.Text = DevTipoProdSTR(0)
            txtexistencia.Text = "0"
            txtdeposito1.Text = "0"
            txtdeposito2.Text = "0"

            txtdeposito3.Text = "0"
            txtcomprometido.Text = "0"
            txtproduce.Text = "0"
            txtagotado.Text = "0"


            lblcostocopy.Text = "0"
            lblcostoponderado.Text = "0"

            lblinventinicial.Text = "0"
            lblcostoinicial.Text = "0"


            lblentradas.Text = "0"
            lblcostoentradas.Text = "0"


            lblsalidas.Text = "0"
            lblcostosalidas.Text = "0"

            lblajustado.Text = "0"
            lblcostoajustado.Text = "0"

            lblcantproduce.Text = 0
            lblcostoproduce.Text = 0

            lblcantingproduce.Text = 0
            lblcostoingproduce.Text = 0

            lbltrasladose.Text = "0"
            lbltrasladosR.Text = "0"

            lblhoysale.Text = "0"
            lblhoytotal.Text = "0"
            lblhoyentra.Text = "0"
            lblhoyentratotal.Text = "0"
            ' Assigning Nothing clears the last-date label.
            lblutimafecha.Text = Nothing

            chkrestringe.CheckState = CheckState.Unchecked
            txtpzmax.Text = 0
            txtmaxdesc.Text = 0

            cmbacc.Text = "Sin Contorno"
            cmbacc1.Text = "Sin Contorno"
            cmbacc2.Text = "Sin Contorno"
            txtacc.Text = ""
            txtacc1.Text = ""
            txtacc2.Text = ""

            txtcod.Text = 0
            txtcod1.Text = 0
            txtcod2.Text = 0
            pbc.Image = Nothing
            pbc1.Image = Nothing
            pbc2.Image = Nothing
            txtalerta.Clear()

            ModificarYAgregarToolStripMenuItem.Enabled = False
            ' The same closing helpers run as in the load branch, but IEstadistica receives False.
            CalcularVmonedas()
            IEstadistica(False)
            loExplica()
        End If
    End Sub

    ''' <summary>
    ''' Maps the exact combo text "IVA1", "IVA2" or "IVA3" to the shared rates Iva1, Iva2 or Iva3.
    ''' Any other text, including blank, gives 0. The rate is written to txteiva1.
    ''' </summary>
    Public Sub llenarceldasIva()
        Dim iva As Double = 0
        If cmbiva.Text = "IVA1" Then
            iva = Iva1
        ElseIf cmbiva.Text = "IVA2" Then
            iva = Iva2
        ElseIf cmbiva.Text = "IVA3" Then
            iva = Iva3
        Else
            iva = 0
        End If

        txteiva1.Text = iva

    End Sub
    ''' <summary>
    ''' Sets up the form to create a new product with code bfind. The Esnuevo and toton flags are
    ''' set first. mi_carga(False) then clears every field, so the code is assigned only afterwards;
    ''' otherwise the reset would wipe it.
    ''' </summary>
    Friend Sub crearFromCompras(ByVal bfind As String)
        Esnuevo = 1
        toton = True
        mi_carga(False)
        llamalistaSTR()
        Button1.Enabled = False
        txtsearch.Enabled = False
        ' The code is stored in upper case; for example, "ab12" becomes "AB12".
        txtcode.Text = bfind.ToUpper
        ' Unlocking makes the text boxes editable and enables the buttons. The lines that follow
        ' then lock the stock, price and cost boxes again.
        Inv_bloqCotroles(False)

        ' The provider id is restored from the box's own Tag, which mi_carga does not reset. The
        ' provider name is looked up with ToshelAll only when that id is positive.
        txtidprovee.Text = txtidprovee.Tag
        If Val(txtidprovee.Tag) > 0 Then txtprovee.Text = ToshelAll(Val(txtidprovee.Text), 3)

        pbpicture.Image = Nothing
        cmdprovee.Enabled = True
        txtidprovee.ReadOnly = True
        txtexistencia.ReadOnly = True
        txtdeposito1.ReadOnly = True
        txtdeposito2.ReadOnly = True
        txtdeposito3.ReadOnly = True
        txtprecio1.ReadOnly = True
        txtprecio2.ReadOnly = True
        txtcostfact.ReadOnly = True
        txtprcosto1.ReadOnly = True
        txtprcosto2.ReadOnly = True
        chkrestringe.Enabled = True
        txtpzmax.ReadOnly = False
        txtmaxdesc.ReadOnly = False
        txtdescribe.Focus()
        ' The stock, cost and price boxes, plus the provider id, become editable again only when
        ' lblcrearaqui holds 0. That label's text must be numeric for CDbl.
        If CDbl(lblcrearaqui.Text) = 0 Then
            txtexistencia.ReadOnly = False
            txtdeposito1.ReadOnly = False
            txtdeposito2.ReadOnly = False
            txtdeposito3.ReadOnly = False
            txtcostfact.ReadOnly = False
            txtprcosto1.ReadOnly = False
            txtprcosto2.ReadOnly = False
            txtprecio1.ReadOnly = False
            txtprecio2.ReadOnly = False
            cmdprovee.Enabled = True
            txtidprovee.ReadOnly = False
        End If
        ' The price currency combo stays usable only when PvpEnOtraMOneda is set.
        If Not PvpEnOtraMOneda Then cmbmonedappal.Enabled = False
    End Sub
    ''' <summary>
    ''' With falsep True, the text boxes become read-only, and the flag is then inverted so that the
    ''' buttons, combos and menu items are disabled. With False, the text boxes become editable and
    ''' the flag flips to True, enabling those actions.
    ''' </summary>
    Private Sub Inv_bloqCotroles(ByVal falsep As Boolean)
        txtdescribe.ReadOnly = falsep
        txtprovee.ReadOnly = falsep
        txtextras.ReadOnly = falsep
        txtcostfact.ReadOnly = falsep

        txtprcosto1.ReadOnly = falsep
        txtprcosto2.ReadOnly = falsep


        txtprecio1.ReadOnly = falsep
        txtprecio2.ReadOnly = falsep
        txtagotado.ReadOnly = falsep
        txtpzmax.ReadOnly = falsep
        txtmaxdesc.ReadOnly = falsep
        ' The percentage and stock boxes are only ever locked here, never unlocked. A call with
        ' False leaves their ReadOnly state unchanged.
        If falsep = True Then
            txtpr1.ReadOnly = falsep
            txtpr2.ReadOnly = falsep
            txtexistencia.ReadOnly = falsep
            txtdeposito1.ReadOnly = falsep
            txtdeposito2.ReadOnly = falsep
            txtdeposito3.ReadOnly = falsep
            falsep = False
        Else
            falsep = True
        End If
        chkrestringe.Enabled = falsep
        cmbmonedappal.Enabled = falsep
        cmdsalvar.Enabled = falsep
        GuardarToolStripMenuItem.Enabled = falsep

        CancelarToolStripMenuItem.Enabled = falsep
        cmdcancel.Enabled = falsep
        cmddepart.Enabled = falsep
        cmbimpresion.Enabled = falsep
        cmdprovee.Enabled = falsep
        cmbuni.Enabled = falsep
        cmbiva.Enabled = falsep
        cmbtipoA.Enabled = falsep


        DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Enabled = falsep

        lnldicelo.Visible = falsep

        ' In VB, And binds tighter than Or. The contour groups are therefore enabled only when
        ' unlocking and the product type code is 0 or 1; in every other case they are disabled.
        If falsep = True And DevTipoProdINT(cmbtipoA.Text) = 0 Or falsep = True And DevTipoProdINT(cmbtipoA.Text) = 1 Then

            gcont.Enabled = falsep
            gcont1.Enabled = falsep
            gcont2.Enabled = falsep

        Else
            gcont.Enabled = False
            gcont1.Enabled = False
            gcont2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the department picker as a modal dialog. Before showing it, lbldestino is set to 1 and
    ''' the picker is loaded with the ordered list from the linea table. Focus moves to the provider
    ''' button first.
    ''' </summary>
    Private Sub cmddepart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddepart.Click
        cmdprovee.Focus()
        departa.lbldestino.Text = 1
        departa.CArgaLinea("select llinea, llinid  from linea order by llinea asc;")
        departa.ShowDialog()
    End Sub

    ''' <summary>
    ''' Pressing Enter moves on to the VAT combo.
    ''' </summary>
    Private Sub txtextras_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtextras.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then cmbiva.Focus()
    End Sub

    Private Sub txtprecio1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtprecio1.KeyPress
        ' A period or comma is first passed through Cambiadecimales. After that, only digits
        ' (codes 48 to 57), backspace, Enter, comma and period keep their character; any other
        ' key's character is overwritten.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(48) To Chr(57), Chr(8), Chr(Keys.Enter), ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        ' Enter moves to the second price.
        If e.KeyChar = Chr(Keys.Enter) Then txtprecio2.Focus()

    End Sub

    Private Sub txtprecio1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtprecio1.TextChanged
        ' The guard skips recalculation when Text is set from code, as mi_carga does, and
        ' recalculates only on edits made while the box has focus.
        If txtprecio1.Focused = False Then Exit Sub
        CalculoPreciosVenta()

    End Sub

    Private Sub txtpr1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpr1.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(48) To Chr(57), Chr(8), Chr(Keys.Enter), ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = Chr(Keys.Enter) Then txtpr2.Focus()

    End Sub

    Private Sub txtpr1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtpr1.TextChanged
        If txtpr1.Focused = False Then Exit Sub
        CalculoPreciosVenta()


    End Sub

    ''' <summary>
    ''' Selecting all of the text on focus means the first key typed replaces the old percentage.
    ''' </summary>
    Private Sub txtpr1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpr1.GotFocus
        txtpr1.SelectionStart = 0
        txtpr1.SelectionLength = txtpr1.Text.Length
    End Sub

    Private Sub txtprecio2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtprecio2.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(48) To Chr(57), Chr(8), Chr(Keys.Enter), ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        ' Enter jumps from the second price to the stock box.
        If e.KeyChar = Chr(Keys.Enter) Then txtexistencia.Focus()
    End Sub

    Private Sub txtprecio2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtprecio2.TextChanged
        ' The same focus guard applies, so only user edits recalculate the sale prices.
        If txtprecio2.Focused = False Then Exit Sub
        CalculoPreciosVenta()
    End Sub

    Private Sub txtpr2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpr2.GotFocus
        txtpr2.SelectionStart = 0
        txtpr2.SelectionLength = txtpr2.Text.Length
    End Sub

    Private Sub txtpr2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtpr2.TextChanged
        ' This box also recalculates only while it is focused.
        If txtpr2.Focused = False Then Exit Sub
        CalculoPreciosVenta()
    End Sub

    Private Sub txtpr2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpr2.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(48) To Chr(57), Chr(8), Chr(Keys.Enter), ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        ' Like the second price, Enter here moves on to the stock box.
        If e.KeyChar = Chr(Keys.Enter) Then txtexistencia.Focus()
    End Sub


    ''' <summary>
    ''' Returns aMonto as a percentage of basecAL, rounded through the "00.00" format and converted
    ''' back to Double. For example, base 80 and amount 20 give 25, and base 7 and amount 3 give
    ''' 42.86. If either value is zero or negative, the result is 0, so the division never runs with
    ''' a zero base.
    ''' </summary>
    Private Function DevPorcentGeneral(ByVal basecAL As Double, ByVal aMonto As Double) As Double
        If basecAL > 0 And aMonto > 0 Then
            DevPorcentGeneral = Format((aMonto / basecAL) * 100, "00.00")
        Else
            DevPorcentGeneral = 0
        End If
    End Function

    ''' <summary>
    ''' Enter moves on to the department button.
    ''' </summary>
    Private Sub txtdescribe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdescribe.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then cmddepart.Focus()
    End Sub

    Private Sub txtcostfact_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcostfact.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(48) To Chr(57), Chr(8), Chr(Keys.Enter), ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = Chr(Keys.Enter) Then txtprcosto1.Focus()
    End Sub

    ''' <summary>
    ''' The tooltip text, title and icon are set each time the mouse hovers over the box.
    ''' </summary>
    Private Sub txtcostfact_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcostfact.MouseHover
        tpl1.SetToolTip(txtcostfact, "Representa el costo expresado en la factura de compra")
        tpl1.ToolTipTitle = "Costo de Factura"
        tpl1.ToolTipIcon = ToolTipIcon.Info
    End Sub

    Private Sub txtcostfact_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcostfact.TextChanged
        ' Edits made in code are ignored. While focused, the box text is rewritten through
        ' Reemplazardecimales before calcularElCosto(True) recomputes the cost from it.
        If txtcostfact.Focused = False Then Exit Sub

        txtcostfact.Text = Reemplazardecimales(txtcostfact.Text)

        calcularElCosto(True)

    End Sub

    Private Sub txtprcosto1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtprcosto1.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(48) To Chr(57), Chr(8), Chr(Keys.Enter), ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        ' Enter moves to the second cost percentage.
        If e.KeyChar = Chr(Keys.Enter) Then txtprcosto2.Focus()
    End Sub

    Private Sub txtprcosto2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtprcosto2.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(48) To Chr(57), Chr(8), Chr(Keys.Enter), ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        ' Enter goes to the currency combo when it is enabled, and otherwise straight to the first
        ' price.
        If e.KeyChar = Chr(Keys.Enter) Then
            If cmbmonedappal.Enabled Then
                cmbmonedappal.Focus()
            Else
                txtprecio1.Focus()

            End If


        End If

    End Sub
End Class
