Partial Class main
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(main))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.lblempresa = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblusuario = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblremoto = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblelmensaje = New System.Windows.Forms.ToolStripStatusLabel
        Me.vPORT = New System.IO.Ports.SerialPort(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.mnucaja = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuabrir = New System.Windows.Forms.ToolStripMenuItem
        Me.mnucerrar = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuline21 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuoperador = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuinfo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnucerraroperador = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuline31 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuopenbox = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuline33 = New System.Windows.Forms.ToolStripSeparator
        Me.mnusalir = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuventas = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuvender = New System.Windows.Forms.ToolStripMenuItem
        Me.BarrasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MesasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeliveryEnviosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.mnucotiza = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuline6 = New System.Windows.Forms.ToolStripSeparator
        Me.mnudevolverventa = New System.Windows.Forms.ToolStripMenuItem
        Me.mnubuscarT = New System.Windows.Forms.ToolStripMenuItem
        Me.BuscarClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnusearch = New System.Windows.Forms.ToolStripMenuItem
        Me.BuscarServiciosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuctas = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuclientes = New System.Windows.Forms.ToolStripMenuItem
        Me.CToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PorPagarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CuentasPorCobrarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PorPagarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuavanced = New System.Windows.Forms.ToolStripMenuItem
        Me.FichaDeClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GrupoDeClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnucomprasTodas = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuprodtc = New System.Windows.Forms.ToolStripMenuItem
        Me.mnugastos = New System.Windows.Forms.ToolStripMenuItem
        Me.OrdenDeCompraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnufiscal = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuinventarios = New System.Windows.Forms.ToolStripMenuItem
        Me.ProductosDeServiciosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProcesosDeProducciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EquiposYMobiliarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TrasladosYAjustesDeInventariosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuprovee = New System.Windows.Forms.ToolStripMenuItem
        Me.mnucomisiones = New System.Windows.Forms.ToolStripMenuItem
        Me.EmpleadosToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuline = New System.Windows.Forms.ToolStripSeparator
        Me.LibroResumenDeIvaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RetenMnuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuivarec = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuretislrrec = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuretenercompras = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuparametros = New System.Windows.Forms.ToolStripMenuItem
        Me.UsuariosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelecciónDeEmpresaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuline4 = New System.Windows.Forms.ToolStripSeparator
        Me.SucursalesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ConectarASucursalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListarSucursalesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuutilidades = New System.Windows.Forms.ToolStripMenuItem
        Me.mnusavedcopy = New System.Windows.Forms.ToolStripMenuItem
        Me.DatosDelServidorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FuncionesAvanzadasDeBaseDeDatosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportarBaseDeDatosAPartirDeArchivosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnureportes = New System.Windows.Forms.ToolStripMenuItem
        Me.mnufacturado = New System.Windows.Forms.ToolStripMenuItem
        Me.mnudetalles = New System.Windows.Forms.ToolStripMenuItem
        Me.BalanceAdministrativoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRepEmpresas = New System.Windows.Forms.ToolStripMenuItem
        Me.mnumisce = New System.Windows.Forms.ToolStripMenuItem
        Me.mnucheqdep = New System.Windows.Forms.ToolStripMenuItem
        Me.mnusendcorreo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuetiquetas22 = New System.Windows.Forms.ToolStripMenuItem
        Me.ColocarUnMensajeDeRecordatorioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PublicidadAleatoriaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuActivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CuponesDeDescuentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BandejaDeComandaOnlineToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CalculadoraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuayuda = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBuscarHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.LoNuevoDelProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuactivarSofware = New System.Windows.Forms.ToolStripMenuItem
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.EvMax = New AxVMAXOCX.AxVMAX
        Me.EpTM = New AxTM_FISCAL.AxTM200
        Me.lblsuc = New System.Windows.Forms.Label
        Me.lblhora = New System.Windows.Forms.Label
        Me.lblastven = New System.Windows.Forms.Label
        Me._captions_0 = New System.Windows.Forms.Label
        Me._captions_4 = New System.Windows.Forms.Label
        Me.lblestado = New System.Windows.Forms.Label
        Me._captions_1 = New System.Windows.Forms.Label
        Me.Lblfecat = New System.Windows.Forms.Label
        Me.lblfecaja = New System.Windows.Forms.Label
        Me._captions_2 = New System.Windows.Forms.Label
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.btnrevisar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdsalvar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.tl1 = New System.Windows.Forms.TableLayoutPanel
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.tl2 = New System.Windows.Forms.TableLayoutPanel
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.tbldelivery = New System.Windows.Forms.TableLayoutPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.tmrtime = New System.Windows.Forms.Timer(Me.components)
        Me.PrTBalanza = New System.IO.Ports.SerialPort(Me.components)
        Me.TMRENVOCA = New System.Windows.Forms.Timer(Me.components)
        Me.lblconfiguration = New System.Windows.Forms.Label
        Me.PrGaveta = New System.IO.Ports.SerialPort(Me.components)
        Me.PrtDisplay = New System.IO.Ports.SerialPort(Me.components)
        Me.ComEPA = New AxEpsonFPHostControlX.AxEpsonFPHostControl
        Me.StatusStrip1.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.EvMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EpTM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComEPA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.White
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblempresa, Me.lblusuario, Me.lblremoto, Me.ToolStripStatusLabel1, Me.lblelmensaje})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 639)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(884, 22)
        Me.StatusStrip1.TabIndex = 40
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblempresa
        '
        Me.lblempresa.ForeColor = System.Drawing.Color.Black
        Me.lblempresa.Name = "lblempresa"
        Me.lblempresa.Size = New System.Drawing.Size(132, 17)
        Me.lblempresa.Text = "Nombre de la empresa?"
        '
        'lblusuario
        '
        Me.lblusuario.ForeColor = System.Drawing.Color.Black
        Me.lblusuario.Name = "lblusuario"
        Me.lblusuario.Size = New System.Drawing.Size(25, 17)
        Me.lblusuario.Text = "      "
        '
        'lblremoto
        '
        Me.lblremoto.ForeColor = System.Drawing.Color.Black
        Me.lblremoto.Name = "lblremoto"
        Me.lblremoto.Size = New System.Drawing.Size(118, 17)
        Me.lblremoto.Text = "Estado de la empresa"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(13, 17)
        Me.ToolStripStatusLabel1.Text = "  "
        '
        'lblelmensaje
        '
        Me.lblelmensaje.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblelmensaje.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblelmensaje.Name = "lblelmensaje"
        Me.lblelmensaje.Size = New System.Drawing.Size(71, 17)
        Me.lblelmensaje.Text = "El Mensaje"
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnucaja, Me.mnuventas, Me.mnubuscarT, Me.mnuctas, Me.mnuavanced, Me.mnureportes, Me.mnumisce, Me.mnuayuda})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(884, 24)
        Me.MainMenu1.TabIndex = 42
        '
        'mnucaja
        '
        Me.mnucaja.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuabrir, Me.mnucerrar, Me.mnuline21, Me.mnuoperador, Me.mnuinfo, Me.mnucerraroperador, Me.mnuline31, Me.mnuopenbox, Me.mnuline33, Me.mnusalir})
        Me.mnucaja.Name = "mnucaja"
        Me.mnucaja.Size = New System.Drawing.Size(36, 20)
        Me.mnucaja.Text = "&Dia"
        '
        'mnuabrir
        '
        Me.mnuabrir.Name = "mnuabrir"
        Me.mnuabrir.Size = New System.Drawing.Size(189, 22)
        Me.mnuabrir.Text = "Iniciar &Dia  "
        '
        'mnucerrar
        '
        Me.mnucerrar.Name = "mnucerrar"
        Me.mnucerrar.Size = New System.Drawing.Size(189, 22)
        Me.mnucerrar.Text = "&Finalizar Día"
        '
        'mnuline21
        '
        Me.mnuline21.Name = "mnuline21"
        Me.mnuline21.Size = New System.Drawing.Size(186, 6)
        '
        'mnuoperador
        '
        Me.mnuoperador.Name = "mnuoperador"
        Me.mnuoperador.Size = New System.Drawing.Size(189, 22)
        Me.mnuoperador.Text = "Iniciar Operador"
        '
        'mnuinfo
        '
        Me.mnuinfo.Name = "mnuinfo"
        Me.mnuinfo.Size = New System.Drawing.Size(189, 22)
        Me.mnuinfo.Text = "Menu de Operadores"
        '
        'mnucerraroperador
        '
        Me.mnucerraroperador.Name = "mnucerraroperador"
        Me.mnucerraroperador.Size = New System.Drawing.Size(189, 22)
        Me.mnucerraroperador.Text = "&Finalizar Operador"
        '
        'mnuline31
        '
        Me.mnuline31.Name = "mnuline31"
        Me.mnuline31.Size = New System.Drawing.Size(186, 6)
        '
        'mnuopenbox
        '
        Me.mnuopenbox.Name = "mnuopenbox"
        Me.mnuopenbox.Size = New System.Drawing.Size(189, 22)
        Me.mnuopenbox.Text = "Abrir Cajón de Dinero"
        '
        'mnuline33
        '
        Me.mnuline33.Name = "mnuline33"
        Me.mnuline33.Size = New System.Drawing.Size(186, 6)
        '
        'mnusalir
        '
        Me.mnusalir.Name = "mnusalir"
        Me.mnusalir.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.mnusalir.Size = New System.Drawing.Size(189, 22)
        Me.mnusalir.Text = "&Salir del Programa"
        '
        'mnuventas
        '
        Me.mnuventas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuvender, Me.BarrasToolStripMenuItem, Me.MesasToolStripMenuItem, Me.DeliveryEnviosToolStripMenuItem, Me.ToolStripSeparator4, Me.mnucotiza, Me.mnuline6, Me.mnudevolverventa})
        Me.mnuventas.Name = "mnuventas"
        Me.mnuventas.Size = New System.Drawing.Size(54, 20)
        Me.mnuventas.Text = "&Ventas"
        '
        'mnuvender
        '
        Me.mnuvender.Name = "mnuvender"
        Me.mnuvender.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.mnuvender.Size = New System.Drawing.Size(248, 22)
        Me.mnuvender.Text = "Ventas Rapidas"
        '
        'BarrasToolStripMenuItem
        '
        Me.BarrasToolStripMenuItem.Name = "BarrasToolStripMenuItem"
        Me.BarrasToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.BarrasToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.BarrasToolStripMenuItem.Text = "Barras"
        '
        'MesasToolStripMenuItem
        '
        Me.MesasToolStripMenuItem.Name = "MesasToolStripMenuItem"
        Me.MesasToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.MesasToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.MesasToolStripMenuItem.Text = "Mesas"
        '
        'DeliveryEnviosToolStripMenuItem
        '
        Me.DeliveryEnviosToolStripMenuItem.Name = "DeliveryEnviosToolStripMenuItem"
        Me.DeliveryEnviosToolStripMenuItem.Size = New System.Drawing.Size(248, 22)
        Me.DeliveryEnviosToolStripMenuItem.Text = "Delivery (Envios)"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(245, 6)
        '
        'mnucotiza
        '
        Me.mnucotiza.Name = "mnucotiza"
        Me.mnucotiza.Size = New System.Drawing.Size(248, 22)
        Me.mnucotiza.Text = "Cotizaciones y Presupuestos"
        '
        'mnuline6
        '
        Me.mnuline6.Name = "mnuline6"
        Me.mnuline6.Size = New System.Drawing.Size(245, 6)
        '
        'mnudevolverventa
        '
        Me.mnudevolverventa.Name = "mnudevolverventa"
        Me.mnudevolverventa.Size = New System.Drawing.Size(248, 22)
        Me.mnudevolverventa.Text = "Devoluciones  - Notas de Credito"
        '
        'mnubuscarT
        '
        Me.mnubuscarT.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BuscarClientesToolStripMenuItem, Me.mnusearch, Me.BuscarServiciosToolStripMenuItem})
        Me.mnubuscarT.Name = "mnubuscarT"
        Me.mnubuscarT.Size = New System.Drawing.Size(71, 20)
        Me.mnubuscarT.Text = "&Busqueda"
        '
        'BuscarClientesToolStripMenuItem
        '
        Me.BuscarClientesToolStripMenuItem.Name = "BuscarClientesToolStripMenuItem"
        Me.BuscarClientesToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.BuscarClientesToolStripMenuItem.Text = "Buscar Clientes"
        '
        'mnusearch
        '
        Me.mnusearch.Name = "mnusearch"
        Me.mnusearch.Size = New System.Drawing.Size(166, 22)
        Me.mnusearch.Text = "&Buscar Productos"
        '
        'BuscarServiciosToolStripMenuItem
        '
        Me.BuscarServiciosToolStripMenuItem.Name = "BuscarServiciosToolStripMenuItem"
        Me.BuscarServiciosToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.BuscarServiciosToolStripMenuItem.Text = "Buscar Servicios"
        '
        'mnuctas
        '
        Me.mnuctas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuclientes, Me.CuentasPorCobrarToolStripMenuItem})
        Me.mnuctas.Name = "mnuctas"
        Me.mnuctas.Size = New System.Drawing.Size(62, 20)
        Me.mnuctas.Text = "Cuen&tas"
        '
        'mnuclientes
        '
        Me.mnuclientes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CToolStripMenuItem, Me.PorPagarToolStripMenuItem})
        Me.mnuclientes.Name = "mnuclientes"
        Me.mnuclientes.Size = New System.Drawing.Size(139, 22)
        Me.mnuclientes.Text = " Clientes"
        '
        'CToolStripMenuItem
        '
        Me.CToolStripMenuItem.Name = "CToolStripMenuItem"
        Me.CToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.CToolStripMenuItem.Text = "Por Cobrar"
        '
        'PorPagarToolStripMenuItem
        '
        Me.PorPagarToolStripMenuItem.Name = "PorPagarToolStripMenuItem"
        Me.PorPagarToolStripMenuItem.Size = New System.Drawing.Size(131, 22)
        Me.PorPagarToolStripMenuItem.Text = "Por Pagar"
        '
        'CuentasPorCobrarToolStripMenuItem
        '
        Me.CuentasPorCobrarToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PorPagarToolStripMenuItem1})
        Me.CuentasPorCobrarToolStripMenuItem.Name = "CuentasPorCobrarToolStripMenuItem"
        Me.CuentasPorCobrarToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.CuentasPorCobrarToolStripMenuItem.Text = "Proveedores"
        '
        'PorPagarToolStripMenuItem1
        '
        Me.PorPagarToolStripMenuItem1.Name = "PorPagarToolStripMenuItem1"
        Me.PorPagarToolStripMenuItem1.Size = New System.Drawing.Size(125, 22)
        Me.PorPagarToolStripMenuItem1.Text = "Por Pagar"
        '
        'mnuavanced
        '
        Me.mnuavanced.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FichaDeClientesToolStripMenuItem, Me.GrupoDeClientesToolStripMenuItem, Me.mnucomprasTodas, Me.mnufiscal, Me.ToolStripSeparator1, Me.mnuinventarios, Me.ProductosDeServiciosToolStripMenuItem, Me.ProcesosDeProducciónToolStripMenuItem, Me.EquiposYMobiliarioToolStripMenuItem, Me.TrasladosYAjustesDeInventariosToolStripMenuItem, Me.ToolStripSeparator2, Me.mnuprovee, Me.mnucomisiones, Me.EmpleadosToolStripMenuItem1, Me.mnuline, Me.LibroResumenDeIvaToolStripMenuItem, Me.RetenMnuItem, Me.ToolStripSeparator5, Me.mnuparametros, Me.UsuariosToolStripMenuItem, Me.SelecciónDeEmpresaToolStripMenuItem, Me.mnuline4, Me.SucursalesToolStripMenuItem, Me.mnuutilidades})
        Me.mnuavanced.Name = "mnuavanced"
        Me.mnuavanced.Size = New System.Drawing.Size(76, 20)
        Me.mnuavanced.Text = "&Avanzados"
        '
        'FichaDeClientesToolStripMenuItem
        '
        Me.FichaDeClientesToolStripMenuItem.Name = "FichaDeClientesToolStripMenuItem"
        Me.FichaDeClientesToolStripMenuItem.Size = New System.Drawing.Size(296, 22)
        Me.FichaDeClientesToolStripMenuItem.Text = "Clientes"
        '
        'GrupoDeClientesToolStripMenuItem
        '
        Me.GrupoDeClientesToolStripMenuItem.Name = "GrupoDeClientesToolStripMenuItem"
        Me.GrupoDeClientesToolStripMenuItem.Size = New System.Drawing.Size(296, 22)
        Me.GrupoDeClientesToolStripMenuItem.Text = "Grupo de Clientes"
        '
        'mnucomprasTodas
        '
        Me.mnucomprasTodas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuprodtc, Me.mnugastos, Me.OrdenDeCompraToolStripMenuItem})
        Me.mnucomprasTodas.Name = "mnucomprasTodas"
        Me.mnucomprasTodas.Size = New System.Drawing.Size(296, 22)
        Me.mnucomprasTodas.Text = "Compra&s"
        '
        'mnuprodtc
        '
        Me.mnuprodtc.Name = "mnuprodtc"
        Me.mnuprodtc.Size = New System.Drawing.Size(197, 22)
        Me.mnuprodtc.Text = "Productos (Inventarios)"
        '
        'mnugastos
        '
        Me.mnugastos.Name = "mnugastos"
        Me.mnugastos.Size = New System.Drawing.Size(197, 22)
        Me.mnugastos.Text = "Gastos y servicios"
        '
        'OrdenDeCompraToolStripMenuItem
        '
        Me.OrdenDeCompraToolStripMenuItem.Name = "OrdenDeCompraToolStripMenuItem"
        Me.OrdenDeCompraToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.OrdenDeCompraToolStripMenuItem.Text = "&Orden de Compra"
        '
        'mnufiscal
        '
        Me.mnufiscal.Name = "mnufiscal"
        Me.mnufiscal.Size = New System.Drawing.Size(296, 22)
        Me.mnufiscal.Text = "Consola de Control de Impresoras Fiscales"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(293, 6)
        '
        'mnuinventarios
        '
        Me.mnuinventarios.Name = "mnuinventarios"
        Me.mnuinventarios.Size = New System.Drawing.Size(296, 22)
        Me.mnuinventarios.Text = "&Inventario de Productos"
        '
        'ProductosDeServiciosToolStripMenuItem
        '
        Me.ProductosDeServiciosToolStripMenuItem.Name = "ProductosDeServiciosToolStripMenuItem"
        Me.ProductosDeServiciosToolStripMenuItem.Size = New System.Drawing.Size(296, 22)
        Me.ProductosDeServiciosToolStripMenuItem.Text = "Inventario de Servicios"
        '
        'ProcesosDeProducciónToolStripMenuItem
        '
        Me.ProcesosDeProducciónToolStripMenuItem.Name = "ProcesosDeProducciónToolStripMenuItem"
        Me.ProcesosDeProducciónToolStripMenuItem.Size = New System.Drawing.Size(296, 22)
        Me.ProcesosDeProducciónToolStripMenuItem.Text = "Procesos de Producción"
        '
        'EquiposYMobiliarioToolStripMenuItem
        '
        Me.EquiposYMobiliarioToolStripMenuItem.Name = "EquiposYMobiliarioToolStripMenuItem"
        Me.EquiposYMobiliarioToolStripMenuItem.Size = New System.Drawing.Size(296, 22)
        Me.EquiposYMobiliarioToolStripMenuItem.Text = "Equipos y Mobiliario"
        '
        'TrasladosYAjustesDeInventariosToolStripMenuItem
        '
        Me.TrasladosYAjustesDeInventariosToolStripMenuItem.Name = "TrasladosYAjustesDeInventariosToolStripMenuItem"
        Me.TrasladosYAjustesDeInventariosToolStripMenuItem.Size = New System.Drawing.Size(296, 22)
        Me.TrasladosYAjustesDeInventariosToolStripMenuItem.Text = "Traslados y Ajustes de Inventarios"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(293, 6)
        '
        'mnuprovee
        '
        Me.mnuprovee.Name = "mnuprovee"
        Me.mnuprovee.Size = New System.Drawing.Size(296, 22)
        Me.mnuprovee.Text = "&Proveedores"
        '
        'mnucomisiones
        '
        Me.mnucomisiones.Name = "mnucomisiones"
        Me.mnucomisiones.Size = New System.Drawing.Size(296, 22)
        Me.mnucomisiones.Text = "&Mesoneros"
        '
        'EmpleadosToolStripMenuItem1
        '
        Me.EmpleadosToolStripMenuItem1.Name = "EmpleadosToolStripMenuItem1"
        Me.EmpleadosToolStripMenuItem1.Size = New System.Drawing.Size(296, 22)
        Me.EmpleadosToolStripMenuItem1.Text = "Empleados (Nómina)"
        '
        'mnuline
        '
        Me.mnuline.Name = "mnuline"
        Me.mnuline.Size = New System.Drawing.Size(293, 6)
        '
        'LibroResumenDeIvaToolStripMenuItem
        '
        Me.LibroResumenDeIvaToolStripMenuItem.Name = "LibroResumenDeIvaToolStripMenuItem"
        Me.LibroResumenDeIvaToolStripMenuItem.Size = New System.Drawing.Size(296, 22)
        Me.LibroResumenDeIvaToolStripMenuItem.Text = "Libros de Compras y Ventas"
        '
        'RetenMnuItem
        '
        Me.RetenMnuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuivarec, Me.mnuretislrrec, Me.mnuretenercompras})
        Me.RetenMnuItem.Name = "RetenMnuItem"
        Me.RetenMnuItem.Size = New System.Drawing.Size(296, 22)
        Me.RetenMnuItem.Text = "Retenciones"
        Me.RetenMnuItem.Visible = False
        '
        'mnuivarec
        '
        Me.mnuivarec.Name = "mnuivarec"
        Me.mnuivarec.Size = New System.Drawing.Size(287, 22)
        Me.mnuivarec.Text = "&Aplicar Retenciones a Ventas"
        '
        'mnuretislrrec
        '
        Me.mnuretislrrec.Name = "mnuretislrrec"
        Me.mnuretislrrec.Size = New System.Drawing.Size(287, 22)
        Me.mnuretislrrec.Text = "&Retenciones de ISLR recibidas por ventas"
        '
        'mnuretenercompras
        '
        Me.mnuretenercompras.Name = "mnuretenercompras"
        Me.mnuretenercompras.Size = New System.Drawing.Size(287, 22)
        Me.mnuretenercompras.Text = "Aplicar Retenciones a Compras"
        Me.mnuretenercompras.Visible = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(293, 6)
        '
        'mnuparametros
        '
        Me.mnuparametros.Name = "mnuparametros"
        Me.mnuparametros.Size = New System.Drawing.Size(296, 22)
        Me.mnuparametros.Text = "&Configuración"
        '
        'UsuariosToolStripMenuItem
        '
        Me.UsuariosToolStripMenuItem.Name = "UsuariosToolStripMenuItem"
        Me.UsuariosToolStripMenuItem.Size = New System.Drawing.Size(296, 22)
        Me.UsuariosToolStripMenuItem.Text = "&Usuarios"
        '
        'SelecciónDeEmpresaToolStripMenuItem
        '
        Me.SelecciónDeEmpresaToolStripMenuItem.Name = "SelecciónDeEmpresaToolStripMenuItem"
        Me.SelecciónDeEmpresaToolStripMenuItem.Size = New System.Drawing.Size(296, 22)
        Me.SelecciónDeEmpresaToolStripMenuItem.Text = "Selección de Emp&resa"
        '
        'mnuline4
        '
        Me.mnuline4.Name = "mnuline4"
        Me.mnuline4.Size = New System.Drawing.Size(293, 6)
        '
        'SucursalesToolStripMenuItem
        '
        Me.SucursalesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConectarASucursalToolStripMenuItem, Me.ListarSucursalesToolStripMenuItem})
        Me.SucursalesToolStripMenuItem.Name = "SucursalesToolStripMenuItem"
        Me.SucursalesToolStripMenuItem.Size = New System.Drawing.Size(296, 22)
        Me.SucursalesToolStripMenuItem.Text = "&Sucursales"
        Me.SucursalesToolStripMenuItem.Visible = False
        '
        'ConectarASucursalToolStripMenuItem
        '
        Me.ConectarASucursalToolStripMenuItem.Name = "ConectarASucursalToolStripMenuItem"
        Me.ConectarASucursalToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.ConectarASucursalToolStripMenuItem.Text = "&Conectar a Sucursal"
        '
        'ListarSucursalesToolStripMenuItem
        '
        Me.ListarSucursalesToolStripMenuItem.Name = "ListarSucursalesToolStripMenuItem"
        Me.ListarSucursalesToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.ListarSucursalesToolStripMenuItem.Text = "Listar Sucursales"
        '
        'mnuutilidades
        '
        Me.mnuutilidades.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnusavedcopy, Me.DatosDelServidorToolStripMenuItem, Me.FuncionesAvanzadasDeBaseDeDatosToolStripMenuItem, Me.ImportarBaseDeDatosAPartirDeArchivosToolStripMenuItem})
        Me.mnuutilidades.Name = "mnuutilidades"
        Me.mnuutilidades.Size = New System.Drawing.Size(296, 22)
        Me.mnuutilidades.Text = "Utilidades"
        '
        'mnusavedcopy
        '
        Me.mnusavedcopy.Name = "mnusavedcopy"
        Me.mnusavedcopy.Size = New System.Drawing.Size(302, 22)
        Me.mnusavedcopy.Text = "Copia de seguridad"
        '
        'DatosDelServidorToolStripMenuItem
        '
        Me.DatosDelServidorToolStripMenuItem.Name = "DatosDelServidorToolStripMenuItem"
        Me.DatosDelServidorToolStripMenuItem.Size = New System.Drawing.Size(302, 22)
        Me.DatosDelServidorToolStripMenuItem.Text = "&Datos del Servidor"
        '
        'FuncionesAvanzadasDeBaseDeDatosToolStripMenuItem
        '
        Me.FuncionesAvanzadasDeBaseDeDatosToolStripMenuItem.Name = "FuncionesAvanzadasDeBaseDeDatosToolStripMenuItem"
        Me.FuncionesAvanzadasDeBaseDeDatosToolStripMenuItem.Size = New System.Drawing.Size(302, 22)
        Me.FuncionesAvanzadasDeBaseDeDatosToolStripMenuItem.Text = "&Funciones Avanzadas de Base de Datos"
        '
        'ImportarBaseDeDatosAPartirDeArchivosToolStripMenuItem
        '
        Me.ImportarBaseDeDatosAPartirDeArchivosToolStripMenuItem.Name = "ImportarBaseDeDatosAPartirDeArchivosToolStripMenuItem"
        Me.ImportarBaseDeDatosAPartirDeArchivosToolStripMenuItem.Size = New System.Drawing.Size(302, 22)
        Me.ImportarBaseDeDatosAPartirDeArchivosToolStripMenuItem.Text = "Importar Base de Datos a partir de archivos "
        '
        'mnureportes
        '
        Me.mnureportes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnufacturado, Me.mnudetalles, Me.BalanceAdministrativoToolStripMenuItem, Me.mnuRepEmpresas})
        Me.mnureportes.Name = "mnureportes"
        Me.mnureportes.Size = New System.Drawing.Size(65, 20)
        Me.mnureportes.Text = "&Reportes"
        '
        'mnufacturado
        '
        Me.mnufacturado.Name = "mnufacturado"
        Me.mnufacturado.Size = New System.Drawing.Size(251, 22)
        Me.mnufacturado.Text = "Reporte de Ventas"
        '
        'mnudetalles
        '
        Me.mnudetalles.Name = "mnudetalles"
        Me.mnudetalles.Size = New System.Drawing.Size(251, 22)
        Me.mnudetalles.Text = "Reportes Historicos"
        '
        'BalanceAdministrativoToolStripMenuItem
        '
        Me.BalanceAdministrativoToolStripMenuItem.Name = "BalanceAdministrativoToolStripMenuItem"
        Me.BalanceAdministrativoToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.BalanceAdministrativoToolStripMenuItem.Text = "Reporte Administrativo"
        '
        'mnuRepEmpresas
        '
        Me.mnuRepEmpresas.Name = "mnuRepEmpresas"
        Me.mnuRepEmpresas.Size = New System.Drawing.Size(251, 22)
        Me.mnuRepEmpresas.Text = "Reportes Consolidado (Empresas)"
        Me.mnuRepEmpresas.Visible = False
        '
        'mnumisce
        '
        Me.mnumisce.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnucheqdep, Me.mnusendcorreo, Me.mnuetiquetas22, Me.ColocarUnMensajeDeRecordatorioToolStripMenuItem, Me.PublicidadAleatoriaToolStripMenuItem, Me.MenuActivoToolStripMenuItem, Me.CuponesDeDescuentoToolStripMenuItem, Me.BandejaDeComandaOnlineToolStripMenuItem, Me.CalculadoraToolStripMenuItem})
        Me.mnumisce.Name = "mnumisce"
        Me.mnumisce.Size = New System.Drawing.Size(84, 20)
        Me.mnumisce.Text = "&Misceláneos"
        '
        'mnucheqdep
        '
        Me.mnucheqdep.Name = "mnucheqdep"
        Me.mnucheqdep.Size = New System.Drawing.Size(259, 22)
        Me.mnucheqdep.Text = "Bancos, Cuentas y Conciliaciones"
        '
        'mnusendcorreo
        '
        Me.mnusendcorreo.Name = "mnusendcorreo"
        Me.mnusendcorreo.Size = New System.Drawing.Size(259, 22)
        Me.mnusendcorreo.Text = "E&nviar Correo Electronico"
        '
        'mnuetiquetas22
        '
        Me.mnuetiquetas22.Name = "mnuetiquetas22"
        Me.mnuetiquetas22.Size = New System.Drawing.Size(259, 22)
        Me.mnuetiquetas22.Text = "&Etiquetas de Código de Barra"
        '
        'ColocarUnMensajeDeRecordatorioToolStripMenuItem
        '
        Me.ColocarUnMensajeDeRecordatorioToolStripMenuItem.Name = "ColocarUnMensajeDeRecordatorioToolStripMenuItem"
        Me.ColocarUnMensajeDeRecordatorioToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.ColocarUnMensajeDeRecordatorioToolStripMenuItem.Text = "&Colocar un Recordatorio Corto"
        '
        'PublicidadAleatoriaToolStripMenuItem
        '
        Me.PublicidadAleatoriaToolStripMenuItem.Name = "PublicidadAleatoriaToolStripMenuItem"
        Me.PublicidadAleatoriaToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.PublicidadAleatoriaToolStripMenuItem.Text = "Publicidad por Pantalla"
        '
        'MenuActivoToolStripMenuItem
        '
        Me.MenuActivoToolStripMenuItem.Name = "MenuActivoToolStripMenuItem"
        Me.MenuActivoToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.MenuActivoToolStripMenuItem.Text = "Menú Activo"
        '
        'CuponesDeDescuentoToolStripMenuItem
        '
        Me.CuponesDeDescuentoToolStripMenuItem.Name = "CuponesDeDescuentoToolStripMenuItem"
        Me.CuponesDeDescuentoToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.CuponesDeDescuentoToolStripMenuItem.Text = "Cupones de Descuento"
        '
        'BandejaDeComandaOnlineToolStripMenuItem
        '
        Me.BandejaDeComandaOnlineToolStripMenuItem.Name = "BandejaDeComandaOnlineToolStripMenuItem"
        Me.BandejaDeComandaOnlineToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.BandejaDeComandaOnlineToolStripMenuItem.Text = "Pantalla de Enunciados / Comanda"
        '
        'CalculadoraToolStripMenuItem
        '
        Me.CalculadoraToolStripMenuItem.Name = "CalculadoraToolStripMenuItem"
        Me.CalculadoraToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.CalculadoraToolStripMenuItem.Text = "Calculadora"
        '
        'mnuayuda
        '
        Me.mnuayuda.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBuscarHelp, Me.LoNuevoDelProductoToolStripMenuItem, Me.mnuactivarSofware})
        Me.mnuayuda.Name = "mnuayuda"
        Me.mnuayuda.Size = New System.Drawing.Size(53, 20)
        Me.mnuayuda.Text = "Ay&uda"
        '
        'mnuBuscarHelp
        '
        Me.mnuBuscarHelp.Name = "mnuBuscarHelp"
        Me.mnuBuscarHelp.Size = New System.Drawing.Size(194, 22)
        Me.mnuBuscarHelp.Text = "&Ayuda en Linea"
        '
        'LoNuevoDelProductoToolStripMenuItem
        '
        Me.LoNuevoDelProductoToolStripMenuItem.Name = "LoNuevoDelProductoToolStripMenuItem"
        Me.LoNuevoDelProductoToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.LoNuevoDelProductoToolStripMenuItem.Text = "Lo nuevo del Producto"
        '
        'mnuactivarSofware
        '
        Me.mnuactivarSofware.Name = "mnuactivarSofware"
        Me.mnuactivarSofware.Size = New System.Drawing.Size(194, 22)
        Me.mnuactivarSofware.Text = "Activar Programa"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 107.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel1, 1, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 24)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(884, 615)
        Me.TableLayoutPanel3.TabIndex = 43
        '
        'Panel3
        '
        Me.Panel3.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel3.Controls.Add(Me.EvMax)
        Me.Panel3.Controls.Add(Me.EpTM)
        Me.Panel3.Controls.Add(Me.ComEPA)
        Me.Panel3.Controls.Add(Me.lblsuc)
        Me.Panel3.Controls.Add(Me.lblhora)
        Me.Panel3.Controls.Add(Me.lblastven)
        Me.Panel3.Controls.Add(Me._captions_0)
        Me.Panel3.Controls.Add(Me._captions_4)
        Me.Panel3.Controls.Add(Me.lblestado)
        Me.Panel3.Controls.Add(Me._captions_1)
        Me.Panel3.Controls.Add(Me.Lblfecat)
        Me.Panel3.Controls.Add(Me.lblfecaja)
        Me.Panel3.Controls.Add(Me._captions_2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(107, 615)
        Me.Panel3.TabIndex = 9
        '
        'EvMax
        '
        Me.EvMax.Enabled = True
        Me.EvMax.Location = New System.Drawing.Point(51, 503)
        Me.EvMax.Name = "EvMax"
        Me.EvMax.OcxState = CType(resources.GetObject("EvMax.OcxState"), System.Windows.Forms.AxHost.State)
        Me.EvMax.Size = New System.Drawing.Size(53, 51)
        Me.EvMax.TabIndex = 53
        Me.EvMax.Visible = False
        '
        'EpTM
        '
        Me.EpTM.Enabled = True
        Me.EpTM.Location = New System.Drawing.Point(41, 351)
        Me.EpTM.Name = "EpTM"
        Me.EpTM.OcxState = CType(resources.GetObject("EpTM.OcxState"), System.Windows.Forms.AxHost.State)
        Me.EpTM.Size = New System.Drawing.Size(32, 32)
        Me.EpTM.TabIndex = 52
        Me.EpTM.Visible = False
        '
        'lblsuc
        '
        Me.lblsuc.BackColor = System.Drawing.Color.Transparent
        Me.lblsuc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblsuc.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblsuc.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsuc.ForeColor = System.Drawing.Color.Red
        Me.lblsuc.Location = New System.Drawing.Point(0, 566)
        Me.lblsuc.Name = "lblsuc"
        Me.lblsuc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblsuc.Size = New System.Drawing.Size(107, 49)
        Me.lblsuc.TabIndex = 46
        Me.lblsuc.Text = "Sucursal"
        Me.lblsuc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblsuc.Visible = False
        '
        'lblhora
        '
        Me.lblhora.BackColor = System.Drawing.Color.Transparent
        Me.lblhora.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblhora.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhora.ForeColor = System.Drawing.Color.DimGray
        Me.lblhora.Location = New System.Drawing.Point(3, 281)
        Me.lblhora.Name = "lblhora"
        Me.lblhora.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblhora.Size = New System.Drawing.Size(102, 49)
        Me.lblhora.TabIndex = 37
        Me.lblhora.Text = "Abierta"
        Me.lblhora.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblastven
        '
        Me.lblastven.AutoSize = True
        Me.lblastven.BackColor = System.Drawing.Color.Transparent
        Me.lblastven.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblastven.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblastven.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblastven.Location = New System.Drawing.Point(3, 255)
        Me.lblastven.Name = "lblastven"
        Me.lblastven.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblastven.Size = New System.Drawing.Size(93, 13)
        Me.lblastven.TabIndex = 39
        Me.lblastven.Text = "DordaBex Restaurant"
        '
        '_captions_0
        '
        Me._captions_0.BackColor = System.Drawing.Color.Transparent
        Me._captions_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._captions_0.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._captions_0.ForeColor = System.Drawing.Color.Gray
        Me._captions_0.Location = New System.Drawing.Point(3, 99)
        Me._captions_0.Name = "_captions_0"
        Me._captions_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._captions_0.Size = New System.Drawing.Size(96, 16)
        Me._captions_0.TabIndex = 31
        Me._captions_0.Text = "Estado del Dia"
        '
        '_captions_4
        '
        Me._captions_4.AutoSize = True
        Me._captions_4.BackColor = System.Drawing.Color.Transparent
        Me._captions_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._captions_4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._captions_4.ForeColor = System.Drawing.Color.Gray
        Me._captions_4.Location = New System.Drawing.Point(3, 238)
        Me._captions_4.Name = "_captions_4"
        Me._captions_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._captions_4.Size = New System.Drawing.Size(52, 17)
        Me._captions_4.TabIndex = 38
        Me._captions_4.Text = "Versión"
        '
        'lblestado
        '
        Me.lblestado.AutoSize = True
        Me.lblestado.BackColor = System.Drawing.Color.Transparent
        Me.lblestado.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblestado.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblestado.ForeColor = System.Drawing.Color.Black
        Me.lblestado.Location = New System.Drawing.Point(3, 115)
        Me.lblestado.Name = "lblestado"
        Me.lblestado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblestado.Size = New System.Drawing.Size(89, 17)
        Me.lblestado.TabIndex = 33
        Me.lblestado.Text = "Sin Conexión"
        '
        '_captions_1
        '
        Me._captions_1.AutoSize = True
        Me._captions_1.BackColor = System.Drawing.Color.Transparent
        Me._captions_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._captions_1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._captions_1.ForeColor = System.Drawing.Color.Gray
        Me._captions_1.Location = New System.Drawing.Point(3, 140)
        Me._captions_1.Name = "_captions_1"
        Me._captions_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._captions_1.Size = New System.Drawing.Size(56, 26)
        Me._captions_1.TabIndex = 32
        Me._captions_1.Text = "Fecha de " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Programa"
        '
        'Lblfecat
        '
        Me.Lblfecat.AutoSize = True
        Me.Lblfecat.BackColor = System.Drawing.Color.Transparent
        Me.Lblfecat.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lblfecat.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblfecat.ForeColor = System.Drawing.Color.Black
        Me.Lblfecat.Location = New System.Drawing.Point(3, 212)
        Me.Lblfecat.Name = "Lblfecat"
        Me.Lblfecat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lblfecat.Size = New System.Drawing.Size(50, 17)
        Me.Lblfecat.TabIndex = 36
        Me.Lblfecat.Text = "Abierta"
        '
        'lblfecaja
        '
        Me.lblfecaja.AutoSize = True
        Me.lblfecaja.BackColor = System.Drawing.Color.Transparent
        Me.lblfecaja.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblfecaja.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfecaja.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblfecaja.Location = New System.Drawing.Point(3, 168)
        Me.lblfecaja.Name = "lblfecaja"
        Me.lblfecaja.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblfecaja.Size = New System.Drawing.Size(50, 17)
        Me.lblfecaja.TabIndex = 34
        Me.lblfecaja.Text = "Abierta"
        '
        '_captions_2
        '
        Me._captions_2.AutoSize = True
        Me._captions_2.BackColor = System.Drawing.Color.Transparent
        Me._captions_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._captions_2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._captions_2.ForeColor = System.Drawing.Color.Gray
        Me._captions_2.Location = New System.Drawing.Point(3, 196)
        Me._captions_2.Name = "_captions_2"
        Me._captions_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._captions_2.Size = New System.Drawing.Size(69, 13)
        Me._captions_2.TabIndex = 35
        Me._captions_2.Text = "Fecha de PC"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.White
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(110, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(771, 609)
        Me.TableLayoutPanel1.TabIndex = 8
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton3, Me.btnrevisar, Me.ToolStripSeparator3, Me.cmdsalvar, Me.ToolStripButton5, Me.ToolStripButton9, Me.ToolStripButton2, Me.ToolStripButton4, Me.ToolStripButton8, Me.ToolStripSeparator6, Me.ToolStripButton6})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(771, 39)
        Me.ToolStrip1.TabIndex = 212
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(122, 36)
        Me.ToolStripButton1.Text = "Ventas Rapidas"
        Me.ToolStripButton1.ToolTipText = "Ventas Rapidas"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(77, 36)
        Me.ToolStripButton3.Text = "Buscar"
        Me.ToolStripButton3.ToolTipText = "Busqueda de Productos"
        '
        'btnrevisar
        '
        Me.btnrevisar.Image = CType(resources.GetObject("btnrevisar.Image"), System.Drawing.Image)
        Me.btnrevisar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnrevisar.Name = "btnrevisar"
        Me.btnrevisar.Size = New System.Drawing.Size(101, 36)
        Me.btnrevisar.Text = "Devolucion"
        Me.btnrevisar.ToolTipText = "Devoluciones y Notas de Credito"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'cmdsalvar
        '
        Me.cmdsalvar.Image = CType(resources.GetObject("cmdsalvar.Image"), System.Drawing.Image)
        Me.cmdsalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdsalvar.Name = "cmdsalvar"
        Me.cmdsalvar.Size = New System.Drawing.Size(100, 36)
        Me.cmdsalvar.Text = "Inventarios"
        Me.cmdsalvar.ToolTipText = "Inventarios"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(88, 36)
        Me.ToolStripButton5.Text = "Compras"
        Me.ToolStripButton5.ToolTipText = "Compras de Productos"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.Image = CType(resources.GetObject("ToolStripButton9.Image"), System.Drawing.Image)
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(84, 36)
        Me.ToolStripButton9.Text = "Clientes"
        Me.ToolStripButton9.ToolTipText = "Ficha de Clientes"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton2.ToolTipText = "Ficha de Mesoneros"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = My.Resources.Resources.medal_bronze_add
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton4.ToolTipText = "Registrar Propina"
        Me.ToolStripButton4.Visible = False
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Image = My.Resources.Resources.comment
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton8.ToolTipText = "Mostrar u Ocultar Detalles de lugar"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(71, 36)
        Me.ToolStripButton6.Text = "Salir"
        Me.ToolStripButton6.ToolTipText = "Cerrar esta Ventana"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(3, 44)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(765, 530)
        Me.TabControl1.TabIndex = 40
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage1.Controls.Add(Me.tl1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 33)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(757, 493)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Mesas"
        '
        'tl1
        '
        Me.tl1.AutoScroll = True
        Me.tl1.AutoSize = True
        Me.tl1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tl1.ColumnCount = 1
        Me.tl1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.tl1.Location = New System.Drawing.Point(3, 3)
        Me.tl1.Name = "tl1"
        Me.tl1.RowCount = 1
        Me.tl1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.tl1.Size = New System.Drawing.Size(751, 100)
        Me.tl1.TabIndex = 1
        '
        'TabPage2
        '
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage2.Controls.Add(Me.tl2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 33)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(757, 493)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Barras"
        '
        'tl2
        '
        Me.tl2.AutoScroll = True
        Me.tl2.AutoSize = True
        Me.tl2.ColumnCount = 1
        Me.tl2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 751.0!))
        Me.tl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.tl2.Location = New System.Drawing.Point(3, 3)
        Me.tl2.Name = "tl2"
        Me.tl2.RowCount = 1
        Me.tl2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.tl2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.tl2.Size = New System.Drawing.Size(751, 100)
        Me.tl2.TabIndex = 2
        '
        'TabPage3
        '
        Me.TabPage3.AutoScroll = True
        Me.TabPage3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage3.Controls.Add(Me.tbldelivery)
        Me.TabPage3.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage3.Location = New System.Drawing.Point(4, 33)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(757, 493)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Delivery"
        '
        'tbldelivery
        '
        Me.tbldelivery.AutoScroll = True
        Me.tbldelivery.AutoSize = True
        Me.tbldelivery.ColumnCount = 1
        Me.tbldelivery.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 757.0!))
        Me.tbldelivery.Dock = System.Windows.Forms.DockStyle.Top
        Me.tbldelivery.Location = New System.Drawing.Point(0, 0)
        Me.tbldelivery.Name = "tbldelivery"
        Me.tbldelivery.RowCount = 1
        Me.tbldelivery.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.tbldelivery.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.tbldelivery.Size = New System.Drawing.Size(757, 100)
        Me.tbldelivery.TabIndex = 3
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PictureBox8)
        Me.Panel1.Controls.Add(Me.PictureBox7)
        Me.Panel1.Controls.Add(Me.PictureBox6)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.PictureBox5)
        Me.Panel1.Controls.Add(Me.PictureBox4)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.PictureBox3)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 580)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(765, 26)
        Me.Panel1.TabIndex = 41
        '
        'PictureBox8
        '
        Me.PictureBox8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox8.Image = My.Resources.Resources.button_bar_reserve
        Me.PictureBox8.Location = New System.Drawing.Point(588, 1)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(30, 22)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox8.TabIndex = 49
        Me.PictureBox8.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.BackgroundImage = CType(resources.GetObject("PictureBox7.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox7.Location = New System.Drawing.Point(399, 0)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(30, 22)
        Me.PictureBox7.TabIndex = 48
        Me.PictureBox7.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.BackgroundImage = CType(resources.GetObject("PictureBox6.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox6.Location = New System.Drawing.Point(237, 0)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(31, 22)
        Me.PictureBox6.TabIndex = 47
        Me.PictureBox6.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(624, 6)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(75, 16)
        Me.Label14.TabIndex = 46
        Me.Label14.Text = "Reservado"
        '
        'PictureBox5
        '
        Me.PictureBox5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox5.Image = My.Resources.Resources.button_tables_reserve
        Me.PictureBox5.Location = New System.Drawing.Point(552, 1)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(30, 22)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 45
        Me.PictureBox5.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BackgroundImage = CType(resources.GetObject("PictureBox4.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox4.Location = New System.Drawing.Point(7, 0)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(31, 22)
        Me.PictureBox4.TabIndex = 15
        Me.PictureBox4.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(435, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(115, 16)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Por Desocuparse"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(274, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 16)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Ocupadas"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(81, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 16)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Disponibles"
        '
        'PictureBox3
        '
        Me.PictureBox3.BackgroundImage = CType(resources.GetObject("PictureBox3.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox3.Location = New System.Drawing.Point(200, 0)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(31, 22)
        Me.PictureBox3.TabIndex = 11
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox2.Location = New System.Drawing.Point(363, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(30, 22)
        Me.PictureBox2.TabIndex = 10
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(44, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(31, 22)
        Me.PictureBox1.TabIndex = 9
        Me.PictureBox1.TabStop = False
        '
        'tmrtime
        '
        Me.tmrtime.Interval = 10000
        '
        'lblconfiguration
        '
        Me.lblconfiguration.AutoSize = True
        Me.lblconfiguration.BackColor = System.Drawing.Color.White
        Me.lblconfiguration.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblconfiguration.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblconfiguration.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblconfiguration.Location = New System.Drawing.Point(370, 82)
        Me.lblconfiguration.Name = "lblconfiguration"
        Me.lblconfiguration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblconfiguration.Size = New System.Drawing.Size(172, 21)
        Me.lblconfiguration.TabIndex = 44
        Me.lblconfiguration.Text = "Configuración Actual"
        Me.lblconfiguration.Visible = False
        '
        'ComEPA
        '
        Me.ComEPA.Enabled = True
        Me.ComEPA.Location = New System.Drawing.Point(16, 525)
        Me.ComEPA.Name = "ComEPA"
        Me.ComEPA.OcxState = CType(resources.GetObject("ComEPA.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ComEPA.Size = New System.Drawing.Size(29, 29)
        Me.ComEPA.TabIndex = 50
        '
        'main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 661)
        Me.Controls.Add(Me.lblconfiguration)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cafeteria y Restaurant "
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.EvMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EpTM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComEPA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
