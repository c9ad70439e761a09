' Works out and shows the totals of an issued document, loads its client and payment labels when
' the form opens, and issues the credit-note document. autosumaEmisiones reads the db1 grid rows
' and spreads each amount into three tax buckets or an exempt bucket. It then takes off the lblprd
' percentage, works out the taxes, the fourth tax and the service charge, and writes every result
' into labels. NCREDITOLegal later reads those label texts back as the amounts for
' StarInvoiceService, so autosumaEmisiones has to run first. Emisiones_Load finds the client
' through PagosClienteAqui and turns controls on or off by document type and state.
Imports MySql.Data.MySqlClient
Partial Public Class Emisiones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Serves both the menu item and the toolbar button. Closing also raises FormClosing, which
    ''' disposes the form as well.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripMenuItem.Click, ToolStripButton1.Click
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Adds up the grid rows into tax buckets, applies the discount, tax and service percentages,
    ''' and shows each result in its label. Rows that have any text in columns 12 to 14 are colored
    ''' light coral.
    ''' </summary>
    Friend Sub autosumaEmisiones()
        Dim iva_sobrante() As Double
        Dim bas1, Bas2, Bas3 As Double
        Dim bases1, bases2, bases3 As Double
        Dim costos As Double
        Dim total As Double
        Dim Des As Double
        Dim exento, _Bases, _Iva, basesExento, IVAS4, subt, sercot As Double
        Dim v_ser As Double
        Dim ar As Short


        Dim co As Double
        Dim ctl As Double

        ' Each total from column 4 goes into exactly one bucket, chosen by the code in column 5.
        ' Any code other than IVA1, IVA2 or IVA3, blank included, counts as exempt.
        For ar = 0 To db1.Rows.Count - 1

            If IsNumeric(db1.Item(3, ar).Value) = True Then
                Des = db1.Item(3, ar).Value
            Else
                ' A non-numeric text with a comma after its first character is rewritten in the
                ' cell itself. All separators are dropped from everything except the last three
                ' characters, which are kept as they are. For example, "1,234.50" becomes "1234" &
                ' ".50" = "1234.50", and it is parsed again.
                If InStr(db1.Item(3, ar).Value, ",") > 1 Then
                    db1.Item(3, ar).Value = Replace(Replace(Microsoft.VisualBasic.Left(db1.Item(3, ar).Value, Len(db1.Item(3, ar).Value) - 3), ",", ""), ".", "") & Microsoft.VisualBasic.Right(db1.Item(3, ar).Value, 3)

                    If IsNumeric(db1.Item(3, ar).Value) = True Then Des = db1.Item(3, ar).Value
                End If
            End If
            ' The total is reset for every row, so a row that cannot be parsed adds zero. Des, by
            ' contrast, keeps its value from the row before.
            total = 0
            If IsNumeric(db1.Item(4, ar).Value) = True Then
                'TOTAL FINAL
                total = db1.Item(4, ar).Value
            Else
                If InStr(db1.Item(4, ar).Value, ",") > 1 Then
                    db1.Item(4, ar).Value = Replace(Replace(Microsoft.VisualBasic.Left(db1.Item(4, ar).Value, Len(db1.Item(4, ar).Value) - 3), ",", ""), ".", "") & Microsoft.VisualBasic.Right(db1.Item(4, ar).Value, 3)

                    If IsNumeric(db1.Item(4, ar).Value) = True Then
                        'TOTAL FINAL
                        total = db1.Item(4, ar).Value
                    End If
                End If
            End If
            If db1.Item(5, ar).Value = "IVA1" Then
                bas1 = bas1 + total
            ElseIf db1.Item(5, ar).Value = "IVA2" Then
                Bas2 = Bas2 + total
            ElseIf db1.Item(5, ar).Value = "IVA3" Then
                Bas3 = Bas3 + total
            Else
                exento = exento + total
            End If

            ' Column 0 is added into the item count, and column 9 into the cost, whenever the cell
            ' is numeric.
            If IsNumeric(db1.Item(0, ar).Value) = True Then
                ctl = ctl + db1.Item(0, ar).Value
            End If

            If IsNumeric(db1.Item(9, ar).Value) = True Then
                costos = costos + db1.Item(9, ar).Value
            End If


            If db1.Item(12, ar).Value <> "" Or db1.Item(13, ar).Value <> "" Or db1.Item(14, ar).Value <> "" Then
                modMaster.ColorearLineas(db1, ar, Color.LightCoral)
            Else
                modMaster.ColorearLineas(db1, ar, Color.White)
            End If

        Next


        ' The subtotal is taken before the discount, so lblsub keeps showing the gross amount.
        subt = My_Formati((bas1 + Bas2 + Bas3 + exento), decRen, 0)

        ' lblprd holds a discount percent, and each bucket loses that share. For example, bas1 =
        ' 200 with co = 10 gives iva_sobrante(0) = 20, so bas1 becomes 180. Text that is not
        ' numeric in lblprd throws here.
        co = lblprd.Text
        ReDim iva_sobrante(4)
        iva_sobrante(0) = bas1 * co / 100
        iva_sobrante(1) = Bas2 * co / 100
        iva_sobrante(2) = Bas3 * co / 100
        iva_sobrante(3) = exento * co / 100
        bas1 = My_Formati((bas1 - iva_sobrante(0)), decRen, 0)
        Bas2 = My_Formati((Bas2 - iva_sobrante(1)), decRen, 0)
        Bas3 = My_Formati((Bas3 - iva_sobrante(2)), decRen, 0)
        exento = My_Formati((exento - iva_sobrante(3)), decRen, 0)

        ' The rate is a percent, so a rate of 16 gives 0.16 and a rate of 12.5 gives 0.125.
        bases1 = bas1 * Iva1 / 100
        bases2 = Bas2 * Iva2 / 100
        bases3 = Bas3 * Iva3 / 100
        ' _Bases adds the three taxable buckets after the discount, and _Iva adds their taxes.
        _Bases = My_Formati((bas1 + Bas2 + Bas3), decRen, 0)
        _Iva = My_Formati((bases1 + bases2 + bases3), decRen, 0)
        ' The fourth tax and the service charge are both worked out on taxable plus exempt after
        ' the discount.
        basesExento = My_Formati((_Bases + exento), decRen, 0)
        If modMaster.Iva4 > 0 Then
            chkotros.CheckState = CheckState.Checked
            ' Iva4 is formatted to "00.00" text and then converted back for the multiplication.
            ' For example, basesExento = 1000 with Iva4 = 3 gives 30.
            IVAS4 = My_Formati(((basesExento) * Format(Iva4, "00.00")) / 100, decRen, 0)
            lbliva4.Text = Iva4
        Else
            chkotros.CheckState = CheckState.Unchecked
            IVAS4 = 0
            lbliva4.Text = 0
        End If
        Label12.Text = "No Aplica"
        lbldescribeiva.Text = modMaster.IVApais.ToString & " Exonerado"
        ' For contributors the caption names one rate only when exactly one bucket carries tax.
        ' For example, bases2 > 0 with the other two at zero shows Iva2. Two or more taxed buckets
        ' show the mixed-rate caption. Non-contributors keep the exempt caption set above.
        If modMaster.IsContribuyente = True Then
            If bases1 = 0 And bases2 = 0 And bases3 = 0 Then
                Label12.Text = "No Aplica"
                lbldescribeiva.Text = modMaster.IVApais.ToString & " Exonerado"
            ElseIf bases1 > 0 And bases2 = 0 And bases3 = 0 Then
                Label12.Text = "Base Imp. " & modMaster.Iva1 & " % " & modMaster.Mone.ToString
                lbldescribeiva.Text = modMaster.IVApais.ToString & " " & modMaster.Iva1 & " %"
            ElseIf bases2 > 0 And bases1 = 0 And bases3 = 0 Then
                Label12.Text = "Base Imp. " & modMaster.Iva2 & " % " & modMaster.Mone.ToString
                lbldescribeiva.Text = modMaster.IVApais.ToString & " " & modMaster.Iva2 & " %"
            ElseIf bases3 > 0 And bases1 = 0 And bases2 = 0 Then
                Label12.Text = "Base Imp. " & modMaster.Iva3 & " % " & modMaster.Mone.ToString
                lbldescribeiva.Text = modMaster.IVApais.ToString & " " & modMaster.Iva3 & " %"
            Else
                Label12.Text = "Total Bases Imp. " & modMaster.Mone.ToString
                lbldescribeiva.Text = "Varias Tasas " & modMaster.IVApais.ToString & " %"
            End If
        End If

        ' The percent has to be read before the label is reset to 0 below, or the service charge
        ' would always be lost.
        v_ser = lblporser.Text


        chkservicio.CheckState = CheckState.Unchecked
        lblporser.Text = 0
        sercot = 0
        If v_ser > 0 Then
            chkservicio.CheckState = CheckState.Checked
            lblporser.Text = v_ser
            ' For example, basesExento = 500 with v_ser = 10 gives sercot = 50.
            sercot = basesExento * Format(CDbl(lblporser.Text), "00.00") / 100

        End If

        ' These labels get plain unformatted numbers, because NCREDITOLegal passes them on exactly
        ' as they are.
        lblb1.Text = bas1
        lblb2.Text = Bas2
        lblb3.Text = Bas3
        lblexento.Text = My_Formati(exento, decTot, 1)
        lblsub.Text = My_Formati(subt, decTot, 1)
        lbli1.Text = bases1
        lbli2.Text = bases2
        lbli3.Text = bases3
        lblbases.Text = My_Formati(_Bases, decTot, 1)
        lblIva1.Text = My_Formati(_Iva, decTot, 1)
        lblotroimp.Text = My_Formati(IVAS4, decTot, 1)
        lblprd.Text = My_Formati(co, decRen, 0)
        ' The discount label shows the sum of the four amounts taken off the buckets.
        lbldesc1.Text = My_Formati(iva_sobrante(0) + iva_sobrante(1) + iva_sobrante(2) + iva_sobrante(3), decRen, 1)
        lblserv1.Text = My_Formati(sercot, decRen, 1)
        lbltotalarticulos.Text = My_Formati(ctl, 3, 0)
        lblcosto.Text = My_Formati(costos, decRen, 0)
        ' Grand total = bases after discount + exempt + IVA + service + fourth tax.
        lbltotal.Text = My_Formati(_Bases + exento + _Iva + sercot + IVAS4, decTot, 1)
    End Sub

    Private Sub Emisiones_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Sets captions, resets the payment labels, then turns controls on or off by document type,
    ''' client lookup, payment condition and read-only state.
    ''' </summary>
    Private Sub Emisiones_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Label7.Text = "Sub Total " & modMaster.Mone.ToString
        ClearPagosNC()
        ClearParemtrosNC()
        Label12.Text = modMaster.IDpais.ToString
        Label5.Text = "Total " & modMaster.Mone.ToString
        ' The control-number selector is only enabled when it is required and Pfiscal is off.
        If modMaster.exigecontrolN = True And modMaster.Pfiscal = False Then
            cmbcontrol.Enabled = True
        Else
            cmbcontrol.Enabled = False
        End If
        If ltipo.Text <> "FCT" Then
            tlopciones.Enabled = False
            btnnota.Enabled = False
        End If

        ' The client is looked up by numeric id with op 0. When the id is 0 or not numeric, it is
        ' looked up by lblrif with op 1.
        Dim ii As Short = 0
        Dim bb As String = Val(lblidcliente.Text)
        If Val(lblidcliente.Text) = 0 Then
            ii = 1
            bb = lblrif.Text
        End If

        ' When the lookup fails, the three type labels get the entries at index 0.
        If Not PagosClienteAqui(bb, ii) Then
            lbljuridica.Text = esther.DevJuridicoSTR(0)
            lblidentifica.Text = esther.DevIdentificaSTR(0)
            lblcontribuye.Text = esther.DevContribuyeSTR(0)
        End If

        ' For cash documents the r1/r2 options are turned on and the tag is set to 20. Otherwise
        ' the tag is 0. EmisionesListo later receives this tag through Val.
        If lcondicion.Text = "CONTADO" Then
            r1.Enabled = True
            r2.Enabled = True
            lblpgoNC.Text = "No Definido"
            lblpgoNC.Tag = 20
        Else
            r1.Enabled = False
            r2.Enabled = False
            lblpgoNC.Tag = 0
            lblpgoNC.Text = esther.DevMedioPagoSTR(0)

        End If
        If modMaster.Pfiscal = True Then
            AnularDocumentoToolStripMenuItem.Enabled = False
        End If
        If modMaster.UsandoDfacture = True Then
            AnularDocumentoToolStripMenuItem.Enabled = False
            tlstatus.Visible = True
            ' A contingency invoice only offers the "Aplicar" action, and the option and reason
            ' menus are turned off.
            If ltipo.Text = "FCT" And lbluid.Text = "contingencia1" Then
                btnnota.Text = "Aplicar"
                tlopciones.Enabled = False
                tlmotivos.Enabled = False
            End If
        End If

        ' A flag of 1 makes the whole form read-only. This check comes last, so it overrides
        ' everything enabled above.
        If Val(lblcheckpos.Text) = 1 Then
            btnnota.Enabled = False
            tlopciones.Enabled = False
            tlmotivos.Enabled = False
            lblpgoNC.Text = "No Editable"
            cmbcontrol.Enabled = False
            Me.Text = "Documento Solo Lectura - Con Nota de Crédito o Anulación Aplicada"
        End If
    End Sub

    Sub ClearParemtrosNC()
        lbldet_especialNC.Text = ""
        lbldet_otrospagosNC.Text = ""
        lbldet_chequesNC.Text = ""

        lbldet_tdebitNC.Text = ""
        lbldet_tcreditNC.Text = ""
    End Sub
    ''' <summary>
    ''' Shows zero, formatted with decTot decimals, in every credit-note payment label.
    ''' </summary>
    Sub ClearPagosNC()
        lblcashNC.Text = My_Formati(0, decTot, 1)
        lbltdebitNC.Text = My_Formati(0, decTot, 1)
        lbltcreditNC.Text = My_Formati(0, decTot, 1)
        lblsaldofavNC.Text = My_Formati(0, decTot, 1)
        lblchequeNC.Text = My_Formati(0, decTot, 1)
        lblotrosNC.Text = My_Formati(0, decTot, 1)
        lblretenivaNC.Text = My_Formati(0, decTot, 1)
        lblretenislrNC.Text = My_Formati(0, decTot, 1)
        lblespecialNC.Text = My_Formati(0, decTot, 1)
    End Sub

    ''' <summary>
    ''' Returns True only when a client row was found and shown. An empty search value skips
    ''' everything and returns the Boolean default, False.
    ''' </summary>
    Friend Function PagosClienteAqui(ByVal bfind As String, ByVal op As Integer) As Boolean

        If bfind = "" Then
        Else
            ' Dots and hyphens are stripped before the lookup. For example, "J-12.345-6" becomes
            ' "J123456".
            bfind = Replace(Trim(bfind), ".", "")
            bfind = Replace(bfind, "-", "")
            'ubicar el cliente 
            Dim RtnConsultaCliente As String = ObtenerClienteDatos(bfind, op)

            Dim Rtn() As String
            Try

                If RtnConsultaCliente <> "" Then
                    ' The result is pipe-separated, and fields 0–5 and 9–11 are used. A reply with
                    ' fewer than 12 fields raises an index error, which the Catch turns into
                    ' False.
                    Rtn = Split(RtnConsultaCliente, "|")
                    lblidcliente.Text = Val(Rtn(0))
                    lblcliente.Text = Rtn(1)
                    lblrif.Text = Rtn(2)
                    lbldiri.Text = Rtn(3)
                    lbltele.Text = Rtn(4)
                    lblemail.Text = Rtn(5)
                    lbljuridica.Text = esther.DevJuridicoSTR(Val(Rtn(9)))
                    lblidentifica.Text = esther.DevIdentificaSTR(Val(Rtn(10)))
                    lblcontribuye.Text = esther.DevContribuyeSTR(Val(Rtn(11)))
                    PagosClienteAqui = True
                Else
                    PagosClienteAqui = False
                End If
            Catch ex As Exception
                PagosClienteAqui = False
            End Try
        End If
    End Function

    ''' <summary>
    ''' Checks that issuing is allowed, checks the email and printer, sends the document with the
    ''' label amounts, and then records it and closes the form.
    ''' </summary>
    Private Sub NCREDITOLegal()

        ' Issuing stops when prohibirfact is False.
        If prohibirfact = False Then
            MsgBox("¡La Facturación desde este equipo esta Deshabilitada!", MsgBoxStyle.Exclamation, "Configuración de Seguridad al facturar")
            Exit Sub
        End If

        If (MyCodeCountry = 32) Then

        ElseIf MyCodeCountry = 170 Then
            If modMaster.UsandoDfacture = True And lblemail.Text = "" Then
                MsgBox("¡El Cliente no tiene un correo válido para la facturación Digital!", MsgBoxStyle.Exclamation, "Sin correo especificado")

                Dim gg As Short = MsgBox("¿Desea continuar a pesar de la advertencia o No continuar y escribir un correo válido?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Si decide continuar se realizará una Documento en fisico")

                ' 7 is the No answer of a Yes/No message box. Choosing it unlocks the email box
                ' for typing and stops.
                If gg = 7 Then
                    lblemail.ReadOnly = False
                    lblemail.Focus()
                    Exit Sub
                End If

            End If

        ElseIf (MyCodeCountry = 862) Then

        End If

        Dim Pos As Boolean = False


        ' In Visual Basic an empty string also compares equal to Nothing. The local configuration
        ' is loaded once, and if the printer is still empty the process stops.
        If ImpFact.ToString = Nothing Then
            CONF_LOCAL_open()
            If ImpFact.ToString = Nothing Then
                MsgBox("¡No se ha detectado impresora para facturar!", MsgBoxStyle.Critical, "Facturación")
                Exit Sub
            End If
        End If

        ' The screen stays locked until the form closes. It is only unlocked here when the service
        ' call fails.
        Call BloquearPantalla(True, 1)

        ' Pipe-separated amount and tag pairs for each payment type, in the order the service
        ' reads them. Some slots hold a fixed 0 and "" pair.
        Dim gstr As String = CDbl(lblcashNC.Text) & "|" & "" & "|" & lbltdebitNC.Text & "|" & lbltdebitNC.Tag & "|" & lbltcreditNC.Text & "|" & lbltcreditNC.Tag & "|" & 0 & "|" & "" & "|" & 0 & "|" & "" & "|" & lblchequeNC.Text & "|" & lblchequeNC.Tag & "|" & lblotrosNC.Text & "|" & lblotrosNC.Tag & "|" & lblsaldofavNC.Text & "|" & lblsaldofavNC.Tag & "|" & lblretenivaNC.Text & "|" & lblretenivaNC.Tag & "|" & lblretenislrNC.Text & "|" & lblretenislrNC.Tag & "|" & 0 & "|" & "" & "|" & lblespecialNC.Text & "|" & lblespecialNC.Tag
        ' Totals and bases come from the label texts that autosumaEmisiones filled, and CDbl fails
        ' on text that is not numeric.
        If StarInvoiceService(1, Pos, ImpFact.ToString, (0), tipoFact.ToString, (lblpgoNC.Text), db1, CDbl(lblsub.Text), CDbl(lbltotal.Text), lblprd.Text, lbldesc1.Text, (lblporser.Text), lblserv1.Text, False, lblcliente.Text.ToUpper.Trim, lblrif.Text.ToUpper.Trim, lbldiri.Text.ToUpper.Trim, lbltele.Text.ToUpper.Trim, lblemail.Text.ToLower.Trim, lblcontribuye.Text.Trim, lbljuridica.Text.Trim, lblidentifica.Text.Trim, lfecha.Text, lvence.Text, lhora.Text, lblvendedor.Text, "", "", gstr.Trim, CDbl(lbltotal.Text), lbltipo.Text & " " & lbltable.Text, 0, lblb1.Text, lblb2.Text, lblb3.Text, 0.0, lblexento.Text, lbli1.Text, lbli2.Text, lbli3.Text, lblotroimp.Text, Mone.ToString, 0, 0, "", "", lbluid.Text, ldoc.Text, lfecha.Text, lserial.Text, motivoNota, False) Then
            ' Gaveta(0) is only called after the service reports success.
            Gaveta(0)

        Else
            MsgBox("¡Ocurrio un error al facturar!", MsgBoxStyle.Critical, "Error al imprimir factura")
            Call BloquearPantalla(False, 0)
            Exit Sub
        End If

        Dim oss As String
        oss = lbltdebitNC.Tag & " " & lbltcreditNC.Tag & " " & lblchequeNC.Tag & " " & lblotrosNC.Tag
        ' The record is always saved with the condition "CONTADO", whatever lcondicion shows, and
        ' gets the payment tag that Emisiones_Load set.
        EmisionesListo(db1, "CONTADO", lfecha.Text, lblvendedor.Text, oss, Val(lblpgoNC.Tag))
        Me.Close()
        Me.Dispose()
    End Sub

End Class
