Partial Class Presupuestos
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Presupuestos))
        Me.DevolverTodosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DevolverToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mc1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ModificarProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GuardarPedidoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AbrirPedidoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.AgregarClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpcionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuscarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CambiarDeProductosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.BuscarClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConvertirEnPedidoDeVentaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EscogerMonedaParaFacturarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PredefinirBusquedaPorReferenciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuselubicacion = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExistenciaLocalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Deposito1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstiloDePresupuestoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tipo1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tipo2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Tipo3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MostrarImaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuscarPresupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnviarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.t1 = New System.Windows.Forms.ToolStripButton()
        Me.t2 = New System.Windows.Forms.ToolStripButton()
        Me.Txtpedidito = New System.Windows.Forms.ToolStripTextBox()
        Me.tlfind = New System.Windows.Forms.ToolStripButton()
        Me.t3 = New System.Windows.Forms.ToolStripButton()
        Me.t4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripComboBox1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.btndevol1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lblestado = New System.Windows.Forms.ToolStripLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblpedido = New System.Windows.Forms.Label()
        Me.lblinforma = New System.Windows.Forms.Label()
        Me.lblvende = New System.Windows.Forms.Label()
        Me.chkfacturalibre = New System.Windows.Forms.CheckBox()
        Me.chkagente = New System.Windows.Forms.CheckBox()
        Me.lblemail = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblvendId = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.tx3 = New System.Windows.Forms.TextBox()
        Me.lblidcl = New System.Windows.Forms.Label()
        Me.tx4 = New System.Windows.Forms.TextBox()
        Me.tx2 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.tx1 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.lblsearch = New System.Windows.Forms.Label()
        Me.pxiva = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.pxexist = New System.Windows.Forms.Label()
        Me.pxtipo = New System.Windows.Forms.Label()
        Me.px2 = New System.Windows.Forms.Label()
        Me.txtcant = New System.Windows.Forms.TextBox()
        Me.txtprecio = New System.Windows.Forms.ComboBox()
        Me.lblelcosto = New System.Windows.Forms.Label()
        Me.lbltotalventa = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblimpuestos = New System.Windows.Forms.Label()
        Me.LBLSUBtotal = New System.Windows.Forms.Label()
        Me.lbliva = New System.Windows.Forms.Label()
        Me.lblprr = New System.Windows.Forms.Label()
        Me.lblb1 = New System.Windows.Forms.Label()
        Me.lblb2 = New System.Windows.Forms.Label()
        Me.lblb3 = New System.Windows.Forms.Label()
        Me.lblb4 = New System.Windows.Forms.Label()
        Me.lbli1 = New System.Windows.Forms.Label()
        Me.lbli2 = New System.Windows.Forms.Label()
        Me.lbli3 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.lbltotcosto = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblrenglon = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.lbltotalarticulos = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblprecioiva = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblhidemone = New System.Windows.Forms.Label()
        Me.lblmoneda = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.px1 = New System.Windows.Forms.TextBox()
        Me.lblrestringir = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbltipe1 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtsearch = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tmrestado = New System.Windows.Forms.Timer(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblotracambia = New System.Windows.Forms.Label()
        Me.lblivaret = New System.Windows.Forms.Label()
        Me.lblislr = New System.Windows.Forms.Label()
        Me.lblmodelo = New System.Windows.Forms.Label()
        Me.lblubica = New System.Windows.Forms.Label()
        Me.lblextrax = New System.Windows.Forms.Label()
        Me.lblfind7 = New System.Windows.Forms.Label()
        Me.lblden = New System.Windows.Forms.Label()
        Me.tpl1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.mc1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'DevolverTodosToolStripMenuItem
        '
        Me.DevolverTodosToolStripMenuItem.Name = "DevolverTodosToolStripMenuItem"
        Me.DevolverTodosToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.DevolverTodosToolStripMenuItem.Text = "Quitar Todos"
        '
        'DevolverToolStripMenuItem
        '
        Me.DevolverToolStripMenuItem.Name = "DevolverToolStripMenuItem"
        Me.DevolverToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.DevolverToolStripMenuItem.Text = "Quitar Producto"
        '
        'mc1
        '
        Me.mc1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DevolverToolStripMenuItem, Me.DevolverTodosToolStripMenuItem, Me.ModificarProductoToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.mc1.Name = "cm1"
        Me.mc1.Size = New System.Drawing.Size(227, 92)
        '
        'ModificarProductoToolStripMenuItem
        '
        Me.ModificarProductoToolStripMenuItem.Name = "ModificarProductoToolStripMenuItem"
        Me.ModificarProductoToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.ModificarProductoToolStripMenuItem.Text = "Modificar Producto"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(226, 22)
        Me.ToolStripMenuItem1.Text = "Mostrar Imagen de Producto"
        '
        'GuardarPedidoToolStripMenuItem
        '
        Me.GuardarPedidoToolStripMenuItem.Name = "GuardarPedidoToolStripMenuItem"
        Me.GuardarPedidoToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.GuardarPedidoToolStripMenuItem.Text = "Guardar "
        '
        'AbrirPedidoToolStripMenuItem
        '
        Me.AbrirPedidoToolStripMenuItem.Name = "AbrirPedidoToolStripMenuItem"
        Me.AbrirPedidoToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.AbrirPedidoToolStripMenuItem.Text = "Abrir Presupuesto Antiguo"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(242, 6)
        '
        'AgregarClienteToolStripMenuItem
        '
        Me.AgregarClienteToolStripMenuItem.Name = "AgregarClienteToolStripMenuItem"
        Me.AgregarClienteToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.AgregarClienteToolStripMenuItem.Text = "Nuevo"
        '
        'OpcionesToolStripMenuItem
        '
        Me.OpcionesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BuscarToolStripMenuItem, Me.CambiarDeProductosToolStripMenuItem, Me.ToolStripSeparator3, Me.BuscarClientesToolStripMenuItem, Me.ConvertirEnPedidoDeVentaToolStripMenuItem, Me.EscogerMonedaParaFacturarToolStripMenuItem, Me.PredefinirBusquedaPorReferenciaToolStripMenuItem, Me.ToolStripSeparator7, Me.mnuselubicacion, Me.EstiloDePresupuestoToolStripMenuItem, Me.MostrarImaToolStripMenuItem})
        Me.OpcionesToolStripMenuItem.Name = "OpcionesToolStripMenuItem"
        Me.OpcionesToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.OpcionesToolStripMenuItem.Size = New System.Drawing.Size(69, 20)
        Me.OpcionesToolStripMenuItem.Text = "Opciones"
        '
        'BuscarToolStripMenuItem
        '
        Me.BuscarToolStripMenuItem.Name = "BuscarToolStripMenuItem"
        Me.BuscarToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.BuscarToolStripMenuItem.Size = New System.Drawing.Size(289, 22)
        Me.BuscarToolStripMenuItem.Text = "Buscar Productos en Listado"
        '
        'CambiarDeProductosToolStripMenuItem
        '
        Me.CambiarDeProductosToolStripMenuItem.Name = "CambiarDeProductosToolStripMenuItem"
        Me.CambiarDeProductosToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.CambiarDeProductosToolStripMenuItem.Size = New System.Drawing.Size(289, 22)
        Me.CambiarDeProductosToolStripMenuItem.Text = "Alternar entre  Productos y Servicios"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(286, 6)
        '
        'BuscarClientesToolStripMenuItem
        '
        Me.BuscarClientesToolStripMenuItem.Name = "BuscarClientesToolStripMenuItem"
        Me.BuscarClientesToolStripMenuItem.Size = New System.Drawing.Size(289, 22)
        Me.BuscarClientesToolStripMenuItem.Text = "Buscar Clientes"
        '
        'ConvertirEnPedidoDeVentaToolStripMenuItem
        '
        Me.ConvertirEnPedidoDeVentaToolStripMenuItem.Name = "ConvertirEnPedidoDeVentaToolStripMenuItem"
        Me.ConvertirEnPedidoDeVentaToolStripMenuItem.Size = New System.Drawing.Size(289, 22)
        Me.ConvertirEnPedidoDeVentaToolStripMenuItem.Text = "&Convertir en Pedido de Venta"
        Me.ConvertirEnPedidoDeVentaToolStripMenuItem.Visible = False
        '
        'EscogerMonedaParaFacturarToolStripMenuItem
        '
        Me.EscogerMonedaParaFacturarToolStripMenuItem.Name = "EscogerMonedaParaFacturarToolStripMenuItem"
        Me.EscogerMonedaParaFacturarToolStripMenuItem.Size = New System.Drawing.Size(289, 22)
        Me.EscogerMonedaParaFacturarToolStripMenuItem.Text = "Moneda para Presupuesto"
        Me.EscogerMonedaParaFacturarToolStripMenuItem.Visible = False
        '
        'PredefinirBusquedaPorReferenciaToolStripMenuItem
        '
        Me.PredefinirBusquedaPorReferenciaToolStripMenuItem.Name = "PredefinirBusquedaPorReferenciaToolStripMenuItem"
        Me.PredefinirBusquedaPorReferenciaToolStripMenuItem.Size = New System.Drawing.Size(289, 22)
        Me.PredefinirBusquedaPorReferenciaToolStripMenuItem.Text = "Predefinir Busqueda por Referencia"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(286, 6)
        '
        'mnuselubicacion
        '
        Me.mnuselubicacion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExistenciaLocalToolStripMenuItem, Me.Deposito1ToolStripMenuItem})
        Me.mnuselubicacion.Name = "mnuselubicacion"
        Me.mnuselubicacion.Size = New System.Drawing.Size(289, 22)
        Me.mnuselubicacion.Text = "Seleccionar Ubicación de Existencias"
        '
        'ExistenciaLocalToolStripMenuItem
        '
        Me.ExistenciaLocalToolStripMenuItem.Checked = True
        Me.ExistenciaLocalToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ExistenciaLocalToolStripMenuItem.Name = "ExistenciaLocalToolStripMenuItem"
        Me.ExistenciaLocalToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.ExistenciaLocalToolStripMenuItem.Text = "Existencia Local"
        '
        'Deposito1ToolStripMenuItem
        '
        Me.Deposito1ToolStripMenuItem.Name = "Deposito1ToolStripMenuItem"
        Me.Deposito1ToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.Deposito1ToolStripMenuItem.Text = "Deposito 1"
        '
        'EstiloDePresupuestoToolStripMenuItem
        '
        Me.EstiloDePresupuestoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tipo1ToolStripMenuItem, Me.Tipo2ToolStripMenuItem, Me.Tipo3ToolStripMenuItem})
        Me.EstiloDePresupuestoToolStripMenuItem.Name = "EstiloDePresupuestoToolStripMenuItem"
        Me.EstiloDePresupuestoToolStripMenuItem.Size = New System.Drawing.Size(289, 22)
        Me.EstiloDePresupuestoToolStripMenuItem.Text = "Estilo de Presupuesto"
        '
        'Tipo1ToolStripMenuItem
        '
        Me.Tipo1ToolStripMenuItem.Checked = True
        Me.Tipo1ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Tipo1ToolStripMenuItem.Name = "Tipo1ToolStripMenuItem"
        Me.Tipo1ToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.Tipo1ToolStripMenuItem.Text = "Tipo 1"
        '
        'Tipo2ToolStripMenuItem
        '
        Me.Tipo2ToolStripMenuItem.Name = "Tipo2ToolStripMenuItem"
        Me.Tipo2ToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.Tipo2ToolStripMenuItem.Text = "Tipo 2"
        '
        'Tipo3ToolStripMenuItem
        '
        Me.Tipo3ToolStripMenuItem.Name = "Tipo3ToolStripMenuItem"
        Me.Tipo3ToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.Tipo3ToolStripMenuItem.Text = "Tipo 3"
        '
        'MostrarImaToolStripMenuItem
        '
        Me.MostrarImaToolStripMenuItem.Name = "MostrarImaToolStripMenuItem"
        Me.MostrarImaToolStripMenuItem.Size = New System.Drawing.Size(289, 22)
        Me.MostrarImaToolStripMenuItem.Text = "Mostrar Imagen de Producto"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.OpcionesToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(784, 24)
        Me.MenuStrip1.TabIndex = 7
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AgregarClienteToolStripMenuItem, Me.BuscarPresupToolStripMenuItem, Me.AbrirPedidoToolStripMenuItem, Me.GuardarPedidoToolStripMenuItem, Me.ImprimirToolStripMenuItem, Me.ToolStripSeparator1, Me.ExportarToolStripMenuItem, Me.EnviarToolStripMenuItem, Me.ToolStripSeparator2, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'BuscarPresupToolStripMenuItem
        '
        Me.BuscarPresupToolStripMenuItem.Name = "BuscarPresupToolStripMenuItem"
        Me.BuscarPresupToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.BuscarPresupToolStripMenuItem.Text = "Buscar Presupuesto por Número"
        '
        'ImprimirToolStripMenuItem
        '
        Me.ImprimirToolStripMenuItem.Name = "ImprimirToolStripMenuItem"
        Me.ImprimirToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.ImprimirToolStripMenuItem.Text = "&Imprimir"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(242, 6)
        '
        'ExportarToolStripMenuItem
        '
        Me.ExportarToolStripMenuItem.Name = "ExportarToolStripMenuItem"
        Me.ExportarToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.ExportarToolStripMenuItem.Text = "Exportar"
        '
        'EnviarToolStripMenuItem
        '
        Me.EnviarToolStripMenuItem.Name = "EnviarToolStripMenuItem"
        Me.EnviarToolStripMenuItem.Size = New System.Drawing.Size(245, 22)
        Me.EnviarToolStripMenuItem.Text = "Enviar Adjunto como PDF"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator5, Me.t1, Me.t2, Me.Txtpedidito, Me.tlfind, Me.t3, Me.t4, Me.ToolStripSeparator4, Me.ToolStripButton3, Me.ToolStripSeparator6, Me.ToolStripButton6, Me.ToolStripButton4, Me.ToolStripButton5, Me.ToolStripButton8, Me.ToolStripComboBox1, Me.ToolStripButton11, Me.btndevol1, Me.ToolStripButton2, Me.ToolStripDropDownButton1, Me.ToolStripLabel1, Me.lblestado})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(784, 39)
        Me.ToolStrip1.TabIndex = 10
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.page_white
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.Text = "Nuevo"
        Me.ToolStripButton1.ToolTipText = "Nuevo Presupuesto"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        't1
        '
        Me.t1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.t1.Image = My.Resources.Resources.ffirst
        Me.t1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.t1.Name = "t1"
        Me.t1.Size = New System.Drawing.Size(36, 36)
        Me.t1.Text = "ToolStripButton9"
        Me.t1.ToolTipText = "Ir al Inicio"
        '
        't2
        '
        Me.t2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.t2.Image = My.Resources.Resources.fback
        Me.t2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.t2.Name = "t2"
        Me.t2.Size = New System.Drawing.Size(36, 36)
        Me.t2.Text = "ToolStripButton9"
        Me.t2.ToolTipText = "Retroceder"
        '
        'Txtpedidito
        '
        Me.Txtpedidito.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtpedidito.Name = "Txtpedidito"
        Me.Txtpedidito.Size = New System.Drawing.Size(50, 39)
        Me.Txtpedidito.Text = "0"
        Me.Txtpedidito.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tlfind
        '
        Me.tlfind.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tlfind.Image = My.Resources.Resources.application_form_magnify
        Me.tlfind.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlfind.Name = "tlfind"
        Me.tlfind.Size = New System.Drawing.Size(36, 36)
        Me.tlfind.Text = "ToolStripButton7"
        Me.tlfind.ToolTipText = "Buscar Presupuesto por Número"
        '
        't3
        '
        Me.t3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.t3.Image = My.Resources.Resources.fone
        Me.t3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.t3.Name = "t3"
        Me.t3.Size = New System.Drawing.Size(36, 36)
        Me.t3.Text = "ToolStripButton9"
        Me.t3.ToolTipText = "Avanzar"
        '
        't4
        '
        Me.t4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.t4.Image = My.Resources.Resources.flast
        Me.t4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.t4.Name = "t4"
        Me.t4.Size = New System.Drawing.Size(36, 36)
        Me.t4.Text = "ToolStripButton9"
        Me.t4.ToolTipText = "Ir al Final"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = My.Resources.Resources.disk
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton3.Text = "Guardar"
        Me.ToolStripButton3.ToolTipText = "Guardar Presupuesto"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.Image = My.Resources.Resources.printer
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton6.Text = "Imprimir"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = My.Resources.Resources.email_attach
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton4.ToolTipText = "Enviar por correo con Adjunto"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = My.Resources.Resources.pdficon
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton5.ToolTipText = "Exportar como"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Image = My.Resources.Resources.arrow_switch
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton8.ToolTipText = "Convertir a Pedido de Venta"
        Me.ToolStripButton8.Visible = False
        '
        'ToolStripComboBox1
        '
        Me.ToolStripComboBox1.Name = "ToolStripComboBox1"
        Me.ToolStripComboBox1.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.Image = My.Resources.Resources.deleteii
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton11.ToolTipText = "Quitar Todos los Productos"
        '
        'btndevol1
        '
        Me.btndevol1.Image = My.Resources.Resources.delete1
        Me.btndevol1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btndevol1.Name = "btndevol1"
        Me.btndevol1.Size = New System.Drawing.Size(36, 36)
        Me.btndevol1.ToolTipText = "Quitar Producto Seleccionado"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.style_edit
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton2.ToolTipText = "Editar Producto Seleccionado"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(52, 36)
        Me.ToolStripLabel1.Text = "Estatus:"
        '
        'lblestado
        '
        Me.lblestado.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblestado.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblestado.Name = "lblestado"
        Me.lblestado.Size = New System.Drawing.Size(48, 36)
        Me.lblestado.Text = "Nuevo"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.lblpedido)
        Me.GroupBox1.Controls.Add(Me.lblinforma)
        Me.GroupBox1.Controls.Add(Me.lblvende)
        Me.GroupBox1.Controls.Add(Me.chkfacturalibre)
        Me.GroupBox1.Controls.Add(Me.chkagente)
        Me.GroupBox1.Controls.Add(Me.lblemail)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.lblvendId)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.tx3)
        Me.GroupBox1.Controls.Add(Me.lblidcl)
        Me.GroupBox1.Controls.Add(Me.tx4)
        Me.GroupBox1.Controls.Add(Me.tx2)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.tx1)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(778, 102)
        Me.GroupBox1.TabIndex = 39
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Datos del Cliente    ID"
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Gray
        Me.Label3.Location = New System.Drawing.Point(289, -3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(102, 22)
        Me.Label3.TabIndex = 47
        Me.Label3.Text = "Presupuesto #"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpedido
        '
        Me.lblpedido.AutoSize = True
        Me.lblpedido.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpedido.ForeColor = System.Drawing.Color.Blue
        Me.lblpedido.Location = New System.Drawing.Point(397, -2)
        Me.lblpedido.Name = "lblpedido"
        Me.lblpedido.Size = New System.Drawing.Size(18, 20)
        Me.lblpedido.TabIndex = 46
        Me.lblpedido.Text = "0"
        '
        'lblinforma
        '
        Me.lblinforma.AutoSize = True
        Me.lblinforma.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblinforma.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblinforma.Location = New System.Drawing.Point(602, 0)
        Me.lblinforma.Name = "lblinforma"
        Me.lblinforma.Size = New System.Drawing.Size(45, 17)
        Me.lblinforma.TabIndex = 45
        Me.lblinforma.Text = "Tipo 1"
        '
        'lblvende
        '
        Me.lblvende.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblvende.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblvende.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblvende.Location = New System.Drawing.Point(659, 76)
        Me.lblvende.Name = "lblvende"
        Me.lblvende.Size = New System.Drawing.Size(110, 23)
        Me.lblvende.TabIndex = 43
        Me.lblvende.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkfacturalibre
        '
        Me.chkfacturalibre.AutoSize = True
        Me.chkfacturalibre.ForeColor = System.Drawing.Color.Gray
        Me.chkfacturalibre.Location = New System.Drawing.Point(431, 79)
        Me.chkfacturalibre.Name = "chkfacturalibre"
        Me.chkfacturalibre.Size = New System.Drawing.Size(168, 21)
        Me.chkfacturalibre.TabIndex = 42
        Me.chkfacturalibre.Text = "Facturar Sin Impuestos"
        Me.chkfacturalibre.UseVisualStyleBackColor = True
        '
        'chkagente
        '
        Me.chkagente.AutoSize = True
        Me.chkagente.ForeColor = System.Drawing.Color.Gray
        Me.chkagente.Location = New System.Drawing.Point(274, 79)
        Me.chkagente.Name = "chkagente"
        Me.chkagente.Size = New System.Drawing.Size(155, 21)
        Me.chkagente.TabIndex = 41
        Me.chkagente.Text = "Agente de Retención"
        Me.chkagente.UseVisualStyleBackColor = True
        '
        'lblemail
        '
        Me.lblemail.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblemail.Location = New System.Drawing.Point(80, 74)
        Me.lblemail.MaxLength = 70
        Me.lblemail.Name = "lblemail"
        Me.lblemail.Size = New System.Drawing.Size(179, 25)
        Me.lblemail.TabIndex = 40
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(15, 77)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(63, 17)
        Me.Label23.TabIndex = 39
        Me.Label23.Text = "Correo E:"
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(26, 25)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(52, 16)
        Me.Label19.TabIndex = 28
        Me.Label19.Text = "Rif"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblvendId
        '
        Me.lblvendId.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblvendId.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblvendId.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblvendId.Location = New System.Drawing.Point(605, 76)
        Me.lblvendId.Name = "lblvendId"
        Me.lblvendId.Size = New System.Drawing.Size(48, 23)
        Me.lblvendId.TabIndex = 8
        Me.lblvendId.Text = "0"
        Me.lblvendId.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(180, 19)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(38, 26)
        Me.Button1.TabIndex = 35
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.ForeColor = System.Drawing.Color.Gray
        Me.Label18.Location = New System.Drawing.Point(220, 21)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(75, 22)
        Me.Label18.TabIndex = 26
        Me.Label18.Text = "Nombre"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tx3
        '
        Me.tx3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tx3.Location = New System.Drawing.Point(80, 47)
        Me.tx3.MaxLength = 120
        Me.tx3.Name = "tx3"
        Me.tx3.Size = New System.Drawing.Size(451, 25)
        Me.tx3.TabIndex = 3
        '
        'lblidcl
        '
        Me.lblidcl.AutoSize = True
        Me.lblidcl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidcl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblidcl.Location = New System.Drawing.Point(158, 1)
        Me.lblidcl.Name = "lblidcl"
        Me.lblidcl.Size = New System.Drawing.Size(16, 16)
        Me.lblidcl.TabIndex = 25
        Me.lblidcl.Text = "0"
        '
        'tx4
        '
        Me.tx4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tx4.Location = New System.Drawing.Point(605, 47)
        Me.tx4.MaxLength = 70
        Me.tx4.Name = "tx4"
        Me.tx4.Size = New System.Drawing.Size(164, 25)
        Me.tx4.TabIndex = 4
        '
        'tx2
        '
        Me.tx2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tx2.Location = New System.Drawing.Point(80, 20)
        Me.tx2.MaxLength = 22
        Me.tx2.Name = "tx2"
        Me.tx2.Size = New System.Drawing.Size(97, 25)
        Me.tx2.TabIndex = 1
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(534, 50)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(62, 17)
        Me.Label21.TabIndex = 29
        Me.Label21.Text = "Teléfono:"
        '
        'tx1
        '
        Me.tx1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tx1.Location = New System.Drawing.Point(297, 20)
        Me.tx1.MaxLength = 120
        Me.tx1.Name = "tx1"
        Me.tx1.Size = New System.Drawing.Size(472, 25)
        Me.tx1.TabIndex = 2
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(13, 50)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(65, 17)
        Me.Label22.TabIndex = 30
        Me.Label22.Text = "Dirección:"
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(11, 67)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(58, 17)
        Me.ListBox1.TabIndex = 41
        Me.ListBox1.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Blue
        Me.Label17.Location = New System.Drawing.Point(436, 79)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(345, 17)
        Me.Label17.TabIndex = 45
        Me.Label17.Text = "¡Escriba la Cantidad y Pulse Enter para agregar al listado!"
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.Location = New System.Drawing.Point(9, 75)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(153, 21)
        Me.CheckBox2.TabIndex = 42
        Me.CheckBox2.Text = "Incluir sin Existencia"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'lblsearch
        '
        Me.lblsearch.AutoSize = True
        Me.lblsearch.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsearch.ForeColor = System.Drawing.Color.Red
        Me.lblsearch.Location = New System.Drawing.Point(218, 21)
        Me.lblsearch.Name = "lblsearch"
        Me.lblsearch.Size = New System.Drawing.Size(54, 17)
        Me.lblsearch.TabIndex = 41
        Me.lblsearch.Text = "Código:"
        Me.lblsearch.Visible = False
        '
        'pxiva
        '
        Me.pxiva.Enabled = False
        Me.pxiva.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pxiva.FormattingEnabled = True
        Me.pxiva.Location = New System.Drawing.Point(338, 53)
        Me.pxiva.Name = "pxiva"
        Me.pxiva.Size = New System.Drawing.Size(58, 25)
        Me.pxiva.TabIndex = 7
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(212, 27)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(36, 26)
        Me.Button2.TabIndex = 36
        Me.Button2.Text = "..."
        Me.Button2.UseVisualStyleBackColor = True
        '
        'pxexist
        '
        Me.pxexist.BackColor = System.Drawing.Color.DarkGray
        Me.pxexist.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pxexist.ForeColor = System.Drawing.Color.Yellow
        Me.pxexist.Location = New System.Drawing.Point(712, 28)
        Me.pxexist.Name = "pxexist"
        Me.pxexist.Size = New System.Drawing.Size(63, 24)
        Me.pxexist.TabIndex = 17
        Me.pxexist.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pxtipo
        '
        Me.pxtipo.BackColor = System.Drawing.Color.DarkGray
        Me.pxtipo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pxtipo.ForeColor = System.Drawing.Color.Yellow
        Me.pxtipo.Location = New System.Drawing.Point(597, 28)
        Me.pxtipo.Name = "pxtipo"
        Me.pxtipo.Size = New System.Drawing.Size(42, 24)
        Me.pxtipo.TabIndex = 9
        Me.pxtipo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'px2
        '
        Me.px2.BackColor = System.Drawing.Color.DarkGray
        Me.px2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.px2.ForeColor = System.Drawing.Color.Yellow
        Me.px2.Location = New System.Drawing.Point(338, 28)
        Me.px2.Name = "px2"
        Me.px2.Size = New System.Drawing.Size(215, 24)
        Me.px2.TabIndex = 7
        Me.px2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtcant
        '
        Me.txtcant.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcant.Location = New System.Drawing.Point(688, 53)
        Me.txtcant.MaxLength = 20
        Me.txtcant.Name = "txtcant"
        Me.txtcant.Size = New System.Drawing.Size(87, 25)
        Me.txtcant.TabIndex = 9
        '
        'txtprecio
        '
        Me.txtprecio.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtprecio.FormattingEnabled = True
        Me.txtprecio.Location = New System.Drawing.Point(496, 54)
        Me.txtprecio.Name = "txtprecio"
        Me.txtprecio.Size = New System.Drawing.Size(111, 25)
        Me.txtprecio.TabIndex = 8
        '
        'lblelcosto
        '
        Me.lblelcosto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblelcosto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblelcosto.Location = New System.Drawing.Point(152, 39)
        Me.lblelcosto.Name = "lblelcosto"
        Me.lblelcosto.Size = New System.Drawing.Size(20, 22)
        Me.lblelcosto.TabIndex = 37
        Me.lblelcosto.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblelcosto.Visible = False
        '
        'lbltotalventa
        '
        Me.lbltotalventa.BackColor = System.Drawing.Color.DimGray
        Me.lbltotalventa.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalventa.ForeColor = System.Drawing.Color.DeepSkyBlue
        Me.lbltotalventa.Location = New System.Drawing.Point(14, 25)
        Me.lbltotalventa.Name = "lbltotalventa"
        Me.lbltotalventa.Size = New System.Drawing.Size(170, 29)
        Me.lbltotalventa.TabIndex = 0
        Me.lbltotalventa.Text = "0"
        Me.lbltotalventa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(14, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(170, 25)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Total"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Location = New System.Drawing.Point(348, 34)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(109, 17)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "Total Iva"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblimpuestos
        '
        Me.lblimpuestos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblimpuestos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblimpuestos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblimpuestos.ForeColor = System.Drawing.Color.Navy
        Me.lblimpuestos.Location = New System.Drawing.Point(348, 51)
        Me.lblimpuestos.Name = "lblimpuestos"
        Me.lblimpuestos.Size = New System.Drawing.Size(109, 19)
        Me.lblimpuestos.TabIndex = 28
        Me.lblimpuestos.Text = "0"
        Me.lblimpuestos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LBLSUBtotal
        '
        Me.LBLSUBtotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LBLSUBtotal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LBLSUBtotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLSUBtotal.ForeColor = System.Drawing.Color.Navy
        Me.LBLSUBtotal.Location = New System.Drawing.Point(463, 51)
        Me.LBLSUBtotal.Name = "LBLSUBtotal"
        Me.LBLSUBtotal.Size = New System.Drawing.Size(111, 19)
        Me.LBLSUBtotal.TabIndex = 30
        Me.LBLSUBtotal.Text = "0"
        Me.LBLSUBtotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbliva
        '
        Me.lbliva.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbliva.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbliva.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lbliva.Location = New System.Drawing.Point(233, 51)
        Me.lbliva.Name = "lbliva"
        Me.lbliva.Size = New System.Drawing.Size(109, 19)
        Me.lbliva.TabIndex = 34
        Me.lbliva.Text = "0.0"
        Me.lbliva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblprr
        '
        Me.lblprr.AutoSize = True
        Me.lblprr.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblprr.Location = New System.Drawing.Point(118, 34)
        Me.lblprr.Name = "lblprr"
        Me.lblprr.Size = New System.Drawing.Size(25, 17)
        Me.lblprr.TabIndex = 37
        Me.lblprr.Text = "0.0"
        Me.lblprr.Visible = False
        '
        'lblb1
        '
        Me.lblb1.AutoSize = True
        Me.lblb1.Location = New System.Drawing.Point(38, 1)
        Me.lblb1.Name = "lblb1"
        Me.lblb1.Size = New System.Drawing.Size(15, 17)
        Me.lblb1.TabIndex = 40
        Me.lblb1.Text = "0"
        Me.lblb1.Visible = False
        '
        'lblb2
        '
        Me.lblb2.AutoSize = True
        Me.lblb2.Location = New System.Drawing.Point(57, 0)
        Me.lblb2.Name = "lblb2"
        Me.lblb2.Size = New System.Drawing.Size(15, 17)
        Me.lblb2.TabIndex = 41
        Me.lblb2.Text = "0"
        Me.lblb2.Visible = False
        '
        'lblb3
        '
        Me.lblb3.AutoSize = True
        Me.lblb3.Location = New System.Drawing.Point(74, 0)
        Me.lblb3.Name = "lblb3"
        Me.lblb3.Size = New System.Drawing.Size(15, 17)
        Me.lblb3.TabIndex = 42
        Me.lblb3.Text = "0"
        Me.lblb3.Visible = False
        '
        'lblb4
        '
        Me.lblb4.AutoSize = True
        Me.lblb4.Location = New System.Drawing.Point(93, 0)
        Me.lblb4.Name = "lblb4"
        Me.lblb4.Size = New System.Drawing.Size(15, 17)
        Me.lblb4.TabIndex = 43
        Me.lblb4.Text = "0"
        Me.lblb4.Visible = False
        '
        'lbli1
        '
        Me.lbli1.AutoSize = True
        Me.lbli1.Location = New System.Drawing.Point(3, 0)
        Me.lbli1.Name = "lbli1"
        Me.lbli1.Size = New System.Drawing.Size(15, 17)
        Me.lbli1.TabIndex = 44
        Me.lbli1.Text = "0"
        Me.lbli1.Visible = False
        '
        'lbli2
        '
        Me.lbli2.AutoSize = True
        Me.lbli2.Location = New System.Drawing.Point(16, 2)
        Me.lbli2.Name = "lbli2"
        Me.lbli2.Size = New System.Drawing.Size(15, 17)
        Me.lbli2.TabIndex = 45
        Me.lbli2.Text = "0"
        Me.lbli2.Visible = False
        '
        'lbli3
        '
        Me.lbli3.AutoSize = True
        Me.lbli3.Location = New System.Drawing.Point(28, 1)
        Me.lbli3.Name = "lbli3"
        Me.lbli3.Size = New System.Drawing.Size(15, 17)
        Me.lbli3.TabIndex = 46
        Me.lbli3.Text = "0"
        Me.lbli3.Visible = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LinkLabel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LinkLabel1.Location = New System.Drawing.Point(463, 34)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(111, 17)
        Me.LinkLabel1.TabIndex = 47
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Sub Total"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotcosto
        '
        Me.lbltotcosto.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbltotcosto.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotcosto.ForeColor = System.Drawing.Color.Navy
        Me.lbltotcosto.Location = New System.Drawing.Point(118, 51)
        Me.lbltotcosto.Name = "lbltotcosto"
        Me.lbltotcosto.Size = New System.Drawing.Size(54, 19)
        Me.lbltotcosto.TabIndex = 49
        Me.lbltotcosto.Text = "0"
        Me.lbltotcosto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltotcosto.Visible = False
        '
        'Label11
        '
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.ForeColor = System.Drawing.Color.Gray
        Me.Label11.Location = New System.Drawing.Point(118, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(109, 17)
        Me.Label11.TabIndex = 53
        Me.Label11.Text = "Total articulos"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblrenglon
        '
        Me.lblrenglon.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblrenglon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblrenglon.Location = New System.Drawing.Point(3, 17)
        Me.lblrenglon.Name = "lblrenglon"
        Me.lblrenglon.Size = New System.Drawing.Size(109, 17)
        Me.lblrenglon.TabIndex = 54
        Me.lblrenglon.Text = "0"
        Me.lblrenglon.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label24.ForeColor = System.Drawing.Color.Gray
        Me.Label24.Location = New System.Drawing.Point(3, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(109, 17)
        Me.Label24.TabIndex = 55
        Me.Label24.Text = "Total Renglones"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbltotalarticulos
        '
        Me.lbltotalarticulos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbltotalarticulos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltotalarticulos.Location = New System.Drawing.Point(118, 17)
        Me.lbltotalarticulos.Name = "lbltotalarticulos"
        Me.lbltotalarticulos.Size = New System.Drawing.Size(109, 17)
        Me.lbltotalarticulos.TabIndex = 56
        Me.lbltotalarticulos.Text = "0"
        Me.lbltotalarticulos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.Location = New System.Drawing.Point(233, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(109, 17)
        Me.Label14.TabIndex = 57
        Me.Label14.Text = "Precio con Iva"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblprecioiva
        '
        Me.lblprecioiva.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblprecioiva.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblprecioiva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblprecioiva.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblprecioiva.Location = New System.Drawing.Point(233, 17)
        Me.lblprecioiva.Name = "lblprecioiva"
        Me.lblprecioiva.Size = New System.Drawing.Size(109, 17)
        Me.lblprecioiva.TabIndex = 58
        Me.lblprecioiva.Text = "0"
        Me.lblprecioiva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label25.Location = New System.Drawing.Point(463, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(111, 17)
        Me.Label25.TabIndex = 61
        Me.Label25.Text = "Moneda:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblhidemone
        '
        Me.lblhidemone.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblhidemone.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhidemone.ForeColor = System.Drawing.Color.Green
        Me.lblhidemone.Location = New System.Drawing.Point(14, 54)
        Me.lblhidemone.Name = "lblhidemone"
        Me.lblhidemone.Size = New System.Drawing.Size(170, 16)
        Me.lblhidemone.TabIndex = 62
        Me.lblhidemone.Text = "0"
        Me.lblhidemone.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblhidemone.Visible = False
        '
        'lblmoneda
        '
        Me.lblmoneda.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblmoneda.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblmoneda.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmoneda.ForeColor = System.Drawing.Color.Green
        Me.lblmoneda.Location = New System.Drawing.Point(463, 17)
        Me.lblmoneda.Name = "lblmoneda"
        Me.lblmoneda.Size = New System.Drawing.Size(111, 17)
        Me.lblmoneda.TabIndex = 63
        Me.lblmoneda.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.db1, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel7, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel1, 0, 3)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 63)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 108.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 82.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(784, 438)
        Me.TableLayoutPanel2.TabIndex = 11
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6})
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.Location = New System.Drawing.Point(3, 211)
        Me.db1.MultiSelect = False
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(778, 142)
        Me.db1.TabIndex = 111
        '
        'Column6
        '
        Me.Column6.HeaderText = "Cantidad"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.px1)
        Me.Panel7.Controls.Add(Me.lblrestringir)
        Me.Panel7.Controls.Add(Me.Label12)
        Me.Panel7.Controls.Add(Me.Label7)
        Me.Panel7.Controls.Add(Me.Label6)
        Me.Panel7.Controls.Add(Me.Label2)
        Me.Panel7.Controls.Add(Me.lbltipe1)
        Me.Panel7.Controls.Add(Me.Label1)
        Me.Panel7.Controls.Add(Me.Label17)
        Me.Panel7.Controls.Add(Me.txtcant)
        Me.Panel7.Controls.Add(Me.CheckBox2)
        Me.Panel7.Controls.Add(Me.pxiva)
        Me.Panel7.Controls.Add(Me.Label29)
        Me.Panel7.Controls.Add(Me.txtprecio)
        Me.Panel7.Controls.Add(Me.pxexist)
        Me.Panel7.Controls.Add(Me.Button2)
        Me.Panel7.Controls.Add(Me.Label9)
        Me.Panel7.Controls.Add(Me.pxtipo)
        Me.Panel7.Controls.Add(Me.px2)
        Me.Panel7.Controls.Add(Me.Label33)
        Me.Panel7.Controls.Add(Me.Label35)
        Me.Panel7.Controls.Add(Me.Label36)
        Me.Panel7.Controls.Add(Me.txtsearch)
        Me.Panel7.Controls.Add(Me.Label37)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel7.Location = New System.Drawing.Point(3, 111)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(778, 94)
        Me.Panel7.TabIndex = 46
        '
        'px1
        '
        Me.px1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.px1.Location = New System.Drawing.Point(338, 1)
        Me.px1.MaxLength = 120
        Me.px1.Name = "px1"
        Me.px1.ReadOnly = True
        Me.px1.Size = New System.Drawing.Size(437, 25)
        Me.px1.TabIndex = 48
        '
        'lblrestringir
        '
        Me.lblrestringir.AutoSize = True
        Me.lblrestringir.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrestringir.ForeColor = System.Drawing.Color.Red
        Me.lblrestringir.Location = New System.Drawing.Point(166, 78)
        Me.lblrestringir.Name = "lblrestringir"
        Me.lblrestringir.Size = New System.Drawing.Size(96, 17)
        Me.lblrestringir.TabIndex = 111
        Me.lblrestringir.Text = "Pulse Enter....."
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Yellow
        Me.Label12.Location = New System.Drawing.Point(610, 53)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(72, 25)
        Me.Label12.TabIndex = 110
        Me.Label12.Text = "Cantidad"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(399, 54)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(92, 24)
        Me.Label7.TabIndex = 109
        Me.Label7.Text = "Precio Bs."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(212, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 21)
        Me.Label6.TabIndex = 108
        Me.Label6.Text = "F10"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Yellow
        Me.Label2.Location = New System.Drawing.Point(6, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 21)
        Me.Label2.TabIndex = 107
        Me.Label2.Text = "Buscar por"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbltipe1
        '
        Me.lbltipe1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbltipe1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltipe1.ForeColor = System.Drawing.Color.Yellow
        Me.lbltipe1.Location = New System.Drawing.Point(85, 5)
        Me.lbltipe1.Name = "lbltipe1"
        Me.lbltipe1.Size = New System.Drawing.Size(124, 21)
        Me.lbltipe1.TabIndex = 106
        Me.lbltipe1.Text = "Productos"
        Me.lbltipe1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(6, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 24)
        Me.Label1.TabIndex = 105
        Me.Label1.Text = "Código"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Blue
        Me.Label29.Location = New System.Drawing.Point(6, 55)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(204, 17)
        Me.Label29.TabIndex = 104
        Me.Label29.Text = "Escriba el Código y Pulse Enter....."
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(254, 3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(78, 24)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = "Descripción"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(640, 28)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(70, 25)
        Me.Label33.TabIndex = 18
        Me.Label33.Text = "Existencia"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(254, 54)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(78, 24)
        Me.Label35.TabIndex = 16
        Me.Label35.Text = "Iva"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label36.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(555, 28)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(40, 24)
        Me.Label36.TabIndex = 14
        Me.Label36.Text = "Tipo"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtsearch
        '
        Me.txtsearch.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtsearch.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsearch.Location = New System.Drawing.Point(85, 27)
        Me.txtsearch.MaxLength = 15
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.Size = New System.Drawing.Size(124, 25)
        Me.txtsearch.TabIndex = 5
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(254, 28)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(78, 24)
        Me.Label37.TabIndex = 13
        Me.Label37.Text = "Depart."
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 195.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 359)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(778, 76)
        Me.TableLayoutPanel1.TabIndex = 44
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lbltotalventa)
        Me.Panel1.Controls.Add(Me.lblhidemone)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(586, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(189, 70)
        Me.Panel1.TabIndex = 1
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 5
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.lblmoneda, 4, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel3, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label10, 2, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.lbltotcosto, 1, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label25, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblimpuestos, 3, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.Label8, 3, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.lbliva, 2, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.lblprecioiva, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.LinkLabel1, 4, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label14, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.LBLSUBtotal, 4, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.lbltotalarticulos, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label24, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label11, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblrenglon, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lblprr, 1, 2)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 4
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(577, 70)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lblb4)
        Me.Panel3.Controls.Add(Me.lblb3)
        Me.Panel3.Controls.Add(Me.lblb2)
        Me.Panel3.Controls.Add(Me.lblb1)
        Me.Panel3.Controls.Add(Me.lbli1)
        Me.Panel3.Controls.Add(Me.lbli2)
        Me.Panel3.Controls.Add(Me.lbli3)
        Me.Panel3.Location = New System.Drawing.Point(3, 54)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(109, 13)
        Me.Panel3.TabIndex = 52
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Location = New System.Drawing.Point(233, 34)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(109, 17)
        Me.Label10.TabIndex = 53
        Me.Label10.Text = "Tasas"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblotracambia)
        Me.Panel2.Controls.Add(Me.lblivaret)
        Me.Panel2.Controls.Add(Me.lblislr)
        Me.Panel2.Controls.Add(Me.ListBox1)
        Me.Panel2.Controls.Add(Me.lblmodelo)
        Me.Panel2.Controls.Add(Me.lblubica)
        Me.Panel2.Controls.Add(Me.lblelcosto)
        Me.Panel2.Controls.Add(Me.lblsearch)
        Me.Panel2.Controls.Add(Me.lblextrax)
        Me.Panel2.Controls.Add(Me.lblfind7)
        Me.Panel2.Controls.Add(Me.lblden)
        Me.Panel2.Location = New System.Drawing.Point(248, 274)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(335, 94)
        Me.Panel2.TabIndex = 214
        Me.Panel2.Visible = False
        '
        'lblotracambia
        '
        Me.lblotracambia.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblotracambia.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblotracambia.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblotracambia.Location = New System.Drawing.Point(96, 67)
        Me.lblotracambia.Name = "lblotracambia"
        Me.lblotracambia.Size = New System.Drawing.Size(35, 22)
        Me.lblotracambia.TabIndex = 142
        Me.lblotracambia.Text = "0"
        Me.lblotracambia.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblivaret
        '
        Me.lblivaret.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblivaret.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblivaret.ForeColor = System.Drawing.Color.Navy
        Me.lblivaret.Location = New System.Drawing.Point(283, 8)
        Me.lblivaret.Name = "lblivaret"
        Me.lblivaret.Size = New System.Drawing.Size(49, 19)
        Me.lblivaret.TabIndex = 124
        Me.lblivaret.Text = "0"
        Me.lblivaret.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblislr
        '
        Me.lblislr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblislr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblislr.ForeColor = System.Drawing.Color.Navy
        Me.lblislr.Location = New System.Drawing.Point(283, 32)
        Me.lblislr.Name = "lblislr"
        Me.lblislr.Size = New System.Drawing.Size(49, 19)
        Me.lblislr.TabIndex = 123
        Me.lblislr.Text = "0"
        Me.lblislr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblmodelo
        '
        Me.lblmodelo.AutoSize = True
        Me.lblmodelo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmodelo.Location = New System.Drawing.Point(185, 42)
        Me.lblmodelo.Name = "lblmodelo"
        Me.lblmodelo.Size = New System.Drawing.Size(45, 17)
        Me.lblmodelo.TabIndex = 44
        Me.lblmodelo.Text = "Tipo 1"
        Me.lblmodelo.Visible = False
        '
        'lblubica
        '
        Me.lblubica.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblubica.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblubica.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblubica.Location = New System.Drawing.Point(115, 39)
        Me.lblubica.Name = "lblubica"
        Me.lblubica.Size = New System.Drawing.Size(31, 22)
        Me.lblubica.TabIndex = 120
        Me.lblubica.Text = "0"
        Me.lblubica.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblubica.Visible = False
        '
        'lblextrax
        '
        Me.lblextrax.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblextrax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblextrax.Location = New System.Drawing.Point(11, 8)
        Me.lblextrax.Name = "lblextrax"
        Me.lblextrax.Size = New System.Drawing.Size(31, 22)
        Me.lblextrax.TabIndex = 20
        Me.lblextrax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblextrax.Visible = False
        '
        'lblfind7
        '
        Me.lblfind7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblfind7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfind7.Location = New System.Drawing.Point(48, 8)
        Me.lblfind7.Name = "lblfind7"
        Me.lblfind7.Size = New System.Drawing.Size(27, 22)
        Me.lblfind7.TabIndex = 21
        Me.lblfind7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblfind7.Visible = False
        '
        'lblden
        '
        Me.lblden.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblden.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblden.Location = New System.Drawing.Point(147, 8)
        Me.lblden.Name = "lblden"
        Me.lblden.Size = New System.Drawing.Size(29, 22)
        Me.lblden.TabIndex = 38
        Me.lblden.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblden.Visible = False
        '
        'Presupuestos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 501)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(800, 500)
        Me.Name = "Presupuestos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Presupuestos"
        Me.mc1.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
