Imports System.Linq
Imports System.Windows.Forms

''' <summary>
''' The day's jobs and the back office around them, each run through the code that its menu item
''' runs: start and end of the business day (with their reports, e-mail, Z report and backups),
''' cash drawer, reminder, support, kitchen orders and screen, delivery, quotes, VAT retention,
''' coupons, customer lists, expenses and their accounts, banks and cheques, the administrative
''' balance, VAT-rate adjustment, reports, users, login, activity log and backup.
''' </summary>
<Collection("Base de datos")>
Public Class JobsDayTests

    Private Shared ReadOnly Formas As Global.JalvaFen.My.MyProject.MyForms = Global.JalvaFen.My.MyProject.Forms
    Private Shared ReadOnly Buzon As String = "/tmp/jalvafen-servers/maildir/new"

    ''' <summary>
    ''' A fresh company on an open day: the program date is today, the operator is the built-in
    ''' master of level 25 and no station or login prompt gets in the way (Seguro goes straight to
    ''' Seguridad, as on a station marked "No solicitar contraseñas").
    ''' </summary>
    Private Shared Function Empresa(ByVal nbase As String) As String
        Dim raiz As String = TestDb.Preparar(nbase)
        Sql("UPDATE diario1 SET destadodia = 'Iniciado', fecha1 = @p0", Hoy())
        Formas.main.lblfecaja.Text = Hoy() : Formas.main.lblhora.Text = "10:00 a. m."
        Formas.main.lblestado.Text = "Iniciado"
        Quien_es = "25" & New String("1"c, 25) : Quien_esDiario = "25" : UserOnline = "master"
        WhitoutSafe = True : exOpera = False : UsuarioDiario = ""
        Return raiz
    End Function

    Private Shared Function Hoy() As String
        Return Today.ToString("dd/MM/yyyy")
    End Function

    Private Shared Sub Sql(ByVal texto As String, ByVal ParamArray valores() As Object)
        Assert.True(EjecutarSql(texto, valores) >= 0, texto)
    End Sub

    Private Shared Function Diario(ByVal familia As String) As String
        Dim f As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, familia & ".journal.txt")
        Return If(File.Exists(f), File.ReadAllText(f), "")
    End Function

    Private Shared Function Correos() As String()
        Return If(Directory.Exists(Buzon), Directory.GetFiles(Buzon), New String() {})
    End Function

    ''' <summary>The company's mail settings as setup › Internet stores them, pointing at the sink.</summary>
    Private Shared Sub CorreoConfigurado(ByVal destino As String)
        Assert.True(New Correo().Save_Correo("caja@empresa.test¦127.0.0.1¦25¦caja@empresa.test¦clave¦" & destino & "¦0¦0¦0"))
    End Sub

    '--------------------------------------------------------- Start and end of the day, daily mail

    <Fact>
    Public Sub IniciarDia_PreparaElMesRespaldaYLimpiaLaPantallaDeCocina()
        Empresa("d3restaurant_jd1")
        Dim ayer As Date = Today.AddMonths(-1)
        Sql("UPDATE diario1 SET destadodia = 'Finalizado', fecha1 = @p0", ayer.ToString("dd/MM/yyyy"))
        Sql("INSERT INTO linea(llinid, llinea) VALUES (1, 'COCINA')")
        Sql("INSERT INTO productos(pcode, pdescribe, pdepaid, pdepartamento, pexiste, psalidasx, ptotalsalidas, pcosto, piva) VALUES ('A1', 'AREPA', 1, 'COCINA', 20, 10, 50, 2, 'IVA1')")
        Sql("INSERT INTO Notificaciones(nfechaa, nmesa, norden, ndes) VALUES (@p0, 'Mesa1', '1', 0), (@p1, 'Mesa2', '1', 0)", ayer.ToString("dd/MM/yyyy"), Hoy())
        claveBeginDay = True : MkBack = True : MkBack2 = False : MkBack3 = False : EnvMail = False
        Formas.main.UpdateHere()

        Dim avisos As List(Of String) = Responder(Sub() Formas.main.mnuabrir.PerformClick())

        Assert.Equal({"Cierre del Mes", "Informes mensuales"}, avisos.ToArray())
        Assert.Equal("Iniciado|" & Hoy(), TestDb.Valor("select concat(destadodia, '|', trim(fecha1)) from diario1"))
        Assert.Equal("Iniciado", Formas.main.lblestado.Text)
        ' The month's sales by line, and the month's counters started again.
        Dim mes As String = Format(ayer.Month, "00") & "-" & ayer.Year
        Dim linea As String = File.ReadAllLines(RGlobaL & Empfolder & "Data\fDD-SA" & mes & ".Res").Single(Function(l) l.StartsWith("1" & vbTab))
        Assert.Equal({"1", "COCINA", "10", "50,00", "20,00", "8,00"}, linea.Split(ControlChars.Tab))
        Assert.Equal(0.0, CDbl(TestDb.Valor("select psalidasx from productos")))
        ' The daily restore point, and only today's orders left on the kitchen screen.
        Assert.Single(Directory.GetDirectories(Path.GetDirectoryName(RBackup & "x"), "*DailyCopy-at-start*"))
        Assert.Equal("Mesa2", TestDb.Valor("select group_concat(nmesa) from Notificaciones"))
    End Sub

    <Fact>
    Public Sub IniciarDia_NoAbreElMismoDiaDosVecesNiEnUnEquipoSinPermiso()
        Empresa("d3restaurant_jd1b")
        Sql("UPDATE diario1 SET destadodia = 'Finalizado'")
        Formas.main.UpdateHere()
        claveBeginDay = True
        Assert.Equal({"Error de apertura de Caja"}, Responder(Sub() Formas.main.mnuabrir.PerformClick()).ToArray())
        ' A program date later than the computer's clock is not opened either.
        Sql("UPDATE diario1 SET fecha1 = @p0", Today.AddDays(3).ToString("dd/MM/yyyy"))
        Assert.Equal({"Error de inicio de día"}, Responder(Sub() Formas.main.mnuabrir.PerformClick()).ToArray())
        claveBeginDay = False
        Assert.Equal({"Acceso limitado"}, Responder(Sub() Formas.main.mnuabrir.PerformClick()).ToArray())
        claveBeginDay = True
        Assert.Equal("Finalizado", TestDb.Valor("select destadodia from diario1"))
    End Sub

    <Fact>
    Public Sub FinalizarDia_ImprimeElCierreZYRespalda()
        Empresa("d3restaurant_jd2")
        ' The station's fiscal printer, as setup › Facturación stores it.
        Dim conf As New setup
        conf.chkstartday.CheckState = CheckState.Checked
        conf.cmfacturaaqui.Text = "Impresora Fiscal BIXOLON SRP-350"
        conf.Txtpuertoprinter.Text = "COM1"
        conf.CONF_LOCAL_CLOSE()
        conf.Dispose()
        ImpresoraFiscal()
        Dim antes As Integer = Diario("TfhkaNet").Length
        claveendday = False : impfindia = False : EnvMail = False : MkBack1 = True
        Formas.main.UpdateHere()
        Dim avisos As List(Of String)
        Try
            avisos = Responder(Sub() Formas.main.mnucerrar.PerformClick())
        Finally
            Pfiscal = False
        End Try

        Assert.Equal({"Finalizar día", "Finalizar dia", "Cierre Fiscal", "Día finalizado"}, avisos.ToArray())
        Assert.Equal("Finalizado", TestDb.Valor("select destadodia from diario1"))
        Assert.Contains("  I0Z", Diario("TfhkaNet").Substring(antes))
        Assert.Single(Directory.GetDirectories(Path.GetDirectoryName(RBackup & "x"), "*DailyCopy-at-close*"))
    End Sub

    <Fact>
    Public Sub CorreoDiario_LlevaLasEntradasDelDia()
        Empresa("d3restaurant_jd70")
        Sql("INSERT INTO ventas(fpedid, ftipo, fdate, fuser, fequipo, fefe, ftr1, ftotal) VALUES (1, 'FCT', @p0, 'master', @p1, 40, 22, 62)", Hoy(), YoSoy)
        Dim destino As String = "gerente" & Guid.NewGuid().ToString("N").Substring(0, 8) & "@empresa.test"
        CorreoConfigurado(destino)
        Dim antes As Integer = Correos().Length

        Responder(Sub() PrepararCorreo())

        Dim correo As String = Nothing
        For i As Integer = 1 To 20
            correo = Correos().Select(Function(f) File.ReadAllText(f)).FirstOrDefault(Function(t) t.Contains(destino))
            If correo IsNot Nothing Then Exit For
            Threading.Thread.Sleep(250)
        Next
        Assert.NotNull(correo)
                Dim cuerpo As String = System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(String.Join("", correo.Substring(correo.IndexOf(vbLf & vbLf) + 2).Split(ChrW(10)).Where(Function(l) Not l.StartsWith("--") AndAlso Not l.Contains(":") AndAlso l.Trim() <> "").ToArray())))
        Assert.Contains("Efectivo: <strong>40,00</strong>", cuerpo)
        Assert.Contains("Debito: <strong>22,00</strong>", cuerpo)
        Assert.Contains("Total ENTRADAS <strong>" & Mone.ToString & " 62,00</strong>", cuerpo)
    End Sub

    '--------------------------------------------------------------- Cash drawer, reminder, support

    <Fact>
    Public Sub AbrirCajon_LaImpresoraFiscalAbreLaGaveta()
        Empresa("d3restaurant_jd5")
        ImpresoraFiscal()
        GavPuerto.Length = 0 : GavPuerto.Append("** Usar Impresora Fiscal **")
        Dim antes As Integer = Diario("TfhkaNet").Length
        Try
            Responder(Sub() Formas.main.mnuopenbox.PerformClick())
        Finally
            Pfiscal = False
        End Try
        Assert.EndsWith("  0", Diario("TfhkaNet").Substring(antes).Trim(ControlChars.Cr, ControlChars.Lf))
        Assert.Contains("Abrir cajon de dinero", File.ReadAllText(RGlobaL & Empfolder & "Cuentas\Log" & Replace(Mid(Hoy(), 4), "/", "") & ".log"))

        ' A serial drawer whose port does not open is logged, and the sale goes on.
        GavPuerto.Length = 0 : GavPuerto.Append("COM9")
        Gaveta(1)
        Assert.Contains("Gaveta (COM9)", File.ReadAllText(RGlobaL & "Errores\Log" & Format(Today, "MMyyyy") & ".log"))
    End Sub

    <Fact>
    Public Sub Recordatorio_QuedaEnLaBarraDeEstado()
        Empresa("d3restaurant_jd6")
        Dim avisos As List(Of String) = Responder(
            Sub() Formas.main.ColocarUnMensajeDeRecordatorioToolStripMenuItem.PerformClick(),
            Function(f)
                Dim caja As TextBox = f.Controls.OfType(Of TextBox)().FirstOrDefault()
                If caja Is Nothing OrElse caja.Text <> "" Then Return False
                caja.Text = "Pedir pan a las 5 'sin falta' \ y revisar la cava del fondo del local"
                Return False
            End Function)
        Assert.Equal("Pedir pan a las 5 sin falta  y revisar la cava del", TestDb.Valor("select stranscc from diario1"))
        Assert.Equal("Pedir pan a las 5 sin falta  y revisar la cava del", Formas.main.lblelmensaje.Text)
        Assert.Contains("Mensaje Corto", avisos)
    End Sub

    <Fact>
    Public Sub Soporte_NoCorrigeLaFechaMientrasElDiaEsteIniciado()
        Empresa("d3restaurant_jd7")
        ' Behind the licence gate: the support list as cargar shows it.
        Dim s As soporteDordaBex = Formas.soporteDordaBex
        s.Show()
        s.cargar()
        s.cmblist1.SelectedIndex = s.cmblist1.Items.IndexOf("10A. Corregir Errores en la Fecha del Programa")
        Assert.True(s.btntroble.Enabled)
        Dim avisos As List(Of String) = Responder(Sub() s.btntroble.PerformClick())
        Assert.Equal({"Solución de Problemas"}, avisos.ToArray())
        Assert.Equal("Iniciado|" & Hoy(), TestDb.Valor("select concat(destadodia, '|', trim(fecha1)) from diario1"))
        ' A program date earlier than today is not an advanced date: nothing to correct.
        Formas.main.lblfecaja.Text = Today.AddDays(-1).ToString("dd/MM/yyyy")
        s.cmblist1.SelectedIndex = -1
        s.cmblist1.SelectedIndex = s.cmblist1.Items.IndexOf("10A. Corregir Errores en la Fecha del Programa")
        Assert.False(s.btntroble.Enabled)
        s.Close()
    End Sub

    '---------------------------------------------------------- Kitchen orders and screen, delivery

    <Fact>
    Public Sub Comanda_VaALaImpresoraDeCocinaYALaPantalla()
        Empresa("d3restaurant_jd9")
        Sql("INSERT INTO npedido(lmesa, ltipoi, lcuenta, lcant, lcode, ldescribe, lprecio, lsubtotal, liva, lmedida, lcmd, lcmdr, lmsg) VALUES " &
            "(3, 0, 0, 2, 'A1', 'AREPA', 5, 10, 'IVA1', 'UNI', 1, '', 'sin queso'), (3, 0, 0, 1, 'B1', 'JUGO', 3, 3, 'IVA1', 'UNI', 2, 'i', '')")
        CoManDAR = True : Pantalla1 = True
        tipoImpA.Length = 0 : tipoImpA.Append("PDF")
        TipModelCMD.Length = 0 : TipModelCMD.Append("Full con Formato 40")
        VipArea.Length = 0 : VipArea.Append("Terraza")
        Dim v As ventas = Formas.ventas
        v.lbltipo.Text = "Mesa" : v.lbltable.Text = "3" : v.lblmesname.Text = ""
        AbrirCuentaV(True, "M", 3, 0)
        Dim antes As Integer = CuentaPdf()
        Try
            Responder(Sub() v.EstructurarComanda(False))
        Finally
            CoManDAR = False : Pantalla1 = False
        End Try

        Dim comanda As String = NuevoPdf(antes)
        Assert.NotNull(comanda)
        Assert.Contains("2 A1-AREPA", comanda)
        Assert.DoesNotContain("JUGO", comanda)
        Assert.Equal("Mesa3|1|TERRAZA", TestDb.Valor("select concat(nmesa, '|', norden, '|', notros) from Notificaciones"))
        Assert.Contains("2 X (A1) AREPA", CStr(TestDb.Valor("select nchisme from Notificaciones")))
        ' What was sent is not sent again.
        Assert.Equal(0L, CLng(TestDb.Valor("select count(*) from npedido where lcmdr <> 'i'")))
        v.Dispose()
    End Sub

    ''' <summary>
    ''' A kitchen note longer than one 40-column line goes on the next line from where the first
    ''' one ended, with no part of it printed twice.
    ''' </summary>
    <Fact>
    Public Sub Comanda_NotaLargaSinRepetirTexto()
        Empresa("d3restaurant_m8nota")
        Sql("INSERT INTO npedido(lmesa, ltipoi, lcuenta, lcant, lcode, ldescribe, lprecio, lsubtotal, liva, lmedida, lcmd, lcmdr, lmsg) VALUES " &
            "(3, 0, 0, 1, 'A1', 'AREPA', 5, 5, 'IVA1', 'UNI', 1, '', 'sin cebolla ni tomate, con la salsa de ajo aparte')")
        CoManDAR = True : Pantalla1 = False
        tipoImpA.Length = 0 : tipoImpA.Append("PDF")
        TipModelCMD.Length = 0 : TipModelCMD.Append("Full con Formato 40")
        VipArea.Length = 0 : VipArea.Append("Terraza")
        Dim v As ventas = Formas.ventas
        v.lbltipo.Text = "Mesa" : v.lbltable.Text = "3" : v.lblmesname.Text = ""
        AbrirCuentaV(True, "M", 3, 0)
        Dim desde As Date = Now
        Try
            Responder(Sub() v.EstructurarComanda(False))
        Finally
            CoManDAR = False
        End Try
        v.Dispose()

        Dim comanda As String = PdfCon(desde, "de ajo aparte-!>")
        Assert.NotNull(comanda)
        Assert.Contains("<¡- sin cebolla ni tomate, con la salsa", comanda)
        Assert.Equal(1, Split(comanda, "salsa").Length - 1)
    End Sub

    ''' <summary>
    ''' A kitchen ticket printed again under its own number (as setup's test print does) that fails
    ''' to print leaves the kitchen sequence as it was: it took no number, so it gives none back.
    ''' </summary>
    <Fact>
    Public Sub Comanda_ReimpresionFallidaNoDevuelveNumero()
        Empresa("d3restaurant_m8cmdnum")
        Sql("UPDATE correlos SET corre16 = 7")
        TipModelCMD.Length = 0 : TipModelCMD.Append("Full con Formato 40")
        ' No grid to read: the page handler throws, as when the ticket cannot be printed.
        Assert.False(New Facturacion().PrtComanda(189, "PDF", 1, Nothing, Hoy(), "10:00", "Mesa", "150", "6", "Cliente final", "Mesonero"))
        Assert.Equal(7, CInt(TestDb.Valor("select corre16 from correlos")))
    End Sub

    <Fact>
    Public Sub PantallaDeComandas_DespachaYFiltraPorImpresora()
        Empresa("d3restaurant_jd10")
        Sql("INSERT INTO Notificaciones(nfechaa, ntime, nmesa, ncuenta, norden, nchisme, notros, nfrom, ndes) VALUES " &
            "(@p0, '10:00:00 a', 'Mesa3', '1', '1', '2 X (A1) AREPA', 'TERRAZA', 'caja', 0), (@p0, '10:05:00 a', 'Mesa4', '1', '2', '1 X (B1) JUGO', '', 'caja', 0)", Hoy())
        Dim c As Comand1 = Formas.Comand1
        Responder(Sub() Formas.main.BandejaDeComandaOnlineToolStripMenuItem.PerformClick())
        Assert.True(c.Visible)
        Assert.Equal(2, c.db1.RowCount)
        Dim fila As Integer = Enumerable.Range(0, 2).First(Function(r) CStr(c.db1.Item(2, r).Value) = "Mesa3")
        c.db1.CurrentCell = c.db1.Item(0, fila)
        Manejar(c, "db1_Click")
        Assert.Contains("2 X (A1) AREPA", c.txt1.Text)
        Responder(Sub() c.bt1.PerformClick())
        Assert.Equal(1, CInt(TestDb.Valor("select ndes from Notificaciones where nmesa = 'Mesa3'")))
        Assert.Equal(0, CInt(TestDb.Valor("select ndes from Notificaciones where nmesa = 'Mesa4'")))
        ' Only printer B's orders.
        c.SoloComandaBToolStripMenuItem.PerformClick()
        Assert.Equal(1, c.db1.RowCount)
        Assert.Equal("Mesa4", c.db1.Item(2, 0).Value)
        c.Close()
    End Sub

    ''' <summary>
    ''' An order picked low in the list, then a printer filter that leaves fewer rows: Enter in the
    ''' grid does not fail on the row that is gone and the picked order stays in the panel.
    ''' </summary>
    <Fact>
    Public Sub PantallaDeComandas_EnterTrasFiltrarNoFalla()
        Empresa("d3restaurant_m5comandas")
        Sql("INSERT INTO Notificaciones(nfechaa, ntime, nmesa, ncuenta, norden, nchisme, notros, nfrom, ndes) VALUES " &
            "(@p0, '10:00:00 a', 'Mesa3', '1', '1', '2 X (A1) AREPA', 'TERRAZA', 'caja', 0), (@p0, '10:05:00 a', 'Mesa4', '1', '2', '1 X (B1) JUGO', '', 'caja', 0)", Hoy())
        Dim c As Comand1 = Formas.Comand1
        Responder(Sub() Formas.main.BandejaDeComandaOnlineToolStripMenuItem.PerformClick())
        Try
            c.db1.CurrentCell = c.db1.Item(0, 1)
            Manejar(c, "db1_Click")
            Dim elegida As String = c.txt1.Text
            c.SoloComandaBToolStripMenuItem.PerformClick()
            Assert.Equal(1, c.db1.RowCount)
            Teclea(c.db1, ChrW(13))
            Assert.Equal(elegida, c.txt1.Text)
        Finally
            c.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Delivery_AceptarAbreLaVentaDelDespacho()
        Empresa("d3restaurant_jd16")
        Dim v As ventas = Formas.ventas
        v.lbltipo.Text = "Delivery" : v.lbltable.Text = "1" : v.lblmesname.Text = ""
        Assert.False(AbrirCuentaV(True, "D", 1, 0))
        Dim d As Delivery = Formas.Delivery
        Dim abiertas As New List(Of String)
        Responder(
            Sub()
                d.lblestatus.Text = "Nuevo"
                If d.ShowDialog() = DialogResult.OK Then v.ShowDialog()
            End Sub,
            Function(f)
                abiertas.Add(f.Name)
                If TypeOf f Is Delivery AndAlso d.txtcliente.Text = "" Then
                    d.txtrif.Text = "V-555" : d.txtcliente.Text = "LUISA GOMEZ" : d.txtdir.Text = "Calle 5, casa 10"
                    d.txttel.Text = "0414-555" : d.txtdespachador.Text = "PEDRO"
                    d.BeginInvoke(New MethodInvoker(Sub() d.btnOk.PerformClick()))
                    Return True
                End If
                If TypeOf f Is ventas Then f.Close() : Return True
                Return False
            End Function)
        Assert.Contains("ventas", abiertas)
        Assert.True(d.IsDisposed)
        Assert.Equal("LUISA GOMEZ", v.lblncliente.Text)
        Assert.Equal("LUISA GOMEZ|V-555|Calle 5, casa 10|PEDRO|" & Hoy() & "|10:00 a. m.|0414-555", v.lblmesname.Tag)
        v.Dispose()
    End Sub

    '--------------------------------------------------------------------------------------- Quotes

    <Fact>
    Public Sub Presupuesto_SeGuardaSeAbreSeExportaYSeConvierteEnVenta()
        Dim raiz As String = Empresa("d3restaurant_jd17")
        Sql("INSERT INTO productos(pcode, pdescribe, pdepartamento, pexiste, pcosto, piva, pventa1, pmedida) VALUES ('A1', 'AREPA', 'COCINA', 20, 2, 'IVA1', 5, 'UNI')")
        Dim p As Presupuestos = Formas.Presupuestos
        Responder(Sub() Formas.main.mnucotiza.PerformClick())
        p.tx2.Text = "V-777" : p.tx1.Text = "CARLOS RUIZ"
        p.txtsearch.Text = "A1" : Teclea(p.txtsearch, ChrW(13))
        p.txtcant.Text = "3" : Teclea(p.txtcant, ChrW(13))
        Assert.Equal(1, p.db1.RowCount)
        Responder(Sub() p.GuardarPedidoToolStripMenuItem.PerformClick())
        Dim numero As String = p.lblpedido.Text
        Assert.True(File.Exists(RGlobaL & Empfolder & "Presupuestos\" & numero & ".Ste"))

        ' Opened again by its number, in a new window.
        p.Close()
        Dim q As Presupuestos = Formas.Presupuestos
        q.Show()
        q.Txtpedidito.Text = numero
        Responder(Sub() Teclea(q.Txtpedidito, ChrW(13)))
        Assert.Equal("CARLOS RUIZ", q.tx1.Text)
        Assert.Equal("A1", q.db1.Item(1, 0).Value)
        Assert.Equal(3.0, CDbl(q.db1.Item(0, 0).Value))
        Responder(Sub() Llamar(q, "pagina_PDF", raiz & "presupuesto.pdf"))
        Assert.Contains("AREPA", Texto(raiz & "presupuesto.pdf"))

        ' Convertir en Pedido de Venta: the lines go into a quick sale.
        Dim cuenta As New List(Of String)
        Responder(Sub() q.ConvertirEnPedidoDeVentaToolStripMenuItem.PerformClick(),
                  Function(f)
                      If TypeOf f IsNot ventas Then Return False
                      Dim v As ventas = CType(f, ventas)
                      For r As Integer = 0 To v.dbcuenta.RowCount - 1
                          cuenta.Add(v.dbcuenta.Item(1, r).Value & "x" & CDbl(v.dbcuenta.Item(0, r).Value))
                      Next
                      ' A quick sale with lines refuses to close, so the window is only hidden.
                      v.Hide()
                      Return True
                  End Function)
        Formas.ventas.Dispose()
        Assert.Equal({"A1x3"}, cuenta.ToArray())
        Assert.Equal(3.0, CDbl(TestDb.Valor("select sum(lcant) from npedido where ltipoi = 2 and lcode = 'A1'")))
    End Sub

    ''' <summary>
    ''' A quote of eleven lines, one more than the ten a page of the default template holds, is
    ''' printed with its last line on a second page before the totals.
    ''' </summary>
    <Fact>
    Public Sub Presupuesto_ImpresoConUnaLineaMasQueLaPagina_LlevaLaUltima()
        Empresa("d3restaurant_m7presu")
        For i As Integer = 1 To 11
            Sql("INSERT INTO productos(pcode, pdescribe, pdepartamento, pexiste, pcosto, piva, pventa1, pmedida) VALUES (@p0, @p1, 'COCINA', 20, 2, 'IVA1', 5, 'UNI')", "A" & i, "PLATILLO" & i)
        Next
        Dim p As Presupuestos = Formas.Presupuestos
        Responder(Sub() Formas.main.mnucotiza.PerformClick())
        p.tx2.Text = "V-777" : p.tx1.Text = "CARLOS RUIZ"
        For i As Integer = 1 To 11
            p.txtsearch.Text = "A" & i : Teclea(p.txtsearch, ChrW(13))
            p.txtcant.Text = "1" : Teclea(p.txtcant, ChrW(13))
        Next
        Assert.Equal(11, p.db1.RowCount)
        Responder(Sub() p.GuardarPedidoToolStripMenuItem.PerformClick())
        Dim desde As Date = Now
        Responder(Sub() p.ImprimirToolStripMenuItem.PerformClick())
        p.Close()
        Dim impreso As String = PdfCon(desde, "CARLOS RUIZ")
        Assert.NotNull(impreso)
        Assert.Contains("PLATILLO10", impreso)
        Assert.Contains("PLATILLO11", impreso)
    End Sub

    '----------------------------------------------------------------------- VAT retention, coupons

    <Fact>
    Public Sub Retener_AplicaYAnulaLaRetencionDeUnaFactura()
        Empresa("d3restaurant_jd21")
        Sql("INSERT INTO ventas(fpedid, ftipo, fnumero, fdate, fclienterif, fclienten, ffctcontrol, fbase1, fiva1, ftotal) VALUES (7, 'FCT', '100', @p0, 'J-1', 'CLIENTE', 'Z1B', 100, 16, 116)", Hoy())
        Dim r As retener = Formas.retener
        Responder(Sub() Seguridad(63, ""))
        Assert.True(r.Visible)
        r.cmboperacion.Text = "01 Factura" : r.txtnum.Text = "100" : r.datefecha1.Value = Today : r.txtserial.Text = "Z1B"
        Responder(Sub() r.Button4.PerformClick())
        Assert.Equal("16", r.lbliva.Text)
        r.txtctrl.Text = "RET-55" : r.txtmonto.Text = "20"
        ' More than the document's tax is refused.
        Assert.Equal({"Datos incorrectos"}, Responder(Sub() r.btnaplic.PerformClick()).ToArray())
        r.txtmonto.Text = "12"
        Responder(Sub() r.btnaplic.PerformClick())
        Assert.Equal("12|RET-55|" & Hoy(), TestDb.Valor("select concat(fretiva, '|', fnumret, '|', fdatea) from ventas"))

        ' Found again, the retention can be cancelled.
        r.cmboperacion.Text = "01 Factura" : r.txtnum.Text = "100" : r.txtserial.Text = "Z1B"
        Responder(Sub() r.Button4.PerformClick())
        Assert.True(r.btndel.Enabled)
        Responder(Sub() r.btndel.PerformClick())
        Assert.Equal("0|", TestDb.Valor("select concat(fretiva, '|', fnumret) from ventas"))
        r.Close()
    End Sub

    <Fact>
    Public Sub Retener_UnaFacturaSinComprobanteNoTomaElDeLaAnterior()
        Empresa("d3restaurant_jd21b")
        Sql("INSERT INTO ventas(fpedid, ftipo, fnumero, fdate, fclienterif, fclienten, ffctcontrol, fbase1, fiva1, ftotal) VALUES (7, 'FCT', '100', @p0, 'J-1', 'CLIENTE', 'Z1B', 100, 16, 116), (8, 'FCT', '101', @p0, 'J-2', 'OTRO', 'Z1B', 100, 16, 116)", Hoy())
        Dim r As retener = Formas.retener
        Responder(Sub() Seguridad(63, ""))
        r.cmboperacion.Text = "01 Factura" : r.txtnum.Text = "100" : r.datefecha1.Value = Today : r.txtserial.Text = "Z1B"
        Responder(Sub() r.Button4.PerformClick())
        r.txtctrl.Text = "RET-55" : r.txtmonto.Text = "12"
        Responder(Sub() r.btnaplic.PerformClick())
        r.cmboperacion.Text = "01 Factura" : r.txtnum.Text = "100" : r.txtserial.Text = "Z1B"
        Responder(Sub() r.Button4.PerformClick())
        Assert.True(r.btndel.Enabled)
        ' Invoice 101 has no receipt: the one of invoice 100 is not left there to apply or cancel.
        r.cmboperacion.Text = "01 Factura" : r.txtnum.Text = "101" : r.txtserial.Text = "Z1B"
        Responder(Sub() r.Button4.PerformClick())
        Assert.Equal("", r.txtctrl.Text)
        Assert.False(r.btndel.Enabled)
        r.Close()
    End Sub

    <Fact>
    Public Sub Retener_AnularQuitaSoloLaRetencionDelDocumentoHallado()
        Empresa("d3restaurant_jd21c")
        ' Two fiscal printers gave invoice 100 on the same day.
        Sql("INSERT INTO ventas(fpedid, ftipo, fnumero, fdate, fclienterif, fclienten, ffctcontrol, fbase1, fiva1, ftotal) VALUES (7, 'FCT', '100', @p0, 'J-1', 'CLIENTE', 'Z1B', 100, 16, 116), (8, 'FCT', '100', @p0, 'J-2', 'OTRO', 'Z2C', 100, 16, 116)", Hoy())
        Dim r As retener = Formas.retener
        Responder(Sub() Seguridad(63, ""))
        For Each ret As String() In {New String() {"Z1B", "RET-55", "12"}, New String() {"Z2C", "RET-56", "10"}}
            r.cmboperacion.Text = "01 Factura" : r.txtnum.Text = "100" : r.datefecha1.Value = Today : r.txtserial.Text = ret(0)
            Responder(Sub() r.Button4.PerformClick())
            r.txtctrl.Text = ret(1) : r.txtmonto.Text = ret(2)
            Responder(Sub() r.btnaplic.PerformClick())
        Next
        r.cmboperacion.Text = "01 Factura" : r.txtnum.Text = "100" : r.txtserial.Text = "Z1B"
        Responder(Sub() r.Button4.PerformClick())
        Responder(Sub() r.btndel.PerformClick())
        Assert.Equal("0|", TestDb.Valor("select concat(fretiva, '|', fnumret) from ventas where fpedid = 7"))
        Assert.Equal("10|RET-56", TestDb.Valor("select concat(fretiva, '|', fnumret) from ventas where fpedid = 8"))
        r.Close()
    End Sub

    <Fact>
    Public Sub Cupon_SeCreaConSuImagenSeEditaYSeElimina()
        Empresa("d3restaurant_jd22")
        Dim c As CuponOferta = Formas.CuponOferta
        Responder(Sub() Formas.main.CuponesDeDescuentoToolStripMenuItem.PerformClick())
        Assert.True(c.Visible)
        c.btnnuevo.PerformClick()
        c.txtnamepr.Text = "Navidad" : c.txtcodig.Text = "NAV10" : c.txtvaldesc.Text = "10"
        ' A discount of 100 % or more is refused.
        c.txtvaldesc.Text = "150"
        Assert.Equal({"Valor porcentual de descuento incorrecto"}, Responder(Sub() c.btnsave.PerformClick()).ToArray())
        c.txtvaldesc.Text = "10"
        Responder(Sub() c.btnsave.PerformClick())
        Dim id As String = CStr(TestDb.Valor("select ppid from promoting where ppcod = 'NAV10'"))
        Assert.Equal("Navidad|10", TestDb.Valor("select concat(ppromo, '|', ppmount) from promoting"))
        Assert.True(File.Exists(RGlobaL & Empfolder & "Clientes\" & id & ".jpg"))

        c.btnedit.PerformClick()
        c.txtvaldesc.Text = "15"
        Responder(Sub() c.btnsave.PerformClick())
        Assert.Equal("15", TestDb.Valor("select ppmount from promoting").ToString)

        Responder(Sub() c.btnkill.PerformClick())
        Assert.Equal(0L, CLng(TestDb.Valor("select count(*) from promoting")))
        Assert.False(File.Exists(RGlobaL & Empfolder & "Clientes\" & id & ".jpg"))
        c.Close()
    End Sub

    '------------------------------------------------------------------------------- Customer lists

    <Fact>
    Public Sub Clientes_ListadoImpresoYExportado()
        Dim raiz As String = Empresa("d3restaurant_jd25")
        Sql("INSERT INTO clientes(crif, cnombre, cdireccion, ctelefono, cdeuda) VALUES ('V-1', 'ANA PEREZ', 'Caracas', '0212', 150), ('V-2', 'LUIS MORA', 'Valencia', '0241', 0)")
        Dim c As Clientes = Formas.Clientes
        Responder(Sub() Seguridad(20, ""))
        Dim antes As Integer = CuentaPdf()
        Responder(Sub() c.SoloDeudoresToolStripMenuItem.PerformClick())
        Dim listado As String = NuevoPdf(antes)
        Assert.NotNull(listado)
        Assert.Contains("ANA PEREZ", listado)
        Assert.DoesNotContain("LUIS MORA", listado)

        Responder(Sub() Llamar(c, "ListaExporta", raiz & "clientes.xls"))
        Dim lineas() As String = File.ReadAllLines(raiz & "clientes.xls")
        Assert.Contains(lineas, Function(l) l.Contains("ANA PEREZ" & vbTab & "V-1" & vbTab & "0212"))
        Assert.Contains(lineas, Function(l) l.Contains("LUIS MORA"))
        c.Close()
    End Sub

    ''' <summary>
    ''' Clientes › Listado de Clientes: the "Total Deuda" at its end is the sum of the listed debts
    ''' (150 + 75), not the debt of the customer on screen.
    ''' </summary>
    <Fact>
    Public Sub Clientes_ListadoSumaLaDeudaDeTodos()
        Empresa("d3restaurant_m4listado")
        Sql("INSERT INTO clientes(crif, cnombre, cdireccion, ctelefono, cdeuda) VALUES ('V-1', 'ANA PEREZ', 'Caracas', '0212', 150), ('V-2', 'LUIS MORA', 'Valencia', '0241', 75)")
        Dim c As Clientes = Formas.Clientes
        Responder(Sub() Seguridad(20, ""))
        Assert.True(c.FindClientes("V1", 1))
        Dim antes As Integer = CuentaPdf()
        Responder(Sub() c.ListadoDeClientesToolStripMenuItem.PerformClick())
        Dim listado As String = NuevoPdf(antes)
        Assert.NotNull(listado)
        Assert.Matches("Total Deuda[^\n]*\n\s*225\s", listado)
        c.Close()
    End Sub

    '------------------------------------------------------------------ Expenses and their accounts

    <Fact>
    Public Sub Gastos_ElGastoGuardadoEntraAlLibroDeCompras()
        Empresa("d3restaurant_jd38")
        Dim g As gastos = Formas.gastos
        Responder(Sub() Formas.main.mnugastos.PerformClick())
        Assert.True(g.Visible)
        g.NuevaCompraToolStripMenuItem.PerformClick()
        g.CheckBox1.CheckState = CheckState.Unchecked
        g.txtrifprov.Text = "J-30000001" : g.txtprov.Text = "SERVICIOS ELECTRICOS CA"
        g.cmbgastos.SelectedItem = g.cmbgastos.Items.Cast(Of String)().First(Function(i) i.EndsWith("GASTOS DEL LOCAL"))
        g.txtdescribo.Text = "Luz de noviembre" : g.txtnumfac.Text = "F-100" : g.txtcontrol.Text = "00-200"
        g.txtbase1.Text = "100"
        Responder(Sub() g.btnaplica.PerformClick())

        Assert.Equal("F-100|116|16", TestDb.Valor("select concat(gnumerof, '|', gbtotal, '|', gbiva1) from lista_gastos"))
        Assert.Equal("F-100|116|SERVICIOS ELECTRICOS CA", TestDb.Valor("select concat(lbnfac, '|', lbtotal, '|', lbnombre) from lbcompras"))
        Assert.Equal(1, g.Dbcompra.RowCount)

        ' Ejecutar una verificación de referencias: references above the counter are numbered again.
        Sql("UPDATE lista_gastos SET gref = '90'")
        Responder(Sub() g.EjecutarUnaVerificaciónDeReferenciasToolStripMenuItem.PerformClick())
        Assert.Equal(LoadSecuencial_Numbers("f"), CStr(TestDb.Valor("select gref from lista_gastos")))
        g.Close()
    End Sub

    <Fact>
    Public Sub CuentaCont_LaCuentaNuevaSeOfreceEnGastos()
        Empresa("d3restaurant_jd39")
        Dim g As gastos = Formas.gastos
        g.Show()
        ' As the account combo opens it when "¡Personalizar la Cuenta!" is picked.
        Dim cc As CuentaCont = Formas.CuentaCont
        Responder(Sub()
                      cc.Text = "Listado de Cuentas y Gastos Empresariales"
                      cc.ShowDialog()
                  End Sub,
                  Function(f)
                      If TypeOf f IsNot CuentaCont OrElse cc.tlsave.Enabled OrElse cc.txtgasto.Text <> "" Then Return False
                      cc.tlnuevo.PerformClick()
                      cc.txtgasto.Text = "Mantenimiento"
                      cc.BeginInvoke(New MethodInvoker(Sub()
                                                           cc.tlsave.PerformClick()
                                                           cc.Close()
                                                       End Sub))
                      Return True
                  End Function)
        Assert.Equal(1L, CLng(TestDb.Valor("select count(*) from cucontable where trim(ccdescribe) = 'Mantenimiento'")))
        Assert.Contains(g.cmbgastos.Items.Cast(Of String)(), Function(i) i.Contains("MANTENIMIENTO"))
        g.Close()
    End Sub

    '---------------------------------------------------------------------------- Banks and cheques

    <Fact>
    Public Sub Bancos_CuentaNuevaYSuMovimiento()
        Empresa("d3restaurant_jd59")
        Dim b As Bancos = Formas.Bancos
        Responder(Sub() Formas.main.mnucheqdep.PerformClick())
        Assert.True(b.Visible)
        b.tlnuevo.PerformClick()
        b.txtnc.Text = "0102-0001-11" : b.txtbc.Text = "Banco de Venezuela" : b.txttitul.Text = "Demo CA"
        b.txttipo.Text = "CORRIENTE" : b.txtdisponible.Text = "5000"
        Responder(Sub() b.cmdsalvar.PerformClick())
        Assert.Equal("BANCO DE VENEZUELA|5000", TestDb.Valor("select concat(bbanco, '|', btotal) from banco"))
        Assert.Equal(1, b.db1.RowCount)
        b.Close()
    End Sub

    <Fact>
    Public Sub Cheque_ImpresoYGuardadoDescuentaLaCuenta()
        Empresa("d3restaurant_jd60")
        Sql("INSERT INTO banco(bcuenta, bbanco, btitular, btipo, btotal, blineas) VALUES ('0102-0001-11', 'BANCO DE VENEZUELA', 'DEMO CA', 'CORRIENTE', 5000, 1)")
        Dim id As Integer = CInt(TestDb.Valor("select bid from banco"))
        Dim b As Bancos = Formas.Bancos
        Responder(Sub() Formas.main.mnucheqdep.PerformClick())
        b.FindBank(id)
        Dim antes As Integer = CuentaPdf()
        Dim ch As Chequeq = Formas.Chequeq
        Dim lleno As Boolean = False
        ' Hacer un Cheque: amount, payee and number typed, printed on the normal printer, then saved.
        Responder(Sub() Manejar(b, "Button1_Click"),
                  Function(f)
                      If TypeOf f IsNot Chequeq Then Return False
                      If lleno Then Return True
                      lleno = True
                      ch.txtmontocheq.Text = "250" : ch.txtnombre.Text = "PROVEEDOR X" : ch.txtnro.Text = "000123"
                      ch.BeginInvoke(New MethodInvoker(Sub()
                                                           ch.ImpresoraNormalToolStripMenuItem.PerformClick()
                                                           ch.cmdinforma.PerformClick()
                                                           ch.Close()
                                                       End Sub))
                      Return True
                  End Function)
        Dim cheque As String = NuevoPdf(antes)
        Assert.NotNull(cheque)
        Assert.Contains("PROVEEDOR X", cheque)
        Assert.Equal(4750.0, CDbl(TestDb.Valor("select btotal from banco")))
        Dim movimiento As String = Directory.GetFiles(Path.GetDirectoryName(RGlobaL & "x")).Single(Function(a) Path.GetFileName(a).StartsWith(Empfolder & "Servicios\" & id) AndAlso a.EndsWith(".ban"))
        Assert.Contains("Pago Cheque a PROVEEDOR X" & vbTab & "000123" & vbTab & "250" & vbTab & "-", File.ReadAllText(movimiento))
        Assert.Equal("4.750,00", b.db1.Item(2, 0).Value)
        b.Close()
    End Sub

    <Fact>
    Public Sub Bancos_QuitarUnEgresoDelMesDevuelveElSaldo()
        Empresa("d3restaurant_m1bancos")
        Sql("INSERT INTO banco(bcuenta, bbanco, btitular, btipo, btotal, blineas) VALUES ('0102-0001-11', 'BANCO DE VENEZUELA', 'DEMO CA', 'CORRIENTE', 5000, 1)")
        Dim id As Integer = CInt(TestDb.Valor("select bid from banco"))
        Dim b As Bancos = Formas.Bancos
        Responder(Sub() Formas.main.mnucheqdep.PerformClick())
        Assert.True(Ad_banco_mov(id, "-", 250, Hoy(), "000123", "Pago de Servicio"))
        Assert.Equal(4750.0, CDbl(TestDb.Valor("select btotal from banco")))
        b.FindBank(id)
        Assert.Equal(1, b.db2.RowCount)
        ' The movement of this month is removed from the reconciliation: its 250 go back to the account.
        Responder(Sub() Manejar(b, "tlcremove_Click"))
        Assert.Equal(0, b.db2.RowCount)
        Assert.Equal(5000.0, CDbl(TestDb.Valor("select btotal from banco")))
        b.Close()
    End Sub

    '-------------------------------------------------- Administrative balance, VAT-rate adjustment

    <Fact>
    Public Sub Balance_SumaCajaBancosYCuentas()
        Empresa("d3restaurant_jd61")
        Sql("UPDATE diario1 SET cashvalue = 300")
        Sql("INSERT INTO banco(bcuenta, bbanco, btotal) VALUES ('1', 'B1', 1000), ('2', 'B2', 500)")
        Sql("INSERT INTO clientes(crif, cnombre, cdeuda) VALUES ('V-1', 'ANA', 150)")
        Seguridad(102, "")
        Assert.True(HRespA)
        Dim b As BalanceEmpresa = Formas.BalanceEmpresa
        b.Show()
        Dim fila As Func(Of String, Integer) = Function(codigo) Enumerable.Range(0, b.db1.RowCount).First(Function(r) CStr(b.db1.Item(3, r).Value) = codigo)
        Assert.Equal(300.0, CDbl(b.db1.Item(1, fila("E1")).Value))
        Assert.Equal(1500.0, CDbl(b.db1.Item(1, fila("B")).Value))

        ' The cash balance edited by hand.
        b.db1.CurrentCell = b.db1.Item(0, fila("E1"))
        Manejar(b, "db1_Click")
        Responder(Sub() b.tledit.PerformClick())
        b.txtsaldox.Text = "450"
        Responder(Sub() b.tlsave.PerformClick())
        Assert.Equal(450.0, CDbl(TestDb.Valor("select cashvalue from diario1")))
        Assert.Equal(450.0, CDbl(b.db1.Item(1, fila("E1")).Value))
        b.Close()
    End Sub

    <Fact>
    Public Sub AjustIva_FijaLaTasaDeLasVentasDelMesQueNoLaTienen()
        Empresa("d3restaurant_jd63")
        Dim mes As String = Format(Today.Month, "00") & "/" & Today.Year
        Sql("INSERT INTO ventas(fpedid, ftipo, fdate, ftotal, fvaliv1) VALUES (1, 'FCT', @p0, 116, NULL), (2, 'FCT', '01/01/2020', 50, NULL)", Hoy())
        Responder(Sub() UpdateTasasIva(mes),
                  Function(f)
                      If TypeOf f IsNot AjustIva Then Return False
                      Dim a As AjustIva = CType(f, AjustIva)
                      a.txtiva1.Text = "12"
                      a.BeginInvoke(New MethodInvoker(Sub() a.BtnOK.PerformClick()))
                      Return True
                  End Function)
        Assert.Equal(12.0, CDbl(TestDb.Valor("select fvaliv1 from ventas where fpedid = 1")))
        Assert.True(IsDBNull(TestDb.Valor("select fvaliv1 from ventas where fpedid = 2")))
    End Sub

    '-------------------------------------------------------------------------- Activity log report

    <Fact>
    Public Sub InformeDeSeguridad_MuestraLoRegistradoYSeImprime()
        Empresa("d3restaurant_jd67")
        Responder(Sub() Seguridad(53, "Conciliación"))
        Formas.Bancos.Close()
        Dim r As Reportes = Formas.Reportes
        Responder(Sub() Seguridad(37, ""))
        Assert.True(r.Visible)
        r.lbltitulo.Text = "Informe de Seguridad"
        Assert.True(CBool(Llamar(r, "aMake_Process", 25, CShort(0), Today, Today)))
        Dim l As Lreports = Formas.Lreports
        Dim filas As List(Of String) = Enumerable.Range(0, l.dbh.RowCount).Select(Function(i) CStr(l.dbh.Item(5, i).Value)).ToList()
        Assert.Contains("Bancos, cuentas y conciliaciones(Conciliación)", filas)
        Assert.Contains("Reportes generales()", filas)

        Dim antes As Integer = CuentaPdf()
        Responder(Sub() l.ToolStripButton6.PerformClick())
        Dim impreso As String = NuevoPdf(antes)
        Assert.NotNull(impreso)
        Assert.Contains("INFORME DE SEGURIDAD", impreso)
        Assert.Contains("Bancos, cuent", impreso)

        ' Enviar: the report is exported beside the program and handed to the mail form.
        Dim adjunto As String = Nothing
        Responder(Sub() l.ToolStripButton4.PerformClick(),
                  Function(f)
                      If TypeOf f IsNot enviarcorreo Then Return False
                      adjunto = Formas.enviarcorreo.TextBox2.Text
                      f.Close()
                      Return True
                  End Function)
        Assert.Equal(RLocaL & "Informe de Seguridad.xls", adjunto)
        Assert.Contains("Bancos, cuentas y conciliaciones(Conciliación)", File.ReadAllText(adjunto))
        l.Close() : r.Close()
    End Sub

    '------------------------------------------------------------------------------ Users and login

    <Fact>
    Public Sub Usuarios_ElUsuarioNuevoEntraConSuClave()
        Empresa("d3restaurant_jd85")
        Dim u As users = Formas.users
        Responder(Sub() Formas.main.UsuariosToolStripMenuItem.PerformClick())
        Assert.True(u.Visible)
        u.mnunuevo.PerformClick()
        u.Text1.Text = "Cajera1" : u.Text2.Text = "4321" : u.Text3.Text = "4321"
        u.cmbmasteR.Text = "Acceso total"
        Responder(Sub() u.cmdsave.PerformClick())
        Assert.Equal(New Correo().EncriptarCadena("4321") & "|25", TestDb.Valor("select concat(password, '|', logsg) from usuarios where user = 'cajera1'"))
        u.Close()

        ' Her login opens a function behind Seguro, and the entry is logged under her name.
        WhitoutSafe = False : UserOnline = ""
        Dim login As pasword = Formas.pasword
        Responder(Sub() Seguro(53, "Entrada"),
                  Function(f)
                      If TypeOf f IsNot pasword OrElse login.txtpassword.Text <> "" Then Return False
                      login.cmbuser.Text = "cajera1" : login.txtpassword.Text = "4321"
                      login.BeginInvoke(New MethodInvoker(Sub() Teclea(login.txtpassword, ChrW(13))))
                      Return True
                  End Function)
        Assert.Equal("cajera1", UserOnline)
        Assert.True(Formas.Bancos.Visible)
        Formas.Bancos.Close()
        Dim registro As String = File.ReadAllText(RGlobaL & Empfolder & "Cuentas\Log" & Replace(Mid(Hoy(), 4), "/", "") & ".log")
        Assert.Contains(vbTab & "cajera1" & vbTab, registro)
        Assert.Contains("Bancos, cuentas y conciliaciones(Entrada)", registro)
    End Sub

    <Fact>
    Public Sub Login_TresClavesErradasCierranSinAbrirLaFuncion()
        Empresa("d3restaurant_jd86")
        Formas.Bancos.Close()
        WhitoutSafe = False
        Dim login As pasword = Formas.pasword
        Dim intentos As Integer = 0
        Responder(Sub() Seguro(53, ""),
                  Function(f)
                      If TypeOf f IsNot pasword OrElse login.txtpassword.Text <> "" Then Return False
                      intentos += 1
                      login.cmbuser.Text = "master" : login.txtpassword.Text = "9999"
                      login.BeginInvoke(New MethodInvoker(Sub() Teclea(login.txtpassword, ChrW(13))))
                      Return True
                  End Function)
        Assert.Equal(3, intentos)
        Assert.False(Formas.Bancos.Visible)
        Assert.Contains("Intento fallido", File.ReadAllText(RGlobaL & "Cuentas\LogfechaActual.log"))
    End Sub

    '--------------------------------------------------------------------------------------- Backup

    <Fact>
    Public Sub CopiaDeSeguridad_VuelcaLaBaseEnLaCarpetaElegida()
        Dim raiz As String = Empresa("d3restaurant_jd88")
        Dim volcado As String = Nothing
        Dim propia, ajena As Boolean
        Responder(Sub() Formas.main.mnusavedcopy.PerformClick(),
                  Function(f)
                      If TypeOf f IsNot backup OrElse volcado IsNot Nothing Then Return False
                      Dim b As backup = CType(f, backup)
                      volcado = ""
                      b.BeginInvoke(New MethodInvoker(
                          Sub()
                              ' Behind the licence gate of Iniciar: the copy itself, to the folder chosen.
                              b.tx2.Text = raiz & "copias\"
                              Llamar(b, "accion")
                              volcado = Directory.GetFiles(raiz).Single(Function(a) Path.GetFileName(a).StartsWith("copias\Respaldo") AndAlso a.EndsWith("\R1.sql"))
                              ' A restore takes only a copy of this company's own database.
                              propia = b.A_check(volcado)
                              File.WriteAllText(raiz & "otra.sql", File.ReadAllText(volcado).Replace("Database: " & DBGlobal, "Database: otra_empresa"))
                              ajena = b.A_check(raiz & "otra.sql")
                              b.Close()
                          End Sub))
                      Return True
                  End Function)
        Assert.Contains("CREATE TABLE `diario1`", File.ReadAllText(volcado))
        Assert.True(propia)
        Assert.False(ajena)
    End Sub

End Class
