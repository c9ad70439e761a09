Imports System.Windows.Forms

''' <summary>
''' Sale, account and staff forms that were missing, each driven the way the code that opens it drives it:
''' product, service and customer searches, side dishes, combos, returns, debit notes, payments,
''' accounts, customer groups, e-mail and waiters.
''' </summary>
<Collection("Base de datos")>
Public Class SaleAccountAndStaffFormsTests

    Private Shared ReadOnly Formas As Global.JalvaFen.My.MyProject.MyForms = Global.JalvaFen.My.MyProject.Forms

    Private Shared Sub Preparar(ByVal nbase As String)
        TestDb.Preparar(nbase)
        Formas.main.lblfecaja.Text = "14/12/2026" : Formas.main.lblhora.Text = "10:00:00"
    End Sub

    ''' <summary>
    ''' Opens PagoCtrl through modMaster.PreparaCtrlPagoCobro as the callers do; once shown, pays
    ''' with cash and processes, and returns whether the payment was taken.
    ''' </summary>
    Private Shared Function PagarEnEfectivo(ByVal efectivo As String, ByVal abrir As Action) As Boolean
        Dim ok As Boolean = False
        Dim p As PagoCtrl = Formas.PagoCtrl
        AddHandler p.Shown,
            Sub()
                p.lblcash.Text = efectivo
                ok = p.ProcesarPago()
                p.Close()
            End Sub
        Cerrando(abrir)
        p.Dispose()
        Return ok
    End Function

    <Fact>
    Public Sub Busqueda_DevuelveElProductoALaTablaRapida()
        Preparar("d3restaurant_t7busca")
        Valor("insert into productos (pcode, pdescribe, pdepartamento, pventa1, piva, pexiste, pmedida) values " &
              "('A1', 'ARROZ BLANCO', 'COCINA', 5, 'IVA1', 3, 'UNI'), ('B2', 'BISTEC', 'PARRILLA', 12, 'IVA1', 4, 'UNI')")
        ' As Htabla's table button in edit mode opens it.
        Dim b As Busqueda = Formas.Busqueda
        b.lblllamada.Text = "HTablas"
        b.btnadd.Enabled = True
        Assert.True(b.BuscarProductos("bist"))
        Assert.Equal(1, b.db1.Rows.Count)
        Assert.True(b.EnviarProducto(0))
        Assert.Equal("B2", Formas.Htabla.lbltablecontrol.Tag)
        Assert.Equal("BISTEC", Formas.Htabla.lbltablecontrol.Text)
        b.Dispose()
    End Sub

    <Fact>
    Public Sub ListadoServicios_LlevaElServicioAlPresupuesto()
        Preparar("d3restaurant_t7servi")
        Valor("insert into servicios (scode, sdescribe, sdepartamento, sventa1, siva, smedida) values ('S1', 'INSTALACION', 'TECNICO', 30, 'IVA1', 'UNI')")
        Dim l As ListadoServicios = Formas.ListadoServicios
        l.lblllamada.Text = "Presupuestos"
        Assert.True(l.BuscarServicios("insta"))
        l.EnviarServicio(0)
        Assert.Equal("S1", Formas.Presupuestos.txtsearch.Text)
        Assert.Equal("INSTALACION", Formas.Presupuestos.px1.Text)
        l.Dispose()
    End Sub

    <Fact>
    Public Sub ListaClientes_LlenaElDespacho()
        Preparar("d3restaurant_t7lista")
        Valor("insert into clientes (cid, crif, cnombre, cdireccion, ctelefono) values (1, 'V-1', 'LUIS PEREZ', 'CALLE 1', '0414'), (2, 'V-2', 'ANA DIAZ', 'CALLE 2', '0412')")
        Dim l As listaClientes = Formas.listaClientes
        l.chkopcion.Text = "Agregar Resultados a Delivery"
        Assert.True(l.Listar("diaz"))
        Assert.Equal(1, l.db1.Rows.Count)
        l.EnviarCliente(0)
        Assert.Equal("V-2", Formas.Delivery.txtrif.Text)
        Assert.Equal("ANA DIAZ", Formas.Delivery.txtcliente.Text)
        Assert.Equal("CALLE 2", Formas.Delivery.txtdir.Text)
        l.Dispose()
    End Sub

    <Fact>
    Public Sub ContornosI_DejaElContornoElegidoEnVentas()
        Preparar("d3restaurant_t7contor")
        Valor("insert into productos (pcode, pdescribe, pdepartamento, pden) values ('C1', 'PAPAS FRITAS', 'CONTORNOS', 3), ('C2', 'ENSALADA', 'CONTORNOS', 3)")
        ' As ventas asks for a side dish chosen at the table.
        Dim c As contornosI = Formas.contornosI
        c.Tag = "4"
        Assert.True(c.ListarContornos("papas"))
        c.ElegirContorno(0)
        Assert.Equal("C1", Formas.ventas.lblcontorno.Text)
        c.Dispose()
    End Sub

    <Fact>
    Public Sub Frmcombo_GuardaLaComposicionYRecalculaElCosto()
        Preparar("d3restaurant_t7combo")
        Valor("insert into productos (pcode, pdescribe, pden, pcosto) values ('K1', 'COMBO FAMILIAR', 1, 0), ('P1', 'POLLO', 0, 10), ('R1', 'REFRESCO', 0, 2)")
        Valor("insert into servicios (scode, sdescribe, scosto) values ('D1', 'DELIVERY', 3)")
        ' As invent's combo button opens it: cost percentages 10 and 0, margin 50.
        Dim f As frmcombo = Formas.frmcombo
        Assert.True(f.IniciarCombos("K1", "COMBO FAMILIAR", 0, 10, 0, 50, 0, 0, 0))
        Assert.True(f.BuscarComponentes("o"))
        Dim fila As Integer = -1
        For i As Integer = 0 To f.dbbusca.Rows.Count - 1
            Assert.NotEqual("K1", f.dbbusca.Item(0, i).Value)
            If f.dbbusca.Item(0, i).Value = "P1" Then fila = i
        Next
        f.AgregarComponente(fila, 2)
        Assert.True(f.BuscarComponentes("deli"))
        f.AgregarComponente(0, 1)
        Assert.True(f.GuardarCombo())
        Assert.Equal(2L, CLng(Valor("select count(*) from comboss where ccode1 = 'K1'")))
        Assert.Equal(4L, CLng(Valor("select pdepaid from comboss where ccode2 = 'D1'")))
        ' 2 x 10 + 3 = 23, plus 10 % = 25.3; price with a 50 % margin.
        Assert.Equal(23.0, CDbl(Valor("select pcostoreal from productos where pcode = 'K1'")), 2)
        Assert.Equal(25.3, CDbl(Valor("select pcosto from productos where pcode = 'K1'")), 2)
        Assert.Equal(37.95, CDbl(Valor("select pventa1 from productos where pcode = 'K1'")), 2)
        f.Dispose()

        ' When a component's cost changes, invent's repair of combos (modo 3) stores the new cost
        ' without showing anything.
        Valor("update productos set pcosto = 12 where pcode = 'P1'")
        Assert.True(Formas.frmcombo.IniciarCombos("K1", "COMBO FAMILIAR", 3, 10, 0, 50, 0, 0, 0))
        Assert.Equal(27.0, CDbl(Valor("select pcostoreal from productos where pcode = 'K1'")), 2)
        Assert.Equal(12.0, CDbl(Valor("select ccosto from comboss where ccode2 = 'P1'")), 2)
        Formas.frmcombo.Dispose()
    End Sub

    <Fact>
    Public Sub Devolucion_DejaEnEmisionesSoloLoQueRegresa()
        Preparar("d3restaurant_t7devol")
        ' An issued invoice: its row in VENTAS and its lines in the Ventas file.
        Valor("insert into ventas (fpedid, fnumero, fdate, fhora, ftipo, fclienten, ftotal, fcondicion, fcheckpos) values (5, '21', '14/12/2026', '09:00', 'FCT', 'JUAN', 46.4, 'CONTADO', 0)")
        Dim lineas As New DataGridView With {.AllowUserToAddRows = False}
        eLocal_inicia(lineas)
        lineas.Rows.Add(3, "P1", "PLATO", 10, 30, "IVA1", "UNI", "COCINA", 0, 12, 0, "", "", "", "", "", "")
        lineas.Rows.Add(1, "R1", "REFRESCO", 10, 10, "IVA1", "UNI", "BEBIDAS", 0, 4, 0, "", "", "", "", "", "")
        Assert.True(GuardModfactV(lineas, 5, "FCT", "2026\"))

        Dim d As Devolucion = Formas.Devolucion
        Assert.True(d.ListarDocumentos("", "14/12/2026"))
        Assert.Equal(1, d.db1.Rows.Count)
        Assert.True(d.AbrirDocumento(0))
        Assert.Equal(2, d.dblineas.Rows.Count)
        ' One of the three plates comes back, the soft drink does not.
        d.dblineas.Item(4, 0).Value = 1
        d.dblineas.Item(4, 1).Value = 0
        Assert.True(d.PrepararNota())
        Assert.Equal(1, Formas.Emisiones.db1.Rows.Count)
        Assert.Equal(1.0, CDbl(Formas.Emisiones.db1.Item(0, 0).Value))
        Assert.Equal(10.0, CDbl(Formas.Emisiones.db1.Item(4, 0).Value), 2)
        Assert.Equal(11.6, CDbl(Formas.Emisiones.lbltotal.Text), 2)
        d.Dispose()
        Formas.Emisiones.Dispose()
    End Sub

    <Fact>
    Public Sub Ndebito_EmiteLaNotaYLaDejaComoDeuda()
        Preparar("d3restaurant_t7debito")
        Valor("insert into clientes (cid, crif, cnombre, cdeuda) values (4, 'J-40', 'COMERCIAL SOL', 0)")
        ' As Clientes' debit-note menu fills it.
        Dim n As Ndebito = Formas.Ndebito
        n.lblidcl.Text = "4" : n.txtnombre.Text = "COMERCIAL SOL" : n.txtrif.Text = "J-40"
        Assert.True(n.AgregarLinea("Intereses de mora", 100, "IVA1"))
        Dim ok As Boolean
        Cerrando(Sub() ok = n.EmitirNota())
        Assert.True(ok)
        Assert.Equal(116.0, CDbl(Valor("select ftotal from ventas where ftipo = 'NDB'")), 2)
        Assert.Equal(116.0, CDbl(Valor("select ljdebe from lugarprod where ljid = 4 and ljclave = 'NDB'")), 2)
        Assert.Equal(116.0, CDbl(Valor("select cdeuda from clientes where cid = 4")), 2)
        n.Dispose()
    End Sub

    <Fact>
    Public Sub PagoCtrl_AbonaElDocumentoDelClienteHastaLoQueDebe()
        Preparar("d3restaurant_t7pago")
        Valor("insert into clientes (cid, crif, cnombre, cdeuda) values (3, 'V-30', 'ANA', 100)")
        Valor("insert into lugarprod (ljid, ljdoc, ljfecha, ljfechavence, ljclave, ljtotal, ljrec, ljdebe, lyo) values (3, '55', '01/12/2026', '31/12/2026', 'FCT', 100, 0, 100, '9')")
        ' As Clientes' Pagar does for one document.
        Dim abrir As Action = Sub() PreparaCtrlPagoCobro(0, 1, 100, "Pago de Documento # 55 de fecha 01/12/2026", "9", "55", "01/12/2026", 0, 100, 0, True, 3, "")
        ' More than the document owes is refused.
        Assert.False(PagarEnEfectivo("150", abrir))
        Assert.Equal(100.0, CDbl(Valor("select ljdebe from lugarprod where ljdoc = '55'")), 2)

        Assert.True(PagarEnEfectivo("40", abrir))
        Assert.Equal(60.0, CDbl(Valor("select ljdebe from lugarprod where ljdoc = '55'")), 2)
        Assert.Equal(40.0, CDbl(Valor("select ljrec from lugarprod where ljdoc = '55'")), 2)
        Assert.Equal(60.0, CDbl(Valor("select cdeuda from clientes where cid = 3")), 2)
        Assert.Equal(40.0, CDbl(Valor("select fefe from ventas where ftipo = 'COB' and fnumero = '55' and fclienteid = 3")), 2)
    End Sub

    <Fact>
    Public Sub PagoCtrl_PagaLasFacturasDelProveedorEnOrdenYLoAnota()
        Preparar("d3restaurant_t7pagoprov")
        Valor("insert into proveedores (sproid, snombre, srif) values (7, 'DISTRIBUIDORA', 'J-70')")
        Valor("insert into lista_compras (buy_codigo, buy_idprov, buy_numerof, Buy_total, buy_pagado, Buy_conforma, buy_doc) values (10, 7, 'A', 100, 0, 'Aplicada', '1'), (11, 7, 'B', 50, 0, 'Aplicada', '1')")
        ' As proveedor's Pagar does for two documents.
        Assert.True(PagarEnEfectivo("120", Sub() PreparaCtrlPagoCobro(5, 2, 150, "Pago Combinado de (2) Documentos # A-B", "10***Compra***100~11***Compra***50~", "A-B", "Varias Fechas", 0, 150, 0, True, 7, "")))
        Assert.Equal(100.0, CDbl(Valor("select buy_pagado from lista_compras where buy_codigo = 10")), 2)
        Assert.Equal(20.0, CDbl(Valor("select buy_pagado from lista_compras where buy_codigo = 11")), 2)
        ' The line that proveedor lists, and annuls document by document.
        Dim linea() As String = Split(File.ReadAllLines(RGlobaL & Empfolder & "Cuentas\pr_7v.shc")(0), vbTab)
        Assert.Equal("10***Compra***100~11***Compra***20~", linea(6))
        Assert.Equal("Varios Documentos", linea(8))
    End Sub

    <Fact>
    Public Sub Cuenta_ListaLoQueDebenLosClientes()
        Preparar("d3restaurant_t7cuenta")
        Valor("insert into lugarprod (ljid, ljncliente, ljdoc, ljfecha, ljfechavence, ljclave, ljtotal, ljrec, ljdebe) values " &
              "(1, 'ANA', '7', '01/11/2026', '01/12/2026', 'FCT', 80, 30, 50), (2, 'LUIS', '8', '01/12/2026', '31/12/2026', 'FCT', 20, 20, 0)")
        Dim c As Cuenta = Formas.Cuenta
        c.Text = "Cuentas por cobrar a clientes"
        Assert.True(c.CargarCuentas())
        Assert.Equal(1, c.db1.Rows.Count)
        Assert.Equal("Vencida", c.db1.Item(9, 0).Value)
        Assert.Contains("50,00", c.lbltotal.Text)
        c.Dispose()
    End Sub

    <Fact>
    Public Sub Grupos_AlEliminarUnGrupoSusClientesQuedanSinGrupo()
        Preparar("d3restaurant_t7grupos")
        Dim g As grupos = Formas.grupos
        Assert.Equal(1, g.GuardarGrupo("mayoristas", 0))
        Valor("insert into clientes (cid, cnombre, cigrupo) values (1, 'ANA', 1)")
        g.CargarGrupos()
        Assert.Equal("MAYORISTAS", g.db1.Item(1, 0).Value)
        Assert.Equal("1", g.db1.Item(2, 0).Value)
        Assert.True(g.EliminarGrupo(1))
        Assert.Equal(0L, CLng(Valor("select cigrupo from clientes where cid = 1")))
        Assert.Equal(0, g.db1.Rows.Count)
        g.Dispose()
    End Sub

    <Fact>
    Public Sub Enviarcorreo_EnviaYRecuerdaAlDestinatario()
        Preparar("d3restaurant_t7correo")
        ' As Clientes' e-mail menu fills it.
        Dim e As enviarcorreo = Formas.enviarcorreo
        e.txtrecip.Text = "ana@cliente.example"
        e.TextBox1.Text = "Notificación de prueba"
        e.TextBox2.Text = ""
        e.TextBox3.Text = "Apreciado Cliente" & vbCrLf & "Saludos"
        Dim ok As Boolean
        Cerrando(Sub() ok = e.EnviarMensaje())
        Assert.True(ok)
        Assert.Contains("Üana@cliente.example", File.ReadAllText(RGlobaL & Empfolder & "Clientes\Lsend_Mail.dat"))
        e.Dispose()
    End Sub

    <Fact>
    Public Sub Nomina_RecargosDeHorasExtrasYFeriadosEnPorcentaje()
        Preparar("d3restaurant_t7recargo")
        ' 3000 a month: 100 a day, 12.5 an hour, 6 days of 8 hours make 48 hours a week.
        Valor("insert into emprofile (emprid, emprdet, emprtotals, emprdiasxsemanas, emprhorasxdia, emprbono1, emprbono2) values (1, 'COCINERO', 3000, 6, 8, 0, 0)")
        Dim em As empleados = Formas.empleados
        Cerrando(Sub()
                     em.txtrif.Text = "V-1" : em.cmbperiodo.Text = "Semanal" : em.txtquincena.Text = "750"
                     em.cmbsueldo.Text = "1-COCINERO"
                     ' 44 hours a week before overtime; overtime 100 % more, holidays 5 % more.
                     em.numax1.Value = 44 : em.numax2.Value = 100 : em.numax3.Value = 5
                     em.chkdiasfer.CheckState = CheckState.Checked : em.ndiasferi.Value = 1
                     em.lblestado.Text = "Preparando Recibo"
                     em.SumarReciboE()
                 End Sub)
        Assert.Equal(4D, em.nhorasextrasf.Value)
        Assert.Equal(100.0, CDbl(em.lbltothorasestrasf.Text), 2)
        Assert.Equal(105.0, CDbl(em.lbltotdiasfer.Text), 2)
        em.Dispose()
    End Sub

    <Fact>
    Public Sub Nomina_PerfilConSueldoNegativoNoSeGuarda()
        Preparar("d3restaurant_t7perneg")
        Dim em As empleados = Formas.empleados
        em.tlmodifperfil.PerformClick()
        em.SueldoToolStripMenuItem.PerformClick()
        em.txtdetallesueldo.Text = "Ayudante" : em.txtsueldobase.Text = "-300" : em.txbono1.Text = "0" : em.txbono2i.Text = "0"
        Responder(Sub() Manejar(em, "btnadd_Click"))
        Assert.Equal(0L, CLng(Valor("select count(*) from emprofile where emprdet = 'AYUDANTE'")))
        em.Dispose()
    End Sub

    <Fact>
    Public Sub Nomina_PerfilRecalculaAlCambiarDiasYHorasEnSuCasilla()
        Preparar("d3restaurant_t7perfoco")
        Dim em As empleados = Formas.empleados
        AlMostrar(em, Sub()
                          em.TabControl1.SelectedTab = em.TabPage3
                          em.tlmodifperfil.PerformClick()
                          em.SueldoToolStripMenuItem.PerformClick()
                          em.txtsueldobase.Focus() : em.txtsueldobase.Text = "3000"
                          ' 5 days of 8 hours.
                          Assert.Equal("40", em.lblhorasporsemana.Text)
                          em.ndiasxsemana.Focus() : em.ndiasxsemana.Value = 6
                          Assert.Equal("48", em.lblhorasporsemana.Text)
                          em.nhorasxdia.Focus() : em.nhorasxdia.Value = 10
                          Assert.Equal("60", em.lblhorasporsemana.Text)
                      End Sub, Sub() em.Show())
    End Sub

    <Fact>
    Public Sub Presupuestos_ConElDeposito1MuestraSuExistencia()
        Preparar("d3restaurant_t7presdep")
        Valor("insert into productos (pcode, pdescribe, pdepartamento, pventa1, piva, pexiste, pdeposito1, pmedida) values ('A1', 'ARROZ BLANCO', 'COCINA', 5, 'IVA1', 3, 7, 'UNI')")
        Dim p As Presupuestos = Formas.Presupuestos
        ' As the location toggle leaves it for deposit 1.
        p.lblubica.Text = "1"
        Assert.True(p.BuscarPorProductos("A1"))
        Assert.Equal("ARROZ BLANCO", p.px1.Text)
        Assert.Equal(7.0, CDbl(p.pxexist.Text))
        p.Dispose()
    End Sub

    <Fact>
    Public Sub Produce_EstimadoDe60DiasDaLaFecha()
        Preparar("d3restaurant_t7prod60")
        ' Code 6 is the formula's "60 días".
        Dim f As New Produce()
        Assert.Equal(#2/12/2027#, CDate(f.DevFechaEstime("14/12/2026", 6)))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub Mesoneros_GuardaAlMesoneroYNoRepiteSuClave()
        Preparar("d3restaurant_t7meson")
        Dim m As mesoneros = Formas.mesoneros
        m.txtnombre.Text = "Pedro" : m.txtporcent.Text = "10" : m.txtcode.Text = "1234"
        m.nu1.Value = 1 : m.nu2.Value = 10
        Assert.True(m.GuardarMesonero())
        Assert.Equal("PEDRO|1234|1|10", Valor("select concat(vnombre, '|', vcode, '|', mb1, '|', mb2) from mesoneros"))
        ' Invoicing adds the sale; the list shows the commission it earns.
        Assert.True(ComisionVende(CStr(Valor("select vid from mesoneros")) & "-PEDRO", 5, 200))
        m.CargarMesoneros()
        Assert.Equal(20.0, CDbl(m.db1.Item(7, 0).Value), 2)

        m.txtnombre.Text = "Jose" : m.txtcode.Text = "1234"
        Dim ok As Boolean = True
        Cerrando(Sub() ok = m.GuardarMesonero())
        Assert.False(ok)
        Assert.Equal(1L, CLng(Valor("select count(*) from mesoneros")))
        m.Dispose()
    End Sub
End Class
