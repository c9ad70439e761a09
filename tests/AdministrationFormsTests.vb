Imports System.Linq
Imports System.Windows.Forms

''' <summary>
''' Administration forms that were missing, each opened by the code that opens it in the program and
''' driven as a user drives it: operator shift, document layout, advanced database functions,
''' branches, consolidated report, inventory export, menu board, about, payment control and the
''' licence notice.
''' </summary>
<Collection("Base de datos")>
Public Class AdministrationFormsTests

    Private Shared ReadOnly Formas As Global.JalvaFen.My.MyProject.MyForms = Global.JalvaFen.My.MyProject.Forms

    Private Shared Function Empezar(ByVal nbase As String) As String
        Dim raiz As String = TestDb.Preparar(nbase)
        Formas.main.lblfecaja.Text = "14/12/2026" : Formas.main.lblhora.Text = "10:00 a.m."
        Quien_es = "251111111111111111111111111" : UserOnline = "master"
        Return raiz
    End Function

    Private Shared Sub Venta(ByVal ftipo As String, ByVal fdate As String, ByVal fuser As String, ByVal fefe As Double, ByVal ftr1 As Double, ByVal ftotal As Double)
        Sql("INSERT INTO ventas(fpedid, ftipo, fdate, fuser, fequipo, fefe, ftr1, ftotal) VALUES(1, @p0, @p1, @p2, @p3, @p4, @p5, @p6);",
            ftipo, fdate, fuser, YoSoy, fefe, ftr1, ftotal)
    End Sub

    <Fact>
    Public Sub Info_MuestraLasVentasDelTurnoYCierraElOperador()
        Empezar("d3restaurant_p1info")
        Venta("FCT", "14/12/2026", "ana", 100, 50, 150)
        Venta("FCT", "14/12/2026", "luis", 999, 0, 999)
        Venta("FCT", "13/12/2026", "ana", 777, 0, 777)
        Dim filas As New List(Of String)
        Dim total, caja As Double
        Dim leer As Action(Of info) = Sub(i)
                                          filas.Clear()
                                          For r As Integer = 0 To i.db1.RowCount - 1
                                              filas.Add(i.db1.Item(0, r).Value & "=" & CDbl(i.db1.Item(1, r).Value))
                                          Next
                                          total = CDbl(i.lbltotalventa.Text) : caja = CDbl(i.txtcaja.Text)
                                      End Sub
        ' Dia › Iniciar Operador, once the operator "ana" has typed her password.
        UserOnline = "ana"
        Dim a As info = Formas.info
        AlMostrar(a, Sub() leer(a), Sub() Seguridad(22, ""))
        Assert.Equal("ana", UsuarioDiario)
        Assert.Equal(New String() {"Efectivo=100", "Tarjeta de Débito=50"}, filas.ToArray())
        Assert.Equal(150.0, total)
        Assert.Equal(100.0, caja)
        ' Finalizar Operador shows the closing shift again and then clears the operator.
        Dim c As info = Formas.info
        AlMostrar(c, Sub() leer(c), Sub() Seguridad(23, ""))
        Assert.Equal(2, filas.Count)
        Assert.Equal("", UsuarioDiario)
        ' The next Iniciar Operador still finds "ana" as the previous operator.
        Dim d As info = Formas.info
        d.AbrirInfO()
        Assert.Equal("ana", d.Label1.Text)
        d.Dispose()
    End Sub

    <Fact>
    Public Sub Plantilla_GuardaElModeloYLaFacturaLoVuelveACargar()
        Empezar("d3restaurant_p1plant")
        Dim s As setup = Formas.setup
        s.cmfacturaaqui.Text = "Forma Libre Carta"
        Dim p As plantilla = Formas.plantilla
        AlMostrar(p, Sub()
                         p.Chkserie.Checked = True : p.txtserie.Text = "B"
                         p.c3.Value = 220 : p.nc3.Value = 40 : p.e4.Value = 510 : p.tf2.Value = 9 : p.chk4.Checked = True
                         p.btnguardar.PerformClick()
                     End Sub,
                  Sub() GetType(setup).GetMethod("Button6_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(s, {s.Button6, EventArgs.Empty}))
        Assert.True(File.Exists(RGlobaL & Empfolder & "Servicios\LEFORMA LIBRE CARTA.dll"))
        ' The invoice printing reloads the layout by document and printer model.
        Dim fac As New Facturacion
        Assert.True(fac.Abre_conf_Fact("LE" & "Forma Libre Carta"))
        Dim q As plantilla = Formas.plantilla
        Assert.Equal(CheckState.Checked, q.Chkserie.CheckState)
        Assert.Equal("B", q.txtserie.Text)
        Assert.Equal(220D, q.c3.Value)
        Assert.Equal(40D, q.nc3.Value)
        Assert.Equal(510D, q.e4.Value)
        Assert.Equal(9D, q.tf2.Value)
        Assert.Equal(CheckState.Checked, q.chk4.CheckState)
        q.Dispose()
    End Sub

    <Fact>
    Public Sub Avanced_EliminaLaBaseYLaEmpresaVuelveAIniciar()
        ' The new database starts on 01/01/2020, which main.UpdateHere reads only with the
        ' dd/MM/yyyy regional date format that it asks for (Mono's es-VE has d/M/yyyy).
        Dim cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Dim ddmm As Globalization.CultureInfo = CType(cultura.Clone(), Globalization.CultureInfo)
        ddmm.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        Threading.Thread.CurrentThread.CurrentCulture = ddmm
        Empezar("d3restaurant_p1avan")
        Sql("INSERT INTO sucursal(suc_name, suc_equipo, suc_folder) VALUES('Vieja', 'localhost', 'x');")
        WhitoutSafe = True : Quien_esDiario = "25" : exOpera = False
        Dim a As avanced = Formas.avanced
        Try
            AlMostrar(a, Sub() a.btneliminar.PerformClick(), Sub() Seguridad(27, ""))
        Finally
            WhitoutSafe = False
            Threading.Thread.CurrentThread.CurrentCulture = cultura
        End Try
        ' The database was dropped and made again from the schema, with its first rows.
        Assert.Equal(0L, CLng(TestDb.Valor("select count(*) from sucursal")))
        Assert.Equal("56", TestDb.Valor("select hdbmysqlversion from fijos").ToString)
    End Sub

    <Fact>
    Public Sub Sucursales_GuardaLaSucursalYSeConectaAElla()
        Empezar("d3restaurant_p1suc")
        Dim s As Sucursales = Formas.Sucursales
        Dim listadas As Integer
        AlMostrar(s, Sub()
                         s.txtnombre.Text = "Centro" : s.txtequipo.Text = "localhost" : s.txtfolder.Text = DBGlobal
                         s.btnguardar.PerformClick()
                         listadas = s.db1.RowCount
                     End Sub, Sub() Seguridad(49, ""))
        Assert.Equal(1, listadas)
        Assert.Equal("Centro", TestDb.Valor("select suc_name from sucursal where suc_folder = '" & DBGlobal & "'"))
        ' Conectar a Sucursal: the branch answers and becomes the working branch.
        Dim c As Sucursales = Formas.Sucursales
        Dim empresa As String = Nothing
        AlMostrar(c, Sub() empresa = c.ConectarSucursal(0), Sub() Seguridad(54, ""))
        Assert.NotNull(empresa)
        Assert.Equal(DBGlobal, Suc_Global.ToString)
        Assert.Equal("LOCALHOST", Suc_localHost.ToString)
    End Sub

    <Fact>
    Public Sub RepCempresas_SumaLasVentasDeLasEmpresasDelIni()
        Empezar("d3restaurant_p1rep2")
        Venta("FCT", "05/12/2026", "", 0, 0, 300)
        Venta("FCT", "05/11/2026", "", 0, 0, 9999)
        Dim raiz As String = Empezar("d3restaurant_p1rep1")
        Venta("FCT", "10/12/2026", "", 0, 0, 200)
        Venta("NCD", "11/12/2026", "", 0, 0, -50)
        Venta("COB", "11/12/2026", "", 0, 0, 80)
        Dim ini As New System.Text.StringBuilder
        For Each emp As String() In {New String() {"Uno", "1"}, New String() {"Dos", "2"}}
            ini.AppendLine("[EMP]").AppendLine("#NAME=" & emp(0)).AppendLine("#TYPE=0").AppendLine("#SERVER=localhost").AppendLine("#DBASE=d3restaurant_p1rep")
            ini.AppendLine("#PASSDB=").AppendLine("#PATH1=" & RGlobaL).AppendLine("#PATH2=").AppendLine("#PATH3=").AppendLine("#PREF=" & If(emp(1) = "1", "1", "0"))
            ini.AppendLine("#PATH4=" & emp(1)).AppendLine("#PATH5=").AppendLine("#PATH6=").AppendLine("#TASK=").AppendLine("[/EMP]")
        Next
        File.WriteAllText(raiz & "Center\eLoad.ini", ini.ToString)
        ResponderSi(Sub() Seguridad(80, ""))
        Dim r As RepCempresas = Formas.RepCempresas
        Assert.Equal(450.0, r.GenerarConsolidado(New Date(2026, 12, 1), New Date(2026, 12, 14)))
        Assert.Equal("Uno", r.db1.Item(0, 0).Value)
        Assert.Equal(150.0, CDbl(r.db1.Item(5, 0).Value))
        Assert.Equal(300.0, CDbl(r.db1.Item(5, 1).Value))
        r.Close()
    End Sub

    <Fact>
    Public Sub Expinvent_ExportaElInventarioDelDepartamento()
        Dim raiz As String = Empezar("d3restaurant_p1exp")
        Sql("INSERT INTO productos(pcode, pdescribe, pdepartamento, pmedida, pexiste, pcosto, pventa1) VALUES " &
            "('A1', 'ARROZ', 'COCINA', 'KG', 4, 2.5, 5), ('B2', 'REFRESCO', 'BEBIDAS', 'UNI', 10, 1, 2);")
        Sql("INSERT INTO linea(llinea) VALUES('BEBIDAS'), ('COCINA');")
        Formas.invent.ImprimirToolStripMenuItem.PerformClick()
        Dim x As expinvent = Formas.expinvent
        Assert.True(x.Visible)
        Assert.Equal(2, x.db1.RowCount)
        x.cmbdepa.SelectedItem = "COCINA"
        x.ListarInventario()
        Assert.Equal(10.0, CDbl(x.lbltotal.Text))
        Assert.True(x.ExportarInventario(raiz & "inventario.xls"))
        Dim lineas() As String = File.ReadAllLines(raiz & "inventario.xls")
        Assert.Contains(lineas, Function(l) l.StartsWith("A1" & vbTab & "ARROZ" & vbTab & "COCINA"))
        Assert.DoesNotContain(lineas, Function(l) l.StartsWith("B2"))
        x.Close()
    End Sub

    <Fact>
    Public Sub PantallaP_PublicaElMenuEnLaCarpetaDePublicidad()
        Empezar("d3restaurant_p1pant")
        Dim pn As pantalla = Formas.pantalla
        pn.Show()
        pn.db1.Rows.Add("A1", "Arepa", "3,00", "Desayunos")
        pn.db1.Rows.Add("B2", "Jugo", "2,00", "Bebidas")
        Dim p As pantalla_p = Formas.pantalla_p
        AlMostrar(p, Sub() p.btnpublicar.PerformClick(), Sub() pn.btp1.PerformClick())
        pn.Close()
        Using menu As System.Drawing.Image = System.Drawing.Image.FromFile(RGlobaL & "Pub\MenuActivo.png")
            Assert.Equal(1024, menu.Width)
        End Using
    End Sub

    <Fact>
    Public Sub About_SeMuestraDesdeAyudaConLaEmpresaLicenciada()
        Empezar("d3restaurant_p1about")
        ' Behind the licence check: check_ has already set the menu for a licensed program.
        Formas.main.mnuactivarSofware.Text = "Acerca de.."
        Dim a As about = Formas.about
        Dim empresa As String = Nothing
        AlMostrar(a, Sub() empresa = a.lblempresa.Text, Sub() Formas.main.mnuactivarSofware.PerformClick())
        Assert.Equal(NombreEmpresa.ToString, empresa)
    End Sub

    <Fact>
    Public Sub Ccobro_CreaElControlQueAcobroLee()
        Empezar("d3restaurant_p1cobro")
        Dim c As ccobro = Formas.ccobro
        AlMostrar(c, Sub()
                         c.txtclave.Text = "CLAVE1" : c.txtcontacto.Text = "Soporte 0212"
                         c.btncrear.PerformClick()
                     End Sub,
                  Sub() GetType(soporteDordaBex).GetMethod("Solutionar", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Formas.soporteDordaBex, {"50C"}))
        ' Read back as Acobro reads it.
        FileOpen(1, RGlobaL & Empfolder & "Ventas\10106.co1", OpenMode.Input)
        Dim linea As String = LineInput(1)
        FileClose(1)
        Assert.Equal("14/12/2026" & vbTab & "CLAVE1" & vbTab & "Soporte 0212", New Correo().DesEncriptarCadena(linea))
    End Sub

    <Fact>
    Public Sub Validar_AvisaYLaLicenciaQuedaRetirada()
        Empezar("d3restaurant_p1valid")
        ltrue = True
        Dim v As Validar = Formas.Validar
        Dim titulo As String = Nothing
        Dim resultado As Boolean = True
        AlMostrar(v, Sub() titulo = v.Text, Sub() resultado = New DordabexNprotolsNet().ItsInterpretationAction("NoExitstItLicval"))
        Assert.Equal("Detectado fraude en Activación de Producto!", titulo)
        Assert.False(resultado)
        Assert.False(ltrue)
        Assert.Equal("Activar Programa", Formas.main.mnuactivarSofware.Text)
    End Sub

    ''' <summary>
    ''' The fiscal printer's Establecer Fecha y Hora, in a zone where it is now 14:00: the printer gets
    ''' the hour on the 24-hour clock.
    ''' </summary>
    <Fact>
    Public Sub ConfFiscal_FechaYHoraDeLaTardeLlegaALaImpresora()
        Empezar("d3restaurant_p1hora")
        ImpresoraFiscal()
        Dim zona As String = Environment.GetEnvironmentVariable("TZ")
        Environment.SetEnvironmentVariable("TZ", "Etc/GMT" & (Date.UtcNow.Hour - 14).ToString("+0;-0"))
        TimeZoneInfo.ClearCachedData()
        Try
            Dim hora As String = Now.ToString("HH")
            Dim s As setup = Formas.setup
            s.cmfacturaaqui.Text = "Impresora Fiscal BIXOLON SRP-350" : s.Txtpuertoprinter.Text = "COM1"
            Dim c As conffiscal = Formas.conffiscal
            Dim lineas As List(Of String) = LineasDelDiario("TfhkaNet", Sub() AlMostrar(c, Sub() c.EstablecerFechaYHoraToolStripMenuItem.PerformClick(), Sub() Manejar(s, "Button6_Click")))
            s.Dispose()
            Assert.Contains(lineas, Function(l) l.Contains("  PF" & hora))
        Finally
            Environment.SetEnvironmentVariable("TZ", zona)
            TimeZoneInfo.ClearCachedData()
        End Try
    End Sub
End Class
