Partial Public Class ventas
    Inherits System.Windows.Forms.Form

    'Botones de la barra: cada uno pasa a su opción del menú, donde quedan los controles.
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        FacturarToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        ReservarLugarToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        CambiarLugarToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        UnirOFusionarAOtraMesaBarraToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        ProductoExtraToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        ToolStripMenuItem1.PerformClick()
    End Sub

    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        mnubuscarlista.PerformClick()
    End Sub

    Private Sub tlprefac_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlprefac.Click
        PrefacturaToolStripMenuItem.PerformClick()
    End Sub

    Private Sub cmdprecio2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdprecio2.Click
        EstablecerPrecio2ToolStripMenuItem.PerformClick()
    End Sub

    Private Sub tlquitartodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlquitartodo.Click
        QuitarTodosLosProductosToolStripMenuItem.PerformClick()
    End Sub

    Private Sub MostrarHiperTablaDeProductosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MostrarHiperTablaDeProductosToolStripMenuItem.Click
        btntabla.PerformClick()
    End Sub

    Private Sub mnubuscardeparta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnubuscardeparta.Click
        btndeparta.PerformClick()
    End Sub

    Private Sub btntabla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btntabla.Click
        If inEdit = True Then Exit Sub
        ' Htabla puts it back to "HTable" when it closes.
        btntabla.Text = "OTable"
        Htabla.ShowDialog()
    End Sub

    Private Sub btndeparta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndeparta.Click
        If inEdit = True Then Exit Sub
        btndeparta.Text = "ODepart"
        MOstrarSoloDepart()
    End Sub

    Private Sub mnubuscarlista_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnubuscarlista.Click
        Busqueda.lblllamada.Text = "General"
        Busqueda.TextBox1.Focus()
        Busqueda.ShowDialog()
        txtsearch.Focus()
    End Sub

    Private Sub txtsearch_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtsearch.LostFocus
        txtsearch.BackColor = Color.White
    End Sub

    Private Sub txtcant_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcant.LostFocus
        txtcant.BackColor = Color.White
    End Sub

    Private Sub cmbprecio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbprecio.GotFocus
        ' The keypad writes the price while elan is 1.
        elan = 1
        If cmbprecio.Enabled Then cmbprecio.BackColor = Color.LightGreen
    End Sub

    Private Sub cmbprecio_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbprecio.LostFocus
        cmbprecio.BackColor = Color.White
    End Sub

    Private Sub cmbprecio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbprecio.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            If Not IsNumeric(cmbprecio.Text) Then cmbprecio.Text = 0
            txtcant.Focus()
            Exit Sub
        End If
        ' Typing a price of one's own needs the permission to edit prices by hand, asked once.
        If editandoPrecio = False Then
            HRespA = False
            Seguro(15, "")
            editandoPrecio = HRespA
            If editandoPrecio = False Then e.KeyChar = ChrW(0)
        End If
    End Sub

    Private Sub EstablecerPrecio2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EstablecerPrecio2ToolStripMenuItem.Click
        If lblfind.Text = "" Or iPrecio2 <= 0 Then Exit Sub
        HRespA = False
        Seguro(16, "")
        If HRespA = False Then Exit Sub
        cmbprecio.Text = iPrecio2
        txtcant.Focus()
    End Sub

    Private Sub EscogerCantidadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EscogerCantidadToolStripMenuItem.Click, ModoBalanzaToolStripMenuItem.Click, PredefinirPagosMultiplesToolStripMenuItem.Click
        CType(sender, ToolStripMenuItem).Checked = Not CType(sender, ToolStripMenuItem).Checked
    End Sub

    Private Sub CambiarMesoneroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CambiarMesoneroToolStripMenuItem.Click
        lblmesname.Text = ""
    End Sub

    Private Sub DefinirNombreOTituloDeMesaBarraToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefinirNombreOTituloDeMesaBarraToolStripMenuItem.Click
        If lbltipo.Text <> "Mesa" And lbltipo.Text <> "Barra" Then Exit Sub
        Delivery.Tag = lblmesname.Tag
        Delivery.Hacer(2)
        Delivery.ShowDialog()
    End Sub

    Private Sub tldelivery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tldelivery.Click
        If lbltipo.Text <> "Delivery" Then Exit Sub
        ' A delivery already invoiced opens locked, to confirm its dispatch.
        Delivery.Tag = lblmesname.Tag
        Delivery.Hacer(If(Isdelivery, 1, 0))
        Delivery.ShowDialog()
    End Sub

    ''' <summary>
    ''' Moves the whole account to another Mesa or Barra of the same kind, joining it with what that
    ''' place already holds.
    ''' </summary>
    Private Sub CambiarLugarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CambiarLugarToolStripMenuItem.Click, UnirOFusionarAOtraMesaBarraToolStripMenuItem.Click
        If inEdit = True Or (lbltipo.Text <> "Mesa" And lbltipo.Text <> "Barra") Then Exit Sub
        HRespA = False
        Seguro(44, "")
        If HRespA = False Then Exit Sub
        Dim destino As Integer = Val(InputBox("Número de " & lbltipo.Text & " de destino:", CType(sender, ToolStripMenuItem).Text))
        If destino < 1 Or destino = Val(lbltable.Text) Then Exit Sub
        Fuscionar(lbltipo.Text, CStr(destino))
    End Sub

    Private Sub ProductoExtraToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProductoExtraToolStripMenuItem.Click
        If inEdit = True Or Isdelivery = True Then Exit Sub
        Dim f5describe As String = Replace(Strings.Left(InputBox("Descripción del Producto Extra:", "Producto Extra"), 50), "'", "")
        If f5describe = "" Then Exit Sub
        Dim f5precio As String = InputBox("Precio en " & Mone.ToString & ":", "Producto Extra")
        If Not IsNumeric(f5precio) OrElse CDbl(f5precio) <= 0 Then Exit Sub
        add_F5(1, f5describe, CDbl(f5precio), "IVA1", 0)
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        If inEdit = True Or dbcuenta.RowCount = 0 Then Exit Sub
        EstructurarComanda(True)
        ' Reloads the account, so the lines just sent stay marked as sent.
        AbrirCuentaV(False, Strings.Left(lbltipo.Text, 1), Val(lbltable.Text), Val(lblcuenta.Text) - 1)
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Seguro(25, "")
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        Try
            Shell("Calc.exe")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PrefacturaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrefacturaToolStripMenuItem.Click
        If inEdit = True Or dbcuenta.RowCount = 0 Then Exit Sub
        If IMPPrefactura.ToString = vbNullString Then
            MsgBox("¡No se ha detectado impresora para Pre-Facturas!", vbCritical, "Pre-Facturación")
            Exit Sub
        End If
        HRespA = False
        Seguro(51, "")
        If HRespA = False Then Exit Sub
        Dim hecho As Boolean
        If Pfiscal = True And IMPPrefactura.ToString = "Usar Impresora Fiscal" Then
            hecho = New fiscales().SET_PreFactura(ImpFact.ToString, lbltipo.Text & " " & lbltable.Text, dbcuenta, CDbl(lblsub.Text), CDbl(lblbases.Text), CDbl(lblexento.Text), CDbl(lblIva1.Text), CDbl(lbltotalVenta.Text), CDbl(lblporser.Text), CDbl(lblserv1.Text), CDbl(lblotroimp.Text), main.lblfecaja.Text)
        Else
            hecho = New Facturacion().PreFactura(IMPPrefactura.ToString, lbltipo.Text & " " & lbltable.Text, dbcuenta, CDbl(lblsub.Text), CDbl(lblbases.Text), CDbl(lblexento.Text), CDbl(lblIva1.Text), CDbl(lbltotalVenta.Text), CDbl(lblporser.Text), CDbl(lblserv1.Text), CDbl(lblprd.Text), CDbl(lbldesc1.Text), CDbl(lblotroimp.Text), main.lblfecaja.Text, False)
        End If
        If hecho = False Then MsgBox("¡No se pudo realizar la Impresión!", vbExclamation, "Pre-Facturación")
    End Sub

    Private Sub dbcuenta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dbcuenta.Click
        If dbcuenta.CurrentRow IsNot Nothing Then slrow = dbcuenta.CurrentRow.Index
    End Sub

    Private Sub dbcuenta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dbcuenta.KeyDown
        If e.KeyCode = Keys.Delete Then tlquitar1.PerformClick()
    End Sub

    Private Sub tlmsgkit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlmsgkit.Click
        If inEdit = True Or dbcuenta.CurrentRow Is Nothing Then Exit Sub
        slrow = dbcuenta.CurrentRow.Index
        ' Column 15 is the note that the comanda carries to the kitchen.
        dbcuenta.Item(15, slrow).Value = Replace(Strings.Left(InputBox("Mensaje para la Cocina:", "Mensaje a Cocina", CStr(dbcuenta.Item(15, slrow).Value)), 60), "|", "")
        GuardarDatosMesas(Val(lbltable.Text), Val(lblcuenta.Text) - 1)
    End Sub

    Private Sub tlcontorno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlcontorno.Click
        If inEdit = True Or Isdelivery = True Or dbcuenta.CurrentRow Is Nothing Then Exit Sub
        slrow = dbcuenta.CurrentRow.Index
        lblcontorno.Text = ""
        contornosI.Tag = "4"
        contornosI.ShowDialog()
        Dim cont As String() = Split(TraerComTorno(lblcontorno.Text) & "||", "|")
        If cont(0) = "" Then Exit Sub
        ' The side dish goes in the first free side-dish column (12 to 14) of the line.
        For c As Integer = 12 To 14
            If CStr(dbcuenta.Item(c, slrow).Value) = "" Then
                If AplicarCont(lblcontorno.Text & "|" & cont(0) & "|" & cont(1) & "|1|", dbcuenta.Item(0, slrow).Value) Then
                    dbcuenta.Item(c, slrow).Value = lblcontorno.Text & "|" & cont(0) & "|" & cont(1) & "|1|"
                    GuardarDatosMesas(Val(lbltable.Text), Val(lblcuenta.Text) - 1)
                End If
                Exit Sub
            End If
        Next
    End Sub

    Private Sub tlquitar1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlquitar1.Click
        If inEdit = True Or Isdelivery = True Or dbcuenta.CurrentRow Is Nothing Then Exit Sub
        slrow = dbcuenta.CurrentRow.Index
        QuantRemove.Text = "Quitar uno o varios productos"
        QuantRemove.lblmax.Text = dbcuenta.Item(0, slrow).Value
        QuantRemove.lbltipouni.Text = dbcuenta.Item(6, slrow).Value
        QuantRemove.txtcant.Text = dbcuenta.Item(0, slrow).Value
        QuantRemove.ShowDialog()
    End Sub

    Private Sub QuitarTodosLosProductosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuitarTodosLosProductosToolStripMenuItem.Click
        If inEdit = True Or Isdelivery = True Or dbcuenta.RowCount = 0 Then Exit Sub
        If MsgBox("¿Desea quitar todos los productos de esta cuenta?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Quitar Todos los Productos") = vbNo Then Exit Sub
        For r As Integer = dbcuenta.RowCount - 1 To 0 Step -1
            slrow = r
            DevolverUno(CDbl(dbcuenta.Item(0, r).Value))
        Next
    End Sub

    Private Sub tlmov1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlmov1.Click, tlmov2.Click, tlmov3.Click, tlmov4.Click, tlmov5.Click, tlmov6.Click, tlmov7.Click, tlmov8.Click, tlmov9.Click, tlmov10.Click
        If inEdit = True Or Isdelivery = True Or dbcuenta.CurrentRow Is Nothing Then Exit Sub
        Dim destino As Integer = Val(Mid(CType(sender, ToolStripMenuItem).Name, 6))
        If destino = Val(lblcuenta.Text) Then Exit Sub
        slrow = dbcuenta.CurrentRow.Index
        ' lblmax.Tag carries the line moved, lbltipouni.Tag the account to move it to.
        QuantRemove.Text = "Mover uno o varios productos"
        QuantRemove.lblmax.Text = dbcuenta.Item(0, slrow).Value
        QuantRemove.lblmax.Tag = slrow
        QuantRemove.lbltipouni.Text = dbcuenta.Item(6, slrow).Value
        QuantRemove.lbltipouni.Tag = destino
        QuantRemove.txtcant.Text = dbcuenta.Item(0, slrow).Value
        QuantRemove.ShowDialog()
    End Sub

    Private Sub tlct1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlct1.Click, tlct2.Click, tlct3.Click, tlct4.Click, tlct5.Click, tlct6.Click, tlct7.Click, tlct8.Click, tlct9.Click, tlct10.Click
        CambiarCuenta(Val(Mid(CType(sender, ToolStripMenuItem).Name, 5)))
    End Sub

    Private Sub tlfirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlfirst.Click
        CambiarCuenta(1)
    End Sub

    Private Sub tlnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlnext.Click
        If Val(lblcuenta.Text) < 10 Then CambiarCuenta(Val(lblcuenta.Text) + 1)
    End Sub

    ''' <summary>
    ''' Saves the account on screen and opens account ncuenta (1 to 10) of the same place.
    ''' </summary>
    Private Sub CambiarCuenta(ByVal ncuenta As Integer)
        If inEdit = True Or ncuenta = Val(lblcuenta.Text) Then Exit Sub
        GuardarDatosMesas(Val(lbltable.Text), Val(lblcuenta.Text) - 1)
        lblcuenta.Text = ncuenta
        AbrirCuentaV(False, Strings.Left(lbltipo.Text, 1), Val(lbltable.Text), ncuenta - 1)
        txtsearch.Focus()
    End Sub

    Private Sub ConfigurarTablaDeAccesoRapidoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfigurarTablaDeAccesoRapidoToolStripMenuItem.Click
        If inEdit = True Then Exit Sub
        HRespA = False
        Seguro(13, "")
        If HRespA = False Then Exit Sub
        ' While editing, a click on a button picks its product and its menu moves or clears it; the
        ' table is stored when the form closes.
        inEdit = True
        For Each boton As Control In tl1.Controls : boton.ContextMenuStrip = cmove : Next
        For Each boton As Control In tl2.Controls : boton.ContextMenuStrip = cmove : Next
        lbladd.Text = "Editando la Tabla de Acceso Rápido"
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        If cmove.SourceControl Is Nothing OrElse cmove.SourceControl.Text = "" Then Exit Sub
        ' The next button clicked receives this one's product; whe1 tells which table it came from.
        detch = 1
        Lacostra = cmove.SourceControl.Tag
        whe1 = If(cmove.SourceControl.Parent Is tl2, 1, 0)
        lbltablecontrolA.Text = cmove.SourceControl.Text
        lbltablecontrolB.Text = cmove.SourceControl.Text
    End Sub

    Private Sub QuitarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuitarToolStripMenuItem.Click
        If cmove.SourceControl IsNot Nothing Then cmove.SourceControl.Text = ""
    End Sub

End Class
