Imports System.Linq
Imports System.Windows.Forms

''' <summary>
''' The forms whose layout was missing (orden, Produce, Traslados, compras): each is opened as the
''' program opens it, filled as a user fills it, and its main action is run.
''' </summary>
Public Class LayoutATests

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
