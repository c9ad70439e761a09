Partial Class Bancos
    Inherits System.Windows.Forms.Form
    
    '''<summary>
    '''Método necesario para admitir el Diseñador. No se puede modificar
    '''el contenido del método con el editor de código.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Bancos))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprmirHistoricoDeCuentasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarHistoricoDeCuentasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbltotalcuentas = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lbltncuentas = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.tlpcuenta = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.tlnuevo = New System.Windows.Forms.ToolStripButton()
        Me.tledit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tldelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdsalvar = New System.Windows.Forms.ToolStripButton()
        Me.cmdcancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lblidcuenta = New System.Windows.Forms.ToolStripLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.nu1 = New System.Windows.Forms.NumericUpDown()
        Me.txtdisponible = New System.Windows.Forms.TextBox()
        Me.txttipo = New System.Windows.Forms.ComboBox()
        Me.txtobserva = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txttitul = New System.Windows.Forms.TextBox()
        Me.txtbc = New System.Windows.Forms.TextBox()
        Me.txtnc = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btnendososlip = New System.Windows.Forms.Button()
        Me.btnendoso = New System.Windows.Forms.Button()
        Me.btncheq = New System.Windows.Forms.Button()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.tbl1 = New System.Windows.Forms.TableLayoutPanel()
        Me.db2 = New System.Windows.Forms.DataGridView()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Paneladd = New System.Windows.Forms.Panel()
        Me.cmbtipoopera = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblfinal = New System.Windows.Forms.Label()
        Me.cmbopera = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btncanceladd = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnadd = New System.Windows.Forms.Button()
        Me.txtref = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.date2 = New System.Windows.Forms.DateTimePicker()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtmontobs = New System.Windows.Forms.TextBox()
        Me.lblopcione = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.t1 = New System.Windows.Forms.ToolStripButton()
        Me.t2 = New System.Windows.Forms.ToolStripButton()
        Me.lblmoving = New System.Windows.Forms.ToolStripLabel()
        Me.t3 = New System.Windows.Forms.ToolStripButton()
        Me.t4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblsaldoin = New System.Windows.Forms.ToolStripLabel()
        Me.txtsaldoinicia = New System.Windows.Forms.ToolStripTextBox()
        Me.tlcedit = New System.Windows.Forms.ToolStripButton()
        Me.tlcsave = New System.Windows.Forms.ToolStripButton()
        Me.tlccancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlcnew = New System.Windows.Forms.ToolStripButton()
        Me.tleditc = New System.Windows.Forms.ToolStripButton()
        Me.tlcremove = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbldatoscuenta = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblp1 = New System.Windows.Forms.Label()
        Me.lbla1 = New System.Windows.Forms.Label()
        Me.lbla2 = New System.Windows.Forms.Label()
        Me.lblp2 = New System.Windows.Forms.Label()
        Me.lbla3 = New System.Windows.Forms.Label()
        Me.lblp3 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.tlpcuenta.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.nu1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.tbl1.SuspendLayout()
        CType(Me.db2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Paneladd.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(734, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImprmirHistoricoDeCuentasToolStripMenuItem, Me.ExportarHistoricoDeCuentasToolStripMenuItem, Me.ToolStripSeparator1, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'ImprmirHistoricoDeCuentasToolStripMenuItem
        '
        Me.ImprmirHistoricoDeCuentasToolStripMenuItem.Name = "ImprmirHistoricoDeCuentasToolStripMenuItem"
        Me.ImprmirHistoricoDeCuentasToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.ImprmirHistoricoDeCuentasToolStripMenuItem.Text = "&Imprmir Listado de cuentas"
        '
        'ExportarHistoricoDeCuentasToolStripMenuItem
        '
        Me.ExportarHistoricoDeCuentasToolStripMenuItem.Name = "ExportarHistoricoDeCuentasToolStripMenuItem"
        Me.ExportarHistoricoDeCuentasToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.ExportarHistoricoDeCuentasToolStripMenuItem.Text = "Exportar Listado de Cuentas"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(217, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(220, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(0, 24)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(734, 387)
        Me.TabControl1.TabIndex = 7
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(726, 357)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Mis Cuentas Bancarias"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.db1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 101.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(720, 351)
        Me.TableLayoutPanel2.TabIndex = 9
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1})
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.Location = New System.Drawing.Point(3, 3)
        Me.db1.MultiSelect = False
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(714, 244)
        Me.db1.TabIndex = 3
        '
        'Column1
        '
        Me.Column1.HeaderText = "ID"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 50
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lbltotalcuentas)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Controls.Add(Me.lbltncuentas)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 253)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(714, 95)
        Me.Panel1.TabIndex = 4
        '
        'lbltotalcuentas
        '
        Me.lbltotalcuentas.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalcuentas.ForeColor = System.Drawing.Color.Blue
        Me.lbltotalcuentas.Location = New System.Drawing.Point(350, 63)
        Me.lbltotalcuentas.Name = "lbltotalcuentas"
        Me.lbltotalcuentas.Size = New System.Drawing.Size(147, 20)
        Me.lbltotalcuentas.TabIndex = 123
        Me.lbltotalcuentas.Text = "0"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(122, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(222, 20)
        Me.Label2.TabIndex = 122
        Me.Label2.Text = "Total Saldo en Cuentas"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(119, 13)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(438, 17)
        Me.Label18.TabIndex = 121
        Me.Label18.Text = "Para seleccionar una Cuenta pulse Doble Click o Enter sobre la misma"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(122, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(222, 20)
        Me.Label1.TabIndex = 120
        Me.Label1.Text = "Cuentas Registradas"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(100, 90)
        Me.PictureBox2.TabIndex = 118
        Me.PictureBox2.TabStop = False
        '
        'lbltncuentas
        '
        Me.lbltncuentas.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltncuentas.ForeColor = System.Drawing.Color.Blue
        Me.lbltncuentas.Location = New System.Drawing.Point(350, 39)
        Me.lbltncuentas.Name = "lbltncuentas"
        Me.lbltncuentas.Size = New System.Drawing.Size(147, 20)
        Me.lbltncuentas.TabIndex = 119
        Me.lbltncuentas.Text = "0"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TabControl2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(726, 357)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Detalles Especificos de Cuenta"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage5)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Location = New System.Drawing.Point(3, 3)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(720, 351)
        Me.TabControl2.TabIndex = 9
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.tlpcuenta)
        Me.TabPage4.Location = New System.Drawing.Point(4, 26)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(712, 321)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "Datos de Cuenta"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'tlpcuenta
        '
        Me.tlpcuenta.ColumnCount = 1
        Me.tlpcuenta.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpcuenta.Controls.Add(Me.ToolStrip2, 0, 0)
        Me.tlpcuenta.Controls.Add(Me.Panel2, 0, 1)
        Me.tlpcuenta.Controls.Add(Me.Panel4, 0, 2)
        Me.tlpcuenta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpcuenta.Location = New System.Drawing.Point(3, 3)
        Me.tlpcuenta.Name = "tlpcuenta"
        Me.tlpcuenta.RowCount = 3
        Me.tlpcuenta.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.tlpcuenta.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 140.0!))
        Me.tlpcuenta.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpcuenta.Size = New System.Drawing.Size(706, 315)
        Me.tlpcuenta.TabIndex = 8
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlnuevo, Me.tledit, Me.ToolStripSeparator7, Me.tldelete, Me.ToolStripSeparator5, Me.cmdsalvar, Me.cmdcancel, Me.ToolStripSeparator6, Me.ToolStripLabel1, Me.lblidcuenta})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(706, 41)
        Me.ToolStrip2.TabIndex = 10
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'tlnuevo
        '
        Me.tlnuevo.Image = CType(resources.GetObject("tlnuevo.Image"), System.Drawing.Image)
        Me.tlnuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlnuevo.Name = "tlnuevo"
        Me.tlnuevo.Size = New System.Drawing.Size(77, 38)
        Me.tlnuevo.Text = "Nueva"
        Me.tlnuevo.ToolTipText = "Nueva Cuenta"
        '
        'tledit
        '
        Me.tledit.Enabled = False
        Me.tledit.Image = My.Resources.Resources.style_edit
        Me.tledit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tledit.Name = "tledit"
        Me.tledit.Size = New System.Drawing.Size(73, 38)
        Me.tledit.Text = "Editar"
        Me.tledit.ToolTipText = "Editar datos de Cuenta"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 41)
        '
        'tldelete
        '
        Me.tldelete.Enabled = False
        Me.tldelete.Image = My.Resources.Resources.cross
        Me.tldelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tldelete.Name = "tldelete"
        Me.tldelete.Size = New System.Drawing.Size(36, 38)
        Me.tldelete.ToolTipText = "Eliminar Cuenta"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 41)
        '
        'cmdsalvar
        '
        Me.cmdsalvar.Enabled = False
        Me.cmdsalvar.Image = My.Resources.Resources.disk
        Me.cmdsalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdsalvar.Name = "cmdsalvar"
        Me.cmdsalvar.Size = New System.Drawing.Size(100, 38)
        Me.cmdsalvar.Text = "Almacenar"
        Me.cmdsalvar.ToolTipText = "Guardar los cambios"
        '
        'cmdcancel
        '
        Me.cmdcancel.Enabled = False
        Me.cmdcancel.Image = My.Resources.Resources.diskcancel
        Me.cmdcancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdcancel.Name = "cmdcancel"
        Me.cmdcancel.Size = New System.Drawing.Size(89, 38)
        Me.cmdcancel.Text = "Cancelar"
        Me.cmdcancel.ToolTipText = "Cancelar"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 41)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(64, 38)
        Me.ToolStripLabel1.Text = "ID Cuenta"
        '
        'lblidcuenta
        '
        Me.lblidcuenta.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidcuenta.Name = "lblidcuenta"
        Me.lblidcuenta.Size = New System.Drawing.Size(15, 38)
        Me.lblidcuenta.Text = "0"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label37)
        Me.Panel2.Controls.Add(Me.nu1)
        Me.Panel2.Controls.Add(Me.txtdisponible)
        Me.Panel2.Controls.Add(Me.txttipo)
        Me.Panel2.Controls.Add(Me.txtobserva)
        Me.Panel2.Controls.Add(Me.Label26)
        Me.Panel2.Controls.Add(Me.txttitul)
        Me.Panel2.Controls.Add(Me.txtbc)
        Me.Panel2.Controls.Add(Me.txtnc)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.Label25)
        Me.Panel2.Controls.Add(Me.Label27)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Controls.Add(Me.Label31)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 44)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(700, 134)
        Me.Panel2.TabIndex = 8
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.DimGray
        Me.Label37.Location = New System.Drawing.Point(353, 101)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(294, 17)
        Me.Label37.TabIndex = 148
        Me.Label37.Text = "Espacios o Lineas antes de Imprimir en Cheques "
        '
        'nu1
        '
        Me.nu1.Enabled = False
        Me.nu1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nu1.Location = New System.Drawing.Point(653, 99)
        Me.nu1.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nu1.Name = "nu1"
        Me.nu1.Size = New System.Drawing.Size(39, 25)
        Me.nu1.TabIndex = 8
        Me.nu1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtdisponible
        '
        Me.txtdisponible.Enabled = False
        Me.txtdisponible.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdisponible.Location = New System.Drawing.Point(480, 67)
        Me.txtdisponible.MaxLength = 120
        Me.txtdisponible.Name = "txtdisponible"
        Me.txtdisponible.Size = New System.Drawing.Size(212, 26)
        Me.txtdisponible.TabIndex = 7
        '
        'txttipo
        '
        Me.txttipo.Enabled = False
        Me.txttipo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttipo.FormattingEnabled = True
        Me.txttipo.Location = New System.Drawing.Point(103, 39)
        Me.txttipo.Name = "txttipo"
        Me.txttipo.Size = New System.Drawing.Size(148, 25)
        Me.txttipo.TabIndex = 4
        '
        'txtobserva
        '
        Me.txtobserva.Enabled = False
        Me.txtobserva.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtobserva.Location = New System.Drawing.Point(103, 68)
        Me.txtobserva.MaxLength = 120
        Me.txtobserva.Name = "txtobserva"
        Me.txtobserva.Size = New System.Drawing.Size(148, 25)
        Me.txtobserva.TabIndex = 6
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(0, 71)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(97, 18)
        Me.Label26.TabIndex = 129
        Me.Label26.Text = "Observaciones"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txttitul
        '
        Me.txttitul.Enabled = False
        Me.txttitul.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttitul.Location = New System.Drawing.Point(317, 39)
        Me.txttitul.MaxLength = 120
        Me.txttitul.Name = "txttitul"
        Me.txttitul.Size = New System.Drawing.Size(375, 25)
        Me.txttitul.TabIndex = 5
        '
        'txtbc
        '
        Me.txtbc.Enabled = False
        Me.txtbc.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbc.Location = New System.Drawing.Point(317, 11)
        Me.txtbc.MaxLength = 120
        Me.txtbc.Name = "txtbc"
        Me.txtbc.Size = New System.Drawing.Size(375, 25)
        Me.txtbc.TabIndex = 3
        '
        'txtnc
        '
        Me.txtnc.Enabled = False
        Me.txtnc.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnc.Location = New System.Drawing.Point(103, 11)
        Me.txtnc.MaxLength = 20
        Me.txtnc.Name = "txtnc"
        Me.txtnc.Size = New System.Drawing.Size(148, 25)
        Me.txtnc.TabIndex = 2
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(268, 42)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(44, 17)
        Me.Label23.TabIndex = 128
        Me.Label23.Text = "Titular"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(260, 67)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(214, 24)
        Me.Label25.TabIndex = 127
        Me.Label25.Text = "Disponible en  Cuenta:"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(6, 39)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(91, 22)
        Me.Label27.TabIndex = 126
        Me.Label27.Text = "Tipo"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(257, 14)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(55, 20)
        Me.Label29.TabIndex = 125
        Me.Label29.Text = "Banco"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(3, 12)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(94, 20)
        Me.Label31.TabIndex = 124
        Me.Label31.Text = "Número"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.btnendososlip)
        Me.Panel4.Controls.Add(Me.btnendoso)
        Me.Panel4.Controls.Add(Me.btncheq)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(3, 184)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(700, 128)
        Me.Panel4.TabIndex = 11
        '
        'btnendososlip
        '
        Me.btnendososlip.Image = My.Resources.Resources.printer_empty
        Me.btnendososlip.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnendososlip.Location = New System.Drawing.Point(424, 3)
        Me.btnendososlip.Name = "btnendososlip"
        Me.btnendososlip.Size = New System.Drawing.Size(256, 40)
        Me.btnendososlip.TabIndex = 2
        Me.btnendososlip.Text = "Endosar un Cheque (Por Slip)"
        Me.btnendososlip.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnendososlip.UseVisualStyleBackColor = True
        '
        'btnendoso
        '
        Me.btnendoso.Image = My.Resources.Resources.printer_empty
        Me.btnendoso.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnendoso.Location = New System.Drawing.Point(215, 3)
        Me.btnendoso.Name = "btnendoso"
        Me.btnendoso.Size = New System.Drawing.Size(203, 40)
        Me.btnendoso.TabIndex = 1
        Me.btnendoso.Text = "Endosar un Cheque"
        Me.btnendoso.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnendoso.UseVisualStyleBackColor = True
        '
        'btncheq
        '
        Me.btncheq.Image = My.Resources.Resources.application_form_add
        Me.btncheq.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btncheq.Location = New System.Drawing.Point(6, 3)
        Me.btncheq.Name = "btncheq"
        Me.btncheq.Size = New System.Drawing.Size(203, 40)
        Me.btncheq.TabIndex = 0
        Me.btncheq.Text = "Hacer un Cheque"
        Me.btncheq.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btncheq.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.tbl1)
        Me.TabPage5.Location = New System.Drawing.Point(4, 26)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(712, 321)
        Me.TabPage5.TabIndex = 1
        Me.TabPage5.Text = "Conciliación"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'tbl1
        '
        Me.tbl1.ColumnCount = 1
        Me.tbl1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tbl1.Controls.Add(Me.db2, 0, 1)
        Me.tbl1.Controls.Add(Me.Panel3, 0, 0)
        Me.tbl1.Controls.Add(Me.TableLayoutPanel1, 0, 2)
        Me.tbl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbl1.Enabled = False
        Me.tbl1.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.tbl1.Location = New System.Drawing.Point(3, 3)
        Me.tbl1.Name = "tbl1"
        Me.tbl1.RowCount = 3
        Me.tbl1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 208.0!))
        Me.tbl1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tbl1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 27.0!))
        Me.tbl1.Size = New System.Drawing.Size(706, 315)
        Me.tbl1.TabIndex = 9
        '
        'db2
        '
        Me.db2.AllowUserToAddRows = False
        Me.db2.AllowUserToDeleteRows = False
        Me.db2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db2.Location = New System.Drawing.Point(3, 211)
        Me.db2.MultiSelect = False
        Me.db2.Name = "db2"
        Me.db2.ReadOnly = True
        Me.db2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db2.Size = New System.Drawing.Size(700, 74)
        Me.db2.TabIndex = 119
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Paneladd)
        Me.Panel3.Controls.Add(Me.lblopcione)
        Me.Panel3.Controls.Add(Me.ToolStrip1)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.lbldatoscuenta)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(700, 202)
        Me.Panel3.TabIndex = 120
        '
        'Paneladd
        '
        Me.Paneladd.Controls.Add(Me.cmbtipoopera)
        Me.Paneladd.Controls.Add(Me.Label4)
        Me.Paneladd.Controls.Add(Me.lblfinal)
        Me.Paneladd.Controls.Add(Me.cmbopera)
        Me.Paneladd.Controls.Add(Me.Label6)
        Me.Paneladd.Controls.Add(Me.btncanceladd)
        Me.Paneladd.Controls.Add(Me.Label5)
        Me.Paneladd.Controls.Add(Me.btnadd)
        Me.Paneladd.Controls.Add(Me.txtref)
        Me.Paneladd.Controls.Add(Me.Label28)
        Me.Paneladd.Controls.Add(Me.Label34)
        Me.Paneladd.Controls.Add(Me.date2)
        Me.Paneladd.Controls.Add(Me.Label30)
        Me.Paneladd.Controls.Add(Me.txtmontobs)
        Me.Paneladd.Location = New System.Drawing.Point(4, 85)
        Me.Paneladd.Name = "Paneladd"
        Me.Paneladd.Size = New System.Drawing.Size(693, 115)
        Me.Paneladd.TabIndex = 135
        '
        'cmbtipoopera
        '
        Me.cmbtipoopera.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtipoopera.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbtipoopera.FormattingEnabled = True
        Me.cmbtipoopera.Location = New System.Drawing.Point(65, 60)
        Me.cmbtipoopera.Name = "cmbtipoopera"
        Me.cmbtipoopera.Size = New System.Drawing.Size(148, 25)
        Me.cmbtipoopera.TabIndex = 134
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Gray
        Me.Label4.Location = New System.Drawing.Point(25, 65)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 17)
        Me.Label4.TabIndex = 141
        Me.Label4.Text = "Tipo"
        '
        'lblfinal
        '
        Me.lblfinal.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfinal.ForeColor = System.Drawing.Color.Maroon
        Me.lblfinal.Location = New System.Drawing.Point(3, 91)
        Me.lblfinal.Name = "lblfinal"
        Me.lblfinal.Size = New System.Drawing.Size(441, 20)
        Me.lblfinal.TabIndex = 140
        Me.lblfinal.Text = "Preparando..."
        Me.lblfinal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbopera
        '
        Me.cmbopera.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbopera.FormattingEnabled = True
        Me.cmbopera.Location = New System.Drawing.Point(247, 30)
        Me.cmbopera.Name = "cmbopera"
        Me.cmbopera.Size = New System.Drawing.Size(277, 25)
        Me.cmbopera.TabIndex = 132
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Gray
        Me.Label6.Location = New System.Drawing.Point(177, 33)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 17)
        Me.Label6.TabIndex = 130
        Me.Label6.Text = "Concepto"
        '
        'btncanceladd
        '
        Me.btncanceladd.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btncanceladd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btncanceladd.Image = My.Resources.Resources.delete
        Me.btncanceladd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btncanceladd.Location = New System.Drawing.Point(579, 60)
        Me.btncanceladd.Name = "btncanceladd"
        Me.btncanceladd.Size = New System.Drawing.Size(111, 43)
        Me.btncanceladd.TabIndex = 137
        Me.btncanceladd.Text = "Cerrar"
        Me.btncanceladd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btncanceladd.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.DimGray
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(693, 22)
        Me.Label5.TabIndex = 129
        Me.Label5.Text = "Operaciones Bancarias"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnadd
        '
        Me.btnadd.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnadd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnadd.Image = My.Resources.Resources.add
        Me.btnadd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnadd.Location = New System.Drawing.Point(455, 60)
        Me.btnadd.Name = "btnadd"
        Me.btnadd.Size = New System.Drawing.Size(118, 43)
        Me.btnadd.TabIndex = 136
        Me.btnadd.Text = "Incluir"
        Me.btnadd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnadd.UseVisualStyleBackColor = True
        '
        'txtref
        '
        Me.txtref.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtref.Location = New System.Drawing.Point(579, 30)
        Me.txtref.MaxLength = 15
        Me.txtref.Name = "txtref"
        Me.txtref.Size = New System.Drawing.Size(111, 25)
        Me.txtref.TabIndex = 133
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Gray
        Me.Label28.Location = New System.Drawing.Point(18, 33)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(41, 17)
        Me.Label28.TabIndex = 76
        Me.Label28.Text = "Fecha"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(530, 33)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(42, 17)
        Me.Label34.TabIndex = 106
        Me.Label34.Text = "Ref. #"
        '
        'date2
        '
        Me.date2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.date2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.date2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.date2.Location = New System.Drawing.Point(65, 30)
        Me.date2.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.date2.Name = "date2"
        Me.date2.Size = New System.Drawing.Size(106, 24)
        Me.date2.TabIndex = 131
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(230, 62)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(67, 25)
        Me.Label30.TabIndex = 100
        Me.Label30.Text = "Bs. "
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtmontobs
        '
        Me.txtmontobs.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmontobs.Location = New System.Drawing.Point(303, 60)
        Me.txtmontobs.MaxLength = 10
        Me.txtmontobs.Name = "txtmontobs"
        Me.txtmontobs.Size = New System.Drawing.Size(141, 25)
        Me.txtmontobs.TabIndex = 135
        Me.txtmontobs.Text = "0"
        Me.txtmontobs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblopcione
        '
        Me.lblopcione.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblopcione.ForeColor = System.Drawing.Color.Maroon
        Me.lblopcione.Location = New System.Drawing.Point(344, 62)
        Me.lblopcione.Name = "lblopcione"
        Me.lblopcione.Size = New System.Drawing.Size(360, 20)
        Me.lblopcione.TabIndex = 130
        Me.lblopcione.Text = "Datos de Conciliación Actual"
        Me.lblopcione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.t1, Me.t2, Me.lblmoving, Me.t3, Me.t4, Me.ToolStripSeparator3, Me.lblsaldoin, Me.txtsaldoinicia, Me.tlcedit, Me.tlcsave, Me.tlccancel, Me.ToolStripSeparator2, Me.tlcnew, Me.tleditc, Me.tlcremove, Me.ToolStripSeparator4, Me.ToolStripButton1, Me.ToolStripButton2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 23)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(700, 39)
        Me.ToolStrip1.TabIndex = 129
        Me.ToolStrip1.Text = "ToolStrip1"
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
        'lblmoving
        '
        Me.lblmoving.BackColor = System.Drawing.Color.Gainsboro
        Me.lblmoving.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblmoving.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmoving.Image = Nothing
        Me.lblmoving.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.lblmoving.Name = "lblmoving"
        Me.lblmoving.Size = New System.Drawing.Size(64, 36)
        Me.lblmoving.Text = "nov-2015"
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
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'lblsaldoin
        '
        Me.lblsaldoin.Name = "lblsaldoin"
        Me.lblsaldoin.Size = New System.Drawing.Size(70, 36)
        Me.lblsaldoin.Text = "Saldo Inicial"
        '
        'txtsaldoinicia
        '
        Me.txtsaldoinicia.Enabled = False
        Me.txtsaldoinicia.Name = "txtsaldoinicia"
        Me.txtsaldoinicia.Size = New System.Drawing.Size(100, 39)
        '
        'tlcedit
        '
        Me.tlcedit.Image = My.Resources.Resources.style_edit
        Me.tlcedit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlcedit.Name = "tlcedit"
        Me.tlcedit.Size = New System.Drawing.Size(36, 36)
        Me.tlcedit.ToolTipText = "Editar Saldo Inicial"
        '
        'tlcsave
        '
        Me.tlcsave.Enabled = False
        Me.tlcsave.Image = My.Resources.Resources.disk
        Me.tlcsave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlcsave.Name = "tlcsave"
        Me.tlcsave.Size = New System.Drawing.Size(36, 36)
        Me.tlcsave.ToolTipText = "Guardar los cambios"
        '
        'tlccancel
        '
        Me.tlccancel.Enabled = False
        Me.tlccancel.Image = My.Resources.Resources.diskcancel
        Me.tlccancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlccancel.Name = "tlccancel"
        Me.tlccancel.Size = New System.Drawing.Size(36, 36)
        Me.tlccancel.ToolTipText = "Cancelar los cambios"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'tlcnew
        '
        Me.tlcnew.Image = My.Resources.Resources.addinv
        Me.tlcnew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlcnew.Name = "tlcnew"
        Me.tlcnew.Size = New System.Drawing.Size(36, 36)
        Me.tlcnew.ToolTipText = "Incluir Movimientos"
        '
        'tleditc
        '
        Me.tleditc.Enabled = False
        Me.tleditc.Image = My.Resources.Resources.editcom
        Me.tleditc.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tleditc.Name = "tleditc"
        Me.tleditc.Size = New System.Drawing.Size(36, 36)
        Me.tleditc.ToolTipText = "Modificar Campo Seleccionado"
        '
        'tlcremove
        '
        Me.tlcremove.Enabled = False
        Me.tlcremove.Image = My.Resources.Resources.delete1
        Me.tlcremove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlcremove.Name = "tlcremove"
        Me.tlcremove.Size = New System.Drawing.Size(36, 36)
        Me.tlcremove.ToolTipText = "Eliminar Campo Seleccionado"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.printer_empty
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.ToolTipText = "Imprimir Conciliación"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.arrow_switch
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton2.ToolTipText = "Exportar"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(268, 20)
        Me.Label3.TabIndex = 128
        Me.Label3.Text = "Datos de Conciliación Actual"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbldatoscuenta
        '
        Me.lbldatoscuenta.BackColor = System.Drawing.Color.Olive
        Me.lbldatoscuenta.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbldatoscuenta.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldatoscuenta.ForeColor = System.Drawing.Color.White
        Me.lbldatoscuenta.Location = New System.Drawing.Point(0, 0)
        Me.lbldatoscuenta.Name = "lbldatoscuenta"
        Me.lbldatoscuenta.Size = New System.Drawing.Size(700, 23)
        Me.lbldatoscuenta.TabIndex = 119
        Me.lbldatoscuenta.Text = "Mis Cuentas Bancarias"
        Me.lbldatoscuenta.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 8
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.66667!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblp1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbla1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbla2, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblp2, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbla3, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblp3, 7, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 291)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(700, 21)
        Me.TableLayoutPanel1.TabIndex = 121
        '
        'lblp1
        '
        Me.lblp1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp1.Location = New System.Drawing.Point(112, 0)
        Me.lblp1.Name = "lblp1"
        Me.lblp1.Size = New System.Drawing.Size(103, 21)
        Me.lblp1.TabIndex = 102
        Me.lblp1.Text = "0"
        Me.lblp1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbla1
        '
        Me.lbla1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbla1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbla1.Location = New System.Drawing.Point(3, 0)
        Me.lbla1.Name = "lbla1"
        Me.lbla1.Size = New System.Drawing.Size(103, 21)
        Me.lbla1.TabIndex = 101
        Me.lbla1.Text = "T. Ingresos Bs. "
        Me.lbla1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbla2
        '
        Me.lbla2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbla2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbla2.Location = New System.Drawing.Point(241, 0)
        Me.lbla2.Name = "lbla2"
        Me.lbla2.Size = New System.Drawing.Size(103, 21)
        Me.lbla2.TabIndex = 103
        Me.lbla2.Text = "T. Ingresos Bs. "
        Me.lbla2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp2
        '
        Me.lblp2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp2.Location = New System.Drawing.Point(350, 0)
        Me.lblp2.Name = "lblp2"
        Me.lblp2.Size = New System.Drawing.Size(103, 21)
        Me.lblp2.TabIndex = 104
        Me.lblp2.Text = "0"
        Me.lblp2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbla3
        '
        Me.lbla3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbla3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbla3.Location = New System.Drawing.Point(479, 0)
        Me.lbla3.Name = "lbla3"
        Me.lbla3.Size = New System.Drawing.Size(103, 21)
        Me.lbla3.TabIndex = 105
        Me.lbla3.Text = "T. Ingresos Bs. "
        Me.lbla3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp3
        '
        Me.lblp3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp3.Location = New System.Drawing.Point(588, 0)
        Me.lblp3.Name = "lblp3"
        Me.lblp3.Size = New System.Drawing.Size(109, 21)
        Me.lblp3.TabIndex = 106
        Me.lblp3.Text = "0"
        Me.lblp3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Bancos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(734, 411)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Bancos"
        Me.Text = "Bancos, Cheques y Conciliaciones"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.tlpcuenta.ResumeLayout(False)
        Me.tlpcuenta.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.nu1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.tbl1.ResumeLayout(False)
        CType(Me.db2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Paneladd.ResumeLayout(False)
        Me.Paneladd.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
