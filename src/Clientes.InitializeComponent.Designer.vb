Partial Class Clientes
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuevoClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditarClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminarClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModificaciónAvanzadaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActualizarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClienteActualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AvisoDeCobroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadoDeClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoloDeudoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CrearHojaDeEnvioPostalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReferenciaComercialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AvanzadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuscarPorListadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CrearNotaDeDebitoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AumentarSaldoAFavorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DevoluciónDeSaldoAFavorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnviarCorreoAClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ValidarInformaciónAnteElFiscoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TodosLosClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnviarCorreoATodosLosClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarListadoDeClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdsalvar = New System.Windows.Forms.ToolStripButton()
        Me.cmdcancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtsearch = New System.Windows.Forms.TextBox()
        Me.lblinforma = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.tab2 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblidcl = New System.Windows.Forms.Label()
        Me.chkstatus = New System.Windows.Forms.CheckBox()
        Me.chkagente = New System.Windows.Forms.CheckBox()
        Me.chkfacturalibre = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbjuridica = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cmbidentifica = New System.Windows.Forms.ComboBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.cmbcontribuye = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtrif = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtnombre = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtdir = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txttel = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtemail = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtidgrupo = New System.Windows.Forms.TextBox()
        Me.txtgrupo = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtidvende = New System.Windows.Forms.TextBox()
        Me.txtvenden = New System.Windows.Forms.TextBox()
        Me.btnvende = New System.Windows.Forms.Button()
        Me.chkvendei = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtlimite = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtdeuda = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtafavor = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtobserva = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtrecordbs = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtultimabs = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtcompraf = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtdesdef = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txtfcredito = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.cmdpagar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdelimirafila = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.DBPago = New System.Windows.Forms.DataGridView()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnexporthis = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.dbpagohis = New System.Windows.Forms.DataGridView()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.lbldocstotal = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.lblpagadoinf = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.lblsaldoinf = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.cmbmoving = New System.Windows.Forms.ComboBox()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.date2 = New System.Windows.Forms.DateTimePicker()
        Me.cmdconsult = New System.Windows.Forms.Button()
        Me.cmdexport = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.lblerror = New System.Windows.Forms.Label()
        Me.dbg1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lf1 = New System.Windows.Forms.Label()
        Me.lg1 = New System.Windows.Forms.Label()
        Me.lf2 = New System.Windows.Forms.Label()
        Me.lg2 = New System.Windows.Forms.Label()
        Me.lf3 = New System.Windows.Forms.Label()
        Me.lg3 = New System.Windows.Forms.Label()
        Me.lf4 = New System.Windows.Forms.Label()
        Me.lg4 = New System.Windows.Forms.Label()
        Me.lf5 = New System.Windows.Forms.Label()
        Me.lg5 = New System.Windows.Forms.Label()
        Me.dbcontrolintegral = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.tab2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.DBPago, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        CType(Me.dbpagohis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel10.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dbg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.dbcontrolintegral, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.ImprimirToolStripMenuItem, Me.AvanzadosToolStripMenuItem})
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoClienteToolStripMenuItem, Me.EditarClienteToolStripMenuItem, Me.EliminarClienteToolStripMenuItem, Me.ModificaciónAvanzadaToolStripMenuItem, Me.ActualizarToolStripMenuItem, Me.ToolStripSeparator1, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
        '
        'NuevoClienteToolStripMenuItem
        '
        Me.NuevoClienteToolStripMenuItem.Image = My.Resources.Resources.add
        Me.NuevoClienteToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NuevoClienteToolStripMenuItem.Name = "NuevoClienteToolStripMenuItem"
        Me.NuevoClienteToolStripMenuItem.Text = "Nuevo Cliente"
        '
        'EditarClienteToolStripMenuItem
        '
        Me.EditarClienteToolStripMenuItem.Image = My.Resources.Resources.style_edit
        Me.EditarClienteToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EditarClienteToolStripMenuItem.Name = "EditarClienteToolStripMenuItem"
        Me.EditarClienteToolStripMenuItem.Text = "Editar Cliente"
        '
        'EliminarClienteToolStripMenuItem
        '
        Me.EliminarClienteToolStripMenuItem.Image = My.Resources.Resources.delete
        Me.EliminarClienteToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EliminarClienteToolStripMenuItem.Name = "EliminarClienteToolStripMenuItem"
        Me.EliminarClienteToolStripMenuItem.Text = "Eliminar Cliente"
        '
        'ModificaciónAvanzadaToolStripMenuItem
        '
        Me.ModificaciónAvanzadaToolStripMenuItem.Enabled = False
        Me.ModificaciónAvanzadaToolStripMenuItem.Name = "ModificaciónAvanzadaToolStripMenuItem"
        Me.ModificaciónAvanzadaToolStripMenuItem.Text = "Modificación Avanzada"
        '
        'ActualizarToolStripMenuItem
        '
        Me.ActualizarToolStripMenuItem.Image = My.Resources.Resources.table_refresh
        Me.ActualizarToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ActualizarToolStripMenuItem.Name = "ActualizarToolStripMenuItem"
        Me.ActualizarToolStripMenuItem.Text = "Actualizar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Image = My.Resources.Resources.door_out
        Me.SalirToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Text = "Salir"
        '
        'ImprimirToolStripMenuItem
        '
        Me.ImprimirToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClienteActualToolStripMenuItem, Me.AvisoDeCobroToolStripMenuItem, Me.ListadoDeClientesToolStripMenuItem, Me.SoloDeudoresToolStripMenuItem, Me.CrearHojaDeEnvioPostalToolStripMenuItem, Me.ReferenciaComercialToolStripMenuItem})
        Me.ImprimirToolStripMenuItem.Name = "ImprimirToolStripMenuItem"
        Me.ImprimirToolStripMenuItem.Text = "Imprimir"
        '
        'ClienteActualToolStripMenuItem
        '
        Me.ClienteActualToolStripMenuItem.Image = My.Resources.Resources.printer_empty
        Me.ClienteActualToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ClienteActualToolStripMenuItem.Name = "ClienteActualToolStripMenuItem"
        Me.ClienteActualToolStripMenuItem.Text = "Cliente Actual"
        '
        'AvisoDeCobroToolStripMenuItem
        '
        Me.AvisoDeCobroToolStripMenuItem.Name = "AvisoDeCobroToolStripMenuItem"
        Me.AvisoDeCobroToolStripMenuItem.Text = "Aviso de Cobro"
        '
        'ListadoDeClientesToolStripMenuItem
        '
        Me.ListadoDeClientesToolStripMenuItem.Name = "ListadoDeClientesToolStripMenuItem"
        Me.ListadoDeClientesToolStripMenuItem.Text = "Listado de Clientes"
        '
        'SoloDeudoresToolStripMenuItem
        '
        Me.SoloDeudoresToolStripMenuItem.Name = "SoloDeudoresToolStripMenuItem"
        Me.SoloDeudoresToolStripMenuItem.Text = "Listado Solo Deudores"
        '
        'CrearHojaDeEnvioPostalToolStripMenuItem
        '
        Me.CrearHojaDeEnvioPostalToolStripMenuItem.Name = "CrearHojaDeEnvioPostalToolStripMenuItem"
        Me.CrearHojaDeEnvioPostalToolStripMenuItem.Text = "Crear Hoja de Envio Postal"
        '
        'ReferenciaComercialToolStripMenuItem
        '
        Me.ReferenciaComercialToolStripMenuItem.Name = "ReferenciaComercialToolStripMenuItem"
        Me.ReferenciaComercialToolStripMenuItem.Text = "Referencia Comercial"
        '
        'AvanzadosToolStripMenuItem
        '
        Me.AvanzadosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BuscarPorListadosToolStripMenuItem, Me.CrearNotaDeDebitoToolStripMenuItem, Me.AumentarSaldoAFavorToolStripMenuItem, Me.DevoluciónDeSaldoAFavorToolStripMenuItem, Me.EnviarCorreoAClienteToolStripMenuItem, Me.ValidarInformaciónAnteElFiscoToolStripMenuItem, Me.TodosLosClientesToolStripMenuItem})
        Me.AvanzadosToolStripMenuItem.Name = "AvanzadosToolStripMenuItem"
        Me.AvanzadosToolStripMenuItem.Text = "Avanzados"
        '
        'BuscarPorListadosToolStripMenuItem
        '
        Me.BuscarPorListadosToolStripMenuItem.Image = My.Resources.Resources.buscar
        Me.BuscarPorListadosToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.BuscarPorListadosToolStripMenuItem.Name = "BuscarPorListadosToolStripMenuItem"
        Me.BuscarPorListadosToolStripMenuItem.Text = "Buscar por Listados"
        '
        'CrearNotaDeDebitoToolStripMenuItem
        '
        Me.CrearNotaDeDebitoToolStripMenuItem.Name = "CrearNotaDeDebitoToolStripMenuItem"
        Me.CrearNotaDeDebitoToolStripMenuItem.Text = "Crear Nota de Debito"
        '
        'AumentarSaldoAFavorToolStripMenuItem
        '
        Me.AumentarSaldoAFavorToolStripMenuItem.Image = My.Resources.Resources.coins_add
        Me.AumentarSaldoAFavorToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AumentarSaldoAFavorToolStripMenuItem.Name = "AumentarSaldoAFavorToolStripMenuItem"
        Me.AumentarSaldoAFavorToolStripMenuItem.Text = "Aumentar Saldo a Favor"
        '
        'DevoluciónDeSaldoAFavorToolStripMenuItem
        '
        Me.DevoluciónDeSaldoAFavorToolStripMenuItem.Image = My.Resources.Resources.coins_delete
        Me.DevoluciónDeSaldoAFavorToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DevoluciónDeSaldoAFavorToolStripMenuItem.Name = "DevoluciónDeSaldoAFavorToolStripMenuItem"
        Me.DevoluciónDeSaldoAFavorToolStripMenuItem.Text = "Devolución de Saldo a Favor"
        '
        'EnviarCorreoAClienteToolStripMenuItem
        '
        Me.EnviarCorreoAClienteToolStripMenuItem.Image = My.Resources.Resources.email_attach
        Me.EnviarCorreoAClienteToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EnviarCorreoAClienteToolStripMenuItem.Name = "EnviarCorreoAClienteToolStripMenuItem"
        Me.EnviarCorreoAClienteToolStripMenuItem.Text = "Enviar Correo a Cliente"
        '
        'ValidarInformaciónAnteElFiscoToolStripMenuItem
        '
        Me.ValidarInformaciónAnteElFiscoToolStripMenuItem.Name = "ValidarInformaciónAnteElFiscoToolStripMenuItem"
        Me.ValidarInformaciónAnteElFiscoToolStripMenuItem.Text = "Validar Información ante el Fisco"
        Me.ValidarInformaciónAnteElFiscoToolStripMenuItem.Visible = False
        '
        'TodosLosClientesToolStripMenuItem
        '
        Me.TodosLosClientesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnviarCorreoATodosLosClientesToolStripMenuItem, Me.ExportarListadoDeClientesToolStripMenuItem})
        Me.TodosLosClientesToolStripMenuItem.Name = "TodosLosClientesToolStripMenuItem"
        Me.TodosLosClientesToolStripMenuItem.Text = "Todos los Clientes"
        '
        'EnviarCorreoATodosLosClientesToolStripMenuItem
        '
        Me.EnviarCorreoATodosLosClientesToolStripMenuItem.Name = "EnviarCorreoATodosLosClientesToolStripMenuItem"
        Me.EnviarCorreoATodosLosClientesToolStripMenuItem.Text = "Enviar Correo a Todos los Clientes"
        '
        'ExportarListadoDeClientesToolStripMenuItem
        '
        Me.ExportarListadoDeClientesToolStripMenuItem.Name = "ExportarListadoDeClientesToolStripMenuItem"
        Me.ExportarListadoDeClientesToolStripMenuItem.Text = "Exportar Listado de Clientes"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripSeparator2, Me.cmdsalvar, Me.cmdcancel, Me.ToolStripSeparator4, Me.ToolStripButton4, Me.ToolStripButton9, Me.ToolStripSeparator3, Me.ToolStripButton6, Me.ToolStripButton7, Me.ToolStripButton8, Me.ToolStripButton5, Me.ToolStripSeparator5})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.add
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Text = "Nuevo"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.style_edit
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Text = "Editar"
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = My.Resources.Resources.delete
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Text = "Eliminar"
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'cmdsalvar
        '
        Me.cmdsalvar.Enabled = False
        Me.cmdsalvar.Image = My.Resources.Resources.disk
        Me.cmdsalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdsalvar.Name = "cmdsalvar"
        Me.cmdsalvar.Text = "Guardar"
        Me.cmdsalvar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdcancel
        '
        Me.cmdcancel.Enabled = False
        Me.cmdcancel.Image = My.Resources.Resources.diskcancel
        Me.cmdcancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdcancel.Name = "cmdcancel"
        Me.cmdcancel.Text = "Cancelar"
        Me.cmdcancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = My.Resources.Resources.buscar
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Text = "Buscar"
        Me.ToolStripButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton4.ToolTipText = "Buscar por Listados"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.Image = My.Resources.Resources.table_refresh
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Text = "Actualizar"
        Me.ToolStripButton9.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = My.Resources.Resources.printer_empty
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Text = "Imprimir"
        Me.ToolStripButton6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton6.ToolTipText = "Imprimir Cliente Actual"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Image = My.Resources.Resources.email_attach
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Text = "Correo"
        Me.ToolStripButton7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton7.ToolTipText = "Enviar Correo a Cliente"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Image = My.Resources.Resources.page_white
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Text = "N. Débito"
        Me.ToolStripButton8.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton8.ToolTipText = "Crear Nota de Débito"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = My.Resources.Resources.coins_delete
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Text = "Devolver Saldo"
        Me.ToolStripButton5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton5.ToolTipText = "Devolución de Saldo a Favor"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(1000, 34)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblinforma)
        Me.Panel2.Controls.Add(Me.txtsearch)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Name = "Panel2"
        Me.Panel2.TabIndex = 0
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.White
        Me.Label22.Location = New System.Drawing.Point(4, 3)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(124, 22)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Buscar Cliente"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(134, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(94, 22)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Por RIF"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtsearch
        '
        Me.txtsearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsearch.Location = New System.Drawing.Point(233, 3)
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.Size = New System.Drawing.Size(194, 20)
        Me.txtsearch.TabIndex = 2
        '
        'lblinforma
        '
        Me.lblinforma.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblinforma.ForeColor = System.Drawing.Color.Yellow
        Me.lblinforma.Location = New System.Drawing.Point(444, 3)
        Me.lblinforma.Name = "lblinforma"
        Me.lblinforma.Size = New System.Drawing.Size(394, 22)
        Me.lblinforma.TabIndex = 3
        Me.lblinforma.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripProgressBar1})
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        '
        'tab2
        '
        Me.tab2.Controls.Add(Me.TabPage3)
        Me.tab2.Controls.Add(Me.TabPage5)
        Me.tab2.Controls.Add(Me.TabPage4)
        Me.tab2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tab2.Name = "tab2"
        Me.tab2.TabIndex = 1
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "Datos del Cliente"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label113, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Label113
        '
        Me.Label113.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label113.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.ForeColor = System.Drawing.Color.White
        Me.Label113.Name = "Label113"
        Me.Label113.TabIndex = 0
        Me.Label113.Text = "Datos del Cliente"
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtfcredito)
        Me.Panel1.Controls.Add(Me.Label54)
        Me.Panel1.Controls.Add(Me.txtdesdef)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.txtcompraf)
        Me.Panel1.Controls.Add(Me.Label50)
        Me.Panel1.Controls.Add(Me.txtultimabs)
        Me.Panel1.Controls.Add(Me.Label49)
        Me.Panel1.Controls.Add(Me.txtrecordbs)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.txtobserva)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.txtafavor)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.txtdeuda)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.txtlimite)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.chkvendei)
        Me.Panel1.Controls.Add(Me.btnvende)
        Me.Panel1.Controls.Add(Me.txtvenden)
        Me.Panel1.Controls.Add(Me.txtidvende)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.txtgrupo)
        Me.Panel1.Controls.Add(Me.txtidgrupo)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.txtemail)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.txttel)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtdir)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtnombre)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtrif)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.cmbcontribuye)
        Me.Panel1.Controls.Add(Me.Label47)
        Me.Panel1.Controls.Add(Me.cmbidentifica)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.cmbjuridica)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.chkfacturalibre)
        Me.Panel1.Controls.Add(Me.chkagente)
        Me.Panel1.Controls.Add(Me.chkstatus)
        Me.Panel1.Controls.Add(Me.lblidcl)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.AutoScroll = True
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Name = "Panel1"
        Me.Panel1.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(6, 6)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(112, 24)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "ID Cliente"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblidcl
        '
        Me.lblidcl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblidcl.Location = New System.Drawing.Point(124, 6)
        Me.lblidcl.Name = "lblidcl"
        Me.lblidcl.Size = New System.Drawing.Size(88, 24)
        Me.lblidcl.TabIndex = 1
        Me.lblidcl.Text = "0"
        Me.lblidcl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkstatus
        '
        Me.chkstatus.Location = New System.Drawing.Point(242, 6)
        Me.chkstatus.Name = "chkstatus"
        Me.chkstatus.Size = New System.Drawing.Size(112, 24)
        Me.chkstatus.TabIndex = 2
        Me.chkstatus.Text = "Activo"
        Me.chkstatus.UseVisualStyleBackColor = True
        '
        'chkagente
        '
        Me.chkagente.Location = New System.Drawing.Point(360, 6)
        Me.chkagente.Name = "chkagente"
        Me.chkagente.Size = New System.Drawing.Size(182, 24)
        Me.chkagente.TabIndex = 3
        Me.chkagente.Text = "Agente de Retención"
        Me.chkagente.UseVisualStyleBackColor = True
        '
        'chkfacturalibre
        '
        Me.chkfacturalibre.Location = New System.Drawing.Point(548, 6)
        Me.chkfacturalibre.Name = "chkfacturalibre"
        Me.chkfacturalibre.Size = New System.Drawing.Size(206, 24)
        Me.chkfacturalibre.TabIndex = 4
        Me.chkfacturalibre.Text = "Factura en Forma Libre"
        Me.chkfacturalibre.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 24)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Tipo de Persona"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbjuridica
        '
        Me.cmbjuridica.Location = New System.Drawing.Point(124, 34)
        Me.cmbjuridica.Name = "cmbjuridica"
        Me.cmbjuridica.Size = New System.Drawing.Size(171, 20)
        Me.cmbjuridica.TabIndex = 6
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(301, 34)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(112, 24)
        Me.Label23.TabIndex = 7
        Me.Label23.Text = "Identificación"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbidentifica
        '
        Me.cmbidentifica.Location = New System.Drawing.Point(419, 34)
        Me.cmbidentifica.Name = "cmbidentifica"
        Me.cmbidentifica.Size = New System.Drawing.Size(171, 20)
        Me.cmbidentifica.TabIndex = 8
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(596, 34)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(112, 24)
        Me.Label47.TabIndex = 9
        Me.Label47.Text = "Contribuyente"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbcontribuye
        '
        Me.cmbcontribuye.Location = New System.Drawing.Point(714, 34)
        Me.cmbcontribuye.Name = "cmbcontribuye"
        Me.cmbcontribuye.Size = New System.Drawing.Size(206, 20)
        Me.cmbcontribuye.TabIndex = 10
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 24)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "RIF / Cédula"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtrif
        '
        Me.txtrif.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtrif.Location = New System.Drawing.Point(124, 62)
        Me.txtrif.Name = "txtrif"
        Me.txtrif.Size = New System.Drawing.Size(171, 20)
        Me.txtrif.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(301, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 24)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Nombre"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtnombre
        '
        Me.txtnombre.Location = New System.Drawing.Point(419, 62)
        Me.txtnombre.Name = "txtnombre"
        Me.txtnombre.Size = New System.Drawing.Size(501, 20)
        Me.txtnombre.TabIndex = 14
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(6, 90)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 24)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Dirección"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdir
        '
        Me.txtdir.Location = New System.Drawing.Point(124, 90)
        Me.txtdir.Name = "txtdir"
        Me.txtdir.Size = New System.Drawing.Size(796, 20)
        Me.txtdir.TabIndex = 16
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(6, 118)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 24)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Teléfono"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txttel
        '
        Me.txttel.Location = New System.Drawing.Point(124, 118)
        Me.txttel.Name = "txttel"
        Me.txttel.Size = New System.Drawing.Size(171, 20)
        Me.txttel.TabIndex = 18
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(301, 118)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(112, 24)
        Me.Label16.TabIndex = 19
        Me.Label16.Text = "Correo"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtemail
        '
        Me.txtemail.Location = New System.Drawing.Point(419, 118)
        Me.txtemail.Name = "txtemail"
        Me.txtemail.Size = New System.Drawing.Size(501, 20)
        Me.txtemail.TabIndex = 20
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(6, 146)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(112, 24)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "Grupo"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtidgrupo
        '
        Me.txtidgrupo.Location = New System.Drawing.Point(124, 146)
        Me.txtidgrupo.Name = "txtidgrupo"
        Me.txtidgrupo.ReadOnly = True
        Me.txtidgrupo.Size = New System.Drawing.Size(53, 20)
        Me.txtidgrupo.TabIndex = 22
        '
        'txtgrupo
        '
        Me.txtgrupo.Location = New System.Drawing.Point(183, 146)
        Me.txtgrupo.Name = "txtgrupo"
        Me.txtgrupo.ReadOnly = True
        Me.txtgrupo.Size = New System.Drawing.Size(230, 20)
        Me.txtgrupo.TabIndex = 23
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(419, 146)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(41, 24)
        Me.Button1.TabIndex = 24
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(6, 174)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(112, 24)
        Me.Label9.TabIndex = 25
        Me.Label9.Text = "Vendedor"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtidvende
        '
        Me.txtidvende.Location = New System.Drawing.Point(124, 174)
        Me.txtidvende.Name = "txtidvende"
        Me.txtidvende.ReadOnly = True
        Me.txtidvende.Size = New System.Drawing.Size(53, 20)
        Me.txtidvende.TabIndex = 26
        '
        'txtvenden
        '
        Me.txtvenden.Location = New System.Drawing.Point(183, 174)
        Me.txtvenden.Name = "txtvenden"
        Me.txtvenden.ReadOnly = True
        Me.txtvenden.Size = New System.Drawing.Size(230, 20)
        Me.txtvenden.TabIndex = 27
        '
        'btnvende
        '
        Me.btnvende.Enabled = False
        Me.btnvende.Location = New System.Drawing.Point(419, 174)
        Me.btnvende.Name = "btnvende"
        Me.btnvende.Size = New System.Drawing.Size(41, 24)
        Me.btnvende.TabIndex = 28
        Me.btnvende.Text = "..."
        Me.btnvende.UseVisualStyleBackColor = True
        '
        'chkvendei
        '
        Me.chkvendei.Location = New System.Drawing.Point(478, 174)
        Me.chkvendei.Name = "chkvendei"
        Me.chkvendei.Size = New System.Drawing.Size(171, 24)
        Me.chkvendei.TabIndex = 29
        Me.chkvendei.Text = "Vendedor Fijo"
        Me.chkvendei.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(6, 202)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(112, 24)
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "Limite de Crédito"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtlimite
        '
        Me.txtlimite.Location = New System.Drawing.Point(124, 202)
        Me.txtlimite.Name = "txtlimite"
        Me.txtlimite.Size = New System.Drawing.Size(112, 20)
        Me.txtlimite.TabIndex = 31
        Me.txtlimite.Text = "0"
        Me.txtlimite.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(242, 202)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(147, 24)
        Me.Label24.TabIndex = 32
        Me.Label24.Text = "Deuda Creditos"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdeuda
        '
        Me.txtdeuda.Location = New System.Drawing.Point(395, 202)
        Me.txtdeuda.Name = "txtdeuda"
        Me.txtdeuda.ReadOnly = True
        Me.txtdeuda.Size = New System.Drawing.Size(112, 20)
        Me.txtdeuda.TabIndex = 33
        Me.txtdeuda.Text = "0"
        Me.txtdeuda.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(513, 202)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(135, 24)
        Me.Label15.TabIndex = 34
        Me.Label15.Text = "Saldo a Favor"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtafavor
        '
        Me.txtafavor.Location = New System.Drawing.Point(655, 202)
        Me.txtafavor.Name = "txtafavor"
        Me.txtafavor.ReadOnly = True
        Me.txtafavor.Size = New System.Drawing.Size(112, 20)
        Me.txtafavor.TabIndex = 35
        Me.txtafavor.Text = "0"
        Me.txtafavor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(6, 230)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(112, 24)
        Me.Label17.TabIndex = 36
        Me.Label17.Text = "Observaciones"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtobserva
        '
        Me.txtobserva.Location = New System.Drawing.Point(124, 230)
        Me.txtobserva.Multiline = True
        Me.txtobserva.Name = "txtobserva"
        Me.txtobserva.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtobserva.Size = New System.Drawing.Size(796, 52)
        Me.txtobserva.TabIndex = 37
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(6, 286)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(112, 24)
        Me.Label14.TabIndex = 38
        Me.Label14.Text = "Total Comprado"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtrecordbs
        '
        Me.txtrecordbs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtrecordbs.Location = New System.Drawing.Point(124, 286)
        Me.txtrecordbs.Name = "txtrecordbs"
        Me.txtrecordbs.Size = New System.Drawing.Size(112, 24)
        Me.txtrecordbs.TabIndex = 39
        Me.txtrecordbs.Text = "0"
        Me.txtrecordbs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(242, 286)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(112, 24)
        Me.Label49.TabIndex = 40
        Me.Label49.Text = "Última Compra"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtultimabs
        '
        Me.txtultimabs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtultimabs.Location = New System.Drawing.Point(360, 286)
        Me.txtultimabs.Name = "txtultimabs"
        Me.txtultimabs.Size = New System.Drawing.Size(112, 24)
        Me.txtultimabs.TabIndex = 41
        Me.txtultimabs.Text = "0"
        Me.txtultimabs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(478, 286)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(135, 24)
        Me.Label50.TabIndex = 42
        Me.Label50.Text = "Fecha Últ. Compra"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcompraf
        '
        Me.txtcompraf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtcompraf.Location = New System.Drawing.Point(619, 286)
        Me.txtcompraf.Name = "txtcompraf"
        Me.txtcompraf.Size = New System.Drawing.Size(112, 24)
        Me.txtcompraf.TabIndex = 43
        Me.txtcompraf.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(6, 314)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(112, 24)
        Me.Label13.TabIndex = 44
        Me.Label13.Text = "Cliente Desde"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdesdef
        '
        Me.txtdesdef.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtdesdef.Location = New System.Drawing.Point(124, 314)
        Me.txtdesdef.Name = "txtdesdef"
        Me.txtdesdef.Size = New System.Drawing.Size(112, 24)
        Me.txtdesdef.TabIndex = 45
        Me.txtdesdef.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label54
        '
        Me.Label54.Location = New System.Drawing.Point(242, 314)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(112, 24)
        Me.Label54.TabIndex = 46
        Me.Label54.Text = "Fecha de Pago"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtfcredito
        '
        Me.txtfcredito.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtfcredito.Location = New System.Drawing.Point(360, 314)
        Me.txtfcredito.Name = "txtfcredito"
        Me.txtfcredito.Size = New System.Drawing.Size(112, 24)
        Me.txtfcredito.TabIndex = 47
        Me.txtfcredito.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.TableLayoutPanel5)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.TabIndex = 1
        Me.TabPage5.Text = "Cuentas por Cobrar"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.ToolStrip2, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.TabControl1, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Panel10, 0, 2)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 3
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdpagar, Me.ToolStripSeparator9, Me.cmdelimirafila})
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'cmdpagar
        '
        Me.cmdpagar.Enabled = False
        Me.cmdpagar.Image = My.Resources.Resources.cash
        Me.cmdpagar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdpagar.Name = "cmdpagar"
        Me.cmdpagar.Text = "Pagar"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        '
        'cmdelimirafila
        '
        Me.cmdelimirafila.Enabled = False
        Me.cmdelimirafila.Image = My.Resources.Resources.delete
        Me.cmdelimirafila.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdelimirafila.Name = "cmdelimirafila"
        Me.cmdelimirafila.Text = "Eliminar Deuda no Reflejada"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.db1)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Documentos por Cobrar"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'db1
        '
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn19})
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.BackgroundColor = System.Drawing.Color.White
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.TabIndex = 0
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.HeaderText = "Documento"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.DBPago)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Pagos"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'DBPago
        '
        Me.DBPago.AllowUserToAddRows = False
        Me.DBPago.AllowUserToDeleteRows = False
        Me.DBPago.BackgroundColor = System.Drawing.Color.White
        Me.DBPago.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DBPago.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DBPago.Name = "DBPago"
        Me.DBPago.ReadOnly = True
        Me.DBPago.TabIndex = 0
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.TableLayoutPanel10)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.TabIndex = 2
        Me.TabPage7.Text = "Histórico de Pagos"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.ColumnCount = 1
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.ToolStrip4, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.dbpagohis, 0, 1)
        Me.TableLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 2
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel10.TabIndex = 0
        '
        'ToolStrip4
        '
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton10, Me.ToolStripSeparator7, Me.btnexporthis, Me.ToolStripButton11})
        Me.ToolStrip4.Name = "ToolStrip4"
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.Image = My.Resources.Resources.table_refresh
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Text = "Consultar Histórico"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'btnexporthis
        '
        Me.btnexporthis.Enabled = False
        Me.btnexporthis.Image = My.Resources.Resources.page_white
        Me.btnexporthis.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnexporthis.Name = "btnexporthis"
        Me.btnexporthis.Text = "Exportar"
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.Image = My.Resources.Resources.coins_add
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Text = "Aumentar Saldo a Favor"
        '
        'dbpagohis
        '
        Me.dbpagohis.AllowUserToAddRows = False
        Me.dbpagohis.AllowUserToDeleteRows = False
        Me.dbpagohis.BackgroundColor = System.Drawing.Color.White
        Me.dbpagohis.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbpagohis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpagohis.Name = "dbpagohis"
        Me.dbpagohis.ReadOnly = True
        Me.dbpagohis.TabIndex = 0
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.lblsaldoinf)
        Me.Panel10.Controls.Add(Me.Label53)
        Me.Panel10.Controls.Add(Me.lblpagadoinf)
        Me.Panel10.Controls.Add(Me.Label51)
        Me.Panel10.Controls.Add(Me.lbldocstotal)
        Me.Panel10.Controls.Add(Me.Label48)
        Me.Panel10.Controls.Add(Me.Label11)
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel10.Name = "Panel10"
        Me.Panel10.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Navy
        Me.Label11.Location = New System.Drawing.Point(4, 4)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(904, 22)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Resumen de Documentos por Cobrar"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(4, 30)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(190, 22)
        Me.Label48.TabIndex = 1
        Me.Label48.Text = "Total doc. por Cobrar"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbldocstotal
        '
        Me.lbldocstotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbldocstotal.Location = New System.Drawing.Point(200, 30)
        Me.lbldocstotal.Name = "lbldocstotal"
        Me.lbldocstotal.Size = New System.Drawing.Size(106, 22)
        Me.lbldocstotal.TabIndex = 2
        Me.lbldocstotal.Text = "0"
        Me.lbldocstotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label51
        '
        Me.Label51.Location = New System.Drawing.Point(326, 30)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(162, 22)
        Me.Label51.TabIndex = 3
        Me.Label51.Text = "Total Pagado"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpagadoinf
        '
        Me.lblpagadoinf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblpagadoinf.Location = New System.Drawing.Point(494, 30)
        Me.lblpagadoinf.Name = "lblpagadoinf"
        Me.lblpagadoinf.Size = New System.Drawing.Size(106, 22)
        Me.lblpagadoinf.TabIndex = 4
        Me.lblpagadoinf.Text = "0"
        Me.lblpagadoinf.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label53
        '
        Me.Label53.Location = New System.Drawing.Point(620, 30)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(176, 22)
        Me.Label53.TabIndex = 5
        Me.Label53.Text = "Total Saldo Actual"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblsaldoinf
        '
        Me.lblsaldoinf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblsaldoinf.Location = New System.Drawing.Point(802, 30)
        Me.lblsaldoinf.Name = "lblsaldoinf"
        Me.lblsaldoinf.Size = New System.Drawing.Size(106, 22)
        Me.lblsaldoinf.TabIndex = 6
        Me.lblsaldoinf.Text = "0"
        Me.lblsaldoinf.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.TabIndex = 2
        Me.TabPage4.Text = "Histórico de Compras"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.dbg1, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel4, 0, 2)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 136.0!))
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lblerror)
        Me.Panel3.Controls.Add(Me.Button2)
        Me.Panel3.Controls.Add(Me.cmdexport)
        Me.Panel3.Controls.Add(Me.cmdconsult)
        Me.Panel3.Controls.Add(Me.date2)
        Me.Panel3.Controls.Add(Me.Label20)
        Me.Panel3.Controls.Add(Me.date1)
        Me.Panel3.Controls.Add(Me.Label19)
        Me.Panel3.Controls.Add(Me.RadioButton2)
        Me.Panel3.Controls.Add(Me.cmbmoving)
        Me.Panel3.Controls.Add(Me.Label21)
        Me.Panel3.Controls.Add(Me.RadioButton1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Name = "Panel3"
        Me.Panel3.TabIndex = 0
        '
        'RadioButton1
        '
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(4, 4)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(104, 26)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.Text = "Por Período"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(114, 4)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(71, 26)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "Período"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbmoving
        '
        Me.cmbmoving.Location = New System.Drawing.Point(191, 4)
        Me.cmbmoving.Name = "cmbmoving"
        Me.cmbmoving.Size = New System.Drawing.Size(137, 20)
        Me.cmbmoving.TabIndex = 2
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(334, 4)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(104, 26)
        Me.RadioButton2.TabIndex = 3
        Me.RadioButton2.Text = "Por Rango"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(444, 4)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(49, 26)
        Me.Label19.TabIndex = 4
        Me.Label19.Text = "Desde"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'date1
        '
        Me.date1.Enabled = False
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.date1.Location = New System.Drawing.Point(499, 4)
        Me.date1.Name = "date1"
        Me.date1.Size = New System.Drawing.Size(126, 26)
        Me.date1.TabIndex = 5
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(631, 4)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(49, 26)
        Me.Label20.TabIndex = 6
        Me.Label20.Text = "Hasta"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'date2
        '
        Me.date2.Enabled = False
        Me.date2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.date2.Location = New System.Drawing.Point(686, 4)
        Me.date2.Name = "date2"
        Me.date2.Size = New System.Drawing.Size(126, 26)
        Me.date2.TabIndex = 7
        '
        'cmdconsult
        '
        Me.cmdconsult.Image = My.Resources.Resources.buscar
        Me.cmdconsult.Location = New System.Drawing.Point(4, 34)
        Me.cmdconsult.Name = "cmdconsult"
        Me.cmdconsult.Size = New System.Drawing.Size(104, 26)
        Me.cmdconsult.TabIndex = 8
        Me.cmdconsult.Text = "Consultar"
        Me.cmdconsult.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdconsult.UseVisualStyleBackColor = True
        '
        'cmdexport
        '
        Me.cmdexport.Enabled = False
        Me.cmdexport.Location = New System.Drawing.Point(114, 34)
        Me.cmdexport.Name = "cmdexport"
        Me.cmdexport.Size = New System.Drawing.Size(104, 26)
        Me.cmdexport.TabIndex = 9
        Me.cmdexport.Text = "Exportar"
        Me.cmdexport.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources.printer_empty
        Me.Button2.Location = New System.Drawing.Point(224, 34)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(104, 26)
        Me.Button2.TabIndex = 10
        Me.Button2.Text = "Imprimir"
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button2.UseVisualStyleBackColor = True
        '
        'lblerror
        '
        Me.lblerror.ForeColor = System.Drawing.Color.Red
        Me.lblerror.Location = New System.Drawing.Point(334, 34)
        Me.lblerror.Name = "lblerror"
        Me.lblerror.Size = New System.Drawing.Size(478, 26)
        Me.lblerror.TabIndex = 11
        Me.lblerror.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dbg1
        '
        Me.dbg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn18})
        Me.dbg1.AllowUserToAddRows = False
        Me.dbg1.AllowUserToDeleteRows = False
        Me.dbg1.BackgroundColor = System.Drawing.Color.White
        Me.dbg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbg1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbg1.Name = "dbg1"
        Me.dbg1.ReadOnly = True
        Me.dbg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbg1.TabIndex = 1
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = ""
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = ""
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = ""
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = ""
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = ""
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = ""
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.HeaderText = ""
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = ""
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.HeaderText = ""
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 3
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 260.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 140.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Label10, 0, 0)
        Me.TableLayoutPanel4.SetColumnSpan(Me.Label10, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lf1, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lg1, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lf2, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lg2, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lf3, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.lg3, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.lf4, 0, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.lg4, 1, 4)
        Me.TableLayoutPanel4.Controls.Add(Me.lf5, 0, 5)
        Me.TableLayoutPanel4.Controls.Add(Me.lg5, 1, 5)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 6
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Totales del Período"
        '
        'lf1
        '
        Me.lf1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lf1.Name = "lf1"
        Me.lf1.TabIndex = 1
        Me.lf1.Text = "Total compras a contado"
        '
        'lg1
        '
        Me.lg1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lg1.Name = "lg1"
        Me.lg1.TabIndex = 2
        Me.lg1.Text = "0"
        Me.lg1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lf2
        '
        Me.lf2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lf2.Name = "lf2"
        Me.lf2.TabIndex = 3
        Me.lf2.Text = "Total compras a crédito y N.Deb"
        '
        'lg2
        '
        Me.lg2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lg2.Name = "lg2"
        Me.lg2.TabIndex = 4
        Me.lg2.Text = "0"
        Me.lg2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lf3
        '
        Me.lf3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lf3.Name = "lf3"
        Me.lf3.TabIndex = 5
        Me.lf3.Text = "Total anulado x N. credito"
        '
        'lg3
        '
        Me.lg3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lg3.Name = "lg3"
        Me.lg3.TabIndex = 6
        Me.lg3.Text = "0"
        Me.lg3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lf4
        '
        Me.lf4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lf4.Name = "lf4"
        Me.lf4.TabIndex = 7
        Me.lf4.Text = "Total abonos a creditos"
        '
        'lg4
        '
        Me.lg4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lg4.Name = "lg4"
        Me.lg4.TabIndex = 8
        Me.lg4.Text = "0"
        Me.lg4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lf5
        '
        Me.lf5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lf5.Name = "lf5"
        Me.lf5.TabIndex = 9
        Me.lf5.Text = "Total Abonos x Apartados"
        '
        'lg5
        '
        Me.lg5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lg5.Name = "lg5"
        Me.lg5.TabIndex = 10
        Me.lg5.Text = "0"
        Me.lg5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dbcontrolintegral
        '
        Me.dbcontrolintegral.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn20, Me.DataGridViewTextBoxColumn21, Me.DataGridViewTextBoxColumn22, Me.DataGridViewTextBoxColumn23, Me.DataGridViewTextBoxColumn24, Me.DataGridViewTextBoxColumn25, Me.DataGridViewTextBoxColumn26, Me.DataGridViewTextBoxColumn27, Me.DataGridViewTextBoxColumn28})
        Me.dbcontrolintegral.AllowUserToAddRows = False
        Me.dbcontrolintegral.AllowUserToDeleteRows = False
        Me.dbcontrolintegral.BackgroundColor = System.Drawing.Color.White
        Me.dbcontrolintegral.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbcontrolintegral.Location = New System.Drawing.Point(0, 0)
        Me.dbcontrolintegral.Name = "dbcontrolintegral"
        Me.dbcontrolintegral.ReadOnly = True
        Me.dbcontrolintegral.Size = New System.Drawing.Size(10, 10)
        Me.dbcontrolintegral.TabIndex = 2
        Me.dbcontrolintegral.Visible = False
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.HeaderText = ""
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.HeaderText = ""
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.HeaderText = ""
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.HeaderText = ""
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.HeaderText = ""
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.HeaderText = ""
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.HeaderText = ""
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.HeaderText = ""
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.HeaderText = ""
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        '
        'ToolTip1
        '
        '
        'Clientes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 660)
        Me.Controls.Add(Me.dbcontrolintegral)
        Me.Controls.Add(Me.tab2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(900, 600)
        Me.Name = "Clientes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Clientes"
        CType(Me.dbcontrolintegral, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.dbg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        CType(Me.dbpagohis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        CType(Me.DBPago, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.tab2.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
