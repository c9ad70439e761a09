Partial Public Class ventas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Place code of npedido for the type letter: Mesa 0, Barra 1, Delivery 3, any other 2, as in
    ''' GuardarDatosMesas and GkillMesa.
    ''' </summary>
    Private Function LugarDe(ByVal tipo As String) As Integer
        Dim letra As String = Strings.Left(tipo, 1)
        If letra = "M" Then
            Return 0
        ElseIf letra = "B" Then
            Return 1
        ElseIf letra = "D" Then
            Return 3
        Else
            Return 2
        End If
    End Function

    ''' <summary>
    ''' A number read from the database as the program keeps them; an empty value is 0.
    ''' </summary>
    Private Function Numero(ByVal valor As Object) As Double
        Dim s As String = valor.ToString
        If s = "" Then Return 0
        Return CDbl(Reemplazardecimales(s))
    End Function

#Region "Cuentas"
    ''' <summary>
    ''' Reads the totals of the ten accounts of the place (npedido) into cuentasAct, so that the
    ''' account list and the total of the other accounts can be shown. Each total is figured as
    ''' AutosumaFac figures the open one: the account's discount off each tax base, the tax, and
    ''' the service and other tax on the net bases.
    ''' </summary>
    Friend Sub GetTotCuentasV(ByVal EUP As String, ByVal ante As Integer)
        ReDim cuentasAct(9)
        ' Quick sales (place 2) belong to the station that takes them, as AbrirCuentaV reads them.
        Dim filas As DataTable = LeerSql("select lcuenta, liva, lsubtotal, ndesc1, nserv1 from npedido where lmesa = @p0 and ltipoi = @p1 and (ltipoi <> 2 or LEFT(lempty,50) = @p2);", ante, LugarDe(EUP), Strings.Left(YoSoy, 50))
        If filas IsNot Nothing Then
            Dim bases(9, 3) As Double
            Dim desc(9), serv(9) As Double
            For Each r As DataRow In filas.Rows
                Dim c As Integer = CInt(Val(r("lcuenta").ToString))
                If c < 0 Or c > 9 Then Continue For
                Dim monto As Double = Numero(r("lsubtotal"))
                Select Case r("liva").ToString
                    Case "IVA1" : bases(c, 0) += monto
                    Case "IVA2" : bases(c, 1) += monto
                    Case "IVA3" : bases(c, 2) += monto
                    Case Else : bases(c, 3) += monto
                End Select
                desc(c) = Numero(r("ndesc1"))
                serv(c) = Numero(r("nserv1"))
            Next
            For c As Integer = 0 To 9
                Dim b1 As Double = Math.Round(bases(c, 0) * (1 - desc(c) / 100), decTot)
                Dim b2 As Double = Math.Round(bases(c, 1) * (1 - desc(c) / 100), decTot)
                Dim b3 As Double = Math.Round(bases(c, 2) * (1 - desc(c) / 100), decTot)
                Dim b0 As Double = Math.Round(bases(c, 3) * (1 - desc(c) / 100), decTot)
                Dim impuesto As Double = b1 * Iva1 / 100 + b2 * Iva2 / 100 + b3 * Iva3 / 100
                Dim neto As Double = b1 + b2 + b3 + b0
                cuentasAct(c) = Math.Round(neto + impuesto + neto * serv(c) / 100 + neto * Iva4 / 100, decTot)
            Next
        End If
        AutosumaFac()
    End Sub

    ''' <summary>
    ''' Shows the account totals: each account of the list with its amount, the open one checked
    ''' and not offered as a transfer target, the number of accounts in use and the total of the
    ''' other accounts.
    ''' </summary>
    Private Sub RefreshCuentasData()
        If cuentasAct Is Nothing Then ReDim cuentasAct(9)
        Dim actual As Integer = CInt(Val(lblcuenta.Text)) - 1
        Dim cuentas() As ToolStripMenuItem = {tlct1, tlct2, tlct3, tlct4, tlct5, tlct6, tlct7, tlct8, tlct9, tlct10}
        Dim destinos() As ToolStripMenuItem = {tlmov1, tlmov2, tlmov3, tlmov4, tlmov5, tlmov6, tlmov7, tlmov8, tlmov9, tlmov10}
        Dim otras As Double = 0
        Dim activas As Integer = 0
        For c As Integer = 0 To 9
            cuentas(c).Text = "Cuenta " & (c + 1) & "   " & Mone.ToString & " " & My_Formati(cuentasAct(c), decTot, 1)
            cuentas(c).Checked = (c = actual)
            destinos(c).Enabled = (c <> actual)
            If cuentasAct(c) > 0 Then activas += 1
            If c <> actual Then otras += cuentasAct(c)
        Next
        lblactivectas.Text = "Activas: " & activas
        lbllaotra.Text = My_Formati(otras, decTot, 1)
        lbllaotra.Tag = otras
        If actual >= 0 And actual <= 9 Then lbllaotra.Tag = otras + cuentasAct(actual)
        TlLooks(dbcuenta.Rows.Count > 0)
    End Sub

    ''' <summary>
    ''' The line actions of the account (side dishes, remove one or all, kitchen note, transfer)
    ''' are available only while the account holds lines.
    ''' </summary>
    Private Sub TlLooks(ByVal hayLineas As Boolean)
        tlcontorno.Enabled = hayLineas
        tlquitar1.Enabled = hayLineas
        tlquitartodo.Enabled = hayLineas
        tlmsgkit.Enabled = hayLineas
        tltransfiere.Enabled = hayLineas
    End Sub

    ''' <summary>
    ''' Moves cuantos of line fila of the open account to account cuentaDestino (1 to 10) of the
    ''' same place. The stock stays committed; only the account that holds the line changes.
    ''' </summary>
    Friend Sub Set_MoveryTransferirProd(ByVal fila As Double, ByVal cuantos As Double, ByVal cuentaDestino As Double)
        Dim r As Integer = CInt(fila)
        Dim destino As Integer = CInt(cuentaDestino) - 1
        If r < 0 Or r > dbcuenta.Rows.Count - 1 Or cuantos <= 0 Then Exit Sub
        If destino < 0 Or destino > 9 Or destino = CInt(Val(lblcuenta.Text)) - 1 Then Exit Sub
        Dim cantidad As Double = CDbl(dbcuenta.Item(0, r).Value)
        If cuantos > cantidad Then cuantos = cantidad
        Dim precio As Double = CDbl(dbcuenta.Item(3, r).Value)
        Dim costoUni As Double = CDbl(dbcuenta.Item(9, r).Value) / cantidad
        If Not AddProdenPlaces(CInt(Val(lbltable.Text)), LugarDe(lbltipo.Text), destino, cuantos, dbcuenta.Item(1, r).Value, dbcuenta.Item(2, r).Value,
                               precio, Math.Round(precio * cuantos, decRen), dbcuenta.Item(5, r).Value, dbcuenta.Item(6, r).Value, dbcuenta.Item(7, r).Value,
                               Val(dbcuenta.Item(8, r).Value), Math.Round(costoUni * cuantos, decRen), Val(dbcuenta.Item(10, r).Value), CStr(dbcuenta.Item(11, r).Value),
                               CStr(dbcuenta.Item(12, r).Value), CStr(dbcuenta.Item(13, r).Value), CStr(dbcuenta.Item(14, r).Value), YoSoy, CStr(dbcuenta.Item(15, r).Value),
                               CDbl(lblmiserv.Text), CDbl(lblmidesc.Text)) Then
            MsgBox("¡No se pudo transferir el producto!", MsgBoxStyle.Exclamation, "Transferir")
            Exit Sub
        End If
        QuitarDeLinea(r, cuantos)
        GuardarDatosMesas(CShort(Val(lbltable.Text)), CInt(Val(lblcuenta.Text)) - 1)
        GetTotCuentasV(lbltipo.Text, CInt(Val(lbltable.Text)))
    End Sub

    ''' <summary>
    ''' Takes cuantos off line r: the line goes when nothing is left, else its quantity, subtotal
    ''' and cost shrink in proportion.
    ''' </summary>
    Private Sub QuitarDeLinea(ByVal r As Integer, ByVal cuantos As Double)
        Dim cantidad As Double = CDbl(dbcuenta.Item(0, r).Value)
        Dim queda As Double = Math.Round(cantidad - cuantos, 3)
        If queda <= 0 Then
            dbcuenta.Rows.RemoveAt(r)
        Else
            dbcuenta.Item(9, r).Value = My_Formati(CDbl(dbcuenta.Item(9, r).Value) / cantidad * queda, decRen, 0)
            dbcuenta.Item(0, r).Value = queda
            dbcuenta.Item(4, r).Value = My_Formati(CDbl(dbcuenta.Item(3, r).Value) * queda, decRen, 0)
        End If
    End Sub

    ''' <summary>
    ''' Returns cuantos of the selected line (slrow): the committed stock of the product, or of the
    ''' components of a composite, and of its side dishes goes back to stock, the return is logged
    ''' and the account is saved.
    ''' </summary>
    Friend Sub DevolverUno(ByVal cuantos As Double)
        If dbcuenta.Rows.Count = 0 Or cuantos <= 0 Then Exit Sub
        Dim r As Integer = slrow
        If (r < 0 Or r > dbcuenta.Rows.Count - 1) And dbcuenta.CurrentRow IsNot Nothing Then r = dbcuenta.CurrentRow.Index
        If r < 0 Or r > dbcuenta.Rows.Count - 1 Then Exit Sub
        If cuantos > CDbl(dbcuenta.Item(0, r).Value) Then cuantos = CDbl(dbcuenta.Item(0, r).Value)
        Dim stk As New stock
        Dim den As Integer = CInt(Val(dbcuenta.Item(8, r).Value))
        Dim res As Integer = 1
        If den = 1 Then
            res = stk.Des_ComBO_Comprometer(dbcuenta.Item(1, r).Value, cuantos, 0, False)
        ElseIf den <> 4 And den <> 5 Then
            res = stk.Des_Comprometer(dbcuenta.Item(1, r).Value, cuantos, 0)
        End If
        If res <> 1 Then
            MsgBox("¡Imposible realizar esta operación!", MsgBoxStyle.Exclamation, "Error de Datos") : Exit Sub
        End If
        For col As Integer = 12 To 14
            devolvercont(CStr(dbcuenta.Item(col, r).Value), cuantos)
        Next
        InforMarDev(dbcuenta, r, cuantos)
        QuitarDeLinea(r, cuantos)
        GuardarDatosMesas(CShort(Val(lbltable.Text)), CInt(Val(lblcuenta.Text)) - 1)
        GetTotCuentasV(lbltipo.Text, CInt(Val(lbltable.Text)))
        DisplayLCD(lbltipo.Text.ToUpper & " - " & lbltable.Text, Mone.ToString & " " & lbltotalVenta.Text)
    End Sub

    ''' <summary>
    ''' Own consumption of the side dishes of line r: their committed stock is released and taken
    ''' out as an adjustment at its cost.
    ''' </summary>
    Private Sub dev_ContorneaRAjustado(ByVal objtt As DataGridView, ByVal r As Integer, ByVal cuantos As Object)
        Dim stk As New stock
        For col As Integer = 12 To 14
            Dim celda As String = CStr(objtt.Item(col, r).Value)
            If celda <> "" Then
                Dim codigo As String = Split(celda, "|")(0)
                If codigo <> "" AndAlso stk.Des_Comprometer(codigo, CDbl(cuantos), 0) = 1 Then
                    Dim costo As Double = stk.Get_PcostoProducto(codigo)
                    If stk.Set_AutoconsumoProducts(codigo, CDbl(cuantos), costo * CDbl(cuantos), "EX", 0) = 1 Then
                        Modifica_inventarioTodos(main.lblfecaja.Text, 2, codigo, Split(celda & "|", "|")(1), CDbl(cuantos), 0, costo, main.lblfecaja.Text, main.lblhora.Text, "Ajuste ", UserOnline, YoSoy, False)
                    End If
                End If
            End If
        Next
    End Sub
#End Region

#Region "Tablas de acceso rapido"
    ''' <summary>
    ''' Ends a move of a quick-access button: nothing is being moved any more.
    ''' </summary>
    Private Sub clearTabMov()
        detch = 0
        whe1 = 0
        Lacostra = 0
        lbltablecontrolA.Text = "" : lbltablecontrolA.Tag = ""
        lbltablecontrolB.Text = "" : lbltablecontrolB.Tag = ""
    End Sub
