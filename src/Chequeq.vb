''' <summary>
''' Prepares a bank cheque, prints it on a normal printer, a fiscal slip printer or two other print
''' modes, and can record it as a withdrawal from the linked bank account. The caller fills the form
''' through chequelon, whose option sets the title, the origin label and the sigraba flag. Each
''' print handler validates the amount and payee, then hands the data to OpcionPrint.MadeBankingData
''' or fiscales.Set_Cheques1. A successful print enables cmdinforma only when sigraba is -1, and
''' cmdinforma posts the movement through Ad_banco_mov, remembers the payee and clears the form.
''' Payee names are kept in lst_cheq.fic, which is read into the txtnombre dropdown at load and
''' appended to after a movement is saved.
''' </summary>
Public Class Chequeq
    ''' <summary>
    ''' Storage flag: -1 for options 0 and 2, whose cheque may be posted as a withdrawal from
    ''' lblidcta; 0 for options 1, 3 and any other value, which cmdinforma refuses to store. Before
    ''' any chequelon call it keeps the Integer default of 0.
    ''' </summary>
    Dim sigraba As Integer

    Private Sub Chequeq_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label4.Text = Mone.ToString
        lblvinculacta.BackColor = MyColorDordaBex
        ' The slip menu item is switched on only when Pfiscal is True; otherwise it keeps its
        ' current Enabled state.
        If Pfiscal = True Then SlipImpresoraFiscalToolStripMenuItem.Enabled = True
        ' Loads the saved payee names into the txtnombre dropdown.
        List_CheqName()
    End Sub

    Private Sub Chequeq_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        txtmontocheq.Focus()
    End Sub

    ''' <summary>
    ''' Called on the open form to fill it. iopcion picks the title, the origin label and sigraba,
    ''' and the remaining arguments copy straight into the controls.
    ''' </summary>
    Friend Function chequelon(ByVal iopcion As Integer, ByVal idcta As Integer, ByVal ititul As String, ByVal icuenta As String, ByVal ibanco As String, ByVal iquiencobra As String, ByVal ilugar As String, ByVal imonto As Double, ByVal ifecha As String, ByVal ilienas As Integer, ByVal iref As String, ByVal iobserva As String) As Boolean
        If iopcion = 0 Then
            Me.Text = "Imprimir Cheque desde Cuentas"
            ' Left keeps at most the first 15 characters of the holder name; a shorter name is
            ' shown whole.
            lblvinculacta.Text = "Cuenta Origen " & icuenta & " " & ibanco & " " & Microsoft.VisualBasic.Left(ititul, 15)
            sigraba = -1 ' para salvar el egreso
        ElseIf iopcion = 1 Then 'Cheques para Impresion
            Me.Text = "Imprimir Cheques de Pagos a Terceros"
            lblvinculacta.Text = "Cheques para Impresión de Terceros"
            sigraba = 0
        ElseIf iopcion = 2 Then
            Me.Text = "Pago de Cheque a Proveedores"
            lblvinculacta.Text = "Cuenta Origen " & icuenta & " " & ibanco & " " & Microsoft.VisualBasic.Left(ititul, 15)
            sigraba = -1
        ElseIf iopcion = 3 Then
            Me.Text = "Cheque Recibido de Cliente"
            lblvinculacta.Text = "Cheque Recibido de Cliente por Cobro"
            sigraba = 0
        Else
            sigraba = 0
        End If
        ' The account id is stored as label text, and cmdinforma_Click reads it back with Val.
        lblidcta.Text = idcta
        txtnombre.Text = iquiencobra.ToUpper
        txtmontocheq.Text = imonto
        lblcuentan.Text = icuenta
        lbltitular.Text = ititul

        lblbanconame.Text = ibanco
        ' Format rounds to two decimals first, so 1234.5 is passed to Num2Text as 1234.50 (with
        ' the culture's decimal separator). This is needed because TextChanged skips updates while
        ' the box is unfocused.
        lblenletras.Text = Num2Text(Format(imonto, "0.00")) & " **** "
        ' An empty date falls back to the cash-register date shown on the main form.
        If ifecha = "" Then ifecha = main.lblfecaja.Text
        date1.Value = eformatTime(ifecha)
        txtnro.Text = iref
        txtlugar.Text = ilugar
        nu1.Value = ilienas
        txtobserva.Text = iobserva
    End Function

    Private Sub txtmontocheq_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmontocheq.KeyPress
        ' Both '.' and ',' become the character whose code Cambiadecimales returns. Digits,
        ' backspace, Enter, comma and period then pass through, and any other key is replaced.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", vbBack
            Case vbCr, "," 'Cuando pulsas enter
            Case "."
            Case Else
                e.KeyChar = ""
        End Select
        ' Enter starts a focus chain through the KeyPress handlers: amount, payee, date, number,
        ' place, notes, then the toolbar.
        If e.KeyChar = ChrW(13) Then txtnombre.Focus()
    End Sub

    Private Sub txtmontocheq_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtmontocheq.TextChanged
        ' Reacts only to the user's typing. Values set in code while the box is unfocused leave
        ' the words label alone, so chequelon and BlanquearCheque set or clear it themselves.
        If Not txtmontocheq.Focused Then Exit Sub
        If IsNumeric(txtmontocheq.Text) Then
            lblenletras.Text = Num2Text(Format(CDbl(txtmontocheq.Text), "0.00")) & " **** "
        Else
            ' Empty or non-numeric text clears the amount-in-words label.
            lblenletras.Text = Nothing
        End If

    End Sub

    Private Sub txtnombre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnombre.KeyPress
        If e.KeyChar = ChrW(13) Then date1.Focus()
    End Sub

    Private Sub date1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles date1.KeyPress
        If e.KeyChar = ChrW(13) Then txtnro.Focus()
    End Sub

    Private Sub txtnro_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnro.KeyPress
        If e.KeyChar = ChrW(13) Then txtlugar.Focus()
    End Sub

    Private Sub txtlugar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtlugar.KeyPress
        If e.KeyChar = ChrW(13) Then txtobserva.Focus()
    End Sub

    Private Sub txtobserva_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtobserva.KeyPress
        If e.KeyChar = ChrW(13) Then ToolStrip1.Focus()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Returns True only when the name was written. Empty input exits with the default False. A
    ''' name already in the dropdown, compared case-insensitively, also returns False. The file gets
    ''' the text as typed, while the dropdown gets it upper-cased.
    ''' </summary>
    Private Function Add_cheqName(ByVal h1 As String) As Boolean
        If h1 = "" Then Exit Function
        Dim Foundit As Boolean = False
        For i As Integer = 0 To txtnombre.Items.Count - 1
            If txtnombre.Items(i).ToString.ToUpper = h1.ToUpper Then Foundit = True
        Next
        'grabar
        If Foundit Then
            Add_cheqName = False
        Else
            Try
                ' File number 1 is shared with List_CheqName; each function closes it before
                ' returning, so their uses never overlap. Append mode creates the file if it is
                ' absent.
                FileOpen(1, RGlobaL & Empfolder & "Servicios\lst_cheq.fic", OpenMode.Append)
                PrintLine(1, h1)
                FileClose(1)
                txtnombre.Items.Add(h1.ToUpper)
                Add_cheqName = True
            Catch ex As Exception
                FileClose(1)
                Add_cheqName = False
            End Try
        End If
    End Function

    ''' <summary>
    ''' Clears and reloads the dropdown, upper-casing every line. On any error, such as a missing
    ''' file, the list is left empty and the function returns False.
    ''' </summary>
    Private Function List_CheqName() As Boolean
        Try
            txtnombre.Items.Clear()
            Dim h1 As String
            FileOpen(1, RGlobaL & Empfolder & "Servicios\lst_cheq.fic", OpenMode.Input)
            Do Until EOF(1)
                h1 = LineInput(1)
                txtnombre.Items.Add(h1.ToUpper)
            Loop
            FileClose(1)
            List_CheqName = True
        Catch ex As Exception
            txtnombre.Items.Clear()
            FileClose(1)
            List_CheqName = False
        Finally
            FileClose(1)
        End Try

    End Function

    ''' <summary>
    ''' Each print handler applies the same checks in the same order: the amount must be numeric,
    ''' the amount must be above zero, and the payee must be non-empty. For example "0" passes
    ''' IsNumeric but fails the second check.
    ''' </summary>
    Private Sub ImpresoraNormalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpresoraNormalToolStripMenuItem.Click
        If Not IsNumeric(txtmontocheq.Text) Then
            MsgBox("¡No existe ningun monto para imprimir el cheque!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txtmontocheq.Focus()
            Exit Sub
        End If
        If CDbl(txtmontocheq.Text) <= 0 Then
            MsgBox("¡Valor en " & Mone.ToString & " Incorrecto para imprimir el cheque!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txtmontocheq.Focus()
            Exit Sub
        End If
        If txtnombre.Text = Nothing Then
            MsgBox("¡Debe especificar el Nombre del beneficiario!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtnombre.Focus()
            Exit Sub
        End If

        Dim print As New OpcionPrint()
        ' Twelve fields in a fixed order: date, number, account, holder, bank, payee, notes,
        ' amount, place, lines, then the endorsable and deposit check states, converted implicitly
        ' to strings. ToolStripButton3 and ToolStripButton4 build the same layout, so all three
        ' must change together.
        Dim h() As String = {CType(date1.Value, String), txtnro.Text, lblcuentan.Text, lbltitular.Text, lblbanconame.Text, txtnombre.Text, txtobserva.Text, txtmontocheq.Text, txtlugar.Text, nu1.Value, chkendosable.CheckState, chkdeposita.CheckState}
        ' Mode 0. Storing is offered only after a successful print of a cheque drawn on an
        ' account.
        If print.MadeBankingData(True, 0, h, False) = True Then
            If sigraba = -1 Then cmdinforma.Enabled = True
        End If
    End Sub

    Private Sub SlipImpresoraFiscalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SlipImpresoraFiscalToolStripMenuItem.Click
        If Not IsNumeric(txtmontocheq.Text) Then
            MsgBox("¡No existe ningun monto para imprimir el cheque!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txtmontocheq.Focus()
            Exit Sub
        End If
        If CDbl(txtmontocheq.Text) <= 0 Then
            MsgBox("¡Valor en " & Mone.ToString & " Incorrecto para imprimir el cheque!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txtmontocheq.Focus()
            Exit Sub
        End If
        If txtnombre.Text = Nothing Then
            MsgBox("¡Debe especificar el Nombre del beneficiario!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtnombre.Focus()
            Exit Sub
        End If

        Dim oopc As New fiscales()
        ' The place is cut to 30 characters and joined to the date text with ", ", e.g. "Caracas,
        ' " followed by the date.
        If oopc.Set_Cheques1(ImpFact.ToString, CDbl(txtmontocheq.Text), txtnombre.Text.ToUpper, Microsoft.VisualBasic.Left(txtlugar.Text, 30) & ", " & CType(date1.Value, String)) = True Then
            If sigraba = -1 Then cmdinforma.Enabled = True
            MsgBox("Cheque Impreso Correctamente", MsgBoxStyle.Information, "Cheque Impreso por Slip Fiscal")
        End If
    End Sub

    ''' <summary>
    ''' Adds a required cheque number and uses mode 1. Its result is ignored, so this path never
    ''' enables storing.
    ''' </summary>
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        If Not IsNumeric(txtmontocheq.Text) Then
            MsgBox("¡No existe ningun monto para imprimir el cheque!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txtmontocheq.Focus()
            Exit Sub
        End If
        If CDbl(txtmontocheq.Text) <= 0 Then
            MsgBox("¡Valor en " & Mone.ToString & " Incorrecto para imprimir el cheque!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txtmontocheq.Focus()
            Exit Sub
        End If
        If txtnombre.Text = Nothing Then
            MsgBox("¡Debe especificar el Nombre del beneficiario!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtnombre.Focus()
            Exit Sub
        End If
        If txtnro.Text = Nothing Then
            MsgBox("¡Debe especificar el numero de cheque!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtnro.Focus()
            Exit Sub
        End If

        Dim print As New OpcionPrint()
        Dim h() As String = {CType(date1.Value, String), txtnro.Text, lblcuentan.Text, lbltitular.Text, lblbanconame.Text, txtnombre.Text, txtobserva.Text, txtmontocheq.Text, txtlugar.Text, nu1.Value, chkendosable.CheckState, chkdeposita.CheckState}
        print.MadeBankingData(True, 1, h, False)
    End Sub

    ''' <summary>
    ''' Mode 2, also requiring a cheque number. Like the normal printer, it enables storing on
    ''' success when sigraba is -1.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        If Not IsNumeric(txtmontocheq.Text) Then
            MsgBox("¡No existe ningun monto para imprimir el cheque!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txtmontocheq.Focus()
            Exit Sub
        End If
        If CDbl(txtmontocheq.Text) <= 0 Then
            MsgBox("¡Valor en " & Mone.ToString & " Incorrecto para imprimir el cheque!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txtmontocheq.Focus()
            Exit Sub
        End If
        If txtnombre.Text = Nothing Then
            MsgBox("¡Debe especificar el Nombre del beneficiario!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtnombre.Focus()
            Exit Sub
        End If
        If txtnro.Text = Nothing Then
            MsgBox("¡Debe especificar el numero de cheque!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtnro.Focus()
            Exit Sub
        End If

        Dim print As New OpcionPrint()
        Dim h() As String = {CType(date1.Value, String), txtnro.Text, lblcuentan.Text, lbltitular.Text, lblbanconame.Text, txtnombre.Text, txtobserva.Text, txtmontocheq.Text, txtlugar.Text, nu1.Value, chkendosable.CheckState, chkdeposita.CheckState}
        If print.MadeBankingData(True, 2, h, False) = True Then
            If sigraba = -1 Then cmdinforma.Enabled = True
        End If


    End Sub

    ''' <summary>
    ''' Posting runs through a series of checks: it refuses third-party cheques, re-checks the
    ''' amount, asks for confirmation, and rejects a cheque dated after the cash-register date. For
    ''' example, with a register date of the 10th, a cheque dated the 11th is refused, while one
    ''' dated the 10th is accepted.
    ''' </summary>
    Private Sub cmdinforma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdinforma.Click
        If sigraba = 0 Then
            MsgBox("¡Cheque de terceros, No se puede almacenar!", MsgBoxStyle.Exclamation, "Cheque de Terceros")
            Exit Sub
        End If

        If Not IsNumeric(txtmontocheq.Text) Then
            MsgBox("¡Valor numerico incorrecto!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txtmontocheq.Focus()
            Exit Sub
        End If
        Dim yn As Short
        yn = MsgBox("¿Desea almacenar esta información en la cuenta actual?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Almacenar Egreso")
        If yn = MsgBoxResult.No Then Exit Sub
        Dim fally As Date = eformatTime(main.lblfecaja.Text)
        If eformatTime(CType(date1.Value, String)) > fally Then
            MsgBox("¡La fecha del Cheque es mayor a la fecha actual!", MsgBoxStyle.Exclamation, "Cuentas Bancarias")
            date1.Focus()
            Exit Sub
        End If
        ' Posts a "-" movement described as "Pago Cheque a " plus the payee. If the label text is
        ' non-numeric, Val yields 0.
        If Not Ad_banco_mov(Val(lblidcta.Text), "-", txtmontocheq.Text, CType(date1.Value, String), txtnro.Text, "Pago Cheque a " & txtnombre.Text, False) Then
            MsgBox("¡Imposible Guardar Egreso!", MsgBoxStyle.Exclamation, " Error en proceso")
            Exit Sub
        Else
            ' The payee is remembered only once the movement is stored, and a duplicate is
            ' silently skipped. Disabling the button prevents posting the same cheque twice until
            ' it is printed again.
            Add_cheqName(txtnombre.Text)
            cmdinforma.Enabled = False
            BlanquearCheque()
        End If
    End Sub

    ''' <summary>
    ''' Resets only the per-cheque fields. The account labels, place, line count, check boxes and
    ''' sigraba stay as they were, so the next cheque uses the same account. The date is reset from
    ''' the main form's text through implicit conversion.
    ''' </summary>
    Private Sub BlanquearCheque()
        txtnombre.Text = ""
        txtmontocheq.Text = ""
        date1.Value = main.lblfecaja.Text
        txtnro.Text = Nothing
        txtobserva.Text = Nothing
        lblenletras.Text = ""
    End Sub
End Class
