<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AjLista
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AjLista))
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Pb1 = New System.Windows.Forms.ProgressBar()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuscarPorListadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegresarAVentasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.e7 = New System.Windows.Forms.Label()
        Me.l7 = New System.Windows.Forms.Label()
        Me.l1 = New System.Windows.Forms.Label()
        Me.e2 = New System.Windows.Forms.Label()
        Me.e1 = New System.Windows.Forms.Label()
        Me.l3 = New System.Windows.Forms.Label()
        Me.l4 = New System.Windows.Forms.Label()
        Me.e3 = New System.Windows.Forms.Label()
        Me.e6 = New System.Windows.Forms.Label()
        Me.e5 = New System.Windows.Forms.Label()
        Me.e4 = New System.Windows.Forms.Label()
        Me.l6 = New System.Windows.Forms.Label()
        Me.l5 = New System.Windows.Forms.Label()
        Me.l2 = New System.Windows.Forms.Label()
        Me.l8 = New System.Windows.Forms.Label()
        Me.e8 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.btnrevisar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Button1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblresponde = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtsearch = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lblpriceschange = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblchnprices = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblregchange = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblexsobra = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblextfalta = New System.Windows.Forms.Label()
        Me.lbltotalreg = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblexttotal = New System.Windows.Forms.Label()
        Me.lblmarcados = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.db2 = New System.Windows.Forms.DataGridView()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.db2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.Location = New System.Drawing.Point(3, 120)
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(748, 190)
        Me.db1.TabIndex = 9
        '
        'Pb1
        '
        Me.Pb1.Location = New System.Drawing.Point(3, 316)
        Me.Pb1.Name = "Pb1"
        Me.Pb1.Size = New System.Drawing.Size(748, 14)
        Me.Pb1.TabIndex = 2
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(187, 6)
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(774, 24)
        Me.MenuStrip1.TabIndex = 6
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BuscarPorListadoToolStripMenuItem, Me.ToolStripSeparator1, Me.RegresarAVentasToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'BuscarPorListadoToolStripMenuItem
        '
        Me.BuscarPorListadoToolStripMenuItem.Name = "BuscarPorListadoToolStripMenuItem"
        Me.BuscarPorListadoToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.BuscarPorListadoToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.BuscarPorListadoToolStripMenuItem.Text = "Buscar por Listado"
        '
        'RegresarAVentasToolStripMenuItem
        '
        Me.RegresarAVentasToolStripMenuItem.Name = "RegresarAVentasToolStripMenuItem"
        Me.RegresarAVentasToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.RegresarAVentasToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.RegresarAVentasToolStripMenuItem.Text = "Salir"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 24)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 43.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 59.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(774, 477)
        Me.TableLayoutPanel1.TabIndex = 10
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 8
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.4937!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.4937!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.4937!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.4937!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.4937!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.4937!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.4937!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 12.54408!))
        Me.TableLayoutPanel3.Controls.Add(Me.e7, 6, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.l7, 6, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.l1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.e2, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.e1, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.l3, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.l4, 3, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.e3, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.e6, 5, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.e5, 4, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.e4, 3, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.l6, 5, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.l5, 4, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.l2, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.l8, 7, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.e8, 7, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 421)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(768, 53)
        Me.TableLayoutPanel3.TabIndex = 213
        '
        'e7
        '
        Me.e7.BackColor = System.Drawing.Color.DimGray
        Me.e7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.e7.ForeColor = System.Drawing.Color.White
        Me.e7.Location = New System.Drawing.Point(573, 26)
        Me.e7.Name = "e7"
        Me.e7.Size = New System.Drawing.Size(89, 27)
        Me.e7.TabIndex = 57
        Me.e7.Text = "0"
        Me.e7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'l7
        '
        Me.l7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.l7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.l7.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l7.Location = New System.Drawing.Point(573, 0)
        Me.l7.Name = "l7"
        Me.l7.Size = New System.Drawing.Size(89, 26)
        Me.l7.TabIndex = 67
        Me.l7.Text = "Fecha de reporte"
        Me.l7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'l1
        '
        Me.l1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.l1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.l1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l1.Location = New System.Drawing.Point(3, 0)
        Me.l1.Name = "l1"
        Me.l1.Size = New System.Drawing.Size(89, 26)
        Me.l1.TabIndex = 13
        Me.l1.Text = "Fecha de reporte"
        Me.l1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'e2
        '
        Me.e2.BackColor = System.Drawing.Color.DimGray
        Me.e2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.e2.ForeColor = System.Drawing.Color.White
        Me.e2.Location = New System.Drawing.Point(98, 26)
        Me.e2.Name = "e2"
        Me.e2.Size = New System.Drawing.Size(89, 27)
        Me.e2.TabIndex = 16
        Me.e2.Text = "0"
        Me.e2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'e1
        '
        Me.e1.BackColor = System.Drawing.Color.DimGray
        Me.e1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.e1.ForeColor = System.Drawing.Color.White
        Me.e1.Location = New System.Drawing.Point(3, 26)
        Me.e1.Name = "e1"
        Me.e1.Size = New System.Drawing.Size(89, 27)
        Me.e1.TabIndex = 14
        Me.e1.Text = "0"
        Me.e1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'l3
        '
        Me.l3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.l3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.l3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l3.Location = New System.Drawing.Point(193, 0)
        Me.l3.Name = "l3"
        Me.l3.Size = New System.Drawing.Size(89, 26)
        Me.l3.TabIndex = 17
        Me.l3.Text = "Fecha de reporte"
        Me.l3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'l4
        '
        Me.l4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.l4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.l4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l4.Location = New System.Drawing.Point(288, 0)
        Me.l4.Name = "l4"
        Me.l4.Size = New System.Drawing.Size(89, 26)
        Me.l4.TabIndex = 19
        Me.l4.Text = "Fecha de reporte"
        Me.l4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'e3
        '
        Me.e3.BackColor = System.Drawing.Color.DimGray
        Me.e3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.e3.ForeColor = System.Drawing.Color.White
        Me.e3.Location = New System.Drawing.Point(193, 26)
        Me.e3.Name = "e3"
        Me.e3.Size = New System.Drawing.Size(89, 27)
        Me.e3.TabIndex = 18
        Me.e3.Text = "0"
        Me.e3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'e6
        '
        Me.e6.BackColor = System.Drawing.Color.DimGray
        Me.e6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.e6.ForeColor = System.Drawing.Color.White
        Me.e6.Location = New System.Drawing.Point(478, 26)
        Me.e6.Name = "e6"
        Me.e6.Size = New System.Drawing.Size(89, 27)
        Me.e6.TabIndex = 24
        Me.e6.Text = "0"
        Me.e6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'e5
        '
        Me.e5.BackColor = System.Drawing.Color.DimGray
        Me.e5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.e5.ForeColor = System.Drawing.Color.White
        Me.e5.Location = New System.Drawing.Point(383, 26)
        Me.e5.Name = "e5"
        Me.e5.Size = New System.Drawing.Size(89, 27)
        Me.e5.TabIndex = 22
        Me.e5.Text = "0"
        Me.e5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'e4
        '
        Me.e4.BackColor = System.Drawing.Color.DimGray
        Me.e4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.e4.ForeColor = System.Drawing.Color.White
        Me.e4.Location = New System.Drawing.Point(288, 26)
        Me.e4.Name = "e4"
        Me.e4.Size = New System.Drawing.Size(89, 27)
        Me.e4.TabIndex = 20
        Me.e4.Text = "0"
        Me.e4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'l6
        '
        Me.l6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.l6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.l6.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l6.Location = New System.Drawing.Point(478, 0)
        Me.l6.Name = "l6"
        Me.l6.Size = New System.Drawing.Size(89, 26)
        Me.l6.TabIndex = 23
        Me.l6.Text = "Fecha de reporte"
        Me.l6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'l5
        '
        Me.l5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.l5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.l5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l5.Location = New System.Drawing.Point(383, 0)
        Me.l5.Name = "l5"
        Me.l5.Size = New System.Drawing.Size(89, 26)
        Me.l5.TabIndex = 21
        Me.l5.Text = "Fecha de reporte"
        Me.l5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'l2
        '
        Me.l2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.l2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.l2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l2.Location = New System.Drawing.Point(98, 0)
        Me.l2.Name = "l2"
        Me.l2.Size = New System.Drawing.Size(89, 26)
        Me.l2.TabIndex = 15
        Me.l2.Text = "Fecha de reporte"
        Me.l2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'l8
        '
        Me.l8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.l8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.l8.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l8.Location = New System.Drawing.Point(668, 0)
        Me.l8.Name = "l8"
        Me.l8.Size = New System.Drawing.Size(97, 26)
        Me.l8.TabIndex = 27
        Me.l8.Text = "Fecha de reporte"
        Me.l8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'e8
        '
        Me.e8.BackColor = System.Drawing.Color.DimGray
        Me.e8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.e8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.e8.ForeColor = System.Drawing.Color.White
        Me.e8.Location = New System.Drawing.Point(668, 26)
        Me.e8.Name = "e8"
        Me.e8.Size = New System.Drawing.Size(97, 27)
        Me.e8.TabIndex = 28
        Me.e8.Text = "0"
        Me.e8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton4, Me.ToolStripSeparator6, Me.ToolStripButton3, Me.btnrevisar, Me.ToolStripSeparator2, Me.Button1, Me.ToolStripSeparator3, Me.ToolStripButton2, Me.ToolStripButton9})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(774, 39)
        Me.ToolStrip1.TabIndex = 211
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.page_white
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(82, 36)
        Me.ToolStripButton1.Text = "&Nuevo"
        Me.ToolStripButton1.ToolTipText = "Crear Nuevo Listado de Inventario"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = My.Resources.Resources.buscar
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(82, 36)
        Me.ToolStripButton4.Text = "Buscar"
        Me.ToolStripButton4.ToolTipText = "Buscar o Seleccionar desde un Listado"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = My.Resources.Resources.printer_empty
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(93, 36)
        Me.ToolStripButton3.Text = "Imprimir"
        Me.ToolStripButton3.ToolTipText = "Imprimir lo que estoy viendo"
        '
        'btnrevisar
        '
        Me.btnrevisar.Image = My.Resources.Resources.arrow_switch
        Me.btnrevisar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnrevisar.Name = "btnrevisar"
        Me.btnrevisar.Size = New System.Drawing.Size(94, 36)
        Me.btnrevisar.Text = "Exportar"
        Me.btnrevisar.ToolTipText = "Exportar lo que estoy viendo"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = My.Resources.Resources.accept
        Me.Button1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(144, 36)
        Me.Button1.Text = "Aplicar Cambios"
        Me.Button1.ToolTipText = "Aplicar Correcciones de Entradas y Salidas"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.help
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(80, 36)
        Me.ToolStripButton2.Text = "Ayuda"
        Me.ToolStripButton2.ToolTipText = "Ayuda sobre este modulo"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.Image = My.Resources.Resources.door_out
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(69, 36)
        Me.ToolStripButton9.Text = "Salir"
        Me.ToolStripButton9.ToolTipText = "Cerrar esta Ventana"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 46)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(768, 369)
        Me.TabControl1.TabIndex = 212
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(760, 339)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Listado de Inventario para Ajuste"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Pb1, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.db1, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 73.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(754, 333)
        Me.TableLayoutPanel2.TabIndex = 8
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblresponde)
        Me.Panel1.Controls.Add(Me.Label32)
        Me.Panel1.Controls.Add(Me.txtsearch)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(748, 38)
        Me.Panel1.TabIndex = 10
        '
        'lblresponde
        '
        Me.lblresponde.AutoSize = True
        Me.lblresponde.Font = New System.Drawing.Font("Segoe UI", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblresponde.ForeColor = System.Drawing.Color.Red
        Me.lblresponde.Location = New System.Drawing.Point(315, 9)
        Me.lblresponde.Name = "lblresponde"
        Me.lblresponde.Size = New System.Drawing.Size(161, 21)
        Me.lblresponde.TabIndex = 30
        Me.lblresponde.Text = "Por Lista presione F4"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(19, 6)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(71, 25)
        Me.Label32.TabIndex = 25
        Me.Label32.Text = "Buscar"
        '
        'txtsearch
        '
        Me.txtsearch.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtsearch.Location = New System.Drawing.Point(96, 6)
        Me.txtsearch.MaxLength = 20
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.Size = New System.Drawing.Size(218, 25)
        Me.txtsearch.TabIndex = 26
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblpriceschange)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.lblchnprices)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.lblregchange)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.lblexsobra)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.lblextfalta)
        Me.Panel2.Controls.Add(Me.lbltotalreg)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.lblexttotal)
        Me.Panel2.Controls.Add(Me.lblmarcados)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 47)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(748, 67)
        Me.Panel2.TabIndex = 11
        '
        'lblpriceschange
        '
        Me.lblpriceschange.BackColor = System.Drawing.Color.Gray
        Me.lblpriceschange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpriceschange.ForeColor = System.Drawing.Color.White
        Me.lblpriceschange.Location = New System.Drawing.Point(681, 43)
        Me.lblpriceschange.Name = "lblpriceschange"
        Me.lblpriceschange.Size = New System.Drawing.Size(53, 19)
        Me.lblpriceschange.TabIndex = 29
        Me.lblpriceschange.Text = "0"
        Me.lblpriceschange.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(527, 43)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(148, 19)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "Precios Cambiados"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblchnprices
        '
        Me.lblchnprices.BackColor = System.Drawing.Color.Gray
        Me.lblchnprices.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblchnprices.ForeColor = System.Drawing.Color.White
        Me.lblchnprices.Location = New System.Drawing.Point(257, 43)
        Me.lblchnprices.Name = "lblchnprices"
        Me.lblchnprices.Size = New System.Drawing.Size(53, 19)
        Me.lblchnprices.TabIndex = 27
        Me.lblchnprices.Text = "0"
        Me.lblchnprices.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 43)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(248, 19)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Total Marcados para Cambio de Precios "
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblregchange
        '
        Me.lblregchange.BackColor = System.Drawing.Color.Gray
        Me.lblregchange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblregchange.ForeColor = System.Drawing.Color.White
        Me.lblregchange.Location = New System.Drawing.Point(681, 23)
        Me.lblregchange.Name = "lblregchange"
        Me.lblregchange.Size = New System.Drawing.Size(53, 19)
        Me.lblregchange.TabIndex = 25
        Me.lblregchange.Text = "0"
        Me.lblregchange.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(527, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(148, 19)
        Me.Label4.TabIndex = 24
        Me.Label4.Text = "Existencias Cambiadas"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblexsobra
        '
        Me.lblexsobra.BackColor = System.Drawing.Color.Gray
        Me.lblexsobra.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblexsobra.ForeColor = System.Drawing.Color.White
        Me.lblexsobra.Location = New System.Drawing.Point(681, 3)
        Me.lblexsobra.Name = "lblexsobra"
        Me.lblexsobra.Size = New System.Drawing.Size(53, 19)
        Me.lblexsobra.TabIndex = 23
        Me.lblexsobra.Text = "0"
        Me.lblexsobra.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(527, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(148, 19)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Existencias Sobrantes"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblextfalta
        '
        Me.lblextfalta.BackColor = System.Drawing.Color.Gray
        Me.lblextfalta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblextfalta.ForeColor = System.Drawing.Color.White
        Me.lblextfalta.Location = New System.Drawing.Point(468, 23)
        Me.lblextfalta.Name = "lblextfalta"
        Me.lblextfalta.Size = New System.Drawing.Size(53, 19)
        Me.lblextfalta.TabIndex = 21
        Me.lblextfalta.Text = "0"
        Me.lblextfalta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbltotalreg
        '
        Me.lbltotalreg.BackColor = System.Drawing.Color.Gray
        Me.lbltotalreg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalreg.ForeColor = System.Drawing.Color.White
        Me.lbltotalreg.Location = New System.Drawing.Point(257, 3)
        Me.lbltotalreg.Name = "lbltotalreg"
        Me.lbltotalreg.Size = New System.Drawing.Size(53, 19)
        Me.lbltotalreg.TabIndex = 15
        Me.lbltotalreg.Text = "0"
        Me.lbltotalreg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(248, 19)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Total Registros Totales"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblexttotal
        '
        Me.lblexttotal.BackColor = System.Drawing.Color.Gray
        Me.lblexttotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblexttotal.ForeColor = System.Drawing.Color.White
        Me.lblexttotal.Location = New System.Drawing.Point(468, 3)
        Me.lblexttotal.Name = "lblexttotal"
        Me.lblexttotal.Size = New System.Drawing.Size(53, 19)
        Me.lblexttotal.TabIndex = 19
        Me.lblexttotal.Text = "0"
        Me.lblexttotal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblmarcados
        '
        Me.lblmarcados.BackColor = System.Drawing.Color.Gray
        Me.lblmarcados.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmarcados.ForeColor = System.Drawing.Color.White
        Me.lblmarcados.Location = New System.Drawing.Point(257, 23)
        Me.lblmarcados.Name = "lblmarcados"
        Me.lblmarcados.Size = New System.Drawing.Size(53, 19)
        Me.lblmarcados.TabIndex = 17
        Me.lblmarcados.Text = "0"
        Me.lblmarcados.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(316, 23)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(146, 19)
        Me.Label16.TabIndex = 20
        Me.Label16.Text = "Existencias Faltantes"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(248, 19)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Total Marcados para Cambiar Existencias"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(316, 3)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(146, 19)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Existencias Totales"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.db2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(760, 339)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Historico de Ultimo Ajuste Realizado"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'db2
        '
        Me.db2.AllowUserToAddRows = False
        Me.db2.AllowUserToDeleteRows = False
        Me.db2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db2.Location = New System.Drawing.Point(3, 3)
        Me.db2.Name = "db2"
        Me.db2.ReadOnly = True
        Me.db2.Size = New System.Drawing.Size(754, 333)
        Me.db2.TabIndex = 18
        '
        'Timer1
        '
        Me.Timer1.Interval = 3000
        Me.Timer1.Tag = "0"
        '
        'AjLista
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(774, 501)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "AjLista"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ajustes por Listados"
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        CType(Me.db2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
