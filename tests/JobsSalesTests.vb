Imports System.Linq
Imports System.Windows.Forms

''' <summary>
''' The sale-screen and customer jobs that the other files leave: reserve a place, own
''' consumption of an open account, view an issued document, customer history and debts,
''' each run through the menu item or grid that the user clicks.
''' </summary>
<Collection("Base de datos")>
Public Class JobsSalesTests

    Private Shared ReadOnly Formas As Global.JalvaFen.My.MyProject.MyForms = Global.JalvaFen.My.MyProject.Forms

    ''' <summary>
    ''' A fresh company on an open day with product P1 (10 a unit, 10 in stock); the operator is the
    ''' built-in master of level 25 and Seguro goes straight to Seguridad.
    ''' </summary>
    Private Shared Sub Empresa(ByVal nbase As String)
        EmpresaConProducto(nbase)
        Formas.main.lblestado.Text = "Iniciado"
        Quien_es = "25" & New String("1"c, 25) : Quien_esDiario = "25" : UserOnline = "master"
        WhitoutSafe = True : exOpera = False : UsuarioDiario = "" : ObligaMes = False
    End Sub

    ''' <summary>The table buttons of main's map, made with no sale screen open.</summary>
    Private Shared Function Mesas() As Button()
        Formas.ventas.Dispose()
        Formas.main.CrearMesasYBarras()
        Return CType(GetType(main).GetField("Nupud", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Formas.main), Button())
    End Function

    ''' <summary>Clicks a table button as the user does, answering the windows it opens with responde.</summary>
    Private Shared Function Clic(ByVal mesa As Button, ByVal responde As Func(Of Form, Boolean)) As List(Of String)
        Return Responder(Sub() GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(mesa, {EventArgs.Empty}), responde, 40)
    End Function

    ''' <summary>
    ''' Table 3 is clicked in the main window, the sale screen opens on it empty and Reservar
    ''' closes it: the place is kept as reserved (npide state 3), the state that main's ARojos paints.
    ''' </summary>
    <Fact>
    Public Sub ReservarLugar_LaMesaQuedaReservada()
        Empresa("d3restaurant_js11")
        Dim avisos As List(Of String) = Clic(Mesas()(3),
            Function(f)
                If TypeOf f Is ventas Then f.BeginInvoke(New MethodInvoker(Sub() CType(f, ventas).ToolStripButton3.PerformClick())) : Return True
                Return False
            End Function)

        Assert.Empty(avisos)
        Assert.Equal(3L, CLng(TestDb.Valor("select ncuenta from npide where nmesa = 3 and ntipoi = 0")))
    End Sub

    ''' <summary>
    ''' Asking whether a busy table has its row (SiExiste, as main and ventas do on each visit) lets
    ''' its connection go.
    ''' </summary>
    <Fact>
    Public Sub MesaOcupada_SiExisteCierraSuConexion()
        Empresa("d3restaurant_js12")
        Sql("INSERT INTO npide(nmesa, ntipoi, ncuenta, st) VALUES(3, 0, 1, false);")
        Assert.True(SiExiste(3, 0))
        Assert.Equal(System.Data.ConnectionState.Closed, CoN.State)
    End Sub

    ''' <summary>
    ''' Table 3 with 2 of P1, Facturar, Regresar in Pagos and Salir: the table is
    ''' left "Por Desocuparse" (npide state 2); opened again, a product added and Salir: busy (1).
    ''' </summary>
    <Fact>
    Public Sub RegresarDePagos_LaMesaQuedaPorDesocuparse()
        Empresa("d3restaurant_ventporirme")
        Dim mesa3 As Button = Mesas()(3)
        Dim estados As New List(Of Long)
        For Each facturar As Boolean In {True, False}
            Dim avisos As List(Of String) = Clic(mesa3,
                Function(f)
                    If TypeOf f Is Pagos Then f.BeginInvoke(New MethodInvoker(Sub() CType(f, Pagos).Button2.PerformClick())) : Return True
                    If Not TypeOf f Is ventas Then Return False
                    Dim v As ventas = CType(f, ventas)
                    v.BeginInvoke(New MethodInvoker(Sub()
                                                        v.txtsearch.Text = "P1" : Teclea(v.txtsearch, ChrW(13))
                                                        Teclea(v.cmbprecio, ChrW(13))
                                                        v.txtcant.Text = "2" : Teclea(v.txtcant, ChrW(13))
                                                        If facturar Then v.FacturarToolStripMenuItem.PerformClick()
                                                        v.SalirToolStripMenuItem.PerformClick()
                                                    End Sub))
                    Return True
                End Function)
            Assert.Empty(avisos)
            estados.Add(CLng(TestDb.Valor("select ncuenta from npide where nmesa = 3 and ntipoi = 0")))
        Next

        Assert.Equal({2L, 1L}, estados.ToArray())
    End Sub

    ''' <summary>
    ''' Table 1 holds P1 in account 1 and 2 of P1 in account 2; table 2 holds 3 of P1. Account 2 of
    ''' table 1 is joined to table 2: account 1 of table 1 stays, with the table in use, and table 2
    ''' gets the moved line in its first account only.
    ''' </summary>
    <Fact>
    Public Sub UnirMesa_LasOtrasCuentasQuedan()
        Empresa("d3restaurant_jsunir")
        AddProdenPlaces(1, 0, 0, 1, "P1", "PLATO", 10, 10, "IVA1", "UNI", "COCINA", 0, 4, 0, "0", "", "", "", YoSoy, "", 0, 0)
        AddProdenPlaces(1, 0, 1, 2, "P1", "PLATO", 10, 20, "IVA1", "UNI", "COCINA", 0, 8, 0, "0", "", "", "", YoSoy, "", 0, 0)
        AddProdenPlaces(2, 0, 0, 3, "P1", "PLATO", 10, 30, "IVA1", "UNI", "COCINA", 0, 12, 0, "0", "", "", "", YoSoy, "", 0, 0)
        Sql("INSERT INTO npide(nmesa, ntipoi, ncuenta, st) VALUES(1, 0, 1, true);")
        Mesas()
        Dim v As ventas = Formas.ventas
        v.lblmesname.Text = "" : v.lbltipo.Text = "Mesa" : v.lbltable.Text = "1" : v.lblcuenta.Text = "2"
        Assert.True(AbrirCuentaV(True, "M", 1, 1))
        v.GetTotCuentasV("M", 1)
        Try
            Assert.Equal({"Unir / Fusionar"}, Responder(Sub() v.Fuscionar("Mesa", "2")).ToArray())
        Finally
            v.Dispose()
        End Try

        Assert.Equal(1.0, Num("select ifnull(sum(lcant), 0) from npedido where lmesa = 1 and ltipoi = 0 and lcuenta = 0"))
        Assert.Equal(1L, CLng(TestDb.Valor("select ncuenta from npide where nmesa = 1 and ntipoi = 0")))
        Assert.Equal(5.0, Num("select ifnull(sum(lcant), 0) from npedido where lmesa = 2 and ltipoi = 0 and lcuenta = 0"))
        Assert.Equal(0L, CLng(TestDb.Valor("select count(*) from npedido where lmesa = 2 and ltipoi = 0 and lcuenta <> 0")))
    End Sub

    ''' <summary>
    ''' A quick-sale account with 2 of P1 taken as own consumption: the stock leaves the
    ''' shelf, an own-consumption transfer (AUTC) is recorded and the account is
    ''' emptied.
    ''' </summary>
    <Fact>
    Public Sub Autoconsumo_LaCuentaSaleDelInventarioComoTraslado()
        Empresa("d3restaurant_js12")
        Assert.Equal(1, New stock().Set_Comprometer("P1", 2, 0))
        AddProdenPlaces(0, 2, 0, 2, "P1", "PLATO", 10, 20, "IVA1", "UNI", "COCINA", 0, 8, 0, "0", "", "", "", YoSoy, "", 0, 0)
        ' The sale screen reads the station's settings, which ask for a password (Seguro(99)).
        Assert.True(EjecutarSql("INSERT INTO usuarios(user, password, logsg, permisos, logsr) VALUES('cajero', @p0, 25, @p1, 0)", New Correo().EncriptarCadena("clave1"), New String("1"c, 25)) > 0)
        Dim v As ventas = Formas.ventas
        v.lblmesname.Text = "" : v.lbltipo.Text = "Rapida" : v.lbltable.Text = "0"
        AbrirCuentaV(True, "R", 0, 0)
        Dim avisos As List(Of String)
        Try
            avisos = Responder(
                Sub()
                    v.Show()
                    v.ProcesarUnAutoconsumoPorLaTotalidadToolStripMenuItem.PerformClick()
                End Sub,
                Function(f)
                    If Not TypeOf f Is pasword Then Return False
                    CType(f, pasword).cmbuser.Text = "cajero"
                    For Each c As Char In "clave1@" : CType(f, pasword).peticion(c) : Next
                    Return True
                End Function, 40)
        Finally
            v.Dispose()
        End Try

        Assert.Equal({"Consumo Propio - Ajustar los productos de esta venta", "Autoconsumo"}, avisos.ToArray())
        Assert.Equal(8.0, CDbl(TestDb.Valor("select pexiste from productos where pcode = 'P1'")), 3)
        Assert.Equal(0.0, CDbl(TestDb.Valor("select pcomprometido from productos where pcode = 'P1'")), 3)
        Assert.Equal(2.0, CDbl(TestDb.Valor("select trcant from traslado where trtipo = 'AUTC'")), 3)
        Assert.Equal(0L, CLng(TestDb.Valor("select count(*) from npedido where lmesa = 0 and ltipoi = 2")))
    End Sub

    ''' <summary>
    ''' Customer 5 (V12345678) with invoice 8 on credit for 2 of P1, posted by the sale screen as
    ''' Pagos posts it (ventas.Listo), and an older debt X9 of 40; then the customer file opened from main's menu on that
    ''' customer, as the search box finds it, with this month's purchases consulted on the history tab.
    ''' </summary>
    Private Shared Function ClienteConFacturaACredito(ByVal nbase As String) As Clientes
        Empresa(nbase)
        TestDb.Valor("insert into clientes (cid, crif, cnombre, cdeuda, ccompras) values (5, 'V12345678', 'CLIENTE CINCO', 0, 0)")
        Assert.Equal(1, New stock().Set_Comprometer("P1", 2, 0))
        AddProdenPlaces(0, 2, 0, 2, "P1", "PLATO", 10, 20, "IVA1", "UNI", "COCINA", 0, 8, 0, "0", "", "", "", YoSoy, "", 0, 0)
        Dim v As ventas = Formas.ventas
        v.lbltipo.Text = "Rapida" : v.lbltable.Text = "0"
        Assert.True(AbrirCuentaV(True, "R", 0, 0))
        v.GetTotCuentasV("R", 0)
        NFacturaGeneral = "8"
        Formas.Pagos.lblidcl.Text = "5" : Formas.Pagos.txtnombrecaja.Text = "CLIENTE CINCO" : Formas.Pagos.txtrifcaja.Text = "V12345678"
        v.Listo(v.dbcuenta, "FCT", 0, 0, 0, 0, 0, 0, CDbl(v.lbltotalVenta.Text), 0, 0, 0, 0, 0, "CREDITO", "14/01/2027", "", 0, "", 0, "", "", "", "", "")
        v.Dispose()
        ' An older debt that no sale in the history reflects.
        TestDb.Valor("insert into lugarprod (ljid, ljdoc, ljfecha, ljfechavence, ljclave, ljtotal, ljdebe) values (5, 'X9', '01/12/2026', '31/12/2026', 'FCT', 40, 40)")
        TestDb.Valor("update clientes set cdeuda = cdeuda + 40, ccompras = ccompras + 40 where cid = 5")

        Formas.Clientes.Dispose()
        Formas.main.FichaDeClientesToolStripMenuItem.PerformClick()
        Dim c As Clientes = Formas.Clientes
        Assert.True(c.Visible)
        c.txtsearch.Text = "V-12345678"
        Teclea(c.txtsearch, ChrW(13))
        Assert.Equal("CLIENTE CINCO", c.txtnombre.Text)
        c.tab2.SelectedIndex = 2
        c.cmbmoving.SelectedIndex = 2
        c.cmdconsult.PerformClick()
        Return c
    End Function

    ''' <summary>
    ''' A double click on the invoice in the customer's history shows it in Emisiones, with
    ''' its number, customer, total and lines.
    ''' </summary>
    <Fact>
    Public Sub Emisiones_ElDobleClicEnElHistorialMuestraLaFactura()
        Dim c As Clientes = ClienteConFacturaACredito("d3restaurant_js20")
        Dim visto As String = ""
        Try
            Assert.Equal(1, c.dbg1.Rows.Count)
            c.dbg1.CurrentCell = c.dbg1.Item(0, 0)
            Dim avisos As List(Of String) = Responder(
                Sub()
                    For Each evento As String In {"OnClick", "OnDoubleClick"}
                        GetType(Control).GetMethod(evento, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c.dbg1, {EventArgs.Empty})
                    Next
                End Sub,
                Function(f)
                    If Not TypeOf f Is Emisiones Then Return False
                    Dim em As Emisiones = CType(f, Emisiones)
                    visto = em.Text & "|" & em.ldoc.Text & "|" & em.lblcliente.Text & "|" & CDbl(em.lbltotal.Text) & "|" & em.db1.Rows.Count & "|" & em.db1.Item(1, 0).Value
                    em.BeginInvoke(New MethodInvoker(Sub() em.Close()))
                    Return True
                End Function, 40)
            Assert.Empty(avisos)
        Finally
            c.Dispose()
        End Try
        Dim total As Double = CDbl(TestDb.Valor("select ftotal from ventas where fnumero = '8'"))
        Assert.Equal("Detalles de Factura|8|CLIENTE CINCO|" & total & "|1|P1", visto)
    End Sub

    ''' <summary>
    ''' The consult shows the customer's history and debts; a debt that no sale reflects (doc
    ''' X9) is chosen in the debts grid and deleted through Modificación Avanzada, which lowers the
    ''' customer's debt by it and leaves the invoice's debt.
    ''' </summary>
    <Fact>
    Public Sub Clientes_ConsultaYEliminaLaDeudaSinReflejar()
        Dim c As Clientes = ClienteConFacturaACredito("d3restaurant_js26")
        Try
            Dim total As Double = CDbl(TestDb.Valor("select ftotal from ventas where fnumero = '8'"))
            Assert.Equal(1, c.dbg1.Rows.Count)
            Assert.Equal(Format(total, "#,##0.00"), c.lg2.Text)
            Assert.Equal({"8", "X9"}, {c.db1.Item(1, 0).Value, c.db1.Item(1, 1).Value})
            Assert.Equal(Format(total + 40, "0.00"), c.lblsaldoinf.Text)

            Dim avisos As List(Of String) = Responder(Sub() c.ModificaciónAvanzadaToolStripMenuItem.PerformClick(), , 40)
            c.db1.ClearSelection() : c.db1.Rows(1).Selected = True
            GetType(Control).GetMethod("OnMouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c.db1, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
            avisos.AddRange(Responder(Sub() c.cmdelimirafila.PerformClick(), , 40))

            Assert.Equal({"Clientes", "¡Eliminar Registro!", "¡Eliminar Registro!"}, avisos.ToArray())
            Assert.Equal("8", CStr(TestDb.Valor("select group_concat(ljdoc) from lugarprod where ljid = 5")))
            Assert.Equal(total, CDbl(TestDb.Valor("select cdeuda from clientes where cid = 5")), 2)
            Assert.Equal(1, c.db1.Rows.Count)
        Finally
            c.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Customer 5 (V12345678) with cuantos debts DOC001, DOC002... of 10 each, opened from main's
    ''' menu on that customer, as the search box finds it.
    ''' </summary>
    Private Shared Function ClienteConDeudas(ByVal nbase As String, ByVal cuantos As Integer) As Clientes
        Empresa(nbase)
        TestDb.Valor("insert into clientes (cid, crif, cnombre, cdeuda, ccompras) values (5, 'V12345678', 'CLIENTE CINCO', " & cuantos * 10 & ", 0)")
        For i As Integer = 1 To cuantos
            TestDb.Valor("insert into lugarprod (ljid, ljdoc, ljfecha, ljfechavence, ljclave, ljtotal, ljdebe) values (5, 'DOC" & i.ToString("000") & "', '01/12/2026', '31/12/2026', 'FCT', 10, 10)")
        Next
        Return ClienteAbierto()
    End Function

    ''' <summary>Customer 5 opened from main's menu, as the search box finds it.</summary>
    Private Shared Function ClienteAbierto() As Clientes
        Formas.Clientes.Dispose()
        Formas.main.FichaDeClientesToolStripMenuItem.PerformClick()
        Dim c As Clientes = Formas.Clientes
        c.txtsearch.Text = "V-12345678"
        Teclea(c.txtsearch, ChrW(13))
        Assert.Equal("CLIENTE CINCO", c.txtnombre.Text)
        Return c
    End Function

    ''' <summary>The text of the notice that Clientes › Aviso de Cobro prints; avisos gets the messages shown.</summary>
    Private Shared Function AvisoDeCobro(ByVal c As Clientes, ByVal avisos As List(Of String)) As String
        Dim antes As Integer = CuentaPdf()
        avisos.AddRange(Responder(Sub() c.AvisoDeCobroToolStripMenuItem.PerformClick(), , 40))
        Return If(NuevoPdf(antes), "")
    End Function

    ''' <summary>
    ''' The collection notice of a customer with no documents prints its header and total, with
    ''' no printer error.
    ''' </summary>
    <Fact>
    Public Sub AvisoDeCobro_SinDocumentosSeImprime()
        Dim c As Clientes = ClienteConDeudas("d3restaurant_m5avisovacio", 0)
        Try
            Dim avisos As New List(Of String)
            Dim aviso As String = AvisoDeCobro(c, avisos)
            Assert.DoesNotContain("Error de impresora", avisos)
            Assert.Contains("Aviso de Cobro Total", aviso)
        Finally
            c.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' A collection notice whose first page fills up with one document still left prints that
    ''' document on a second page. The room of a page is measured first on a longer notice.
    ''' </summary>
    <Fact>
    Public Sub AvisoDeCobro_ElUltimoDocumentoPasaALaSiguientePagina()
        Dim c As Clientes = ClienteConDeudas("d3restaurant_m5avisopagina", 99)
        Dim avisos As New List(Of String)
        Dim cabe As Integer
        Try
            cabe = Text.RegularExpressions.Regex.Matches(AvisoDeCobro(c, avisos).Split(ChrW(12))(0), "DOC\d{3}").Count
        Finally
            c.Dispose()
        End Try
        Assert.InRange(cabe, 2, 97)
        Dim ultimo As String = "DOC" & (cabe + 1).ToString("000")
        TestDb.Valor("delete from lugarprod where ljid = 5 and ljdoc > '" & ultimo & "'")
        c = ClienteAbierto()
        Try
            Assert.Equal(cabe + 1, c.db1.Rows.Count)
            Dim aviso As String = AvisoDeCobro(c, avisos)
            Assert.DoesNotContain("Error de impresora", avisos)
            Assert.Contains(ultimo, aviso)
            Assert.Contains("Aviso de Cobro Total", aviso)
        Finally
            c.Dispose()
        End Try
    End Sub

End Class
