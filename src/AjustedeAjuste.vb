''' <summary>
''' A dialog that edits one row of the AjLista.db1 grid. On load it reads the row index from its
''' Tag, computes per-line differences and totals from the labels, and shows currency names. Each
''' focused numeric edit of the four quantity boxes subtracts that box from its matching label, and
''' the four differences are summed into lblr5. Typing in the cost box or any of the five price
''' boxes raises the lblpricesch flag from 0 to 1. Saving validates all ten boxes, copies inputs and
''' results into fixed grid columns, recolours the row's first two cells, calls
''' AjLista.Corregir(True) and closes.
''' </summary>
Public Class AjustedeAjuste
    ''' <summary>
    ''' Grid row being edited, taken from Me.Tag on load; every write in the save handler targets
    ''' this row.
    ''' </summary>
    Dim slrow As Integer
    Private Sub btncorrige_Click(sender As System.Object, e As System.EventArgs) Handles btncorrige.Click

        ' Checks run in order: the first non-numeric box gets a message and focus, and the method
        ' exits before any grid cell is written, so a failed save leaves the row untouched.
        If Not IsNumeric(tx1.Text) Then
            MsgBox("¡Valor numerico Incorrecto!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
            tx1.Focus()
            Exit Sub
        End If
        If Not IsNumeric(tx2.Text) Then
            MsgBox("¡Valor numerico Incorrecto!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
            tx2.Focus()
            Exit Sub
        End If
        If Not IsNumeric(tx3.Text) Then
            MsgBox("¡Valor numerico Incorrecto!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
            tx3.Focus()
            Exit Sub
        End If
        If Not IsNumeric(tx4.Text) Then
            MsgBox("¡Valor numerico Incorrecto!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
            tx4.Focus()
            Exit Sub
        End If

        ' Cost and price boxes use a message that names the currency held in Mone.
        If Not IsNumeric(txtcosto.Text) Then
            MsgBox("¡Valor de moneda (" & Mone.ToString & ") Incorrecto!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
            txtcosto.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtpr1.Text) Then
            MsgBox("¡Valor de moneda (" & Mone.ToString & ") Incorrecto!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
            txtpr1.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtpr2.Text) Then
            MsgBox("¡Valor de moneda (" & Mone.ToString & ") Incorrecto!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
            txtpr2.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtpr3.Text) Then
            MsgBox("¡Valor de moneda (" & Mone.ToString & ") Incorrecto!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
            txtpr3.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtpr4.Text) Then
            MsgBox("¡Valor de moneda (" & Mone.ToString & ") Incorrecto!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
            txtpr4.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtpr5.Text) Then
            MsgBox("¡Valor de moneda (" & Mone.ToString & ") Incorrecto!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "")
            txtpr5.Focus()
            Exit Sub
        End If

        ' Column layout per row: differences go to 4, 7, 10 and 13, and the entered quantities to
        ' 3, 6, 9 and 12, so each quantity sits just before its difference. Column 17 gets the
        ' lbl7 total, 18 the lblr5 sum, 20 the cost, 29 to 33 the five prices and 36 the price
        ' flag. The label values are whatever subcalc last computed, and that is refreshed only by
        ' load and by focused numeric edits of tx1 to tx4.
        AjLista.db1.Item(4, slrow).Value = lblr1.Text
        AjLista.db1.Item(7, slrow).Value = lblr2.Text
        AjLista.db1.Item(10, slrow).Value = lblr3.Text
        AjLista.db1.Item(13, slrow).Value = lblr4.Text
        AjLista.db1.Item(3, slrow).Value = tx1.Text
        AjLista.db1.Item(6, slrow).Value = tx2.Text
        AjLista.db1.Item(9, slrow).Value = tx3.Text
        AjLista.db1.Item(12, slrow).Value = tx4.Text
        AjLista.db1.Item(17, slrow).Value = lbl7.Text
        AjLista.db1.Item(18, slrow).Value = lblr5.Text
        AjLista.db1.Item(20, slrow).Value = txtcosto.Text
        AjLista.db1.Item(29, slrow).Value = txtpr1.Text
        AjLista.db1.Item(30, slrow).Value = txtpr2.Text
        AjLista.db1.Item(31, slrow).Value = txtpr3.Text
        AjLista.db1.Item(32, slrow).Value = txtpr4.Text
        AjLista.db1.Item(33, slrow).Value = txtpr5.Text
        AjLista.db1.Item(36, slrow).Value = Val(lblpricesch.Text)
        ' A nonzero lblpricesch, set by NotificaSiCambiarprices after a focused edit of the cost
        ' or a price, marks the row's first two cells yellow; zero resets them to white.
        If Val(lblpricesch.Text) = 0 Then
            AjLista.db1.Item(0, slrow).Style.BackColor = Color.White
            AjLista.db1.Item(1, slrow).Style.BackColor = Color.White
        Else
            AjLista.db1.Item(0, slrow).Style.BackColor = Color.Yellow
            AjLista.db1.Item(1, slrow).Style.BackColor = Color.Yellow

        End If
        ' The label text is compared as a number. Any nonzero difference total, such as 10 - 3 on
        ' one line giving 7, paints the cells red; only a zero total keeps them black.
        If lblr5.Text = 0 Then
            AjLista.db1.Item(0, slrow).Style.ForeColor = Color.Black
            AjLista.db1.Item(1, slrow).Style.ForeColor = Color.Black
        Else
            AjLista.db1.Item(0, slrow).Style.ForeColor = Color.Red
            AjLista.db1.Item(1, slrow).Style.ForeColor = Color.Red
        End If

        ' Corregir is called while this form is still open, then the form is closed and disposed,
        ' so showing it again needs a new instance.
        AjLista.Corregir(True)
        Me.Close()

        Me.Dispose()

    End Sub

    Private Sub AjustedeAjuste_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Label backgrounds take the shared MyColorDordaBex colour.
        l1.BackColor = MyColorDordaBex
        l2.BackColor = MyColorDordaBex
        l3.BackColor = MyColorDordaBex
        l4.BackColor = MyColorDordaBex
        l5.BackColor = MyColorDordaBex
        Label113.BackColor = MyColorDordaBex
        Label2.BackColor = MyColorDordaBex
        Label4.BackColor = MyColorDordaBex
        Label3.BackColor = MyColorDordaBex
        Label5.BackColor = MyColorDordaBex

        ' Val returns 0 for an empty or non-numeric Tag, so in that case the form edits the grid's
        ' first row.
        slrow = Val(Me.Tag)

        ' subcalc fills empty boxes with 0 and computes the result labels before the user edits
        ' anything, so saving without changes still writes consistent values.
        Call subcalc()
        CalcularVmonedas()
    End Sub

    ''' <summary>
    ''' Shows Mone on Label73 and the chosen currency on the other five labels. A value of 1 in
    ''' lbllamoneda picks Mone1 and 2 picks Mone2; any other value, including text that Val reads as
    ''' 0, keeps Mone.
    ''' </summary>
    Public Sub CalcularVmonedas()
        Dim st0, st As String

        Dim tp As Integer
        tp = Val(lbllamoneda.Text)
        st0 = Mone.ToString
        st = Mone.ToString
        If tp = 1 Then
            st0 = Mone1.ToString
        ElseIf tp = 2 Then
            st0 = Mone2.ToString

        End If

        Label73.Text = Mone.ToString
        Label16.Text = st0
        Label19.Text = st0

        Label21.Text = st0
        Label31.Text = st0
        Label24.Text = st0
    End Sub

    Public Sub subcalc()
        ' Empty boxes become 0 so that the arithmetic below and the IsNumeric checks on save do
        ' not fail on blank input.
        If tx1.Text = "" Then tx1.Text = 0
        If tx2.Text = "" Then tx2.Text = 0
        If tx3.Text = "" Then tx3.Text = 0
        If tx4.Text = "" Then tx4.Text = 0
        If txtcosto.Text = "" Then txtcosto.Text = 0
        If txtpr1.Text = "" Then txtpr1.Text = 0
        If txtpr2.Text = "" Then txtpr2.Text = 0
        If txtpr3.Text = "" Then txtpr3.Text = 0
        If txtpr4.Text = "" Then txtpr4.Text = 0
        If txtpr5.Text = "" Then txtpr5.Text = 0

        ' Each difference relies on implicit string-to-number conversion: lbl1 "10" and tx1 "3"
        ' give lblr1 "7".
        lblr1.Text = lbl1.Text - tx1.Text
        lblr2.Text = lbl2.Text - tx2.Text
        lblr3.Text = lbl3.Text - tx3.Text
        lblr4.Text = lbl4.Text - tx4.Text
        ' lbl7 totals seven labels, including lblprofuve, lbl6 and lbl5, which this method only
        ' reads; inputs are subtracted from lbl1 to lbl4 only.
        lbl7.Text = CDbl(lblprofuve.Text) + CDbl(lbl6.Text) + CDbl(lbl5.Text) + CDbl(lbl4.Text) + CDbl(lbl3.Text) + CDbl(lbl2.Text) + CDbl(lbl1.Text)
        ' lblr5 is the sum of the four differences, for example 7 + 0 + 0 + 0 = 7, and it drives
        ' the red colour on save.
        lblr5.Text = CDbl(lblr1.Text) + CDbl(lblr2.Text) + CDbl(lblr3.Text) + CDbl(lblr4.Text)
    End Sub

    Private Sub tx1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tx1.KeyPress
        ' When l3 shows "UNI", separators are blanked so that only whole numbers can be typed.
        ' Otherwise a dot or comma is passed to Cambiadecimales and replaced by the character code
        ' it returns.
        If l3.Text = "UNI" And (e.KeyChar = "." Or e.KeyChar = ",") Then e.KeyChar = vbNullChar
        If (e.KeyChar = "." Or e.KeyChar = ",") Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        ' Digits, Backspace, Enter and either separator pass through; any other key, including a
        ' blanked separator, is replaced with an empty character.
        Select Case e.KeyChar
            Case "0"c To "9"c
            Case Is = Chr(Keys.Back)
            Case Is = Chr(Keys.Enter)
            Case "," ' or some other separator used for thousands
            Case "." ' or the decimal separator used in your country
            Case Else
                e.KeyChar = ""
                'Backspace is not removed
        End Select
        ' Enter moves focus along the chain tx1, tx2, tx3, tx4, txtcosto, txtpr1 to txtpr5, and
        ' finally btncorrige.
        If e.KeyChar = Chr(Keys.Enter) Then tx2.Focus()
    End Sub

    Private Sub tx2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tx2.KeyPress
        If l3.Text = "UNI" And (e.KeyChar = "." Or e.KeyChar = ",") Then e.KeyChar = vbNullChar
        If (e.KeyChar = "." Or e.KeyChar = ",") Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0"c To "9"c
            Case Is = Chr(Keys.Back)
            Case Is = Chr(Keys.Enter)
            Case "," ' or some other separator used for thousands
            Case "." ' or the decimal separator used in your country
            Case Else
                e.KeyChar = ""
                'Backspace is not removed
        End Select
        If e.KeyChar = Chr(Keys.Enter) Then tx3.Focus()
    End Sub

    Private Sub tx4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tx4.KeyPress
        If l3.Text = "UNI" And (e.KeyChar = "." Or e.KeyChar = ",") Then e.KeyChar = vbNullChar
        If (e.KeyChar = "." Or e.KeyChar = ",") Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0"c To "9"c
            Case Is = Chr(Keys.Back)
            Case Is = Chr(Keys.Enter)
            Case "," ' or some other separator used for thousands
            Case "." ' or the decimal separator used in your country
            Case Else
                e.KeyChar = ""
                'Backspace is not removed
        End Select
        ' Enter here leaves the quantity boxes and moves to the cost box.
        If e.KeyChar = Chr(Keys.Enter) Then txtcosto.Focus()
    End Sub

    Private Sub tx3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tx3.KeyPress
        If l3.Text = "UNI" And (e.KeyChar = "." Or e.KeyChar = ",") Then e.KeyChar = vbNullChar
        If (e.KeyChar = "." Or e.KeyChar = ",") Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))

        Select Case e.KeyChar
            Case "0"c To "9"c
            Case Is = Chr(Keys.Back)
            Case Is = Chr(Keys.Enter)
            Case "," ' or some other separator used for thousands
            Case "." ' or the decimal separator used in your country
            Case Else
                e.KeyChar = ""
                'Backspace is not removed
        End Select
        If e.KeyChar = Chr(Keys.Enter) Then tx4.Focus()

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Closes without writing anything back to the grid.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub tx1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tx1.TextChanged
        ' The focus check skips text set by code, such as subcalc writing 0 into an empty box, so
        ' only typing triggers recalculation. A partial entry that is not numeric, like a lone
        ' separator, leaves the previous results shown.
        If tx1.Focused = False Then Exit Sub ' For Proper Focus

        If IsNumeric(tx1.Text) Then
            Call subcalc()
        End If
    End Sub

    Private Sub tx2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tx2.TextChanged
        If tx2.Focused = False Then Exit Sub ' For Proper Focus

        If IsNumeric(tx2.Text) Then
            Call subcalc()
        End If
    End Sub

    Private Sub tx3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tx3.TextChanged
        If tx3.Focused = False Then Exit Sub ' For Proper Focus

        If IsNumeric(tx3.Text) Then
            Call subcalc()
        End If
    End Sub

    Private Sub tx4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tx4.TextChanged
        If tx4.Focused = False Then Exit Sub ' For Proper Focus

        If IsNumeric(tx4.Text) Then
            Call subcalc()
        End If
    End Sub

    Private Sub txtcosto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcosto.KeyPress
        ' Unlike the quantity boxes, the cost and price boxes always accept a separator after
        ' Cambiadecimales, whatever l3 holds.
        If (e.KeyChar = "." Or e.KeyChar = ",") Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))

        Select Case e.KeyChar
            Case "0"c To "9"c
            Case Is = Chr(Keys.Back)
            Case Is = Chr(Keys.Enter)
            Case "," ' or some other separator used for thousands
            Case "." ' or the decimal separator used in your country
            Case Else
                e.KeyChar = ""
                'Backspace is not removed
        End Select
        If e.KeyChar = Chr(Keys.Enter) Then txtpr1.Focus()
    End Sub

    Private Sub txtpr1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpr1.KeyPress
        If (e.KeyChar = "." Or e.KeyChar = ",") Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))

        Select Case e.KeyChar
            Case "0"c To "9"c
            Case Is = Chr(Keys.Back)
            Case Is = Chr(Keys.Enter)
            Case "," ' or some other separator used for thousands
            Case "." ' or the decimal separator used in your country
            Case Else
                e.KeyChar = ""
                'Backspace is not removed
        End Select
        If e.KeyChar = Chr(Keys.Enter) Then txtpr2.Focus()
    End Sub

    Private Sub txtpr2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpr2.KeyPress
        If (e.KeyChar = "." Or e.KeyChar = ",") Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))

        Select Case e.KeyChar
            Case "0"c To "9"c
            Case Is = Chr(Keys.Back)
            Case Is = Chr(Keys.Enter)
            Case "," ' or some other separator used for thousands
            Case "." ' or the decimal separator used in your country
            Case Else
                e.KeyChar = ""
                'Backspace is not removed
        End Select
        If e.KeyChar = Chr(Keys.Enter) Then txtpr3.Focus()
    End Sub

    Private Sub txtpr3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpr3.KeyPress
        If (e.KeyChar = "." Or e.KeyChar = ",") Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))

        Select Case e.KeyChar
            Case "0"c To "9"c
            Case Is = Chr(Keys.Back)
            Case Is = Chr(Keys.Enter)
            Case "," ' or some other separator used for thousands
            Case "." ' or the decimal separator used in your country
            Case Else
                e.KeyChar = ""
                'Backspace is not removed
        End Select
        If e.KeyChar = Chr(Keys.Enter) Then txtpr4.Focus()
    End Sub

    Private Sub txtpr4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpr4.KeyPress
        If (e.KeyChar = "." Or e.KeyChar = ",") Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))

        Select Case e.KeyChar
            Case "0"c To "9"c
            Case Is = Chr(Keys.Back)
            Case Is = Chr(Keys.Enter)
            Case "," ' or some other separator used for thousands
            Case "." ' or the decimal separator used in your country
            Case Else
                e.KeyChar = ""
                'Backspace is not removed
        End Select
        If e.KeyChar = Chr(Keys.Enter) Then txtpr5.Focus()
    End Sub

    Private Sub txtpr5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpr5.KeyPress
        If (e.KeyChar = "." Or e.KeyChar = ",") Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))

        Select Case e.KeyChar
            Case "0"c To "9"c
            Case Is = Chr(Keys.Back)
            Case Is = Chr(Keys.Enter)
            Case "," ' or some other separator used for thousands
            Case "." ' or the decimal separator used in your country
            Case Else
                e.KeyChar = ""
                'Backspace is not removed
        End Select
        ' Enter on the last price only focuses the save button; saving still needs a click or a
        ' further key press on it.
        If e.KeyChar = Chr(Keys.Enter) Then btncorrige.Focus()
    End Sub


    Private Sub txtcosto_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtcosto.TextChanged
        ' Only typing in the cost or a price box marks prices as changed; text set by code while
        ' the box is unfocused is ignored.
        If txtcosto.Focused Then NotificaSiCambiarprices()
    End Sub

    Private Sub txtpr1_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtpr1.TextChanged
        If txtpr1.Focused Then NotificaSiCambiarprices()
    End Sub

    Private Sub txtpr2_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtpr2.TextChanged
        If txtpr2.Focused Then NotificaSiCambiarprices()
    End Sub

    Private Sub txtpr3_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtpr3.TextChanged
        If txtpr3.Focused Then NotificaSiCambiarprices()

    End Sub

    Private Sub txtpr4_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtpr4.TextChanged
        If txtpr4.Focused Then NotificaSiCambiarprices()
    End Sub

    Private Sub txtpr5_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtpr5.TextChanged
        If txtpr5.Focused Then NotificaSiCambiarprices()
    End Sub

    Sub NotificaSiCambiarprices()
        ' Raises the flag from 0 to 1 once, and later edits leave it at 1. On save the flag is
        ' written to column 36 and colours the row yellow. CDbl throws if lblpricesch holds empty
        ' or non-numeric text.
        If CDbl(lblpricesch.Text) = 0 Then lblpricesch.Text = 1

    End Sub
End Class
