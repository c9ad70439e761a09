' Handles the cost, sale-price, stock and deposit fields of the purchase form. It turns a typed
' purchase cost into a discounted, surcharged cost per unit in the base currency, and filters
' every keystroke in the numeric boxes. KeyPress handlers accept only digits, Backspace, Enter and
' decimal separators, and Enter moves focus to the next field; the stock and deposit boxes lead on
' to btnagregaprod. GotFocus and LostFocus pairs select the whole text and tint an editable box
' light green while it has focus. TextChanged on the cost and price boxes starts the
' recalculation, but only while the user is typing in that box.
Imports JalvaFen.modMaster

Partial Public Class compras
    Inherits System.Windows.Forms.Form

#Region "Funciones de captura de productos"
#Region "AKI HACER CALCULOS"

    ''' <summary>
    ''' Works out the cost per unit. It converts tcost into the base currency, then applies edesc
    ''' and the three discount boxes one after another, each on the amount left by the one before,
    ''' then adds the txtrec surcharge and finally divides by cuantos. Example with decRen = 2, base
    ''' currency, tcost 100, edesc 10, txtdesc1 5, txtdesc2 0, txtdesc3 0, txtrec 2 and cuantos 3:
    ''' 100 becomes 90, then 85.5, then 85.5, then 87.21, then 29.07.
    ''' </summary>
    Function calcularcostoReal(ByVal tcost As Double, ByVal edesc As Double, ByVal cuantos As Double) As Double
        Dim acosto, vcostodesc, dDoles, acf As Double
        ' A zero or negative cost stops here with 0, before any currency or discount work.
        If tcost <= 0 Then Return 0
        Dim aiva As Double
        If cmbivacompra.Text = "IVA1" Then
            aiva = Iva1
        ElseIf cmbivacompra.Text = "IVA2" Then
            aiva = Iva2
        ElseIf cmbivacompra.Text = "IVA3" Then
            aiva = Iva3
        ElseIf cmbivacompra.Text = "IVA4" Then
            aiva = Iva4
        ElseIf cmbivacompra.Text = "EXENTO" Then
            aiva = 0
        End If

        ' The currency combo text is compared with Mone, Mone1 and Mone2. The last two multiply
        ' the cost by vmone1 or vmone2. If none of them matches, acosto keeps its default of 0,
        ' and the result is 0.
        If cmbmoneda.Text = Mone.ToString Then
            acosto = Math.Round(tcost, decRen)
        ElseIf cmbmoneda.Text = Mone1.ToString Then
            dDoles = 1 * vmone1
            acf = tcost * dDoles
            acosto = Math.Round(acf, decRen)
        ElseIf cmbmoneda.Text = Mone2.ToString Then
            dDoles = 1 * vmone2
            acf = tcost * dDoles
            acosto = Math.Round(acf, decRen)
        End If

        ' The discounts compound rather than add. Two 10% discounts leave 81% of the cost, not
        ' 80%.
        vcostodesc = acosto - ((acosto * edesc) / 100)
        vcostodesc = vcostodesc - ((vcostodesc * txtdesc1.Text) / 100)
        vcostodesc = vcostodesc - ((vcostodesc * txtdesc2.Text) / 100)
        ' Rounding to decRen happens only after the third discount and again after the surcharge,
        ' so the intermediate steps keep full precision.
        vcostodesc = Math.Round(vcostodesc - ((vcostodesc * txtdesc3.Text) / 100), decRen)
        vcostodesc = Math.Round(vcostodesc + ((vcostodesc * txtrec.Text) / 100), decRen)

        ' A cuantos of 0 or 1, or a negative value, leaves the cost undivided, so no division by
        ' zero can happen here.
        If cuantos > 1 Then
            vcostodesc = Math.Round(vcostodesc / cuantos, decRen)
        End If
        Return vcostodesc

    End Function
    ''' <summary>
    ''' Every numeric KeyPress handler in this file follows the same pattern. A typed '.' or ',' is
    ''' first passed through Cambiadecimales, and its result becomes the character. Any key outside
    ''' the allowed set is replaced with Chr(0), so the text box inserts nothing.
    ''' </summary>
    Private Sub txtcosto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcosto.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", ControlChars.Back, ControlChars.Cr, "," _
                , "."
            Case Else
                e.KeyChar = Chr(0)
        End Select
        ' Enter on the cost box moves focus to cmbmelocambia rather than to a price box.
        If e.KeyChar = ControlChars.Cr Then
            cmbmelocambia.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The Focused guard stops text written by code into an unfocused box from starting the
    ''' recalculation again. Only the user's own typing triggers it.
    ''' </summary>
    Private Sub txtcosto_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcosto.TextChanged
        If Not txtcosto.Focused Then Exit Sub
        ' The formula step runs before the sale prices are recalculated.
        AplicarFormula()
        CalculoPreciosVenta()
    End Sub

    ''' <summary>
    ''' The price boxes chain in pairs: txtprecio1 leads to txtprecio2, and both price rows end on
    ''' txtexistencia.
    ''' </summary>
    Private Sub txtprecio1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtprecio1.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", ControlChars.Back, ControlChars.Cr, "," _
                , "."
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = ControlChars.Cr Then
            txtprecio2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Editing a price recalculates the sale prices without running AplicarFormula, unlike editing
    ''' the cost.
    ''' </summary>
    Private Sub txtprecio1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtprecio1.TextChanged
        If Not txtprecio1.Focused Then Exit Sub
        CalculoPreciosVenta()
    End Sub

    ''' <summary>
    ''' Read-only boxes are never tinted, so they are also left alone when focus leaves.
    ''' </summary>
    Private Sub txtprecio1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtprecio1.LostFocus
        If Not txtprecio1.ReadOnly Then
            txtprecio1.BackColor = System.Drawing.SystemColors.Window
        End If

    End Sub

    ''' <summary>
    ''' Selecting all the text on focus means the next keystroke replaces the old value instead of
    ''' adding to it.
    ''' </summary>
    Private Sub txtprecio1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtprecio1.GotFocus
        If Not txtprecio1.ReadOnly Then
            txtprecio1.SelectionStart = 0
            txtprecio1.SelectionLength = Len(txtprecio1.Text)
            txtprecio1.BackColor = System.Drawing.Color.LightGreen
        End If
    End Sub

    ''' <summary>
    ''' This handler filters keys for txtpr1 in the same way as txtprecio1. Enter moves focus to
    ''' txtpr2.
    ''' </summary>
    Private Sub txtpr1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpr1.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", ControlChars.Back, ControlChars.Cr, "," _
                , "."
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = ControlChars.Cr Then
            txtpr2.Focus()
        End If
    End Sub

    Private Sub txtpr1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpr1.TextChanged
        If Not txtpr1.Focused Then Exit Sub
        CalculoPreciosVenta()
    End Sub

    Private Sub txtpr1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpr1.GotFocus
        If Not txtpr1.ReadOnly Then
            txtpr1.SelectionStart = 0
            txtpr1.SelectionLength = txtpr1.Text.Length
            txtpr1.BackColor = System.Drawing.Color.LightGreen
        End If
    End Sub

    Private Sub txtpr1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpr1.LostFocus
        If Not txtpr1.ReadOnly Then
            txtpr1.BackColor = System.Drawing.SystemColors.Window
        End If
    End Sub

    ''' <summary>
    ''' Enter on the second price of the first row skips the second row and jumps to txtexistencia.
    ''' </summary>
    Private Sub txtprecio2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtprecio2.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", ControlChars.Back, ControlChars.Cr, "," _
                , "."
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = ControlChars.Cr Then
            txtexistencia.Focus()
        End If
    End Sub
    Private Sub txtprecio2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtprecio2.TextChanged
        If Not txtprecio2.Focused Then Exit Sub
        CalculoPreciosVenta()
    End Sub

    Private Sub txtprecio2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtprecio2.LostFocus
        If Not txtprecio2.ReadOnly Then
            txtprecio2.BackColor = System.Drawing.SystemColors.Window
        End If
    End Sub

    Private Sub txtprecio2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtprecio2.GotFocus
        If Not txtprecio2.ReadOnly Then
            txtprecio2.SelectionStart = 0
            txtprecio2.SelectionLength = Len(txtprecio2.Text)
            txtprecio2.BackColor = System.Drawing.Color.LightGreen
        End If
    End Sub

    Private Sub txtpr2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpr2.GotFocus
        If Not txtpr2.ReadOnly Then
            txtpr2.SelectionStart = 0
            txtpr2.SelectionLength = txtpr2.Text.Length
            txtpr2.BackColor = System.Drawing.Color.LightGreen
        End If
    End Sub

    Private Sub txtpr2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpr2.LostFocus
        If Not txtpr2.ReadOnly Then
            txtpr2.BackColor = System.Drawing.SystemColors.Window

        End If
    End Sub


    Private Sub txtpr2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpr2.TextChanged
        If Not txtpr2.Focused Then Exit Sub
        CalculoPreciosVenta()
    End Sub

    ''' <summary>
    ''' Enter here also lands on txtexistencia, so both price rows meet at the stock box.
    ''' </summary>
    Private Sub txtpr2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpr2.KeyPress

        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", ControlChars.Back, ControlChars.Cr, "," _
                , "."
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = ControlChars.Cr Then
            txtexistencia.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Gives aMonto as a percentage of basecAL, rounded to two decimals. The Format result is a
    ''' string, which is converted back to Double on return. Example: basecAL 80 and aMonto 20 give
    ''' "25.00", which becomes 25. If either value is zero or negative, the result is 0 and no
    ''' division happens.
    ''' </summary>
    Private Function DevPorcentDos(ByVal basecAL As Double, ByVal aMonto As Double) As Double
        If basecAL > 0 And aMonto > 0 Then
            Return Format(aMonto / basecAL * 100, "00.00")
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' The stock and deposit boxes use the same select-all and green-tint focus behavior as the
    ''' price boxes.
    ''' </summary>
    Private Sub txtexistencia_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtexistencia.GotFocus
        If Not txtexistencia.ReadOnly Then
            txtexistencia.SelectionStart = 0
            txtexistencia.SelectionLength = txtexistencia.Text.Length
            txtexistencia.BackColor = System.Drawing.Color.LightGreen
        End If

    End Sub

    Private Sub txtexistencia_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtexistencia.LostFocus
        If Not txtexistencia.ReadOnly Then
            txtexistencia.BackColor = System.Drawing.SystemColors.Window
        End If
    End Sub

    ''' <summary>
    ''' How many decimals the stock box accepts depends on the measure shown in txtmide.
    ''' </summary>
    Private Sub txtexistencia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtexistencia.KeyPress
        ' When the measure is "UNI", only whole digits, Backspace and Enter get through.
        ' Separators are dropped even after Cambiadecimales would have handled them.
        If txtmide.Text = "UNI" Then
            Select Case e.KeyChar
                Case "0" To "9", ControlChars.Back, ControlChars.Cr
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        Else
            ' Any other measure accepts decimal quantities, using the same separator handling as
            ' the cost and price boxes.
            If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            Select Case e.KeyChar
                Case "0" To "9", ControlChars.Back, ControlChars.Cr, "," _
                    , "."
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        End If

        ' Enter moves from the stock box to the first deposit box.
        If e.KeyChar = ControlChars.Cr Then
            txtdeposito1.Focus()
        End If

    End Sub
    Private Sub txtdeposito1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdeposito1.GotFocus
        If Not txtdeposito1.ReadOnly Then
            txtdeposito1.SelectionStart = 0
            txtdeposito1.SelectionLength = txtdeposito1.Text.Length
            txtdeposito1.BackColor = System.Drawing.Color.LightGreen
        End If

    End Sub

    Private Sub txtdeposito1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdeposito1.LostFocus
        If Not txtdeposito1.ReadOnly Then
            txtdeposito1.BackColor = System.Drawing.SystemColors.Window
        End If

    End Sub

    ''' <summary>
    ''' Deposit quantities follow the same "UNI" whole-number rule as the stock box.
    ''' </summary>
    Private Sub txtdeposito1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito1.KeyPress
        If txtmide.Text = "UNI" Then
            Select Case e.KeyChar
                Case "0" To "9", ControlChars.Back, ControlChars.Cr
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            Select Case e.KeyChar
                Case "0" To "9", ControlChars.Back, ControlChars.Cr, "," _
                    , "."
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        End If


        If e.KeyChar = ControlChars.Cr Then
            txtdeposito2.Focus()
        End If

    End Sub

    ''' <summary>
    ''' This is the second deposit box, with the same measure-dependent filter. Enter moves to the
    ''' third deposit box.
    ''' </summary>
    Private Sub txtdeposito2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito2.KeyPress
        If txtmide.Text = "UNI" Then
            Select Case e.KeyChar
                Case "0" To "9", ControlChars.Back, ControlChars.Cr
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            Select Case e.KeyChar
                Case "0" To "9", ControlChars.Back, ControlChars.Cr, "," _
                    , "."
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        End If

        If e.KeyChar = ControlChars.Cr Then
            txtdeposito3.Focus()
        End If

    End Sub

    Private Sub txtdeposito2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdeposito2.GotFocus
        If Not txtdeposito2.ReadOnly Then
            txtdeposito2.SelectionStart = 0
            txtdeposito2.SelectionLength = txtdeposito2.Text.Length
            txtdeposito2.BackColor = System.Drawing.Color.LightGreen
        End If

    End Sub

    Private Sub txtdeposito2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdeposito2.LostFocus
        If Not txtdeposito2.ReadOnly Then
            txtdeposito2.BackColor = System.Drawing.SystemColors.Window
        End If
    End Sub

    ''' <summary>
    ''' The third deposit box ends the keyboard chain.
    ''' </summary>
    Private Sub txtdeposito3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito3.KeyPress
        If txtmide.Text = "UNI" Then
            Select Case e.KeyChar
                Case "0" To "9", ControlChars.Back, ControlChars.Cr
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            Select Case e.KeyChar
                Case "0" To "9", ControlChars.Back, ControlChars.Cr, "," _
                    , "."
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        End If

        ' Enter on the last deposit box moves focus to btnagregaprod, ready to add the product.
        If e.KeyChar = ControlChars.Cr Then
            btnagregaprod.Focus()
        End If

    End Sub

    ''' <summary>
    ''' The third deposit box gets the same highlight on focus as the other editable boxes.
    ''' </summary>
    Private Sub txtdeposito3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdeposito3.GotFocus
        If Not txtdeposito3.ReadOnly Then
            txtdeposito3.SelectionStart = 0
            txtdeposito3.SelectionLength = txtdeposito3.Text.Length
            txtdeposito3.BackColor = System.Drawing.Color.LightGreen
        End If

    End Sub

    ''' <summary>
    ''' The normal window color comes back only for editable boxes, which matches the GotFocus rule.
    ''' </summary>
    Private Sub txtdeposito3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdeposito3.LostFocus
        If Not txtdeposito3.ReadOnly Then
            txtdeposito3.BackColor = System.Drawing.SystemColors.Window
        End If

    End Sub
#End Region
#End Region
End Class
