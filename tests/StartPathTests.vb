''' <summary>
''' The start (splash.splash_Shown): company file, database, version, settings of the company and
''' of the station, restore point; and the database helpers that every job writes through.
''' </summary>
Public Class StartPathTests

    <Fact>
    Public Sub ElInicioCreaUnaBaseNuevaYCargaLaEmpresa()
        TestDb.Preparar("d3restaurant_t3inicio")
        Assert.Equal("56", TestDb.Valor("select hdbmysqlversion from fijos").ToString)
        Assert.Equal("Empresa d3restaurant_t3inicio", NombreEmpresa.ToString)
        Assert.Equal(16.0, Iva1)
        Assert.Equal(20, MaxMesas)
        Assert.Equal(2, decTot)
        Assert.Equal("Finalizado", TestDb.Valor("select destadodia from diario1"))
        Assert.Equal(1L, CLng(TestDb.Valor("select count(*) from correlos")))
        ' With no station file yet the station may start the day and invoice, on free-form paper.
        Assert.True(claveBeginDay)
        Assert.True(prohibirfact)
        Assert.Equal("Forma Libre Estandar", ImpFact.ToString)
        Assert.Equal("111111111111", LosMediosCobros.ToString)
    End Sub

    <Fact>
    Public Sub UnaBaseAnteriorSeActualizaAlIniciar()
        TestDb.Preparar("d3restaurant_t3version")
        Assert.True(CrearVarios("ALTER TABLE ventas DROP COLUMN fcheckpos;"))
        Assert.True(CrearVarios("DROP TABLE correlos;"))
        Assert.True(CrearVarios("UPDATE fijos SET hdbmysqlversion = '26', corre1 = 41, corre17 = 7;"))
        IupdateYes = False

        Assert.True(VerificarVerDB())
        Assert.True(IupdateYes)
        Assert.Equal("56", TestDb.Valor("select hdbmysqlversion from fijos").ToString)
        Assert.Equal(1L, CLng(TestDb.Valor("select count(*) from information_schema.columns where table_schema = database() and table_name = 'ventas' and column_name = 'fcheckpos'")))
        Assert.Equal("41|7", TestDb.Valor("select concat(corre1, '|', corre17) from correlos"))
    End Sub

    <Fact>
    Public Sub ElEquipoLeeLaConfiguracionQueSetupGuarda()
        Dim raiz As String = TestDb.Preparar("d3restaurant_t3equipo")
        Dim conf As New setup
        conf.chkstartday.CheckState = System.Windows.Forms.CheckState.Unchecked
        conf.chkgav.CheckState = System.Windows.Forms.CheckState.Checked
        conf.txtpuertogaveta.Text = "COM3"
        conf.Txtpuertoprinter.Text = "COM2"
        conf.txtpuertobalanza.Text = "COM4"
        conf.txtimpresorafact.Text = "PDF"
        conf.txtimpreRemota.Text = "PDF"
        conf.cmbremotafact.Text = "1 - Tamaño Ticket"
        conf.txtarea.Text = "Terraza"
        conf.chp1.CheckState = System.Windows.Forms.CheckState.Checked
        conf.chp2.CheckState = System.Windows.Forms.CheckState.Unchecked
        conf.CONF_LOCAL_CLOSE()
        Assert.True(File.Exists(RGlobaL & Empfolder & "Data\" & YoSoy & "_con.ini"))

        CONF_LOCAL_open()
        Assert.False(claveBeginDay)
        Assert.True(HgavBool)
        Assert.Equal("COM3", GavPuerto.ToString)
        Assert.Equal("COM2", PFpuerto.ToString)
        Assert.Equal("COM4", BalPuerto.ToString)
        Assert.Equal("PDF", tipoFact.ToString)
        Assert.True(lremotaBool)
        Assert.Equal(1, lmodRemota)
        Assert.Equal("Terraza", VipArea.ToString)
        Assert.Equal("1", Mid(LosMediosCobros.ToString, 1, 1))
        Assert.Equal("0", Mid(LosMediosCobros.ToString, 2, 1))
    End Sub

    <Fact>
    Public Sub ElPuntoDeRestauracionVuelcaLaBase()
        TestDb.Preparar("d3restaurant_t3respaldo")
        Assert.True(AccionBackup("", DBGlobal, "J123"))
        Dim volcado As String = Assert.Single(Directory.GetFiles(Path.GetDirectoryName(RBackup & "x"), "Respaldo*J123*R1.sql"))
        Assert.Contains("CREATE TABLE `fijos`", File.ReadAllText(volcado))

        ' Without the MySQL client in RserverDBmysql there is no restore point, and no stop.
        RserverDBmysql = RLocaL & "sinmysql/"
        Assert.False(AccionBackup("", DBGlobal, "J123"))
    End Sub

    <Fact>
    Public Sub UnaSentenciaFallidaQuedaEnElRegistroDeErrores()
        TestDb.Preparar("d3restaurant_t3errores")
        Assert.False(CrearVarios("UPDATE tabla_que_no_existe SET x = 1;", 1))
        Dim registro As String = RGlobaL & "Errores\Log" & Format(Today, "MMyyyy") & ".log"
        Assert.Contains("tabla_que_no_existe", File.ReadAllText(registro))

        ' A display that no port serves fails into the same log, without stopping the sale.
        hDisvBool = True
        DisPuerto.Length = 0 : DisPuerto.Append("COM9")
        DisplayLCD("Pago: 10,00", "Cambio: 0,00")
        Assert.Contains("Display (COM9)", File.ReadAllText(registro))
    End Sub

    <Fact>
    Public Sub ConfRutEscribeElArchivoQueLeeElInicio()
        Dim raiz As String = TestDb.Preparar("d3restaurant_t3confrut")
        Dim clave As String = Password_Global
        Dim frm As New ConfRut
        frm.Show()
        frm.txtname.Text = "Sucursal Centro"
        frm.txtdbase.Text = "d3restaurant_t3conf"
        frm.txtpath1.Text = raiz & "otra"
        frm.txtpath2.Text = raiz & "copias"
        frm.txtpath4.Text = "2"
        frm.txtpath5.Text = "2"
        frm.btnsave.PerformClick()

        Dim texto As String = File.ReadAllText(RLocaL & "Center\eLoad.ini")
        Assert.Contains("#PASSDB=" & New Correo().EncriptarCadena(clave), texto)
        Assert.Equal("d3restaurant_t3conf2", DBGlobal)
        Assert.Equal("Sucursal Centro", fantasia.ToString)
        Assert.Equal(clave, Password_Global)
        Assert.Equal(raiz & "otra\", RGlobaL)
        Assert.Equal("mBase2\", Empfolder)
        Assert.True(Directory.Exists(RGlobaL))
        Assert.True(Directory.Exists(RGlobaL & "mBase2\Data\inh\"))
    End Sub

    <Fact>
    Public Sub UnaConexionNuevaCierraLaQueQuedoAbierta()
        TestDb.Preparar("d3restaurant_t3conexion")
        ' A caller that returns with CoN still open leaves it to the next ConectaLe.
        Assert.True(ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal))
        Dim abierta As MySql.Data.MySqlClient.MySqlConnection = CoN
        Assert.True(CrearVarios("DELETE FROM npide;"))
        Assert.Equal(System.Data.ConnectionState.Closed, abierta.State)
    End Sub

    <Fact>
    Public Sub UnClienteNuevoSeCopiaAUnaSucursal()
        TestDb.Preparar("d3restaurant_t3clientes")
        Assert.True(CrearClientesNew(0, "V12345678", "ANA PEREZ", "Caracas", "", "", "0212", "ana@correo.example", "", 1, 0, "", "", "0", "150,5", "0", "0", "14/12/2026", "", "", "", "", 0, 0, 0, "0", 0, 0, 0, 0, "", "", 0, 0, 0, "", "", "", "", 0, "", 1, 2, 0))
        Assert.Equal("150.5", TestDb.Valor("select cpagado from clientes where crif = 'V12345678'").ToString.Replace(",", "."))

        Dim copia As String = Get_StrucForCreateClientes("V12345678")
        Assert.StartsWith("INSERT INTO clientes", copia)
        Assert.True(CrearVarios("DELETE FROM clientes;"))
        Assert.True(CrearVarios(copia))
        Assert.Equal("ANA PEREZ|14/12/2026", TestDb.Valor("select concat(cnombre, '|', cfechainicio) from clientes where crif = 'V12345678'"))
    End Sub

    <Fact>
    Public Sub ElHistoricoDelProductoGuardaCadaMovimiento()
        TestDb.Preparar("d3restaurant_t3historico")
        Assert.True(CrearVarios("INSERT INTO productos (pcode, pdescribe, pexiste) VALUES ('P1', 'CAFE', 12);"))
        Hist_comprasSave("14/12/2026", "F-7", "Compra a: PROVEEDOR", 5, 2.5, 0, 0, "P1")
        Dim linea As String = Assert.Single(File.ReadAllLines(RGlobaL & Empfolder & "Data\inh\P12026.d3x"))
        Assert.Equal({"14/12/2026", "F-7", "Compra a: PROVEEDOR", "5", "2,5", "0", "0", "12"}, linea.Split(ControlChars.Tab))
    End Sub
End Class
