''' <summary>
''' Collects one or more cheques for a payment or collection and writes the result back to the
''' calling form. SerieAccionesLocales must run first: it stores the target amount, what is already
''' paid and the caller mode, reloads any cheques passed in, and sets the window title that later
''' selects the printing branch. Rows are added with btnagree, edited or removed through slrow, and
''' totalled by SumaCheques. Button3 checks the total against masmount and pagadotot, then
''' serializes the rows as "number*bank*amount|" for Pagos or PagoCtrl. Bank names are kept in
''' ListaBank.txt; accounts come from the banco table.
''' </summary>
Public Class tpay_cheque
    ''' <summary>
    ''' When 1, a cheque total that is above zero but short of the remaining balance blocks Button3;
    ''' when 0, neither that check nor the upper cap is applied.
    ''' </summary>
    Dim CerrarsiFalta As Short
    ''' <summary>
    ''' masmount is the amount to cover and pagadotot is what other means have already paid; both
    ''' come from SerieAccionesLocales and drive the auto-finish in btnagree and the checks in
    ''' Button3.
    ''' </summary>
    Dim masmount, pagadotot As Double
    ''' <summary>
    ''' Row index recorded by hacer and used by btnedit and btnremove.
    ''' </summary>
    Dim slrow As Integer
    ''' <summary>
    ''' Caller mode: 0 writes to Pagos, 1 and 2 write to PagoCtrl; 1 also fills the bank from the
    ''' chosen account.
    ''' </summary>
    Dim AquienLlamo As Short

    Private Sub chpago_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Focus is set in Shown rather than Load because the form is not yet visible during Load.
        Call txtc1.Focus()
    End Sub
    Private Sub chpago_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Label35.Text = "Monto en " & Mone.ToString
        Label2.Text = "Total Cheques " & Mone.ToString
        Label3.BackColor = MyColorDordaBex
    End Sub
    ''' <summary>
    ''' Must run before the form is shown, because it sets every field Button3 and btnagree read.
    ''' The suggested amount subtracts both what is paid and the reloaded cheques: monto 1000,
    ''' yapagado 300, reloaded cheques 200 gives 500.
    ''' </summary>
    Friend Function SerieAccionesLocales(ByVal ikey As Short, ByVal ilo As Short, ByVal monto As Double, ByVal yapagado As Double, ByVal datoslin As String) As Boolean
        AquienLlamo = ikey
        CerrarsiFalta = ilo
        masmount = monto
        pagadotot = yapagado
        ' Runs before the mode branch so lbltotalcheq already holds the reloaded total when the
        ' suggested amount is computed.
        Call addlist(datoslin)
        Call IniciarBancos()

        If ikey = 0 Then
            Text = "Pago en Cheque - Cliente"
            cmbbanco.Enabled = True
            lblbeneficia.Text = NombreEmpresa.ToString
            lblidbanco.Text = ""
            lblbanco.Text = ""
            lblcta.Text = ""
            If CArgarBancos(cmbcuenta) Then grpendoso.Enabled = True
            If Pfiscal = True Then btnload.Enabled = True
            If yapagado < monto Then
                txtc1.Text = monto - (yapagado + CDbl(lbltotalcheq.Text))
            Else
                txtc1.Text = 0
            End If
            txtc1.Focus()
        ElseIf ikey = 1 Then
            ' The title strings set here are compared literally in btnprintcheque, so changing one
            ' breaks that dispatch.
            Text = "Pago en Cheque - Proveedor"
            ' The bank box stays disabled in this mode; cmbcuenta_SelectedIndexChanged fills it
            ' from the chosen account instead, and btnagree then skips saving it to the bank list.
            cmbbanco.Enabled = False
            lblidbanco.Text = ""
            lblbanco.Text = ""
            lblcta.Text = ""
            If CArgarBancos(cmbcuenta) Then grpendoso.Enabled = True
            grpendoso.Text = "Banco de Origen del Cheque"
            btnendoso.Visible = False
            If Pfiscal = True Then btnload.Enabled = True
            If yapagado < monto Then
                txtc1.Text = monto - (yapagado + CDbl(lbltotalcheq.Text))
            Else
                txtc1.Text = 0
            End If
            txtc1.Focus()
        ElseIf ikey = 2 Then
            Text = "Cobros en Cheque - Cliente"
            cmbbanco.Enabled = True
            lblbeneficia.Text = NombreEmpresa.ToString
            lblidbanco.Text = ""
            lblbanco.Text = ""
            lblcta.Text = ""
            If CArgarBancos(cmbcuenta) Then grpendoso.Enabled = True
            If Pfiscal = True Then btnload.Enabled = True
            If yapagado < monto Then
                txtc1.Text = monto - (yapagado + CDbl(lbltotalcheq.Text))
            Else
                txtc1.Text = 0
            End If
            txtc1.Focus()

        End If
    End Function
    ''' <summary>
    ''' Rebuilds the grid and loads entries in the "number*bank*amount|" form that Button3 produces.
    ''' The loop stops at UBound - 1 because the trailing "|" leaves an empty last element:
    ''' "12*A*50|13*B*25|" splits into three parts and yields two rows.
    ''' </summary>
    Private Sub addlist(ByVal elclist As String)
        lbltotalcheq.Text = 0 : db1.Rows.Clear() : db1.Columns.Clear() : db1.Rows.Clear()
        db1.Columns.Add(0, "Cheque Nro.")
        db1.Columns.Add(1, "Banco")
        db1.Columns.Add(2, "Importe " & Mone.ToString)
        Try
            ' An empty list leaves the total at the 0 set above, since SumaCheques is not reached.
            If elclist = "" Then Exit Sub

            Dim arr() As String = Split(elclist, "|")
            Dim arrlin() As String
            For i As Integer = LBound(arr) To UBound(arr) - 1
                arrlin = Split(arr(i), "*")
                ' An entry with fewer than three "*" fields raises here; the empty Catch then ends
                ' the load with the rows added so far and without recomputing the total.
                db1.Rows.Add(arrlin(0), arrlin(1), arrlin(2))
            Next
            Call SumaCheques()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Non-numeric amounts are skipped. On an empty grid it exits without touching lbltotalcheq,
    ''' which is why callers set that label to 0 themselves after clearing all rows.
    ''' </summary>
    Private Sub SumaCheques()
        Dim ini As Double
        If db1.RowCount = 0 Then Exit Sub
        For i As Integer = 0 To db1.Rows.Count - 1
            If IsNumeric(db1.Item(2, i).Value) Then
                ini = ini + CDbl(db1.Item(2, i).Value)
            End If
        Next
        lbltotalcheq.Text = My_Formati(ini, decTot, 0)
    End Sub
    Private Sub txtc1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtc1.KeyPress
        ' Keypress para permitir solo enteros
        If e.KeyChar = "." Or e.KeyChar = "," Then
            ' Both separators go through Cambiadecimales before filtering; digits, backspace,
            ' Enter, "," and "." pass, and everything else is blanked.
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", ChrW(Keys.Back), ChrW(Keys.Enter), ","
                ' Permito solo numeros, borrar o Intro
            Case "."
            Case Else
                ' Rechazo el caracter.
                e.KeyChar = ""
        End Select
        ' Enter moves on to the cheque number field, continuing the keyboard path toward the bank
        ' box and btnagree.
        If e.KeyChar = Chr(Keys.Enter) Then
            Call txtdetails.Focus()
        End If
    End Sub
    Private Sub txtc1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtc1.GotFocus
        ' Selecting the whole text lets typing replace the suggested amount placed there by
        ' SerieAccionesLocales or btnagree.
        txtc1.SelectionStart = 0
        txtc1.SelectionLength = Len(txtc1.Text)
    End Sub
    Private Sub txtc1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtc1.TextChanged
        ' Only user edits re-validate; programmatic changes made while another control has focus
        ' leave the button states as they are.
        If txtc1.Focused = False Then Exit Sub
        Call istok()
    End Sub
    Private Sub txtdetails_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdetails.KeyPress
        ' Enter goes to the bank box when it is editable; in supplier mode, where it is disabled,
        ' it adds the cheque directly.
        If e.KeyChar = Chr(Keys.Enter) Then
            If cmbbanco.Enabled = True Then
                cmbbanco.Focus()
            Else
                If btnagree.Enabled = True Then Call btnagree.PerformClick()
            End If
        End If
    End Sub
    Private Sub txtdetails_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdetails.TextChanged
        If txtdetails.Focused = False Then Exit Sub
        Call istok()
    End Sub
    Private Sub cmbbanco_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbbanco.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            If btnagree.Enabled = True Then Call btnagree.PerformClick()
        End If
    End Sub
    Private Sub cmbbanco_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbbanco.SelectedIndexChanged
        If txtdetails.Focused = False Then Exit Sub
        Call istok()
    End Sub
    Private Sub cmbbanco_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbbanco.TextChanged
        If cmbbanco.Focused = False Then Exit Sub
        Call istok()
    End Sub
    ''' <summary>
    ''' Fills the given combo with "id - first 7 chars of bank - account", the layout
    ''' cmbcuenta_SelectedIndexChanged splits on "-". Returns True only when at least one row loads;
    ''' a failed connection or query returns False, and the connection is closed on each path after
    ''' the query.
    ''' </summary>
    Friend Function CArgarBancos(ByVal slo As Object) As Boolean
        Dim cmb As New ComboBox
        cmb = slo
        cmb.Items.Clear()
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Exit Function
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select bid, bcuenta, bbanco  from banco; "
        myAdapter.SelectCommand = myCommand
        Try
            myAdapter.Fill(myData)
            If myData.Rows.Count > 0 Then
                For i As Integer = 0 To myData.Rows.Count - 1
                    cmb.Items.Add(myData.Rows(i)("bid").ToString & " - " & Microsoft.VisualBasic.Left(myData.Rows(i)("bbanco").ToString, 7) & " - " & myData.Rows(i)("bcuenta").ToString)
                Next
                CN_Close(CoN)
                Return True
            Else
                CN_Close(CoN)
                Return False
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' A negative or zero total is normalized to 0 before the checks below.
        If CDbl(lbltotalcheq.Text) <= 0 Then lbltotalcheq.Text = 0
        If CerrarsiFalta = 1 Then
            ' Example: masmount 1000, pagadotot 300, cheques 500 gives 800 < 1000, so the message
            ' asks for 700. A total of 0 passes this check.
            If CDbl(lbltotalcheq.Text) > 0 And CDbl(lbltotalcheq.Text) + pagadotot < masmount Then MsgBox("El Valor total de Cheques debe ser igual a " & My_Formati(masmount - pagadotot, decTot, 1), MsgBoxStyle.Exclamation, "Valor inferior al Total") : Exit Sub
        End If
        Dim procesar As Boolean = True
        ' In mode 2 with a zero target no cap is applied; otherwise, when CerrarsiFalta is not 0,
        ' the cheque total alone is compared with masmount, so 1200 against 1000 is rejected.
        If AquienLlamo = 2 And masmount = 0 Then
            If CerrarsiFalta = 0 Then procesar = True
        Else
            If CerrarsiFalta = 0 Then
                procesar = True
            ElseIf CDbl(lbltotalcheq.Text) > masmount Then
                procesar = False
            End If
        End If
        If procesar = False Then MsgBox("El Valor total de Cheques No puede ser Mayor a " & My_Formati(masmount, decTot, 1), MsgBoxStyle.Exclamation, "Valor superior al total") : Exit Sub
        Dim cadenacheque As String = ""
        Dim sy100 As String = ""
        For i As Integer = 0 To db1.RowCount - 1
            ' Same "*" and "|" layout addlist reads, so reopening the form with this string
            ' restores the rows.
            cadenacheque = cadenacheque & db1.Item(0, i).Value & "*" & db1.Item(1, i).Value & "*" & db1.Item(2, i).Value & "|"
            ' Short summary per cheque: up to 10 characters of the number and 4 of the bank,
            ' separated by "/".
            sy100 = sy100 + Microsoft.VisualBasic.Left(db1.Item(0, i).Value, 10) & " " & Microsoft.VisualBasic.Left(db1.Item(1, i).Value, 4) & "/"
        Next
        If AquienLlamo = 0 Then
            Pagos.lblcheque.Tag = sy100
            Pagos.lblcheque.Text = My_Formati(CDbl(lbltotalcheq.Text), decTot, 1)
            Pagos.lbldet_cheques.Text = cadenacheque
        ElseIf AquienLlamo = 1 Then
            PagoCtrl.lblcheque.Tag = sy100
            PagoCtrl.lblcheque.Text = My_Formati(CDbl(lbltotalcheq.Text), decTot, 1)
            PagoCtrl.lbldet_cheques.Text = cadenacheque
        ElseIf AquienLlamo = 2 Then
            PagoCtrl.lblcheque.Tag = sy100
            PagoCtrl.lblcheque.Text = My_Formati(CDbl(lbltotalcheq.Text), decTot, 1)
            PagoCtrl.lbldet_cheques.Text = cadenacheque
        End If
        ' The caller's labels already hold the result, so the form can be closed and disposed.
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub btnagree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnagree.Click
        If Not IsNumeric(txtc1.Text) Then Exit Sub
        If txtdetails.Text = "" Then Exit Sub
        If CDbl(txtc1.Text) <= 0 Then Exit Sub

        ' "|" and "*" are stripped from number and bank because they delimit the serialized list;
        ' the amount is stored as typed.
        db1.Rows.Add(Replace(Replace(txtdetails.Text, "|", ""), "*", ""), Replace(Replace(cmbbanco.Text, "|", ""), "*", ""), txtc1.Text)

        ' New names longer than two characters are remembered only when the bank box is editable,
        ' and IniciarBancos below reloads the list so a new name appears at once.
        If Len(Trim(cmbbanco.Text)) > 2 And cmbbanco.Enabled = True Then Call GuardarBancos(cmbbanco.Text.ToUpper)

        txtc1.Text = 0
        txtdetails.Text = ""
        cmbbanco.Text = ""
        Call IniciarBancos()
        txtc1.Focus()
        btnagree.Enabled = False

        Call SumaCheques()

        ' Once cheques plus prior payment reach the target, the form finishes by itself. With
        ' masmount 1000, pagadotot 300 and cheques 500, it instead suggests 200 for the next
        ' cheque; with a target of 0 any cheque finishes immediately.
        If CDbl(lbltotalcheq.Text) + Me.pagadotot >= Me.masmount Then
            Call Me.Button3.PerformClick()
        Else
            Dim diferencia As Double = Me.masmount - (CDbl(lbltotalcheq.Text) + Me.pagadotot)
            If diferencia > 0 Then
                txtc1.Text = diferencia
            End If
            txtc1.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Enables add, print and endorse only when the amount is positive and both the number and bank
    ''' are filled. A non-numeric amount exits early and leaves the buttons as they were.
    ''' </summary>
    Private Sub istok()
        Dim err As Short
        If Not IsNumeric(txtc1.Text) Then Exit Sub
        If txtdetails.Text = "" Then err = err + 1
        If CDbl(txtc1.Text) <= 0 Then err = err + 1
        If cmbbanco.Text = "" Then err = err + 1
        If err = 0 Then
            btnagree.Enabled = True
            btnprintcheque.Enabled = True
            btnendoso.Enabled = True
        Else
            btnagree.Enabled = False
            btnprintcheque.Enabled = False
            btnendoso.Enabled = False
        End If
    End Sub
    Private Sub cmbcuenta_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbcuenta.SelectedIndexChanged
        If cmbcuenta.Text = "" Then Exit Sub
        ' Splitting "12 - BANCOAB - 0012" gives "12 ", " BANCOAB " and " 0012"; the surrounding
        ' spaces are kept in the labels.
        Dim array() As String = Split(cmbcuenta.Text, "-")
        lblidbanco.Text = array(0)
        lblbanco.Text = array(1)
        lblcta.Text = array(2)
        ' In supplier mode the cheque's bank is taken from the selected source account.
        If AquienLlamo = 1 Then cmbbanco.Text = lblbanco.Text
    End Sub
    Private Sub cmbcuenta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbcuenta.KeyPress
        ' Only Enter is let through, so an account can be picked but not typed.
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
            Case Else
                e.KeyChar = ""
        End Select
    End Sub
    Private Sub btnendoso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnendoso.Click
        If cmbcuenta.Text = "" Then MsgBox("¡Debe seleccionar la cuenta para el endoso del Cheque!", MsgBoxStyle.Exclamation, "Cuenta Incorrecta") : Exit Sub
        ' None of the three titles set in SerieAccionesLocales equal the excluded one, so in those
        ' modes this test depends only on Pfiscal.
        If Pfiscal = True And Me.Text <> "Detalle de Cheques por Pagos" Then
            Dim fiscal As New fiscales
            Dim bb As String = ""
            ' The beneficiary is sent as two 30-character pieces: a 45-character name becomes
            ' characters 1–30 and 31–45, and a name of 30 or fewer leaves the second piece empty.
            If lblbeneficia.Text.Length > 30 Then bb = Mid(lblbeneficia.Text, 31, 30)
            If fiscal.Set_ChequesEndoso(ImpFact.ToString, lblcta.Text, Microsoft.VisualBasic.Left(lblbeneficia.Text, 30), bb, lblbanco.Text, "", "", "", "", "") = True Then
                MsgBox("Cheque Endosado Correctamente", MsgBoxStyle.Information, "Cheque Endosado")
                ' A successful fiscal endorsement returns here; otherwise the flow falls through
                ' to OpcionPrint.
                Exit Sub
            End If
        End If
        Dim op As New OpcionPrint
        op.MadeBankingData(True, 3, {lblcta.Text, lblbeneficia.Text, lblbanco.Text}, False)
    End Sub
    Private Sub btnprintcheque_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprintcheque.Click
        ' The branch is chosen by the window title set in SerieAccionesLocales, which stands in
        ' for AquienLlamo here.
        If Me.Text = "Pago en Cheque - Cliente" Then
            If Pfiscal = True Then
                Dim fiscal As New fiscales
                If fiscal.Set_Cheques1(ImpFact.ToString, CDbl(txtc1.Text), lblbeneficia.Text.ToUpper, main.lblfecaja.Text) = True Then
                    MsgBox("Cheque Impreso Correctamente", MsgBoxStyle.Information, "Cheque Impreso por Slip Fiscal")
                    ' Stores the cheque number in the caller's tag; Button3 later overwrites that
                    ' tag with the summary string.
                    Pagos.lblcheque.Tag = txtdetails.Text
                    Exit Sub
                End If
            End If
            Chequeq.chequelon(1, 0, "", "", "", lblbeneficia.Text, "---->", txtc1.Text, main.lblfecaja.Text, 2, txtdetails.Text, "Pago de Cuenta " & Microsoft.VisualBasic.Left(Pagos.txtnombrecaja.Text, 10))
            Chequeq.ShowDialog()
        ElseIf Me.Text = "Pago en Cheque - Proveedor" Then
            ' Supplier cheques need a source account and a number before any printing, since both
            ' go onto the cheque.
            If Me.cmbcuenta.Text = "" Then MsgBox("¡Debe seleccionar la cuenta de Origen del Cheque!", MsgBoxStyle.Exclamation, "Cuenta Incorrecta") : Exit Sub
            If txtdetails.Text = "" Then MsgBox("¡Falta el Numero de Cheque!", MsgBoxStyle.Exclamation, "Datos Incompletos") : Exit Sub

            If Pfiscal = True Then
                Dim fiscal As New fiscales
                If fiscal.Set_Cheques1(ImpFact.ToString, CDbl(txtc1.Text), proveedor.txtdescribe.Text, main.lblfecaja.Text) = True Then
                    MsgBox("Cheque Impreso Correctamente", MsgBoxStyle.Information, "Cheque Impreso por Slip Fiscal")
                    PagoCtrl.lblcheque.Tag = txtdetails.Text
                    Exit Sub
                End If
            End If
            ' The bank id is read with Val, which accepts the trailing space left by the account
            ' split.
            Chequeq.chequelon(2, Val(lblidbanco.Text), NombreEmpresa.ToString, lblcta.Text, lblbanco.Text, proveedor.txtdescribe.Text, "---->", txtc1.Text, main.lblfecaja.Text, 2, txtdetails.Text, "Pago de Documento # " & PagoCtrl.txtndoc.Text)
            Chequeq.ShowDialog()
        ElseIf Me.Text = "Cobros en Cheque - Cliente" Then
            If Pfiscal = True Then
                Dim fiscal As New fiscales
                If fiscal.Set_Cheques1(ImpFact.ToString, CDbl(txtc1.Text), NombreEmpresa.ToString, main.lblfecaja.Text) = True Then
                    MsgBox("Cheque Impreso Correctamente", MsgBoxStyle.Information, "Cheque Impreso por Slip Fiscal")
                    PagoCtrl.lblcheque.Tag = txtdetails.Text
                    Exit Sub
                End If
            End If
            Chequeq.chequelon(3, 0, "", "", "", lblbeneficia.Text, "---->", txtc1.Text, main.lblfecaja.Text, 2, txtdetails.Text, "Pago de Documento # " & PagoCtrl.txtndoc.Text & " " & Microsoft.VisualBasic.Left(Clientes.txtnombre.Text, 10))
            Chequeq.ShowDialog()
        End If
    End Sub
    Private Sub btnremove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnremove.Click
        ' A lone row is cleared directly with the total set to 0, because SumaCheques would exit
        ' early on the empty grid and leave the old total.
        If db1.Rows.Count = 0 Then Exit Sub
        If db1.Rows.Count = 1 Then
            db1.Rows.Clear() : lbltotalcheq.Text = 0
        Else
            db1.Rows.RemoveAt(slrow)
            Call SumaCheques()
        End If
        btnedit.Enabled = False : btnremove.Enabled = False
    End Sub
    ''' <summary>
    ''' Moves the selected row back into the inputs and removes it, so adding it again through
    ''' btnagree replaces it. istok is called because the TextChanged handlers skip changes made
    ''' without focus.
    ''' </summary>
    Private Sub btnedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnedit.Click
        If db1.Rows.Count = 0 Then Exit Sub
        txtdetails.Text = db1.Item(0, slrow).Value
        cmbbanco.Text = db1.Item(1, slrow).Value
        txtc1.Text = db1.Item(2, slrow).Value
        If db1.Rows.Count = 1 Then
            db1.Rows.Clear()
            lbltotalcheq.Text = 0
        Else
            db1.Rows.RemoveAt(slrow)
            Call SumaCheques()
        End If
        btnedit.Enabled = False : btnremove.Enabled = False
        Call istok()
    End Sub

    ''' <summary>
    ''' Shared by click and key-up so slrow follows both mouse and arrow-key selection.
    ''' </summary>
    Private Sub hacer()
        If db1.Rows.Count = 0 Then Exit Sub
        slrow = db1.CurrentRow.Index
        btnremove.Enabled = True : btnedit.Enabled = True
    End Sub
    Private Sub db1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles db1.Click
        hacer()
    End Sub
    Private Sub db1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles db1.DoubleClick
        If db1.Rows.Count = 0 Then Exit Sub
        ' The button is enabled first so PerformClick takes effect; the row index comes from the
        ' Click event that precedes the double-click.
        btnedit.Enabled = True
        btnedit.PerformClick()
    End Sub
    Private Sub db1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles db1.KeyUp
        hacer()
    End Sub
    ''' <summary>
    ''' Appends the upper-cased name to ListaBank.txt only when no loaded item matches
    ''' case-insensitively, returning True only in that case. File number 1 is shared with
    ''' IniciarBancos, so the two must not run interleaved.
    ''' </summary>
    Public Function GuardarBancos(ByVal enomb As String) As Boolean
        enomb = Trim(enomb)
        If enomb = "" Then Exit Function
        Dim existe As Boolean = False
        If cmbbanco.Items.Count > 0 Then
            For i As Integer = 0 To cmbbanco.Items.Count - 1
                If enomb.ToUpper = cmbbanco.Items(i).ToString.ToUpper Then
                    existe = True
                End If
            Next
        End If

        If existe = False Then
            Dim ruta As String = RGlobaL & Empfolder & "Servicios\ListaBank.txt"
            Try
                FileOpen(1, ruta, OpenMode.Append)
                PrintLine(1, enomb.ToUpper)
                FileClose(1)
                Return True
            Catch ex As Exception
                FileClose(1)
                Return False
            Finally
                FileClose(1)
            End Try
        End If
        Return False
    End Function
    ''' <summary>
    ''' A missing file returns False and leaves the combo untouched; the list is cleared only after
    ''' the file opens, so a failed open keeps the previous items.
    ''' </summary>
    Public Function IniciarBancos() As Boolean
        Dim ruta As String = RGlobaL & Empfolder & "Servicios\ListaBank.txt"
        If Not My.Computer.FileSystem.FileExists(ruta) Then Exit Function
        Try
            FileOpen(1, ruta, OpenMode.Input)
            cmbbanco.Items.Clear()
            Do While Not EOF(1)
                cmbbanco.Items.Add(LineInput(1))
            Loop
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Closes without writing anything to Pagos or PagoCtrl, so the caller keeps its previous
    ''' cheque values.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
        Me.Dispose()
    End Sub
End Class
