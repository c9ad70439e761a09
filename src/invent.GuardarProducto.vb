Partial Public Class invent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Guardar: a new product (Esnuevo = 1) is inserted with its stock counted as its initial
    ''' inventory, as the start of a month counts it; an existing one gets the fields that the form
    ''' edits, and the combos that include it are costed again. The columns are the ones mi_carga
    ''' reads back; imagenfile keeps the data for "Duplicar" in its order.
    ''' </summary>
    Private Sub GuardarToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GuardarToolStripMenuItem.Click
        If txtcode.Text = "" Then MsgBox("¡Falta el codigo del Producto a crear!", vbExclamation, "Error en campo") : Exit Sub
        If txtdescribe.Text = "" Then MsgBox("¡Falta la Descripción del Producto a crear!", vbExclamation, "Error en campo") : txtdescribe.Focus() : Exit Sub
        If cmbiva.Text = "" Then MsgBox("¡Debe especificar el Impuesto de este Producto!", vbExclamation, "Error en campo") : cmbiva.Focus() : Exit Sub
        If Not IsNumeric(txtprecio1.Text) Then MsgBox("¡Debe especificar Precio de venta válido!", vbExclamation, "Error en campo") : txtprecio1.Focus() : Exit Sub
        llamalistaSTR()
        Dim campos As String = "pdescribe = @p1, pdepaid = @p2, pdepartamento = @p3, pproid = @p4, pproveedor = @p5, pextras = @p6, pden = @p7, pcosto = @p8, pcostoreal = @p9, pgastos = @p10, pdesc1 = @p11, pmoneydif = @p12, pventa1 = @p13, pventa2 = @p14, pporc1 = @p15, pporc2 = @p16, pmedida = @p17, piva = @p18, pcmd = @p19, pagotado = @p20, pobservacion = @p21, prestinge = @p22, prestinmax = @p23, pdescuenta = @p24, pncombo = @p25, pncombo1 = @p26, pncombo2 = @p27, pcont1 = @p28, pcont2 = @p29, pcont3 = @p30"
        Dim sentencia As String = "UPDATE productos SET " & campos & " WHERE pcode = @p0;"
        If Esnuevo = 1 Then sentencia = "INSERT INTO productos SET pcode = @p0, " & campos & ", pexiste = @p31, pdeposito1 = @p32, pdeposito2 = @p33, pdeposito3 = @p34, pinventarioinicial = @p31 + @p32 + @p33 + @p34, pcostoinventi = (@p31 + @p32 + @p33 + @p34) * @p8, pcostoxuniini = @p8, pcostosalen = @p8;"
        If EjecutarSql(sentencia, txtcode.Text, txtdescribe.Text, Val(txtiddep.Text), txtdepartamento.Text, Val(txtidprovee.Text), txtprovee.Text, txtextras.Text, DevTipoProdINT(cmbtipoA.Text),
                       Numero(lblelcostofull.Text), Numero(txtcostfact.Text), Numero(txtprcosto1.Text), Numero(txtprcosto2.Text), DevMonedaPVPINT(cmbmonedappal.Text), Numero(txtprecio1.Text), Numero(txtprecio2.Text),
                       Numero(txtpr1.Text), Numero(txtpr2.Text), cmbuni.Text, cmbiva.Text, DevComandaInt(cmbimpresion.Text), Numero(txtagotado.Text), UCase(txtalerta.Text), CInt(chkrestringe.CheckState), Val(txtpzmax.Text),
                       Numero(txtmaxdesc.Text), txtacc.Text, txtacc1.Text, txtacc2.Text, Val(txtcod.Text), Val(txtcod1.Text), Val(txtcod2.Text),
                       Numero(txtexistencia.Text), Numero(txtdeposito1.Text), Numero(txtdeposito2.Text), Numero(txtdeposito3.Text)) < 1 Then
            MsgBox("¡Imposible guardar este Producto! " & vbNewLine & "Verificar datos", vbExclamation, "Error general - verificar datos") : Exit Sub
        End If
        imagenfile.Length = 0
        imagenfile.Append(Join({txtdescribe.Text, txtiddep.Text, txtdepartamento.Text, txtidprovee.Text, txtprovee.Text, txtextras.Text, lblelcostofull.Text, txtprecio1.Text, txtpr1.Text, txtprecio2.Text, txtpr2.Text, txtagotado.Text, cmbuni.Text, cmbiva.Text,
                                CStr(CInt(chkrestringe.CheckState)), txtpzmax.Text, txtmaxdesc.Text, txtcostfact.Text, txtprcosto1.Text, txtprcosto2.Text, cmbtipoA.Text, cmbacc.Text, cmbacc1.Text, cmbacc2.Text, txtcod.Text, txtcod1.Text, txtcod2.Text,
                                cmbimpresion.Text, CStr(DevMonedaPVPINT(cmbmonedappal.Text))}, "|"))
        Dim codigo As String = txtcode.Text
        Inv_bloqCotroles(True) : toton = False
        If Esnuevo = 1 Then
            MsgBox("Nuevo Producto (" & codigo & ") Creado Satisfactoriamente", vbInformation, "Producto Nuevo")
            If SucurRed = True AndAlso MsgBox("¿Desea crear este Producto en las sucursales vinculadas?", vbYesNo + vbQuestion, "Crear Producto en Sucursales") = MsgBoxResult.Yes Then EntornoSucursalPrepara(0, codigo, "", 0, False)
        Else
            MsgBox("Producto (" & codigo & ") Modificado Satisfactoriamente", vbInformation, "Producto Guardado")
            RepararCombos(codigo)
        End If
        Esnuevo = 0
        FindProduct(codigo)
        Button1.Enabled = True
        txtsearch.Enabled = True
        txtsearch.Clear()
        txtsearch.Focus()
    End Sub

    Private Function Numero(ByVal texto As String) As Double
        If IsNumeric(texto) Then Return CDbl(texto)
        Return 0
    End Function

End Class
