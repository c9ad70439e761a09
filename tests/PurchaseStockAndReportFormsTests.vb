Imports System.Linq
Imports System.Windows.Forms

''' <summary>
''' The forms whose layout was missing (orden, Produce, Traslados, compras): each is opened as the
''' program opens it, filled as a user fills it, and its main action is run.
''' </summary>
Public Class PurchaseStockAndReportFormsTests

    Private Shared Function Empezar(ByVal nbase As String) As String
        Dim raiz As String = TestDb.Preparar(nbase)
        JalvaFen.My.MyProject.Forms.main.lblfecaja.Text = Today.ToString("dd/MM/yyyy")
        Sql("INSERT INTO productos(pcode, pdescribe, pmedida, pden, piva, pexiste, pcosto, pventa1, pdeposito1, pdeposito2, pdeposito3) VALUES(@p0, @p1, 'UNI', 0, 'IVA1', 10, 5, 8, 0, 0, 0);", "P1", "Harina")
        Return raiz
    End Function

    <Fact>
    Public Sub OrdenGuardaLaOrdenConSusRenglones()
        Dim raiz As String = Empezar("d3restaurant_layouta1")
        Dim f As New orden()
        f.Show()
        f.txtrifprov.Text = "J-123" : f.txtprov.Text = "Proveedor Uno"
        f.txtconcepto.Text = "Harina" : f.pxiva.Text = "EXENTO" : f.txtprecio.Text = "10" : f.txtcant.Text = "2"
        f.Btnadd.PerformClick()
        Assert.Equal(1, f.db1.Rows.Count)
        Assert.Equal(20.0, CDbl(f.LBLSUBtotal.Text))
        f.lblruta.Text = raiz & "orden.pst"
        ResponderSi(Sub() f.GuardarPedidoToolStripMenuItem.PerformClick())
        Assert.Equal("Guardado", f.lblestado.Text)
        Assert.Contains("^J-123^Proveedor Uno^", File.ReadAllText(raiz & "orden.pst"))
        f.Close()
    End Sub

    ''' <summary>
    ''' The printed purchase order shows on its RETENIDO line the amount withheld (ISLR 2 of 20),
    ''' not the total to pay (18).
    ''' </summary>
    <Fact>
    Public Sub OrdenImpresaMuestraLoRetenido()
        Dim raiz As String = Empezar("d3restaurant_m7orden")
        Dim f As New orden()
        f.Show()
        f.txtrifprov.Text = "J-123" : f.txtprov.Text = "Proveedor Uno"
        f.txtislr.Text = "2"
        f.txtconcepto.Text = "Harina" : f.pxiva.Text = "EXENTO" : f.txtprecio.Text = "10" : f.txtcant.Text = "2"
        f.Btnadd.PerformClick()
        Assert.Equal(18.0, CDbl(f.lbltotalventa.Text))
        f.lblruta.Text = raiz & "orden.pst"
        ResponderSi(Sub() f.GuardarPedidoToolStripMenuItem.PerformClick())
        Dim desde As Date = Now
        Responder(Sub() f.ImprimirToolStripMenuItem.PerformClick())
        f.Close()
        Dim impreso As String = PdfCon(desde, "PROVEEDOR UNO")
        Assert.NotNull(impreso)
        Dim retenido As String = Split(impreso, vbLf).First(Function(l) l.Contains("RETENIDO")).Trim()
        Assert.EndsWith("2,00", retenido)
        Assert.DoesNotContain("18,00", retenido)
    End Sub

    <Fact>
    Public Sub ProduceCreaLaProduccionDeUnaFormula()
        Empezar("d3restaurant_layouta2")
        Sql("INSERT INTO productos(pcode, pdescribe, pmedida, pden, piva) VALUES('PF', 'Pan', 'UNI', 0, 'IVA1');")
        Sql("INSERT INTO formula_list(flid, flnombre, fltime, flfinalqty) VALUES(7, 'Pan de harina', 2, 1);")
        Sql("INSERT INTO formula_prd(fpidlist, fpcode, fpproducto, fpqty, fpunidad, fptipoprod, fpcheck) VALUES(7, 'P1', 'Harina', 1, 0, 0, 0);")
        Dim f As New Produce()
        f.Show()
        f.TabControl1.SelectedIndex = 1
        ' The formula dialog leaves the chosen formula and its final product on the form.
        ResponderSi(Sub() f.btnnew.PerformClick(), Sub(d)
                                                        f.lblidreceta.Text = "7" : f.lblcodprodfinal.Text = "PF"
                                                        d.Close()
                                                    End Sub)
        Assert.Equal(1, f.dbformulal.RowCount)
        f.txtnameproduce.Text = "Pan del dia" : f.txtcant.Text = "2" : f.txtlote.Text = "L-1"
        ResponderSi(Sub() f.cmdsalvar.PerformClick())
        Assert.Equal(1L, CLng(TestDb.Valor("select count(*) from produce_list where plnrolote='L-1'")))
        Assert.True(Val(f.lblidproduce.Text) > 0)
        f.Close()
    End Sub

    ''' <summary>
    ''' A new batch keeps the final location picked for it: Deposito 2 is stored as 2 and shown again
    ''' when the saved batch is reloaded.
    ''' </summary>
    <Fact>
    Public Sub ProduceGuardaLaUbicacionFinalElegida()
        Empezar("d3restaurant_layouta2u")
        Sql("INSERT INTO productos(pcode, pdescribe, pmedida, pden, piva) VALUES('PF', 'Pan', 'UNI', 0, 'IVA1');")
        Sql("INSERT INTO formula_list(flid, flnombre, fltime, flfinalqty) VALUES(7, 'Pan de harina', 2, 1);")
        Sql("INSERT INTO formula_prd(fpidlist, fpcode, fpproducto, fpqty, fpunidad, fptipoprod, fpcheck) VALUES(7, 'P1', 'Harina', 1, 0, 0, 0);")
        Dim f As New Produce()
        f.Show()
        f.TabControl1.SelectedIndex = 1
        ResponderSi(Sub() f.btnnew.PerformClick(), Sub(d)
                                                        f.lblidreceta.Text = "7" : f.lblcodprodfinal.Text = "PF"
                                                        d.Close()
                                                    End Sub)
        f.txtnameproduce.Text = "Pan del dia" : f.txtcant.Text = "2" : f.txtlote.Text = "L-1"
        f.cmbubicafin.Text = "Deposito 2"
        ResponderSi(Sub() f.cmdsalvar.PerformClick())
        Assert.Equal(2L, CLng(TestDb.Valor("select plfinaluni from produce_list where plnrolote='L-1'")))
        Assert.Equal("Deposito 2", f.cmbubicafin.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub TrasladosProcesaUnAutoconsumo()
        Empezar("d3restaurant_layouta3")
        Sql("INSERT INTO usuarios(user, password, logsg, permisos, logsr) VALUES('prueba', @p0, 25, '1111111111111111111111111', 0);", New Correo().EncriptarCadena("clave1"))
        Dim f As New Traslados()
        f.Show()
        ' The Seguro gate asks for the user's password before a new self-consumption starts.
        ResponderSi(Sub() f.cmdnuevo.PerformClick(), Sub(d)
                                                         Dim p As pasword = CType(d, pasword)
                                                         p.cmbuser.Text = "prueba"
                                                         For Each c As Char In "clave1@" : p.peticion(c) : Next
                                                     End Sub)
        Assert.Equal(1, f.TabControl1.SelectedIndex)
        f.txt1.Text = "Juan" : f.cmbmotivo.Text = "Uso propio" : f.txt2.Text = "Consumo de cocina"
        f.cmborigenA.SelectedIndex = 0
        Assert.Equal("Existencia Local", f.lblorigen.Text)
        f.t1.Text = "P1" : f.Find_Ajuste("P1", False)
        f.txtcant.Text = "2"
        f.btnagrega.PerformClick()
        Assert.Equal(1, f.dbajuste.Rows.Count)
        ResponderSi(Sub() f.cmdproceder.PerformClick())
        Assert.Equal(1L, CLng(TestDb.Valor("select count(*) from traslado where trtipo='AUTC' and trresponsable='Juan'")))
        Assert.Equal(0, f.TabControl1.SelectedIndex)
        f.SalirToolStripMenuItem.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub

    ''' <summary>
    ''' Runs report clave of Reportes for today, as a double-click on the list does, and gives the
    ''' report window.
    ''' </summary>
    Private Shared Function Informe(ByVal clave As Integer) As Lreports
        Dim r As Reportes = JalvaFen.My.MyProject.Forms.Reportes
        r.lbltitulo.Text = "Informe " & clave
        Assert.True(CBool(Llamar(r, "aMake_Process", clave, CShort(0), Today, Today)))
        Return JalvaFen.My.MyProject.Forms.Lreports
    End Function

    ''' <summary>
    ''' The monthly inventory read from the backup R-IN file takes the tax out of the exits total
    ''' that includes it: 116 at 16% is 100 net and 16 tax.
    ''' </summary>
    <Fact>
    Public Sub InventarioMensualDelRespaldoSacaElImpuestoDelTotal()
        Empezar("d3restaurant_h7respaldo")
        yesIva = True : Iva1 = 16
        File.WriteAllLines(RGlobaL & Empfolder & "Data\R-IN" & Today.ToString("MM-yyyy") & ".Res", {
            String.Join(vbTab, "P1", "Harina", "1", "VIVERES", "1", "PROV", "IVA1", "0", "0", "0", "0", "1", "0", "0", "0", "116", "0", "0", "0", "0", "0", "0", "0")})
        Dim l As Lreports = Informe(13)
        Assert.Equal(100.0, CDbl(l.dbh.Item(15, 0).Value))
        Assert.Equal(16.0, CDbl(l.dbh.Item(22, 0).Value))
        l.Close()
    End Sub

    <Fact>
    Public Sub ProductosMasVendidosDelDiaSeOrdenanPorSalidas()
        Empezar("d3restaurant_h7vendidos")
        File.WriteAllLines(RGlobaL & Empfolder & "Data\fP-IN" & Today.ToString("dd-MM-yyyy") & ".Res", {
            String.Join(vbTab, "P1", "Harina", "1", "VIVERES", "1", "PROV", "IVA1", "2", "20", "10"),
            String.Join(vbTab, "P2", "Azucar", "1", "VIVERES", "1", "PROV", "IVA1", "5", "50", "25")})
        Dim l As Lreports = Informe(50)
        Assert.Equal({"P2", "P1"}, {CStr(l.dbh.Item(0, 0).Value), CStr(l.dbh.Item(0, 1).Value)})
        Assert.Equal(5.0, CDbl(l.dbh.Item(7, 0).Value))
        Assert.Equal(1, Split(l.dbh.Columns(9).HeaderText, Mone.ToString).Length - 1)
        l.Close()
    End Sub

    <Fact>
    Public Sub ChequesEmitidosListaSoloLosEmitidos()
        Empezar("d3restaurant_h7cheques")
        File.WriteAllLines(RGlobaL & Empfolder & "Servicios\CHK" & Today.ToString("MM-yyyy") & ".cqs", {
            String.Join(vbTab, Today.ToString("dd/MM/yyyy"), "1", "R-100", "Banco Uno", "100", "0", "Cobro"),
            String.Join(vbTab, Today.ToString("dd/MM/yyyy"), "2", "E-200", "Banco Dos", "40", "0", "Pago")})
        Dim l As Lreports = Informe(48)
        Assert.Equal(1, l.dbh.RowCount)
        Assert.Equal("E-200", CStr(l.dbh.Item(1, 0).Value))
        l.Close()
    End Sub

    <Fact>
    Public Sub EntradasEspecialesDelDiaSeMuestran()
        Empezar("d3restaurant_h7especiales")
        File.WriteAllLines(RGlobaL & Empfolder & "Servicios\SpDifMoney" & Today.ToString("MM-yyyy") & ".dat", {
            "{" & String.Join(vbTab, Today.ToString("dd/MM/yyyy"), "+", "USD", "10", "5", "50", "Entrada de divisas", "0")})
        Dim l As Lreports = Informe(60)
        Assert.Equal("USD", CStr(l.dbh.Item(1, 0).Value))
        l.Close()
    End Sub

    <Fact>
    Public Sub ServiciosAnuladosDelDiaLeeElArchivoDelDia()
        Empezar("d3restaurant_h7anulados")
        File.WriteAllLines(RGlobaL & Empfolder & "Data\fSP-EN" & Today.ToString("dd-MM-yyyy") & ".Res", {
            String.Join(vbTab, "S1", "Corte", "1", "SERVICIO", "1", "PROV", "IVA1", "1", "10", "5", "0", "0", "", "", "", "", "", "0", "0")})
        Dim l As Lreports = Informe(56)
        Assert.Equal("S1", CStr(l.dbh.Item(0, 0).Value))
        l.Close()
    End Sub

    ''' <summary>
    ''' The printed list of serials shows each warranty under the Garantía heading and each serial
    ''' under the Seriales heading, as the rows are drawn warranty first.
    ''' </summary>
    <Fact>
    Public Sub ListadoDeSerialesImpresoLlevaCadaValorBajoSuTitulo()
        Empezar("d3restaurant_h7seriales")
        Dim f As New FindSerial()
        f.lblquien.Text = "Seriales" : f.Txtpedidito.Text = "SN-H7"
        f.PrepararLugar()
        f.db1.Rows.Add(Today.ToString("dd/MM/yyyy"), "FCT", "5", "21", "JUAN", "V-123", "SN-H7-001", "6 MESES")
        f.Show()
        Dim desde As Date = Now
        Responder(Sub() f.btnprint.PerformClick())
        f.Close()
        Dim impreso As String = PdfCon(desde, "(SN-H7)")
        Assert.NotNull(impreso)
        Dim titulos As String = Split(impreso, vbLf).First(Function(l) l.Contains("Garantía"))
        Dim fila As String = Split(impreso, vbLf).First(Function(l) l.Contains("SN-H7-001"))
        Assert.True(titulos.IndexOf("Garantía") < titulos.IndexOf("Seriales"), titulos)
        Assert.True(fila.IndexOf("6 MESES") < fila.IndexOf("SN-H7-001"), fila)
    End Sub

    <Fact>
    Public Sub ComprasGuardaUnaCompraNuevaConSuProducto()
        Empezar("d3restaurant_layouta4")
        Dim f As New compras()
        f.Show()
        f.tlnueva.PerformClick()
        Assert.True(f.Panel1.Enabled)
        f.txtprov.Text = "Proveedor Uno" : f.txtrifprov.Text = "J-123" : f.txtnumfac.Text = "F-100" : f.txtcontrol.Text = "C-100"
        ResponderSi(Sub() f.btnfinpaso1.PerformClick())
        Assert.Equal(1, f.TabC2.SelectedIndex)
        f.Buscar_producto_enCompras("P1")
        f.txtcosto.Text = "5" : f.txtprecio1.Text = "9" : f.txtexistencia.Text = "3"
        ResponderSi(Sub() f.btnagregaprod.PerformClick())
        Dim codigo As String = f.lblcompran.Text
        Assert.Equal(1L, CLng(TestDb.Valor("select count(*) from lista_compras where buy_numerof='F-100'")))
        f.db3(0, 0).Value = 4
        ResponderSi(Sub() f.tlsalvar.PerformClick())
        Assert.StartsWith("4" & vbTab & "P1", File.ReadAllLines(RGlobaL & Empfolder & "Servicios\" & codigo & ".dat")(0))
        Assert.Equal(1L, CLng(TestDb.Valor("select count(*) from lista_compras where buy_numerof='F-100'")))
        f.Close()
    End Sub
End Class
