Partial Class Produce
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblcuentas = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lbltotprodlist = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.btnnew = New System.Windows.Forms.ToolStripButton()
        Me.btnedit = New System.Windows.Forms.ToolStripButton()
        Me.btnkill = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdsalvar = New System.Windows.Forms.ToolStripButton()
        Me.cmdcancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnaplic = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btniniciarproceso = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnfinalizaproceso = New System.Windows.Forms.ToolStripMenuItem()
        Me.btncancelaproceso = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.tlformulas = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblidproduce = New System.Windows.Forms.Label()
        Me.lblstatusprod = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lbltimestimated = New System.Windows.Forms.Label()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.lblidreceta = New System.Windows.Forms.Label()
        Me.lblnamereceta = New System.Windows.Forms.Label()
        Me.btnformula = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtnameproduce = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblcodprodfinal = New System.Windows.Forms.Label()
        Me.lbldescribefinal = New System.Windows.Forms.Label()
        Me.lblotr1 = New System.Windows.Forms.Label()
        Me.lblotr2 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtcant = New System.Windows.Forms.TextBox()
        Me.lbltipounidad = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblqtyfinal = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblproduceqtyfinal = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtlote = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtfechavence = New System.Windows.Forms.DateTimePicker()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblfechainicia = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbubicaini = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbubicafin = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblfechafin = New System.Windows.Forms.Label()
        Me.dbformulal = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pb1 = New System.Windows.Forms.ProgressBar()
        Me.dbcomproduce = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbllistar = New System.Windows.Forms.Label()
        Me.lblmedidas = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblcostosactuales = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.DelMesActualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DelMesAnteriorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DelMesEspecíficoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DelAñoAnteriorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DelAñoEspecíficoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblwhere = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlinforme = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dbhistoric = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblprodprocc = New System.Windows.Forms.ToolStripLabel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.dbfinalpr = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        CType(Me.dbformulal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dbcomproduce, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.dbhistoric, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        CType(Me.dbfinalpr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(900, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(79, 22)
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Image = Global.JalvaFen.My.Resources.Resources.door_out
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(65, 22)
        Me.SalirToolStripMenuItem.Text = "Salir"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(68, 38)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(60, 12)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Producciones Activas"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.db1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 0, 2)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(600, 300)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.ToolStrip2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Name = "Panel2"
        Me.Panel2.AutoSize = True
        Me.Panel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel2.Size = New System.Drawing.Size(872, 54)
        Me.Panel2.TabIndex = 0
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton5, Me.ToolStripSeparator1, Me.ToolStripButton3, Me.ToolStripButton4, Me.ToolStripSeparator3, Me.ToolStripLabel1, Me.ToolStripButton12, Me.ToolStripButton8})
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(900, 25)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = Global.JalvaFen.My.Resources.Resources.page_white
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(158, 22)
        Me.ToolStripButton5.Text = "Nueva Producción"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = Global.JalvaFen.My.Resources.Resources.printer_empty
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(102, 22)
        Me.ToolStripButton3.Text = "Imprimir"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripButton4.Text = "Exportar"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(293, 22)
        Me.ToolStripLabel1.Text = "Doble clic en una producción para abrirla"
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.Image = Global.JalvaFen.My.Resources.Resources.help
        Me.ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Size = New System.Drawing.Size(81, 22)
        Me.ToolStripButton12.Text = "Ayuda"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Image = Global.JalvaFen.My.Resources.Resources.door_out
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(81, 22)
        Me.ToolStripButton8.Text = "Salir"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.SteelBlue
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(3, 28)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(860, 23)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Producciones Activas"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column2})
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.RowHeadersVisible = False
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(600, 200)
        Me.db1.TabIndex = 1
        '
        'Column2
        '
        Me.Column2.Name = "Column2"
        Me.Column2.HeaderText = "Producciones"
        Me.Column2.Width = 200
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.lblcuentas, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label11, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lbltotprodlist, 2, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(600, 300)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'lblcuentas
        '
        Me.lblcuentas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblcuentas.Name = "lblcuentas"
        Me.lblcuentas.Size = New System.Drawing.Size(110, 23)
        Me.lblcuentas.TabIndex = 0
        Me.lblcuentas.Text = ""
        Me.lblcuentas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(94, 23)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Total Costos"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotprodlist
        '
        Me.lbltotprodlist.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbltotprodlist.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltotprodlist.Name = "lbltotprodlist"
        Me.lbltotprodlist.Size = New System.Drawing.Size(110, 23)
        Me.lbltotprodlist.TabIndex = 2
        Me.lbltotprodlist.Text = "0"
        Me.lbltotprodlist.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel5)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(60, 12)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Producción"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.dbcomproduce, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel6, 0, 2)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 3
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(600, 300)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.lblidproduce)
        Me.Panel3.Controls.Add(Me.lblstatusprod)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.lbltimestimated)
        Me.Panel3.Controls.Add(Me.Label113)
        Me.Panel3.Controls.Add(Me.lblidreceta)
        Me.Panel3.Controls.Add(Me.lblnamereceta)
        Me.Panel3.Controls.Add(Me.btnformula)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Controls.Add(Me.txtnameproduce)
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.lblcodprodfinal)
        Me.Panel3.Controls.Add(Me.lbldescribefinal)
        Me.Panel3.Controls.Add(Me.lblotr1)
        Me.Panel3.Controls.Add(Me.lblotr2)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Controls.Add(Me.txtcant)
        Me.Panel3.Controls.Add(Me.lbltipounidad)
        Me.Panel3.Controls.Add(Me.Label20)
        Me.Panel3.Controls.Add(Me.lblqtyfinal)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.lblproduceqtyfinal)
        Me.Panel3.Controls.Add(Me.Label23)
        Me.Panel3.Controls.Add(Me.txtlote)
        Me.Panel3.Controls.Add(Me.Label22)
        Me.Panel3.Controls.Add(Me.txtfechavence)
        Me.Panel3.Controls.Add(Me.Label18)
        Me.Panel3.Controls.Add(Me.lblfechainicia)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.cmbubicaini)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.cmbubicafin)
        Me.Panel3.Controls.Add(Me.Label19)
        Me.Panel3.Controls.Add(Me.lblfechafin)
        Me.Panel3.Controls.Add(Me.dbformulal)
        Me.Panel3.Controls.Add(Me.pb1)
        Me.Panel3.Controls.Add(Me.ToolStrip3)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Name = "Panel3"
        Me.Panel3.AutoSize = True
        Me.Panel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel3.Size = New System.Drawing.Size(858, 338)
        Me.Panel3.TabIndex = 0
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnnew, Me.btnedit, Me.btnkill, Me.ToolStripSeparator6, Me.cmdsalvar, Me.cmdcancel, Me.ToolStripSeparator2, Me.btnaplic, Me.ToolStripSeparator8, Me.ToolStripButton1, Me.tlformulas, Me.ToolStripSeparator5, Me.ToolStripButton9})
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(900, 25)
        Me.ToolStrip3.TabIndex = 0
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'btnnew
        '
        Me.btnnew.Image = Global.JalvaFen.My.Resources.Resources.page_white
        Me.btnnew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnnew.Name = "btnnew"
        Me.btnnew.Size = New System.Drawing.Size(81, 22)
        Me.btnnew.Text = "Nuevo"
        '
        'btnedit
        '
        Me.btnedit.Image = Global.JalvaFen.My.Resources.Resources.style_edit
        Me.btnedit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnedit.Name = "btnedit"
        Me.btnedit.Size = New System.Drawing.Size(88, 22)
        Me.btnedit.Text = "Editar"
        '
        'btnkill
        '
        Me.btnkill.Image = Global.JalvaFen.My.Resources.Resources.delete1
        Me.btnkill.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnkill.Name = "btnkill"
        Me.btnkill.Size = New System.Drawing.Size(102, 22)
        Me.btnkill.Text = "Eliminar"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'cmdsalvar
        '
        Me.cmdsalvar.Enabled = False
        Me.cmdsalvar.Image = Global.JalvaFen.My.Resources.Resources.disk
        Me.cmdsalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdsalvar.Name = "cmdsalvar"
        Me.cmdsalvar.Size = New System.Drawing.Size(95, 22)
        Me.cmdsalvar.Text = "Guardar"
        '
        'cmdcancel
        '
        Me.cmdcancel.Enabled = False
        Me.cmdcancel.Image = Global.JalvaFen.My.Resources.Resources.diskcancel
        Me.cmdcancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdcancel.Name = "cmdcancel"
        Me.cmdcancel.Size = New System.Drawing.Size(102, 22)
        Me.cmdcancel.Text = "Cancelar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'btnaplic
        '
        Me.btnaplic.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btniniciarproceso, Me.btnfinalizaproceso, Me.btncancelaproceso})
        Me.btnaplic.Enabled = False
        Me.btnaplic.Image = Global.JalvaFen.My.Resources.Resources.control_repeat
        Me.btnaplic.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnaplic.Name = "btnaplic"
        Me.btnaplic.Size = New System.Drawing.Size(95, 22)
        Me.btnaplic.Text = "Proceso"
        '
        'btniniciarproceso
        '
        Me.btniniciarproceso.Name = "btniniciarproceso"
        Me.btniniciarproceso.Size = New System.Drawing.Size(135, 22)
        Me.btniniciarproceso.Text = "Iniciar Proceso"
        '
        'btnfinalizaproceso
        '
        Me.btnfinalizaproceso.Name = "btnfinalizaproceso"
        Me.btnfinalizaproceso.Size = New System.Drawing.Size(149, 22)
        Me.btnfinalizaproceso.Text = "Finalizar Proceso"
        '
        'btncancelaproceso
        '
        Me.btncancelaproceso.Name = "btncancelaproceso"
        Me.btncancelaproceso.Size = New System.Drawing.Size(142, 22)
        Me.btncancelaproceso.Text = "Cancelar Proceso"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = Global.JalvaFen.My.Resources.Resources.printer_empty
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(102, 22)
        Me.ToolStripButton1.Text = "Imprimir"
        '
        'tlformulas
        '
        Me.tlformulas.Name = "tlformulas"
        Me.tlformulas.Size = New System.Drawing.Size(86, 22)
        Me.tlformulas.Text = "Fórmulas"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.Image = Global.JalvaFen.My.Resources.Resources.door_out
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(81, 22)
        Me.ToolStripButton9.Text = "Salir"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.SteelBlue
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(3, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(140, 23)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Producción Nro."
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblidproduce
        '
        Me.lblidproduce.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidproduce.Location = New System.Drawing.Point(149, 28)
        Me.lblidproduce.Name = "lblidproduce"
        Me.lblidproduce.Size = New System.Drawing.Size(90, 23)
        Me.lblidproduce.TabIndex = 2
        Me.lblidproduce.Text = ""
        Me.lblidproduce.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblstatusprod
        '
        Me.lblstatusprod.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblstatusprod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblstatusprod.Location = New System.Drawing.Point(245, 28)
        Me.lblstatusprod.Name = "lblstatusprod"
        Me.lblstatusprod.Size = New System.Drawing.Size(250, 23)
        Me.lblstatusprod.TabIndex = 3
        Me.lblstatusprod.Text = "Nuevo"
        Me.lblstatusprod.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(501, 28)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(110, 23)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "Tiempo estimado"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbltimestimated
        '
        Me.lbltimestimated.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbltimestimated.Location = New System.Drawing.Point(617, 28)
        Me.lbltimestimated.Name = "lbltimestimated"
        Me.lbltimestimated.Size = New System.Drawing.Size(70, 23)
        Me.lbltimestimated.TabIndex = 5
        Me.lbltimestimated.Text = ""
        Me.lbltimestimated.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label113
        '
        Me.Label113.BackColor = System.Drawing.Color.SteelBlue
        Me.Label113.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.ForeColor = System.Drawing.Color.White
        Me.Label113.Location = New System.Drawing.Point(3, 57)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(140, 23)
        Me.Label113.TabIndex = 6
        Me.Label113.Text = "Fórmula"
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblidreceta
        '
        Me.lblidreceta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidreceta.Location = New System.Drawing.Point(149, 57)
        Me.lblidreceta.Name = "lblidreceta"
        Me.lblidreceta.Size = New System.Drawing.Size(60, 23)
        Me.lblidreceta.TabIndex = 7
        Me.lblidreceta.Text = ""
        Me.lblidreceta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblnamereceta
        '
        Me.lblnamereceta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblnamereceta.Location = New System.Drawing.Point(215, 57)
        Me.lblnamereceta.Name = "lblnamereceta"
        Me.lblnamereceta.Size = New System.Drawing.Size(320, 23)
        Me.lblnamereceta.TabIndex = 8
        Me.lblnamereceta.Text = ""
        Me.lblnamereceta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnformula
        '
        Me.btnformula.Enabled = False
        Me.btnformula.Image = Global.JalvaFen.My.Resources.Resources.buscar
        Me.btnformula.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnformula.Location = New System.Drawing.Point(541, 57)
        Me.btnformula.Name = "btnformula"
        Me.btnformula.Size = New System.Drawing.Size(170, 27)
        Me.btnformula.TabIndex = 9
        Me.btnformula.Text = "Seleccionar fórmula"
        Me.btnformula.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(3, 90)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(140, 23)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "Descripción"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtnameproduce
        '
        Me.txtnameproduce.Location = New System.Drawing.Point(149, 90)
        Me.txtnameproduce.Name = "txtnameproduce"
        Me.txtnameproduce.ReadOnly = True
        Me.txtnameproduce.Size = New System.Drawing.Size(420, 23)
        Me.txtnameproduce.TabIndex = 11
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(3, 119)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(140, 23)
        Me.Label17.TabIndex = 12
        Me.Label17.Text = "Producto final"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblcodprodfinal
        '
        Me.lblcodprodfinal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcodprodfinal.Location = New System.Drawing.Point(149, 119)
        Me.lblcodprodfinal.Name = "lblcodprodfinal"
        Me.lblcodprodfinal.Size = New System.Drawing.Size(120, 23)
        Me.lblcodprodfinal.TabIndex = 13
        Me.lblcodprodfinal.Text = ""
        Me.lblcodprodfinal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbldescribefinal
        '
        Me.lbldescribefinal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbldescribefinal.Location = New System.Drawing.Point(275, 119)
        Me.lbldescribefinal.Name = "lbldescribefinal"
        Me.lbldescribefinal.Size = New System.Drawing.Size(320, 23)
        Me.lbldescribefinal.TabIndex = 14
        Me.lbldescribefinal.Text = ""
        Me.lbldescribefinal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblotr1
        '
        Me.lblotr1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblotr1.Location = New System.Drawing.Point(601, 119)
        Me.lblotr1.Name = "lblotr1"
        Me.lblotr1.Size = New System.Drawing.Size(50, 23)
        Me.lblotr1.TabIndex = 15
        Me.lblotr1.Text = "0"
        Me.lblotr1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblotr2
        '
        Me.lblotr2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblotr2.Location = New System.Drawing.Point(657, 119)
        Me.lblotr2.Name = "lblotr2"
        Me.lblotr2.Size = New System.Drawing.Size(50, 23)
        Me.lblotr2.TabIndex = 16
        Me.lblotr2.Text = "0"
        Me.lblotr2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(3, 148)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(140, 23)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "Preparaciones"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtcant
        '
        Me.txtcant.Location = New System.Drawing.Point(149, 148)
        Me.txtcant.Name = "txtcant"
        Me.txtcant.ReadOnly = True
        Me.txtcant.Size = New System.Drawing.Size(80, 23)
        Me.txtcant.TabIndex = 18
        Me.txtcant.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbltipounidad
        '
        Me.lbltipounidad.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbltipounidad.Location = New System.Drawing.Point(235, 148)
        Me.lbltipounidad.Name = "lbltipounidad"
        Me.lbltipounidad.Size = New System.Drawing.Size(60, 23)
        Me.lbltipounidad.TabIndex = 19
        Me.lbltipounidad.Text = ""
        Me.lbltipounidad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(301, 148)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(150, 23)
        Me.Label20.TabIndex = 20
        Me.Label20.Text = "Rinde por preparación"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblqtyfinal
        '
        Me.lblqtyfinal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblqtyfinal.Location = New System.Drawing.Point(457, 148)
        Me.lblqtyfinal.Name = "lblqtyfinal"
        Me.lblqtyfinal.Size = New System.Drawing.Size(80, 23)
        Me.lblqtyfinal.TabIndex = 21
        Me.lblqtyfinal.Text = "0"
        Me.lblqtyfinal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(543, 148)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(100, 23)
        Me.Label16.TabIndex = 22
        Me.Label16.Text = "Cantidad final"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblproduceqtyfinal
        '
        Me.lblproduceqtyfinal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblproduceqtyfinal.Location = New System.Drawing.Point(649, 148)
        Me.lblproduceqtyfinal.Name = "lblproduceqtyfinal"
        Me.lblproduceqtyfinal.Size = New System.Drawing.Size(90, 23)
        Me.lblproduceqtyfinal.TabIndex = 23
        Me.lblproduceqtyfinal.Text = "0"
        Me.lblproduceqtyfinal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(3, 177)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(140, 23)
        Me.Label23.TabIndex = 24
        Me.Label23.Text = "Lote Nro."
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtlote
        '
        Me.txtlote.Location = New System.Drawing.Point(149, 177)
        Me.txtlote.Name = "txtlote"
        Me.txtlote.ReadOnly = True
        Me.txtlote.Size = New System.Drawing.Size(120, 23)
        Me.txtlote.TabIndex = 25
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(275, 177)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(90, 23)
        Me.Label22.TabIndex = 26
        Me.Label22.Text = "Vencimiento"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtfechavence
        '
        Me.txtfechavence.Enabled = False
        Me.txtfechavence.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.txtfechavence.Location = New System.Drawing.Point(371, 177)
        Me.txtfechavence.Name = "txtfechavence"
        Me.txtfechavence.Size = New System.Drawing.Size(110, 23)
        Me.txtfechavence.TabIndex = 27
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(487, 177)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(90, 23)
        Me.Label18.TabIndex = 28
        Me.Label18.Text = "Fecha inicio"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblfechainicia
        '
        Me.lblfechainicia.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblfechainicia.Location = New System.Drawing.Point(583, 177)
        Me.lblfechainicia.Name = "lblfechainicia"
        Me.lblfechainicia.Size = New System.Drawing.Size(90, 23)
        Me.lblfechainicia.TabIndex = 29
        Me.lblfechainicia.Text = ""
        Me.lblfechainicia.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(3, 206)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(140, 23)
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "Descontar de"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbubicaini
        '
        Me.cmbubicaini.Enabled = False
        Me.cmbubicaini.FormattingEnabled = True
        Me.cmbubicaini.Location = New System.Drawing.Point(149, 206)
        Me.cmbubicaini.Name = "cmbubicaini"
        Me.cmbubicaini.Size = New System.Drawing.Size(130, 23)
        Me.cmbubicaini.TabIndex = 31
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(285, 206)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(90, 23)
        Me.Label10.TabIndex = 32
        Me.Label10.Text = "Ingresar en"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbubicafin
        '
        Me.cmbubicafin.Enabled = False
        Me.cmbubicafin.FormattingEnabled = True
        Me.cmbubicafin.Location = New System.Drawing.Point(381, 206)
        Me.cmbubicafin.Name = "cmbubicafin"
        Me.cmbubicafin.Size = New System.Drawing.Size(130, 23)
        Me.cmbubicafin.TabIndex = 33
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(517, 206)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(90, 23)
        Me.Label19.TabIndex = 34
        Me.Label19.Text = "Fecha final"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblfechafin
        '
        Me.lblfechafin.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblfechafin.Location = New System.Drawing.Point(613, 206)
        Me.lblfechafin.Name = "lblfechafin"
        Me.lblfechafin.Size = New System.Drawing.Size(90, 23)
        Me.lblfechafin.TabIndex = 35
        Me.lblfechafin.Text = ""
        Me.lblfechafin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dbformulal
        '
        Me.dbformulal.AllowUserToAddRows = False
        Me.dbformulal.AllowUserToDeleteRows = False
        Me.dbformulal.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbformulal.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3})
        Me.dbformulal.Location = New System.Drawing.Point(3, 235)
        Me.dbformulal.Name = "dbformulal"
        Me.dbformulal.ReadOnly = True
        Me.dbformulal.RowHeadersVisible = False
        Me.dbformulal.Size = New System.Drawing.Size(640, 100)
        Me.dbformulal.TabIndex = 36
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Componentes de la fórmula"
        Me.DataGridViewTextBoxColumn3.Width = 200
        '
        'pb1
        '
        Me.pb1.Location = New System.Drawing.Point(649, 235)
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(200, 20)
        Me.pb1.TabIndex = 37
        '
        'dbcomproduce
        '
        Me.dbcomproduce.AllowUserToAddRows = False
        Me.dbcomproduce.AllowUserToDeleteRows = False
        Me.dbcomproduce.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbcomproduce.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2})
        Me.dbcomproduce.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbcomproduce.Name = "dbcomproduce"
        Me.dbcomproduce.ReadOnly = True
        Me.dbcomproduce.RowHeadersVisible = False
        Me.dbcomproduce.Size = New System.Drawing.Size(600, 200)
        Me.dbcomproduce.TabIndex = 1
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Componentes"
        Me.DataGridViewTextBoxColumn2.Width = 200
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 4
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.lbllistar, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.lblmedidas, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Label8, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.lblcostosactuales, 3, 0)
        Me.TableLayoutPanel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(600, 300)
        Me.TableLayoutPanel6.TabIndex = 2
        '
        'lbllistar
        '
        Me.lbllistar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbllistar.Name = "lbllistar"
        Me.lbllistar.Size = New System.Drawing.Size(110, 23)
        Me.lbllistar.TabIndex = 0
        Me.lbllistar.Text = ""
        Me.lbllistar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblmedidas
        '
        Me.lblmedidas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblmedidas.Name = "lblmedidas"
        Me.lblmedidas.Size = New System.Drawing.Size(110, 23)
        Me.lblmedidas.TabIndex = 1
        Me.lblmedidas.Text = ""
        Me.lblmedidas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(94, 23)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Total Costos"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcostosactuales
        '
        Me.lblcostosactuales.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcostosactuales.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblcostosactuales.Name = "lblcostosactuales"
        Me.lblcostosactuales.Size = New System.Drawing.Size(110, 23)
        Me.lblcostosactuales.TabIndex = 3
        Me.lblcostosactuales.Text = "0"
        Me.lblcostosactuales.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(60, 12)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Historial"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.dbhistoric, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel4, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(600, 300)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.date1)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Name = "Panel1"
        Me.Panel1.AutoSize = True
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.Size = New System.Drawing.Size(872, 83)
        Me.Panel1.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton2, Me.lblwhere, Me.ToolStripSeparator7, Me.tlinforme, Me.ToolStripSeparator9, Me.ToolStripButton6, Me.ToolStripButton7, Me.ToolStripSeparator4})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(900, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DelMesActualToolStripMenuItem, Me.DelMesAnteriorToolStripMenuItem, Me.DelMesEspecíficoToolStripMenuItem, Me.ToolStripMenuItem3, Me.DelAñoAnteriorToolStripMenuItem, Me.DelAñoEspecíficoToolStripMenuItem})
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(79, 22)
        Me.ToolStripButton2.Text = "Período"
        '
        'DelMesActualToolStripMenuItem
        '
        Me.DelMesActualToolStripMenuItem.Name = "DelMesActualToolStripMenuItem"
        Me.DelMesActualToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.DelMesActualToolStripMenuItem.Text = "Del Mes actual"
        '
        'DelMesAnteriorToolStripMenuItem
        '
        Me.DelMesAnteriorToolStripMenuItem.Name = "DelMesAnteriorToolStripMenuItem"
        Me.DelMesAnteriorToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.DelMesAnteriorToolStripMenuItem.Text = "Del Mes anterior"
        '
        'DelMesEspecíficoToolStripMenuItem
        '
        Me.DelMesEspecíficoToolStripMenuItem.Name = "DelMesEspecíficoToolStripMenuItem"
        Me.DelMesEspecíficoToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.DelMesEspecíficoToolStripMenuItem.Text = "Del Mes específico"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(128, 22)
        Me.ToolStripMenuItem3.Text = "Del Año actual"
        '
        'DelAñoAnteriorToolStripMenuItem
        '
        Me.DelAñoAnteriorToolStripMenuItem.Name = "DelAñoAnteriorToolStripMenuItem"
        Me.DelAñoAnteriorToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.DelAñoAnteriorToolStripMenuItem.Text = "Del Año anterior"
        '
        'DelAñoEspecíficoToolStripMenuItem
        '
        Me.DelAñoEspecíficoToolStripMenuItem.Name = "DelAñoEspecíficoToolStripMenuItem"
        Me.DelAñoEspecíficoToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.DelAñoEspecíficoToolStripMenuItem.Text = "Del Año específico"
        '
        'lblwhere
        '
        Me.lblwhere.Name = "lblwhere"
        Me.lblwhere.Size = New System.Drawing.Size(104, 22)
        Me.lblwhere.Text = "Del Mes actual"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'tlinforme
        '
        Me.tlinforme.Enabled = False
        Me.tlinforme.Image = Global.JalvaFen.My.Resources.Resources.printer_empty
        Me.tlinforme.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlinforme.Name = "tlinforme"
        Me.tlinforme.Size = New System.Drawing.Size(214, 22)
        Me.tlinforme.Text = "Informe de la producción"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = Global.JalvaFen.My.Resources.Resources.printer_empty
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(102, 22)
        Me.ToolStripButton6.Text = "Imprimir"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripButton7.Text = "Exportar"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.SteelBlue
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(3, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(860, 23)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Producciones Finalizadas"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 57)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 23)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Fecha"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'date1
        '
        Me.date1.Enabled = False
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.date1.Location = New System.Drawing.Point(59, 57)
        Me.date1.Name = "date1"
        Me.date1.Size = New System.Drawing.Size(110, 23)
        Me.date1.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(175, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(260, 23)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "(para el mes o el año específico)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dbhistoric
        '
        Me.dbhistoric.AllowUserToAddRows = False
        Me.dbhistoric.AllowUserToDeleteRows = False
        Me.dbhistoric.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbhistoric.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.dbhistoric.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbhistoric.Name = "dbhistoric"
        Me.dbhistoric.ReadOnly = True
        Me.dbhistoric.RowHeadersVisible = False
        Me.dbhistoric.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbhistoric.Size = New System.Drawing.Size(600, 200)
        Me.dbhistoric.TabIndex = 1
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Producciones"
        Me.DataGridViewTextBoxColumn1.Width = 200
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 3
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label4, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label9, 2, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(600, 300)
        Me.TableLayoutPanel4.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 23)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = ""
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 23)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Total Costo"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 23)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "0"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel7)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(60, 12)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Productos en Proceso"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 1
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.Panel4, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.dbfinalpr, 0, 1)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 2
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(600, 300)
        Me.TableLayoutPanel7.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label24)
        Me.Panel4.Controls.Add(Me.ToolStrip4)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Name = "Panel4"
        Me.Panel4.AutoSize = True
        Me.Panel4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel4.Size = New System.Drawing.Size(872, 54)
        Me.Panel4.TabIndex = 0
        '
        'ToolStrip4
        '
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton10, Me.ToolStripButton11, Me.ToolStripSeparator11, Me.lblprodprocc})
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(900, 25)
        Me.ToolStrip4.TabIndex = 0
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.Image = Global.JalvaFen.My.Resources.Resources.printer_empty
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(102, 22)
        Me.ToolStripButton10.Text = "Imprimir"
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripButton11.Text = "Exportar"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 25)
        '
        'lblprodprocc
        '
        Me.lblprodprocc.Name = "lblprodprocc"
        Me.lblprodprocc.Size = New System.Drawing.Size(202, 22)
        Me.lblprodprocc.Text = "Ningún Producto bajo proceso"
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.SteelBlue
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Location = New System.Drawing.Point(3, 28)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(860, 23)
        Me.Label24.TabIndex = 1
        Me.Label24.Text = "Productos en Proceso"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dbfinalpr
        '
        Me.dbfinalpr.AllowUserToAddRows = False
        Me.dbfinalpr.AllowUserToDeleteRows = False
        Me.dbfinalpr.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbfinalpr.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4})
        Me.dbfinalpr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbfinalpr.Name = "dbfinalpr"
        Me.dbfinalpr.ReadOnly = True
        Me.dbfinalpr.RowHeadersVisible = False
        Me.dbfinalpr.Size = New System.Drawing.Size(600, 200)
        Me.dbfinalpr.TabIndex = 1
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.HeaderText = "Productos"
        Me.DataGridViewTextBoxColumn4.Width = 200
        '
        'Produce
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 640)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(916, 678)
        Me.Name = "Produce"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Procesos de Producción"
        CType(Me.dbfinalpr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        CType(Me.dbhistoric, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        CType(Me.dbcomproduce, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dbformulal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
