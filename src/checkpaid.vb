''' <summary>
''' A dialog that takes an amount and a reference for one payment kind and writes them into labels
''' on another open form. The caller must call GetInfoPaid before showing it. That call stores the
''' payment kind in whereim and the target form in respondoen, and prefills both text boxes.
''' Button1_Click later reads those two fields to pick which label on PagoCtrl, Pagos or ventas gets
''' the formatted amount in Text and the reference in Tag. The on-screen keypad goes through
''' peticion, which writes to whichever box last had focus, as recorded in getf.
''' </summary>
Public Class checkpaid
    ''' <summary>
    ''' Payment kind code copied from ilo; Button1_Click branches on it, using the values 0, 1 and 5
    ''' through 11.
    ''' </summary>
    Private whereim As Short
    ''' <summary>
    ''' Target selector copied from inswer: 1 writes to PagoCtrl, 2 writes the tip on ventas, and
    ''' any other value writes to Pagos.
    ''' </summary>
    Private respondoen As Short
    ''' <summary>
    ''' Keeps the amount the dialog was opened with.
    ''' </summary>
    Private elmontofirst As Double
    ''' <summary>
    ''' 0 after txtc1 gets focus, 1 after txtdetails does; peticion reads it to choose where keypad
    ''' input goes.
    ''' </summary>
    Private getf As Short
    '*************************************************************************************
    '*************************************************************************************
    '*************************************************************************************
    '*************************************************************************************
    Friend Sub GetInfoPaid(ByVal ilo As Short, ByVal inswer As Short, ByVal yesu As Boolean, ByVal xref As String, ByVal cuanto As Double, ByVal ititul As String)
        respondoen = inswer
        whereim = ilo
        txtdetails.Text = xref
        ' The Double is turned into text by implicit conversion, so the decimal separator follows
        ' the current culture.
        txtc1.Text = cuanto
        elmontofirst = cuanto
        Me.Text = ititul
        ' Codes 1 to 4, 10 and 11 let the user type a reference; code 9 depends on the retention
        ' percent; any other code, including 0, 5, 6, 7 and 8, disables the box, though
        ' Button1_Click still copies its prefilled text into Tag.
        If ilo = 1 Then
            txtdetails.Enabled = True
        ElseIf ilo = 2 Then
            txtdetails.Enabled = True
        ElseIf ilo = 3 Then
            txtdetails.Enabled = True
        ElseIf ilo = 4 Then
            txtdetails.Enabled = True
        ElseIf ilo = 9 Then
            ' With a positive retention percent, the reference box is hidden and the check box is
            ' shown instead, and CalcIvaRet fills the reference when it is ticked.
            If MeRetienenIVA > 0 Then
                txtdetails.Visible = False
                chkporcent.Visible = True
                chkporcent.Text = "Retener el " & MeRetienenIVA & " % del " & IVApais.ToString
            Else
                txtdetails.Enabled = True
            End If

        ElseIf ilo = 10 Then
            txtdetails.Enabled = True
        ElseIf ilo = 11 Then
            txtdetails.Enabled = True
        Else
            txtdetails.Enabled = False
        End If
    End Sub
    '*************************************************************************************
    '*************************************************************************************
    '*************************************************************************************
    '*************************************************************************************
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Empty or non-numeric input becomes "0", so the CDbl comparisons and My_Formati below
        ' always receive a number.
        If Not IsNumeric(txtc1.Text) Then
            txtc1.Text = "0"
        End If
        If respondoen = 1 Then
            If whereim = 0 Then
                'EFECTIVO
                PagoCtrl.lblcash.Text = My_Formati(txtc1.Text, decTot, 1)
                PagoCtrl.lblcash.Tag = txtdetails.Text
            ElseIf whereim = 1 Then
                'TARJETA DE DEBITO
                PagoCtrl.lbltdebit.Text = My_Formati(txtc1.Text, decTot, 1)
                PagoCtrl.lbltdebit.Tag = txtdetails.Text
            ElseIf whereim = 6 Then
                ' The amount may not exceed the balance shown in lblafavor. For example, with a
                ' balance of 50, typing 80 shows the warning while 50 is accepted. Exit Sub keeps
                ' the dialog open so the user can correct the amount.
                If CDbl(PagoCtrl.lblafavor.Text) < CDbl(txtc1.Text) Then
                    MsgBox("El Monto especificado supera el saldo a Favor actual", MsgBoxStyle.Exclamation, "Saldo a Favor inferior al Monto en " & Mone.ToString)
                    Exit Sub
                Else
                    PagoCtrl.lblsaldofav.Text = My_Formati(txtc1.Text, decTot, 1)
                    PagoCtrl.lblsaldofav.Tag = txtdetails.Text
                End If
            ElseIf whereim = 7 Then
                'CHEQUE
                PagoCtrl.lblcheque.Text = My_Formati(txtc1.Text, decTot, 1)
                PagoCtrl.lblcheque.Tag = txtdetails.Text
            ElseIf whereim = 8 Then
                'OTROS
                PagoCtrl.lblotros.Text = My_Formati(txtc1.Text, decTot, 1)
                PagoCtrl.lblotros.Tag = txtdetails.Text
            ElseIf whereim = 9 Then
                'IVA RETENIDO
                PagoCtrl.lblreteniva.Text = My_Formati(txtc1.Text, decTot, 1)
                PagoCtrl.lblreteniva.Tag = txtdetails.Text
            ElseIf whereim = 10 Then
                'DEDUCCION DE ISLR
                PagoCtrl.lblretenislr.Text = My_Formati(txtc1.Text, decTot, 1)
                PagoCtrl.lblretenislr.Tag = txtdetails.Text
            ElseIf whereim = 11 Then
                PagoCtrl.lblespecial.Text = My_Formati(txtc1.Text, decTot, 1)
                PagoCtrl.lblespecial.Tag = txtdetails.Text
            End If
        ElseIf respondoen = 2 Then
            ventas.lblpropinaV.Text = My_Formati(txtc1.Text, decTot, 1)
            ventas.AutosumaFac()
            Pagos.iClonInf()
            Pagos.SumaPagos()
        Else
            '**efectivo
            If whereim = 0 Then
                Pagos.lblcash.Text = My_Formati(txtc1.Text, decTot, 1)
                Pagos.lblcash.Tag = txtdetails.Text
                '****tarjeta debito
            ElseIf whereim = 1 Then
                Pagos.lbltdebit.Text = My_Formati(txtc1.Text, decTot, 1)
                Pagos.lbltdebit.Tag = txtdetails.Text
            ElseIf whereim = 5 Then
                'Retiro de efectivo
                ventas.lblretiroefec.Text = My_Formati(txtc1.Text, decTot, 1)
                ventas.AutosumaFac()
                Pagos.iClonInf()
                Pagos.SumaPagos()
            ElseIf whereim = 6 Then
                If CDbl(Pagos.lblafavor.Text) < CDbl(txtc1.Text) Then
                    MsgBox("El Monto especificado supera el saldo a Favor actual", MsgBoxStyle.Exclamation, "Saldo a Favor inferior al Monto en " & Mone.ToString)
                    Exit Sub
                Else
                    Pagos.lblsaldofav.Text = My_Formati(txtc1.Text, decTot, 1)
                    Pagos.lblsaldofav.Tag = txtdetails.Text
                End If
            ElseIf whereim = 7 Then
                Pagos.lblcheque.Text = My_Formati(txtc1.Text, decTot, 1)
                Pagos.lblcheque.Tag = txtdetails.Text
            ElseIf whereim = 8 Then
                'OTROS
                Pagos.lblotros.Text = My_Formati(txtc1.Text, decTot, 1)
                Pagos.lblotros.Tag = txtdetails.Text
            ElseIf whereim = 9 Then
                'IVA RETENIDO
                Pagos.lblreteniva.Text = My_Formati(txtc1.Text, decTot, 1)
                Pagos.lblreteniva.Tag = txtdetails.Text
            ElseIf whereim = 10 Then
                'DEDUCCION DE ISLR
                Pagos.lblretenislr.Text = My_Formati(txtc1.Text, decTot, 1)
                Pagos.lblretenislr.Tag = txtdetails.Text
            ElseIf whereim = 11 Then
                Pagos.lblespecial.Text = My_Formati(txtc1.Text, decTot, 1)
                Pagos.lblespecial.Tag = txtdetails.Text
            End If
        End If
        ' Reached after every branch except a rejected balance check. A kind code with no branch
        ' here, such as 2 to 4, closes the dialog without writing anything.
        Me.Close()
        Me.Dispose()
    End Sub
    '*************************************************************************************
    '*************************************************************************************
    '*************************************************************************************
    '*************************************************************************************
    Private Sub txtc1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtc1.KeyPress
        ' Either separator key is passed through Cambiadecimales, whose numeric result Chr turns
        ' back into the character to insert.
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(CStr(e.KeyChar)))
        End If
        ' Only digits, Backspace, Enter and the two separators pass; any other key is replaced so
        ' nothing is inserted.
        Select Case e.KeyChar
            Case "0" To "9", ChrW(Keys.Back), vbCr, ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        ' Enter moves to the reference box when it can be edited; otherwise it confirms the dialog
        ' at once.
        If e.KeyChar = vbCr Then
            If txtdetails.Enabled = True Then
                txtdetails.Focus()
            Else
                Me.Button1.PerformClick()
            End If
        End If
    End Sub
    Private Sub txtc1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtc1.GotFocus
        ' Selecting all text means the next typed key replaces the value. It also lets peticion
        ' detect the selection and clear the box on the first keypad press.
        txtc1.SelectionStart = 0
        txtc1.SelectionLength = Len(txtc1.Text)
        getf = 0
    End Sub
    ''' <summary>
    ''' Same select-all behaviour as the amount box, and it marks the reference box as the keypad
    ''' target.
    ''' </summary>
    Private Sub txtdetails_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdetails.GotFocus
        txtdetails.SelectionStart = 0
        txtdetails.SelectionLength = Len(txtdetails.Text)
        getf = 1
    End Sub
    Private Sub txtdetails_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdetails.KeyPress
        ' The reference box accepts the same limited characters, without separator mapping, so
        ' references are numeric.
        Select Case e.KeyChar
            Case "0" To "9", ChrW(Keys.Back), vbCr, ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = vbCr Then
            Me.Button1.PerformClick()
        End If
    End Sub
    '*************************************************************************************
    '*************************************************************************************
    '*************************************************************************************
    '*************************************************************************************
    Private Sub checkpaid_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Focusing the amount box on show also runs txtc1_GotFocus, which sets getf to 0 and
        ' selects the prefilled amount.
        txtc1.Focus()
    End Sub


    '*************************************************************************************
    '*************************************************************************************
    '*************************************************************************************
    '*************************************************************************************
    Private Sub checkpaid_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both labels show the currency taken from Mone.
        Label35.Text = Mone.ToString
        Label14.Text = "Ingrese el monto en " & Mone.ToString
    End Sub
    '*************************************************************************************
    '*************************************************************************************
    '*************************************************************************************
    '*************************************************************************************
    Public Sub peticion(ByVal lu As Char)
        Dim gettxt As New TextBox
        If getf = 0 Then
            gettxt = txtc1
        Else
            gettxt = txtdetails
        End If
        ' Right after focus the whole text is still selected, so the first keypad press replaces
        ' the prefilled value instead of appending. For example, "25" with all selected plus the 7
        ' key gives "7". Once Text changes the selection is gone, so later presses append.
        If gettxt.SelectionLength > 0 Then gettxt.Text = ""
        ' "<" clears the whole box rather than removing one character.
        If lu = "<" Then
            gettxt.Text = ""
        Else
            gettxt.Text = gettxt.Text & lu
        End If
    End Sub
    '*************************************************************************************
    '*************************************************************************************
    '*************************************************************************************
    '*************************************************************************************
    Private Sub Button35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button35.Click
        ' Each keypad handler passes one fixed character. The mapping comes from the handler, not
        ' the button number: for example, Button2 sends 7 and Button34 sends 0.
        peticion(","c)
    End Sub
    Private Sub Button36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button36.Click
        peticion("<"c)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        peticion("7"c)
    End Sub
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        peticion("8"c)
    End Sub
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        peticion("9"c)
    End Sub

    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        peticion("4"c)
    End Sub
    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        peticion("5"c)
    End Sub
    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        peticion("6"c)
    End Sub

    Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click
        peticion("1"c)
    End Sub
    Private Sub Button34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button34.Click
        peticion("0"c)
    End Sub
    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button29.Click
        peticion("2"c)
    End Sub
    Private Sub Button33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button33.Click
        peticion("3"c)
    End Sub

    ''' <summary>
    ''' Ticking or unticking the retention box recomputes the amount immediately.
    ''' </summary>
    Private Sub chkporcent_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkporcent.CheckedChanged
        CalcIvaRet()
    End Sub
    Private Sub CalcIvaRet()
        Dim calculaIVa As Double
        ' Without a retention percent there is nothing to compute, and the check box is never
        ' shown in that case.
        If MeRetienenIVA = 0 Then
            Exit Sub
        End If
        If chkporcent.CheckState = CheckState.Checked Then
            ' The withheld amount is the tax shown on Pagos multiplied by the percent. For
            ' example, a lbliva of 160 at 75 % gives 120.
            calculaIVa = (CDbl(Pagos.lbliva.Text) * MeRetienenIVA) / 100
            ' The amount box is locked so the computed value cannot be edited while the box is
            ' ticked.
            txtc1.Enabled = False
            txtc1.Text = My_Formati(calculaIVa, decTot, 0)
            txtdetails.Text = "Ret. del " & MeRetienenIVA & " % del " & IVApais.ToString
        Else
            ' Unticking unlocks the amount and clears the reference, but leaves the last computed
            ' amount in place for the user to change.
            txtc1.Enabled = True
            txtc1.Focus()
            txtdetails.Text = ""
        End If
    End Sub
    '*************************************************************************************
    '*************************************************************************************
    '*************************************************************************************
    '*************************************************************************************


End Class
