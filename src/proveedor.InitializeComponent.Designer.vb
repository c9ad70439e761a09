Partial Class proveedor
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.mnuprovee = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuevoProveedorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditarDatosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminarProveedorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportarListadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListadoDeProveedoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProveedorActualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AvanzadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AumentarSaldoAFavorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.DevoluciónDeSaldoAFavorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdsaLVAR = New System.Windows.Forms.ToolStripButton()
        Me.cmdcancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlaumentarsaldo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lblid = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblaccion = New System.Windows.Forms.Label()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.lblproveed = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtdescribe = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtrif = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtdir = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txttel = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtvendedor = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtcorreo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtotros = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtweb = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtimport = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtbanco = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtncuenta = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtbancod = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtobserva = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblfact = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lbldeuda = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblsaldo = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.tlpagar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlanularpago = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.label48 = New System.Windows.Forms.ToolStripLabel()
        Me.lblsaldoinf = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.dbfact = New System.Windows.Forms.DataGridView()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.dbpago = New System.Windows.Forms.DataGridView()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lbltdocs = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.lbltdeud = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.lbltpagado = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.DocumentosPendientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TodosLosDocumentosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacturasPagadasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlwhere = New System.Windows.Forms.ToolStripDropDownButton()
        Me.HOYToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdfind = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton16 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.date2 = New System.Windows.Forms.DateTimePicker()
        Me.lblinforma = New System.Windows.Forms.Label()
        Me.dbhistoricpay = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.tc1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PagarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuprovee.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        CType(Me.dbfact, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        CType(Me.dbpago, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dbhistoricpay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.tc1.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuprovee
        '
        Me.mnuprovee.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.ImprimirToolStripMenuItem, Me.AvanzadosToolStripMenuItem})
        Me.mnuprovee.Name = "mnuprovee"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoProveedorToolStripMenuItem, Me.EditarDatosToolStripMenuItem, Me.EliminarProveedorToolStripMenuItem, Me.ToolStripSeparator1, Me.ExportarListadoToolStripMenuItem, Me.ToolStripSeparator2, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
        '
        'NuevoProveedorToolStripMenuItem
        '
        Me.NuevoProveedorToolStripMenuItem.Image = My.Resources.Resources.add
        Me.NuevoProveedorToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NuevoProveedorToolStripMenuItem.Name = "NuevoProveedorToolStripMenuItem"
        Me.NuevoProveedorToolStripMenuItem.Text = "Nuevo Proveedor"
        '
        'EditarDatosToolStripMenuItem
        '
        Me.EditarDatosToolStripMenuItem.Image = My.Resources.Resources.style_edit
        Me.EditarDatosToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EditarDatosToolStripMenuItem.Name = "EditarDatosToolStripMenuItem"
        Me.EditarDatosToolStripMenuItem.Text = "Editar Datos"
        '
        'EliminarProveedorToolStripMenuItem
        '
        Me.EliminarProveedorToolStripMenuItem.Image = My.Resources.Resources.delete
        Me.EliminarProveedorToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EliminarProveedorToolStripMenuItem.Name = "EliminarProveedorToolStripMenuItem"
        Me.EliminarProveedorToolStripMenuItem.Text = "Eliminar Proveedor"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'ExportarListadoToolStripMenuItem
        '
        Me.ExportarListadoToolStripMenuItem.Image = My.Resources.Resources.page_white
        Me.ExportarListadoToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ExportarListadoToolStripMenuItem.Name = "ExportarListadoToolStripMenuItem"
        Me.ExportarListadoToolStripMenuItem.Text = "Exportar Listado"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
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
        Me.ImprimirToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListadoDeProveedoresToolStripMenuItem, Me.ProveedorActualToolStripMenuItem})
        Me.ImprimirToolStripMenuItem.Name = "ImprimirToolStripMenuItem"
        Me.ImprimirToolStripMenuItem.Text = "Imprimir"
        '
        'ListadoDeProveedoresToolStripMenuItem
        '
        Me.ListadoDeProveedoresToolStripMenuItem.Image = My.Resources.Resources.printer_empty
        Me.ListadoDeProveedoresToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ListadoDeProveedoresToolStripMenuItem.Name = "ListadoDeProveedoresToolStripMenuItem"
        Me.ListadoDeProveedoresToolStripMenuItem.Text = "Listado de Proveedores"
        '
        'ProveedorActualToolStripMenuItem
        '
        Me.ProveedorActualToolStripMenuItem.Name = "ProveedorActualToolStripMenuItem"
        Me.ProveedorActualToolStripMenuItem.Text = "Proveedor Actual"
        '
        'AvanzadosToolStripMenuItem
        '
        Me.AvanzadosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AumentarSaldoAFavorToolStripMenuItem, Me.ToolStripSeparator9, Me.DevoluciónDeSaldoAFavorToolStripMenuItem})
        Me.AvanzadosToolStripMenuItem.Name = "AvanzadosToolStripMenuItem"
        Me.AvanzadosToolStripMenuItem.Text = "Avanzados"
        '
        'AumentarSaldoAFavorToolStripMenuItem
        '
        Me.AumentarSaldoAFavorToolStripMenuItem.Image = My.Resources.Resources.coins_add
        Me.AumentarSaldoAFavorToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.AumentarSaldoAFavorToolStripMenuItem.Name = "AumentarSaldoAFavorToolStripMenuItem"
        Me.AumentarSaldoAFavorToolStripMenuItem.Text = "Aumentar Saldo a Favor"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        '
        'DevoluciónDeSaldoAFavorToolStripMenuItem
        '
        Me.DevoluciónDeSaldoAFavorToolStripMenuItem.Image = My.Resources.Resources.coins_delete
        Me.DevoluciónDeSaldoAFavorToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DevoluciónDeSaldoAFavorToolStripMenuItem.Name = "DevoluciónDeSaldoAFavorToolStripMenuItem"
        Me.DevoluciónDeSaldoAFavorToolStripMenuItem.Text = "Devolución de Saldo a Favor"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton3, Me.ToolStripButton7, Me.ToolStripSeparator3, Me.cmdsaLVAR, Me.cmdcancel, Me.ToolStripSeparator4, Me.ToolStripButton6, Me.ToolStripButton2, Me.ToolStripButton5, Me.ToolStripSeparator5, Me.tlaumentarsaldo, Me.ToolStripButton8, Me.ToolStripSeparator12, Me.ToolStripSeparator6, Me.ToolStripLabel1, Me.lblid, Me.ToolStripSeparator13, Me.ToolStripSeparator7, Me.ToolStripButton12, Me.ToolStripSeparator8})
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
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = My.Resources.Resources.style_edit
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Text = "Editar"
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Image = My.Resources.Resources.delete
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Text = "Eliminar"
        Me.ToolStripButton7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'cmdsaLVAR
        '
        Me.cmdsaLVAR.Enabled = False
        Me.cmdsaLVAR.Image = My.Resources.Resources.disk
        Me.cmdsaLVAR.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdsaLVAR.Name = "cmdsaLVAR"
        Me.cmdsaLVAR.Text = "Guardar"
        Me.cmdsaLVAR.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = My.Resources.Resources.table_refresh
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Text = "Actualizar"
        Me.ToolStripButton6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.printer_empty
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Text = "Imprimir"
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton2.ToolTipText = "Imprimir Proveedor Actual"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Text = "Tool Strip Button 5"
        Me.ToolStripButton5.Visible = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'tlaumentarsaldo
        '
        Me.tlaumentarsaldo.Image = My.Resources.Resources.coins_add
        Me.tlaumentarsaldo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlaumentarsaldo.Name = "tlaumentarsaldo"
        Me.tlaumentarsaldo.Text = "Aumentar Saldo"
        Me.tlaumentarsaldo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tlaumentarsaldo.ToolTipText = "Aumentar Saldo a Favor"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Image = My.Resources.Resources.coins_delete
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Text = "Devolver Saldo"
        Me.ToolStripButton8.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton8.ToolTipText = "Devolución de Saldo a Favor"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Text = "ID Proveedor:"
        '
        'lblid
        '
        Me.lblid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblid.Name = "lblid"
        Me.lblid.Text = "0"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.Image = My.Resources.Resources.door_out
        Me.ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Text = "Salir"
        Me.ToolStripButton12.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Listado de Proveedores"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label47, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.db1, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.lblproveed, 0, 3)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Label47
        '
        Me.Label47.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.Name = "Label47"
        Me.Label47.TabIndex = 0
        Me.Label47.Text = "Listado de Proveedores"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblaccion)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.TextBox1)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Name = "Panel2"
        Me.Panel2.TabIndex = 1
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(4, 3)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(66, 24)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "Buscar"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(76, 3)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(282, 20)
        Me.TextBox1.TabIndex = 1
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(364, 3)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(234, 24)
        Me.Label21.TabIndex = 2
        Me.Label21.Text = "(Nombre o RIF y pulse Intro)"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.ForeColor = System.Drawing.Color.Gray
        Me.Label18.Location = New System.Drawing.Point(604, 3)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(186, 24)
        Me.Label18.TabIndex = 3
        Me.Label18.Text = "Seleccione con Intro"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblaccion
        '
        Me.lblaccion.Location = New System.Drawing.Point(796, 3)
        Me.lblaccion.Name = "lblaccion"
        Me.lblaccion.Size = New System.Drawing.Size(30, 24)
        Me.lblaccion.TabIndex = 4
        Me.lblaccion.Text = "0"
        Me.lblaccion.Visible = False
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.BackgroundColor = System.Drawing.Color.White
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.TabIndex = 2
        '
        'lblproveed
        '
        Me.lblproveed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblproveed.ForeColor = System.Drawing.Color.Navy
        Me.lblproveed.Name = "lblproveed"
        Me.lblproveed.TabIndex = 3
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Datos del Proveedor"
        Me.TabPage2.UseVisualStyleBackColor = True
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
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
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
        Me.Label113.Text = "Datos del Proveedor"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblsaldo)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.lbldeuda)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.lblfact)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.txtobserva)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.txtbancod)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.txtncuenta)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.txtbanco)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.txtimport)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.txtweb)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.txtotros)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtcorreo)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtvendedor)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.txttel)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtdir)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtrif)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtdescribe)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.AutoScroll = True
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Name = "Panel1"
        Me.Panel1.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(6, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(132, 24)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Empresa / Proveedor"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdescribe
        '
        Me.txtdescribe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdescribe.Location = New System.Drawing.Point(144, 6)
        Me.txtdescribe.Name = "txtdescribe"
        Me.txtdescribe.Size = New System.Drawing.Size(454, 20)
        Me.txtdescribe.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(604, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 24)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "RIF"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtrif
        '
        Me.txtrif.Location = New System.Drawing.Point(673, 6)
        Me.txtrif.Name = "txtrif"
        Me.txtrif.Size = New System.Drawing.Size(201, 20)
        Me.txtrif.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(6, 34)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(132, 24)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Dirección"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdir
        '
        Me.txtdir.Location = New System.Drawing.Point(144, 34)
        Me.txtdir.Name = "txtdir"
        Me.txtdir.Size = New System.Drawing.Size(730, 20)
        Me.txtdir.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(6, 62)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(132, 24)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Teléfono"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txttel
        '
        Me.txttel.Location = New System.Drawing.Point(144, 62)
        Me.txttel.Name = "txttel"
        Me.txttel.Size = New System.Drawing.Size(224, 20)
        Me.txttel.TabIndex = 7
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(374, 62)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(86, 24)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "Vendedor"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtvendedor
        '
        Me.txtvendedor.Location = New System.Drawing.Point(466, 62)
        Me.txtvendedor.Name = "txtvendedor"
        Me.txtvendedor.Size = New System.Drawing.Size(408, 20)
        Me.txtvendedor.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(6, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(132, 24)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Correo"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcorreo
        '
        Me.txtcorreo.Location = New System.Drawing.Point(144, 90)
        Me.txtcorreo.Name = "txtcorreo"
        Me.txtcorreo.Size = New System.Drawing.Size(224, 20)
        Me.txtcorreo.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(374, 90)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 24)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Otro Correo"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtotros
        '
        Me.txtotros.Location = New System.Drawing.Point(466, 90)
        Me.txtotros.Name = "txtotros"
        Me.txtotros.Size = New System.Drawing.Size(408, 20)
        Me.txtotros.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(6, 118)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(132, 24)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Página Web"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtweb
        '
        Me.txtweb.Location = New System.Drawing.Point(144, 118)
        Me.txtweb.Name = "txtweb"
        Me.txtweb.Size = New System.Drawing.Size(224, 20)
        Me.txtweb.TabIndex = 15
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(374, 118)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(86, 24)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Importación"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtimport
        '
        Me.txtimport.Location = New System.Drawing.Point(466, 118)
        Me.txtimport.Name = "txtimport"
        Me.txtimport.Size = New System.Drawing.Size(408, 20)
        Me.txtimport.TabIndex = 17
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(6, 146)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(132, 24)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Banco"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtbanco
        '
        Me.txtbanco.Location = New System.Drawing.Point(144, 146)
        Me.txtbanco.Name = "txtbanco"
        Me.txtbanco.Size = New System.Drawing.Size(224, 20)
        Me.txtbanco.TabIndex = 19
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(374, 146)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(86, 24)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Nº Cuenta"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtncuenta
        '
        Me.txtncuenta.Location = New System.Drawing.Point(466, 146)
        Me.txtncuenta.Name = "txtncuenta"
        Me.txtncuenta.Size = New System.Drawing.Size(224, 20)
        Me.txtncuenta.TabIndex = 21
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(696, 146)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(63, 24)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "Código"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtbancod
        '
        Me.txtbancod.Location = New System.Drawing.Point(765, 146)
        Me.txtbancod.Name = "txtbancod"
        Me.txtbancod.Size = New System.Drawing.Size(109, 20)
        Me.txtbancod.TabIndex = 23
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(6, 174)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(132, 24)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "Observaciones"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtobserva
        '
        Me.txtobserva.Location = New System.Drawing.Point(144, 174)
        Me.txtobserva.Multiline = True
        Me.txtobserva.Name = "txtobserva"
        Me.txtobserva.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtobserva.Size = New System.Drawing.Size(730, 52)
        Me.txtobserva.TabIndex = 25
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(6, 230)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(178, 24)
        Me.Label16.TabIndex = 26
        Me.Label16.Text = "Documentos por Pagar"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblfact
        '
        Me.lblfact.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblfact.Location = New System.Drawing.Point(190, 230)
        Me.lblfact.Name = "lblfact"
        Me.lblfact.Size = New System.Drawing.Size(86, 24)
        Me.lblfact.TabIndex = 27
        Me.lblfact.Text = "0"
        Me.lblfact.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(293, 230)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(178, 24)
        Me.Label13.TabIndex = 28
        Me.Label13.Text = "Total Deuda Actual"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbldeuda
        '
        Me.lbldeuda.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbldeuda.Location = New System.Drawing.Point(477, 230)
        Me.lbldeuda.Name = "lbldeuda"
        Me.lbldeuda.Size = New System.Drawing.Size(109, 24)
        Me.lbldeuda.TabIndex = 29
        Me.lbldeuda.Text = "0"
        Me.lbldeuda.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(604, 230)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(143, 24)
        Me.Label19.TabIndex = 30
        Me.Label19.Text = "Saldo a Favor"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblsaldo
        '
        Me.lblsaldo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblsaldo.Location = New System.Drawing.Point(753, 230)
        Me.lblsaldo.Name = "lblsaldo"
        Me.lblsaldo.Size = New System.Drawing.Size(109, 24)
        Me.lblsaldo.TabIndex = 31
        Me.lblsaldo.Text = "0"
        Me.lblsaldo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.TableLayoutPanel5)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.TabIndex = 2
        Me.TabPage6.Text = "Cuentas por Pagar"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.Label14, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.ToolStrip3, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.TabControl3, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel4, 0, 3)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 4
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'Label14
        '
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Documentos por Pagar"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlpagar, Me.ToolStripSeparator10, Me.tlanularpago, Me.ToolStripSeparator16, Me.label48, Me.lblsaldoinf, Me.ToolStripSeparator17, Me.ToolStripButton4, Me.ToolStripSeparator11, Me.ToolStripButton11})
        Me.ToolStrip3.Name = "ToolStrip3"
        '
        'tlpagar
        '
        Me.tlpagar.Enabled = False
        Me.tlpagar.Image = My.Resources.Resources.cash
        Me.tlpagar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlpagar.Name = "tlpagar"
        Me.tlpagar.Text = "Pagar"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        '
        'tlanularpago
        '
        Me.tlanularpago.Enabled = False
        Me.tlanularpago.Image = My.Resources.Resources.delete
        Me.tlanularpago.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlanularpago.Name = "tlanularpago"
        Me.tlanularpago.Text = "Anular Pago"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        '
        'label48
        '
        Me.label48.Name = "label48"
        Me.label48.Text = "Total Deuda Actual"
        '
        'lblsaldoinf
        '
        Me.lblsaldoinf.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsaldoinf.Name = "lblsaldoinf"
        Me.lblsaldoinf.Text = "0"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = My.Resources.Resources.printer_empty
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Text = "Imprimir"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.Image = My.Resources.Resources.page_white
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Text = "Exportar"
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.TabPage7)
        Me.TabControl3.Controls.Add(Me.TabPage8)
        Me.TabControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.TabIndex = 1
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.dbfact)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.TabIndex = 0
        Me.TabPage7.Text = "Documentos"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'dbfact
        '
        Me.dbfact.AllowUserToAddRows = False
        Me.dbfact.AllowUserToDeleteRows = False
        Me.dbfact.BackgroundColor = System.Drawing.Color.White
        Me.dbfact.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbfact.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbfact.Name = "dbfact"
        Me.dbfact.ReadOnly = True
        Me.dbfact.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbfact.TabIndex = 0
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.DataGridView2)
        Me.TabPage8.Controls.Add(Me.dbpago)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.TabIndex = 1
        Me.TabPage8.Text = "Pagos"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'dbpago
        '
        Me.dbpago.AllowUserToAddRows = False
        Me.dbpago.AllowUserToDeleteRows = False
        Me.dbpago.BackgroundColor = System.Drawing.Color.White
        Me.dbpago.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbpago.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbpago.Name = "dbpago"
        Me.dbpago.ReadOnly = True
        Me.dbpago.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbpago.TabIndex = 0
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.Size = New System.Drawing.Size(10, 10)
        Me.DataGridView2.TabIndex = 1
        Me.DataGridView2.Visible = False
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 6
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 24.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Label22, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lbltdocs, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label51, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lbltdeud, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label53, 4, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lbltpagado, 5, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.TabIndex = 2
        '
        'Label22
        '
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label22.Name = "Label22"
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Documentos"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltdocs
        '
        Me.lbltdocs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltdocs.Name = "lbltdocs"
        Me.lbltdocs.TabIndex = 1
        Me.lbltdocs.Text = "0"
        Me.lbltdocs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label51
        '
        Me.Label51.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label51.Name = "Label51"
        Me.Label51.TabIndex = 2
        Me.Label51.Text = "Total Documentos"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltdeud
        '
        Me.lbltdeud.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltdeud.Name = "lbltdeud"
        Me.lbltdeud.TabIndex = 3
        Me.lbltdeud.Text = "0"
        Me.lbltdeud.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label53
        '
        Me.Label53.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label53.Name = "Label53"
        Me.Label53.TabIndex = 4
        Me.Label53.Text = "Total Pagado"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltpagado
        '
        Me.lbltpagado.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltpagado.Name = "lbltpagado"
        Me.lbltpagado.TabIndex = 5
        Me.lbltpagado.Text = "0"
        Me.lbltpagado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.TabIndex = 3
        Me.TabPage5.Text = "Histórico"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label17, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ToolStrip2, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel3, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.dbhistoricpay, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel6, 0, 4)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 5
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.AutoSize))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'Label17
        '
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Histórico de Documentos"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton9, Me.ToolStripSeparator14, Me.tlwhere, Me.cmdfind, Me.ToolStripSeparator15, Me.ToolStripButton16, Me.ToolStripButton10})
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DocumentosPendientesToolStripMenuItem, Me.TodosLosDocumentosToolStripMenuItem, Me.FacturasPagadasToolStripMenuItem})
        Me.ToolStripButton9.Image = My.Resources.Resources.page_white
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Text = "Documentos"
        '
        'DocumentosPendientesToolStripMenuItem
        '
        Me.DocumentosPendientesToolStripMenuItem.Name = "DocumentosPendientesToolStripMenuItem"
        Me.DocumentosPendientesToolStripMenuItem.Text = "Documentos Pendientes"
        '
        'TodosLosDocumentosToolStripMenuItem
        '
        Me.TodosLosDocumentosToolStripMenuItem.Name = "TodosLosDocumentosToolStripMenuItem"
        Me.TodosLosDocumentosToolStripMenuItem.Text = "Todos los Documentos"
        '
        'FacturasPagadasToolStripMenuItem
        '
        Me.FacturasPagadasToolStripMenuItem.Name = "FacturasPagadasToolStripMenuItem"
        Me.FacturasPagadasToolStripMenuItem.Text = "Facturas Pagadas"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        '
        'tlwhere
        '
        Me.tlwhere.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HOYToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.tlwhere.Name = "tlwhere"
        Me.tlwhere.Text = "MES ACTUAL"
        '
        'HOYToolStripMenuItem
        '
        Me.HOYToolStripMenuItem.Name = "HOYToolStripMenuItem"
        Me.HOYToolStripMenuItem.Text = "HOY"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "MES ACTUAL"
        '
        'cmdfind
        '
        Me.cmdfind.Image = My.Resources.Resources.buscar
        Me.cmdfind.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdfind.Name = "cmdfind"
        Me.cmdfind.Text = "Consultar"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        '
        'ToolStripButton16
        '
        Me.ToolStripButton16.Image = My.Resources.Resources.printer_empty
        Me.ToolStripButton16.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton16.Name = "ToolStripButton16"
        Me.ToolStripButton16.Text = "Imprimir"
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.Image = My.Resources.Resources.page_white
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Text = "Exportar"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lblinforma)
        Me.Panel3.Controls.Add(Me.date2)
        Me.Panel3.Controls.Add(Me.Label24)
        Me.Panel3.Controls.Add(Me.date1)
        Me.Panel3.Controls.Add(Me.Label23)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Name = "Panel3"
        Me.Panel3.TabIndex = 1
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(4, 4)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(49, 26)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "Desde"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'date1
        '
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.date1.Location = New System.Drawing.Point(59, 4)
        Me.date1.Name = "date1"
        Me.date1.Size = New System.Drawing.Size(126, 26)
        Me.date1.TabIndex = 1
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(202, 4)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(49, 26)
        Me.Label24.TabIndex = 2
        Me.Label24.Text = "Hasta"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'date2
        '
        Me.date2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.date2.Location = New System.Drawing.Point(257, 4)
        Me.date2.Name = "date2"
        Me.date2.Size = New System.Drawing.Size(126, 26)
        Me.date2.TabIndex = 3
        '
        'lblinforma
        '
        Me.lblinforma.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblinforma.ForeColor = System.Drawing.Color.Navy
        Me.lblinforma.Location = New System.Drawing.Point(411, 4)
        Me.lblinforma.Name = "lblinforma"
        Me.lblinforma.Size = New System.Drawing.Size(324, 26)
        Me.lblinforma.TabIndex = 4
        Me.lblinforma.Text = "Sin Selección"
        Me.lblinforma.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dbhistoricpay
        '
        Me.dbhistoricpay.AllowUserToAddRows = False
        Me.dbhistoricpay.AllowUserToDeleteRows = False
        Me.dbhistoricpay.BackgroundColor = System.Drawing.Color.White
        Me.dbhistoricpay.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbhistoricpay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbhistoricpay.Name = "dbhistoricpay"
        Me.dbhistoricpay.ReadOnly = True
        Me.dbhistoricpay.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbhistoricpay.TabIndex = 2
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 6
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 8.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 22.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 24.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.Label26, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label25, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label28, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label30, 3, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label29, 4, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label27, 5, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.TabIndex = 3
        '
        'Label26
        '
        Me.Label26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label26.Name = "Label26"
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "Documentos por Pagar"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label25.Name = "Label25"
        Me.Label25.TabIndex = 1
        Me.Label25.Text = "0"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label28.Name = "Label28"
        Me.Label28.TabIndex = 2
        Me.Label28.Text = "Total Documentos"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label30.Name = "Label30"
        Me.Label30.TabIndex = 3
        Me.Label30.Text = "0"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Me.Label29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label29.Name = "Label29"
        Me.Label29.TabIndex = 4
        Me.Label29.Text = "Total Pagado"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label27.Name = "Label27"
        Me.Label27.TabIndex = 5
        Me.Label27.Text = "0"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tc1
        '
        Me.tc1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PagarToolStripMenuItem})
        Me.tc1.Name = "tc1"
        '
        'PagarToolStripMenuItem
        '
        Me.PagarToolStripMenuItem.Name = "PagarToolStripMenuItem"
        Me.PagarToolStripMenuItem.Text = "Pagar"
        '
        'proveedor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(960, 620)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.mnuprovee)
        Me.MainMenuStrip = Me.mnuprovee
        Me.MinimumSize = New System.Drawing.Size(880, 560)
        Me.Name = "proveedor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Proveedores"
        Me.tc1.ResumeLayout(False)
        Me.tc1.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        CType(Me.dbhistoricpay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dbpago, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        CType(Me.dbfact, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.TabControl3.ResumeLayout(False)
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.mnuprovee.ResumeLayout(False)
        Me.mnuprovee.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