#End Region

#Region "Dispositivos"
    ''' <summary>
    ''' Reads the weight on the scale into txtcant. False, with the reason shown, when the scale
    ''' does not answer, is not level or shows no weight.
    ''' </summary>
    Private Function deBalanza() As Boolean
        Dim peso As String = BalanzaNumber()
        If peso = "X" Then
            MsgBox("¡Error en la comunicación con la Balanza!", MsgBoxStyle.Exclamation, "Error en Comunicación")
            Return False
        End If
        If peso = "" Then
            MsgBox("Tiempo de respuesta agotado para la solicitud." & vbNewLine & "Verificar que la balanza este encendida." & vbNewLine & "Verificar la conexión Balanza-PC.", MsgBoxStyle.Critical, "Error")
            Return False
        End If
        If Not IsNumeric(peso) Then
            MsgBox("¡Balanza Desnivelada o con Peso Inferior a Cero!", MsgBoxStyle.Critical, "Error de Datos")
            Return False
        End If
        txtcant.Text = peso
        If CDbl(peso) = 0 Then
            MsgBox("¡No hay Peso en la balanza!", MsgBoxStyle.Exclamation, "Peso en Cero")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' True when an amount of the account may not fit the fiscal printer: a quantity of 100000 or
    ''' more, a price or line of 100000000 or more (eight integer digits), or a total of
    ''' 10000000000 or more.
    ''' </summary>
    Private Function Comprobar_MaxMoneyinFiscal() As Boolean
        For i As Integer = 0 To dbcuenta.Rows.Count - 1
            If Val(Reemplazardecimales(CStr(dbcuenta.Item(0, i).Value))) >= 100000 Then Return True
            If IsNumeric(dbcuenta.Item(3, i).Value) AndAlso CDbl(dbcuenta.Item(3, i).Value) >= 100000000 Then Return True
            If IsNumeric(dbcuenta.Item(4, i).Value) AndAlso CDbl(dbcuenta.Item(4, i).Value) >= 100000000 Then Return True
        Next
        Return CDbl(lbltotalVenta.Text) >= 10000000000
    End Function
#End Region

#Region "Delivery"
    ''' <summary>
    ''' The delivery has been handed over: the lock that Listo set is lifted and the account is
    ''' emptied as Listo empties it, so that Salir frees the place.
    ''' </summary>
    Friend Sub ConfirmarDespacho()
        Isdelivery = False
        lblncliente.Tag = ""
        dbcuenta.Rows.Clear()
        GuardarDatosMesas(CShort(Val(lbltable.Text)), CInt(Val(lblcuenta.Text)) - 1)
        GetTotCuentasV(lbltipo.Text, CInt(Val(lbltable.Text)))
    End Sub
#End Region

#Region "Facturar"
    ''' <summary>
    ''' Posts the invoiced sale of the open account, as EmisionesListo posts a credit note:
    ''' step 1 the stock of the lines moves from committed to sold, step 2 the lines are kept
    ''' under the order number, step 3 a sale on credit becomes a debt of the customer, step 4 the
    ''' sale is written to VENTAS with its payments and the cash and bank reports, and last the
    ''' account is emptied, or a Delivery is locked until ConfirmarDespacho. The customer is the
    ''' one chosen in Pagos.
    ''' </summary>
    Friend Sub Listo(ByVal objA As DataGridView, ByVal ftipo As String, ByVal efectivo As Double, ByVal tdebito As Double, ByVal tcredito As Double,
                     ByVal cheque As Double, ByVal otros As Double, ByVal saldofav As Double, ByVal porcobrar As Double, ByVal reteniva As Double,
                     ByVal retenislr As Double, ByVal especial As Double, ByVal avanceEf As Double, ByVal propina As Double, ByVal condicion As String,
                     ByVal vencimiento As String, ByVal vendedor As String, ByVal pdesc As Double, ByVal aprobaciones As String, ByVal mediopago As Object,
                     ByVal det_tdebit As String, ByVal det_tcredit As String, ByVal det_otros As String, ByVal det_cheques As String, ByVal det_especial As String)

        ' Paso 1: Salida de Inventario
        CostoContornos = 0
        Dim stk As New stock
        For i As Integer = 0 To objA.Rows.Count - 1
            Dim codigo As String = CStr(objA.Item(1, i).Value)
            Dim cantidad As Double = CDbl(objA.Item(0, i).Value)
            Dim vendido As Double = Math.Round(CDbl(objA.Item(4, i).Value) * (1 - pdesc / 100), decRen)
            Dim den As Integer = CInt(Val(objA.Item(8, i).Value))
            Dim hecho As Integer = 1
            If den = 1 Then
                hecho = stk.Set_Combo_Vender(codigo, cantidad, vendido)
            ElseIf den = 5 Then
                hecho = stk.Set_VenderServicio(codigo, cantidad, vendido)
            ElseIf den <> 4 Then
                hecho = stk.Set_Vender(codigo, cantidad, vendido)
            End If
            If hecho = 1 Then
                Vende_ContorneaR(objA, i, stk)
            Else
                Errores_locales(0, "No se proceso la salida de inventario", "En " & codigo & "-" & cantidad & "-" & vendido)
            End If
        Next

        ' Paso 2: lineas del pedido
        Dim idfac As Integer = AumentarNumbers("i"c)
        If Not GuardModfactV(objA, idfac, "FCT", Strings.Right(main.lblfecaja.Text, 4) & "\") Then MsgBox("¡Ha ocurrido un error grave al guardar la Factura!", MsgBoxStyle.Critical, "Error de archivo")

        Dim idcliente As Integer = CInt(Val(Pagos.lblidcl.Text))
        Dim cliente As String = Pagos.txtnombrecaja.Text.ToUpper.Trim
        Dim rif As String = Pagos.txtrifcaja.Text.ToUpper.Trim
        Dim total As Double = CDbl(lbltotalVenta.Text)

        ' Paso 3: Creditos y estado del cliente
        If idcliente > 0 Then
            If condicion = "CREDITO" Then
                EjecutarSql("insert into lugarprod (ljid, ljdoc, ljfecha, ljfechavence, ljclave, ljtotal, ljafavor, ljequipo, ljstatus, ljvendeid, ljncliente, ljrec, ljdebe, ljotros, ljbool, lyo) " &
                            "values (@p0, @p1, @p2, @p3, @p4, @p5, 0, @p6, 'Pendiente', @p7, @p8, 0, @p5, @p9, 0, @p10);",
                            idcliente, NFacturaGeneral, main.lblfecaja.Text, vencimiento, ftipo, total, YoSoy, vendedor, cliente, lbltipo.Text & " " & lbltable.Text, CStr(idfac))
                EjecutarSql("update clientes set cdeuda = cdeuda + @p0, ccompras = ccompras + @p0, cultimacompra = @p0, cfechaulcompra = @p1 where cid = @p2;", total, main.lblfecaja.Text, idcliente)
            Else
                EjecutarSql("update clientes set ccompras = ccompras + @p0, cultimacompra = @p0, cfechaulcompra = @p1 where cid = @p2;", total, main.lblfecaja.Text, idcliente)
            End If
        End If
        If saldofav > 0 Then Saldo_Clientes(rif, saldofav, "-"c, 0)

        ' Paso 4: Registro de la Venta
        Dim costot As Double = CDbl(lblcosto.Text) + CostoContornos
        If Inst_int_Vent(idfac, NFacturaGeneral, NControlft, "", main.lblfecaja.Text, ftipo, Strings.Left(main.lblhora.Text, 10), idcliente, cliente, rif,
                         Pagos.txtdircaja.Text, Pagos.txttelcaja.Text, lbltipo.Text & "-" & lbltable.Text, costot, total, pdesc, CDbl(lblporser.Text),
                         CDbl(lblb1.Text), CDbl(lblb2.Text), CDbl(lblb3.Text), 0, CDbl(lblexento.Text), CDbl(lbli1.Text), CDbl(lbli2.Text), CDbl(lbli3.Text), 0,
                         Iva1, Iva2, Iva3, Iva4, CDbl(lblotroimp.Text), CDbl(lbldesc1.Text), CDbl(lblserv1.Text),
                         efectivo, tdebito, tcredito, 0, 0, cheque, otros, saldofav, porcobrar, reteniva, retenislr, 0, especial, propina,
                         condicion, vencimiento, lbltipo.Text, CInt(Val(lbltable.Text)), vendedor, Pagos.cmbidentifica.Text, "", Trim(SerialMaquinaN.ToString),
                         0, CDbl(lblIva1.Text), 0, 0, aprobaciones, CInt(Val(mediopago)), 0, DFactureAnswerSTR.ToString, 0) Then

            Dim clave As String = " Venta (" & NFacturaGeneral & ") Cliente: " & rif & "-" & Strings.Left(cliente, 7) & "..."
            If efectivo > 0 Then ADD_CashReport("Efectivo", "+", efectivo, clave, 0)
            If Strings.Len(det_otros) > 5 And otros > 0 Then ADD_RemoBanks(det_otros, "+", clave)
            If Strings.Len(det_cheques) > 5 And cheque > 0 Then
                ADD_RemCheq(det_cheques, 1, clave, idfac, main.lblfecaja.Text)
                ADD_CashReport("Cheques", "+", cheque, clave, 0)
            End If
            If Strings.Len(det_tdebit) > 5 And tdebito > 0 Then ADD_CashReport(det_tdebit, "+", CDbl(My_Formati(tdebito, decTot, 0)), clave, 2)
            If Strings.Len(det_tcredit) > 5 And tcredito > 0 Then ADD_CashReport(det_tcredit, "+", CDbl(My_Formati(tcredito, decTot, 0)), clave, 2)
            If Strings.Len(det_especial) > 5 And especial > 0 Then ADD_CashReport(det_especial, "+", especial, clave, 1)
            Dim montos As Double() = {0, efectivo, tdebito, tcredito, otros, especial, cheque, saldofav, reteniva, retenislr}
            Dim detalles() As String = {"", "", det_tdebit, det_tcredit, det_otros, det_especial, det_cheques, "", "", ""}
            PayProtocolDetails_save(0, montos, detalles, idfac, ftipo, Strings.Right(main.lblfecaja.Text, 4) & "\")
        Else
            MsgBox("¡No se pudo registrar la venta!", MsgBoxStyle.Critical, "Ventas")
        End If

        ' Paso 5: la comanda que se envia al facturar
        If cmdalfact = True Then EstructurarComanda(True)

        ' Paso Final: la cuenta queda vacia; un Delivery guarda sus lineas, bloqueado hasta que se
        ' confirme su despacho (Salir lo registra Despachado, estado 5)
        If lbltipo.Text = "Delivery" Then
            Isdelivery = True
            lblncliente.Tag = "BL-FCT-DEL"
        Else
            objA.Rows.Clear()
        End If
        lblretiroefec.Text = 0
        lblpropinaV.Text = 0
        GuardarDatosMesas(CShort(Val(lbltable.Text)), CInt(Val(lblcuenta.Text)) - 1)
        GetTotCuentasV(lbltipo.Text, CInt(Val(lbltable.Text)))
    End Sub

    ''' <summary>
    ''' Sells the side dishes of line loc, committed when they were chosen, and adds their cost to
    ''' CostoContornos.
    ''' </summary>
    Private Sub Vende_ContorneaR(ByVal objtt As DataGridView, ByVal loc As Integer, ByVal stk As stock)
        For col As Integer = 12 To 14
            Dim celda As String = CStr(objtt.Item(col, loc).Value)
            If celda <> "" Then
                Dim codigo As String = Split(celda, "|")(0)
                If codigo <> "" AndAlso stk.Set_Vender(codigo, CDbl(objtt.Item(0, loc).Value), 0) = 1 Then
                    CostoContornos += stk.Get_PcostoProducto(codigo) * CDbl(objtt.Item(0, loc).Value)
                End If
            End If
        Next
    End Sub
#End Region

End Class
