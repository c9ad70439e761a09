''' <summary>
''' A card payment entry form: the caller passes the card type, a caller code, a close rule, the
''' amount due, the amount already paid and a list of earlier card rows to SerieAccionesLocales, and
''' AddlaList parses that list into grid db1. The user adds rows with btnagree and edits or removes
''' them through the grid buttons, and SumaTrans recomputes lbltotalTarjetas after each change.
''' Button1 checks the total against the amount due, writes the rows back out in the same
''' star-and-pipe format to labels on Pagos or PagoCtrl, and closes the form. SifuncVpos is set only
''' by SerieAccionesLocales; while it is on, the reference field is locked, new rows stay "Por
''' Aprobar" and approved rows cannot be edited or removed, until tlvpos switches it off.
''' </summary>
Public Class tpay_cards
    ''' <summary>
    ''' When 1, Button1 rejects a positive card total that, added to PagadoTot, is still below
    ''' masmount, and it also enables the over-total check.
    ''' </summary>
    Dim CerrarsiFalta As Short
    ''' <summary>
    ''' masmount is the amount due, PagadoTot what was already paid by other means, and slrow is the
    ''' grid row last selected through hacer.
    ''' </summary>
    Dim masmount As Double, PagadoTot As Double, slrow As Integer
    ''' <summary>
    ''' AquienLlamo picks the target form in Button1 (0 is Pagos, 1 or 2 is PagoCtrl); TipoCard 0
    ''' means debit and any other value means credit.
    ''' </summary>
    Dim AquienLlamo As Short, TipoCard As Short
    Dim mefaltatanto As Double = 0, SifuncVpos As Boolean = False

    Private Sub Transdep_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label17.BackColor = MyColorDordaBex
        Label4.Text = Mone.ToString
        lblaprueba.Text = ""
        Label2.Text = "Total General " & Mone.ToString
        txtref.Enabled = True
        lblaprueba.Text = "Por Aprobar"
        cmbcards.Enabled = False

        ' Load reads SifuncVpos, so SerieAccionesLocales must run before the form loads for the
        ' Vpos layout to apply; without Vpos the combo is enabled here even for debit.
        If SifuncVpos = True Then
            tlvpos.Enabled = True
            txtref.Enabled = False
            cmbcards.Enabled = False
            txtmonto.Focus()
        Else
            txtref.Enabled = True
            cmbcards.Enabled = True
            cmbcards.Focus()
        End If
    End Sub
    Private Sub Transdep_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Debit always focuses the amount, because its combo holds the single fixed entry
        ' "Débito".
        If TipoCard = 0 Then
            txtmonto.Focus()
        Else
            If SifuncVpos = True Then
                txtmonto.Focus()
            Else
                cmbcards.Focus()
            End If
        End If
    End Sub
    Friend Function SerieAccionesLocales(ByVal tipocardo As Short, ByVal ikey As Short, ByVal ilo As Short _
                                         , ByVal monto As Double, ByVal yapagado As Double, ByVal datoslin As String _
                                         , ByVal ingresoEgreso As Short, ByVal SienlaceVpos As Integer) As Boolean
        ' Stores the caller settings in the fields that Button1 and btnagree later use for
        ' validation and routing.
        TipoCard = tipocardo
        AquienLlamo = ikey
        CerrarsiFalta = ilo
        masmount = monto
        PagadoTot = yapagado
        ' AddlaList must run before the remaining-amount calculation below, because it rebuilds
        ' lbltotalTarjetas from the rows passed in.
        AddlaList(datoslin)
        cmbcards.Items.Clear()
        If TipoCard = 1 Then
            cmbcards.Items.Add("Visa")
            cmbcards.Items.Add("Master Card")
            cmbcards.Items.Add("American Express")
            cmbcards.Items.Add("Otra")
            cmbcards.Text = "Visa"
            cmbcards.Enabled = True
            cmbcards.Focus()
            If ikey = 0 Then
                Me.Text = "T. Crédito - Cliente"
            ElseIf ikey = 1 Then
                Me.Text = "T. Crédito - Proveedor"
            End If

        Else
            cmbcards.Items.Add("Débito")
            cmbcards.Text = "Débito"
            cmbcards.Enabled = False
            txtmonto.Focus()
            If ikey = 0 Then
                Me.Text = "T. Débito - Cliente"
            ElseIf ikey = 1 Then
                Me.Text = "T. Debito - Proveedor"
            End If
        End If
        'preguntamos si hay propiamente configurado el enlace sincrninizado de pago electronico VPOS
        If SienlaceVpos = 1 And ingresoEgreso = 0 Then
            SifuncVpos = True
            tlvpos.Enabled = True
        End If
        'seteamos para ver si en este casofalta monto en TC
        Dim qfaltatanto As Double = masmount - (CDbl(lbltotalTarjetas.Text) + PagadoTot)
        If qfaltatanto > 0 Then txtmonto.Text = qfaltatanto
    End Function
    ''' <summary>
    ''' Each row is "Tipo*Monto*Ref*Status*Resp" followed by "|"; an empty list leaves an empty grid
    ''' and a total of 0.
    ''' </summary>
    Private Sub AddlaList(ByVal elclist As String)
        lbltotalTarjetas.Text = 0
        db1.Columns.Clear()
        db1.Rows.Clear()
        db1.Columns.Add(0, "Tipo")
        db1.Columns.Add(1, "Monto " & Mone.ToString)
        db1.Columns.Add(2, "Referencia")
        db1.Columns.Add(3, "Status")
        db1.Columns.Add(4, "Respuesta")
        db1.Columns(3).Width = 65
        db1.Columns(4).Visible = False
        Try
            If elclist = "" Then
                Exit Sub
            Else
                Dim misub() As String = Split(elclist, "|")
                ' The trailing pipe makes the last split element empty, hence UBound - 1:
                ' "Visa*10*123|" splits to {"Visa*10*123", ""} and only index 0 is read.
                For i As Integer = LBound(misub) To UBound(misub) - 1
                    ' Appending "***" guarantees at least five parts for rows that have fewer
                    ' fields: "Visa*10*123***" gives Visa, 10, 123 and two empty strings.
                    Dim misub2() As String = Split(misub(i) & "***", "*")
                    db1.Rows.Add(misub2(0), misub2(1), misub2(2), misub2(3), misub2(4))
                Next
                SumaTrans()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Sums column 1, skipping non-numeric cells. On an empty grid it exits without touching the
    ''' label, which is why callers that clear the last row set the total to 0 themselves.
    ''' </summary>
    Private Sub SumaTrans()
        'vamos a totalizar selecciones
        If db1.RowCount = 0 Then Exit Sub
        Dim miTot As Double
        For i As Integer = 0 To db1.Rows.Count - 1
            If IsNumeric(db1.Item(1, i).Value) = True Then
                miTot += CDbl(db1.Item(1, i).Value)
            End If
        Next
        lbltotalTarjetas.Text = My_Formati(miTot, decTot, 0)
    End Sub
    Private Sub Istok()
        ' Only ever enables the add button; btnagree itself disables it again after adding a row.
        If IsNumeric(txtmonto.Text) = False Then Exit Sub
        btnagree.Enabled = True
    End Sub
    Private Sub cmbcards_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbcards.KeyPress
        ' Every key except Enter is discarded, so the card type can be changed only by picking
        ' from the list.
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ChrW(13) Then txtmonto.Focus()
    End Sub

    Private Sub cmbcards_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbcards.SelectedIndexChanged
        ' The Focused check ignores changes made from code, such as when btnedit sets the text.
        If cmbcards.Focused = False Then Exit Sub
        Istok()
    End Sub

    Private Sub btnremove_Click(sender As Object, e As EventArgs) Handles btnremove.Click
        If db1.Rows.Count = 0 Then Exit Sub
        ' Approved rows are protected only while Vpos is active; without it any row may be
        ' removed.
        If db1.Item(3, slrow).Value = "Aprobado" And SifuncVpos = True Then
            MsgBox("¡No puede eliminar un registro previamente Aprobado!", MsgBoxStyle.Exclamation, "Imposible modificar registro")
            Exit Sub
        End If

        ' The last row is cleared directly and the total is zeroed here, because SumaTrans does
        ' nothing on an empty grid.
        If db1.Rows.Count = 1 Then
            db1.Rows.Clear()
            lbltotalTarjetas.Text = 0
        Else
            db1.Rows.RemoveAt(slrow)
            SumaTrans()
        End If
        btnedit.Enabled = False
        btnremove.Enabled = False
    End Sub

    ''' <summary>
    ''' Moves the selected row back into the input fields and deletes it from the grid, so that
    ''' btnagree re-adds it as a new row.
    ''' </summary>
    Private Sub btnedit_Click(sender As Object, e As EventArgs) Handles btnedit.Click
        If db1.Rows.Count = 0 Then Exit Sub
        If db1.Item(3, slrow).Value = "Aprobado" And SifuncVpos = True Then
            MsgBox("¡No puede editar un registro previamente Aprobado!", MsgBoxStyle.Exclamation, "Imposible modificar registro")
            Exit Sub
        End If
        cmbcards.Text = db1.Item(0, slrow).Value
        txtref.Text = db1.Item(2, slrow).Value
        ' CDbl turns the formatted grid text back into a plain number for the amount box.
        txtmonto.Text = CDbl(db1.Item(1, slrow).Value)

        If db1.Rows.Count = 1 Then
            db1.Rows.Clear()
            lbltotalTarjetas.Text = 0
        Else
            db1.Rows.RemoveAt(slrow)
            SumaTrans()
        End If
        btnedit.Enabled = False
        btnremove.Enabled = False
        txtmonto.Focus()
        Istok()
    End Sub
    Private Sub hacer()
        If db1.Rows.Count = 0 Then Exit Sub
        ' Records the current row for later use by btnedit and btnremove.
        slrow = db1.CurrentRow.Index
        btnremove.Enabled = True
        btnedit.Enabled = True
    End Sub
    Private Sub db1_Click(sender As Object, e As EventArgs) Handles db1.Click
        hacer()
    End Sub

    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        If db1.Rows.Count = 0 Then Exit Sub
        btnedit.Enabled = True
        ' Enables the edit button first, because PerformClick does nothing on a disabled button.
        btnedit.PerformClick()
    End Sub

    Private Sub db1_KeyUp(sender As Object, e As KeyEventArgs) Handles db1.KeyUp
        hacer()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If CDbl(lbltotalTarjetas.Text) <= 0 Then
            lbltotalTarjetas.Text = 0
        End If

        If CerrarsiFalta = 1 Then
            ' Example: masmount 100, PagadoTot 40 and a card total of 50 give 90, which is below
            ' 100, so the close is rejected; a total of 0 skips this check.
            If CDbl(lbltotalTarjetas.Text) > 0 And CDbl(lbltotalTarjetas.Text) + PagadoTot < masmount Then
                MsgBox("El Valor total debe ser igual a " & My_Formati(masmount, decTot, 1), MsgBoxStyle.Exclamation, "Valor inferior al Total")
                Exit Sub
            End If
        End If
        Dim Sirev As Boolean = True
        ' Sirev turns False only when CerrarsiFalta is not 0, the call is not caller 2 with
        ' masmount 0, and the card total alone exceeds masmount, for example 120 against 100.
        If AquienLlamo = 2 And masmount = 0 Then
            If CerrarsiFalta = 0 Then
                Sirev = True
            End If
        ElseIf CerrarsiFalta = 0 Then
            Sirev = True
        ElseIf CDbl(lbltotalTarjetas.Text) > masmount Then
            Sirev = False
        End If
        If Sirev = False Then
            MsgBox("El Valor total no puede ser Mayor a " & My_Formati(masmount, decTot, 1), MsgBoxStyle.Exclamation, "Valor superior al total")
            Exit Sub
        End If
        Dim cadevalor As String = "", cadevalor2 As String = ""
        ' cadevalor uses the same format AddlaList parses, so passing it back later restores the
        ' rows; cadevalor2 is a short "monto tipo status/" summary for each row.
        For i As Integer = 0 To db1.RowCount - 1
            cadevalor = cadevalor & _
               db1.Item(0, i).Value & "*" & db1.Item(1, i).Value & "*" & db1.Item(2, i).Value & _
               "*" & db1.Item(3, i).Value & "*" & db1.Item(4, i).Value & "|"
            cadevalor2 = cadevalor2 & db1.Item(1, i).Value & " " & db1.Item(0, i).Value & " " & db1.Item(3, i).Value & "/"
        Next

        'enviamos
        Dim sienlaceVpos As Short = 0
        If SifuncVpos = True Then
            sienlaceVpos = 1
        End If
        ' The debit or credit labels on Pagos (caller 0) or PagoCtrl (caller 1 or 2) receive the
        ' summary, the formatted total, the detail string and the Vpos flag.
        If TipoCard = 0 Then
            If AquienLlamo = 0 Then
                Pagos.lbltdebit.Tag = cadevalor2
                Pagos.lbltdebit.Text = My_Formati(CDbl(lbltotalTarjetas.Text), decTot, 1)
                Pagos.lbldet_tdebit.Text = cadevalor
                Pagos.lblsienlaceVpos.Text = sienlaceVpos
            ElseIf AquienLlamo = 1 Then
                PagoCtrl.lbltdebit.Tag = cadevalor2
                PagoCtrl.lbltdebit.Text = My_Formati(CDbl(lbltotalTarjetas.Text), decTot, 1)
                PagoCtrl.lbldet_tdebit.Text = cadevalor
                PagoCtrl.lblsienlaceVpos.Text = sienlaceVpos
            ElseIf AquienLlamo = 2 Then
                PagoCtrl.lbltdebit.Tag = cadevalor2
                PagoCtrl.lbltdebit.Text = My_Formati(CDbl(lbltotalTarjetas.Text), decTot, 1)
                PagoCtrl.lbldet_tdebit.Text = cadevalor
                PagoCtrl.lblsienlaceVpos.Text = sienlaceVpos
            End If
        Else
            If AquienLlamo = 0 Then
                Pagos.lbltcredit.Tag = cadevalor2
                Pagos.lbltcredit.Text = My_Formati(CDbl(lbltotalTarjetas.Text), decTot, 1)
                Pagos.lbldet_tcredit.Text = cadevalor
                Pagos.lblsienlaceVpos.Text = sienlaceVpos
            ElseIf AquienLlamo = 1 Then
                PagoCtrl.lbltcredit.Tag = cadevalor2
                PagoCtrl.lbltcredit.Text = My_Formati(CDbl(lbltotalTarjetas.Text), decTot, 1)
                PagoCtrl.lbldet_tcredit.Text = cadevalor
                PagoCtrl.lblsienlaceVpos.Text = sienlaceVpos
            ElseIf AquienLlamo = 2 Then
                PagoCtrl.lbltcredit.Tag = cadevalor2
                PagoCtrl.lbltcredit.Text = My_Formati(CDbl(lbltotalTarjetas.Text), decTot, 1)
                PagoCtrl.lbldet_tcredit.Text = cadevalor
                PagoCtrl.lblsienlaceVpos.Text = sienlaceVpos
            End If
        End If
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnagree_Click(sender As Object, e As EventArgs) Handles btnagree.Click
        Dim FechaPagV As Date = eformatTime(main.lblfecaja.Text)
        If IsNumeric(txtmonto.Text) = False Then
            MsgBox("¡Valor o monto incorrecto!", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If
        ' Zero and negative amounts are rejected, so every row adds a positive value.
        If CDbl(txtmonto.Text) <= 0 Then
            MsgBox("¡Total Monto incorrecto!", MsgBoxStyle.Exclamation, "Valor incorrecto")
            txtmonto.Focus()
            Exit Sub
        End If
        lblaprueba.Text = "Por Aprobar"
        ' Under Vpos a new row always starts "Por Aprobar"; otherwise a non-empty reference marks
        ' it "Aprobado".
        If SifuncVpos = True Then
            txtref.Enabled = False
            lblaprueba.Text = "Por Aprobar"
        Else
            If txtref.Text <> "" Then lblaprueba.Text = "Aprobado"
        End If

        ' Only four cells are filled, so Respuesta stays empty for rows added here.
        db1.Rows.Add(cmbcards.Text, My_Formati(CDbl(txtmonto.Text), decTot, 1), txtref.Text, lblaprueba.Text)
        txtref.Text = ""
        cmbcards.Text = ""
        lblaprueba.Text = ""
        txtmonto.Text = ""
        btnagree.Enabled = False
        SumaTrans()
        'chequeamos si falta monto por pagar para disparar pasar cierre
        If CDbl(lbltotalTarjetas.Text) + PagadoTot >= masmount Then
            Button1.PerformClick()
        Else
            Dim qfaltatanto As Double = masmount - (CDbl(lbltotalTarjetas.Text) + PagadoTot)
            If qfaltatanto > 0 Then txtmonto.Text = qfaltatanto
            If TipoCard = 0 Then
                txtmonto.Focus()
            Else
                cmbcards.Focus()
            End If
        End If
    End Sub

    Private Sub txtref_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtref.KeyPress
        Select Case e.KeyChar
            ' Only digits, comma, dot, backspace and Enter are kept, so references are numeric.
            Case "0" To "9", Chr(Keys.Back), ChrW(Keys.Enter), ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ChrW(13) Then
            If btnagree.Enabled = True Then btnagree.PerformClick()
        End If
    End Sub

    Private Sub txtref_TextChanged(sender As Object, e As EventArgs) Handles txtref.TextChanged
        If txtref.Focused = False Then Exit Sub
        Istok()
    End Sub

    Private Sub txtref_GotFocus(sender As Object, e As EventArgs) Handles txtref.GotFocus
        txtref.SelectionStart = 0
        txtref.SelectionLength = Len(txtref.Text)
        Istok()
    End Sub

    Private Sub txtmonto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtmonto.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            ' The typed separator passes through Cambiadecimales before the filter below accepts
            ' only digits and separators.
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", Chr(Keys.Back), ChrW(Keys.Enter), ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = ChrW(13) Then
            ' Enter moves to the reference; when the reference is locked under Vpos, Enter adds
            ' the row directly.
            If txtref.Enabled = True Then
                txtref.Focus()
            Else
                If btnagree.Enabled = True Then
                    ToolStrip1.Focus()
                    btnagree.PerformClick()
                End If
            End If
        End If
    End Sub

    Private Sub txtmonto_TextChanged(sender As Object, e As EventArgs) Handles txtmonto.TextChanged
        If txtmonto.Focused = False Then Exit Sub
        Istok()
    End Sub

    Private Sub txtmonto_GotFocus(sender As Object, e As EventArgs) Handles txtmonto.GotFocus
        ' Selecting all the text lets typing replace the suggested remaining amount.
        txtmonto.SelectionStart = 0
        txtmonto.SelectionLength = Len(txtmonto.Text)
        Istok()
    End Sub

    Private Sub tlvpos_Click(sender As Object, e As EventArgs) Handles tlvpos.Click
        If SifuncVpos = False Then Exit Sub
        Dim elrest As Short = 0
        elrest = MsgBox("¿Confirme que desea Desactivar la función Vpos para este proceso?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Desactivar función Vpos para este proceso")
        If elrest = vbNo Then Exit Sub
        ' Vpos can be turned off only before any card amount is entered, and nothing in this form
        ' turns it back on.
        If CDbl(lbltotalTarjetas.Text) > 0 Then
            MsgBox("¡No puede desactivar esta función si ya tiene un total de Tarjetas!", MsgBoxStyle.Exclamation, "Ya existen cobros en tarjetas")
            Exit Sub
        End If
        SifuncVpos = False
        tlvpos.Enabled = False
        txtref.Enabled = True
        If TipoCard <> 0 Then
            cmbcards.Enabled = True
        End If
        MsgBox("¡Desactivado el enlace de cobro a la plataforma Vpos!", MsgBoxStyle.Information, "Enlace Vpos desactivado")
    End Sub
End Class
