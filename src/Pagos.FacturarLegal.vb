' Validates the payment screen and issues the invoice for the current sale, then records the sale
' and closes the form. facturarLegal is a chain of guards (configuration flag, printer, control
' number, client status, per-country customer data, payment totals, credit limit, waiter), each of
' which shows a message and returns before anything is posted. The invoice is then produced either
' through the fmanual dialog or through StarInvoiceService, and ventas.Listo records the sale.
' HRespA is shared with Seguro and fmanual as their answer flag. Card terminal reads happen before
' posting, and BloquearPantalla covers the form while printing and must be undone before it
' closes.
Partial Public Class Pagos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nofacturo = 1 routes the invoice through the fmanual dialog; any other value prints through
    ''' StarInvoiceService. Both routes then fall through to the commission and sale-recording
    ''' steps.
    ''' </summary>
    Private Sub facturarLegal(Nofacturo As Short)
        'Proceso de Facturacion Pais1
        If prohibirfact = False Then
            MsgBox("¡La Facturación desde este equipo esta Deshabilitada!", MsgBoxStyle.Exclamation, "Revise la Configuración del Programa (Este Equipo)")
            Exit Sub
        End If
        Dim Cred As Boolean
        'Si la impresora no responde o no esta actualizado en el sistema
        If ImpFact.ToString = Nothing Then
            If ImpFact.ToString = Nothing Then
                MsgBox("¡No se ha detectado impresora para facturar!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Facturación")
                Exit Sub
            End If
        End If
        'Antes de Facturar La FORMA Libre
        If exigecontrolN = True And Pfiscal = False Then
            If cmbcontrol.Text = Nothing Then
                MsgBox("¡Debe especificar el Numero de Control de la Forma Libre!" + vbCrLf + "Ejemplo: (00-000123)", MsgBoxStyle.Exclamation, "Numero de control Preimpreso")
                cmbcontrol.Focus()
                Exit Sub
            End If
            ' Single quotes and outer spaces are removed, so " 00-'000123 " becomes "00-000123".
            NControlft = Replace(Trim(cmbcontrol.Text), "'", "")
        End If
        If Val(lblidcl.Text) > 0 Then
            ' The inactive check matches the status label's exact text, so any change to that
            ' wording disables this check.
            If lblstatus.Text = "¡Cliente Inactivo!" Then
                MsgBox("Cliente deshabilitado", MsgBoxStyle.Exclamation, "Cliente")
                txtrifcaja.Focus()
                Exit Sub
            End If
        End If
        ' Each branch applies the customer-data rules for one MyCodeCountry value; any other value
        ' skips these checks.
        If MyCodeCountry = 32 Then
            ' Address and contributor letter are required only when both the ID and the name have
            ' more than one character.
            If txtrifcaja.Text.Length > 1 And txtnombrecaja.Text.Length > 1 Then
                If txtdircaja.Text.Length < 2 Then
                    MsgBox("¡Debe Especificar la dirección de Cliente para facturar!", MsgBoxStyle.Exclamation, "Datos incompletos Tipo B")
                    Exit Sub
                End If
                If cmbcontribuye.Text = "" Then
                    MsgBox("¡Debe seleccionar la Letra de Contribuyente para facturar!", MsgBoxStyle.Exclamation, "Datos incompletos Tipo B")
                    Exit Sub
                End If
            End If
            'Compruebo Cedulas
        ElseIf MyCodeCountry = 170 Then
            If IsNumeric(txtrifcaja.Text) = False Then
                MsgBox("¡El Numero de " + cmbidentifica.Text + " tiene un formato incorrecto!", MsgBoxStyle.Exclamation, "Datos incorrectos")
                Exit Sub
            End If
            ' A missing email under digital invoicing is only a warning; the user may still go on.
            If UsandoDfacture = True And txtemail.Text = "" Then
                MsgBox("¡No se ha designado un correo válido para la facturación Digital!", MsgBoxStyle.Exclamation, "Sin correo especificado")
                Dim NOEsemail As Short = MsgBox("¿Desea continuar a pesar de la advertencia?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Se realizará una Documento en fisico")
                If NOEsemail = vbNo Then
                    Exit Sub
                End If
            End If
        ElseIf MyCodeCountry = 862 Then
            If Pfiscal = True Then
            Else
                If txtrifcaja.Text.Length < 1 Or txtnombrecaja.Text.Length < 1 Then
                    MsgBox("¡Debe colocar el Nombre y " + IDpais.ToString + " del cliente para facturar!", MsgBoxStyle.Exclamation, "Datos incompletos")
                    Exit Sub
                End If
            End If
        End If
        ' Starts as the paid amount; for credit sales it is replaced with the sale total.
        Dim recibido As Double = lblpagado.Text

        If lbltipodeventa.Text = "Venta de Contado" Then
            Cred = False
            ' For example, paid 90 against a total of 100 stops here.
            If CDbl(lblpagado.Text) < CDbl(lblfinal.Text) Then
                MsgBox("¡El pago es inferior al Total!", MsgBoxStyle.Exclamation, "Pagos")
                Exit Sub
            End If
            Dim CBharnes As Boolean = False
            If lblcash.Text > 0 Or lblespecial.Text > 0 Then
                CBharnes = True
            End If
            ' Overpayment is allowed only when cash or especial carries an amount, e.g. paid 120
            ' on 100 with cash 0 and especial 0 is refused, but with cash 20 it passes.
            If CDbl(lblpagado.Text) > CDbl(lblfinal.Text) And CBharnes = False Then
                MsgBox("¡El pago es Superior al Total, y no es posible dar Cambio si el pago no se realizó en Efectivo o en Especiales!", MsgBoxStyle.Exclamation, "Vuelto o Cambio No permitido")
                Exit Sub
            End If

            If lblavanceEf.Text > 0 And lblpgo.Text <> esther.DevMedioPagoSTR(2) Then
                MsgBox("¡Los Retiros de Efectivo Aplican solo para tarjetas de Débito y Crédito!", MsgBoxStyle.Exclamation, "Imposible retiro de Efectivo")
                Exit Sub
            End If

            ' Yes requires Seguro(21) to set HRespA to True, otherwise nothing is posted. No
            ' zeroes the balance, recomputes the sums and returns so the user can review the new
            ' totals.
            If lblsaldofav.Text > 0 Then
                Dim descontar As Short
                descontar = MsgBox("¿Desea descontar (" + Mone.ToString + " " + lblsaldofav.Text + ") del Saldo a favor del Cliente:" + vbCrLf + Microsoft.VisualBasic.Left(txtnombrecaja.Text.ToUpper, 20) + "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Total saldo a Favor " + Mone.ToString + " " + lblafavor.Text)
                If descontar = vbYes Then
                    HRespA = False
                    Seguro(21)
                    SendToBack()
                    If HRespA = False Then
                        Exit Sub
                    End If
                Else
                    lblsaldofav.Text = 0
                    SumaPagos()
                    Exit Sub
                End If
            End If
            ' The flag is set here and read after posting to decide whether a terminal receipt is
            ' built.
            If (Val(lblsienlaceVpos.Text) = 1 And lbltdebit.Text > 0) Or (Val(lblsienlaceVpos.Text) = 1 And lbltcredit.Text > 0) Then
                sipalivvoscobro = True
                ' The card amounts go to the terminal before the sale is posted.
                If lbltdebit.Text > 0 AndAlso Not New MchSePotocols().LeerCardsVposN(YesVpos, lbldet_tdebit, 0, txtrifcaja.Text, CDbl(lblavanceEf.Text)) Then Exit Sub
                If lbltcredit.Text > 0 AndAlso Not New MchSePotocols().LeerCardsVposN(YesVpos, lbldet_tcredit, 1, txtrifcaja.Text, CDbl(lblavanceEf.Text)) Then Exit Sub
            Else
                sipalivvoscobro = False
            End If
        Else
            ' Credit sales need a stored client; the limit check applies only when BlimiteC is
            ' set, e.g. limit 500 against total 650 stops.
            If Val(lblidcl.Text) = 0 Then
                MsgBox("¡Debe existir un cliente con un limite de credito asignado!", MsgBoxStyle.Exclamation, "Clientes")
                Exit Sub
            End If

            If BlimiteC = True And CDbl(txtlimite.Text) < CDbl(lblfinal.Text) Then
                MsgBox("¡El total supera el limite de credito!", MsgBoxStyle.Exclamation, "Clientes")
                Exit Sub
            End If
            Cred = True
            recibido = CDbl(ventas.lbltotalVenta.Text)
        End If
        ' A waiter is demanded only when LovenDen is set and there is a surcharge.
        If LovenDen = True And cmbvende.Text = Nothing Then
            If LovenDen = True And cmbvende.Text = Nothing And lblrecar.Text > 0 Then
                MsgBox("¡Debe seleccionar un Mesonero!", MsgBoxStyle.Exclamation, "Mesonero")
                If cmbvende.Enabled Then
                    cmbvende.Focus()
                End If
                Exit Sub
            End If
        End If
        Dim medios_pago As String
        ' Pipe-joined string of 24 positional fields, mostly amount|tag pairs; the second slot and
        ' the ninth to tenth, eighth, and twenty-first to twenty-second slots carry constant 0 or
        ' empty values. Cash passes through Double before being written.
        medios_pago = CStr(CStr(CDbl(lblcash.Text)) & "|" & "" & "|" & lbltdebit.Text & "|" & lbltdebit.Tag & "|" & lbltcredit.Text & "|" & lbltcredit.Tag & "|" & lblavanceEf.Text & "|" & "" & "|" & 0 & "|" & "" & "|" & lblcheque.Text & "|" & lblcheque.Tag & "|" & lblotros.Text & "|" & lblotros.Tag & "|" & lblsaldofav.Text & "|" & lblsaldofav.Tag & "|" & lblreteniva.Text & "|" & lblreteniva.Tag & "|" & lblretenislr.Text & "|" & lblretenislr.Tag & "|" & 0 & "|" & "" & "|" & lblespecial.Text & "|" & lblespecial.Tag)


        ' From here every exit path unlocks the screen again, either at the failure branch or at
        ' the end.
        BloquearPantalla(True)
        Dim grilla As New DataGridView
        ' grilla refers to the sale's detail grid, which is passed to the invoice service and to
        ' ventas.Listo.
        grilla = ventas.dbcuenta


        ' In the cash case HRespA is reset first; if the dialog sets it to True, payments are
        ' cleared and summed again.
        If Nofacturo = 1 Then
            If Cred = True Then
                fmanual.chkmoney.Enabled = False
            Else
                fmanual.chkmoney.Enabled = True
                fmanual.chkmoney.CheckState = CheckState.Unchecked
                HRespA = False
            End If

            fmanual.cmbdocumento.Enabled = True
            fmanual.ShowDialog()
            If HRespA = True Then
                ClearPagos()
                SumaPagos()
            End If
        Else
            ' For example, lbltipo "Mesa" and lbltable "05" give "Mesa 5"; Val turns non-numeric
            ' table text into 0.
            Dim tipoOrden As String = ventas.lbltipo.Text + " " + CStr(Val(ventas.lbltable.Text))
            ' On failure the form is unlocked and left open so the sale can be retried.
            If StarInvoiceService(0, False, ImpFact.ToString, CStr(0), tipoFact.ToString, lblpgo.Text, grilla, lblsub.Text, ventas.lbltotalVenta.Text, lblprd.Text, lbldesc1.Text, lblrper.Text, lblrecar.Text, Cred, txtnombrecaja.Text.ToUpper.Trim, txtrifcaja.Text.ToUpper.Trim, txtdircaja.Text.ToUpper.Trim, txttelcaja.Text.ToUpper.Trim, txtemail.Text.ToLower.Trim, cmbcontribuye.Text.Trim, cmbjuridica.Text.Trim, cmbidentifica.Text.Trim, lblfechae.Text, lblfechavence.Text, main.lblhora.Text, cmbvende.Text.ToUpper.Trim, "", "", medios_pago.Trim, recibido, tipoOrden, 0, ventas.lblb1.Text, ventas.lblb2.Text, ventas.lblb3.Text, 0, ventas.lblexento.Text, ventas.lbli1.Text, ventas.lbli2.Text, ventas.lbli3.Text, ventas.lblotroimp.Text, CStr(""), 0, 0, "", lbladjuntar.Text, "", "", "", "", "", False) = True Then
                Gaveta()
            Else
                MsgBox("¡No se pudo realizar la factura!", MsgBoxStyle.Exclamation, "Error al facturar")
                BloquearPantalla(False)
                Exit Sub
            End If
            ' The tip slip goes to the same invoice printer, referenced by NFacturaGeneral.
            If lblpropina.Text > 0 Then
                ImprimoPropinas(ImpFact.ToString, cmbvende.Text, lblpropina.Text, main.lblfecaja.Text, NFacturaGeneral)
            End If
            ' The remote copy calls the service again with a layout name in place of the printer,
            ' NFacturaGeneral in place of "0", and limpreremota as the type. Its result is
            ' ignored.
            If lremotaBool = True Then
                Dim CualRemoto As String = "Forma Libre Estandar"
                If lmodRemota = 1 Then
                    CualRemoto = "Ticket Extendido"
                End If
                StarInvoiceService(0, False, CualRemoto, NFacturaGeneral, limpreremota.ToString, lblpgo.Text, grilla, lblsub.Text, ventas.lbltotalVenta.Text, lblprd.Text, lbldesc1.Text, lblrper.Text, lblrecar.Text, Cred, txtnombrecaja.Text.ToUpper.Trim, txtrifcaja.Text.ToUpper.Trim, txtdircaja.Text.ToUpper.Trim, txttelcaja.Text.ToUpper.Trim, txtemail.Text.ToLower.Trim, cmbcontribuye.Text.Trim, cmbjuridica.Text.Trim, cmbidentifica.Text.Trim, lblfechae.Text, lblfechavence.Text, main.lblhora.Text, cmbvende.Text.ToUpper.Trim, "", "", medios_pago.Trim, recibido, tipoOrden, 0, ventas.lblb1.Text, ventas.lblb2.Text, ventas.lblb3.Text, 0, ventas.lblexento.Text, ventas.lbli1.Text, ventas.lbli2.Text, ventas.lbli3.Text, ventas.lblotroimp.Text, CStr(""), 0, 0, "", lbladjuntar.Text, "", "", "", "", "", False)
            End If
        End If
        If cmbvende.Text <> Nothing Then
            If LovenDen = True And lblrecar.Text > 0 Then
                ' The commission base is subtotal minus discount, e.g. 200 - 20 = 180.
                ComisionVende(cmbvende.Text, lblrecar.Text, lblsub.Text - lbldesc1.Text)
            End If
        End If
        If Cred = False Then
            ' The customer is looked up or created when a client id exists or all four contact
            ' fields are filled.
            If Val(lblidcl.Text) > 0 Or (txtrifcaja.Text <> Nothing And txtnombrecaja.Text <> Nothing And txtdircaja.Text <> Nothing And txttelcaja.Text <> Nothing) Then
                BuscarYCrear(Trim(txtrifcaja.Text))
            End If
            ' Tags are space-joined with two empty slots, so doubled spaces appear between some
            ' approvals.
            Dim aprobacioneTransacciones As String = lbltdebit.Tag & " " & lbltcredit.Tag & " " & "" & " " & "" & " " & lblcheque.Tag & " " & lblotros.Tag
            ' Cash is recorded net of change and cash advance, e.g. cash 100, change 15, advance
            ' 20 gives 65.
            ventas.Listo(grilla, "FCT", lblcash.Text - (CDbl(lblcambio.Text) + CDbl(lblavanceEf.Text)), lbltdebit.Text, lbltcredit.Text, lblcheque.Text, lblotros.Text, lblsaldofav.Text, 0, lblreteniva.Text, lblretenislr.Text, lblespecial.Text, lblavanceEf.Text, lblpropina.Text, "CONTADO", main.lblfecaja.Text, cmbvende.Text, lblprd.Text, aprobacioneTransacciones, lblpgo.Tag, lbldet_tdebit.Text, lbldet_tcredit.Text, lbldet_otrospagos.Text, lbldet_cheques.Text, lbldet_especial.Text)
            DisplayLCD("Pago: " + Format(CDbl(lblpagado.Text), "0.00"), "Cambio: " + Format(CDbl(lblcambio.Text), "0.00"))
            If visorisopen <> 0 Then
                ' The display shows the total without advance and tip, e.g. 120 - 20 - 5 = 95.
                Publicidad.DisplayII(1, ventas.lbltipo.Text + " " + ventas.lbltable.Text, txtnombrecaja.Text, CStr(lblfinal.Text - (CDbl(lblavanceEf.Text) + CDbl(lblpropina.Text))), "FACTURANDO --------->", ventas.lbltotalarticulos.Text)
            End If
            If sipalivvoscobro = True Then
                If lbldet_tdebit.Text <> "" Or lbldet_tcredit.Text <> "" Then
                    'Computo Pagos por TnTf y Monta el Recibo
                    ReciboAllPos(lbldet_tdebit.Text + lbldet_tcredit.Text)

                End If
            End If
        Else
            ' For credit sales the customer is always looked up or created. The sale is recorded
            ' with zero payments, the whole total in the credit slot and the due date.
            BuscarYCrear(Trim(txtrifcaja.Text))
            ventas.Listo(grilla, "FCT", 0, 0, 0, 0, 0, 0, CStr(ventas.lbltotalVenta.Text), 0, 0, 0, 0, lblpropina.Text, "CREDITO", lblfechavence.Text, cmbvende.Text, lblprd.Text, "", lblpgo.Tag, "", "", "", "", "")
        End If
        ' The form is disposed, so it cannot be shown again. It is enabled first: a modal form
        ' closed while disabled leaves its owner disabled under Mono.
        BloquearPantalla(False)
        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' tipo = 1 shows the credit-note wait message; any other value shows the invoice message.
    ''' </summary>
    Private Sub BloquearPantalla(truep As Boolean, Optional tipo As Single = 0)

        If truep = True Then
            If tipo = 1 Then
                lbllinka.Text = "Espere mientras se Imprime la Nota de Crédito"
            Else
                lbllinka.Text = "Espere mientras se Imprime la Factura"
            End If
            Plock.Visible = True
            Plock.Dock = DockStyle.Fill
            Me.Enabled = False
            ' Refresh paints the cover panel at once, since the printing work that follows keeps
            ' the UI thread busy.
            Me.Refresh()
        Else
            ' The Dock is reset as well, so the hidden panel no longer fills the form.
            Plock.Visible = False
            Plock.Dock = DockStyle.None
            Me.Enabled = True
        End If

    End Sub


End Class
