' Builds an employee pay receipt on the form. SumarReciboE reads the salary cost labels and each
' earning or deduction checkbox with its spinner or text box. It writes every line total back to
' its label, then sums the lines into total earnings, total deductions and net pay. ClearReciboE
' unchecks and zeroes all of these inputs and totals, then calls SumarReciboE so the totals are
' rebuilt from that state. Event handlers rerun the sum when a quantity spinner changes, and
' checkbox handlers enable or zero their paired boxes; all intermediate values live in control
' Text properties, so later steps read what earlier steps wrote.
Partial Public Class empleados
    Inherits Form

    ''' <summary>
    ''' Does nothing unless an employee identifier is filled and the status label reads "Preparando
    ''' Recibo". Any conversion failure inside the Try shows one warning and stops there, so line
    ''' totals already written stay updated while the grand totals keep their previous values.
    ''' </summary>
    Sub SumarReciboE()

        If txtrif.Text = "" Then Exit Sub
        If lblestado.Text <> "Preparando Recibo" Then Exit Sub

        Dim cargosr As Double
        Dim deducr As Double
        Dim pquincena As Double
        Dim pcostocandia As Double
        Dim pcostocanhora As Double
        Dim pcostocanhorax2 As Double
        Dim pcostocandiax3 As Double
        Dim pbonifa2 As Double
        Dim pbonifb2 As Double
        Dim tothorasQ As Double
        Dim potrosv As Double

        Try

            Dim ListaSeparada() As String
            ' Appending "-" makes Split return at least two elements, so index 0 always exists.
            ' For example, "12-Base" yields "12", while empty combo text yields "", which Val
            ' turns into 0 and the next line exits.
            ListaSeparada = Split(Me.cmbsueldo.Text & "-", "-")
            Dim cod As Double = Val(ListaSeparada(0))

            If cod = 0 Then Exit Sub
            If Not GetSueldosID(CInt(ListaSeparada(0))) Then Exit Sub
            ' A non-numeric cost label leaves that cost at 0, so the items priced with it total 0
            ' instead of raising an error.
            If IsNumeric(lblcostopordia.Text) Then pcostocandia = CDbl(lblcostopordia.Text)
            If IsNumeric(lblcostoporhora.Text) Then pcostocanhora = CDbl(lblcostoporhora.Text)
            ' The spinner value is a percentage surcharge, whatever the culture: numax2 = 50
            ' gives 1.50, so an hour cost of 10 becomes 15.
            If IsNumeric(lblcostoporhora.Text) Then pcostocanhorax2 = CDbl(lblcostoporhora.Text) * (1 + Convert.ToDouble(numax2.Value) / 100)
            ' Holiday days use the numax3 percentage the same way, applied to the day cost: a day
            ' cost of 20 with numax3 = 100 gives 40.
            pcostocandiax3 = pcostocandia * (1 + Convert.ToDouble(numax3.Value) / 100)
            If IsNumeric(txbono1.Text) Then pbonifa2 = CDbl(txbono1.Text)
            If IsNumeric(txbono2i.Text) Then pbonifb2 = CDbl(txbono2i.Text)


            ' An empty or non-numeric base-wage box is written back as 0, so the CDbl on the next
            ' line cannot throw.
            If Not IsNumeric(txtsueldobase.Text) Then txtsueldobase.Text = 0
            potrosv = CDbl(txtsueldobase.Text)

            ' Hours per week is converted without a numeric check, so non-numeric text here jumps
            ' straight to the Catch.
            tothorasQ = CDbl(lblhorasporsemana.Text)


            '==== calculo horas extras
            Dim diasxHoras As Double
            ' The hourly rate for bonus A is the daily bonus A amount divided by the hours-per-day
            ' spinner: a bonus of 80 over 8 hours gives 10 per hour.
            diasxHoras = pbonifa2 / Convert.ToDouble(nhorasxdia.Value)


            Dim horasextrasf As Double
            ' Weekly hours above the numax1 threshold count as overtime, scaled to the pay period.
            ' With 48 hours and a threshold of 40, the overtime is 8 for Semanal, 16 for Quincenal
            ' and 32 for Mensual. Setting nhorasextrasf.Value raises its ValueChanged handler,
            ' which calls SumarReciboE again from inside this run, and a value outside the
            ' spinner's range throws into the Catch.
            If tothorasQ > Convert.ToDouble(numax1.Value) Then
                horasextrasf = tothorasQ - Convert.ToDouble(numax1.Value)
                chkhorasextraf.CheckState = CheckState.Checked
                If cmbperiodo.Text = "Quincenal" Then
                    nhorasextrasf.Value = horasextrasf * 2
                ElseIf cmbperiodo.Text = "Semanal" Then
                    tothorasQ = CDbl(lblhorasporsemana.Text)
                    nhorasextrasf.Value = horasextrasf
                ElseIf cmbperiodo.Text = "Mensual" Then
                    nhorasextrasf.Value = horasextrasf * 4
                End If
            Else
                chkhorasextraf.CheckState = CheckState.Unchecked
                nhorasextrasf.Value = 0
            End If

            ' Overtime is paid at the surcharged hour rate and rounded to decTot decimals: 16
            ' hours at 15 gives 240.
            If chkhorasextraf.CheckState = CheckState.Checked Then
                lbltothorasestrasf.Text = Math.Round(Convert.ToDouble(nhorasextrasf.Value) * pcostocanhorax2, decTot)
            Else
                lbltothorasestrasf.Text = 0
            End If

            If chkhorasadic.CheckState = CheckState.Checked Then
                lbltothorasadic.Text = Math.Round(Convert.ToDouble(nhorasextrasad.Value) * pcostocanhorax2, decTot)
            Else
                lbltothorasadic.Text = 0
            End If

            ' Extra days are paid at the plain day cost, with no surcharge.
            If chkdiasadic.CheckState = CheckState.Checked Then
                lbltotdiasadic.Text = Math.Round(Convert.ToDouble(ndiasadic.Value) * pcostocandia, decTot)
            Else
                lbltotdiasadic.Text = 0
            End If

            If chkdiasfer.CheckState = CheckState.Checked Then
                lbltotdiasfer.Text = Math.Round(Convert.ToDouble(ndiasferi.Value) * pcostocandiax3, decTot)
            Else
                lbltotdiasfer.Text = 0
            End If

            If chkdiasbonoa.CheckState = CheckState.Checked Then
                lbltotdiasbonoa.Text = Math.Round(Convert.ToDouble(ndiasbonoA.Value) * pbonifa2, decTot)
            Else
                lbltotdiasbonoa.Text = 0
            End If

            If chkhorasbonoa.CheckState = CheckState.Checked Then
                lbltothorasbonoa.Text = Math.Round(Convert.ToDouble(nhorasbonoA.Value) * diasxHoras, decTot)
            Else
                lbltothorasbonoa.Text = 0
            End If

            If chkdiasbonob.CheckState = CheckState.Checked Then
                lbltotdiasbonoB.Text = Math.Round(Convert.ToDouble(ndiasbonoB.Value) * pbonifb2, decTot)
            Else
                lbltotdiasbonoB.Text = 0
            End If

            ' Commissions and bonuses are amounts typed in directly. They are only normalised
            ' here: a checked box with non-numeric text becomes 0, and an unchecked box is forced
            ' to 0, so the earnings sum below can convert every field.
            If chkcomisiones.CheckState = CheckState.Checked Then
                If Not IsNumeric(txtcomisionesAll.Text) Then txtcomisionesAll.Text = 0
            Else
                txtcomisionesAll.Text = 0
            End If

            If chkbonificaciona.CheckState = CheckState.Checked Then
                If Not IsNumeric(txtbonificacionA.Text) Then txtbonificacionA.Text = 0
            Else
                txtbonificacionA.Text = 0
            End If

            If chkbonificacionb.CheckState = CheckState.Checked Then
                If Not IsNumeric(txtbonificacionB.Text) Then txtbonificacionB.Text = 0
            Else
                txtbonificacionB.Text = 0
            End If


            ' Adds txtquincena and every earning line. txtquincena is converted without a check,
            ' so non-numeric text there throws into the Catch before any total is written.
            cargosr = CDbl(txtquincena.Text) + CDbl(lbltothorasestrasf.Text) + CDbl(lbltothorasadic.Text) + CDbl(lbltotdiasfer.Text) + CDbl(lbltotdiasbonoa.Text) + CDbl(lbltothorasbonoa.Text) + CDbl(lbltotdiasbonoB.Text) + CDbl(txtcomisionesAll.Text) + CDbl(lbltotdiasadic.Text) + CDbl(txtbonificacionA.Text) + CDbl(txtbonificacionB.Text)

            ' Shown with thousands separators and two decimals; the accumulation step below reads
            ' this text back with CDbl.
            lbltotalcargosr.Text = Format(Math.Round(cargosr, decTot), "#,##0.00")


            If chkdescdeuda.CheckState = CheckState.Checked Then
                If Not IsNumeric(txtdescuentadeuda.Text) Then txtdescuentadeuda.Text = 0
            Else
                txtdescuentadeuda.Text = 0
            End If


            ' Absences are deducted at the plain day and hour costs, without the surcharges used
            ' for extra time.
            If chkdiasfalta.CheckState = CheckState.Checked Then
                lbltotdiasfalta.Text = Math.Round(Convert.ToDouble(ndiasfaltados.Value) * pcostocandia, decTot)
            Else
                lbltotdiasfalta.Text = 0
            End If

            If chkhorasfalta.CheckState = CheckState.Checked Then
                lbltothorasfalta.Text = Math.Round(Convert.ToDouble(nhorasfaltadas.Value) * pcostocanhora, decTot)
            Else
                lbltothorasfalta.Text = 0
            End If


            ' Rows 1 to 5 apply when their lblnv value is above zero. The first character of the
            ' matching cmcal combo text is read with Val and passed to RET_CALCULO together with
            ' the row value, and the result becomes that row's deduction.
            If lblnv1.Text > 0 Then
                lbltotvalor1.Text = RET_CALCULO(Val(Microsoft.VisualBasic.Left(cmcal1.Text, 1)), CDbl(lblnv1.Text), 0)
            Else
                lbltotvalor1.Text = 0
            End If

            If lblnv2.Text > 0 Then
                lbltotvalor2.Text = RET_CALCULO(Val(Microsoft.VisualBasic.Left(cmcal2.Text, 1)), CDbl(lblnv2.Text), 0)
            Else
                lbltotvalor2.Text = 0
            End If

            If lblnv3.Text > 0 Then
                lbltotvalor3.Text = RET_CALCULO(Val(Microsoft.VisualBasic.Left(cmcal3.Text, 1)), CDbl(lblnv3.Text), 0)
            Else
                lbltotvalor3.Text = 0
            End If

            If lblnv4.Text > 0 Then
                lbltotvalor4.Text = RET_CALCULO(Val(Microsoft.VisualBasic.Left(cmcal4.Text, 1)), CDbl(lblnv4.Text), 0)
            Else
                lbltotvalor4.Text = 0
            End If

            If lblnv5.Text > 0 Then
                lbltotvalor5.Text = RET_CALCULO(Val(Microsoft.VisualBasic.Left(cmcal5.Text, 1)), CDbl(lblnv5.Text), 0)
            Else
                lbltotvalor5.Text = 0
            End If

            ' Rows 6 to 8 are driven by their checkboxes instead. The value typed in the txp box
            ' is copied into lblnv before use, and unchecking zeroes both the value and its total.
            If chkprv6.CheckState = CheckState.Checked Then
                lblnv6.Text = txp6.Text
                lbltotvalor6.Text = RET_CALCULO(Val(Microsoft.VisualBasic.Left(cmcal6.Text, 1)), CDbl(lblnv6.Text), 0)
            Else
                lblnv6.Text = 0
                lbltotvalor6.Text = 0
            End If

            If chkprv7.CheckState = CheckState.Checked Then
                lblnv7.Text = txp7.Text
                lbltotvalor7.Text = RET_CALCULO(Val(Microsoft.VisualBasic.Left(cmcal7.Text, 1)), CDbl(lblnv7.Text), 0)
            Else
                lblnv7.Text = 0
                lbltotvalor7.Text = 0
            End If

            If chkprv8.CheckState = CheckState.Checked Then
                lblnv8.Text = txp8.Text
                lbltotvalor8.Text = RET_CALCULO(Val(Microsoft.VisualBasic.Left(cmcal8.Text, 1)), CDbl(lblnv8.Text), 0)
            Else
                lblnv8.Text = 0
                lbltotvalor8.Text = 0
            End If

            ' Row 9 is gated on lblnv9 but passes selector 1 and the txtislr value to RET_CALCULO.
            If lblnv9.Text > 0 Then lbltotvalor9.Text = RET_CALCULO(1, CDbl(txtislr.Text), 0) Else lbltotvalor9.Text = 0


            ' Deductions add the debt discount, both absence totals and the nine row totals.
            deducr = CDbl(txtdescuentadeuda.Text) + CDbl(lbltotdiasfalta.Text) + CDbl(lbltothorasfalta.Text) + CDbl(lbltotvalor1.Text) + CDbl(lbltotvalor2.Text) + CDbl(lbltotvalor3.Text) + CDbl(lbltotvalor4.Text) + CDbl(lbltotvalor5.Text) + CDbl(lbltotvalor6.Text) + CDbl(lbltotvalor7.Text) + CDbl(lbltotvalor8.Text) + CDbl(lbltotvalor9.Text)

            ' Stores this receipt's earnings plus the accumulated amount in the Tag of
            ' txtacumulamonth and leaves its Text unchanged: 1,000.00 earned with 3000 accumulated
            ' stores 4000.
            txtacumulamonth.Tag = Math.Round(CDbl(lbltotalcargosr.Text) + CDbl(txtacumulamonth.Text), decTot)
            lbltotaldeducr.Text = Math.Round(deducr, decTot)
            ' Net pay is computed from the unrounded sums and rounded only once: earnings of 1000
            ' less deductions of 250 gives 750.
            lblapagar.Text = Math.Round(cargosr - deducr, decTot)

        Catch ex As Exception
            MsgBox("¡Un error de valores ha ocurrido!", MsgBoxStyle.Exclamation, "Revise los Valores Introducidos")
        End Try

    End Sub

    ''' <summary>
    ''' Unchecking boxes raises their CheckedChanged handlers, and changing spinner values raises
    ''' ValueChanged, so SumarReciboE may run several times during the reset; the explicit call at
    ''' the end recomputes once everything is zero.
    ''' </summary>
    Sub ClearReciboE()
        lblnroRecibo.Text = ""


        chkhorasextraf.CheckState = CheckState.Unchecked
        nhorasextrasf.Value = 0
        chkhorasadic.CheckState = CheckState.Unchecked
        nhorasextrasad.Value = 0
        chkdiasfer.CheckState = CheckState.Unchecked
        ndiasferi.Value = 0
        chkdiasbonoa.CheckState = CheckState.Unchecked
        ndiasbonoA.Value = 0
        chkdiasbonob.CheckState = CheckState.Unchecked
        ndiasbonoB.Value = 0
        chkhorasbonoa.CheckState = CheckState.Unchecked
        nhorasbonoA.Value = 0
        chkdiasadic.CheckState = CheckState.Unchecked
        ndiasadic.Value = 0
        chkcomisiones.CheckState = CheckState.Unchecked
        txtcomisionesAll.Text = 0
        chkbonificaciona.CheckState = CheckState.Unchecked
        txtbonificacionA.Text = 0
        chkbonificacionb.CheckState = CheckState.Unchecked
        txtbonificacionB.Text = 0

        chkdescdeuda.CheckState = CheckState.Unchecked
        txtdescuentadeuda.Text = 0

        chkdiasfalta.CheckState = CheckState.Unchecked
        ndiasfaltados.Value = 0
        chkhorasfalta.CheckState = CheckState.Unchecked
        nhorasfaltadas.Value = 0

        chkprv6.CheckState = CheckState.Unchecked
        chkprv7.CheckState = CheckState.Unchecked
        chkprv8.CheckState = CheckState.Unchecked

        ' The lblvalor labels are blanked, while the lblnv labels get 0, because SumarReciboE
        ' compares lblnv text against zero.
        lblvalor1.Text = ""
        lblvalor2.Text = ""
        lblvalor3.Text = ""
        lblvalor4.Text = ""
        lblvalor5.Text = ""
        lblvalor9.Text = ""

        lblnv1.Text = 0
        lblnv2.Text = 0
        lblnv3.Text = 0
        lblnv4.Text = 0
        lblnv5.Text = 0
        lblnv6.Text = 0
        lblnv7.Text = 0
        lblnv8.Text = 0

        lbltotdiasfalta.Text = 0
        lbltothorasfalta.Text = 0
        lbltotvalor1.Text = 0
        lbltotvalor2.Text = 0
        lbltotvalor3.Text = 0
        lbltotvalor4.Text = 0
        lbltotvalor5.Text = 0
        lbltotvalor6.Text = 0
        lbltotvalor7.Text = 0
        lbltotvalor8.Text = 0
        lbltotvalor9.Text = 0


        lblsueldobas.Text = 0
        lbltothorasestrasf.Text = 0
        lbltothorasadic.Text = 0
        lbltotdiasfer.Text = 0
        lbltotdiasbonoa.Text = 0

        lbltotdiasbonoB.Text = 0
        lbltothorasbonoa.Text = 0
        lbltotdiasadic.Text = 0
        lbltotalcargosr.Text = 0
        lbltotaldeducr.Text = 0
        lblapagar.Text = 0

        ' Totals rebuilt here include only amounts that this reset does not touch, such as
        ' txtquincena. If the status label is not "Preparando Recibo", the zeros set above remain.
        SumarReciboE()

        Me.Text = "Nómina de Empleados"
    End Sub

    Private Sub ne1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nhorasextrasf.ValueChanged
        SumarReciboE()
    End Sub

    ''' <summary>
    ''' Zeroing the spinner raises ne2_ValueChanged, so the receipt is recomputed without the
    ''' additional hours.
    ''' </summary>
    Private Sub che2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkhorasadic.CheckedChanged
        If chkhorasadic.CheckState = CheckState.Checked Then
            nhorasextrasad.Enabled = True
        Else
            nhorasextrasad.Enabled = False
            nhorasextrasad.Value = 0
        End If
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Enter runs Listar_Empleados with the search text, and focus moves to the db1 grid only
        ' when it returned rows.
        If e.KeyChar = Chr(Keys.Enter) Then

            Call Listar_Empleados(TextBox1.Text)

            If db1.Rows.Count > 0 Then db1.Focus()

        End If

    End Sub
    Private Sub che6_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkcomisiones.CheckedChanged
        ' CBool of a CheckState is True for Checked and Indeterminate and False for Unchecked.
        ' This handler does not recompute the receipt; the zero takes effect on the next
        ' SumarReciboE run.
        txtcomisionesAll.Enabled = CBool(chkcomisiones.CheckState)
        If chkcomisiones.CheckState = CheckState.Unchecked Then txtcomisionesAll.Text = 0
    End Sub

    Private Sub che8_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkbonificaciona.CheckedChanged
        txtbonificacionA.Enabled = CBool(chkbonificaciona.CheckState)
        If chkbonificaciona.CheckState = CheckState.Unchecked Then txtbonificacionA.Text = 0
    End Sub

    Private Sub che9_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkbonificacionb.CheckedChanged
        txtbonificacionB.Enabled = CBool(chkbonificacionb.CheckState)
        If chkbonificacionb.CheckState = CheckState.Unchecked Then txtbonificacionB.Text = 0
    End Sub

    Private Sub chk6_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkdescdeuda.CheckedChanged
        txtdescuentadeuda.Enabled = CBool(chkdescdeuda.CheckState)
        If chkdescdeuda.CheckState = CheckState.Unchecked Then txtdescuentadeuda.Text = 0
    End Sub

    Private Sub txtdesp1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtdescuentadeuda.KeyPress
        ' Both '.' and ',' are replaced by the character whose code Cambiadecimales returns. The
        ' Select then keeps digits, backspace, Enter and either separator, and blanks any other
        ' key.
        If e.KeyChar = CChar(".") Or e.KeyChar = CChar(",") Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", Chr(8), Chr(Keys.Enter), ",", "."
            Case Else
                e.KeyChar = ""
        End Select

    End Sub

    Private Sub txtdesp1_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtdescuentadeuda.LostFocus
        If Not IsNumeric(txtdescuentadeuda.Text) Then txtdescuentadeuda.Text = 0
        ' A discount larger than the debt in txtdeuda shows a warning, with Mone and the debt in
        ' the caption, and puts focus back in the box; the entered value is kept.
        If CDbl(txtdescuentadeuda.Text) > CDbl(txtdeuda.Text) Then
            MsgBox("¡No puede descontar un valor mayor a la deuda!", MsgBoxStyle.Exclamation, "Deuda Total " & Mone.ToString & " " & txtdeuda.Text)
            txtdescuentadeuda.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Reports whether the current period closes the month. Mensual gives True for any non-zero
    ''' period, Quincenal for any period other than 1, and Semanal only for period 4. A period that
    ''' Val reads as 0, or any other period type, returns False.
    ''' </summary>
    Private Function TodoPal_Ultimo() As Boolean
        If Val(lblperiodo.Text) = 0 Then
            Return False
        End If
        If cmbperiodo.Text = "Mensual" Then
            Return True
        End If
        If cmbperiodo.Text = "Quincenal" Then
            If Val(lblperiodo.Text) = 1 Then
                Return False
            Else
                Return True
            End If
        End If
        If cmbperiodo.Text = "Semanal" Then
            If Val(lblperiodo.Text) = 4 Then
                Return True
            Else
                Return False
            End If
        End If
    End Function
    ''' <summary>
    ''' This and the following spinner handlers recompute the whole receipt whenever the quantity
    ''' changes, including when code elsewhere sets the value.
    ''' </summary>
    Private Sub ne2_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nhorasextrasad.ValueChanged
        SumarReciboE()
    End Sub


    Private Sub ne3_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ndiasferi.ValueChanged
        SumarReciboE()
    End Sub


    Private Sub ne4_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ndiasbonoA.ValueChanged
        SumarReciboE()
    End Sub


    Private Sub ne5_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nhorasbonoA.ValueChanged
        SumarReciboE()
    End Sub

    Private Sub nca1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ndiasfaltados.ValueChanged
        SumarReciboE()
    End Sub
End Class
