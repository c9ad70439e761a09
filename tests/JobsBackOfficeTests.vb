Imports System.Linq
Imports System.Windows.Forms

''' <summary>
''' Back-office jobs, each through the menu item or procedure the program runs for it: inventory
''' (delete, code change, stock entry, release, mass prices, currency, movements, departments,
''' services), adjustments from lists and collected counts, payroll, the fiscal console and its
''' configuration, payment media, setup, company selection, support fixes, labels, scales, the
''' customer and pole displays, help and the calculator.
''' </summary>
<Collection("Base de datos")>
Public Class JobsBackOfficeTests
    Implements IDisposable

    Private Shared ReadOnly Formas As Global.JalvaFen.My.MyProject.MyForms = Global.JalvaFen.My.MyProject.Forms

    ''' <summary>Titles of the message boxes answered while the last Responder ran.</summary>
    Private ReadOnly Avisos As New List(Of String)

    Public Sub Dispose() Implements IDisposable.Dispose
        WhitoutSafe = False : ltrue = False : ldemo = False : Pfiscal = False : hDisvBool = False
        CerrarVentanas()
    End Sub

    ''' <summary>
    ''' Runs act while a timer answers the modal windows it opens: message boxes Yes, an input box
    ''' gets entrada, a print dialog prints, a print preview is closed once drawn.
    ''' </summary>
    Private Sub Responder(ByVal act As Action, Optional ByVal entrada As String = "")
        Avisos.Clear()
        Dim vistas As New Dictionary(Of Form, Integer)
        Dim t As New Timer With {.Interval = 150}
        AddHandler t.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If f.IsDisposed OrElse Not f.Visible Then Continue For
                    Dim nombre As String = f.GetType().Name
                    If nombre = "MessageBoxForm" Then
                        Avisos.Add(f.Text) : f.DialogResult = DialogResult.Yes
                    ElseIf f.GetType().Assembly Is GetType(Form).Assembly Then
                        vistas(f) = If(vistas.ContainsKey(f), vistas(f), 0) + 1
                        Dim caja As TextBox = f.Controls.OfType(Of TextBox)().FirstOrDefault()
                        If TypeOf f Is PrintPreviewDialog Then
                            If vistas(f) > 3 Then f.Close()
                        ElseIf caja IsNot Nothing AndAlso nombre = "Form" Then
                            caja.Text = entrada
                            f.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "OK").PerformClick()
                        ElseIf f.AcceptButton IsNot Nothing Then
                            f.AcceptButton.PerformClick()
                        Else
                            f.DialogResult = DialogResult.OK
                        End If
                    End If
                Next
            End Sub
        t.Start()
        Try
            act()
        Finally
            t.Stop() : t.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Opens a form through abrir; when it is shown, usar works it as the user would and closes it.
    ''' </summary>
    Private Sub AlMostrar(ByVal forma As Form, ByVal usar As Action, ByVal abrir As Action, Optional ByVal entrada As String = "")
        Dim h As EventHandler = Nothing
        h = Sub()
                RemoveHandler forma.Shown, h
                forma.BeginInvoke(Sub()
                                      usar()
                                      If Not forma.IsDisposed AndAlso forma.Visible Then forma.Close()
                                  End Sub)
            End Sub
        AddHandler forma.Shown, h
        ' A window opened with Show returns at once: its work is awaited here, with the answers on.
        Responder(Sub()
                      abrir()
                      Dim hasta As Date = Now.AddSeconds(30)
                      Do While Not forma.IsDisposed AndAlso forma.Visible AndAlso Now < hasta
                          Application.DoEvents() : Threading.Thread.Sleep(20)
                      Loop
                  End Sub, entrada)
    End Sub

    ''' <summary>
    ''' A new company database with the day's date and hour, and an administrator online who passes
    ''' the gates without a login.
    ''' </summary>
    Private Shared Function Empezar(ByVal nbase As String) As String
        Dim raiz As String = TestDb.Preparar(nbase)
        Formas.main.lblfecaja.Text = "14/12/2026" : Formas.main.lblhora.Text = "10:00 a.m."
        Quien_es = "251111111111111111111111111" : Quien_esDiario = "25" : UserOnline = "master"
        WhitoutSafe = True : exOpera = False
        Return raiz
    End Function

    Private Shared Sub Producto(ByVal code As String, ByVal descr As String, ByVal depid As Integer, ByVal depa As String, ByVal existe As Double, Optional ByVal comprometido As Double = 0, Optional ByVal medida As String = "UNI", Optional ByVal venta1 As Double = 2, Optional ByVal deposito1 As Double = 0)
        Sql("INSERT INTO productos(pcode, pdescribe, pdepaid, pdepartamento, pexiste, pcomprometido, pmedida, piva, pcosto, pcostosalen, pventa1, pventa2, pdeposito1) " &
            "VALUES(@p0, @p1, @p2, @p3, @p4, @p5, @p6, 'EXENTO', 1, 1, @p7, @p7, @p8);", code, descr, depid, depa, existe, comprometido, medida, venta1, deposito1)
    End Sub

    Private Shared Function Inventario() As invent
        Seguridad(2, "")
        Return Formas.invent
    End Function

    ''' <summary>The fiscal printer on, with its functions read as the fiscal console reads them.</summary>
    Private Shared Sub Bixolon()
        ImpresoraFiscal().Get_FuncionesPF(ImpFact.ToString, 0)
    End Sub

    ''' <summary>
    ''' Waits for a PDF from the default print queue, made after desde, that holds texto.
    ''' </summary>
    Private Shared Function PdfImpreso(ByVal desde As Date, ByVal texto As String) As Boolean
        For intento As Integer = 1 To 60
            If Directory.Exists(Pdfs) Then
                For Each pdf As String In Directory.GetFiles(Pdfs, "*.pdf")
                    If File.GetLastWriteTime(pdf) < desde.AddSeconds(-1) Then Continue For
                    If TestDb.Texto(pdf).Contains(texto) Then Return True
                Next
            End If
            Threading.Thread.Sleep(500)
        Next
        Return False
    End Function

    ' ---------------------------------------------------------------- Inventory

    <Fact>
    Public Sub EliminarProducto_SoloSinExistenciaComprometida()
        Empezar("d3restaurant_bo42")
        Producto("P1", "PAN", 1, "PANADERIA", 5)
        Producto("P2", "LECHE", 1, "PANADERIA", 5, 2)
        Dim inv As invent = Inventario()
        inv.FindProduct("P1")
        Responder(Sub() inv.EliminarProductoToolStripMenuItem.PerformClick())
        Assert.Contains("Producto Eliminado", Avisos)
        Assert.Equal(0L, CLng(TestDb.Valor("select count(*) from productos where pcode = 'P1'")))
        ' Committed stock keeps the product.
        inv.FindProduct("P2")
        Responder(Sub() inv.EliminarProductoToolStripMenuItem.PerformClick())
        Assert.Equal({"Inventarios"}, Avisos.ToArray())
        Assert.Equal(1L, CLng(TestDb.Valor("select count(*) from productos where pcode = 'P2'")))
    End Sub

    <Fact>
    Public Sub ModificarCodigoDeProducto()
        Empezar("d3restaurant_bo43")
        Producto("P1", "PAN", 1, "PANADERIA", 5)
        Dim inv As invent = Inventario()
        inv.FindProduct("P1")
        Responder(Sub() inv.ModificarCódigoDeProductoToolStripMenuItem.PerformClick(), "P9")
        Assert.Contains("Producto Modificado", Avisos)
        Assert.Equal("PAN", TestDb.Valor("select pdescribe from productos where pcode = 'P9'"))
        Assert.Equal("P9", inv.txtcode.Text)
    End Sub

    <Fact>
    Public Sub ModificarCodigoDeProducto_ConEspaciosAlrededor()
        Empezar("d3restaurant_bo43b")
        Producto("P1", "PAN", 1, "PANADERIA", 5)
        Dim inv As invent = Inventario()
        inv.FindProduct("P1")
        Responder(Sub() inv.ModificarCódigoDeProductoToolStripMenuItem.PerformClick(), " P9 ")
        Assert.Equal("PAN", TestDb.Valor("select pdescribe from productos where pcode = 'P9'"))
        ' The form shows the product under the code that was stored.
        Assert.Equal("P9", inv.txtcode.Text)
        Assert.Equal("PAN", inv.txtdescribe.Text)
    End Sub

    <Fact>
    Public Sub CostoFull_SinCostoDeFactura_PasaALaFacturaYSeConserva()
        Empezar("d3restaurant_bo43c")
        Producto("P1", "PAN", 1, "PANADERIA", 5)
        Dim inv As invent = Inventario()
        inv.FindProduct("P1")
        inv.txtcostfact.Text = "0" : inv.lblelcostofull.Text = "230"
        Llamar(inv, "calcularElCosto", True)
        Assert.Equal("230", inv.txtcostfact.Text)
        Assert.Equal("230,00", inv.lblelcostofull.Text)
    End Sub

    <Fact>
    Public Sub GraficoDelPrecio_ConImpuestoIncluido_SacaElImpuestoDelPrecio()
        Empezar("d3restaurant_bo43d")
        Producto("P1", "PAN", 1, "PANADERIA", 5)
        Dim inv As invent = Inventario()
        inv.FindProduct("P1")
        Dim antes As Boolean = yesIva
        yesIva = True
        Try
            ' Price 116 holds 16 % tax on 100; the full cost is 60.
            inv.txtprecio1.Text = "116" : inv.lblpreciop1.Text = "116" : inv.txteiva1.Text = "16" : inv.lblelcostofull.Text = "60"
            Manejar(inv, "LinkLabel5_LinkClicked", New LinkLabelLinkClickedEventArgs(inv.LinkLabel5.Links(0)))
            Assert.Equal("16,00", inv.llt4.Text)
            Assert.Equal("40,00", inv.llt3.Text)
        Finally
            yesIva = antes
        End Try
    End Sub

    <Fact>
    Public Sub EntradaDeProductos_SumaExistenciaYHistorial()
        Empezar("d3restaurant_bo44")
        Producto("P1", "PAN", 1, "PANADERIA", 5)
        Dim inv As invent = Inventario()
        inv.FindProduct("P1")
        Dim e As Entradasinv = Formas.Entradasinv
        AlMostrar(e, Sub()
                         e.txtexistencia.Text = "4" : e.txtdeposito1.Text = "1"
                         e.cmdsalvar.PerformClick()
                     End Sub, Sub() inv.EntradaDeProToolStripMenuItem.PerformClick())
        Assert.Equal("9|1|5", TestDb.Valor("select concat(pexiste, '|', pdeposito1, '|', pentradasx) from productos where pcode = 'P1'"))
        Dim linea As String = Assert.Single(File.ReadAllLines(RGlobaL & Empfolder & "Data\inh\P12026.d3x"))
        Assert.StartsWith("14/12/2026" & vbTab & vbTab & "Entrada Manual de existencias", linea)
    End Sub

    <Fact>
    Public Sub EntradaDeProductos_UnProductoEnKgAdmiteDecimalesEnLosDepositos()
        Empezar("d3restaurant_m6entradakg")
        Producto("P1", "QUESO", 1, "CHARCUTERIA", 5, medida:="KG")
        Inventario().FindProduct("P1")
        Dim e As New Entradasinv
        ' The separator typed in each deposit stays for a product weighed in kilos.
        For Each caja As String In {"txtdeposito1", "txtdeposito2", "txtdeposito3"}
            Dim tecla As New KeyPressEventArgs(","c)
            Llamar(e, caja & "_KeyPress", e, tecla)
            Assert.NotEqual(ChrW(0), tecla.KeyChar)
        Next
        e.Dispose()
    End Sub

    <Fact>
    Public Sub DescomprometerExistencias_SalvoSiUnPedidoLaTiene()
        Empezar("d3restaurant_bo45")
        Producto("P1", "CAFE", 1, "BEBIDAS", 10, 3)
        Producto("P2", "TE", 1, "BEBIDAS", 10, 2)
        Sql("INSERT INTO npedido(lcode, lden) VALUES('P2', 0);")
        Dim inv As invent = Inventario()
        inv.FindProduct("P1")
        Responder(Sub() inv.DescomprometerExistenciasDeEsteCodiToolStripMenuItem.PerformClick())
        Assert.Equal("13|0", TestDb.Valor("select concat(pexiste, '|', pcomprometido) from productos where pcode = 'P1'"))
        ' Stock held by an open order is released only from the order.
        inv.FindProduct("P2")
        Responder(Sub() inv.DescomprometerExistenciasDeEsteCodiToolStripMenuItem.PerformClick())
        Assert.Equal({"Descomprometer producto"}, Avisos.ToArray())
        Assert.Equal("10|2", TestDb.Valor("select concat(pexiste, '|', pcomprometido) from productos where pcode = 'P2'"))
    End Sub

    <Fact>
    Public Sub AumentarPrecios_DeUnDepartamento()
        Empezar("d3restaurant_bo46")
        Producto("P1", "CAFE", 1, "BEBIDAS", 10, venta1:=2)
        Producto("P2", "ARROZ", 2, "COCINA", 10, venta1:=5)
        ltrue = True
        Dim inv As invent = Inventario()
        Dim p As price = Formas.price
        AlMostrar(p, Sub()
                         p.RadioButton2.Checked = True
                         p.txtcriterio.Text = "BEBIDAS"
                         p.ComboBox1.Text = "Precio 1"
                         p.rbmas.Checked = True
                         p.txtporcentchange.Text = "10"
                         p.cmdsalvar.PerformClick()
                     End Sub, Sub() inv.AumentarODisminuirPreciosToolStripMenuItem.PerformClick())
        Assert.Contains("Cambio de Precios", Avisos)
        Assert.Equal(2.2, Num("select pventa1 from productos where pcode = 'P1'"))
        Assert.Equal(5.0, Num("select pventa1 from productos where pcode = 'P2'"))
    End Sub

    ''' <summary>
    ''' A 50 % margin on all prices sets them from the cost (1 becomes 1.5) and leaves the cost as it
    ''' was.
    ''' </summary>
    <Fact>
    Public Sub MargenEnTodos_NoCambiaElCosto()
        Empezar("d3restaurant_bo46m")
        Producto("P1", "CAFE", 1, "BEBIDAS", 10, venta1:=2)
        ltrue = True
        Dim inv As invent = Inventario()
        Dim p As price = Formas.price
        AlMostrar(p, Sub()
                         p.RadioButton2.Checked = True
                         p.txtcriterio.Text = "BEBIDAS"
                         p.ComboBox1.Text = "Todos"
                         p.rbpor.Checked = True
                         p.txtporcentchange.Text = "50"
                         p.cmdsalvar.PerformClick()
                     End Sub, Sub() inv.AumentarODisminuirPreciosToolStripMenuItem.PerformClick())
        Assert.Contains("Cambio de Precios", Avisos)
        Assert.Equal(1.0, Num("select pcosto from productos where pcode = 'P1'"))
        Assert.Equal(1.5, Num("select pventa1 from productos where pcode = 'P1'"))
    End Sub

    <Fact>
    Public Sub CambiarEquivalenciaDeMoneda_YAgotadoACero()
        Empezar("d3restaurant_bo47")
        Sql("UPDATE fijos SET hinv22 = '1', hfmone2 = 'USD', hvmone2 = '40';")
        Assert.True(CargarSetupValues())
        Producto("P1", "CAFE", 1, "BEBIDAS", 10, venta1:=2)
        Producto("P2", "ARROZ", 2, "COCINA", 10, venta1:=80)
        Sql("UPDATE productos SET pmoneydif = 1, pagotado = 3 WHERE pcode = 'P1';")
        Dim inv As invent = Inventario()
        inv.FindProduct("P1")
        Responder(Sub() inv.mnucequivale.PerformClick())
        Assert.Contains("Actualización de Moneda y Precios", Avisos)
        Assert.Equal("1|2", TestDb.Valor("select concat(pmoneydif, '|', pventa1) from productos where pcode = 'P2'"))
        Responder(Sub() inv.ToolStripMenuItem3.PerformClick())
        Assert.Equal(0.0, Num("select sum(pagotado) from productos"))
    End Sub

    <Fact>
    Public Sub MovimientosDelProductoDelAnioElegido()
        Empezar("d3restaurant_bo48")
        Producto("P1", "PAN", 1, "PANADERIA", 5)
        Hist_comprasSave("10/12/2026", "F-1", "Compra a: MOLINO", 5, 1.5, 0, 0, "P1")
        Hist_comprasSave("12/12/2026", "", "Autoconsumo o Ajuste ", 0, 1.5, 2, 3, "P1")
        Dim inv As invent = Inventario()
        inv.FindProduct("P1")
        Dim s As selectdate = Formas.selectdate
        AlMostrar(s, Sub() s.Button1.PerformClick(), Sub() inv.mnuVerMovimientosDelProductoSel.PerformClick())
        Dim dbtemp As DataGridView = CType(GetType(invent).GetField("dbtemp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(inv), DataGridView)
        Assert.Equal(2, dbtemp.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
        Assert.Equal("Compra a: MOLINO", dbtemp.Item(2, 0).Value)
        ' A year without movements says so.
        Dim otro As selectdate = Formas.selectdate
        AlMostrar(otro, Sub()
                            otro.date1.Value = New Date(2025, 6, 1)
                            otro.Button1.PerformClick()
                        End Sub, Sub() inv.mnuVerMovimientosDelProductoSel.PerformClick())
        Assert.Equal({"Datos no encontrados"}, Avisos.ToArray())
    End Sub

    <Fact>
    Public Sub Departamentos_CrearRenombrarYEliminar()
        Empezar("d3restaurant_bo49")
        Dim inv As invent = Inventario()
        Dim d As departa = Formas.departa
        AlMostrar(d, Sub()
                         d.btnnew.PerformClick()
                         d.txdes.Text = "Postres"
                         d.btnsave.PerformClick()
                     End Sub, Sub() Manejar(inv, "cmddepart_Click"))
        Dim id As Integer = CInt(TestDb.Valor("select llinid from linea where llinea = 'POSTRES'"))
        Producto("P1", "TORTA", id, "POSTRES", 1)
        ' Renaming a department renames it in its products.
        Dim r As departa = Formas.departa
        AlMostrar(r, Sub()
                         r.txid1.Text = CStr(id) : r.txdes.Text = "POSTRES"
                         r.btnedit.PerformClick()
                         r.txdes.Text = "Dulces"
                         r.btnsave.PerformClick()
                     End Sub, Sub() Manejar(inv, "cmddepart_Click"))
        Assert.Equal("DULCES", TestDb.Valor("select llinea from linea where llinid = " & id))
        Assert.Equal("DULCES", TestDb.Valor("select pdepartamento from productos where pcode = 'P1'"))
        ' A department with products is kept; without them it goes.
        Dim k As departa = Formas.departa
        AlMostrar(k, Sub()
                         k.txid1.Text = CStr(id) : k.txdes.Text = "DULCES"
                         k.btnkill.PerformClick()
                         Sql("DELETE FROM productos;")
                         k.btnkill.PerformClick()
                     End Sub, Sub() Manejar(inv, "cmddepart_Click"))
        Assert.Contains("Aun existen productos vinculados", Avisos)
        Assert.Equal(0L, CLng(TestDb.Valor("select count(*) from linea")))
    End Sub

    <Fact>
    Public Sub Servicios_CrearYEliminar()
        Empezar("d3restaurant_bo50")
        Seguridad(34, "")
        Dim s As iServicios = Formas.iServicios
        Responder(Sub() s.FindServicio("S1"))
        s.txtdescribe.Text = "DELIVERY"
        s.txtprecio1.Text = "3"
        Responder(Sub() s.GuardarToolStripMenuItem.PerformClick())
        Assert.Equal("DELIVERY|SERVICIO|3", TestDb.Valor("select concat(sdescribe, '|', sdepartamento, '|', sventa1) from servicios where scode = 'S1'"))
        s.FindServicio("S1")
        Responder(Sub() s.EliminarProductoToolStripMenuItem.PerformClick())
        Assert.Contains("Servicio Eliminado", Avisos)
        Assert.Equal(0L, CLng(TestDb.Valor("select count(*) from servicios")))
    End Sub

    ' ---------------------------------------------------------------- Adjustments and counts

    <Fact>
    Public Sub AjusteMedianteListado_AplicaElConteo()
        Empezar("d3restaurant_bo52")
        Producto("P1", "CAFE", 1, "BEBIDAS", 10)
        Producto("P2", "TE", 1, "BEBIDAS", 4)
        ltrue = True
        Dim a As AjLista = Formas.AjLista
        AlMostrar(a, Sub()
                         a.ToolStripButton1.PerformClick()
                         Dim aj As AjustedeAjuste = Formas.AjustedeAjuste
                         AddHandler aj.Shown, Sub() aj.BeginInvoke(Sub()
                                                                       aj.tx1.Text = "7"
                                                                       aj.subcalc()
                                                                       aj.btncorrige.PerformClick()
                                                                   End Sub)
                         a.txtsearch.Text = "P1"
                         Teclea(a.txtsearch, ChrW(13))
                         a.Button1.PerformClick()
                     End Sub, Sub() Seguridad(60, ""))
        Assert.Contains("Ajustes al Inventario", Avisos)
        Assert.Equal("7|3", TestDb.Valor("select concat(pexiste, '|', pajustadox) from productos where pcode = 'P1'"))
        Assert.Equal(4.0, Num("select pexiste from productos where pcode = 'P2'"))
        Assert.Equal("AUTC", TestDb.Valor("select trtipo from traslado"))
    End Sub

    <Fact>
    Public Sub AjusteMedianteListado_ElAutoconsumoGuardaLosCentimos()
        Empezar("d3restaurant_m1aj52")
        Producto("P1", "CAFE", 1, "BEBIDAS", 10)
        Sql("UPDATE productos SET pcosto = 2.35, pcostosalen = 2.35 WHERE pcode = 'P1'")
        ltrue = True
        Dim a As AjLista = Formas.AjLista
        AlMostrar(a, Sub()
                         a.ToolStripButton1.PerformClick()
                         Dim aj As AjustedeAjuste = Formas.AjustedeAjuste
                         AddHandler aj.Shown, Sub() aj.BeginInvoke(Sub()
                                                                       aj.tx1.Text = "7"
                                                                       aj.subcalc()
                                                                       aj.btncorrige.PerformClick()
                                                                   End Sub)
                         a.txtsearch.Text = "P1"
                         Teclea(a.txtsearch, ChrW(13))
                         a.Button1.PerformClick()
                     End Sub, Sub() Seguridad(60, ""))
        ' 3 units short at 2,35 are 7,05, in the product and in the self-use that the batch records.
        Assert.Equal(7.05, Num("select ptotalajustado from productos where pcode = 'P1'"))
        Assert.Equal(7.05, Num("select trcosto from traslado where trtipo = 'AUTC'"))
    End Sub

    <Fact>
    Public Sub DatosRecolectados_AjustanElDeposito()
        Dim raiz As String = Empezar("d3restaurant_bo53")
        Producto("P1", "CAFE", 1, "BEBIDAS", 0, deposito1:=10)
        Producto("P2", "TE", 1, "BEBIDAS", 0, deposito1:=4)
        Dim carpeta As String = RGlobaL & Empfolder & "Servicios\DTColect\"
        Directory.CreateDirectory(carpeta)
        ' The collector's finished file, under the name the program reads it by; under Mono the folder
        ' listing looks inside a directory of that name, so the list finds it there.
        File.WriteAllLines(carpeta & "ProDCTA0114122026100.csa", {"P1;CAFE;7;1;0;1;;", "P2;TE;6;1;0;1;;"})
        File.Copy(carpeta & "ProDCTA0114122026100.csa", Path.Combine(carpeta, "ProDCTA0114122026100.csa"))
        Seguridad(57, "")
        Dim s As scanpalm = Formas.scanpalm
        Responder(Sub() s.tlstar.PerformClick())
        Assert.Contains("Proceso Satisfactorio", Avisos)
        Responder(Sub() s.tlaplicar.PerformClick())
        Assert.Contains("Ajustes aplicados Satisfactoriamente", Avisos)
        Assert.Equal(7.0, Num("select pdeposito1 from productos where pcode = 'P1'"))
        Assert.Equal("6|2", TestDb.Valor("select concat(pdeposito1, '|', pentradasx) from productos where pcode = 'P2'"))
        ' The 3 units of P1 counted short leave the deposit as a self-use at their cost of 1 each.
        Assert.Equal("3|3", TestDb.Valor("select concat(trcant, '|', trcosto) from traslado where trtipo = 'AUTC'"))
        s.Close()
    End Sub

    <Fact>
    Public Sub Recolector_GuardaLaUbicacionDelConteo()
        Empezar("d3restaurant_bo54")
        Producto("P1", "CAFE", 1, "BEBIDAS", 2, deposito1:=10)
        Dim c As SelfdataColect = Formas.SelfdataColect
        c.Show()
        c.tlnuevo.PerformClick()
        c.Deposito1ToolStripMenuItem.PerformClick()
        c.txtsearch.Text = "P1"
        Teclea(c.txtsearch, ChrW(13))
        ' The stock shown is that of the chosen deposit.
        c.txtsearch.Text = "P1"
        Responder(Sub() Teclea(c.txtsearch, ChrW(13)))
        ' Closing keeps the count in the station's working file, each line with its location.
        c.Close()
        Dim linea As String = Assert.Single(File.ReadAllLines(RGlobaL & Empfolder & "Servicios\DTColect\DCT" & YoSoy & "01.csv"))
        Assert.Equal({"P1", "CAFE", "2", "1", "0", "1"}, Split(linea, ";").Take(6).ToArray())
    End Sub

    ' ---------------------------------------------------------------- Payroll

    <Fact>
    Public Sub Nomina_PerfilEmpleadoYRecibo()
        Empezar("d3restaurant_bo57")
        ltrue = True
        Dim desde As Date = Now
        Seguridad(70, "")
        Dim em As empleados = Formas.empleados
        em.tlmodifperfil.PerformClick()
        em.SueldoToolStripMenuItem.PerformClick()
        em.txtdetallesueldo.Text = "Cocinero" : em.txtsueldobase.Text = "3000" : em.txbono1.Text = "0" : em.txbono2i.Text = "0"
        Responder(Sub() Manejar(em, "btnadd_Click"))
        Responder(Sub() em.cmdsavelo.PerformClick())
        Assert.Equal(3000.0, Num("select emprtotals from emprofile where emprdet = 'COCINERO'"))
        ' The list shows the cost of a day and of an hour and the hours of a week: 8 hours, 5 days.
        Assert.Equal({100.0, 12.5, 40.0}, Enumerable.Range(7, 3).Select(Function(c) CDbl(em.dbsueldoslist(c, 0).Value)).ToArray())

        em.tlnuevoemp.PerformClick()
        em.txtnombre.Text = "Luis Rojas" : em.txtrif.Text = "V-12.345" : em.txtdir.Text = "Caracas"
        em.cmbperiodo.Text = "Quincenal"
        em.cmbsueldo.SelectedIndex = 0
        Responder(Sub() em.tlsalvar.PerformClick())
        Assert.Equal("LUIS ROJAS|3000|1500", TestDb.Valor("select concat(emnombre, '|', emsueldobase, '|', emotro) from employes where emrif = 'V12345'"))

        ' The pay slip of the employee on screen goes to the printer.
        Responder(Sub() Manejar(em, "btnimprimirrecibo_Click"))
        Assert.True(PdfImpreso(desde, "LUIS ROJAS"))
    End Sub

    ' ---------------------------------------------------------------- Credit notes

    ''' <summary>
    ''' A credit invoice of 46,40 with 20 paid gets back one of its three plates (11,60) in
    ''' Ventas › Devoluciones: the debt falls by 11,60 and no balance in favour is given.
    ''' </summary>
    <Fact>
    Public Sub NotaDeCredito_FacturaACreditoAbonada_BajaLaDeuda()
        Empezar("d3restaurant_bo_ncred")
        Sql("INSERT INTO clientes(cid, crif, cnombre, cdeuda, ciafavor) VALUES (4, '40', 'COMERCIAL SOL', 26.4, 0);")
        Sql("INSERT INTO ventas(fpedid, fnumero, fdate, fhora, ftipo, fclienteid, fclienten, fclienterif, ftotal, fcondicion, fcheckpos) VALUES (5, '21', '14/12/2026', '09:00', 'FCT', 4, 'COMERCIAL SOL', '40', 46.4, 'CREDITO', 0);")
        Sql("INSERT INTO lugarprod(ljid, ljdoc, ljfecha, ljfechavence, ljclave, ljtotal, ljrec, ljdebe) VALUES (4, '21', '14/12/2026', '14/12/2026', 'FCT', 46.4, 20, 26.4);")
        Dim lineas As New DataGridView With {.AllowUserToAddRows = False}
        eLocal_inicia(lineas)
        lineas.Rows.Add(3, "P1", "PLATO", 10, 30, "IVA1", "UNI", "COCINA", 0, 12, 0, "", "", "", "", "", "")
        lineas.Rows.Add(1, "R1", "REFRESCO", 10, 10, "IVA1", "UNI", "BEBIDAS", 0, 4, 0, "", "", "", "", "", "")
        Assert.True(GuardModfactV(lineas, 5, "FCT", "2026\"))
        Dim d As Devolucion = Formas.Devolucion
        Assert.True(d.ListarDocumentos("21", ""))
        Assert.True(d.AbrirDocumento(0))
        d.dblineas(4, 0).Value = 1 : d.dblineas(4, 1).Value = 0
        Assert.True(d.PrepararNota())
        d.Dispose()
        Dim em As Emisiones = Formas.Emisiones
        AlMostrar(em, Sub() em.btnnota.PerformClick(), Sub() em.ShowDialog())
        Assert.Equal("14.80|0.00", TestDb.Valor("select concat(round(cdeuda, 2), '|', round(ciafavor, 2)) from clientes where cid = 4"))
    End Sub

    ' ---------------------------------------------------------------- Fiscal printers

    <Fact>
    Public Sub ConsolaFiscal_CierreZReportesYAuditoria()
        Empezar("d3restaurant_bo71")
        Bixolon()
        ltrue = True
        Dim lineas As List(Of String) = LineasDelDiario("TfhkaNet",
            Sub()
                Dim f As FiscalInf = Formas.FiscalInf
                AlMostrar(f, Sub()
                                 f.RadioButton4.Checked = True : f.Button1.PerformClick()
                                 f.RadioButton8.Checked = True : f.RadioButton6.Checked = True
                                 f.txtNzeta1.Text = "1" : f.txtnzeta2.Text = "2" : f.Button1.PerformClick()
                                 f.RadioButton9.Checked = True : f.txtndesde.Text = "5" : f.txtnhasta.Text = "5" : f.Button1.PerformClick()
                             End Sub, Sub() Formas.main.mnufiscal.PerformClick())
            End Sub)
        Assert.Contains(lineas, Function(l) l.EndsWith("  I0Z"))
        Assert.Contains(lineas, Function(l) l.EndsWith("  I3S000001000002"))
        Assert.Contains(lineas, Function(l) l.EndsWith("  RF00000050000005"))
    End Sub

    <Fact>
    Public Sub ConfiguracionFiscal_ConservaLasOpciones()
        Dim raiz As String = Empezar("d3restaurant_bo73")
        Bixolon()
        Directory.CreateDirectory(RLocaL)
        fis1 = False : fis4 = False : fis5 = True
        Dim s As setup = Formas.setup
        s.cmfacturaaqui.Text = "Impresora Fiscal BIXOLON SRP-350"
        s.Txtpuertoprinter.Text = "COM1"
        Dim c As conffiscal = Formas.conffiscal
        AlMostrar(c, Sub()
                         c.CheckBox1.Checked = True
                         c.cmdsalvar.PerformClick()
                     End Sub, Sub() Manejar(s, "Button6_Click"))
        Assert.StartsWith("#1|1|0|0|0|1|1|", File.ReadAllText(RLocaL & "Center\PF.ini"))
        Assert.True(fis1)
        Assert.True(fis5)
        s.Dispose()
    End Sub

    <Fact>
    Public Sub MediosDePago_ListanElDetalleDeTarjetas()
        Empezar("d3restaurant_bo75")
        Dim r As RepFPagos = Formas.RepFPagos
        Dim montos() As Double = {0, 60, 40, 0, 0, 0, 0, 0, 0, 0}
        Dim detalles() As String = {"", "", "BANCO UNO*25*0001*VISA*V1|BANCO DOS*15*0002*MASTER*|", "", "", "", "", "", "", ""}
        Assert.True(r.PrepararEspacio("Factura 7", montos, detalles))
        Assert.Equal(4, r.db1.Rows.Count)
        Assert.Equal("Efectivo", r.db1.Item(1, 0).Value)
        Assert.Equal("BANCO UNO Ref: 0001 VISA", r.db1.Item(1, 2).Value)
        Assert.Equal("V1", r.db1.Item(3, 2).Value)
        Assert.Equal(100.0, CDbl(r.tltotal.Text))
        r.Dispose()
    End Sub

    ' ---------------------------------------------------------------- Setup

    <Fact>
    Public Sub Configuracion_GuardaEmpresaMesasYImpresoraFiscal()
        Empezar("d3restaurant_bo76")
        Dim lineas As List(Of String) = LineasDelDiario("TfhkaNet",
            Sub()
                Dim s As setup = Formas.setup
                AlMostrar(s, Sub()
                                 s.tlmodif.PerformClick()
                                 s.txtnameenpresa.Text = "DEMO" : s.txtrifempresa.Text = "DEMO"
                                 s.numesas.Value = 24
                                 s.cmfacturaaqui.Text = "Impresora Fiscal BIXOLON SRP-350"
                                 s.Txtpuertoprinter.Text = "COM1"
                                 s.tlsave.PerformClick()
                             End Sub, Sub() Seguridad(1, ""))
            End Sub)
        Assert.Contains("Configuración Realizada", Avisos)
        Assert.Equal("DEMO|24", TestDb.Valor("select concat(hempresaf, '|', hmesas) from fijos"))
        Assert.Equal(24, MaxMesas)
        Assert.True(Pfiscal)
        Assert.True(File.Exists(RGlobaL & Empfolder & "Data\" & YoSoy & "_con.ini"))
        Assert.Contains(lineas, Function(l) l.EndsWith("  PE01Efectivo"))
    End Sub

    <Fact>
    Public Sub FacturaDigital_GuardaYReabreLaConfiguracion()
        Empezar("d3restaurant_bo77")
        Dim s As setup = Formas.setup
        s.cmfacturaaqui.Text = "Factura Digital Dfacture"
        Dim f As Fact_digi_config = Formas.Fact_digi_config
        AlMostrar(f, Sub()
                         f.txtokemempresa.Text = "EMP-9" : f.txtokemauthoriza.Text = "AUT-9"
                         f.pref1.Text = "FV" : f.ri1.Text = "1" : f.rf1.Text = "500"
                         f.tldsave.Enabled = True : f.tldsave.PerformClick()
                     End Sub, Sub() Manejar(s, "Button6_Click"))
        Assert.Contains("Configuración Satsfactoria", Avisos)
        Dim g As Fact_digi_config = Formas.Fact_digi_config
        Dim leido As String = Nothing
        AlMostrar(g, Sub() leido = g.txtokemempresa.Text & "|" & g.txtokemauthoriza.Text & "|" & g.pref1.Text & "|" & g.rf1.Text, Sub() Manejar(s, "Button6_Click"))
        Assert.Equal("EMP-9|AUT-9|FV|500", leido)
        s.Dispose()
    End Sub

    ''' <summary>Writes a company file with the two companies, in this order.</summary>
    Private Shared Sub DosEmpresas(ByVal raiz As String, ByVal ParamArray bases() As String)
        Dim ini As New System.Text.StringBuilder
        Dim clave As String = New Correo().EncriptarCadena(Password_Global)
        For i As Integer = 0 To bases.Length - 1
            ini.AppendLine("[EMP]").AppendLine("#NAME=Empresa " & bases(i)).AppendLine("#TYPE=0").AppendLine("#SERVER=localhost").AppendLine("#DBASE=" & bases(i))
            ini.AppendLine("#PASSDB=" & clave).AppendLine("#PATH1=" & RGlobaL).AppendLine("#PATH2=" & RBackup).AppendLine("#PATH3=" & RserverDBmysql).AppendLine("#PREF=" & If(i = 0, "1", "0"))
            ini.AppendLine("#PATH4=").AppendLine("#PATH5=").AppendLine("#PATH6=").AppendLine("#TASK=").AppendLine("[/EMP]")
        Next
        Directory.CreateDirectory(raiz & "Center")
        File.WriteAllText(raiz & "Center\eLoad.ini", ini.ToString)
    End Sub

    <Fact>
    Public Sub SeleccionDeEmpresa_AbreLaOtraBase()
        Dim raiz As String = Empezar("d3restaurant_bo78")
        Sql("UPDATE fijos SET hempresaf = 'SEGUNDA';")
        Dim primera As String = DBGlobal
        Empezar("d3restaurant_bo78b")
        DosEmpresas(raiz, DBGlobal, primera)
        RLocaL = raiz
        Dim e As EmpresaS = Formas.EmpresaS
        AlMostrar(e, Sub()
                         e.db1.CurrentCell = e.db1.Rows(1).Cells(0)
                         Manejar(e, "db1_Click")
                         e.Button4.PerformClick()
                     End Sub, Sub() e.Show())
        Assert.Equal(primera, DBGlobal)
        Assert.Equal("Empresa " & primera, fantasia.ToString)
        Assert.Equal("SEGUNDA", NombreEmpresa.ToString)
    End Sub

    <Fact>
    Public Sub DatosDelServidor_EditanLaEmpresaActual()
        Dim raiz As String = Empezar("d3restaurant_bo79")
        DosEmpresas(raiz, "d3restaurant_bo79x", DBGlobal)
        Dim c As ConfRut = Formas.ConfRut
        Dim nombre As String = Nothing
        AlMostrar(c, Sub()
                         nombre = c.txtname.Text
                         c.txtpath6.Text = raiz & "nube\"
                         c.btnsave.PerformClick()
                     End Sub, Sub() Formas.main.DatosDelServidorToolStripMenuItem.PerformClick())
        Assert.Equal("Empresa d3restaurant_bo79", nombre)
        Dim texto As String = File.ReadAllText(raiz & "Center\eLoad.ini")
        Dim lineas() As String = File.ReadAllLines(raiz & "Center\eLoad.ini")
        Dim segunda As Integer = Array.IndexOf(lineas, "#DBASE=d3restaurant_bo79")
        Assert.Equal("#PATH6=" & raiz & "nube\", lineas(segunda + 8))
        Assert.Equal("#PATH6=", lineas(Array.IndexOf(lineas, "#DBASE=d3restaurant_bo79x") + 8))
    End Sub

    ' ---------------------------------------------------------------- Support

    <Fact>
    Public Sub Soporte_ReiniciaLasClavesA0000()
        Empezar("d3restaurant_bo84")
        Sql("INSERT INTO usuarios(user, password, logsg, permisos, logsr) VALUES('ana', @p0, 24, '1111111111111111111111111', 24);", New Correo().EncriptarCadena("clave9"))
        Responder(Sub() GetType(soporteDordaBex).GetMethod("Solutionar", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Formas.soporteDordaBex, {"10C"}))
        Assert.Contains("Cambio Realizado en Cliente", Avisos)
        ' "ana" now enters with 0000 and full access.
        WhitoutSafe = False : UserOnline = ""
        Dim p As pasword = Formas.pasword
        AlMostrar(p, Sub()
                         p.cmbuser.Text = "ana" : p.txtpassword.Text = "0000"
                         Teclea(p.txtpassword, ChrW(13))
                     End Sub, Sub() Seguro(5, ""))
        Assert.True(HRespA)
        Assert.StartsWith("25", Quien_es)
    End Sub

    <Fact>
    Public Sub Soporte_ModificaLosCorrelativos()
        Empezar("d3restaurant_bo84b")
        Dim s As setup = Formas.setup
        AlMostrar(s, Sub()
                         s.txtfacn.Text = "120"
                         Manejar(s, "butsavec_LinkClicked", New LinkLabelLinkClickedEventArgs(s.butsavec.Links(0)))
                     End Sub, Sub() GetType(soporteDordaBex).GetMethod("Solutionar", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Formas.soporteDordaBex, {"10B"}))
        Assert.Equal(120L, CLng(TestDb.Valor("select corre1 from correlos")))
    End Sub

    ' ---------------------------------------------------------------- Labels, scales, displays

    <Fact>
    Public Sub Etiquetas_SeImprimenEnLaColaPDF()
        Empezar("d3restaurant_bo90")
        Dim desde As Date = Now
        Formas.main.mnuetiquetas22.PerformClick()
        Dim et As etiquet = Formas.etiquet
        et.cmbcombo.SelectedItem = "Termica 1 Rollo (5,5 cm x 3 cm)"
        Responder(Sub() Manejar(et, "cmdsalvar_Click"))
        Assert.True(File.Exists(RGlobaL & Empfolder & "Servicios\CDBTermica 1 Rollo (5,5 cm x 3 cm).dll"))
        et.db1.Rows.Clear()
        et.txtcode.Text = "7591001" : et.txtdescribe.Text = "Galleta prueba" : et.txtprecio.Text = "2,50"
        et.txtcant.Text = "2" : et.cmbiva.Text = "EXENTO"
        Manejar(et, "Button1_Click")
        Responder(Sub() et.ImprimirToolStripMenuItem.PerformClick())
        Assert.True(PdfImpreso(desde, "GALLETA PRUEBA"))
        et.Close()
    End Sub

    <Fact>
    Public Sub Etiquetas_UnGrupoNuevoDejaElTotalEnCero()
        Empezar("d3restaurant_bo90b")
        Formas.main.mnuetiquetas22.PerformClick()
        Dim et As etiquet = Formas.etiquet
        et.db1.Rows.Clear()
        et.txtcode.Text = "7591001" : et.txtdescribe.Text = "Galleta prueba" : et.txtprecio.Text = "2,50"
        et.txtcant.Text = "3" : et.cmbiva.Text = "EXENTO"
        Manejar(et, "Button1_Click")
        Assert.Equal("3", et.lbltotalA.Text)
        et.AgregarClienteToolStripMenuItem.PerformClick()
        Assert.Equal("0", et.lbltotalA.Text)
        et.Close()
    End Sub

    <Fact>
    Public Sub BalanzaDeEtiquetas_LlegaAPBusDrv()
        Empezar("d3restaurant_bo91")
        Producto("A1", "QUESO", 1, "CHARCUTERIA", 3, medida:="KG")
        Producto("B2", "REFRESCO", 2, "BEBIDAS", 3)
        Dim s As setup = Formas.setup
        s.chkpesoint.CheckState = CheckState.Checked
        Dim b As BalStreCon = Formas.BalStreCon
        Dim kg As Integer
        Dim fallo As Exception = Nothing
        AlMostrar(b, Sub()
                         b.TraerTodosLosProductosEnKGToolStripMenuItem.PerformClick()
                         kg = b.db1.Rows.Count
                         b.BalanzaEnListadoToolStripMenuItem.PerformClick()
                         b.cmbbalanzanumber.Text = "Balanza ACLAS LS2" : b.cmbubicacion.Text = "Caja" : b.txtipadd.Text = "127.0.0.1"
                         Try
                             Manejar(b, "Button1_Click")
                         Catch ex As Reflection.TargetInvocationException
                             fallo = ex.InnerException
                         End Try
                     End Sub, Sub() Manejar(s, "Button8_Click"))
        Assert.Equal(1, kg)
        ' The scale library is Windows' own: the job reaches its first call.
        Assert.IsType(Of DllNotFoundException)(fallo)
        Assert.Contains("PBusDrv", fallo.Message)
        s.Dispose()
    End Sub

    <Fact>
    Public Sub PantallaDeCliente_RotaElGuionYMuestraLaVenta()
        Empezar("d3restaurant_bo92")
        Dim sc As sripfile = Formas.sripfile
        sc.Show()
        sc.db1.Rows.Add("P1", "cafe negro", "BEBIDAS", "2,50", "", False)
        Responder(Sub() sc.VerPanelToolStripMenuItem.PerformClick())
        sc.Close()
        Formas.main.PublicidadAleatoriaToolStripMenuItem.PerformClick()
        Dim pb As Publicidad = Formas.Publicidad
        pb.rb2.Checked = True
        pb.Button1.PerformClick()
        Dim hasta As Date = Now.AddSeconds(15)
        Do Until pb.lbldesing.Text.StartsWith("CAFE NEGRO") OrElse Now > hasta
            Application.DoEvents() : Threading.Thread.Sleep(50)
        Loop
        Assert.Equal("CAFE NEGRO BEBIDAS " & Mone.ToString & " 2,50", pb.lbldesing.Text)
        ' While invoicing it shows the sale's total.
        pb.DisplayII(0, "Mesa 3", "Ana", "12,00", "2 CAFE NEGRO 5,00", "2")
        Assert.Equal("Total " & Mone.ToString & " 12,00" & vbNewLine & "Total Articulos 2", pb.lbldesing.Text)
        pb.Close()
    End Sub

    ''' <summary>
    ''' The customer screen left on the products' script is closed and opened again: it rotates the
    ''' script from the start, without Aplicar.
    ''' </summary>
    <Fact>
    Public Sub PantallaDeCliente_ReabiertaRotaElGuion()
        Empezar("d3restaurant_bo92b")
        Dim sc As sripfile = Formas.sripfile
        sc.Show()
        sc.db1.Rows.Add("P1", "cafe negro", "BEBIDAS", "2,50", "", False)
        Responder(Sub() sc.VerPanelToolStripMenuItem.PerformClick())
        sc.Close()
        Formas.main.PublicidadAleatoriaToolStripMenuItem.PerformClick()
        Dim pb As Publicidad = Formas.Publicidad
        pb.rb2.Checked = True
        pb.Button1.PerformClick()
        pb.SalirToolStripMenuItem.PerformClick()
        Formas.main.PublicidadAleatoriaToolStripMenuItem.PerformClick()
        pb = Formas.Publicidad
        Dim hasta As Date = Now.AddSeconds(15)
        Do Until pb.lbldesing.Text.StartsWith("CAFE NEGRO") OrElse Now > hasta
            Application.DoEvents() : Threading.Thread.Sleep(50)
        Loop
        Assert.Equal("CAFE NEGRO BEBIDAS " & Mone.ToString & " 2,50", pb.lbldesing.Text)
        pb.Close()
    End Sub

    ''' <summary>
    ''' A background colour picked in the customer screen's settings, one with no name of its own,
    ''' is kept when Aplicar saves and reloads them.
    ''' </summary>
    <Fact>
    Public Sub PantallaDeCliente_ConservaElColorElegido()
        Empezar("d3restaurant_bo92c")
        Formas.main.PublicidadAleatoriaToolStripMenuItem.PerformClick()
        Dim pb As Publicidad = Formas.Publicidad
        Dim crema As System.Drawing.Color = System.Drawing.Color.FromArgb(250, 240, 200)
        pb.Label12.BackColor = crema : pb.Label12.Tag = crema.Name
        pb.Button1.PerformClick()
        Assert.Equal(crema.ToArgb(), pb.BackColor.ToArgb())
        pb.Close()
    End Sub

    <Fact>
    Public Sub VisorDeCliente_PorLaImpresoraFiscal()
        Empezar("d3restaurant_bo93")
        Bixolon()
        hDisvBool = True
        DisPuerto.Length = 0 : DisPuerto.Append("** Usar Impresora Fiscal **")
        Dim lineas As List(Of String) = LineasDelDiario("TfhkaNet", Sub() DisplayLCD("Pago: 10,00", "Cambio: 0,00"))
        Assert.Contains(lineas, Function(l) l.Contains("Pago: 10,00"))
    End Sub

    ' ---------------------------------------------------------------- Help and calculator

    <Fact>
    Public Sub AyudaSinPagina_LoAvisa()
        Empezar("d3restaurant_bo95")
        Dim inv As invent = Inventario()
        Responder(Sub() inv.ToolStripButton1.PerformClick())
        Assert.Equal({"Ayuda Local"}, Avisos.ToArray())
    End Sub

    <Fact>
    Public Sub Calculadora_SeEjecutaCalcExe()
        Dim carpeta As String = Path.Combine(Path.GetTempPath(), "jf_calc") & "/"
        Directory.CreateDirectory(carpeta)
        Dim marca As String = carpeta & "abierta"
        File.Delete(marca)
        File.WriteAllText(carpeta & "Calc.exe", "#!/bin/sh" & vbLf & "touch '" & marca & "'" & vbLf)
        Process.Start("chmod", "+x " & carpeta & "Calc.exe").WaitForExit()
        Dim ruta As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", carpeta & ":" & ruta)
        Try
            Formas.main.CalculadoraToolStripMenuItem.PerformClick()
            Dim hasta As Date = Now.AddSeconds(10)
            Do Until File.Exists(marca) OrElse Now > hasta
                Threading.Thread.Sleep(100)
            Loop
        Finally
            Environment.SetEnvironmentVariable("PATH", ruta)
        End Try
        Assert.True(File.Exists(marca))
    End Sub

End Class
