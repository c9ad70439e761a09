Imports System.Linq
Imports System.Windows.Forms

''' <summary>
''' Purchase jobs, each through the menu item or button the program joins: apply and delete a
''' purchase, purchase lists, accounts payable, purchase retentions and stock transfers.
''' </summary>
Public Class JobsPurchaseTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        WhitoutSafe = False : ltrue = False : IsAgenteIva = False
        CerrarVentanas()
    End Sub

    ''' <summary>
    ''' Runs act while Responder answers the windows it opens; a file dialog first gets the name
    ''' archivo in its empty name box, then saves.
    ''' </summary>
    Private Shared Sub GuardarComo(ByVal act As Action, ByVal archivo As String)
        Responder(act, Function(arriba)
                           For Each c As Control In Controles(arriba)
                               If c.GetType() Is GetType(ComboBox) AndAlso c.Text = "" Then c.Text = archivo
                           Next
                           Return False
                       End Function)
    End Sub

    ''' <summary>
    ''' A new company with product P1 (10 in stock, cost 5) and an administrator online who passes
    ''' the gates without a password.
    ''' </summary>
    Private Shared Function Empezar(ByVal nbase As String) As String
        Dim raiz As String = TestDb.Preparar(nbase)
        JalvaFen.My.MyProject.Forms.main.lblfecaja.Text = Today.ToString("dd/MM/yyyy")
        Quien_es = "251111111111111111111111111" : Quien_esDiario = "25" : UserOnline = "master"
        WhitoutSafe = True : exOpera = False
        Sql("INSERT INTO productos(pcode, pdescribe, pmedida, pden, piva, pexiste, pcosto, pventa1, pdeposito1, pdeposito2, pdeposito3) VALUES(@p0, @p1, 'UNI', 0, 'IVA1', 10, 5, 8, 0, 0, 0);", "P1", "Harina")
        Return raiz
    End Function

    ''' <summary>A credit purchase of 3 units of P1 at 5, entered and saved as the user does.</summary>
    Private Shared Function NuevaCompra(ByVal factura As String) As compras
        Dim f As New compras()
        f.Show()
        f.tlnueva.PerformClick()
        f.txtprov.Text = "Proveedor Uno" : f.txtrifprov.Text = "J-123" : f.txtnumfac.Text = factura : f.txtcontrol.Text = "C-" & factura
        f.txtidprov.Text = "1" : f.rbcre.Checked = True
        Responder(Sub() f.btnfinpaso1.PerformClick())
        f.Buscar_producto_enCompras("P1")
        f.txtcosto.Text = "5" : f.txtprecio1.Text = "9" : f.txtexistencia.Text = "3"
        Responder(Sub() f.btnagregaprod.PerformClick())
        Return f
    End Function

    ''' <summary>Selects the purchase of a document in the list and opens it, as a double click does.</summary>
    Private Shared Sub Abrir(ByVal f As compras, ByVal factura As String)
        Dim fila As DataGridViewRow = f.Dbcompra.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(2).Value) = factura)
        f.Dbcompra.CurrentCell = fila.Cells(0)
        Manejar(f, "dbcompra_Click")
        Responder(Sub() Manejar(f, "dbcompra_DoubleClick"))
    End Sub

    <Fact>
    Public Sub ComprasAplicaLaCompraAlInventarioYAlProveedor()
        Empezar("d3restaurant_jp1")
        Dim f As compras = NuevaCompra("F-100")
        Responder(Sub() f.button8.PerformClick())
        Assert.Equal(13.0, Num("select pexiste from productos where pcode='P1'"))
        Assert.Equal("Aplicada|0", CStr(TestDb.Valor("select concat(buy_conforma, '|', round(buy_pagado)) from lista_compras where buy_numerof='F-100'")))
        Assert.Equal(17.4, Num("select lbtotal from lbcompras where lbnfac='F-100'"), 2)
        Assert.Contains("Compra a: Proveedor Uno", File.ReadAllText(RGlobaL & Empfolder & "Data\inh\P1" & Today.Year & ".d3x"))
        f.Close()
    End Sub

    <Theory>
    <InlineData(0, 10.0)>
    <InlineData(1, 13.0)>
    <InlineData(2, 10.0)>
    Public Sub ComprasEliminaUnaCompra(ByVal variante As Integer, ByVal queda As Double)
        Empezar("d3restaurant_jp2")
        Dim f As compras = NuevaCompra("F-200")
        If variante = 2 Then
            ' A purchase not applied is left, and then picked in the list.
            Responder(Sub() f.tlcancel.PerformClick())
            f.Dbcompra.CurrentCell = f.Dbcompra(0, 0)
            Manejar(f, "dbcompra_Click")
        Else
            Responder(Sub() f.button8.PerformClick())
            Abrir(f, "F-200")
        End If
        Dim item As ToolStripMenuItem = {f.EliminarCompraAplicadaYQuitarLosProductosDelInventarioToolStripMenuItem, f.EliminarCompraAplicadaSINQuitarLosProductosDelInventarioToolStripMenuItem, f.EliminarCompraNoAplicadaSinAplicarToolStripMenuItem1}(variante)
        Responder(Sub() item.PerformClick())
        Assert.Equal(0L, CLng(TestDb.Valor("select count(*) from lista_compras where buy_numerof='F-200'")))
        Assert.Equal(0L, CLng(TestDb.Valor("select count(*) from lbcompras where lbnfac='F-200'")))
        Assert.Equal(queda, Num("select pexiste from productos where pcode='P1'"))
        f.Close()
    End Sub


    <Fact>
    Public Sub ComprasAnulaLaUnicaCompraYConservaElCostoPromedio()
        Empezar("d3restaurant_jp7")
        Dim f As compras = NuevaCompra("F-500")
        Responder(Sub() f.button8.PerformClick())
        Abrir(f, "F-500")
        Responder(Sub() f.EliminarCompraAplicadaYQuitarLosProductosDelInventarioToolStripMenuItem.PerformClick())
        ' With no initial inventory the entries are back at zero; the average cost stays.
        Assert.Equal(10.0, Num("select pexiste from productos where pcode='P1'"))
        Assert.Equal("5.00", CStr(TestDb.Valor("select ifnull(round(pcostosalen, 2), 'NULL') from productos where pcode='P1'")))
        f.Close()
    End Sub

    <Fact>
    Public Sub ComprasEnLaTerceraMonedaUsaSuTasa()
        Empezar("d3restaurant_jp8")
        Sql("UPDATE fijos SET hfmone2 = 'USD', hvmone2 = '10', hfmone3 = 'EUR', hvmone3 = '20';")
        Assert.True(CargarSetupValues())
        Dim f As New compras()
        f.Show()
        f.tlnueva.PerformClick()
        f.txtprov.Text = "Proveedor Uno" : f.txtrifprov.Text = "J-123" : f.txtnumfac.Text = "F-600" : f.txtcontrol.Text = "C-F-600"
        f.txtidprov.Text = "1" : f.rbcre.Checked = True
        f.cmbmoneda.Text = "EUR"
        Responder(Sub() f.btnfinpaso1.PerformClick())
        f.Buscar_producto_enCompras("P1")
        f.txtcosto.Text = "5" : f.txtprecio1.Text = "200" : f.txtexistencia.Text = "3"
        Responder(Sub() f.btnagregaprod.PerformClick())
        Responder(Sub() f.button8.PerformClick())
        ' 5 EUR at 20 each is 100 in the national currency.
        Assert.Equal(100.0, Num("select pcostoreal from productos where pcode='P1'"), 2)
        f.Close()
    End Sub


    <Fact>
    Public Sub ComprasImprimeYExportaElListado()
        Dim raiz As String = Empezar("d3restaurant_jp3")
        Dim f As compras = NuevaCompra("F-300")
        Responder(Sub() f.button8.PerformClick())
        Dim antes As Integer = CuentaPdf()
        Responder(Sub() f.ToolStripButton4.PerformClick())
        Dim listado As String = NuevoPdf(antes)
        Assert.NotNull(listado)
        Assert.Contains("F-300", listado)
        GuardarComo(Sub() f.ExportarTodosLosProductosEnCadaCompraListadaToolStripMenuItem.PerformClick(), raiz & "lineas.xls")
        Assert.Contains(File.ReadAllLines(raiz & "lineas.xls"), Function(l) l.Contains("P1" & vbTab & "Harina") AndAlso l.Contains("F-300"))
        f.Close()
    End Sub

    <Fact>
    Public Sub ProveedorListaYPagaSusDocumentos()
        Empezar("d3restaurant_jp4")
        Dim hoy As String = Today.ToString("dd/MM/yyyy")
        Sql("INSERT INTO proveedores(sproid, snombre, srif) VALUES(7, 'DISTRIBUIDORA', 'J-70');")
        Sql("INSERT INTO lista_compras(buy_codigo, buy_fecha, buy_idprov, buy_numerof, buy_fechavence, Buy_total, buy_pagado, Buy_conforma, buy_doc) VALUES(10, @p0, 7, 'A', @p0, 100, 0, 'Aplicada', '1'), (11, @p0, 7, 'B', @p0, 50, 50, 'Aplicada', '1');", hoy)
        Sql("INSERT INTO lista_gastos(gref, gfecha, gidprov, gnumerof, gfechavence, gbtotal, gpagado, gnota) VALUES(20, @p0, 7, 'G', @p0, 30, 30, 0);", hoy)
        ltrue = True
        Dim p As New proveedor()
        p.lblaccion.Text = "0"
        p.Show()
        Assert.True(p.FindProvee("7"))
        ' All documents lists the paid purchase and the paid expense too, on the history page.
        Dim pagina As Control = p.date1
        Do Until TypeOf pagina Is TabPage : pagina = pagina.Parent : Loop
        CType(pagina.Parent, TabControl).SelectedTab = CType(pagina, TabPage)
        p.TodosLosDocumentosToolStripMenuItem.PerformClick()
        p.cmdfind.PerformClick()
        Assert.Equal({"A", "B", "G"}, p.dbhistoricpay.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(2).Value)).OrderBy(Function(x) x).ToArray())
        ' The pending one is paid in cash through PagoCtrl.
        Assert.Equal(1, p.dbfact.Rows.Count)
        p.dbfact.Rows(0).Selected = True
        Manejar(p, "dbfact_MouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Dim pago As PagoCtrl = JalvaFen.My.MyProject.Forms.PagoCtrl
        AddHandler pago.Shown, Sub()
                                   pago.lblcash.Text = "100"
                                   pago.BeginInvoke(New MethodInvoker(Sub() pago.btnprocesar.PerformClick()))
                               End Sub
        Responder(Sub() p.tlpagar.PerformClick())
        Assert.Equal(100.0, Num("select buy_pagado from lista_compras where buy_codigo=10"))
        p.Close()
    End Sub

    ''' <summary>
    ''' Annulling a payment of 100 on an expense of 100 of which 30 stands paid: the expense's lookup
    ''' (GetDocCompraDBL, as proveedor's Anular Pago asks it) takes back the 30 and leaves 70 to the
    ''' supplier.
    ''' </summary>
    <Fact>
    Public Sub ProveedorAnularPago_UnGastoDevuelveLoPagado()
        Empezar("d3restaurant_jp9")
        Sql("INSERT INTO lista_gastos(gref, gfecha, gidprov, gnumerof, gbtotal, gpagado, gnota) VALUES(20, @p0, 7, 'G', 100, 30, 0);", Today.ToString("dd/MM/yyyy"))
        Assert.Equal("M|30|70", GetDocCompraDBL("20", 1, 100))
    End Sub

    <Fact>
    Public Sub TrasladosPasaExistenciaDeUnDepositoAOtro()
        Empezar("d3restaurant_jp5")
        Dim f As New Traslados()
        f.Show()
        Responder(Sub() f.cmdnewtr.PerformClick())
        Assert.Equal(2, f.TabControl1.SelectedIndex)
        f.TXTE1.Text = "Juan" : f.CMBE2.Text = "Traslado entre depositos" : f.txte5.Text = "Pedro"
        f.cmbe4.SelectedIndex = 0 : f.cmbe7.SelectedIndex = 1
        f.te1.Text = "P1" : f.Find_Ajuste("P1", True)
        f.txtc1.Text = "4"
        Responder(Sub() f.cmdagrg.PerformClick())
        Assert.Equal(1, f.dbtrl.Rows.Count)
        ' The transfer order is printed as it is made.
        f.chkorden.Checked = True
        Dim antes As Integer = CuentaPdf()
        Responder(Sub() f.cmdpr.PerformClick())
        Assert.Contains("Harina", NuevoPdf(antes))
        Assert.Equal("6|4", CStr(TestDb.Valor("select concat(round(pexiste), '|', round(pdeposito1)) from productos where pcode='P1'")))
        Assert.Equal("Existencia Local|Deposito 1", CStr(TestDb.Valor("select concat(trorigen, '|', trdestino) from traslado where trtipo='TRLO' and trresponsable='Juan'")))
        f.Close()
    End Sub
    <Fact>
    Public Sub TrasladosRechazaUnaCantidadNegativa()
        Empezar("d3restaurant_jp9")
        Dim f As New Traslados()
        f.Show()
        Responder(Sub() f.cmdnewtr.PerformClick())
        f.TXTE1.Text = "Juan" : f.CMBE2.Text = "Traslado entre depositos" : f.txte5.Text = "Pedro"
        f.cmbe4.SelectedIndex = 0 : f.cmbe7.SelectedIndex = 1
        f.te1.Text = "P1" : f.Find_Ajuste("P1", True)
        f.txtc1.Text = "-4"
        Responder(Sub() f.cmdagrg.PerformClick())
        Assert.Equal(0, f.dbtrl.Rows.Count)
        f.Close()
    End Sub
    <Fact>
    Public Sub ComprasAnotaLaLineaDeRetencionDelAgente()
        Empezar("d3restaurant_jp6")
        IsAgenteIva = True : RifEmpresa.Length = 0 : RifEmpresa.Append("J-999")
        Sql("INSERT INTO productos(pcode, pdescribe, pmedida, pden, piva, pexiste, pcosto, pventa1, pdeposito1, pdeposito2, pdeposito3) VALUES('P2', 'Leche', 'UNI', 0, 'IVA2', 10, 5, 8, 0, 0, 0);")
        Dim f As compras = NuevaCompra("F-400")
        f.Buscar_producto_enCompras("P2")
        f.txtcosto.Text = "5" : f.txtprecio1.Text = "9" : f.txtexistencia.Text = "2"
        Responder(Sub() f.btnagregaprod.PerformClick())
        Responder(Sub() f.button8.PerformClick())
        ' One line for each rate: 15 at 16 % and 10 at 8 %.
        Dim lineas() As String = File.ReadAllLines(RGlobaL & Empfolder & "Data\RetencionesJ999.res")
        Assert.Equal({"16|2,40", "8|0,80"}, lineas.Select(Function(l) Split(l, vbTab)(10) & "|" & Split(l, vbTab)(11)).ToArray())
        Dim linea() As String = Split(lineas(0), vbTab)
        Assert.Equal({"C", "01 Factura", "J-123", "F-400", "C-F-400"}, linea.Skip(1).Take(5).ToArray())
        Assert.Equal("J-999", linea(12))
        f.Close()
    End Sub
    ''' <summary>
    ''' Expenses in the purchase book: an invoice taxed at two rates gives the withholding agent
    ''' one line for each rate, and a debit note adds to the book, its amounts positive.
    ''' </summary>
    <Fact>
    Public Sub Gastos_RetencionPorAlicuotaYNotaDeDebitoEnElLibro()
        Empezar("d3restaurant_jp10")
        IsAgenteIva = True : RifEmpresa.Length = 0 : RifEmpresa.Append("J-999")
        Dim g As gastos = JalvaFen.My.MyProject.Forms.gastos
        Responder(Sub() JalvaFen.My.MyProject.Forms.main.mnugastos.PerformClick())
        For Each documento As String In {"Factura", "Nota de Débito"}
            g.NuevaCompraToolStripMenuItem.PerformClick()
            g.CheckBox1.CheckState = CheckState.Unchecked
            g.cmbtipodoc.SelectedItem = documento
            g.txtrifprov.Text = "J-30000001" : g.txtprov.Text = "SERVICIOS ELECTRICOS CA"
            g.cmbgastos.SelectedItem = g.cmbgastos.Items.Cast(Of String)().First(Function(i) i.EndsWith("GASTOS DEL LOCAL"))
            g.txtdescribo.Text = "Luz" : g.txtnumfac.Text = Left(documento, 1) & "-100" : g.txtcontrol.Text = "00-200"
            If documento <> "Factura" Then g.txtna.Text = "F-100"
            g.txtbase1.Text = "100" : g.txtbase2.Text = "50"
            Responder(Sub() g.btnaplica.PerformClick())
        Next
        Dim lineas() As String = File.ReadAllLines(RGlobaL & Empfolder & "Data\RetencionesJ999.res")
        Assert.Equal({"16|16,00", "8|4,00"}, lineas.Take(2).Select(Function(l) Split(l, vbTab)(10) & "|" & Split(l, vbTab)(11)).ToArray())
        Assert.Equal("170|100|16", TestDb.Valor("select concat(round(lbtotal), '|', round(lbbase1), '|', round(lbiva1)) from lbcompras where lbtipo = 4"))
        g.Close()
    End Sub
End Class
