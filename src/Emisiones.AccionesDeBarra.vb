Partial Public Class Emisiones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Procesar: issues the credit note of the document shown (NCREDITOLegal). On a pre-printed
    ''' free form its control number is taken first, as Pagos takes it for the invoice.
    ''' </summary>
    Private Sub btnnota_Click(sender As System.Object, e As System.EventArgs) Handles btnnota.Click
        If exigecontrolN = True And Pfiscal = False Then
            If cmbcontrol.Text = Nothing Then
                MsgBox("¡Debe especificar el Numero de Control de la Forma Libre!" + vbCrLf + "Ejemplo: (00-000123)", MsgBoxStyle.Exclamation, "Numero de control Preimpreso")
                cmbcontrol.Focus()
                Exit Sub
            End If
            NControlft = Replace(Trim(cmbcontrol.Text), "'", "")
        End If
        NCREDITOLegal()
    End Sub

    Private Sub cmbcontrol_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbcontrol.KeyPress
        ' The control number of the pre-printed form takes digits and a hyphen, as in 00-000123.
        Select Case e.KeyChar
            Case "0"c To "9"c, ChrW(Keys.Back), ChrW(Keys.Enter), "-"c
            Case Else
                e.KeyChar = ChrW(0)
        End Select
    End Sub

    ''' <summary>
    ''' Reintegro: the whole credit note goes to the customer's balance in favour (r1) or is paid
    ''' back in cash (r2); btnpagos then shows the refund.
    ''' </summary>
    Private Sub r1_Click(sender As System.Object, e As System.EventArgs) Handles r1.Click, r2.Click
        ClearPagosNC()
        ClearParemtrosNC()
        lblpgoNC.Tag = If(sender Is r1, 7, 1)
        lblpgoNC.Text = esther.DevMedioPagoSTR(lblpgoNC.Tag)
        If sender Is r1 Then lblsaldofavNC.Text = lbltotal.Text Else lblcashNC.Text = lbltotal.Text
        btnpagos.Enabled = True
    End Sub

    ''' <summary>
    ''' Motivo: the reason the credit note states, as the electronic invoice numbers it: 1 return
    ''' of goods, 3 total rebate, 4 total discount, 6 others.
    ''' </summary>
    Private Sub tldev_Click(sender As System.Object, e As System.EventArgs) Handles tldev.Click, tlrebtot.Click, tldestot.Click, tlotros.Click
        For Each m As ToolStripMenuItem In tlmotivos.DropDownItems
            m.Checked = m Is sender
        Next
        motivoNota = {1, 3, 4, 6}(tlmotivos.DropDownItems.IndexOf(sender))
    End Sub

    Private Sub btnpagos_Click(sender As System.Object, e As System.EventArgs) Handles btnpagos.Click
        VerMedios("Reintegro de la Nota de Crédito", {0, CDbl(lblcashNC.Text), CDbl(lbltdebitNC.Text), CDbl(lbltcreditNC.Text), CDbl(lblotrosNC.Text), CDbl(lblespecialNC.Text), CDbl(lblchequeNC.Text), CDbl(lblsaldofavNC.Text), CDbl(lblretenivaNC.Text), CDbl(lblretenislrNC.Text)},
                  {"", "", lbldet_tdebitNC.Text, lbldet_tcreditNC.Text, lbldet_otrospagosNC.Text, lbldet_especialNC.Text, lbldet_chequesNC.Text, "", "", ""})
    End Sub

    ''' <summary>
    ''' Ver Medios: how the document was paid, as PayProtocolDetails_open left it; a credit sale
    ''' shows only its total.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        VerMedios("Medios de Pago - " & ltipo.Text & " " & ldoc.Text, {If(lcondicion.Text = "CREDITO", CDbl(lbltotal.Text), 0), CDbl(lblcash.Text), CDbl(lbltdebit.Text), CDbl(lbltcredit.Text), CDbl(lblotros.Text), CDbl(lblespecial.Text), CDbl(lblcheque.Text), CDbl(lblsaldofav.Text), CDbl(lblreteniva.Text), CDbl(lblretenislr.Text)},
                  {"", "", lbldet_tdebit.Text, lbldet_tcredit.Text, lbldet_otrospagos.Text, lbldet_especial.Text, lbldet_cheques.Text, "", "", ""})
    End Sub

    Private Sub VerMedios(ByVal titulo As String, ByVal montos() As Double, ByVal detalles() As String)
        If RepFPagos.PrepararEspacio(titulo, montos, detalles) Then RepFPagos.ShowDialog()
    End Sub

    ''' <summary>
    ''' Imprimir: the document again, with its own number, on the station's invoice printer.
    ''' </summary>
    Private Sub ToolStripButton6_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton6.Click
        If ImpFact.ToString = Nothing Then MsgBox("¡No se ha detectado impresora para facturar!", MsgBoxStyle.Critical, "Facturación") : Exit Sub
        Dim gstr As String = Join({lblcash.Text, "", lbltdebit.Text, "", lbltcredit.Text, "", "0", "", "0", "", lblcheque.Text, "", lblotros.Text, "", lblsaldofav.Text, "", lblreteniva.Text, "", lblretenislr.Text, "", "0", "", lblespecial.Text, ""}, "|")
        If Not StarInvoiceService(Math.Max(0, Array.IndexOf({"FCT", "NCD", "NDB"}, ltipo.Text)), False, ImpFact.ToString, ldoc.Text, tipoFact.ToString, lcondicion.Text, db1, CDbl(lblsub.Text), CDbl(lbltotal.Text), lblprd.Text, lbldesc1.Text, lblporser.Text, lblserv1.Text, lcondicion.Text = "CREDITO", lblcliente.Text, lblrif.Text, lbldiri.Text, lbltele.Text, lblemail.Text, lblcontribuye.Text, lbljuridica.Text, lblidentifica.Text, lfecha.Text, lvence.Text, lhora.Text, lblvendedor.Text, "", "", gstr, CDbl(lbltotal.Text), lbltipo.Text & " " & lbltable.Text, Val(lblpedido.Text), lblb1.Text, lblb2.Text, lblb3.Text, 0.0, lblexento.Text, lbli1.Text, lbli2.Text, lbli3.Text, lblotroimp.Text, Mone.ToString, 0, 0, "", "", lbluid.Text, lafec.Text, ldateafec.Text, lserial.Text, motivoNota, False) Then
            MsgBox("¡Ocurrio un error al imprimir el documento!", MsgBoxStyle.Critical, "Error al imprimir")
        End If
    End Sub

    ''' <summary>
    ''' Descargar en PDF / XML: the document as a file in Clientes, named as the virtual printers
    ''' name it (FCT12.pdf); with the digital invoice, the file the service holds.
    ''' </summary>
    Private Sub tlpdf_Click(sender As System.Object, e As System.EventArgs) Handles tlpdf.Click, tlxml.Click
        Dim ext As String = If(sender Is tlpdf, "pdf", "xml")
        If DocumentoArchivo(RGlobaL & Empfolder & "Clientes\" & ltipo.Text & ldoc.Text & "." & ext, ext) Then
            MsgBox("Documento " & UCase(ext) & " Satisfactorio en Ruta (" & Microsoft.VisualBasic.Left(RGlobaL & Empfolder & "Clientes\", 40) & "...)", MsgBoxStyle.Information, "Documento satisfactorio")
        End If
    End Sub

    Friend Function DocumentoArchivo(ByVal archivo As String, ByVal ext As String) As Boolean
        If UsandoDfacture Then Return New DfactureCOL().Descarga_Documento(archivo, ltipo.Text, ldoc.Text, If(ext = "pdf", 0, 1))
        Dim eltip As Integer = Array.IndexOf({"FCT", "NCD", "NDB"}, ltipo.Text)
        If ext = "xml" Then Return New Xml_docs().XmlDocFiscal(archivo, ldoc.Text, lctrl.Text, eltip, db1, CDbl(lblsub.Text), CDbl(lbltotal.Text), CDbl(lblprd.Text), CDbl(lbldesc1.Text), CDbl(lblporser.Text), CDbl(lblserv1.Text), lcondicion.Text = "CREDITO", lblcliente.Text, lblrif.Text, lbldiri.Text, lbltele.Text, lfecha.Text, lvence.Text, lblvendedor.Text, "", "", "", CDbl(lbltotal.Text), lextras.Text, Val(lblpedido.Text), CDbl(lblb1.Text), CDbl(lblb2.Text), CDbl(lblb3.Text), CDbl(lblexento.Text), CDbl(lbli1.Text), CDbl(lbli2.Text), CDbl(lbli3.Text), CDbl(lblotroimp.Text), Mone.ToString, 0, 0, lafec.Text, ldateafec.Text)
        Return New dPdf().PDFDocFiscal(archivo, ldoc.Text, lctrl.Text, eltip, db1, CDbl(lblsub.Text), CDbl(lbltotal.Text), CDbl(lblprd.Text), CDbl(lbldesc1.Text), CDbl(lblporser.Text), CDbl(lblserv1.Text), lcondicion.Text = "CREDITO", lblcliente.Text, lblrif.Text, lbldiri.Text, lbltele.Text, lfecha.Text, lvence.Text, lblvendedor.Text, "", "", "", CDbl(lbltotal.Text), lextras.Text, Val(lblpedido.Text), CDbl(lblb1.Text), CDbl(lblb2.Text), CDbl(lblb3.Text), CDbl(lblexento.Text), CDbl(lbli1.Text), CDbl(lbli2.Text), CDbl(lbli3.Text), CDbl(lblotroimp.Text), Mone.ToString, 0, 0, lafec.Text, ldateafec.Text)
    End Function

    ''' <summary>
    ''' Enviar: the document as PDF attached to an e-mail to the customer; with the digital
    ''' invoice, the service sends it.
    ''' </summary>
    Private Sub ToolStripButton7_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton7.Click
        If UsandoDfacture Then Call New DfactureCOL().EnviarCorreoCON(ldoc.Text, ltipo.Text, lblemail.Text) : Exit Sub
        Dim archivo As String = RLocaL & ltipo.Text & ldoc.Text & ".pdf"
        If Not DocumentoArchivo(archivo, "pdf") Then MsgBox("Imposible enviar este archivo", MsgBoxStyle.Exclamation, "Error de Datos") : Exit Sub
        If Not lblemail.Text = Nothing Then enviarcorreo.txtrecip.Text = lblemail.Text
        enviarcorreo.TextBox1.Text = ltipo.Text & " " & ldoc.Text & " - " & NombreEmpresa.ToString
        enviarcorreo.TextBox2.Text = archivo
        enviarcorreo.TextBox3.Text = "Apreciado Cliente " & lblcliente.Text & vbNewLine & NombreEmpresa.ToString & vbNewLine & RifEmpresa.ToString & vbNewLine & TelEmpresa.ToString
        enviarcorreo.txtrecip.Focus()
        enviarcorreo.ShowDialog()
    End Sub

    Private Sub tlstatus_Click(sender As System.Object, e As System.EventArgs) Handles tlstatus.Click
        Call New DfactureCOL().EstadoDocumento(ldoc.Text, ltipo.Text)
    End Sub

End Class
