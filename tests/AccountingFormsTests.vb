Imports System.Linq
Imports System.Windows.Forms

''' <summary>
''' Accounting forms that were missing, each opened by the code that opens it in the program and
''' driven as a user drives it: the sales report, the VAT books with their summary, ISLR
''' retentions received, fixed assets and production formulas.
''' </summary>
<Collection("Base de datos")>
Public Class AccountingFormsTests

    Private Shared ReadOnly Formas As Global.JalvaFen.My.MyProject.MyForms = Global.JalvaFen.My.MyProject.Forms

    Private Shared Sub Empezar(ByVal nbase As String)
        TestDb.Preparar(nbase)
        Formas.main.lblfecaja.Text = "14/12/2026" : Formas.main.lblhora.Text = "10:00 a.m."
        Quien_es = "251111111111111111111111111" : UserOnline = "master"
    End Sub

    Private Shared Function Cifra(ByVal l As Label) As Double
        Return CDbl(l.Text)
    End Function

    <Fact>
    Public Sub Rventas_ElInformeDelDiaSumaCadaMedioDePago()
        Empezar("d3restaurant_p3rventas")
        ' Cash and debit invoice, credit invoice, a credit note paid back in cash, a collected
        ' credit and an invoice of the day before.
        Sql("INSERT INTO ventas(fpedid, fnumero, fdate, ftipo, fcostot, ftotal, fbase1, fiva1, fefe, ftr1, fpco, fcondicion) VALUES " &
            "(1, '1', '14/12/2026', 'FCT', 40, 116, 100, 16, 100, 16, 0, 'CONTADO'), (2, '2', '14/12/2026', 'FCT', 150, 348, 300, 48, 0, 0, 348, 'CREDITO'), " &
            "(3, '3', '14/12/2026', 'NCD', -20, -58, -50, -8, -58, 0, 0, 'CONTADO'), (4, '2', '14/12/2026', 'COB', 0, 200, 0, 0, 200, 0, 0, 'CONTADO'), " &
            "(5, '4', '13/12/2026', 'FCT', 1, 999, 0, 0, 999, 0, 0, 'CONTADO');")
        Dim r As rventas = Formas.rventas
        Dim filas As Integer
        Dim v As New Dictionary(Of String, Double)
        ' Reportes › Reporte de Ventas, once the user has typed the password.
        AlMostrar(r, Sub()
                         filas = r.db1.RowCount
                         For Each l As Label In {r.le1, r.le2, r.etot, r.e2, r.e3, r.e5, r.e7, r.letot1, r.e9, r.e12, r.e15}
                             v(l.Name) = Cifra(l)
                         Next
                     End Sub, Sub() Seguridad(17, ""))
        Assert.Equal(4, filas)
        Assert.Equal(300.0, v("le1"))
        Assert.Equal(16.0, v("le2"))
        Assert.Equal(316.0, v("etot"))
        Assert.Equal(348.0, v("e2"))
        Assert.Equal(200.0, v("e3"))
        Assert.Equal(58.0, v("e5"))
        Assert.Equal(58.0, v("e7"))
        Assert.Equal(258.0, v("letot1"))
        Assert.Equal(350.0, v("e9"))
        Assert.Equal(56.0, v("e12"))
        Assert.Equal(406.0, v("e15"))
        ' The management report of the month gives the cash paid back as its expenses.
        Assert.True(Formas.Reportes.Inf_PreparaGerenAdmin("14-12-2026"))
        Assert.Equal(58.0, CDbl(Formas.Lreports.dbh(1, 6).Value))
        Formas.Reportes.Dispose() : Formas.Lreports.Dispose()
    End Sub

    <Fact>
    Public Sub Libros_LosLibrosDelMesYElResumenCorregido()
        Empezar("d3restaurant_p3libros")
        Sql("INSERT INTO clientes(cid, crif, cnombre, cjuridic) VALUES (1, 'J-1', 'EMPRESA CA', 1);")
        Sql("INSERT INTO ventas(fpedid, fnumero, fdate, ftipo, fclienteid, ftotal, fbase1, fiva1) VALUES " &
            "(1, '1', '02/12/2026', 'FCT', 1, 232, 200, 32), (2, '2', '14/12/2026', 'FCT', 0, 116, 100, 16), (3, '3', '05/11/2026', 'FCT', 0, 580, 500, 80);")
        ' A purchase of November applied in December enters December's book.
        Sql("INSERT INTO lbcompras(lbref, lbfecha, lbfechaa, lbtipo, lbtotal, lbbase1, lbiva1) VALUES " &
            "('1', '05/12/2026', '05/12/2026', 0, 174, 150, 24), ('2', '28/11/2026', '03/12/2026', 0, 58, 50, 8), ('3', '20/11/2026', '20/11/2026', 0, 1160, 1000, 160);")
        Dim l As Libros = Formas.Libros
        Dim v As New Dictionary(Of String, Double)
        Dim cuota, excedente As Double
        ' Avanzados › Libros de Compras y Ventas; then the carried-over credit of the summary is
        ' set through Corregir.
        AlMostrar(l, Sub()
                         For Each e As Label In {l.lblp1, l.lblp3, l.lblp4, l.lblp13, l.lblp14, l.elblp1, l.elblp4}
                             v(e.Name) = Cifra(e)
                         Next
                         l.dbresumen.CurrentCell = l.dbresumen(0, 11)
                         Llamar(l, "dbresumen_DoubleClick", l.dbresumen, EventArgs.Empty)
                         Dim c As Corregir = Formas.Corregir
                         c.txtnumfac.Text = "20"
                         c.Button1.PerformClick()
                         cuota = CDbl(l.dbresumen(2, 15).Value)
                         excedente = CDbl(l.dbresumen(2, 16).Value)
                     End Sub, Sub() Seguridad(38, ""))
        Assert.Equal(348.0, v("lblp1"))
        Assert.Equal(300.0, v("lblp3"))
        Assert.Equal(48.0, v("lblp4"))
        Assert.Equal(232.0, v("lblp13"))
        Assert.Equal(116.0, v("lblp14"))
        Assert.Equal(232.0, v("elblp1"))
        Assert.Equal(32.0, v("elblp4"))
        ' 48 owed less 32 paid and 20 carried over leaves 4 for the next month.
        Assert.Equal(-4.0, cuota)
        Assert.Equal(4.0, excedente)
        Assert.Equal(20.0, Val(File.ReadAllLines(RGlobaL & Empfolder & "Data\Resumen12-2026.Res")(0)))
    End Sub

    <Fact>
    Public Sub RetIslr_GuardaLaRetencionEnLaVentaYLaLista()
        Empezar("d3restaurant_p3retislr")
        Sql("INSERT INTO ventas(fpedid, fnumero, fdate, ftipo, ftotal, fbase1, fiva1) VALUES (7, '00000002', '14/12/2026', 'FCT', 348, 300, 48), (8, '00000002', '13/12/2026', 'FCT', 116, 100, 16);")
        Dim r As RetIslr = Formas.RetIslr
        Dim listadas As Integer
        ' Avanzados › Retenciones › ISLR recibidas por ventas.
        AlMostrar(r, Sub()
                         r.cmbtipo.Text = "01 Factura"
                         r.txtnro.Text = "00000002"
                         r.datefecha1.Value = New Date(2026, 12, 14)
                         r.btnprop.PerformClick()
                         r.txtretenido.Text = "6"
                         r.btnaplicar.PerformClick()
                         listadas = r.db1.RowCount
                     End Sub, Sub() Seguridad(92, ""))
        Assert.Equal(6.0, CDbl(TestDb.Valor("select fretis from ventas where fpedid = 7")))
        Assert.Equal(0.0, CDbl(TestDb.Valor("select fretis from ventas where fpedid = 8")))
        Assert.Equal(1, listadas)
    End Sub

    <Fact>
    Public Sub Muebles_GuardaElEquipoConSuProveedor()
        Empezar("d3restaurant_p3muebles")
        Sql("INSERT INTO proveedores(sproid, snombre, srif) VALUES (3, 'DISTRIBUIDORA CENTRAL', 'J-8');")
        Dim m As muebles = Formas.muebles
        Dim listados As Integer
        ' Avanzados › Equipos y Mobiliario; the supplier is chosen in proveedor.
        AlMostrar(m, Sub()
                         m.btnnew.PerformClick()
                         m.txtcodigo.Text = "eq-1" : m.txtdescribe.Text = "HORNO INDUSTRIAL" : m.txtcosto.Text = "1500,5"
                         Dim p As proveedor = Formas.proveedor
                         AddHandler p.Shown, Sub() p.BeginInvoke(Sub() Llamar(p, "laccion1"))
                         m.cmdprovee.PerformClick()
                         m.btnsave.PerformClick()
                         listados = m.db1.RowCount
                     End Sub, Sub() Seguridad(91, ""))
        Assert.Equal(1, listados)
        Dim f() As String = Split(Assert.Single(File.ReadAllLines(RGlobaL & Empfolder & "Data\Muebles.dat")), vbTab)
        Assert.Equal({"EQ-1", "HORNO INDUSTRIAL", "3", "DISTRIBUIDORA CENTRAL"}, f.Take(4).ToArray())
        Assert.Equal(1500.5, Val(f(6)))
    End Sub

    <Fact>
    Public Sub Produceformula_GuardaLaFormulaYLaProduccionLaUsa()
        Empezar("d3restaurant_p3formula")
        Sql("INSERT INTO productos(pcode, pdescribe, pmedida, pden) VALUES ('PAN', 'PAN DE JAMON', 'UNI', 0), ('HAR', 'HARINA', 'KG', 2);")
        Dim p As Produce = Formas.Produce
        Dim f As produceformula = Formas.produceformula
        ' Produce › Fórmulas: a new formula for ten loaves from two kilos of flour.
        AlMostrar(f, Sub()
                         f.txtnombre.Text = "PAN DE JAMON" : f.txtcodfinal.Text = "PAN" : f.txtqtyfinal.Text = "10"
                         f.txtcodigo.Text = "HAR" : f.txtcant.Text = "2"
                         f.btnagregar.PerformClick()
                         f.btnsave.PerformClick()
                     End Sub, Sub() Llamar(p, "tlformulas_Click", p.tlformulas, EventArgs.Empty))
        Dim id As Integer = CInt(TestDb.Valor("select flid from formula_list where flnombre = 'PAN DE JAMON|PAN'"))
        ' KG is unit 3 of Produce.GetUniCodeStr and raw material is kind 2.
        Assert.Equal("HAR|2|3|2|0", TestDb.Valor("select concat(fpcode, '|', fpqty, '|', fpunidad, '|', fpcheck, '|', fptipoprod) from formula_prd where fpidlist = " & id))
        ' A new production chooses it (btnformula opens the list as a dialog).
        Dim g As produceformula = Formas.produceformula
        AlMostrar(g, Sub()
                         Llamar(g, "dbformulas_CellClick", g.dbformulas, New DataGridViewCellEventArgs(0, 0))
                         g.btnselect.PerformClick()
                     End Sub, Sub() Llamar(p, "btnformula_Click", p.btnformula, EventArgs.Empty))
        Assert.Equal(CStr(id), p.lblidreceta.Text)
        Assert.Equal("PAN", p.lblcodprodfinal.Text)
        Assert.Equal("10", p.lblqtyfinal.Text)
        Assert.Equal(1, p.dbformulal.RowCount)
        p.Dispose()
    End Sub

    <Fact>
    Public Sub Corregir_CompraDeDiciembreAplicadaEnEnero_QuedaEnEnero()
        Empezar("d3restaurant_m6corregir")
        Formas.main.lblfecaja.Text = "14/01/2027"
        ' A purchase of 20 December booked in January: the correction of its control number keeps
        ' it in January, from the first of the month, as any later month does.
        Sql("INSERT INTO lbcompras(lbref, lbfecha, lbfechaa, lbtipo, lbnfac, lbctrl, lbtotal, lbbase1, lbiva1) VALUES ('1', '20/12/2026', '05/01/2027', 0, '77', 'C-77', 116, 100, 16);")
        Quien_esDiario = "25" : WhitoutSafe = True : exOpera = False
        Try
            Dim l As Libros = Formas.Libros
            AlMostrar(l, Sub()
                             l.dbcompras.CurrentCell = l.dbcompras(0, 0)
                             Llamar(l, "dbcompras_DoubleClick", l.dbcompras, EventArgs.Empty)
                             Dim c As Corregir = Formas.Corregir
                             c.txtcontrol.Text = "C-78"
                             c.Button1.PerformClick()
                         End Sub, Sub() Seguridad(38, ""))
        Finally
            WhitoutSafe = False
        End Try
        Assert.Equal("01/01/2027|C-78", TestDb.Valor("select concat(lbfechaa, '|', lbctrl) from lbcompras where lbref = '1'"))
    End Sub
End Class
