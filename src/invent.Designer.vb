Partial Class invent
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(invent))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuevoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuscarPorListadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerImagenDeProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GuardarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CancelarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminarProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EdiciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModificarYAgregarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtrosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertarImagenDeProductoToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesaspciarImagenDeProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModificarCódigoDeProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EntradaDeProToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DescomprometerExistenciasDeEsteCodiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuplicarImagenDeProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AvanzadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AfectanATodoElInventarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AumentarODisminuirPreciosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnucequivale = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InformeDeCostoDeInventarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuVerMovimientosDelProductoSel = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lblpciva = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtmaxdesc = New System.Windows.Forms.TextBox()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtpzmax = New System.Windows.Forms.TextBox()
        Me.chkrestringe = New System.Windows.Forms.CheckBox()
        Me.txtalerta = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.txtexistencia = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtdeposito1 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtdeposito2 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.txtdeposito3 = New System.Windows.Forms.TextBox()
        Me.txtproduce = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtapartadoe = New System.Windows.Forms.Label()
        Me.txtcomprometido = New System.Windows.Forms.Label()
        Me.txtsucursal = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txteiva1 = New System.Windows.Forms.Label()
        Me.lnldicelo = New System.Windows.Forms.Label()
        Me.txtprecio1 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtprecio2 = New System.Windows.Forms.TextBox()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.cmbmonedappal = New System.Windows.Forms.ComboBox()
        Me.txtpr1 = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.txtpr2 = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.lblpreciop1 = New System.Windows.Forms.Label()
        Me.lblpreciop2 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblenfact = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.lblelcostofull = New System.Windows.Forms.Label()
        Me.txtprcosto2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblprcosto2 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtprcosto1 = New System.Windows.Forms.TextBox()
        Me.lblprcosto1 = New System.Windows.Forms.Label()
        Me.txtcostfact = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cmbuni = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbiva = New System.Windows.Forms.ComboBox()
        Me.txtagotado = New System.Windows.Forms.TextBox()
        Me.cmbtipoA = New System.Windows.Forms.ComboBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtiddep = New System.Windows.Forms.Label()
        Me.txtdepartamento = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.gcont2 = New System.Windows.Forms.GroupBox()
        Me.txtcod2 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtacc2 = New System.Windows.Forms.Label()
        Me.cmbacc2 = New System.Windows.Forms.ComboBox()
        Me.pbc2 = New System.Windows.Forms.PictureBox()
        Me.gcont1 = New System.Windows.Forms.GroupBox()
        Me.txtcod1 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtacc1 = New System.Windows.Forms.Label()
        Me.cmbacc1 = New System.Windows.Forms.ComboBox()
        Me.pbc1 = New System.Windows.Forms.PictureBox()
        Me.gcont = New System.Windows.Forms.GroupBox()
        Me.txtcod = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtacc = New System.Windows.Forms.Label()
        Me.cmbacc = New System.Windows.Forms.ComboBox()
        Me.pbc = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbimpresion = New System.Windows.Forms.ComboBox()
        Me.pcategory = New System.Windows.Forms.PictureBox()
        Me.cmdprovee = New System.Windows.Forms.Button()
        Me.cmddepart = New System.Windows.Forms.Button()
        Me.txtidprovee = New System.Windows.Forms.TextBox()
        Me.txtextras = New System.Windows.Forms.TextBox()
        Me.txtprovee = New System.Windows.Forms.TextBox()
        Me.txtdescribe = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.lblcostoponderado = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lbltrasladosR = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.lblpromingproduce = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblpromcostcomp = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.lblcostcomp = New System.Windows.Forms.Label()
        Me.lblcantcomp = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.lblcostoingproduce = New System.Windows.Forms.Label()
        Me.lblcantingproduce = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.lblpromproduce = New System.Windows.Forms.Label()
        Me.lblcostoproduce = New System.Windows.Forms.Label()
        Me.lblcantproduce = New System.Windows.Forms.Label()
        Me.lblhoyentratotal = New System.Windows.Forms.Label()
        Me.lblhoyentra = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.lblhoytotal = New System.Windows.Forms.Label()
        Me.lblhoysale = New System.Windows.Forms.Label()
        Me.lbltrasladose = New System.Windows.Forms.Label()
        Me.lblcostorealvendido = New System.Windows.Forms.Label()
        Me.lblcostosalidas = New System.Windows.Forms.Label()
        Me.lblproajusta = New System.Windows.Forms.Label()
        Me.lblcostoajustado = New System.Windows.Forms.Label()
        Me.lblajustado = New System.Windows.Forms.Label()
        Me.lblprosalida = New System.Windows.Forms.Label()
        Me.lblsalidas = New System.Windows.Forms.Label()
        Me.lblpromentradas = New System.Windows.Forms.Label()
        Me.lblcostoentradas = New System.Windows.Forms.Label()
        Me.lblentradas = New System.Windows.Forms.Label()
        Me.lblprominvinicia = New System.Windows.Forms.Label()
        Me.lblcostoinicial = New System.Windows.Forms.Label()
        Me.lblinventinicial = New System.Windows.Forms.Label()
        Me.lblcostocopy = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.lblutimafecha = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.lblcaption5 = New System.Windows.Forms.Label()
        Me.llt5 = New System.Windows.Forms.Label()
        Me.llp5 = New System.Windows.Forms.Label()
        Me.lblcaption4 = New System.Windows.Forms.Label()
        Me.llt4 = New System.Windows.Forms.Label()
        Me.llp4 = New System.Windows.Forms.Label()
        Me.lblcaption3 = New System.Windows.Forms.Label()
        Me.llt3 = New System.Windows.Forms.Label()
        Me.llp3 = New System.Windows.Forms.Label()
        Me.lblcaption2 = New System.Windows.Forms.Label()
        Me.llt2 = New System.Windows.Forms.Label()
        Me.llp2 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.lblcaption1 = New System.Windows.Forms.Label()
        Me.llt1 = New System.Windows.Forms.Label()
        Me.llp1 = New System.Windows.Forms.Label()
        Me.lr5 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel()
        Me.lblestructura = New System.Windows.Forms.Label()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.lr4 = New System.Windows.Forms.Label()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.lr3 = New System.Windows.Forms.Label()
        Me.lr2 = New System.Windows.Forms.Label()
        Me.lr1 = New System.Windows.Forms.Label()
        Me.lblcrearaqui = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtcode = New System.Windows.Forms.TextBox()
        Me.txtsearch = New System.Windows.Forms.TextBox()
        Me.tpl1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pbpicture = New System.Windows.Forms.PictureBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.button2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.btnrevisar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdsalvar = New System.Windows.Forms.ToolStripButton()
        Me.cmdcancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btninicia = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.gcont2.SuspendLayout()
        CType(Me.pbc2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcont1.SuspendLayout()
        CType(Me.pbc1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcont.SuspendLayout()
        CType(Me.pbc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcategory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.pbpicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.EdiciónToolStripMenuItem, Me.AvanzadosToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(774, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoToolStripMenuItem, Me.BuscarPorListadoToolStripMenuItem, Me.VerImagenDeProductoToolStripMenuItem, Me.GuardarToolStripMenuItem, Me.CancelarToolStripMenuItem, Me.EliminarProductoToolStripMenuItem, Me.ToolStripSeparator4, Me.SalirToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(60, 20)
        Me.ToolStripMenuItem1.Text = "Archivo"
        '
        'NuevoToolStripMenuItem
        '
        Me.NuevoToolStripMenuItem.Image = Global.JalvaFen.My.Resources.Resources.Filenw
        Me.NuevoToolStripMenuItem.Name = "NuevoToolStripMenuItem"
        Me.NuevoToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.NuevoToolStripMenuItem.Text = "&Nuevo"
        '
        'BuscarPorListadoToolStripMenuItem
        '
        Me.BuscarPorListadoToolStripMenuItem.Name = "BuscarPorListadoToolStripMenuItem"
        Me.BuscarPorListadoToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.BuscarPorListadoToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.BuscarPorListadoToolStripMenuItem.Text = "Buscar por listado"
        '
        'VerImagenDeProductoToolStripMenuItem
        '
        Me.VerImagenDeProductoToolStripMenuItem.Name = "VerImagenDeProductoToolStripMenuItem"
        Me.VerImagenDeProductoToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.VerImagenDeProductoToolStripMenuItem.Text = "&Ver imagen de Producto"
        '
        'GuardarToolStripMenuItem
        '
        Me.GuardarToolStripMenuItem.Enabled = False
        Me.GuardarToolStripMenuItem.Image = Global.JalvaFen.My.Resources.Resources.disk
        Me.GuardarToolStripMenuItem.Name = "GuardarToolStripMenuItem"
        Me.GuardarToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.GuardarToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.GuardarToolStripMenuItem.Text = "&Guardar"
        '
        'CancelarToolStripMenuItem
        '
        Me.CancelarToolStripMenuItem.Enabled = False
        Me.CancelarToolStripMenuItem.Name = "CancelarToolStripMenuItem"
        Me.CancelarToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.CancelarToolStripMenuItem.Text = "&Cancelar"
        '
        'EliminarProductoToolStripMenuItem
        '
        Me.EliminarProductoToolStripMenuItem.Name = "EliminarProductoToolStripMenuItem"
        Me.EliminarProductoToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.EliminarProductoToolStripMenuItem.Text = "Eliminar &Producto"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(199, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(202, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'EdiciónToolStripMenuItem
        '
        Me.EdiciónToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ModificarYAgregarToolStripMenuItem, Me.OtrosToolStripMenuItem, Me.ModificarCódigoDeProductoToolStripMenuItem, Me.EntradaDeProToolStripMenuItem, Me.DescomprometerExistenciasDeEsteCodiToolStripMenuItem, Me.DuplicarImagenDeProductoToolStripMenuItem, Me.DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem, Me.ToolStripMenuItem2})
        Me.EdiciónToolStripMenuItem.Name = "EdiciónToolStripMenuItem"
        Me.EdiciónToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.EdiciónToolStripMenuItem.Text = "&Edición"
        '
        'ModificarYAgregarToolStripMenuItem
        '
        Me.ModificarYAgregarToolStripMenuItem.Image = Global.JalvaFen.My.Resources.Resources.edit
        Me.ModificarYAgregarToolStripMenuItem.Name = "ModificarYAgregarToolStripMenuItem"
        Me.ModificarYAgregarToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.ModificarYAgregarToolStripMenuItem.Size = New System.Drawing.Size(311, 22)
        Me.ModificarYAgregarToolStripMenuItem.Text = "&Modificar Datos del producto"
        '
        'OtrosToolStripMenuItem
        '
        Me.OtrosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InsertarImagenDeProductoToolStripMenuItem1, Me.DesaspciarImagenDeProductoToolStripMenuItem})
        Me.OtrosToolStripMenuItem.Name = "OtrosToolStripMenuItem"
        Me.OtrosToolStripMenuItem.Size = New System.Drawing.Size(311, 22)
        Me.OtrosToolStripMenuItem.Text = "Otros"
        '
        'InsertarImagenDeProductoToolStripMenuItem1
        '
        Me.InsertarImagenDeProductoToolStripMenuItem1.Name = "InsertarImagenDeProductoToolStripMenuItem1"
        Me.InsertarImagenDeProductoToolStripMenuItem1.Size = New System.Drawing.Size(283, 22)
        Me.InsertarImagenDeProductoToolStripMenuItem1.Text = "Agregar / Cambiar Imagen de producto"
        '
        'DesaspciarImagenDeProductoToolStripMenuItem
        '
        Me.DesaspciarImagenDeProductoToolStripMenuItem.Name = "DesaspciarImagenDeProductoToolStripMenuItem"
        Me.DesaspciarImagenDeProductoToolStripMenuItem.Size = New System.Drawing.Size(283, 22)
        Me.DesaspciarImagenDeProductoToolStripMenuItem.Text = "Eliminar Imagen Asociada al producto"
        '
        'ModificarCódigoDeProductoToolStripMenuItem
        '
        Me.ModificarCódigoDeProductoToolStripMenuItem.Name = "ModificarCódigoDeProductoToolStripMenuItem"
        Me.ModificarCódigoDeProductoToolStripMenuItem.Size = New System.Drawing.Size(311, 22)
        Me.ModificarCódigoDeProductoToolStripMenuItem.Text = "&Modificar Código de producto"
        '
        'EntradaDeProToolStripMenuItem
        '
        Me.EntradaDeProToolStripMenuItem.Name = "EntradaDeProToolStripMenuItem"
        Me.EntradaDeProToolStripMenuItem.Size = New System.Drawing.Size(311, 22)
        Me.EntradaDeProToolStripMenuItem.Text = "Entrada de Productos"
        '
        'DescomprometerExistenciasDeEsteCodiToolStripMenuItem
        '
        Me.DescomprometerExistenciasDeEsteCodiToolStripMenuItem.Name = "DescomprometerExistenciasDeEsteCodiToolStripMenuItem"
        Me.DescomprometerExistenciasDeEsteCodiToolStripMenuItem.Size = New System.Drawing.Size(311, 22)
        Me.DescomprometerExistenciasDeEsteCodiToolStripMenuItem.Text = "&Descomprometer Existencias"
        '
        'DuplicarImagenDeProductoToolStripMenuItem
        '
        Me.DuplicarImagenDeProductoToolStripMenuItem.Name = "DuplicarImagenDeProductoToolStripMenuItem"
        Me.DuplicarImagenDeProductoToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.DuplicarImagenDeProductoToolStripMenuItem.Size = New System.Drawing.Size(311, 22)
        Me.DuplicarImagenDeProductoToolStripMenuItem.Text = "Duplicar Datos de Producto Anterior"
        '
        'DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem
        '
        Me.DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Enabled = False
        Me.DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Name = "DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem"
        Me.DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Size = New System.Drawing.Size(311, 22)
        Me.DesbloquearCasillasDePorcentajeDiferencialToolStripMenuItem.Text = "Desbloquear Porcentaje de Ganancia"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(311, 22)
        Me.ToolStripMenuItem2.Text = "Editar Composición de Producto Compuesto"
        '
        'AvanzadosToolStripMenuItem
        '
        Me.AvanzadosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AfectanATodoElInventarioToolStripMenuItem, Me.InformeDeCostoDeInventarioToolStripMenuItem, Me.mnuVerMovimientosDelProductoSel})
        Me.AvanzadosToolStripMenuItem.Name = "AvanzadosToolStripMenuItem"
        Me.AvanzadosToolStripMenuItem.Size = New System.Drawing.Size(100, 20)
        Me.AvanzadosToolStripMenuItem.Text = "Otras Opciones"
        '
        'AfectanATodoElInventarioToolStripMenuItem
        '
        Me.AfectanATodoElInventarioToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AumentarODisminuirPreciosToolStripMenuItem, Me.mnucequivale, Me.ToolStripMenuItem3, Me.ImprimirToolStripMenuItem})
        Me.AfectanATodoElInventarioToolStripMenuItem.Name = "AfectanATodoElInventarioToolStripMenuItem"
        Me.AfectanATodoElInventarioToolStripMenuItem.Size = New System.Drawing.Size(397, 22)
        Me.AfectanATodoElInventarioToolStripMenuItem.Text = "Afectan a todo el Inventario"
        '
        'AumentarODisminuirPreciosToolStripMenuItem
        '
        Me.AumentarODisminuirPreciosToolStripMenuItem.Name = "AumentarODisminuirPreciosToolStripMenuItem"
        Me.AumentarODisminuirPreciosToolStripMenuItem.Size = New System.Drawing.Size(539, 22)
        Me.AumentarODisminuirPreciosToolStripMenuItem.Text = "Aumentar o Disminuir Precios"
        '
        'mnucequivale
        '
        Me.mnucequivale.Name = "mnucequivale"
        Me.mnucequivale.Size = New System.Drawing.Size(539, 22)
        Me.mnucequivale.Text = "Cambiar Equivalencia de Moneda y Ajustar precios a todo el Inventario con otros v" & _
            "alores"
        Me.mnucequivale.Visible = False
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(539, 22)
        Me.ToolStripMenuItem3.Text = "&Establecer Considerar agotado a Cero (=0)"
        '
        'ImprimirToolStripMenuItem
        '
        Me.ImprimirToolStripMenuItem.Name = "ImprimirToolStripMenuItem"
        Me.ImprimirToolStripMenuItem.Size = New System.Drawing.Size(539, 22)
        Me.ImprimirToolStripMenuItem.Text = "Imprimir o Exportar Inventario"
        '
        'InformeDeCostoDeInventarioToolStripMenuItem
        '
        Me.InformeDeCostoDeInventarioToolStripMenuItem.Name = "InformeDeCostoDeInventarioToolStripMenuItem"
        Me.InformeDeCostoDeInventarioToolStripMenuItem.Size = New System.Drawing.Size(397, 22)
        Me.InformeDeCostoDeInventarioToolStripMenuItem.Text = "&Informe de costo de Inventario"
        '
        'mnuVerMovimientosDelProductoSel
        '
        Me.mnuVerMovimientosDelProductoSel.Name = "mnuVerMovimientosDelProductoSel"
        Me.mnuVerMovimientosDelProductoSel.Size = New System.Drawing.Size(397, 22)
        Me.mnuVerMovimientosDelProductoSel.Text = "Ver Movimientos del producto Seleccionado (Año específico)"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(0, 75)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(774, 452)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage1.Controls.Add(Me.lblpciva)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label119)
        Me.TabPage1.Controls.Add(Me.Label117)
        Me.TabPage1.Controls.Add(Me.Label51)
        Me.TabPage1.Controls.Add(Me.txtmaxdesc)
        Me.TabPage1.Controls.Add(Me.Label111)
        Me.TabPage1.Controls.Add(Me.Label64)
        Me.TabPage1.Controls.Add(Me.Label38)
        Me.TabPage1.Controls.Add(Me.txtpzmax)
        Me.TabPage1.Controls.Add(Me.chkrestringe)
        Me.TabPage1.Controls.Add(Me.txtalerta)
        Me.TabPage1.Controls.Add(Me.Label56)
        Me.TabPage1.Controls.Add(Me.txtexistencia)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.txtdeposito1)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.txtdeposito2)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label114)
        Me.TabPage1.Controls.Add(Me.txtdeposito3)
        Me.TabPage1.Controls.Add(Me.txtproduce)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.txtapartadoe)
        Me.TabPage1.Controls.Add(Me.txtcomprometido)
        Me.TabPage1.Controls.Add(Me.txtsucursal)
        Me.TabPage1.Controls.Add(Me.Label67)
        Me.TabPage1.Controls.Add(Me.Label50)
        Me.TabPage1.Controls.Add(Me.txteiva1)
        Me.TabPage1.Controls.Add(Me.lnldicelo)
        Me.TabPage1.Controls.Add(Me.txtprecio1)
        Me.TabPage1.Controls.Add(Me.Label28)
        Me.TabPage1.Controls.Add(Me.txtprecio2)
        Me.TabPage1.Controls.Add(Me.Label110)
        Me.TabPage1.Controls.Add(Me.Label29)
        Me.TabPage1.Controls.Add(Me.Label108)
        Me.TabPage1.Controls.Add(Me.Label107)
        Me.TabPage1.Controls.Add(Me.Label106)
        Me.TabPage1.Controls.Add(Me.Label71)
        Me.TabPage1.Controls.Add(Me.cmbmonedappal)
        Me.TabPage1.Controls.Add(Me.txtpr1)
        Me.TabPage1.Controls.Add(Me.Label73)
        Me.TabPage1.Controls.Add(Me.txtpr2)
        Me.TabPage1.Controls.Add(Me.Label75)
        Me.TabPage1.Controls.Add(Me.lblpreciop1)
        Me.TabPage1.Controls.Add(Me.lblpreciop2)
        Me.TabPage1.Controls.Add(Me.Label35)
        Me.TabPage1.Controls.Add(Me.Label59)
        Me.TabPage1.Controls.Add(Me.Label96)
        Me.TabPage1.Controls.Add(Me.Label100)
        Me.TabPage1.Controls.Add(Me.Label99)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.lblenfact)
        Me.TabPage1.Controls.Add(Me.Label90)
        Me.TabPage1.Controls.Add(Me.lblelcostofull)
        Me.TabPage1.Controls.Add(Me.txtprcosto2)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.lblprcosto2)
        Me.TabPage1.Controls.Add(Me.Label33)
        Me.TabPage1.Controls.Add(Me.txtprcosto1)
        Me.TabPage1.Controls.Add(Me.lblprcosto1)
        Me.TabPage1.Controls.Add(Me.txtcostfact)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label113)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label112)
        Me.TabPage1.Controls.Add(Me.Label27)
        Me.TabPage1.Controls.Add(Me.cmbuni)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.cmbiva)
        Me.TabPage1.Controls.Add(Me.txtagotado)
        Me.TabPage1.Controls.Add(Me.cmbtipoA)
        Me.TabPage1.Controls.Add(Me.Label61)
        Me.TabPage1.Controls.Add(Me.Label87)
        Me.TabPage1.Controls.Add(Me.Label32)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.txtiddep)
        Me.TabPage1.Controls.Add(Me.txtdepartamento)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.Label49)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.gcont2)
        Me.TabPage1.Controls.Add(Me.gcont1)
        Me.TabPage1.Controls.Add(Me.gcont)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.cmbimpresion)
        Me.TabPage1.Controls.Add(Me.pcategory)
        Me.TabPage1.Controls.Add(Me.cmdprovee)
        Me.TabPage1.Controls.Add(Me.cmddepart)
        Me.TabPage1.Controls.Add(Me.txtidprovee)
        Me.TabPage1.Controls.Add(Me.txtextras)
        Me.TabPage1.Controls.Add(Me.txtprovee)
        Me.TabPage1.Controls.Add(Me.txtdescribe)
        Me.TabPage1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(766, 422)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Producto"
        '
        'lblpciva
        '
        Me.lblpciva.AutoSize = True
        Me.lblpciva.BackColor = System.Drawing.Color.SteelBlue
        Me.lblpciva.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpciva.ForeColor = System.Drawing.Color.Gold
        Me.lblpciva.Location = New System.Drawing.Point(370, 253)
        Me.lblpciva.Name = "lblpciva"
        Me.lblpciva.Size = New System.Drawing.Size(80, 17)
        Me.lblpciva.TabIndex = 487
        Me.lblpciva.Text = "Iva Inlcuido"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.SteelBlue
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Yellow
        Me.Label6.Location = New System.Drawing.Point(373, 167)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(363, 21)
        Me.Label6.TabIndex = 486
        Me.Label6.Text = "Explicación"
        '
        'Label119
        '
        Me.Label119.BackColor = System.Drawing.Color.Gray
        Me.Label119.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label119.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label119.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label119.Location = New System.Drawing.Point(680, 496)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(57, 25)
        Me.Label119.TabIndex = 485
        Me.Label119.Text = "%"
        Me.Label119.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label117
        '
        Me.Label117.BackColor = System.Drawing.Color.Gainsboro
        Me.Label117.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label117.Location = New System.Drawing.Point(447, 496)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(164, 25)
        Me.Label117.TabIndex = 484
        Me.Label117.Text = "Porcentaje de Descuento"
        Me.Label117.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.SteelBlue
        Me.Label51.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.White
        Me.Label51.Location = New System.Drawing.Point(447, 467)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(291, 25)
        Me.Label51.TabIndex = 483
        Me.Label51.Text = "Descuento y Comisión"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtmaxdesc
        '
        Me.txtmaxdesc.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmaxdesc.Location = New System.Drawing.Point(614, 496)
        Me.txtmaxdesc.MaxLength = 5
        Me.txtmaxdesc.Name = "txtmaxdesc"
        Me.txtmaxdesc.ReadOnly = True
        Me.txtmaxdesc.Size = New System.Drawing.Size(64, 25)
        Me.txtmaxdesc.TabIndex = 482
        Me.txtmaxdesc.Text = "0"
        Me.txtmaxdesc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label111
        '
        Me.Label111.BackColor = System.Drawing.Color.Gainsboro
        Me.Label111.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.ForeColor = System.Drawing.Color.Black
        Me.Label111.Location = New System.Drawing.Point(4, 768)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(205, 55)
        Me.Label111.TabIndex = 481
        Me.Label111.Text = "Restringir producto a un limite de unidades por factura"
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label64
        '
        Me.Label64.BackColor = System.Drawing.Color.Gainsboro
        Me.Label64.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.Gray
        Me.Label64.Location = New System.Drawing.Point(3, 703)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(213, 25)
        Me.Label64.TabIndex = 480
        Me.Label64.Text = "Observaciones u otros detalles"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(269, 797)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(118, 17)
        Me.Label38.TabIndex = 478
        Me.Label38.Text = "Unidades máximas"
        '
        'txtpzmax
        '
        Me.txtpzmax.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpzmax.Location = New System.Drawing.Point(218, 794)
        Me.txtpzmax.MaxLength = 5
        Me.txtpzmax.Name = "txtpzmax"
        Me.txtpzmax.ReadOnly = True
        Me.txtpzmax.Size = New System.Drawing.Size(45, 25)
        Me.txtpzmax.TabIndex = 477
        Me.txtpzmax.Text = "0"
        Me.txtpzmax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkrestringe
        '
        Me.chkrestringe.BackColor = System.Drawing.Color.Transparent
        Me.chkrestringe.Enabled = False
        Me.chkrestringe.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkrestringe.Location = New System.Drawing.Point(218, 768)
        Me.chkrestringe.Name = "chkrestringe"
        Me.chkrestringe.Size = New System.Drawing.Size(144, 25)
        Me.chkrestringe.TabIndex = 476
        Me.chkrestringe.Text = "Aplicar Restricción"
        Me.chkrestringe.UseVisualStyleBackColor = False
        '
        'txtalerta
        '
        Me.txtalerta.BackColor = System.Drawing.SystemColors.ControlLight
        Me.txtalerta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtalerta.Location = New System.Drawing.Point(219, 703)
        Me.txtalerta.MaxLength = 50
        Me.txtalerta.Name = "txtalerta"
        Me.txtalerta.Size = New System.Drawing.Size(518, 25)
        Me.txtalerta.TabIndex = 475
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.Color.SteelBlue
        Me.Label56.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.White
        Me.Label56.Location = New System.Drawing.Point(3, 734)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(734, 25)
        Me.Label56.TabIndex = 479
        Me.Label56.Text = "Restricciones"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtexistencia
        '
        Me.txtexistencia.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtexistencia.Location = New System.Drawing.Point(118, 407)
        Me.txtexistencia.MaxLength = 10
        Me.txtexistencia.Name = "txtexistencia"
        Me.txtexistencia.ReadOnly = True
        Me.txtexistencia.Size = New System.Drawing.Size(98, 25)
        Me.txtexistencia.TabIndex = 454
        Me.txtexistencia.Tag = "."
        Me.txtexistencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Gainsboro
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(3, 407)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(113, 25)
        Me.Label17.TabIndex = 459
        Me.Label17.Text = "Existencia Local"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Gainsboro
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Gray
        Me.Label9.Location = New System.Drawing.Point(3, 496)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(113, 25)
        Me.Label9.TabIndex = 460
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Gainsboro
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Gray
        Me.Label20.Location = New System.Drawing.Point(219, 470)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(113, 25)
        Me.Label20.TabIndex = 461
        Me.Label20.Text = "Comprometido"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdeposito1
        '
        Me.txtdeposito1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdeposito1.Location = New System.Drawing.Point(335, 407)
        Me.txtdeposito1.MaxLength = 10
        Me.txtdeposito1.Name = "txtdeposito1"
        Me.txtdeposito1.ReadOnly = True
        Me.txtdeposito1.Size = New System.Drawing.Size(98, 25)
        Me.txtdeposito1.TabIndex = 455
        Me.txtdeposito1.Tag = "."
        Me.txtdeposito1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Gainsboro
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(219, 407)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(113, 25)
        Me.Label24.TabIndex = 462
        Me.Label24.Text = "Deposito 1"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdeposito2
        '
        Me.txtdeposito2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdeposito2.Location = New System.Drawing.Point(118, 433)
        Me.txtdeposito2.MaxLength = 10
        Me.txtdeposito2.Name = "txtdeposito2"
        Me.txtdeposito2.ReadOnly = True
        Me.txtdeposito2.Size = New System.Drawing.Size(98, 25)
        Me.txtdeposito2.TabIndex = 456
        Me.txtdeposito2.Tag = "."
        Me.txtdeposito2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Gainsboro
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(3, 433)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(113, 25)
        Me.Label10.TabIndex = 463
        Me.Label10.Text = "Deposito 2"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label114
        '
        Me.Label114.BackColor = System.Drawing.Color.Gainsboro
        Me.Label114.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label114.Location = New System.Drawing.Point(447, 406)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(125, 25)
        Me.Label114.TabIndex = 474
        Me.Label114.Text = "Ubicación"
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdeposito3
        '
        Me.txtdeposito3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdeposito3.Location = New System.Drawing.Point(335, 433)
        Me.txtdeposito3.MaxLength = 10
        Me.txtdeposito3.Name = "txtdeposito3"
        Me.txtdeposito3.ReadOnly = True
        Me.txtdeposito3.Size = New System.Drawing.Size(98, 25)
        Me.txtdeposito3.TabIndex = 457
        Me.txtdeposito3.Tag = "."
        Me.txtdeposito3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtproduce
        '
        Me.txtproduce.BackColor = System.Drawing.Color.DarkGray
        Me.txtproduce.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txtproduce.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtproduce.ForeColor = System.Drawing.Color.White
        Me.txtproduce.Location = New System.Drawing.Point(335, 496)
        Me.txtproduce.Name = "txtproduce"
        Me.txtproduce.Size = New System.Drawing.Size(98, 25)
        Me.txtproduce.TabIndex = 473
        Me.txtproduce.Text = "0"
        Me.txtproduce.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Gainsboro
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(219, 433)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(113, 25)
        Me.Label26.TabIndex = 464
        Me.Label26.Text = "Deposito 3"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtapartadoe
        '
        Me.txtapartadoe.BackColor = System.Drawing.Color.DarkGray
        Me.txtapartadoe.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txtapartadoe.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtapartadoe.ForeColor = System.Drawing.Color.White
        Me.txtapartadoe.Location = New System.Drawing.Point(118, 496)
        Me.txtapartadoe.Name = "txtapartadoe"
        Me.txtapartadoe.Size = New System.Drawing.Size(98, 25)
        Me.txtapartadoe.TabIndex = 472
        Me.txtapartadoe.Text = "0"
        Me.txtapartadoe.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcomprometido
        '
        Me.txtcomprometido.BackColor = System.Drawing.Color.DarkGray
        Me.txtcomprometido.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txtcomprometido.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcomprometido.ForeColor = System.Drawing.Color.White
        Me.txtcomprometido.Location = New System.Drawing.Point(335, 470)
        Me.txtcomprometido.Name = "txtcomprometido"
        Me.txtcomprometido.Size = New System.Drawing.Size(98, 25)
        Me.txtcomprometido.TabIndex = 471
        Me.txtcomprometido.Text = "0"
        Me.txtcomprometido.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtsucursal
        '
        Me.txtsucursal.BackColor = System.Drawing.Color.DarkGray
        Me.txtsucursal.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txtsucursal.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsucursal.ForeColor = System.Drawing.Color.White
        Me.txtsucursal.Location = New System.Drawing.Point(118, 470)
        Me.txtsucursal.Name = "txtsucursal"
        Me.txtsucursal.Size = New System.Drawing.Size(98, 25)
        Me.txtsucursal.TabIndex = 470
        Me.txtsucursal.Text = "0"
        Me.txtsucursal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label67
        '
        Me.Label67.BackColor = System.Drawing.Color.Gainsboro
        Me.Label67.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.Gray
        Me.Label67.Location = New System.Drawing.Point(219, 496)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(113, 25)
        Me.Label67.TabIndex = 469
        Me.Label67.Text = "En Producción"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.Gainsboro
        Me.Label50.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.Gray
        Me.Label50.Location = New System.Drawing.Point(3, 470)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(113, 25)
        Me.Label50.TabIndex = 465
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txteiva1
        '
        Me.txteiva1.BackColor = System.Drawing.Color.DarkGray
        Me.txteiva1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txteiva1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txteiva1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txteiva1.Location = New System.Drawing.Point(494, 321)
        Me.txteiva1.Name = "txteiva1"
        Me.txteiva1.Size = New System.Drawing.Size(51, 51)
        Me.txteiva1.TabIndex = 453
        Me.txteiva1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnldicelo
        '
        Me.lnldicelo.AutoSize = True
        Me.lnldicelo.BackColor = System.Drawing.Color.Transparent
        Me.lnldicelo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnldicelo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lnldicelo.Location = New System.Drawing.Point(385, 286)
        Me.lnldicelo.Name = "lnldicelo"
        Me.lnldicelo.Size = New System.Drawing.Size(186, 13)
        Me.lnldicelo.TabIndex = 417
        Me.lnldicelo.Text = "(F2) Para Desbloquear % Ganancia"
        Me.lnldicelo.Visible = False
        '
        'txtprecio1
        '
        Me.txtprecio1.Location = New System.Drawing.Point(118, 321)
        Me.txtprecio1.MaxLength = 20
        Me.txtprecio1.Name = "txtprecio1"
        Me.txtprecio1.ReadOnly = True
        Me.txtprecio1.Size = New System.Drawing.Size(98, 25)
        Me.txtprecio1.TabIndex = 401
        Me.txtprecio1.Tag = "."
        Me.txtprecio1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Silver
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(3, 321)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(113, 25)
        Me.Label28.TabIndex = 411
        Me.Label28.Text = "Precio 1 (PVP)"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtprecio2
        '
        Me.txtprecio2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtprecio2.Location = New System.Drawing.Point(118, 347)
        Me.txtprecio2.MaxLength = 20
        Me.txtprecio2.Name = "txtprecio2"
        Me.txtprecio2.ReadOnly = True
        Me.txtprecio2.Size = New System.Drawing.Size(98, 25)
        Me.txtprecio2.TabIndex = 402
        Me.txtprecio2.Tag = "."
        Me.txtprecio2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label110
        '
        Me.Label110.BackColor = System.Drawing.Color.DimGray
        Me.Label110.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label110.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label110.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label110.Location = New System.Drawing.Point(118, 307)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(151, 13)
        Me.Label110.TabIndex = 452
        Me.Label110.Text = "Precio definido como principal"
        Me.Label110.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Gainsboro
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(3, 347)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(113, 25)
        Me.Label29.TabIndex = 412
        Me.Label29.Text = "Precio 2 (Mayor)"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label108
        '
        Me.Label108.BackColor = System.Drawing.Color.DimGray
        Me.Label108.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label108.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label108.Location = New System.Drawing.Point(271, 307)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(149, 13)
        Me.Label108.TabIndex = 450
        Me.Label108.Text = "Precio calculado al Cambio"
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label107
        '
        Me.Label107.BackColor = System.Drawing.Color.DimGray
        Me.Label107.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label107.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label107.Location = New System.Drawing.Point(494, 306)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(51, 14)
        Me.Label107.TabIndex = 449
        Me.Label107.Text = "% Impuesto"
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label106
        '
        Me.Label106.BackColor = System.Drawing.Color.DimGray
        Me.Label106.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label106.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label106.Location = New System.Drawing.Point(422, 306)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(70, 14)
        Me.Label106.TabIndex = 448
        Me.Label106.Text = "% Ganancia"
        Me.Label106.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label71
        '
        Me.Label71.BackColor = System.Drawing.Color.Silver
        Me.Label71.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label71.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.Color.Black
        Me.Label71.Location = New System.Drawing.Point(3, 280)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(113, 25)
        Me.Label71.TabIndex = 423
        Me.Label71.Text = "Equivalencia"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbmonedappal
        '
        Me.cmbmonedappal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmonedappal.Enabled = False
        Me.cmbmonedappal.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbmonedappal.FormattingEnabled = True
        Me.cmbmonedappal.Location = New System.Drawing.Point(118, 280)
        Me.cmbmonedappal.MaxLength = 5
        Me.cmbmonedappal.Name = "cmbmonedappal"
        Me.cmbmonedappal.Size = New System.Drawing.Size(251, 25)
        Me.cmbmonedappal.TabIndex = 424
        '
        'txtpr1
        '
        Me.txtpr1.Location = New System.Drawing.Point(422, 321)
        Me.txtpr1.MaxLength = 8
        Me.txtpr1.Name = "txtpr1"
        Me.txtpr1.ReadOnly = True
        Me.txtpr1.Size = New System.Drawing.Size(70, 25)
        Me.txtpr1.TabIndex = 405
        Me.txtpr1.Tag = "."
        Me.txtpr1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label73
        '
        Me.Label73.BackColor = System.Drawing.Color.Gray
        Me.Label73.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label73.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label73.Location = New System.Drawing.Point(219, 321)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(50, 25)
        Me.Label73.TabIndex = 425
        Me.Label73.Text = "Bs.$$$"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtpr2
        '
        Me.txtpr2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpr2.Location = New System.Drawing.Point(422, 347)
        Me.txtpr2.MaxLength = 8
        Me.txtpr2.Name = "txtpr2"
        Me.txtpr2.ReadOnly = True
        Me.txtpr2.Size = New System.Drawing.Size(70, 25)
        Me.txtpr2.TabIndex = 406
        Me.txtpr2.Tag = "."
        Me.txtpr2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label75
        '
        Me.Label75.BackColor = System.Drawing.Color.Gray
        Me.Label75.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label75.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label75.Location = New System.Drawing.Point(219, 347)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(50, 25)
        Me.Label75.TabIndex = 426
        Me.Label75.Text = "Bs.$$$"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpreciop1
        '
        Me.lblpreciop1.BackColor = System.Drawing.Color.DarkGray
        Me.lblpreciop1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblpreciop1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpreciop1.ForeColor = System.Drawing.Color.White
        Me.lblpreciop1.Location = New System.Drawing.Point(271, 321)
        Me.lblpreciop1.Name = "lblpreciop1"
        Me.lblpreciop1.Size = New System.Drawing.Size(98, 25)
        Me.lblpreciop1.TabIndex = 430
        Me.lblpreciop1.Text = "0"
        Me.lblpreciop1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpreciop2
        '
        Me.lblpreciop2.BackColor = System.Drawing.Color.DarkGray
        Me.lblpreciop2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblpreciop2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpreciop2.ForeColor = System.Drawing.Color.White
        Me.lblpreciop2.Location = New System.Drawing.Point(271, 347)
        Me.lblpreciop2.Name = "lblpreciop2"
        Me.lblpreciop2.Size = New System.Drawing.Size(98, 25)
        Me.lblpreciop2.TabIndex = 431
        Me.lblpreciop2.Text = "0"
        Me.lblpreciop2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label35.ForeColor = System.Drawing.Color.DarkRed
        Me.Label35.Location = New System.Drawing.Point(589, 280)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(148, 92)
        Me.Label35.TabIndex = 415
        Me.Label35.Text = "Formula de Precios de Venta: Costo + Ganancia + Iva"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label59
        '
        Me.Label59.BackColor = System.Drawing.Color.SteelBlue
        Me.Label59.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.White
        Me.Label59.Location = New System.Drawing.Point(446, 377)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(291, 25)
        Me.Label59.TabIndex = 418
        Me.Label59.Text = "Impresión de Comandas"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label96
        '
        Me.Label96.BackColor = System.Drawing.Color.SteelBlue
        Me.Label96.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.ForeColor = System.Drawing.Color.White
        Me.Label96.Location = New System.Drawing.Point(2, 377)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(431, 25)
        Me.Label96.TabIndex = 416
        Me.Label96.Text = "Existencias"
        Me.Label96.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label100
        '
        Me.Label100.BackColor = System.Drawing.Color.DarkGray
        Me.Label100.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label100.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label100.Location = New System.Drawing.Point(370, 321)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(50, 25)
        Me.Label100.TabIndex = 435
        Me.Label100.Text = "Bs.$$$"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label99
        '
        Me.Label99.BackColor = System.Drawing.Color.DarkGray
        Me.Label99.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label99.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label99.Location = New System.Drawing.Point(370, 347)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(50, 25)
        Me.Label99.TabIndex = 436
        Me.Label99.Text = "Bs.$$$"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Gray
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(688, 191)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 25)
        Me.Label2.TabIndex = 400
        Me.Label2.Text = "Bs.$$$"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblenfact
        '
        Me.lblenfact.BackColor = System.Drawing.Color.Gray
        Me.lblenfact.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblenfact.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblenfact.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblenfact.Location = New System.Drawing.Point(218, 190)
        Me.lblenfact.Name = "lblenfact"
        Me.lblenfact.Size = New System.Drawing.Size(50, 25)
        Me.lblenfact.TabIndex = 399
        Me.lblenfact.Text = "Bs.$$$"
        Me.lblenfact.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label90
        '
        Me.Label90.BackColor = System.Drawing.Color.Gainsboro
        Me.Label90.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label90.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.ForeColor = System.Drawing.Color.Black
        Me.Label90.Location = New System.Drawing.Point(3, 190)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(111, 25)
        Me.Label90.TabIndex = 398
        Me.Label90.Text = "Costo Factura"
        Me.Label90.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblelcostofull
        '
        Me.lblelcostofull.BackColor = System.Drawing.Color.DarkGray
        Me.lblelcostofull.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblelcostofull.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblelcostofull.ForeColor = System.Drawing.Color.White
        Me.lblelcostofull.Location = New System.Drawing.Point(550, 218)
        Me.lblelcostofull.Name = "lblelcostofull"
        Me.lblelcostofull.Size = New System.Drawing.Size(188, 25)
        Me.lblelcostofull.TabIndex = 397
        Me.lblelcostofull.Text = "0"
        Me.lblelcostofull.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtprcosto2
        '
        Me.txtprcosto2.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtprcosto2.Location = New System.Drawing.Point(494, 191)
        Me.txtprcosto2.MaxLength = 8
        Me.txtprcosto2.Name = "txtprcosto2"
        Me.txtprcosto2.ReadOnly = True
        Me.txtprcosto2.Size = New System.Drawing.Size(50, 25)
        Me.txtprcosto2.TabIndex = 396
        Me.txtprcosto2.Tag = "."
        Me.txtprcosto2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("Segoe UI Semilight", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(412, 191)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 25)
        Me.Label3.TabIndex = 393
        Me.Label3.Text = "% Indirectos"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblprcosto2
        '
        Me.lblprcosto2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblprcosto2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblprcosto2.ForeColor = System.Drawing.Color.White
        Me.lblprcosto2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblprcosto2.Location = New System.Drawing.Point(412, 218)
        Me.lblprcosto2.Name = "lblprcosto2"
        Me.lblprcosto2.Size = New System.Drawing.Size(132, 25)
        Me.lblprcosto2.TabIndex = 395
        Me.lblprcosto2.Text = "Precio xxx"
        Me.lblprcosto2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label33.Font = New System.Drawing.Font("Segoe UI Semilight", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.White
        Me.Label33.Location = New System.Drawing.Point(274, 190)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(80, 25)
        Me.Label33.TabIndex = 394
        Me.Label33.Text = "% Directos"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtprcosto1
        '
        Me.txtprcosto1.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtprcosto1.Location = New System.Drawing.Point(356, 190)
        Me.txtprcosto1.MaxLength = 8
        Me.txtprcosto1.Name = "txtprcosto1"
        Me.txtprcosto1.ReadOnly = True
        Me.txtprcosto1.Size = New System.Drawing.Size(50, 25)
        Me.txtprcosto1.TabIndex = 392
        Me.txtprcosto1.Tag = "."
        Me.txtprcosto1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblprcosto1
        '
        Me.lblprcosto1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblprcosto1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblprcosto1.ForeColor = System.Drawing.Color.White
        Me.lblprcosto1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblprcosto1.Location = New System.Drawing.Point(274, 218)
        Me.lblprcosto1.Name = "lblprcosto1"
        Me.lblprcosto1.Size = New System.Drawing.Size(132, 25)
        Me.lblprcosto1.TabIndex = 389
        Me.lblprcosto1.Text = "Precio xxx"
        Me.lblprcosto1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcostfact
        '
        Me.txtcostfact.Location = New System.Drawing.Point(116, 190)
        Me.txtcostfact.MaxLength = 15
        Me.txtcostfact.Name = "txtcostfact"
        Me.txtcostfact.ReadOnly = True
        Me.txtcostfact.Size = New System.Drawing.Size(98, 25)
        Me.txtcostfact.TabIndex = 388
        Me.txtcostfact.Tag = "."
        Me.txtcostfact.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DarkRed
        Me.Label13.Location = New System.Drawing.Point(3, 218)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(265, 31)
        Me.Label13.TabIndex = 387
        Me.Label13.Text = "Porcentaje" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "total"
        '
        'Label113
        '
        Me.Label113.BackColor = System.Drawing.Color.SteelBlue
        Me.Label113.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.ForeColor = System.Drawing.Color.White
        Me.Label113.Location = New System.Drawing.Point(3, 163)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(735, 25)
        Me.Label113.TabIndex = 391
        Me.Label113.Text = "Precio de Costo"
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Gainsboro
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(550, 191)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(137, 25)
        Me.Label11.TabIndex = 386
        Me.Label11.Text = "Precio de Costo Full"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label112
        '
        Me.Label112.BackColor = System.Drawing.Color.SteelBlue
        Me.Label112.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label112.ForeColor = System.Drawing.Color.White
        Me.Label112.Location = New System.Drawing.Point(2, 249)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(735, 25)
        Me.Label112.TabIndex = 390
        Me.Label112.Text = "Precios de Venta"
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Silver
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(446, 109)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(165, 25)
        Me.Label27.TabIndex = 381
        Me.Label27.Text = "Unidad Medida"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbuni
        '
        Me.cmbuni.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbuni.Enabled = False
        Me.cmbuni.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbuni.FormattingEnabled = True
        Me.cmbuni.Location = New System.Drawing.Point(614, 109)
        Me.cmbuni.MaxLength = 5
        Me.cmbuni.Name = "cmbuni"
        Me.cmbuni.Size = New System.Drawing.Size(123, 25)
        Me.cmbuni.TabIndex = 377
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Silver
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(446, 57)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(165, 25)
        Me.Label12.TabIndex = 380
        Me.Label12.Text = "IVA"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbiva
        '
        Me.cmbiva.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbiva.Enabled = False
        Me.cmbiva.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbiva.FormattingEnabled = True
        Me.cmbiva.Location = New System.Drawing.Point(614, 57)
        Me.cmbiva.MaxLength = 5
        Me.cmbiva.Name = "cmbiva"
        Me.cmbiva.Size = New System.Drawing.Size(123, 25)
        Me.cmbiva.TabIndex = 378
        '
        'txtagotado
        '
        Me.txtagotado.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtagotado.Location = New System.Drawing.Point(614, 135)
        Me.txtagotado.MaxLength = 5
        Me.txtagotado.Name = "txtagotado"
        Me.txtagotado.ReadOnly = True
        Me.txtagotado.Size = New System.Drawing.Size(123, 25)
        Me.txtagotado.TabIndex = 379
        Me.txtagotado.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmbtipoA
        '
        Me.cmbtipoA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtipoA.Enabled = False
        Me.cmbtipoA.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbtipoA.FormattingEnabled = True
        Me.cmbtipoA.Location = New System.Drawing.Point(614, 83)
        Me.cmbtipoA.MaxLength = 5
        Me.cmbtipoA.Name = "cmbtipoA"
        Me.cmbtipoA.Size = New System.Drawing.Size(123, 25)
        Me.cmbtipoA.TabIndex = 382
        '
        'Label61
        '
        Me.Label61.BackColor = System.Drawing.Color.SteelBlue
        Me.Label61.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.White
        Me.Label61.Location = New System.Drawing.Point(446, 31)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(291, 25)
        Me.Label61.TabIndex = 385
        Me.Label61.Text = "Características"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label87
        '
        Me.Label87.BackColor = System.Drawing.Color.Silver
        Me.Label87.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.ForeColor = System.Drawing.Color.Black
        Me.Label87.Location = New System.Drawing.Point(446, 83)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(165, 25)
        Me.Label87.TabIndex = 383
        Me.Label87.Text = "Tipo de Producto"
        Me.Label87.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Gainsboro
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(446, 135)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(165, 25)
        Me.Label32.TabIndex = 384
        Me.Label32.Text = "Considerar Agotado"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Gainsboro
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(3, 109)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 25)
        Me.Label4.TabIndex = 375
        Me.Label4.Text = "Proveedor"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Gainsboro
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(3, 135)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 25)
        Me.Label5.TabIndex = 376
        Me.Label5.Text = "Extras"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtiddep
        '
        Me.txtiddep.BackColor = System.Drawing.Color.DarkGray
        Me.txtiddep.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txtiddep.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.txtiddep.ForeColor = System.Drawing.Color.White
        Me.txtiddep.Location = New System.Drawing.Point(118, 29)
        Me.txtiddep.Name = "txtiddep"
        Me.txtiddep.Size = New System.Drawing.Size(39, 38)
        Me.txtiddep.TabIndex = 374
        Me.txtiddep.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtdepartamento
        '
        Me.txtdepartamento.BackColor = System.Drawing.Color.DarkGray
        Me.txtdepartamento.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txtdepartamento.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.txtdepartamento.ForeColor = System.Drawing.Color.White
        Me.txtdepartamento.Location = New System.Drawing.Point(160, 29)
        Me.txtdepartamento.Name = "txtdepartamento"
        Me.txtdepartamento.Size = New System.Drawing.Size(173, 79)
        Me.txtdepartamento.TabIndex = 373
        Me.txtdepartamento.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Silver
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(3, 3)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(113, 25)
        Me.Label19.TabIndex = 319
        Me.Label19.Text = "Descripción"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.Silver
        Me.Label49.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.Black
        Me.Label49.Location = New System.Drawing.Point(3, 29)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(113, 79)
        Me.Label49.TabIndex = 320
        Me.Label49.Text = "Departamento"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(14, 678)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(257, 15)
        Me.Label25.TabIndex = 312
        Me.Label25.Text = "Los Contornos Incluidos No Afectan los Precios"
        '
        'gcont2
        '
        Me.gcont2.Controls.Add(Me.txtcod2)
        Me.gcont2.Controls.Add(Me.Label58)
        Me.gcont2.Controls.Add(Me.txtacc2)
        Me.gcont2.Controls.Add(Me.cmbacc2)
        Me.gcont2.Controls.Add(Me.pbc2)
        Me.gcont2.Enabled = False
        Me.gcont2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gcont2.Location = New System.Drawing.Point(497, 551)
        Me.gcont2.Name = "gcont2"
        Me.gcont2.Size = New System.Drawing.Size(240, 124)
        Me.gcont2.TabIndex = 311
        Me.gcont2.TabStop = False
        Me.gcont2.Text = "Contorno 3"
        '
        'txtcod2
        '
        Me.txtcod2.AutoSize = True
        Me.txtcod2.BackColor = System.Drawing.Color.Transparent
        Me.txtcod2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcod2.Location = New System.Drawing.Point(221, 106)
        Me.txtcod2.Name = "txtcod2"
        Me.txtcod2.Size = New System.Drawing.Size(13, 15)
        Me.txtcod2.TabIndex = 309
        Me.txtcod2.Text = "0"
        Me.txtcod2.Visible = False
        '
        'Label58
        '
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.Gray
        Me.Label58.Location = New System.Drawing.Point(82, 49)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(152, 15)
        Me.Label58.TabIndex = 306
        Me.Label58.Text = "Codigo"
        '
        'txtacc2
        '
        Me.txtacc2.BackColor = System.Drawing.Color.Transparent
        Me.txtacc2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtacc2.Location = New System.Drawing.Point(82, 63)
        Me.txtacc2.Name = "txtacc2"
        Me.txtacc2.Size = New System.Drawing.Size(152, 51)
        Me.txtacc2.TabIndex = 305
        Me.txtacc2.Text = "Ubicación"
        '
        'cmbacc2
        '
        Me.cmbacc2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbacc2.FormattingEnabled = True
        Me.cmbacc2.Location = New System.Drawing.Point(9, 18)
        Me.cmbacc2.MaxLength = 1
        Me.cmbacc2.Name = "cmbacc2"
        Me.cmbacc2.Size = New System.Drawing.Size(225, 25)
        Me.cmbacc2.TabIndex = 292
        '
        'pbc2
        '
        Me.pbc2.BackColor = System.Drawing.Color.Transparent
        Me.pbc2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbc2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbc2.Location = New System.Drawing.Point(9, 49)
        Me.pbc2.Name = "pbc2"
        Me.pbc2.Size = New System.Drawing.Size(67, 65)
        Me.pbc2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbc2.TabIndex = 304
        Me.pbc2.TabStop = False
        '
        'gcont1
        '
        Me.gcont1.Controls.Add(Me.txtcod1)
        Me.gcont1.Controls.Add(Me.Label31)
        Me.gcont1.Controls.Add(Me.txtacc1)
        Me.gcont1.Controls.Add(Me.cmbacc1)
        Me.gcont1.Controls.Add(Me.pbc1)
        Me.gcont1.Enabled = False
        Me.gcont1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gcont1.Location = New System.Drawing.Point(254, 551)
        Me.gcont1.Name = "gcont1"
        Me.gcont1.Size = New System.Drawing.Size(240, 124)
        Me.gcont1.TabIndex = 310
        Me.gcont1.TabStop = False
        Me.gcont1.Text = "Contorno 2"
        '
        'txtcod1
        '
        Me.txtcod1.AutoSize = True
        Me.txtcod1.BackColor = System.Drawing.Color.Transparent
        Me.txtcod1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcod1.Location = New System.Drawing.Point(224, 106)
        Me.txtcod1.Name = "txtcod1"
        Me.txtcod1.Size = New System.Drawing.Size(13, 15)
        Me.txtcod1.TabIndex = 309
        Me.txtcod1.Text = "0"
        Me.txtcod1.Visible = False
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Gray
        Me.Label31.Location = New System.Drawing.Point(82, 49)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(152, 15)
        Me.Label31.TabIndex = 306
        Me.Label31.Text = "Codigo"
        '
        'txtacc1
        '
        Me.txtacc1.BackColor = System.Drawing.Color.Transparent
        Me.txtacc1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtacc1.Location = New System.Drawing.Point(82, 63)
        Me.txtacc1.Name = "txtacc1"
        Me.txtacc1.Size = New System.Drawing.Size(152, 51)
        Me.txtacc1.TabIndex = 305
        Me.txtacc1.Text = "Ubicación"
        '
        'cmbacc1
        '
        Me.cmbacc1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbacc1.FormattingEnabled = True
        Me.cmbacc1.Location = New System.Drawing.Point(9, 18)
        Me.cmbacc1.MaxLength = 1
        Me.cmbacc1.Name = "cmbacc1"
        Me.cmbacc1.Size = New System.Drawing.Size(225, 25)
        Me.cmbacc1.TabIndex = 292
        '
        'pbc1
        '
        Me.pbc1.BackColor = System.Drawing.Color.Transparent
        Me.pbc1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbc1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbc1.Location = New System.Drawing.Point(9, 49)
        Me.pbc1.Name = "pbc1"
        Me.pbc1.Size = New System.Drawing.Size(67, 65)
        Me.pbc1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbc1.TabIndex = 304
        Me.pbc1.TabStop = False
        '
        'gcont
        '
        Me.gcont.Controls.Add(Me.txtcod)
        Me.gcont.Controls.Add(Me.Label16)
        Me.gcont.Controls.Add(Me.txtacc)
        Me.gcont.Controls.Add(Me.cmbacc)
        Me.gcont.Controls.Add(Me.pbc)
        Me.gcont.Enabled = False
        Me.gcont.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gcont.Location = New System.Drawing.Point(8, 551)
        Me.gcont.Name = "gcont"
        Me.gcont.Size = New System.Drawing.Size(240, 124)
        Me.gcont.TabIndex = 305
        Me.gcont.TabStop = False
        Me.gcont.Text = "Contorno 1"
        '
        'txtcod
        '
        Me.txtcod.AutoSize = True
        Me.txtcod.BackColor = System.Drawing.Color.Transparent
        Me.txtcod.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcod.Location = New System.Drawing.Point(208, 106)
        Me.txtcod.Name = "txtcod"
        Me.txtcod.Size = New System.Drawing.Size(13, 15)
        Me.txtcod.TabIndex = 309
        Me.txtcod.Text = "0"
        Me.txtcod.Visible = False
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Gray
        Me.Label16.Location = New System.Drawing.Point(82, 49)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(152, 15)
        Me.Label16.TabIndex = 306
        Me.Label16.Text = "Codigo"
        '
        'txtacc
        '
        Me.txtacc.BackColor = System.Drawing.Color.Transparent
        Me.txtacc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtacc.Location = New System.Drawing.Point(82, 63)
        Me.txtacc.Name = "txtacc"
        Me.txtacc.Size = New System.Drawing.Size(152, 51)
        Me.txtacc.TabIndex = 305
        Me.txtacc.Text = "Ubicación"
        '
        'cmbacc
        '
        Me.cmbacc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbacc.FormattingEnabled = True
        Me.cmbacc.Location = New System.Drawing.Point(9, 18)
        Me.cmbacc.MaxLength = 1
        Me.cmbacc.Name = "cmbacc"
        Me.cmbacc.Size = New System.Drawing.Size(225, 25)
        Me.cmbacc.TabIndex = 292
        '
        'pbc
        '
        Me.pbc.BackColor = System.Drawing.Color.Transparent
        Me.pbc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbc.Location = New System.Drawing.Point(9, 49)
        Me.pbc.Name = "pbc"
        Me.pbc.Size = New System.Drawing.Size(67, 65)
        Me.pbc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbc.TabIndex = 304
        Me.pbc.TabStop = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.SteelBlue
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(2, 527)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(735, 21)
        Me.Label7.TabIndex = 300
        Me.Label7.Text = "Contornos Vinculados a Producto"
        '
        'cmbimpresion
        '
        Me.cmbimpresion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbimpresion.Enabled = False
        Me.cmbimpresion.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbimpresion.FormattingEnabled = True
        Me.cmbimpresion.Location = New System.Drawing.Point(578, 406)
        Me.cmbimpresion.MaxLength = 1
        Me.cmbimpresion.Name = "cmbimpresion"
        Me.cmbimpresion.Size = New System.Drawing.Size(159, 25)
        Me.cmbimpresion.TabIndex = 291
        '
        'pcategory
        '
        Me.pcategory.BackColor = System.Drawing.Color.Transparent
        Me.pcategory.Location = New System.Drawing.Point(335, 29)
        Me.pcategory.Name = "pcategory"
        Me.pcategory.Size = New System.Drawing.Size(79, 79)
        Me.pcategory.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pcategory.TabIndex = 288
        Me.pcategory.TabStop = False
        '
        'cmdprovee
        '
        Me.cmdprovee.Enabled = False
        Me.cmdprovee.Location = New System.Drawing.Point(378, 108)
        Me.cmdprovee.Name = "cmdprovee"
        Me.cmdprovee.Size = New System.Drawing.Size(37, 27)
        Me.cmdprovee.TabIndex = 6
        Me.cmdprovee.Text = "..."
        Me.cmdprovee.UseVisualStyleBackColor = True
        '
        'cmddepart
        '
        Me.cmddepart.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmddepart.Enabled = False
        Me.cmddepart.FlatAppearance.BorderSize = 0
        Me.cmddepart.Location = New System.Drawing.Point(117, 68)
        Me.cmddepart.Name = "cmddepart"
        Me.cmddepart.Size = New System.Drawing.Size(41, 40)
        Me.cmddepart.TabIndex = 3
        Me.cmddepart.Text = "..."
        Me.cmddepart.UseVisualStyleBackColor = True
        '
        'txtidprovee
        '
        Me.txtidprovee.Enabled = False
        Me.txtidprovee.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtidprovee.Location = New System.Drawing.Point(118, 109)
        Me.txtidprovee.MaxLength = 4
        Me.txtidprovee.Name = "txtidprovee"
        Me.txtidprovee.ReadOnly = True
        Me.txtidprovee.Size = New System.Drawing.Size(28, 25)
        Me.txtidprovee.TabIndex = 52
        Me.txtidprovee.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtextras
        '
        Me.txtextras.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtextras.Location = New System.Drawing.Point(118, 135)
        Me.txtextras.MaxLength = 100
        Me.txtextras.Name = "txtextras"
        Me.txtextras.ReadOnly = True
        Me.txtextras.Size = New System.Drawing.Size(296, 25)
        Me.txtextras.TabIndex = 8
        '
        'txtprovee
        '
        Me.txtprovee.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtprovee.Location = New System.Drawing.Point(147, 109)
        Me.txtprovee.MaxLength = 140
        Me.txtprovee.Name = "txtprovee"
        Me.txtprovee.ReadOnly = True
        Me.txtprovee.Size = New System.Drawing.Size(230, 25)
        Me.txtprovee.TabIndex = 9
        '
        'txtdescribe
        '
        Me.txtdescribe.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdescribe.Location = New System.Drawing.Point(118, 3)
        Me.txtdescribe.MaxLength = 199
        Me.txtdescribe.Name = "txtdescribe"
        Me.txtdescribe.ReadOnly = True
        Me.txtdescribe.Size = New System.Drawing.Size(620, 25)
        Me.txtdescribe.TabIndex = 2
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(766, 422)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Estadistica"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl2, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(760, 416)
        Me.TableLayoutPanel1.TabIndex = 113
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage3)
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Location = New System.Drawing.Point(3, 3)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(754, 410)
        Me.TabControl2.TabIndex = 1
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label68)
        Me.TabPage3.Controls.Add(Me.Label65)
        Me.TabPage3.Controls.Add(Me.lblcostoponderado)
        Me.TabPage3.Controls.Add(Me.Label23)
        Me.TabPage3.Controls.Add(Me.lbltrasladosR)
        Me.TabPage3.Controls.Add(Me.Label89)
        Me.TabPage3.Controls.Add(Me.Label88)
        Me.TabPage3.Controls.Add(Me.Label85)
        Me.TabPage3.Controls.Add(Me.lblpromingproduce)
        Me.TabPage3.Controls.Add(Me.Label45)
        Me.TabPage3.Controls.Add(Me.Label39)
        Me.TabPage3.Controls.Add(Me.Label42)
        Me.TabPage3.Controls.Add(Me.Label36)
        Me.TabPage3.Controls.Add(Me.Label84)
        Me.TabPage3.Controls.Add(Me.Label21)
        Me.TabPage3.Controls.Add(Me.lblpromcostcomp)
        Me.TabPage3.Controls.Add(Me.Label82)
        Me.TabPage3.Controls.Add(Me.Label72)
        Me.TabPage3.Controls.Add(Me.Label81)
        Me.TabPage3.Controls.Add(Me.Label80)
        Me.TabPage3.Controls.Add(Me.Label79)
        Me.TabPage3.Controls.Add(Me.Label78)
        Me.TabPage3.Controls.Add(Me.Label77)
        Me.TabPage3.Controls.Add(Me.Label74)
        Me.TabPage3.Controls.Add(Me.lblcostcomp)
        Me.TabPage3.Controls.Add(Me.lblcantcomp)
        Me.TabPage3.Controls.Add(Me.Label70)
        Me.TabPage3.Controls.Add(Me.lblcostoingproduce)
        Me.TabPage3.Controls.Add(Me.lblcantingproduce)
        Me.TabPage3.Controls.Add(Me.Label69)
        Me.TabPage3.Controls.Add(Me.lblpromproduce)
        Me.TabPage3.Controls.Add(Me.lblcostoproduce)
        Me.TabPage3.Controls.Add(Me.lblcantproduce)
        Me.TabPage3.Controls.Add(Me.lblhoyentratotal)
        Me.TabPage3.Controls.Add(Me.lblhoyentra)
        Me.TabPage3.Controls.Add(Me.Label18)
        Me.TabPage3.Controls.Add(Me.Label48)
        Me.TabPage3.Controls.Add(Me.Label43)
        Me.TabPage3.Controls.Add(Me.Label41)
        Me.TabPage3.Controls.Add(Me.lblhoytotal)
        Me.TabPage3.Controls.Add(Me.lblhoysale)
        Me.TabPage3.Controls.Add(Me.lbltrasladose)
        Me.TabPage3.Controls.Add(Me.lblcostorealvendido)
        Me.TabPage3.Controls.Add(Me.lblcostosalidas)
        Me.TabPage3.Controls.Add(Me.lblproajusta)
        Me.TabPage3.Controls.Add(Me.lblcostoajustado)
        Me.TabPage3.Controls.Add(Me.lblajustado)
        Me.TabPage3.Controls.Add(Me.lblprosalida)
        Me.TabPage3.Controls.Add(Me.lblsalidas)
        Me.TabPage3.Controls.Add(Me.lblpromentradas)
        Me.TabPage3.Controls.Add(Me.lblcostoentradas)
        Me.TabPage3.Controls.Add(Me.lblentradas)
        Me.TabPage3.Controls.Add(Me.lblprominvinicia)
        Me.TabPage3.Controls.Add(Me.lblcostoinicial)
        Me.TabPage3.Controls.Add(Me.lblinventinicial)
        Me.TabPage3.Controls.Add(Me.lblcostocopy)
        Me.TabPage3.Controls.Add(Me.Label22)
        Me.TabPage3.Controls.Add(Me.Label40)
        Me.TabPage3.Controls.Add(Me.Label47)
        Me.TabPage3.Controls.Add(Me.Label46)
        Me.TabPage3.Controls.Add(Me.Label52)
        Me.TabPage3.Controls.Add(Me.LinkLabel1)
        Me.TabPage3.Controls.Add(Me.lblutimafecha)
        Me.TabPage3.Location = New System.Drawing.Point(4, 26)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(746, 380)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "Movimiento de Producto"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label68
        '
        Me.Label68.BackColor = System.Drawing.Color.Gold
        Me.Label68.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.Color.Black
        Me.Label68.Location = New System.Drawing.Point(537, 216)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(198, 22)
        Me.Label68.TabIndex = 356
        Me.Label68.Text = "Costo ponderado"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label65
        '
        Me.Label65.BackColor = System.Drawing.Color.Silver
        Me.Label65.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.Black
        Me.Label65.Location = New System.Drawing.Point(593, 25)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(142, 22)
        Me.Label65.TabIndex = 355
        Me.Label65.Text = "Costo pondedarodo"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcostoponderado
        '
        Me.lblcostoponderado.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.lblcostoponderado.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcostoponderado.ForeColor = System.Drawing.Color.Blue
        Me.lblcostoponderado.Location = New System.Drawing.Point(593, 48)
        Me.lblcostoponderado.Name = "lblcostoponderado"
        Me.lblcostoponderado.Size = New System.Drawing.Size(142, 22)
        Me.lblcostoponderado.TabIndex = 308
        Me.lblcostoponderado.Text = "0"
        Me.lblcostoponderado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.FloralWhite
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(328, 242)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(134, 22)
        Me.Label23.TabIndex = 354
        Me.Label23.Text = "Recibidos"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltrasladosR
        '
        Me.lbltrasladosR.BackColor = System.Drawing.Color.Gray
        Me.lbltrasladosR.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltrasladosR.ForeColor = System.Drawing.Color.Gold
        Me.lbltrasladosR.Location = New System.Drawing.Point(466, 242)
        Me.lbltrasladosR.Name = "lbltrasladosR"
        Me.lbltrasladosR.Size = New System.Drawing.Size(60, 22)
        Me.lbltrasladosR.TabIndex = 353
        Me.lbltrasladosR.Text = "0"
        Me.lbltrasladosR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label89
        '
        Me.Label89.BackColor = System.Drawing.Color.FloralWhite
        Me.Label89.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.Location = New System.Drawing.Point(120, 242)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(134, 22)
        Me.Label89.TabIndex = 352
        Me.Label89.Text = "Enviados"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label88
        '
        Me.Label88.BackColor = System.Drawing.Color.FloralWhite
        Me.Label88.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.Location = New System.Drawing.Point(5, 242)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(113, 22)
        Me.Label88.TabIndex = 351
        Me.Label88.Text = "Traslados"
        Me.Label88.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label85
        '
        Me.Label85.BackColor = System.Drawing.Color.Silver
        Me.Label85.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.ForeColor = System.Drawing.Color.Black
        Me.Label85.Location = New System.Drawing.Point(329, 118)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(60, 22)
        Me.Label85.TabIndex = 350
        Me.Label85.Text = "Promedio"
        Me.Label85.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpromingproduce
        '
        Me.lblpromingproduce.BackColor = System.Drawing.Color.LightGray
        Me.lblpromingproduce.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpromingproduce.ForeColor = System.Drawing.Color.Blue
        Me.lblpromingproduce.Location = New System.Drawing.Point(390, 118)
        Me.lblpromingproduce.Name = "lblpromingproduce"
        Me.lblpromingproduce.Size = New System.Drawing.Size(136, 22)
        Me.lblpromingproduce.TabIndex = 349
        Me.lblpromingproduce.Text = "0"
        Me.lblpromingproduce.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.Gold
        Me.Label45.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(121, 216)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(220, 22)
        Me.Label45.TabIndex = 348
        Me.Label45.Text = "Costo ponderado"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Silver
        Me.Label39.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(456, 25)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(136, 22)
        Me.Label39.TabIndex = 347
        Me.Label39.Text = "Costo inicial"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.Silver
        Me.Label42.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(319, 25)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(136, 22)
        Me.Label42.TabIndex = 346
        Me.Label42.Text = "Promedio"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Silver
        Me.Label36.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(182, 25)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(136, 22)
        Me.Label36.TabIndex = 345
        Me.Label36.Text = "Totales"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label84
        '
        Me.Label84.BackColor = System.Drawing.Color.Silver
        Me.Label84.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.ForeColor = System.Drawing.Color.Black
        Me.Label84.Location = New System.Drawing.Point(121, 25)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(60, 22)
        Me.Label84.TabIndex = 344
        Me.Label84.Text = "Cantidad"
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Silver
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(121, 118)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(60, 22)
        Me.Label21.TabIndex = 343
        Me.Label21.Text = "Promedio"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpromcostcomp
        '
        Me.lblpromcostcomp.BackColor = System.Drawing.Color.LightGray
        Me.lblpromcostcomp.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpromcostcomp.ForeColor = System.Drawing.Color.Blue
        Me.lblpromcostcomp.Location = New System.Drawing.Point(182, 118)
        Me.lblpromcostcomp.Name = "lblpromcostcomp"
        Me.lblpromcostcomp.Size = New System.Drawing.Size(136, 22)
        Me.lblpromcostcomp.TabIndex = 342
        Me.lblpromcostcomp.Text = "0"
        Me.lblpromcostcomp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label82
        '
        Me.Label82.BackColor = System.Drawing.Color.Silver
        Me.Label82.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.Color.Black
        Me.Label82.Location = New System.Drawing.Point(537, 190)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(60, 22)
        Me.Label82.TabIndex = 341
        Me.Label82.Text = "Promedio"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label72
        '
        Me.Label72.BackColor = System.Drawing.Color.Gold
        Me.Label72.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.Location = New System.Drawing.Point(537, 145)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(197, 22)
        Me.Label72.TabIndex = 340
        Me.Label72.Text = "Por Ajustes"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label81
        '
        Me.Label81.BackColor = System.Drawing.Color.Silver
        Me.Label81.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.Color.Black
        Me.Label81.Location = New System.Drawing.Point(328, 190)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(60, 22)
        Me.Label81.TabIndex = 339
        Me.Label81.Text = "Promedio"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label80
        '
        Me.Label80.BackColor = System.Drawing.Color.Gold
        Me.Label80.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.Location = New System.Drawing.Point(328, 145)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(197, 22)
        Me.Label80.TabIndex = 338
        Me.Label80.Text = "Por producción"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label79
        '
        Me.Label79.BackColor = System.Drawing.Color.Gold
        Me.Label79.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.Location = New System.Drawing.Point(121, 145)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(197, 22)
        Me.Label79.TabIndex = 337
        Me.Label79.Text = "Por Ventas"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label78
        '
        Me.Label78.BackColor = System.Drawing.Color.Silver
        Me.Label78.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.Color.Black
        Me.Label78.Location = New System.Drawing.Point(121, 190)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(60, 22)
        Me.Label78.TabIndex = 336
        Me.Label78.Text = "Promedio"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label77
        '
        Me.Label77.BackColor = System.Drawing.Color.Silver
        Me.Label77.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.Color.Black
        Me.Label77.Location = New System.Drawing.Point(537, 118)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(60, 22)
        Me.Label77.TabIndex = 335
        Me.Label77.Text = "Promedio"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label74
        '
        Me.Label74.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Label74.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(537, 73)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(197, 22)
        Me.Label74.TabIndex = 334
        Me.Label74.Text = "Total Entradas"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcostcomp
        '
        Me.lblcostcomp.BackColor = System.Drawing.Color.LightGray
        Me.lblcostcomp.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcostcomp.ForeColor = System.Drawing.Color.Blue
        Me.lblcostcomp.Location = New System.Drawing.Point(182, 95)
        Me.lblcostcomp.Name = "lblcostcomp"
        Me.lblcostcomp.Size = New System.Drawing.Size(136, 22)
        Me.lblcostcomp.TabIndex = 333
        Me.lblcostcomp.Text = "0"
        Me.lblcostcomp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcantcomp
        '
        Me.lblcantcomp.BackColor = System.Drawing.Color.Gray
        Me.lblcantcomp.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcantcomp.ForeColor = System.Drawing.Color.Gold
        Me.lblcantcomp.Location = New System.Drawing.Point(121, 95)
        Me.lblcantcomp.Name = "lblcantcomp"
        Me.lblcantcomp.Size = New System.Drawing.Size(60, 22)
        Me.lblcantcomp.TabIndex = 332
        Me.lblcantcomp.Text = "0"
        Me.lblcantcomp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label70
        '
        Me.Label70.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Label70.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(329, 73)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(197, 22)
        Me.Label70.TabIndex = 331
        Me.Label70.Text = "Por producción"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcostoingproduce
        '
        Me.lblcostoingproduce.BackColor = System.Drawing.Color.LightGray
        Me.lblcostoingproduce.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcostoingproduce.ForeColor = System.Drawing.Color.Blue
        Me.lblcostoingproduce.Location = New System.Drawing.Point(390, 95)
        Me.lblcostoingproduce.Name = "lblcostoingproduce"
        Me.lblcostoingproduce.Size = New System.Drawing.Size(136, 22)
        Me.lblcostoingproduce.TabIndex = 330
        Me.lblcostoingproduce.Text = "0"
        Me.lblcostoingproduce.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcantingproduce
        '
        Me.lblcantingproduce.BackColor = System.Drawing.Color.Gray
        Me.lblcantingproduce.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcantingproduce.ForeColor = System.Drawing.Color.Gold
        Me.lblcantingproduce.Location = New System.Drawing.Point(329, 95)
        Me.lblcantingproduce.Name = "lblcantingproduce"
        Me.lblcantingproduce.Size = New System.Drawing.Size(60, 22)
        Me.lblcantingproduce.TabIndex = 329
        Me.lblcantingproduce.Text = "0"
        Me.lblcantingproduce.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label69
        '
        Me.Label69.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Label69.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(121, 73)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(197, 22)
        Me.Label69.TabIndex = 328
        Me.Label69.Text = "Por Compras o Ingreso Manual"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpromproduce
        '
        Me.lblpromproduce.BackColor = System.Drawing.Color.LightGray
        Me.lblpromproduce.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpromproduce.ForeColor = System.Drawing.Color.Blue
        Me.lblpromproduce.Location = New System.Drawing.Point(390, 190)
        Me.lblpromproduce.Name = "lblpromproduce"
        Me.lblpromproduce.Size = New System.Drawing.Size(136, 22)
        Me.lblpromproduce.TabIndex = 327
        Me.lblpromproduce.Text = "0"
        Me.lblpromproduce.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcostoproduce
        '
        Me.lblcostoproduce.BackColor = System.Drawing.Color.LightGray
        Me.lblcostoproduce.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcostoproduce.ForeColor = System.Drawing.Color.Blue
        Me.lblcostoproduce.Location = New System.Drawing.Point(390, 167)
        Me.lblcostoproduce.Name = "lblcostoproduce"
        Me.lblcostoproduce.Size = New System.Drawing.Size(136, 22)
        Me.lblcostoproduce.TabIndex = 326
        Me.lblcostoproduce.Text = "0"
        Me.lblcostoproduce.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcantproduce
        '
        Me.lblcantproduce.BackColor = System.Drawing.Color.Gray
        Me.lblcantproduce.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcantproduce.ForeColor = System.Drawing.Color.Gold
        Me.lblcantproduce.Location = New System.Drawing.Point(328, 167)
        Me.lblcantproduce.Name = "lblcantproduce"
        Me.lblcantproduce.Size = New System.Drawing.Size(61, 22)
        Me.lblcantproduce.TabIndex = 325
        Me.lblcantproduce.Text = "0"
        Me.lblcantproduce.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblhoyentratotal
        '
        Me.lblhoyentratotal.BackColor = System.Drawing.Color.Gainsboro
        Me.lblhoyentratotal.ForeColor = System.Drawing.Color.Blue
        Me.lblhoyentratotal.Location = New System.Drawing.Point(598, 291)
        Me.lblhoyentratotal.Name = "lblhoyentratotal"
        Me.lblhoyentratotal.Size = New System.Drawing.Size(136, 22)
        Me.lblhoyentratotal.TabIndex = 324
        Me.lblhoyentratotal.Text = "0"
        Me.lblhoyentratotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblhoyentra
        '
        Me.lblhoyentra.BackColor = System.Drawing.Color.Gray
        Me.lblhoyentra.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhoyentra.ForeColor = System.Drawing.Color.Yellow
        Me.lblhoyentra.Location = New System.Drawing.Point(537, 291)
        Me.lblhoyentra.Name = "lblhoyentra"
        Me.lblhoyentra.Size = New System.Drawing.Size(60, 22)
        Me.lblhoyentra.TabIndex = 323
        Me.lblhoyentra.Text = "0"
        Me.lblhoyentra.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(321, 291)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(214, 23)
        Me.Label18.TabIndex = 322
        Me.Label18.Text = "Reingreso por Devolución"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.DarkGray
        Me.Label48.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.White
        Me.Label48.Location = New System.Drawing.Point(3, 316)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(731, 21)
        Me.Label48.TabIndex = 321
        Me.Label48.Text = "Otras Informaciones"
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.DarkGray
        Me.Label43.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.White
        Me.Label43.Location = New System.Drawing.Point(4, 268)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(730, 21)
        Me.Label43.TabIndex = 320
        Me.Label43.Text = "Movimiento diario"
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.DarkGray
        Me.Label41.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.White
        Me.Label41.Location = New System.Drawing.Point(5, 3)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(730, 21)
        Me.Label41.TabIndex = 319
        Me.Label41.Text = "Movimiento Mensual"
        '
        'lblhoytotal
        '
        Me.lblhoytotal.BackColor = System.Drawing.Color.Gainsboro
        Me.lblhoytotal.ForeColor = System.Drawing.Color.Blue
        Me.lblhoytotal.Location = New System.Drawing.Point(181, 291)
        Me.lblhoytotal.Name = "lblhoytotal"
        Me.lblhoytotal.Size = New System.Drawing.Size(136, 22)
        Me.lblhoytotal.TabIndex = 317
        Me.lblhoytotal.Text = "0"
        Me.lblhoytotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblhoysale
        '
        Me.lblhoysale.BackColor = System.Drawing.Color.Gray
        Me.lblhoysale.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhoysale.ForeColor = System.Drawing.Color.Yellow
        Me.lblhoysale.Location = New System.Drawing.Point(120, 291)
        Me.lblhoysale.Name = "lblhoysale"
        Me.lblhoysale.Size = New System.Drawing.Size(60, 22)
        Me.lblhoysale.TabIndex = 316
        Me.lblhoysale.Text = "0"
        Me.lblhoysale.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbltrasladose
        '
        Me.lbltrasladose.BackColor = System.Drawing.Color.Gray
        Me.lbltrasladose.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltrasladose.ForeColor = System.Drawing.Color.Gold
        Me.lbltrasladose.Location = New System.Drawing.Point(257, 242)
        Me.lbltrasladose.Name = "lbltrasladose"
        Me.lbltrasladose.Size = New System.Drawing.Size(60, 22)
        Me.lbltrasladose.TabIndex = 315
        Me.lbltrasladose.Text = "0"
        Me.lbltrasladose.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblcostorealvendido
        '
        Me.lblcostorealvendido.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblcostorealvendido.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcostorealvendido.ForeColor = System.Drawing.Color.Lavender
        Me.lblcostorealvendido.Location = New System.Drawing.Point(343, 216)
        Me.lblcostorealvendido.Name = "lblcostorealvendido"
        Me.lblcostorealvendido.Size = New System.Drawing.Size(183, 22)
        Me.lblcostorealvendido.TabIndex = 314
        Me.lblcostorealvendido.Text = "0"
        Me.lblcostorealvendido.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcostosalidas
        '
        Me.lblcostosalidas.BackColor = System.Drawing.Color.LightGray
        Me.lblcostosalidas.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcostosalidas.ForeColor = System.Drawing.Color.Blue
        Me.lblcostosalidas.Location = New System.Drawing.Point(182, 167)
        Me.lblcostosalidas.Name = "lblcostosalidas"
        Me.lblcostosalidas.Size = New System.Drawing.Size(136, 22)
        Me.lblcostosalidas.TabIndex = 313
        Me.lblcostosalidas.Text = "0"
        Me.lblcostosalidas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblproajusta
        '
        Me.lblproajusta.BackColor = System.Drawing.Color.LightGray
        Me.lblproajusta.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblproajusta.ForeColor = System.Drawing.Color.Blue
        Me.lblproajusta.Location = New System.Drawing.Point(598, 190)
        Me.lblproajusta.Name = "lblproajusta"
        Me.lblproajusta.Size = New System.Drawing.Size(136, 22)
        Me.lblproajusta.TabIndex = 312
        Me.lblproajusta.Text = "0"
        Me.lblproajusta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcostoajustado
        '
        Me.lblcostoajustado.BackColor = System.Drawing.Color.LightGray
        Me.lblcostoajustado.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcostoajustado.ForeColor = System.Drawing.Color.Blue
        Me.lblcostoajustado.Location = New System.Drawing.Point(598, 167)
        Me.lblcostoajustado.Name = "lblcostoajustado"
        Me.lblcostoajustado.Size = New System.Drawing.Size(136, 22)
        Me.lblcostoajustado.TabIndex = 311
        Me.lblcostoajustado.Text = "0"
        Me.lblcostoajustado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblajustado
        '
        Me.lblajustado.BackColor = System.Drawing.Color.Gray
        Me.lblajustado.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblajustado.ForeColor = System.Drawing.Color.Gold
        Me.lblajustado.Location = New System.Drawing.Point(537, 167)
        Me.lblajustado.Name = "lblajustado"
        Me.lblajustado.Size = New System.Drawing.Size(60, 22)
        Me.lblajustado.TabIndex = 310
        Me.lblajustado.Text = "0"
        Me.lblajustado.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblprosalida
        '
        Me.lblprosalida.BackColor = System.Drawing.Color.LightGray
        Me.lblprosalida.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblprosalida.ForeColor = System.Drawing.Color.Blue
        Me.lblprosalida.Location = New System.Drawing.Point(182, 190)
        Me.lblprosalida.Name = "lblprosalida"
        Me.lblprosalida.Size = New System.Drawing.Size(136, 22)
        Me.lblprosalida.TabIndex = 309
        Me.lblprosalida.Text = "0"
        Me.lblprosalida.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblsalidas
        '
        Me.lblsalidas.BackColor = System.Drawing.Color.Gray
        Me.lblsalidas.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsalidas.ForeColor = System.Drawing.Color.Gold
        Me.lblsalidas.Location = New System.Drawing.Point(121, 167)
        Me.lblsalidas.Name = "lblsalidas"
        Me.lblsalidas.Size = New System.Drawing.Size(60, 22)
        Me.lblsalidas.TabIndex = 307
        Me.lblsalidas.Text = "0"
        Me.lblsalidas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblpromentradas
        '
        Me.lblpromentradas.BackColor = System.Drawing.Color.Silver
        Me.lblpromentradas.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpromentradas.ForeColor = System.Drawing.Color.White
        Me.lblpromentradas.Location = New System.Drawing.Point(599, 118)
        Me.lblpromentradas.Name = "lblpromentradas"
        Me.lblpromentradas.Size = New System.Drawing.Size(136, 22)
        Me.lblpromentradas.TabIndex = 306
        Me.lblpromentradas.Text = "0"
        Me.lblpromentradas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcostoentradas
        '
        Me.lblcostoentradas.BackColor = System.Drawing.Color.LightGray
        Me.lblcostoentradas.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcostoentradas.ForeColor = System.Drawing.Color.Blue
        Me.lblcostoentradas.Location = New System.Drawing.Point(599, 95)
        Me.lblcostoentradas.Name = "lblcostoentradas"
        Me.lblcostoentradas.Size = New System.Drawing.Size(136, 22)
        Me.lblcostoentradas.TabIndex = 305
        Me.lblcostoentradas.Text = "0"
        Me.lblcostoentradas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblentradas
        '
        Me.lblentradas.BackColor = System.Drawing.Color.Gray
        Me.lblentradas.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblentradas.ForeColor = System.Drawing.Color.Gold
        Me.lblentradas.Location = New System.Drawing.Point(537, 95)
        Me.lblentradas.Name = "lblentradas"
        Me.lblentradas.Size = New System.Drawing.Size(60, 22)
        Me.lblentradas.TabIndex = 304
        Me.lblentradas.Text = "0"
        Me.lblentradas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblprominvinicia
        '
        Me.lblprominvinicia.BackColor = System.Drawing.Color.LightGray
        Me.lblprominvinicia.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblprominvinicia.ForeColor = System.Drawing.Color.Blue
        Me.lblprominvinicia.Location = New System.Drawing.Point(319, 48)
        Me.lblprominvinicia.Name = "lblprominvinicia"
        Me.lblprominvinicia.Size = New System.Drawing.Size(136, 22)
        Me.lblprominvinicia.TabIndex = 303
        Me.lblprominvinicia.Text = "0"
        Me.lblprominvinicia.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcostoinicial
        '
        Me.lblcostoinicial.BackColor = System.Drawing.Color.LightGray
        Me.lblcostoinicial.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcostoinicial.ForeColor = System.Drawing.Color.Blue
        Me.lblcostoinicial.Location = New System.Drawing.Point(182, 48)
        Me.lblcostoinicial.Name = "lblcostoinicial"
        Me.lblcostoinicial.Size = New System.Drawing.Size(136, 22)
        Me.lblcostoinicial.TabIndex = 302
        Me.lblcostoinicial.Text = "0"
        Me.lblcostoinicial.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblinventinicial
        '
        Me.lblinventinicial.BackColor = System.Drawing.Color.Gray
        Me.lblinventinicial.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblinventinicial.ForeColor = System.Drawing.Color.Gold
        Me.lblinventinicial.Location = New System.Drawing.Point(121, 48)
        Me.lblinventinicial.Name = "lblinventinicial"
        Me.lblinventinicial.Size = New System.Drawing.Size(60, 22)
        Me.lblinventinicial.TabIndex = 301
        Me.lblinventinicial.Text = "0"
        Me.lblinventinicial.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblcostocopy
        '
        Me.lblcostocopy.BackColor = System.Drawing.Color.Gainsboro
        Me.lblcostocopy.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcostocopy.ForeColor = System.Drawing.Color.Blue
        Me.lblcostocopy.Location = New System.Drawing.Point(456, 48)
        Me.lblcostocopy.Name = "lblcostocopy"
        Me.lblcostocopy.Size = New System.Drawing.Size(136, 22)
        Me.lblcostocopy.TabIndex = 300
        Me.lblcostocopy.Text = "0"
        Me.lblcostocopy.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(15, 337)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(197, 20)
        Me.Label22.TabIndex = 299
        Me.Label22.Text = "Vendido por Ultima Vez el día"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.AntiqueWhite
        Me.Label40.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(5, 25)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(113, 44)
        Me.Label40.TabIndex = 295
        Me.Label40.Text = "Inventario Inicial"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.Gold
        Me.Label47.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(5, 291)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(113, 22)
        Me.Label47.TabIndex = 298
        Me.Label47.Text = "Salidas por Venta"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Label46.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(5, 73)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(113, 67)
        Me.Label46.TabIndex = 296
        Me.Label46.Text = "Entradas"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.Gold
        Me.Label52.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(5, 145)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(113, 93)
        Me.Label52.TabIndex = 297
        Me.Label52.Text = "Salidas"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LinkLabel1.Location = New System.Drawing.Point(335, 337)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(378, 20)
        Me.LinkLabel1.TabIndex = 256
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Ver Movimientos del producto Seleccionado (Año específico)"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblutimafecha
        '
        Me.lblutimafecha.ForeColor = System.Drawing.Color.Blue
        Me.lblutimafecha.Location = New System.Drawing.Point(218, 337)
        Me.lblutimafecha.Name = "lblutimafecha"
        Me.lblutimafecha.Size = New System.Drawing.Size(111, 23)
        Me.lblutimafecha.TabIndex = 142
        Me.lblutimafecha.Text = "Hoy"
        Me.lblutimafecha.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage4
        '
        Me.TabPage4.AutoScroll = True
        Me.TabPage4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TabPage4.Controls.Add(Me.lblcaption5)
        Me.TabPage4.Controls.Add(Me.llt5)
        Me.TabPage4.Controls.Add(Me.llp5)
        Me.TabPage4.Controls.Add(Me.lblcaption4)
        Me.TabPage4.Controls.Add(Me.llt4)
        Me.TabPage4.Controls.Add(Me.llp4)
        Me.TabPage4.Controls.Add(Me.lblcaption3)
        Me.TabPage4.Controls.Add(Me.llt3)
        Me.TabPage4.Controls.Add(Me.llp3)
        Me.TabPage4.Controls.Add(Me.lblcaption2)
        Me.TabPage4.Controls.Add(Me.llt2)
        Me.TabPage4.Controls.Add(Me.llp2)
        Me.TabPage4.Controls.Add(Me.Label54)
        Me.TabPage4.Controls.Add(Me.Label55)
        Me.TabPage4.Controls.Add(Me.lblcaption1)
        Me.TabPage4.Controls.Add(Me.llt1)
        Me.TabPage4.Controls.Add(Me.llp1)
        Me.TabPage4.Controls.Add(Me.lr5)
        Me.TabPage4.Controls.Add(Me.Label44)
        Me.TabPage4.Controls.Add(Me.LinkLabel6)
        Me.TabPage4.Controls.Add(Me.lblestructura)
        Me.TabPage4.Controls.Add(Me.LinkLabel5)
        Me.TabPage4.Controls.Add(Me.lr4)
        Me.TabPage4.Controls.Add(Me.LinkLabel4)
        Me.TabPage4.Controls.Add(Me.lr3)
        Me.TabPage4.Controls.Add(Me.lr2)
        Me.TabPage4.Controls.Add(Me.lr1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 26)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(746, 380)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "Precios y Costos"
        '
        'lblcaption5
        '
        Me.lblcaption5.BackColor = System.Drawing.Color.Transparent
        Me.lblcaption5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcaption5.Location = New System.Drawing.Point(333, 255)
        Me.lblcaption5.Name = "lblcaption5"
        Me.lblcaption5.Size = New System.Drawing.Size(189, 20)
        Me.lblcaption5.TabIndex = 251
        Me.lblcaption5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'llt5
        '
        Me.llt5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.llt5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llt5.ForeColor = System.Drawing.Color.Blue
        Me.llt5.Location = New System.Drawing.Point(616, 252)
        Me.llt5.Name = "llt5"
        Me.llt5.Size = New System.Drawing.Size(114, 23)
        Me.llt5.TabIndex = 250
        Me.llt5.Text = "0"
        Me.llt5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'llp5
        '
        Me.llp5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.llp5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llp5.ForeColor = System.Drawing.Color.DimGray
        Me.llp5.Location = New System.Drawing.Point(534, 252)
        Me.llp5.Name = "llp5"
        Me.llp5.Size = New System.Drawing.Size(76, 23)
        Me.llp5.TabIndex = 249
        Me.llp5.Text = "0"
        Me.llp5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblcaption4
        '
        Me.lblcaption4.BackColor = System.Drawing.Color.Transparent
        Me.lblcaption4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcaption4.Location = New System.Drawing.Point(333, 232)
        Me.lblcaption4.Name = "lblcaption4"
        Me.lblcaption4.Size = New System.Drawing.Size(189, 20)
        Me.lblcaption4.TabIndex = 248
        Me.lblcaption4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'llt4
        '
        Me.llt4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.llt4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llt4.ForeColor = System.Drawing.Color.Blue
        Me.llt4.Location = New System.Drawing.Point(616, 229)
        Me.llt4.Name = "llt4"
        Me.llt4.Size = New System.Drawing.Size(114, 23)
        Me.llt4.TabIndex = 247
        Me.llt4.Text = "0"
        Me.llt4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'llp4
        '
        Me.llp4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.llp4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llp4.ForeColor = System.Drawing.Color.DimGray
        Me.llp4.Location = New System.Drawing.Point(534, 229)
        Me.llp4.Name = "llp4"
        Me.llp4.Size = New System.Drawing.Size(76, 23)
        Me.llp4.TabIndex = 246
        Me.llp4.Text = "0"
        Me.llp4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblcaption3
        '
        Me.lblcaption3.BackColor = System.Drawing.Color.Transparent
        Me.lblcaption3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcaption3.Location = New System.Drawing.Point(333, 209)
        Me.lblcaption3.Name = "lblcaption3"
        Me.lblcaption3.Size = New System.Drawing.Size(189, 20)
        Me.lblcaption3.TabIndex = 245
        Me.lblcaption3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'llt3
        '
        Me.llt3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.llt3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llt3.ForeColor = System.Drawing.Color.Blue
        Me.llt3.Location = New System.Drawing.Point(616, 206)
        Me.llt3.Name = "llt3"
        Me.llt3.Size = New System.Drawing.Size(114, 23)
        Me.llt3.TabIndex = 244
        Me.llt3.Text = "0"
        Me.llt3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'llp3
        '
        Me.llp3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.llp3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llp3.ForeColor = System.Drawing.Color.DimGray
        Me.llp3.Location = New System.Drawing.Point(534, 206)
        Me.llp3.Name = "llp3"
        Me.llp3.Size = New System.Drawing.Size(76, 23)
        Me.llp3.TabIndex = 243
        Me.llp3.Text = "0"
        Me.llp3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblcaption2
        '
        Me.lblcaption2.BackColor = System.Drawing.Color.Transparent
        Me.lblcaption2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcaption2.Location = New System.Drawing.Point(333, 186)
        Me.lblcaption2.Name = "lblcaption2"
        Me.lblcaption2.Size = New System.Drawing.Size(189, 20)
        Me.lblcaption2.TabIndex = 242
        Me.lblcaption2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'llt2
        '
        Me.llt2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.llt2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llt2.ForeColor = System.Drawing.Color.Blue
        Me.llt2.Location = New System.Drawing.Point(616, 183)
        Me.llt2.Name = "llt2"
        Me.llt2.Size = New System.Drawing.Size(114, 23)
        Me.llt2.TabIndex = 241
        Me.llt2.Text = "0"
        Me.llt2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'llp2
        '
        Me.llp2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.llp2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llp2.ForeColor = System.Drawing.Color.DimGray
        Me.llp2.Location = New System.Drawing.Point(534, 183)
        Me.llp2.Name = "llp2"
        Me.llp2.Size = New System.Drawing.Size(76, 23)
        Me.llp2.TabIndex = 240
        Me.llp2.Text = "0"
        Me.llp2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(531, 166)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(79, 17)
        Me.Label54.TabIndex = 239
        Me.Label54.Text = "Porcentaje"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label55
        '
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(621, 166)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(109, 17)
        Me.Label55.TabIndex = 238
        Me.Label55.Text = "Totales"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcaption1
        '
        Me.lblcaption1.BackColor = System.Drawing.Color.Transparent
        Me.lblcaption1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcaption1.Location = New System.Drawing.Point(336, 288)
        Me.lblcaption1.Name = "lblcaption1"
        Me.lblcaption1.Size = New System.Drawing.Size(189, 20)
        Me.lblcaption1.TabIndex = 236
        Me.lblcaption1.Text = "Totales"
        Me.lblcaption1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'llt1
        '
        Me.llt1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.llt1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llt1.ForeColor = System.Drawing.Color.Blue
        Me.llt1.Location = New System.Drawing.Point(616, 285)
        Me.llt1.Name = "llt1"
        Me.llt1.Size = New System.Drawing.Size(114, 23)
        Me.llt1.TabIndex = 235
        Me.llt1.Text = "0"
        Me.llt1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'llp1
        '
        Me.llp1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.llp1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llp1.ForeColor = System.Drawing.Color.DimGray
        Me.llp1.Location = New System.Drawing.Point(534, 285)
        Me.llp1.Name = "llp1"
        Me.llp1.Size = New System.Drawing.Size(76, 23)
        Me.llp1.TabIndex = 234
        Me.llp1.Text = "0"
        Me.llp1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lr5
        '
        Me.lr5.BackColor = System.Drawing.SystemColors.HotTrack
        Me.lr5.ForeColor = System.Drawing.Color.White
        Me.lr5.Location = New System.Drawing.Point(531, 52)
        Me.lr5.Name = "lr5"
        Me.lr5.Size = New System.Drawing.Size(58, 110)
        Me.lr5.TabIndex = 233
        Me.lr5.Text = "5"
        Me.lr5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(325, 322)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(405, 29)
        Me.Label44.TabIndex = 77
        Me.Label44.Text = "¡Impuestos No Incluido!"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel6
        '
        Me.LinkLabel6.AutoSize = True
        Me.LinkLabel6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel6.Location = New System.Drawing.Point(11, 69)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(300, 17)
        Me.LinkLabel6.TabIndex = 229
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "Ver Estructura Porcentual sobre Precio de Venta 2"
        '
        'lblestructura
        '
        Me.lblestructura.BackColor = System.Drawing.Color.Transparent
        Me.lblestructura.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblestructura.Location = New System.Drawing.Point(330, 3)
        Me.lblestructura.Name = "lblestructura"
        Me.lblestructura.Size = New System.Drawing.Size(400, 31)
        Me.lblestructura.TabIndex = 228
        Me.lblestructura.Text = "Estructura de Precios"
        Me.lblestructura.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel5.Location = New System.Drawing.Point(11, 43)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(300, 17)
        Me.LinkLabel5.TabIndex = 227
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "Ver Estructura Porcentual sobre Precio de Venta 1"
        '
        'lr4
        '
        Me.lr4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lr4.ForeColor = System.Drawing.Color.White
        Me.lr4.Location = New System.Drawing.Point(465, 52)
        Me.lr4.Name = "lr4"
        Me.lr4.Size = New System.Drawing.Size(60, 110)
        Me.lr4.TabIndex = 226
        Me.lr4.Text = "4"
        Me.lr4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel4.Location = New System.Drawing.Point(11, 17)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(212, 17)
        Me.LinkLabel4.TabIndex = 225
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "Ver Estructura Porcentual de Costo"
        '
        'lr3
        '
        Me.lr3.BackColor = System.Drawing.Color.RosyBrown
        Me.lr3.ForeColor = System.Drawing.Color.White
        Me.lr3.Location = New System.Drawing.Point(400, 52)
        Me.lr3.Name = "lr3"
        Me.lr3.Size = New System.Drawing.Size(59, 110)
        Me.lr3.TabIndex = 224
        Me.lr3.Text = "3"
        Me.lr3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lr2
        '
        Me.lr2.BackColor = System.Drawing.Color.Orange
        Me.lr2.ForeColor = System.Drawing.Color.White
        Me.lr2.Location = New System.Drawing.Point(332, 52)
        Me.lr2.Name = "lr2"
        Me.lr2.Size = New System.Drawing.Size(61, 110)
        Me.lr2.TabIndex = 223
        Me.lr2.Text = "2"
        Me.lr2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lr1
        '
        Me.lr1.BackColor = System.Drawing.Color.White
        Me.lr1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lr1.Location = New System.Drawing.Point(330, 34)
        Me.lr1.Name = "lr1"
        Me.lr1.Size = New System.Drawing.Size(400, 132)
        Me.lr1.TabIndex = 222
        Me.lr1.Text = "1"
        Me.lr1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblcrearaqui
        '
        Me.lblcrearaqui.AutoSize = True
        Me.lblcrearaqui.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcrearaqui.ForeColor = System.Drawing.Color.Navy
        Me.lblcrearaqui.Location = New System.Drawing.Point(414, 9)
        Me.lblcrearaqui.Name = "lblcrearaqui"
        Me.lblcrearaqui.Size = New System.Drawing.Size(14, 13)
        Me.lblcrearaqui.TabIndex = 88
        Me.lblcrearaqui.Text = "0"
        Me.lblcrearaqui.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(358, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(39, 25)
        Me.Button1.TabIndex = 51
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = False
        '
        'txtcode
        '
        Me.txtcode.BackColor = System.Drawing.Color.SteelBlue
        Me.txtcode.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtcode.Font = New System.Drawing.Font("Segoe UI Semilight", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.txtcode.Location = New System.Drawing.Point(437, 2)
        Me.txtcode.MaxLength = 15
        Me.txtcode.Name = "txtcode"
        Me.txtcode.ReadOnly = True
        Me.txtcode.Size = New System.Drawing.Size(261, 26)
        Me.txtcode.TabIndex = 3
        Me.txtcode.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtsearch
        '
        Me.txtsearch.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsearch.Location = New System.Drawing.Point(162, 3)
        Me.txtsearch.MaxLength = 15
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.Size = New System.Drawing.Size(196, 25)
        Me.txtsearch.TabIndex = 0
        '
        'pbpicture
        '
        Me.pbpicture.BackColor = System.Drawing.Color.Transparent
        Me.pbpicture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbpicture.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbpicture.Location = New System.Drawing.Point(707, 59)
        Me.pbpicture.Name = "pbpicture"
        Me.pbpicture.Size = New System.Drawing.Size(67, 65)
        Me.pbpicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbpicture.TabIndex = 293
        Me.pbpicture.TabStop = False
        Me.tpl1.SetToolTip(Me.pbpicture, "Ver Imagen de Producto")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.button2, Me.ToolStripSeparator7, Me.ToolStripButton8, Me.btnrevisar, Me.ToolStripButton6, Me.ToolStripSeparator2, Me.cmdsalvar, Me.cmdcancel, Me.ToolStripSeparator3, Me.btninicia, Me.ToolStripButton3, Me.ToolStripButton4, Me.ToolStripButton5, Me.ToolStripButton7, Me.ToolStripSeparator5, Me.ToolStripButton1, Me.ToolStripSeparator6, Me.ToolStripButton2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(774, 39)
        Me.ToolStrip1.TabIndex = 210
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'button2
        '
        Me.button2.Image = Global.JalvaFen.My.Resources.Resources.page_white
        Me.button2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(36, 36)
        Me.button2.ToolTipText = "Crear Nuevo Producto"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Image = Global.JalvaFen.My.Resources.Resources.control_repeat
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton8.ToolTipText = "Actualiza el producto Actual"
        '
        'btnrevisar
        '
        Me.btnrevisar.Image = Global.JalvaFen.My.Resources.Resources.style_edit
        Me.btnrevisar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnrevisar.Name = "btnrevisar"
        Me.btnrevisar.Size = New System.Drawing.Size(36, 36)
        Me.btnrevisar.ToolTipText = "Editar Datos del Producro Seleccionado"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = Global.JalvaFen.My.Resources.Resources.delete1
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton6.ToolTipText = "Eliminar Producto"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'cmdsalvar
        '
        Me.cmdsalvar.Enabled = False
        Me.cmdsalvar.Image = Global.JalvaFen.My.Resources.Resources.disk
        Me.cmdsalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdsalvar.Name = "cmdsalvar"
        Me.cmdsalvar.Size = New System.Drawing.Size(92, 36)
        Me.cmdsalvar.Text = "&Guardar"
        Me.cmdsalvar.ToolTipText = "Guardar"
        '
        'cmdcancel
        '
        Me.cmdcancel.Enabled = False
        Me.cmdcancel.Image = Global.JalvaFen.My.Resources.Resources.diskcancel
        Me.cmdcancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdcancel.Name = "cmdcancel"
        Me.cmdcancel.Size = New System.Drawing.Size(94, 36)
        Me.cmdcancel.Text = "&Cancelar"
        Me.cmdcancel.ToolTipText = "Cancelar Creación e Edición"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'btninicia
        '
        Me.btninicia.Image = Global.JalvaFen.My.Resources.Resources.duplicar1
        Me.btninicia.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btninicia.Name = "btninicia"
        Me.btninicia.Size = New System.Drawing.Size(36, 36)
        Me.btninicia.ToolTipText = "Duplicar Datos del Producto"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = Global.JalvaFen.My.Resources.Resources.editcom
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton3.ToolTipText = "Editar Composición de Producto Compuesto"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = Global.JalvaFen.My.Resources.Resources.addinv
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton4.ToolTipText = "Entrada de Existencias Manuales"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = Global.JalvaFen.My.Resources.Resources.spellcheck
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton5.ToolTipText = "Cambiar Codigo de Producto"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Image = Global.JalvaFen.My.Resources.Resources.imagec
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton7.ToolTipText = "Agregar/ Cambiar Imagen a Producto"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = Global.JalvaFen.My.Resources.Resources.help
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.ToolTipText = "Ayuda sobre este modulo"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = Global.JalvaFen.My.Resources.Resources.door_out
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(69, 36)
        Me.ToolStripButton2.Text = "Salir"
        Me.ToolStripButton2.ToolTipText = "Cerrar esta Ventana"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.ToolStrip1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TabControl1, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 24)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 39.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(774, 527)
        Me.TableLayoutPanel2.TabIndex = 211
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.SteelBlue
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.txtsearch)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.txtcode)
        Me.Panel2.Controls.Add(Me.lblcrearaqui)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 42)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(768, 30)
        Me.Panel2.TabIndex = 211
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(15, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(141, 25)
        Me.Label1.TabIndex = 101
        Me.Label1.Text = "Buscar Codigo"
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label37.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label37.Location = New System.Drawing.Point(248, 98)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(453, 19)
        Me.Label37.TabIndex = 294
        Me.Label37.Text = "¡ Descripción de producto"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'invent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(774, 551)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.pbpicture)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(790, 590)
        Me.Name = "invent"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Inventario (productos)"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.gcont2.ResumeLayout(False)
        Me.gcont2.PerformLayout()
        CType(Me.pbc2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcont1.ResumeLayout(False)
        Me.gcont1.PerformLayout()
        CType(Me.pbc1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcont.ResumeLayout(False)
        Me.gcont.PerformLayout()
        CType(Me.pbc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcategory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.pbpicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
