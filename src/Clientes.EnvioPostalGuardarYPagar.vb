Partial Public Class Clientes
    Inherits System.Windows.Forms.Form

    '------------------ seleccion de datos (db --------------

    Private Sub dbg1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dbg1.KeyDown

        If dbg1.Rows.Count < 1 Then Exit Sub

        slrow1 = dbg1.CurrentRow.Index

    End Sub
    Private Sub proceder()
        If dbg1.Rows.Count < 1 Then Exit Sub

        If dbg1.Item(1, slrow1).Value = "FCT" Then
            If MostrarMyDoducumento(dbg1.Item(2, slrow1).Value, "FCT", dbg1.Item(0, slrow1).Value, False) = True Then

                Emisiones.ShowDialog()
            Else
                MsgBox("¡Imposible mostrar la Factura seleccionada!", MsgBoxStyle.Exclamation, "Datos no encontrados")
            End If
        ElseIf dbg1.Item(1, slrow1).Value = "NCD" Then
            If MostrarMyDoducumento(dbg1.Item(2, slrow1).Value, "NCD", dbg1.Item(0, slrow1).Value, False) = True Then

                Emisiones.ShowDialog()
            Else
                MsgBox("¡Imposible mostrar la Nota de Credito selecionada!", MsgBoxStyle.Exclamation, "Datos no encontrados")
            End If
        ElseIf dbg1.Item(1, slrow1).Value = "NDB" Then
            If MostrarMyDoducumento(dbg1.Item(2, slrow1).Value, "NDB", dbg1.Item(0, slrow1).Value, False) = True Then

                Emisiones.ShowDialog()
            Else
                MsgBox("¡Imposible mostrar la Nota de Debito selecionada!", MsgBoxStyle.Exclamation, "Datos no encontrados")
            End If
        Else
            MsgBox("¡No se puede mostrar este tipo de documentos!", MsgBoxStyle.Exclamation, "Datos no encontrados")
        End If
    End Sub

    Private Sub ValidarInformaciónAnteElFiscoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ValidarInformaciónAnteElFiscoToolStripMenuItem.Click
        If cmdsalvar.Enabled = False Then Exit Sub
        Dim elbus As String
        If MyCodeCountry = 862 Then

            elbus = ConsultarSeniat(txtrif.Text)
            If elbus <> "" Then
                txtnombre.Text = elbus
            End If

        End If

    End Sub

    Private Sub CrearHojaDeEnvioPostalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CrearHojaDeEnvioPostalToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then Exit Sub

        If Val(lblidcl.Text) = 0 Then Exit Sub
        page1 = 1
        ItemsImpresos = 0
        ImprimirOrdenes(3)
    End Sub

    Private Sub ImprimePostal(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim fuente12B As New System.Drawing.Font("Arial", 12, FontStyle.Bold)
        Dim fuente8B As New System.Drawing.Font("Arial", 8, FontStyle.Bold)

        Dim marginY As Single = ev.MarginBounds.Top - 70
        Dim marginX As Single = ev.MarginBounds.Left - 70
        Dim rect1 As Rectangle

        Dim drawFormat As New StringFormat()
        Dim drawFormatC As New StringFormat(StringFormatFlags.NoClip)

        drawFormatC.Alignment = StringAlignment.Center
        drawFormat.Alignment = StringAlignment.Far
        fuente8B.Dispose()
        fuente8B = New Font("Arial", 24, FontStyle.Bold)

        marginY = 40
        marginX = 60

        ev.Graphics.DrawString("ENTREGA / DESPACHO ", fuente8B, System.Drawing.Brushes.Black, 20, marginY)
        marginY = marginY + fuente8B.GetHeight(ev.Graphics) + 5

        fuente8B.Dispose()
        fuente8B = New Font("Arial", 16, FontStyle.Bold)

        ev.Graphics.DrawString("ENVIA: ", fuente8B, System.Drawing.Brushes.Black, 20, marginY)
        marginY = marginY + fuente8B.GetHeight(ev.Graphics) + 5

        fuente8B.Dispose()
        fuente8B = New Font("Arial", 12, FontStyle.Regular)

        ev.Graphics.DrawString(NombreEmpresa.ToString + " " + RifEmpresa.ToString, fuente8B, System.Drawing.Brushes.Black, marginX, marginY)
        marginY = marginY + fuente8B.GetHeight(ev.Graphics) + 2

        ev.Graphics.DrawString("Telefono: " + TelEmpresa.ToString, fuente8B, System.Drawing.Brushes.Black, 60, marginY)
        marginY = marginY + fuente8B.GetHeight(ev.Graphics) + 5

        rect1 = New Rectangle(marginX, marginY, ev.MarginBounds.Width, fuente8B.GetHeight(ev.Graphics) * 3)
        ev.Graphics.DrawString(DirEmpresa.ToString, fuente8B, System.Drawing.Brushes.Black, rect1)

        marginY = marginY + (fuente8B.GetHeight(ev.Graphics) * 3) + 2
        fuente8B.Dispose()
        fuente8B = New Font("Arial", 16, FontStyle.Bold)

        ev.Graphics.DrawString("RECIBE: ", fuente8B, System.Drawing.Brushes.Black, 20, marginY)
        marginY = marginY + fuente8B.GetHeight(ev.Graphics) + 5


        fuente8B.Dispose()
        fuente8B = New Font("Arial", 12, FontStyle.Regular)

        ev.Graphics.DrawString(txtnombre.Text.ToUpper + ", " + txtrif.Text, fuente8B, System.Drawing.Brushes.Black, marginX, marginY)
        marginY = marginY + fuente8B.GetHeight(ev.Graphics) + 2

        ev.Graphics.DrawString("Atención:" + txtobserva.Text, fuente8B, System.Drawing.Brushes.Black, marginX, marginY)
        marginY = marginY + fuente8B.GetHeight(ev.Graphics) + 2

        ev.Graphics.DrawString("Telefono: " + txttel.Text, fuente8B, System.Drawing.Brushes.Black, marginX, marginY)
        marginY = marginY + fuente8B.GetHeight(ev.Graphics) + 2


        ev.Graphics.DrawString("Correo / Email: " + txtemail.Text, fuente8B, System.Drawing.Brushes.Black, marginX, marginY)
        marginY = marginY + fuente8B.GetHeight(ev.Graphics) + 5

        ev.Graphics.DrawString("Direción de Entrega / Despacho:", fuente8B, System.Drawing.Brushes.Black, marginX, marginY)
        marginY = marginY + fuente8B.GetHeight(ev.Graphics) + 2
        rect1 = New Rectangle(marginX, marginY, ev.MarginBounds.Width, fuente8B.GetHeight(ev.Graphics) * 3)
        ev.Graphics.DrawString(txtdir.Text, fuente8B, System.Drawing.Brushes.Black, rect1)
        fuente12B.Dispose()
        fuente8B.Dispose()
        drawFormat.Dispose()
        drawFormatC.Dispose()


        ev.HasMorePages = False

    End Sub

    Private Sub ImprimeReferencia(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim fuente12B As New System.Drawing.Font("Arial", 12, FontStyle.Bold)
        Dim fuente8B As New System.Drawing.Font("Arial", 8, FontStyle.Bold)

        Dim marginY As Single = ev.MarginBounds.Top - 70
        Dim marginX As Single = ev.MarginBounds.Left - 70


        Dim drawFormat As New StringFormat()
        Dim drawFormatC As New StringFormat(StringFormatFlags.NoClip)
        Dim drawFormatL As New StringFormat(StringFormatFlags.NoClip)

        drawFormatC.Alignment = StringAlignment.Center
        drawFormatL.Alignment = StringAlignment.Near
        drawFormat.Alignment = StringAlignment.Far

        marginY = New Facturacion().TituloReportes(ev, marginY, marginX, page1) + 10
        marginY = marginY + fuente12B.GetHeight(ev.Graphics) + 70


        fuente8B.Dispose()
        fuente8B = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(Date.Now.ToString("dd \de MMMM \del yyyy "), fuente8B, System.Drawing.Brushes.Black, ev.MarginBounds.Width + 160, marginY, drawFormat)

        marginY = marginY + fuente12B.GetHeight(ev.Graphics) + 50

        Dim mybloque As Rectangle = New Rectangle(marginX, marginY, ev.MarginBounds.Width + 100, 20)
        ev.Graphics.DrawString("Referencia Comercial", fuente12B, System.Drawing.Brushes.Blue, mybloque, drawFormatC)

        marginY = marginY + fuente12B.GetHeight(ev.Graphics) + 60
        Dim elparr As String = "        Por medio de la presente, damos referencia de: " + UCase(txtnombre.Text + ", " + txtrif.Text) + ", según dirección: " + txtdir.Text + ", Teléfono: " + txttel.Text + ". Quién ha mantenido una relación comercial con nuestra empresa  desde  la fecha " + txtdesdef.Text + " hasta la presente fecha, durante este periodo ha cumplido cabalmente con las responsabilidades contraídas, por lo que calificamos la relación comercial como: Muy Satisfactoria." + vbCrLf + vbCrLf + vbCrLf + vbCrLf + vbCrLf + vbCrLf + vbCrLf + "Referencia que se expide a solicitud de la parte a la fecha de su presentación."
        mybloque = New Rectangle(marginX, marginY, ev.MarginBounds.Width + 80, 500)
        Using fuenteP As New Font("Arial", 12, FontStyle.Regular)
            ev.Graphics.DrawString(elparr, fuenteP, System.Drawing.Brushes.Black, mybloque, drawFormatC)
        End Using

        marginY = marginY + 550
        mybloque = New Rectangle(marginX, marginY, ev.MarginBounds.Width + 80, 40)

        Using fuenteF As New Font("Arial", 10, FontStyle.Regular)
            ev.Graphics.DrawString("_________________________________________" + vbCrLf + NombreEmpresa.ToString + vbCrLf + RifEmpresa.ToString, fuenteF, System.Drawing.Brushes.Black, mybloque, drawFormatC)
        End Using
        fuente12B.Dispose()
        fuente8B.Dispose()
        drawFormat.Dispose()
        drawFormatC.Dispose()
        drawFormatL.Dispose()

        ev.HasMorePages = False

    End Sub

    Private Sub ReferenciaComercialToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReferenciaComercialToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then Exit Sub

        If Val(lblidcl.Text) = 0 Then Exit Sub

        page1 = 1
        ItemsImpresos = 0
        ImprimirOrdenes(4)
    End Sub

    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click

        ActualizarToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ActualizarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActualizarToolStripMenuItem.Click
        If txtrif.Text = "" Then Exit Sub
        If cmdsalvar.Enabled = True Then Exit Sub

        FindClientes(txtrif.Text, 1)
    End Sub

    Private Sub cmdsalvar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdsalvar.Click
        If txtnombre.Text = "" Then
            MsgBox("¡Es necesario un Nombre de Cliente!", MsgBoxStyle.Exclamation, "Clientes")
            txtnombre.Focus()
            Exit Sub
        End If
        If txtrif.Text = "" Then
            MsgBox("¡Es necesario un Numero de Rif!", MsgBoxStyle.Exclamation, "Clientes")
            txtrif.Focus()
            Exit Sub
        End If

        If chkvendei.CheckState = CheckState.Checked And txtidvende.Text = "" Then
            MsgBox("¡Si obliga el uso de un vendedor debe especificar el vendedor!", MsgBoxStyle.Exclamation, "Clientes")
            chkvendei.Focus()
            Exit Sub
        End If

        txtrif.Text = Replace(Trim(txtrif.Text), ".", "")
        txtrif.Text = Replace(Trim(txtrif.Text), "-", "")
        If IsNumeric(txtlimite.Text) = False Then
            MsgBox("¡Limite de credito incorrecto!", MsgBoxStyle.Exclamation, "Clientes")
            txtlimite.Focus()
            Exit Sub
        End If
        If Toacc = 0 Then

            If CrearClientesNew(0, txtrif.Text, txtnombre.Text, txtdir.Text, "", "", txttel.Text, txtemail.Text, txtobserva.Text, chkstatus.CheckState, chkagente.CheckState, "", "", txtdeuda.Text, txtlimite.Text, txtrecordbs.Text, txtultimabs.Text, txtdesdef.Text, txtcompraf.Text, txtfcredito.Text, txtidvende.Text, Replace(txtvenden.Text, "'", "´"), chkvendei.CheckState, 0, 0, txtafavor.Text, Val(txtidgrupo.Text), 0, 0, Val(chkfacturalibre.CheckState), "", "", 0, 0, 0, "", "", "", "", 0, "", esther.DevContribuyeINT(cmbcontribuye.Text), esther.DevIdentificaINT(cmbidentifica.Text), esther.DevjuridicoINT(cmbjuridica.Text)) = True Then
                MsgBox("¡Cliente Almacenado satisfactoriamente!", MsgBoxStyle.Information, "Clientes")
                If SucurRed = True Then
                    EntornoSucursalPrepara(6, Replace(txtrif.Text, "'", "´"), "", 0, False)
                End If
                FindClientes(txtrif.Text, 1)
            Else
                Exit Sub
            End If
        ElseIf Toacc = 1 Then
            'Modificar-----------
            If IsNumeric(txtdeuda.Text) = False Then
                MsgBox("Error en total de la deuda", MsgBoxStyle.Exclamation, "Deuda Total")
                Exit Sub
            End If
            Dim cSQL As String = "Update clientes Set crif ='" + Replace(txtrif.Text, "'", "´") + "', cnombre ='" + Replace(txtnombre.Text, "'", "´") + "', cdireccion ='" + Replace(txtdir.Text, "'", "´") + "', ctelefono ='" + Replace(txttel.Text, "'", "´") + "', ccorreo ='" + Replace(txtemail.Text, "'", "´") + "', cobservaciones ='" + Replace(txtobserva.Text, "'", "´") + "', cestado =" + CStr(chkstatus.CheckState) + ", caplicaiva=" + CStr(chkagente.CheckState) + ", cdespacho ='', cdeuda =" + Replace(CStr(CDbl(txtdeuda.Text)), ",", ".") + ", cpagado =" + Replace(CStr(CDbl(txtlimite.Text)), ",", ".") + ", cidvende ='" + Replace(txtidvende.Text, "'", "´") + "', cvende1 ='" + Replace(txtvenden.Text, "'", "´") + "', civendefijo ='" + CStr(chkvendei.CheckState) + "', ciafavor =" + Replace(CStr(CDbl(txtafavor.Text)), ",", ".") + ", cigrupo =" + CStr(Val(txtidgrupo.Text)) + ", climitar =0, cfechamaxlim =0, cvendesimp=" + CStr(chkfacturalibre.CheckState) + ",ccontribuy=" + CStr(esther.DevContribuyeINT(cmbcontribuye.Text)) + ",cidentifica=" + CStr(esther.DevIdentificaINT(cmbidentifica.Text)) + ",cjuridic=" + CStr(esther.DevjuridicoINT(cmbjuridica.Text)) + " where cid ='" + lblidcl.Text + "';"

            If CrearVarios(cSQL) = True Then
                MsgBox("¡Cliente Modificado satisfactoriamente!", MsgBoxStyle.Information, "Clientes")
                If SucurRed = True Then
                    EntornoSucursalPrepara(3, lblidcl.Text, cSQL, 0, False)
                End If
                FindClientes(lblidcl.Text, 0)
            Else
                Exit Sub
            End If
        End If
        clientes_block(True)
        cmdsalvar.Enabled = False
        cmdcancel.Enabled = False
        txtsearch.Enabled = True
        btnvende.Enabled = False
        txtdeuda.ReadOnly = True
        lblinforma.Text = ""

        modiavanced = False
        toton = False

    End Sub

    Private Sub cmdcancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        clientes_block(True)
        cmdsalvar.Enabled = False
        cmdcancel.Enabled = False
        txtsearch.Enabled = True
        btnvende.Enabled = False
        txtdeuda.ReadOnly = True
        lblinforma.Text = ""
        Toacc = 0
        modiavanced = False
        toton = False
    End Sub

    Private Sub cmdpagar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdpagar.Click
        If seldonde <> 1 Then Exit Sub
        If selmax = 0 Then
            MsgBox("¡No se ha seleccionado ningun Registro!", MsgBoxStyle.Exclamation, "Sin selección activa")
            Exit Sub
        End If
        If soy_sucursal = True Then
            MsgBox("¡Función deshabilitada en sucursales!", MsgBoxStyle.Critical, "Función Deshabilitada en Sucrusales")
            Exit Sub
        End If

        If WhereIam = True Then
            MsgBox("¡Función deshabilitada para Empresa Remota!", MsgBoxStyle.Critical, "No permitido para: " + Ser_localHost)
            Exit Sub
        End If

        If cmdsalvar.Enabled = True Then Exit Sub
        cmdelimirafila.Enabled = False
        cmdpagar.Enabled = False
        Dim elta As Double
        Dim eltb As Double
        Dim montot As Double
        Dim ieee As String = ""
        Dim lafe As String
        Dim elconcepto As String
        Dim elid As String
        Dim j As Integer

        If selmax = 1 Then
            eltb = db1.Item(8, selinicio).Value
            montot = db1.Item(7, selinicio).Value
            elid = db1.Item(1, selinicio).Value
            lafe = db1.Item(2, selinicio).Value
            elta = db1.Item(5, selinicio).Value
            elconcepto = "Pago de Documento # " + elid + " de fecha " + lafe
            ieee = Val(db1.Item(14, selinicio).Value)

        Else
            For j = selinicio To selfin
                eltb += CDbl(db1.Item(8, j).Value)
                montot += CDbl(db1.Item(7, j).Value)
                elta += CDbl(db1.Item(5, j).Value)
                ieee &= db1.Item(14, j).Value & "~"
            Next
            elid = db1.Item(1, selinicio).Value & "-" & db1.Item(1, selfin).Value

            lafe = "Varias Fechas"
            elconcepto = "Pago Combinado de (" + CStr(selmax) + ") Documentos # " + elid
        End If
        PreparaCtrlPagoCobro(0, selmax, eltb, elconcepto, ieee, elid, lafe, montot, elta, txtafavor.Text, True, Val(lblidcl.Text), "")
        cmdpagar.Enabled = False
    End Sub

End Class
