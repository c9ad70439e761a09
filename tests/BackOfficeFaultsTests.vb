Imports System.Linq
Imports System.Windows.Forms

''' <summary>
''' A supplier deleted straight after it is saved, the full list of
''' services printed, the receiver of a transfer stored, the VAT books asking the rate of the
''' month's sales that have none, the company settings saved with an apostrophe, a user edited
''' without retyping the password, and a delivery freed beside a bar of the same number.
''' </summary>
<Collection("Base de datos")>
Public Class BackOfficeFaultsTests
    Implements IDisposable

    Private Shared ReadOnly Formas As Global.JalvaFen.My.MyProject.MyForms = Global.JalvaFen.My.MyProject.Forms

    Public Sub Dispose() Implements IDisposable.Dispose
        WhitoutSafe = False : ltrue = False
        CerrarVentanas()
    End Sub

    ''' <summary>A new company on 14/12/2026 with an administrator online who passes the gates.</summary>
    Private Shared Sub Empezar(ByVal nbase As String)
        TestDb.Preparar("d3restaurant_i16b_" & nbase)
        Formas.main.lblfecaja.Text = "14/12/2026" : Formas.main.lblhora.Text = "10:00:00"
        Quien_es = "251111111111111111111111111" : Quien_esDiario = "25" : UserOnline = "master"
        WhitoutSafe = True : exOpera = False
    End Sub

    <Fact>
    Public Sub Proveedor_EliminarTrasGuardarloLoBorra()
        Empezar("prov")
        Dim p As New proveedor
        p.lblaccion.Text = "0"
        Responder(Sub()
                      p.Show()
                      p.ToolStripButton1.PerformClick()
                      p.txtdescribe.Text = "DISTRIBUIDORA SOL" : p.txtrif.Text = "J-301"
                      p.cmdsaLVAR.PerformClick()
                  End Sub)
        Assert.Equal(1L, CLng(Valor("select count(*) from proveedores where srif = 'J301'")))
        Responder(Sub() p.ToolStripButton7.PerformClick())
        Assert.Equal(0L, CLng(Valor("select count(*) from proveedores where srif = 'J301'")))
    End Sub

    <Fact>
    Public Sub Proveedor_SalirConUnProveedorSinGuardarLoConserva()
        Empezar("provsalir")
        Dim p As New proveedor
        p.lblaccion.Text = "0"
        Responder(Sub()
                      p.Show()
                      p.ToolStripButton1.PerformClick()
                      p.txtdescribe.Text = "DISTRIBUIDORA SOL"
                      p.SalirToolStripMenuItem.PerformClick()
                  End Sub)
        ' The close is refused while the new supplier is unsaved, so the form and its data stay.
        Assert.False(p.IsDisposed)
        Assert.Equal("DISTRIBUIDORA SOL", p.txtdescribe.Text)
        p.cmdcancel.PerformClick()
        p.Dispose()
    End Sub

    <Fact>
    Public Sub Proveedor_ListaElSaldoAFavorConPuntoDecimal()
        Empezar("provsaldo")
        Sql("INSERT INTO proveedores(sproid, snombre, srif, ssaldoa) VALUES(7, 'DISTRIBUIDORA', 'J70', 1500.75);")
        ' A country with the decimal point (Panamá, República Dominicana) on a machine set to it.
        Dim cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Dim punto As Globalization.CultureInfo = CType(cultura.Clone(), Globalization.CultureInfo)
        punto.NumberFormat.NumberDecimalSeparator = "." : punto.NumberFormat.NumberGroupSeparator = ","
        Dim antes As Boolean = eDec
        Threading.Thread.CurrentThread.CurrentCulture = punto : eDec = True
        Dim p As New proveedor
        Try
            Responder(Sub() p.Show())
            Assert.Equal(My_Formati(1500.75, decTot, 1), p.db1.Item(5, 0).Value)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = cultura : eDec = antes
            p.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub Servicios_ListadoCompletoSeImprime()
        Empezar("serv")
        Sql("INSERT INTO servicios(scode, sdescribe, sextras, sgarantia, sventa1, smedida, siva) VALUES('S9', 'LAVADO', 'CERA', '30 DIAS', 5, 'UNI', 'EXENTO');")
        Seguridad(34, "")
        Dim desde As Date = Now
        Dim avisos As List(Of String) = Responder(Sub() Formas.iServicios.ListadoCompletoDeInventarioToolStripMenuItem.PerformClick())
        Assert.DoesNotContain("Error de impresora", avisos)
        ' The page lists the service with its extras and warranty, in a PDF of the default queue.
        Dim hecho As String = PdfCon(desde, "LAVADO")
        Assert.Contains("CERA", hecho)
        Assert.Contains("30 DIAS", hecho)
    End Sub

    <Fact>
    Public Sub Traslados_GuardaQuienRecibe()
        Empezar("tras")
        Sql("INSERT INTO productos(pcode, pdescribe, pmedida, pden, piva, pexiste, pcosto, pventa1, pdeposito1, pdeposito2, pdeposito3) VALUES('P1', 'Harina', 'UNI', 0, 'IVA1', 10, 5, 8, 0, 0, 0);")
        Dim f As New Traslados()
        f.Show()
        Responder(Sub() f.cmdnewtr.PerformClick())
        f.TXTE1.Text = "Juan" : f.CMBE2.Text = "Traslado entre depositos" : f.txte5.Text = "Pedro"
        f.cmbe4.SelectedIndex = 0 : f.cmbe7.SelectedIndex = 1
        f.te1.Text = "P1" : f.Find_Ajuste("P1", True)
        f.txtc1.Text = "4"
        Responder(Sub() f.cmdagrg.PerformClick())
        Responder(Sub() f.cmdpr.PerformClick())
        Assert.Equal("master|Pedro", CStr(Valor("select concat(trfirma, '|', trvacio) from traslado where trtipo = 'TRLO'")))
    End Sub

    <Fact>
    Public Sub Libros_PidenLaTasaDeLasVentasDelMesSinElla()
        Empezar("libr")
        Sql("INSERT INTO ventas(fpedid, ftipo, fdate, ftotal, fvaliv1) VALUES (1, 'FCT', '14/12/2026', 116, NULL);")
        ' The rates are asked before the books are made; the dialog is applied as it opens, with the company's rates.
        Dim avisos As List(Of String) = Responder(Sub() Formas.main.LibroResumenDeIvaToolStripMenuItem.PerformClick())
        Assert.Contains("Tasas de " & IVApais.ToString & " No detectadas", avisos)
        Assert.Equal(Iva1, CDbl(Valor("select fvaliv1 from ventas where fpedid = 1")))
    End Sub

    <Fact>
    Public Sub Configuracion_GuardaUnaMonedaConApostrofo()
        Empezar("conf")
        Dim s As setup = Formas.setup
        AlMostrar(s, Sub()
                         s.tlmodif.PerformClick()
                         s.txtnameenpresa.Text = "DEMO" : s.txtrifempresa.Text = "DEMO"
                         s.cmbmoneda2.Text = "D'OLAR"
                         s.tlsave.PerformClick()
                     End Sub, Sub() Seguridad(1, ""))
        Assert.Equal("D'OLAR", CStr(Valor("select hfmone2 from fijos")))
    End Sub

    <Fact>
    Public Sub Usuarios_ModificarSinTeclearLaClaveLaConserva()
        Empezar("usr")
        Sql("INSERT INTO usuarios(user, password, logsg, permisos, logsr) VALUES('ana', @p0, 25, '1111111111111111111111111', 0);", New Correo().EncriptarCadena("clave9"))
        Dim u As users = Formas.users
        u.Show()
        u.LVw1.Items(0).Focused = True
        Manejar(u, "LVw1_Click")
        u.mnudmo.PerformClick()
        Responder(Sub() u.cmdsave.PerformClick())
        Assert.Equal(New Correo().EncriptarCadena("clave9"), CStr(Valor("select password from usuarios where user = 'ana'")))
    End Sub

    <Fact>
    Public Sub Delivery_LiberarloNoLiberaLaBarraDelMismoNumero()
        Empezar("deliv")
        Sql("INSERT INTO npide(nmesa, ntipoi, ncuenta, st) VALUES(5, 1, 1, false);")
        Formas.main.CrearMesasYBarras()
        Assert.True(Formas.main.EN_Uso("D"c, 5, 0, "", ""))
        Assert.Equal(1L, CLng(Valor("select count(*) from npide where nmesa = 5 and ntipoi = 1")))
    End Sub
End Class
