Imports System.Linq
Imports System.Windows.Forms

''' <summary>
''' The delivery note, the sale's list search, the first save of the
''' station settings and a cash withdrawal paid with several card lines. The lock
''' of an invoiced delivery until its dispatch is confirmed.
''' </summary>
<Collection("Base de datos")>
Public Class SalesFaultsTests
    Implements IDisposable

    Private Shared ReadOnly Formas As Global.JalvaFen.My.MyProject.MyForms = Global.JalvaFen.My.MyProject.Forms

    Public Sub Dispose() Implements IDisposable.Dispose
        WhitoutSafe = False : YesVpos = 0
        CerrarVentanas()
    End Sub

    ''' <summary>A fresh company with P1 and P2 on an open day, the built-in master at work.</summary>
    Private Shared Sub Empresa(ByVal nbase As String)
        EmpresaConProducto(nbase)
        TestDb.Valor("insert into productos (pcode, pdescribe, pdepartamento, pden, piva, pcosto, pexiste, pcomprometido, psalidasx, ptotalsalidas, phoy, ptotalhoy, pventa1, pmedida) " &
                     "values ('P2', 'REFRESCO', 'BAR', 0, 'IVA1', 1, 10, 0, 0, 0, 0, 0, 3, 'UNI')")
        Formas.main.lblestado.Text = "Iniciado"
        Quien_es = "25" & New String("1"c, 25) : Quien_esDiario = "25" : UserOnline = "master"
        WhitoutSafe = True
    End Sub

    ''' <summary>
    ''' Delivery 1 with P1 x1 and P2 x2, printed from the Delivery window on the PDF queue:
    ''' the note lists both lines.
    ''' </summary>
    <Fact>
    Public Sub NotaDeDelivery_ListaTodasLasLineas()
        Empresa("d3restaurant_i15a_1")
        AddProdenPlaces(1, 3, 0, 1, "P1", "PLATO", 10, 10, "IVA1", "UNI", "COCINA", 0, 4, 0, "0", "", "", "", YoSoy, "", 0, 0)
        AddProdenPlaces(1, 3, 0, 2, "P2", "REFRESCO", 3, 6, "IVA1", "UNI", "BAR", 0, 2, 0, "0", "", "", "", YoSoy, "", 0, 0)
        Assert.True(AbrirCuentaV(True, "D", 1, 0))
        IMPPrefactura.Length = 0 : IMPPrefactura.Append("PDF")
        Dim desde As Date = Now
        Dim d As Delivery = Formas.Delivery
        d.Tag = "ANA I15A|V1|CALLE 1|JOSE|||0414"
        d.Hacer(0)
        Manejar(d, "btnprint_Click")
        Dim nota As String = PdfCon(desde, "ANA I15A")
        Assert.Contains("1-PLATO", nota)
        Assert.Contains("2-REFRESCO", nota)
    End Sub

    ''' <summary>
    ''' A 40-character address and a name longer than its line print in full on the delivery note:
    ''' the address's last character on a line of its own, the name's rest without repeating one.
    ''' </summary>
    <Fact>
    Public Sub NotaDeDelivery_DireccionYNombreCompletos()
        Empresa("d3restaurant_m8despacho")
        AddProdenPlaces(1, 3, 0, 1, "P1", "PLATO", 10, 10, "IVA1", "UNI", "COCINA", 0, 4, 0, "0", "", "", "", YoSoy, "", 0, 0)
        Assert.True(AbrirCuentaV(True, "D", 1, 0))
        IMPPrefactura.Length = 0 : IMPPrefactura.Append("PDF")
        Dim desde As Date = Now
        Dim d As Delivery = Formas.Delivery
        d.Tag = "MARIA ALEJANDRA GONZALEZ RODRIGUEZ|V1|Calle Los Mangos, Edificio Sol, Piso 3-B|JOSE|||0414"
        d.Hacer(0)
        Manejar(d, "btnprint_Click")
        Dim nota As String = PdfCon(desde, "MARIA ALEJANDRA GONZALEZ")
        Dim lineas As String() = nota.Split(ChrW(10)).Select(Function(l) l.Trim()).ToArray()
        Assert.Contains("Calle Los Mangos, Edificio Sol, Piso 3-", lineas)
        Assert.Contains("B", lineas)
        Assert.Contains("EZ", lineas)
    End Sub

    ''' <summary>
    ''' Delivery 1 with P1, invoiced from ventas › Facturar and paid cash, keeps its
    ''' line and Salir records it dispatched (npide 5); reopened, Facturar and a product are refused and
    ''' Quitar Todo leaves the line, until its Delivery button › Despachado › Sí, after which Salir
    ''' frees the place.
    ''' </summary>
    <Fact>
    Public Sub DeliveryFacturado_QuedaBloqueadoHastaConfirmarElDespacho()
        Empresa("d3restaurant_ventdespacho")
        ImpFact.Length = 0 : ImpFact.Append("Documento Virtual en PDF") : Pfiscal = False
        Assert.Equal(1, New stock().Set_Comprometer("P1", 1, 0))
        AddProdenPlaces(1, 3, 0, 1, "P1", "PLATO", 10, 10, "IVA1", "UNI", "COCINA", 0, 4, 0, "0", "", "", "", YoSoy, "", 0, 0)
        Dim estado As Func(Of Object) = Function() TestDb.Valor("select ifnull(max(ncuenta), 0) from npide where ntipoi = 3 and nmesa = 1")
        Dim v As ventas = Formas.ventas
        v.lbltipo.Text = "Delivery" : v.lbltable.Text = "1" : v.lblmesname.Text = ""
        Assert.True(AbrirCuentaV(True, "D", 1, 0))
        v.lblmesname.Tag = "ANA DIAZ|V1|CALLE 1|JOSE|||0414"
        Respondiendo(Sub()
                         v.Show()
                         v.FacturarToolStripMenuItem.PerformClick()
                     End Sub, Nothing, Nothing)
        Assert.Equal(1L, CLng(TestDb.Valor("select count(*) from ventas where ftipo = 'FCT'")))
        v.Close()
        Assert.Equal(5L, CLng(estado()))

        v = Formas.ventas
        v.lbltipo.Text = "Delivery" : v.lbltable.Text = "1" : v.lblmesname.Text = ""
        Assert.True(AbrirCuentaV(True, "D", 1, 0))
        Dim avisos As List(Of String) = Responder(Sub()
                                                      v.Show()
                                                      v.FacturarToolStripMenuItem.PerformClick()
                                                      v.txtsearch.Text = "P1" : Teclea(v.txtsearch, ChrW(13))
                                                      v.tlquitartodo.PerformClick()
                                                  End Sub, , 40)
        Assert.Equal({"Esperando Confirmación de Entrega", "Esperando Confirmación de Entrega"}, avisos.ToArray())
        Assert.Equal(1, v.dbcuenta.RowCount)
        Dim despacho As String = ""
        avisos = Responder(Sub() v.tldelivery.PerformClick(),
            Function(f)
                If Not TypeOf f Is Delivery OrElse despacho <> "" Then Return False
                Dim d As Delivery = CType(f, Delivery)
                despacho = d.lblestatus.Text & "|" & d.btnOk.Text
                d.BeginInvoke(New MethodInvoker(Sub() d.btnOk.PerformClick()))
                Return True
            End Function, 40)
        Assert.Equal("Despachado y Bloqueado|Despachado", despacho)
        Assert.Equal({"Confirmación de Despacho"}, avisos.ToArray())
        v.Close()
        Assert.Equal(0L, CLng(estado()))
    End Sub

    ''' <summary>
    ''' The sale's list search (Buscar), P2 picked with a quantity of 2 and Agregar: the
    ''' sale gets the line.
    ''' </summary>
    <Fact>
    Public Sub BusquedaPorLista_AgregaElProductoALaVenta()
        Empresa("d3restaurant_i15a_2")
        Dim v As ventas = Formas.ventas
        v.lbltipo.Text = "Rapida" : v.lbltable.Text = "0"
        AbrirCuentaV(True, "R", 0, 0)
        Responder(Sub() v.mnubuscarlista.PerformClick(),
                  Function(f)
                      If Not TypeOf f Is Busqueda Then Return False
                      Dim b As Busqueda = CType(f, Busqueda)
                      b.BeginInvoke(New MethodInvoker(Sub()
                                                          b.db1.CurrentCell = b.db1.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells(0).Value = "P2").Cells(0)
                                                          b.nucant.Value = 2
                                                          b.btnadd.PerformClick()
                                                      End Sub))
                      Return True
                  End Function, 40)
        Assert.Equal("P2", v.dbcuenta.Item(1, 0).Value)
        Assert.Equal(2.0, Num("select lcant from npedido where lcode = 'P2' and ltipoi = 2"))
    End Sub

    ''' <summary>
    ''' Service S1 looked up by its code on the quick sale, as a quote's service line is when the
    ''' quote becomes a sale: it is found, with its description and price.
    ''' </summary>
    <Fact>
    Public Sub BusquedaDeServicio_EncuentraElServicio()
        Empresa("d3restaurant_vservicio")
        TestDb.Valor("insert into servicios (scode, sdescribe, sdepartamento, siva, scosto, sventa1, smedida) values ('S1', 'ENVIO', 'SERVICIOS', 'IVA1', 0, 5, 'UNI')")
        Dim v As ventas = Formas.ventas
        v.lblmesname.Text = "" : v.lbltipo.Text = "Rapida" : v.lbltable.Text = "0"
        AbrirCuentaV(True, "R", 0, 0)
        Dim hallado As Boolean
        Assert.Empty(Responder(Sub() hallado = v.BuscaporinServicios("S1")))
        Assert.True(hallado)
        Assert.Equal("ENVIO", v.lblfind.Text)
        Assert.Equal(5.0, CDbl(v.cmbprecio.Text))
    End Sub

    ''' <summary>
    ''' Avanzados › Configuración saved on a station with no station file keeps every
    ''' payment medium on.
    ''' </summary>
    <Fact>
    Public Sub Configuracion_PrimerGuardarConservaLosMedios()
        Empresa("d3restaurant_i15a_3")
        Dim s As setup = Formas.setup
        AlMostrar(s, Sub()
                         s.tlmodif.PerformClick()
                         s.txtnameenpresa.Text = "DEMO" : s.txtrifempresa.Text = "DEMO"
                         s.tlsave.PerformClick()
                     End Sub, Sub() Seguridad(1, ""))
        CONF_LOCAL_open()
        Assert.Equal("111111111111|111111111111", LosMediosCobros.ToString & "|" & LosMediosPagos.ToString)
    End Sub

    ''' <summary>
    ''' A withdrawal of 5 paid with three debit lines (10, 5 and 10,88) at either card terminal
    ''' (InstaPago 1, Vpos 2): one line carries the withdrawal, the other two are purchases.
    ''' </summary>
    <Fact>
    Public Sub RetiroConTresTarjetas_LlegaUnaVezAlTerminal()
        Empresa("d3restaurant_i15a_4")
        Dim diario As String = "/tmp/jalvafen-servers/vpos/transacciones.txt"
        For Each protocolo As Short In {1, 2}
            YesVpos = protocolo
            Dim antes As Integer = If(File.Exists(diario), File.ReadAllLines(diario).Length, 0)
            Dim tarjetas As New Label With {.Text = "Débito*10,00**Por Aprobar*|Débito*5,00**Por Aprobar*|Débito*10,88**Por Aprobar*|"}
            Dim cobro As Boolean
            Responder(Sub() cobro = New MchSePotocols().LeerCardsVposN(YesVpos, tarjetas, 0, "15150004", 5))
            Assert.True(cobro)
            Dim nuevas = File.ReadAllLines(diario).Skip(antes).Select(Function(l) l.Split("|"c)).Where(Function(c) c(4) = "15150004").ToList()
            Assert.Equal({"avanceRetiro 500 500", "tarjeta 500 ", "tarjeta 1088 "}, nuevas.Select(Function(c) c(1) & " " & c(2) & " " & c(3)).ToArray())
        Next
    End Sub

    ''' <summary>
    ''' Pagos of a table that carries its customer's name, where the waiter is required and the table
    ''' has one: that waiter stays in the disabled combo, so the sale keeps it.
    ''' </summary>
    <Fact>
    Public Sub Pagos_ConClienteDeLaMesaConservaElMesoneroFijo()
        Empresa("d3restaurant_pagmesonero")
        Dim venden As Boolean = LovenDen, obliga As Boolean = ObligaMes
        LovenDen = True : ObligaMes = True
        Formas.ventas.lblmesname.Text = "1-JUAN"
        Dim p As Pagos = Formas.Pagos
        Try
            p.Tag = "ANA PEREZ|V12345678"
            p.Show()
            Assert.False(p.cmbvende.Enabled)
            Assert.Equal("1-JUAN", p.cmbvende.Text)
        Finally
            p.Dispose()
            LovenDen = venden : ObligaMes = obliga
        End Try
    End Sub

    ''' <summary>
    ''' The collector's count of P1 and P2, saved once: P1 removed leaves one item, and closing
    ''' keeps only P2. Reopened, P1 counted again and Terminar while the working file is held open
    ''' elsewhere: the save fails, so the count stays listed under its working file. A working
    ''' file with a short line between two rows loads and keeps both rows.
    ''' </summary>
    <Fact>
    Public Sub Recolector_QuitarYTerminarSinGuardarNoPierdenElConteo()
        Empresa("d3restaurant_colect")
        Dim archivo As String = RGlobaL & Empfolder & "Servicios\DTColect\DCT" & YoSoy & "01.csv"
        Dim c As SelfdataColect = Formas.SelfdataColect
        c.Show()
        c.tlnuevo.PerformClick()
        c.Deposito1ToolStripMenuItem.PerformClick()
        For Each codigo As String In {"P1", "P2"}
            c.txtsearch.Text = codigo : Teclea(c.txtsearch, ChrW(13))
        Next
        Llamar(c, "GuardarDatta", c.lblfilenam.Text)
        c.db1.CurrentCell = c.db1.Item(0, 0)
        Llamar(c, "hacer")
        Responder(Sub() c.btndevol1.PerformClick())
        Assert.Equal("1", c.lblitemmax.Text)
        c.Close()
        Assert.Equal("P2", Split(Assert.Single(File.ReadAllLines(archivo)), ";")(0))
        c = Formas.SelfdataColect
        c.Show()
        c.txtsearch.Text = "P1" : Teclea(c.txtsearch, ChrW(13))
        Using abierto As New FileStream(archivo, FileMode.Open, FileAccess.Read, FileShare.Read Or FileShare.Delete)
            Assert.Contains("Almacenando datos", Responder(Sub() c.tlterminar.PerformClick()))
        End Using
        Assert.Equal(2, c.db1.RowCount)
        Assert.True(File.Exists(archivo))
        c.Close()
        File.WriteAllLines(archivo, {"P1;PAN;1;0;0;1;;", "P3;2", "P2;TE;2;0;0;1;;"})
        c = Formas.SelfdataColect : c.Show() : c.Close()
        Assert.Equal("P2", Split(File.ReadAllLines(archivo).Last(), ";")(0))
    End Sub
End Class
