Partial Class ImportarBasetxt
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImportarBasetxt))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClientesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProductosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProveedoresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ty1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.button2 = New System.Windows.Forms.ToolStripButton()
        Me.btnsave = New System.Windows.Forms.ToolStripButton()
        Me.btnrevisar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btninicia = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblstatus = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.label48 = New System.Windows.Forms.ToolStripLabel()
        Me.lbltotalf = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.Pb1 = New System.Windows.Forms.ProgressBar()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.dbi1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.db2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.galter = New System.Windows.Forms.Panel()
        Me.cmbcol = New System.Windows.Forms.NumericUpDown()
        Me.lbltotalfilas = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.lblruta = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.g12 = New System.Windows.Forms.GroupBox()
        Me.c12 = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.g11 = New System.Windows.Forms.GroupBox()
        Me.c11 = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.g10 = New System.Windows.Forms.GroupBox()
        Me.c10 = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.G1 = New System.Windows.Forms.GroupBox()
        Me.c1 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.g2 = New System.Windows.Forms.GroupBox()
        Me.c2 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.g6 = New System.Windows.Forms.GroupBox()
        Me.c6 = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.g3 = New System.Windows.Forms.GroupBox()
        Me.c3 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.g7 = New System.Windows.Forms.GroupBox()
        Me.c7 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.g4 = New System.Windows.Forms.GroupBox()
        Me.c4 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.g8 = New System.Windows.Forms.GroupBox()
        Me.c8 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.g5 = New System.Windows.Forms.GroupBox()
        Me.c5 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.g9 = New System.Windows.Forms.GroupBox()
        Me.c9 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblselecciona = New System.Windows.Forms.Label()
        Me.g13 = New System.Windows.Forms.GroupBox()
        Me.c13 = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.ty1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dbi1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.db2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.galter.SuspendLayout()
        CType(Me.cmbcol, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.g12.SuspendLayout()
        Me.g11.SuspendLayout()
        Me.g10.SuspendLayout()
        Me.G1.SuspendLayout()
        Me.g2.SuspendLayout()
        Me.g6.SuspendLayout()
        Me.g3.SuspendLayout()
        Me.g7.SuspendLayout()
        Me.g4.SuspendLayout()
        Me.g8.SuspendLayout()
        Me.g5.SuspendLayout()
        Me.g9.SuspendLayout()
        Me.g13.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(764, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClientesToolStripMenuItem, Me.ProductosToolStripMenuItem, Me.ProveedoresToolStripMenuItem, Me.ToolStripSeparator1, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'ClientesToolStripMenuItem
        '
        Me.ClientesToolStripMenuItem.Name = "ClientesToolStripMenuItem"
        Me.ClientesToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.ClientesToolStripMenuItem.Text = "&Clientes"
        '
        'ProductosToolStripMenuItem
        '
        Me.ProductosToolStripMenuItem.Name = "ProductosToolStripMenuItem"
        Me.ProductosToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.ProductosToolStripMenuItem.Text = "&Productos"
        '
        'ProveedoresToolStripMenuItem
        '
        Me.ProveedoresToolStripMenuItem.Name = "ProveedoresToolStripMenuItem"
        Me.ProveedoresToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.ProveedoresToolStripMenuItem.Text = "Proveedores"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(136, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'ty1
        '
        Me.ty1.ColumnCount = 1
        Me.ty1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ty1.Controls.Add(Me.ToolStrip1, 0, 0)
        Me.ty1.Controls.Add(Me.Pb1, 0, 3)
        Me.ty1.Controls.Add(Me.TabControl1, 0, 2)
        Me.ty1.Controls.Add(Me.Panel1, 0, 1)
        Me.ty1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ty1.Enabled = False
        Me.ty1.Location = New System.Drawing.Point(0, 24)
        Me.ty1.Name = "ty1"
        Me.ty1.RowCount = 4
        Me.ty1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.ty1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 298.0!))
        Me.ty1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.ty1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.ty1.Size = New System.Drawing.Size(764, 497)
        Me.ty1.TabIndex = 3
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.button2, Me.btnsave, Me.btnrevisar, Me.ToolStripSeparator3, Me.btninicia, Me.ToolStripSeparator4, Me.lblstatus, Me.ToolStripSeparator5, Me.label48, Me.lbltotalf, Me.ToolStripSeparator2, Me.ToolStripButton1, Me.ToolStripButton2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(764, 25)
        Me.ToolStrip1.TabIndex = 209
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'button2
        '
        Me.button2.Enabled = False
        Me.button2.Image = My.Resources.Resources.Open
        Me.button2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(53, 22)
        Me.button2.Text = "Abrir"
        '
        'btnsave
        '
        Me.btnsave.Enabled = False
        Me.btnsave.Image = My.Resources.Resources.disk
        Me.btnsave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(69, 22)
        Me.btnsave.Text = "Guardar"
        Me.btnsave.ToolTipText = "Guardar Compra"
        '
        'btnrevisar
        '
        Me.btnrevisar.Enabled = False
        Me.btnrevisar.Image = My.Resources.Resources.application_form_magnify
        Me.btnrevisar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnrevisar.Name = "btnrevisar"
        Me.btnrevisar.Size = New System.Drawing.Size(64, 22)
        Me.btnrevisar.Text = "Revisar"
        Me.btnrevisar.ToolTipText = "Guardar Compra"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'btninicia
        '
        Me.btninicia.Enabled = False
        Me.btninicia.Image = My.Resources.Resources.accept
        Me.btninicia.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btninicia.Name = "btninicia"
        Me.btninicia.Size = New System.Drawing.Size(59, 22)
        Me.btninicia.Text = "Iniciar"
        Me.btninicia.ToolTipText = "Aplicar Compra sobre Inventario"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'lblstatus
        '
        Me.lblstatus.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblstatus.ForeColor = System.Drawing.Color.Red
        Me.lblstatus.Name = "lblstatus"
        Me.lblstatus.Size = New System.Drawing.Size(112, 22)
        Me.lblstatus.Text = "Esperando Archivo"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'label48
        '
        Me.label48.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.label48.Name = "label48"
        Me.label48.Size = New System.Drawing.Size(115, 22)
        Me.label48.Text = "Registros en Archivo"
        '
        'lbltotalf
        '
        Me.lbltotalf.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalf.Name = "lbltotalf"
        Me.lbltotalf.Size = New System.Drawing.Size(18, 22)
        Me.lbltotalf.Text = "0"
        Me.lbltotalf.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.help
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(61, 22)
        Me.ToolStripButton1.Text = "Ayuda"
        Me.ToolStripButton1.ToolTipText = "Aplicar Compra sobre Inventario"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.door_out
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(49, 22)
        Me.ToolStripButton2.Text = "Salir"
        Me.ToolStripButton2.ToolTipText = "Aplicar Compra sobre Inventario"
        '
        'Pb1
        '
        Me.Pb1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Pb1.Location = New System.Drawing.Point(3, 475)
        Me.Pb1.Maximum = 10
        Me.Pb1.Name = "Pb1"
        Me.Pb1.Size = New System.Drawing.Size(758, 19)
        Me.Pb1.TabIndex = 4
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(3, 327)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(758, 140)
        Me.TabControl1.TabIndex = 5
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dbi1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(750, 110)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Estructura de las columnas de la Base de Datos"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'dbi1
        '
        Me.dbi1.AllowUserToAddRows = False
        Me.dbi1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbi1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        Me.dbi1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbi1.Location = New System.Drawing.Point(3, 3)
        Me.dbi1.Name = "dbi1"
        Me.dbi1.Size = New System.Drawing.Size(744, 104)
        Me.dbi1.TabIndex = 5
        '
        'Column1
        '
        Me.Column1.HeaderText = "Varios"
        Me.Column1.Name = "Column1"
        '
        'Column2
        '
        Me.Column2.HeaderText = "varios2"
        Me.Column2.Name = "Column2"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.db2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(750, 110)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Posible errores al Insertar"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'db2
        '
        Me.db2.AllowUserToAddRows = False
        Me.db2.AllowUserToDeleteRows = False
        Me.db2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        Me.db2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db2.Location = New System.Drawing.Point(3, 3)
        Me.db2.Name = "db2"
        Me.db2.Size = New System.Drawing.Size(744, 104)
        Me.db2.TabIndex = 6
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Varios"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "varios2"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.galter)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label113)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.lblselecciona)
        Me.Panel1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(3, 29)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(758, 292)
        Me.Panel1.TabIndex = 0
        '
        'galter
        '
        Me.galter.Controls.Add(Me.cmbcol)
        Me.galter.Controls.Add(Me.lbltotalfilas)
        Me.galter.Controls.Add(Me.Label15)
        Me.galter.Controls.Add(Me.Button5)
        Me.galter.Controls.Add(Me.lblruta)
        Me.galter.Controls.Add(Me.Label7)
        Me.galter.Controls.Add(Me.Label17)
        Me.galter.Controls.Add(Me.Label14)
        Me.galter.Controls.Add(Me.Label16)
        Me.galter.Controls.Add(Me.ComboBox1)
        Me.galter.Controls.Add(Me.ComboBox2)
        Me.galter.Location = New System.Drawing.Point(7, 209)
        Me.galter.Name = "galter"
        Me.galter.Size = New System.Drawing.Size(739, 79)
        Me.galter.TabIndex = 116
        '
        'cmbcol
        '
        Me.cmbcol.Location = New System.Drawing.Point(334, 46)
        Me.cmbcol.Maximum = New Decimal(New Integer() {17, 0, 0, 0})
        Me.cmbcol.Name = "cmbcol"
        Me.cmbcol.Size = New System.Drawing.Size(43, 25)
        Me.cmbcol.TabIndex = 16
        '
        'lbltotalfilas
        '
        Me.lbltotalfilas.AutoSize = True
        Me.lbltotalfilas.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalfilas.ForeColor = System.Drawing.Color.DarkGray
        Me.lbltotalfilas.Location = New System.Drawing.Point(331, 24)
        Me.lbltotalfilas.Name = "lbltotalfilas"
        Me.lbltotalfilas.Size = New System.Drawing.Size(15, 17)
        Me.lbltotalfilas.TabIndex = 15
        Me.lbltotalfilas.Text = "0"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(258, 24)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(66, 17)
        Me.Label15.TabIndex = 14
        Me.Label15.Text = "Total Filas"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(383, 45)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(115, 26)
        Me.Button5.TabIndex = 13
        Me.Button5.Text = "Reemplazar"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'lblruta
        '
        Me.lblruta.AutoSize = True
        Me.lblruta.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblruta.ForeColor = System.Drawing.Color.DarkGray
        Me.lblruta.Location = New System.Drawing.Point(115, 6)
        Me.lblruta.Name = "lblruta"
        Me.lblruta.Size = New System.Drawing.Size(0, 13)
        Me.lblruta.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(3, 2)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(106, 17)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Ruta de Archivo"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(253, 49)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(75, 17)
        Me.Label17.TabIndex = 10
        Me.Label17.Text = "En columna"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(47, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(46, 17)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "Buscar"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(16, 50)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(77, 17)
        Me.Label16.TabIndex = 8
        Me.Label16.Text = "Reemplazar"
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(99, 21)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(147, 25)
        Me.ComboBox1.Sorted = True
        Me.ComboBox1.TabIndex = 5
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(99, 46)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(147, 25)
        Me.ComboBox2.Sorted = True
        Me.ComboBox2.TabIndex = 7
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.SteelBlue
        Me.Label21.ForeColor = System.Drawing.Color.Yellow
        Me.Label21.Location = New System.Drawing.Point(336, 25)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(373, 17)
        Me.Label21.TabIndex = 17
        Me.Label21.Text = "* Las columnas resaltadas son obligatorias, lo demás opcional"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.SteelBlue
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(9, 181)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(738, 21)
        Me.Label8.TabIndex = 115
        Me.Label8.Text = "Funciones de Contenido de Columnas"
        '
        'Label113
        '
        Me.Label113.BackColor = System.Drawing.Color.SteelBlue
        Me.Label113.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.ForeColor = System.Drawing.Color.White
        Me.Label113.Location = New System.Drawing.Point(9, 25)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(738, 21)
        Me.Label113.TabIndex = 114
        Me.Label113.Text = "Contenido e Indicación de los Campos"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(6, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(145, 25)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "Tipo de Datos: "
        '
        'Panel3
        '
        Me.Panel3.AutoScroll = True
        Me.Panel3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel3.Controls.Add(Me.g13)
        Me.Panel3.Controls.Add(Me.g12)
        Me.Panel3.Controls.Add(Me.g11)
        Me.Panel3.Controls.Add(Me.g10)
        Me.Panel3.Controls.Add(Me.G1)
        Me.Panel3.Controls.Add(Me.g2)
        Me.Panel3.Controls.Add(Me.g6)
        Me.Panel3.Controls.Add(Me.g3)
        Me.Panel3.Controls.Add(Me.g7)
        Me.Panel3.Controls.Add(Me.g4)
        Me.Panel3.Controls.Add(Me.g8)
        Me.Panel3.Controls.Add(Me.g5)
        Me.Panel3.Controls.Add(Me.g9)
        Me.Panel3.Location = New System.Drawing.Point(9, 49)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(751, 129)
        Me.Panel3.TabIndex = 0
        '
        'g12
        '
        Me.g12.Controls.Add(Me.c12)
        Me.g12.Controls.Add(Me.Label25)
        Me.g12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.g12.Location = New System.Drawing.Point(610, 70)
        Me.g12.Name = "g12"
        Me.g12.Size = New System.Drawing.Size(119, 62)
        Me.g12.TabIndex = 29
        Me.g12.TabStop = False
        Me.g12.Text = "Costo Factura"
        '
        'c12
        '
        Me.c12.FormattingEnabled = True
        Me.c12.Location = New System.Drawing.Point(9, 19)
        Me.c12.Name = "c12"
        Me.c12.Size = New System.Drawing.Size(108, 25)
        Me.c12.Sorted = True
        Me.c12.TabIndex = 4
        Me.c12.Text = "campo actual"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(6, 42)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(77, 17)
        Me.Label25.TabIndex = 5
        Me.Label25.Text = "Columna 12"
        '
        'g11
        '
        Me.g11.Controls.Add(Me.c11)
        Me.g11.Controls.Add(Me.Label22)
        Me.g11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.g11.Location = New System.Drawing.Point(487, 70)
        Me.g11.Name = "g11"
        Me.g11.Size = New System.Drawing.Size(119, 62)
        Me.g11.TabIndex = 26
        Me.g11.TabStop = False
        Me.g11.Text = "Deposito 1"
        '
        'c11
        '
        Me.c11.FormattingEnabled = True
        Me.c11.Location = New System.Drawing.Point(9, 19)
        Me.c11.Name = "c11"
        Me.c11.Size = New System.Drawing.Size(108, 25)
        Me.c11.Sorted = True
        Me.c11.TabIndex = 4
        Me.c11.Text = "campo actual"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(5, 42)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(77, 17)
        Me.Label22.TabIndex = 5
        Me.Label22.Text = "Columna 11"
        '
        'g10
        '
        Me.g10.Controls.Add(Me.c10)
        Me.g10.Controls.Add(Me.Label18)
        Me.g10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.g10.Location = New System.Drawing.Point(366, 70)
        Me.g10.Name = "g10"
        Me.g10.Size = New System.Drawing.Size(119, 62)
        Me.g10.TabIndex = 15
        Me.g10.TabStop = False
        Me.g10.Text = "Precio Venta 2"
        '
        'c10
        '
        Me.c10.FormattingEnabled = True
        Me.c10.Location = New System.Drawing.Point(9, 19)
        Me.c10.Name = "c10"
        Me.c10.Size = New System.Drawing.Size(108, 25)
        Me.c10.Sorted = True
        Me.c10.TabIndex = 4
        Me.c10.Text = "campo actual"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(6, 43)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(77, 17)
        Me.Label18.TabIndex = 5
        Me.Label18.Text = "Columna 10"
        '
        'G1
        '
        Me.G1.Controls.Add(Me.c1)
        Me.G1.Controls.Add(Me.Label2)
        Me.G1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G1.Location = New System.Drawing.Point(3, 8)
        Me.G1.Name = "G1"
        Me.G1.Size = New System.Drawing.Size(119, 62)
        Me.G1.TabIndex = 10
        Me.G1.TabStop = False
        Me.G1.Text = "Codigo"
        '
        'c1
        '
        Me.c1.FormattingEnabled = True
        Me.c1.Location = New System.Drawing.Point(6, 19)
        Me.c1.Name = "c1"
        Me.c1.Size = New System.Drawing.Size(108, 25)
        Me.c1.Sorted = True
        Me.c1.TabIndex = 4
        Me.c1.Text = "campo actual"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(6, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Columna 1"
        '
        'g2
        '
        Me.g2.Controls.Add(Me.c2)
        Me.g2.Controls.Add(Me.Label1)
        Me.g2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.g2.Location = New System.Drawing.Point(124, 8)
        Me.g2.Name = "g2"
        Me.g2.Size = New System.Drawing.Size(119, 62)
        Me.g2.TabIndex = 11
        Me.g2.TabStop = False
        Me.g2.Text = "Descripción"
        '
        'c2
        '
        Me.c2.FormattingEnabled = True
        Me.c2.Location = New System.Drawing.Point(9, 19)
        Me.c2.Name = "c2"
        Me.c2.Size = New System.Drawing.Size(108, 25)
        Me.c2.Sorted = True
        Me.c2.TabIndex = 4
        Me.c2.Text = "campo actual"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(7, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 17)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Columna 2"
        '
        'g6
        '
        Me.g6.Controls.Add(Me.c6)
        Me.g6.Controls.Add(Me.Label12)
        Me.g6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.g6.Location = New System.Drawing.Point(608, 8)
        Me.g6.Name = "g6"
        Me.g6.Size = New System.Drawing.Size(119, 62)
        Me.g6.TabIndex = 20
        Me.g6.TabStop = False
        Me.g6.Text = "Departamento"
        '
        'c6
        '
        Me.c6.FormattingEnabled = True
        Me.c6.Location = New System.Drawing.Point(9, 19)
        Me.c6.Name = "c6"
        Me.c6.Size = New System.Drawing.Size(108, 25)
        Me.c6.Sorted = True
        Me.c6.TabIndex = 4
        Me.c6.Text = "campo actual"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(6, 44)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(70, 17)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "Columna 6"
        '
        'g3
        '
        Me.g3.Controls.Add(Me.c3)
        Me.g3.Controls.Add(Me.Label4)
        Me.g3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.g3.Location = New System.Drawing.Point(245, 8)
        Me.g3.Name = "g3"
        Me.g3.Size = New System.Drawing.Size(119, 62)
        Me.g3.TabIndex = 13
        Me.g3.TabStop = False
        Me.g3.Text = "Precio Costo Full"
        '
        'c3
        '
        Me.c3.FormattingEnabled = True
        Me.c3.Location = New System.Drawing.Point(9, 19)
        Me.c3.Name = "c3"
        Me.c3.Size = New System.Drawing.Size(108, 25)
        Me.c3.Sorted = True
        Me.c3.TabIndex = 4
        Me.c3.Text = "campo actual"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(11, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 17)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Columna 3"
        '
        'g7
        '
        Me.g7.Controls.Add(Me.c7)
        Me.g7.Controls.Add(Me.Label10)
        Me.g7.Location = New System.Drawing.Point(3, 70)
        Me.g7.Name = "g7"
        Me.g7.Size = New System.Drawing.Size(119, 62)
        Me.g7.TabIndex = 22
        Me.g7.TabStop = False
        Me.g7.Text = "Impuestos"
        '
        'c7
        '
        Me.c7.FormattingEnabled = True
        Me.c7.Location = New System.Drawing.Point(6, 19)
        Me.c7.Name = "c7"
        Me.c7.Size = New System.Drawing.Size(108, 25)
        Me.c7.Sorted = True
        Me.c7.TabIndex = 4
        Me.c7.Text = "campo actual"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(6, 43)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(70, 17)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Columna 7"
        '
        'g4
        '
        Me.g4.Controls.Add(Me.c4)
        Me.g4.Controls.Add(Me.Label5)
        Me.g4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.g4.Location = New System.Drawing.Point(366, 8)
        Me.g4.Name = "g4"
        Me.g4.Size = New System.Drawing.Size(119, 62)
        Me.g4.TabIndex = 14
        Me.g4.TabStop = False
        Me.g4.Text = "Precio de Venta"
        '
        'c4
        '
        Me.c4.FormattingEnabled = True
        Me.c4.Location = New System.Drawing.Point(9, 19)
        Me.c4.Name = "c4"
        Me.c4.Size = New System.Drawing.Size(108, 25)
        Me.c4.Sorted = True
        Me.c4.TabIndex = 4
        Me.c4.Text = "campo actual"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(7, 44)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 17)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Columna 4"
        '
        'g8
        '
        Me.g8.Controls.Add(Me.c8)
        Me.g8.Controls.Add(Me.Label9)
        Me.g8.Location = New System.Drawing.Point(124, 70)
        Me.g8.Name = "g8"
        Me.g8.Size = New System.Drawing.Size(119, 62)
        Me.g8.TabIndex = 23
        Me.g8.TabStop = False
        Me.g8.Text = "Tipo de Unidad"
        '
        'c8
        '
        Me.c8.FormattingEnabled = True
        Me.c8.Location = New System.Drawing.Point(9, 19)
        Me.c8.Name = "c8"
        Me.c8.Size = New System.Drawing.Size(108, 25)
        Me.c8.Sorted = True
        Me.c8.TabIndex = 4
        Me.c8.Text = "campo actual"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(11, 43)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 17)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Columna 8"
        '
        'g5
        '
        Me.g5.Controls.Add(Me.c5)
        Me.g5.Controls.Add(Me.Label6)
        Me.g5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.g5.Location = New System.Drawing.Point(487, 8)
        Me.g5.Name = "g5"
        Me.g5.Size = New System.Drawing.Size(119, 62)
        Me.g5.TabIndex = 19
        Me.g5.TabStop = False
        Me.g5.Text = "Existencia"
        '
        'c5
        '
        Me.c5.FormattingEnabled = True
        Me.c5.Location = New System.Drawing.Point(9, 19)
        Me.c5.Name = "c5"
        Me.c5.Size = New System.Drawing.Size(108, 25)
        Me.c5.Sorted = True
        Me.c5.TabIndex = 4
        Me.c5.Text = "campo actual"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(6, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 17)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Columna 5"
        '
        'g9
        '
        Me.g9.Controls.Add(Me.c9)
        Me.g9.Controls.Add(Me.Label3)
        Me.g9.Location = New System.Drawing.Point(247, 70)
        Me.g9.Name = "g9"
        Me.g9.Size = New System.Drawing.Size(119, 62)
        Me.g9.TabIndex = 24
        Me.g9.TabStop = False
        Me.g9.Text = "Proveedor"
        '
        'c9
        '
        Me.c9.FormattingEnabled = True
        Me.c9.Location = New System.Drawing.Point(9, 19)
        Me.c9.Name = "c9"
        Me.c9.Size = New System.Drawing.Size(108, 25)
        Me.c9.Sorted = True
        Me.c9.TabIndex = 4
        Me.c9.Text = "campo actual"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 17)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Columna 9"
        '
        'lblselecciona
        '
        Me.lblselecciona.AutoSize = True
        Me.lblselecciona.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblselecciona.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblselecciona.Location = New System.Drawing.Point(164, 0)
        Me.lblselecciona.Name = "lblselecciona"
        Me.lblselecciona.Size = New System.Drawing.Size(401, 25)
        Me.lblselecciona.TabIndex = 16
        Me.lblselecciona.Text = "No se ha seleccionado ningun tipo de Datos"
        '
        'g13
        '
        Me.g13.Controls.Add(Me.c13)
        Me.g13.Controls.Add(Me.Label33)
        Me.g13.Enabled = False
        Me.g13.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.g13.Location = New System.Drawing.Point(3, 135)
        Me.g13.Name = "g13"
        Me.g13.Size = New System.Drawing.Size(119, 65)
        Me.g13.TabIndex = 39
        Me.g13.TabStop = False
        Me.g13.Text = "Moneda"
        '
        'c13
        '
        Me.c13.FormattingEnabled = True
        Me.c13.Location = New System.Drawing.Point(9, 19)
        Me.c13.Name = "c13"
        Me.c13.Size = New System.Drawing.Size(108, 25)
        Me.c13.Sorted = True
        Me.c13.TabIndex = 4
        Me.c13.Text = "campo actual"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(6, 42)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(77, 17)
        Me.Label33.TabIndex = 5
        Me.Label33.Text = "Columna 13"
        '
        'ImportarBasetxt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(764, 521)
        Me.Controls.Add(Me.ty1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ImportarBasetxt"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Importar Base de Datos desde Archivo de texto"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ty1.ResumeLayout(False)
        Me.ty1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.dbi1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.db2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.galter.ResumeLayout(False)
        Me.galter.PerformLayout()
        CType(Me.cmbcol, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.g12.ResumeLayout(False)
        Me.g12.PerformLayout()
        Me.g11.ResumeLayout(False)
        Me.g11.PerformLayout()
        Me.g10.ResumeLayout(False)
        Me.g10.PerformLayout()
        Me.G1.ResumeLayout(False)
        Me.G1.PerformLayout()
        Me.g2.ResumeLayout(False)
        Me.g2.PerformLayout()
        Me.g6.ResumeLayout(False)
        Me.g6.PerformLayout()
        Me.g3.ResumeLayout(False)
        Me.g3.PerformLayout()
        Me.g7.ResumeLayout(False)
        Me.g7.PerformLayout()
        Me.g4.ResumeLayout(False)
        Me.g4.PerformLayout()
        Me.g8.ResumeLayout(False)
        Me.g8.PerformLayout()
        Me.g5.ResumeLayout(False)
        Me.g5.PerformLayout()
        Me.g9.ResumeLayout(False)
        Me.g9.PerformLayout()
        Me.g13.ResumeLayout(False)
        Me.g13.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
