Partial Class gastos
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(gastos))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.Dbcompra = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column25 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column26 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column27 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column28 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column29 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column30 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column31 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.lblopcione = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.cmbdiscrimina = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.date2 = New System.Windows.Forms.DateTimePicker
        Me.date1 = New System.Windows.Forms.DateTimePicker
        Me.Label20 = New System.Windows.Forms.Label
        Me.cmbmoving = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label72 = New System.Windows.Forms.Label
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.lblitemsall = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.lbldigale = New System.Windows.Forms.Label
        Me.lbtotalg = New System.Windows.Forms.Label
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.txtdescribo = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmbgastos = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkentra = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtemite = New System.Windows.Forms.DateTimePicker
        Me.txtaplica = New System.Windows.Forms.DateTimePicker
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtvence = New System.Windows.Forms.DateTimePicker
        Me.Label27 = New System.Windows.Forms.Label
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.txtna = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.txtcontrol = New System.Windows.Forms.TextBox
        Me.txtnumfac = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.gpfactura = New System.Windows.Forms.GroupBox
        Me.lblcara = New System.Windows.Forms.Label
        Me.cmbcaracteristicas = New System.Windows.Forms.ComboBox
        Me.lbl66 = New System.Windows.Forms.Label
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.lblcondicion = New System.Windows.Forms.Label
        Me.cmbcondicion = New System.Windows.Forms.ComboBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.lbleltipo = New System.Windows.Forms.Label
        Me.cmbtipodoc = New System.Windows.Forms.ComboBox
        Me.lbles = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.txtprov = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtrifprov = New System.Windows.Forms.TextBox
        Me.txtidprov = New System.Windows.Forms.TextBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Button10 = New System.Windows.Forms.Button
        Me.Label17 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lbltpagado = New System.Windows.Forms.Label
        Me.lbltotal1 = New System.Windows.Forms.Label
        Me.lbli4 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtbase4 = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.lbldoc1 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblindica = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lbli3 = New System.Windows.Forms.Label
        Me.lbli2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtbase3 = New System.Windows.Forms.TextBox
        Me.txtbase2 = New System.Windows.Forms.TextBox
        Me.txtbase1 = New System.Windows.Forms.TextBox
        Me.lbli1 = New System.Windows.Forms.Label
        Me.txtexento = New System.Windows.Forms.TextBox
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.btndelet1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.btnfin = New System.Windows.Forms.ToolStripButton
        Me.btnaplica = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.lblformula = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.label48 = New System.Windows.Forms.ToolStripLabel
        Me.label47 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.lblcompran = New System.Windows.Forms.ToolStripLabel
        Me.tl1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.pb1 = New System.Windows.Forms.ToolStripProgressBar
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.NuevaCompraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditarGastoServicioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EliminarCompraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExportarListadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ImprimirLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.EjecutarUnaVerificaciónDeReferenciasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TabControl1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.Dbcompra, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox16.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.gpfactura.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(0, 24)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(776, 444)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 26)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(768, 414)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Historico de Gastos y Servicios"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Dbcompra, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel1, 0, 2)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 104.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(768, 414)
        Me.TableLayoutPanel3.TabIndex = 9
        '
        'Dbcompra
        '
        Me.Dbcompra.AllowUserToAddRows = False
        Me.Dbcompra.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dbcompra.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn4, Me.Column25, Me.Column26, Me.Column27, Me.Column28, Me.Column29, Me.Column30, Me.Column31})
        Me.Dbcompra.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Dbcompra.Location = New System.Drawing.Point(3, 107)
        Me.Dbcompra.Name = "Dbcompra"
        Me.Dbcompra.ReadOnly = True
        Me.Dbcompra.Size = New System.Drawing.Size(762, 274)
        Me.Dbcompra.TabIndex = 7
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Referencia"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Fecha"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Factura"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Control"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "ID Prov"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "Proveedor"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "Rif"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "Vencimiento"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Moneda"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "% Desc"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "% Desc"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "%Desc"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'Column25
        '
        Me.Column25.HeaderText = "Recargo"
        Me.Column25.Name = "Column25"
        Me.Column25.ReadOnly = True
        '
        'Column26
        '
        Me.Column26.HeaderText = "Estado"
        Me.Column26.Name = "Column26"
        Me.Column26.ReadOnly = True
        '
        'Column27
        '
        Me.Column27.HeaderText = "Aplicada"
        Me.Column27.Name = "Column27"
        Me.Column27.ReadOnly = True
        '
        'Column28
        '
        Me.Column28.HeaderText = "Calcular IVA"
        Me.Column28.Name = "Column28"
        Me.Column28.ReadOnly = True
        Me.Column28.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column28.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column29
        '
        Me.Column29.HeaderText = "Total Compra"
        Me.Column29.Name = "Column29"
        Me.Column29.ReadOnly = True
        '
        'Column30
        '
        Me.Column30.HeaderText = "Usuario"
        Me.Column30.Name = "Column30"
        Me.Column30.ReadOnly = True
        '
        'Column31
        '
        Me.Column31.HeaderText = "Equipo"
        Me.Column31.Name = "Column31"
        Me.Column31.ReadOnly = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lblopcione)
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Controls.Add(Me.PictureBox1)
        Me.Panel3.Controls.Add(Me.GroupBox16)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(762, 98)
        Me.Panel3.TabIndex = 35
        '
        'lblopcione
        '
        Me.lblopcione.BackColor = System.Drawing.Color.Olive
        Me.lblopcione.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblopcione.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblopcione.ForeColor = System.Drawing.Color.White
        Me.lblopcione.Location = New System.Drawing.Point(0, 0)
        Me.lblopcione.Name = "lblopcione"
        Me.lblopcione.Size = New System.Drawing.Size(762, 22)
        Me.lblopcione.TabIndex = 134
        Me.lblopcione.Text = "Listado de Gastos"
        Me.lblopcione.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = My.Resources.Resources.application_form_magnify
        Me.Button1.Location = New System.Drawing.Point(642, 25)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(115, 69)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "&Consultar"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button1.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.gastos
        Me.PictureBox1.Location = New System.Drawing.Point(0, 25)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(79, 69)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 41
        Me.PictureBox1.TabStop = False
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.cmbdiscrimina)
        Me.GroupBox16.Controls.Add(Me.Label8)
        Me.GroupBox16.Controls.Add(Me.date2)
        Me.GroupBox16.Controls.Add(Me.date1)
        Me.GroupBox16.Controls.Add(Me.Label20)
        Me.GroupBox16.Controls.Add(Me.cmbmoving)
        Me.GroupBox16.Controls.Add(Me.Label16)
        Me.GroupBox16.Controls.Add(Me.Label72)
        Me.GroupBox16.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox16.Location = New System.Drawing.Point(85, 21)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(551, 73)
        Me.GroupBox16.TabIndex = 37
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Opciones de Fecha"
        '
        'cmbdiscrimina
        '
        Me.cmbdiscrimina.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.cmbdiscrimina.FormattingEnabled = True
        Me.cmbdiscrimina.Items.AddRange(New Object() {"Fiscales (Ingresan al Libro de Compras)", "No Fiscales (No ingresan al Libro de Compras)", "Todas"})
        Me.cmbdiscrimina.Location = New System.Drawing.Point(319, 44)
        Me.cmbdiscrimina.Name = "cmbdiscrimina"
        Me.cmbdiscrimina.Size = New System.Drawing.Size(215, 25)
        Me.cmbdiscrimina.TabIndex = 46
        Me.cmbdiscrimina.Text = "Todas"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Gray
        Me.Label8.Location = New System.Drawing.Point(319, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(104, 17)
        Me.Label8.TabIndex = 45
        Me.Label8.Text = "Discriminar por"
        '
        'date2
        '
        Me.date2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.date2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.date2.Location = New System.Drawing.Point(219, 44)
        Me.date2.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.date2.Name = "date2"
        Me.date2.Size = New System.Drawing.Size(94, 25)
        Me.date2.TabIndex = 44
        '
        'date1
        '
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.date1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.date1.Location = New System.Drawing.Point(69, 44)
        Me.date1.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.date1.Name = "date1"
        Me.date1.Size = New System.Drawing.Size(94, 25)
        Me.date1.TabIndex = 13
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.Gray
        Me.Label20.Location = New System.Drawing.Point(169, 50)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(43, 17)
        Me.Label20.TabIndex = 41
        Me.Label20.Text = "Hasta"
        '
        'cmbmoving
        '
        Me.cmbmoving.FormattingEnabled = True
        Me.cmbmoving.Location = New System.Drawing.Point(26, 18)
        Me.cmbmoving.Name = "cmbmoving"
        Me.cmbmoving.Size = New System.Drawing.Size(287, 25)
        Me.cmbmoving.TabIndex = 39
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Location = New System.Drawing.Point(5, 18)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(15, 17)
        Me.Label16.TabIndex = 20
        Me.Label16.Text = "0"
        Me.Label16.Visible = False
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.ForeColor = System.Drawing.Color.Gray
        Me.Label72.Location = New System.Drawing.Point(23, 50)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(46, 17)
        Me.Label72.TabIndex = 40
        Me.Label72.Text = "Desde"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblitemsall, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label22, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbldigale, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbtotalg, 4, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 387)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(762, 24)
        Me.TableLayoutPanel1.TabIndex = 36
        '
        'lblitemsall
        '
        Me.lblitemsall.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblitemsall.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblitemsall.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblitemsall.Location = New System.Drawing.Point(188, 0)
        Me.lblitemsall.Name = "lblitemsall"
        Me.lblitemsall.Size = New System.Drawing.Size(179, 24)
        Me.lblitemsall.TabIndex = 45
        Me.lblitemsall.Text = "0"
        Me.lblitemsall.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Gray
        Me.Label22.Location = New System.Drawing.Point(3, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(179, 24)
        Me.Label22.TabIndex = 44
        Me.Label22.Text = "Total Documentos"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbldigale
        '
        Me.lbldigale.AutoSize = True
        Me.lbldigale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbldigale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldigale.ForeColor = System.Drawing.Color.Gray
        Me.lbldigale.Location = New System.Drawing.Point(393, 0)
        Me.lbldigale.Name = "lbldigale"
        Me.lbldigale.Size = New System.Drawing.Size(179, 24)
        Me.lbldigale.TabIndex = 42
        Me.lbldigale.Text = "Total Gastos"
        Me.lbldigale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbtotalg
        '
        Me.lbtotalg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbtotalg.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbtotalg.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbtotalg.Location = New System.Drawing.Point(578, 0)
        Me.lbtotalg.Name = "lbtotalg"
        Me.lbtotalg.Size = New System.Drawing.Size(181, 24)
        Me.lbtotalg.TabIndex = 43
        Me.lbtotalg.Text = "0"
        Me.lbtotalg.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(768, 414)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Gastos / Servicios"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.ToolStrip1, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 37.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(762, 408)
        Me.TableLayoutPanel2.TabIndex = 121
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.GroupBox11)
        Me.Panel1.Controls.Add(Me.gpfactura)
        Me.Panel1.Controls.Add(Me.GroupBox8)
        Me.Panel1.Controls.Add(Me.GroupBox5)
        Me.Panel1.Controls.Add(Me.GroupBox7)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Enabled = False
        Me.Panel1.Location = New System.Drawing.Point(3, 40)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(756, 365)
        Me.Panel1.TabIndex = 222
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtdescribo)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.cmbgastos)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.chkentra)
        Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(5, 158)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(747, 51)
        Me.GroupBox3.TabIndex = 223
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Descripción "
        '
        'txtdescribo
        '
        Me.txtdescribo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdescribo.Location = New System.Drawing.Point(380, 20)
        Me.txtdescribo.MaxLength = 70
        Me.txtdescribo.Name = "txtdescribo"
        Me.txtdescribo.Size = New System.Drawing.Size(361, 25)
        Me.txtdescribo.TabIndex = 226
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(297, 21)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 18)
        Me.Label9.TabIndex = 225
        Me.Label9.Text = "Descripción"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbgastos
        '
        Me.cmbgastos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbgastos.FormattingEnabled = True
        Me.cmbgastos.Location = New System.Drawing.Point(117, 19)
        Me.cmbgastos.MaxLength = 70
        Me.cmbgastos.Name = "cmbgastos"
        Me.cmbgastos.Size = New System.Drawing.Size(174, 25)
        Me.cmbgastos.TabIndex = 223
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(9, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(102, 18)
        Me.Label4.TabIndex = 222
        Me.Label4.Text = "Tipo de Gasto"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkentra
        '
        Me.chkentra.AutoSize = True
        Me.chkentra.Enabled = False
        Me.chkentra.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkentra.Location = New System.Drawing.Point(714, 4)
        Me.chkentra.Name = "chkentra"
        Me.chkentra.Size = New System.Drawing.Size(15, 14)
        Me.chkentra.TabIndex = 98
        Me.chkentra.UseVisualStyleBackColor = True
        Me.chkentra.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.txtemite)
        Me.GroupBox1.Controls.Add(Me.txtaplica)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.txtvence)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(371, 49)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(177, 105)
        Me.GroupBox1.TabIndex = 222
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Fechas"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Red
        Me.Label21.Location = New System.Drawing.Point(6, 76)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(71, 18)
        Me.Label21.TabIndex = 211
        Me.Label21.Text = "**Registro"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtemite
        '
        Me.txtemite.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtemite.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtemite.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtemite.Location = New System.Drawing.Point(83, 17)
        Me.txtemite.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.txtemite.Name = "txtemite"
        Me.txtemite.Size = New System.Drawing.Size(88, 25)
        Me.txtemite.TabIndex = 4
        '
        'txtaplica
        '
        Me.txtaplica.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtaplica.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtaplica.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtaplica.Location = New System.Drawing.Point(83, 74)
        Me.txtaplica.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.txtaplica.Name = "txtaplica"
        Me.txtaplica.Size = New System.Drawing.Size(88, 25)
        Me.txtaplica.TabIndex = 210
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(14, 21)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(63, 20)
        Me.Label25.TabIndex = 90
        Me.Label25.Text = "Emisión"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtvence
        '
        Me.txtvence.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtvence.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtvence.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtvence.Location = New System.Drawing.Point(83, 45)
        Me.txtvence.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.txtvence.Name = "txtvence"
        Me.txtvence.Size = New System.Drawing.Size(88, 25)
        Me.txtvence.TabIndex = 5
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(6, 47)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(71, 18)
        Me.Label27.TabIndex = 92
        Me.Label27.Text = "Vence"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.txtna)
        Me.GroupBox11.Controls.Add(Me.Label23)
        Me.GroupBox11.Controls.Add(Me.Label74)
        Me.GroupBox11.Controls.Add(Me.txtcontrol)
        Me.GroupBox11.Controls.Add(Me.txtnumfac)
        Me.GroupBox11.Controls.Add(Me.Label24)
        Me.GroupBox11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox11.Location = New System.Drawing.Point(563, 49)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(191, 105)
        Me.GroupBox11.TabIndex = 221
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Numeros de Documentos"
        '
        'txtna
        '
        Me.txtna.Enabled = False
        Me.txtna.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtna.Location = New System.Drawing.Point(98, 74)
        Me.txtna.MaxLength = 20
        Me.txtna.Name = "txtna"
        Me.txtna.Size = New System.Drawing.Size(88, 25)
        Me.txtna.TabIndex = 210
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(13, 24)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(79, 16)
        Me.Label23.TabIndex = 94
        Me.Label23.Text = "Factura #"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label74
        '
        Me.Label74.BackColor = System.Drawing.Color.Transparent
        Me.Label74.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.Color.Red
        Me.Label74.Location = New System.Drawing.Point(6, 76)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(86, 18)
        Me.Label74.TabIndex = 206
        Me.Label74.Text = "Fct Afecta"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcontrol
        '
        Me.txtcontrol.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcontrol.Location = New System.Drawing.Point(98, 47)
        Me.txtcontrol.MaxLength = 20
        Me.txtcontrol.Name = "txtcontrol"
        Me.txtcontrol.Size = New System.Drawing.Size(87, 25)
        Me.txtcontrol.TabIndex = 95
        '
        'txtnumfac
        '
        Me.txtnumfac.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnumfac.Location = New System.Drawing.Point(98, 19)
        Me.txtnumfac.MaxLength = 20
        Me.txtnumfac.Name = "txtnumfac"
        Me.txtnumfac.Size = New System.Drawing.Size(87, 25)
        Me.txtnumfac.TabIndex = 93
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(29, 51)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(63, 17)
        Me.Label24.TabIndex = 96
        Me.Label24.Text = "Control #"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gpfactura
        '
        Me.gpfactura.Controls.Add(Me.lblcara)
        Me.gpfactura.Controls.Add(Me.cmbcaracteristicas)
        Me.gpfactura.Controls.Add(Me.lbl66)
        Me.gpfactura.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpfactura.Location = New System.Drawing.Point(144, 49)
        Me.gpfactura.Name = "gpfactura"
        Me.gpfactura.Size = New System.Drawing.Size(128, 105)
        Me.gpfactura.TabIndex = 213
        Me.gpfactura.TabStop = False
        Me.gpfactura.Text = "Caracteristicas"
        '
        'lblcara
        '
        Me.lblcara.BackColor = System.Drawing.Color.Transparent
        Me.lblcara.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcara.ForeColor = System.Drawing.Color.DimGray
        Me.lblcara.Location = New System.Drawing.Point(3, 52)
        Me.lblcara.Name = "lblcara"
        Me.lblcara.Size = New System.Drawing.Size(118, 47)
        Me.lblcara.TabIndex = 226
        Me.lblcara.Text = "Emisión"
        Me.lblcara.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbcaracteristicas
        '
        Me.cmbcaracteristicas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcaracteristicas.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbcaracteristicas.FormattingEnabled = True
        Me.cmbcaracteristicas.Location = New System.Drawing.Point(6, 21)
        Me.cmbcaracteristicas.MaxLength = 70
        Me.cmbcaracteristicas.Name = "cmbcaracteristicas"
        Me.cmbcaracteristicas.Size = New System.Drawing.Size(115, 25)
        Me.cmbcaracteristicas.TabIndex = 225
        '
        'lbl66
        '
        Me.lbl66.AutoSize = True
        Me.lbl66.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl66.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lbl66.Location = New System.Drawing.Point(6, 94)
        Me.lbl66.Name = "lbl66"
        Me.lbl66.Size = New System.Drawing.Size(15, 15)
        Me.lbl66.TabIndex = 93
        Me.lbl66.Text = "0"
        Me.lbl66.Visible = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.lblcondicion)
        Me.GroupBox8.Controls.Add(Me.cmbcondicion)
        Me.GroupBox8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox8.Location = New System.Drawing.Point(275, 49)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(90, 105)
        Me.GroupBox8.TabIndex = 219
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Condición"
        '
        'lblcondicion
        '
        Me.lblcondicion.BackColor = System.Drawing.Color.Transparent
        Me.lblcondicion.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcondicion.ForeColor = System.Drawing.Color.DimGray
        Me.lblcondicion.Location = New System.Drawing.Point(6, 52)
        Me.lblcondicion.Name = "lblcondicion"
        Me.lblcondicion.Size = New System.Drawing.Size(78, 47)
        Me.lblcondicion.TabIndex = 227
        Me.lblcondicion.Text = "Emisión"
        Me.lblcondicion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbcondicion
        '
        Me.cmbcondicion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcondicion.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbcondicion.FormattingEnabled = True
        Me.cmbcondicion.Location = New System.Drawing.Point(6, 20)
        Me.cmbcondicion.MaxLength = 70
        Me.cmbcondicion.Name = "cmbcondicion"
        Me.cmbcondicion.Size = New System.Drawing.Size(78, 25)
        Me.cmbcondicion.TabIndex = 226
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.lbleltipo)
        Me.GroupBox5.Controls.Add(Me.cmbtipodoc)
        Me.GroupBox5.Controls.Add(Me.lbles)
        Me.GroupBox5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(5, 49)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(136, 105)
        Me.GroupBox5.TabIndex = 218
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Tipo Documento"
        '
        'lbleltipo
        '
        Me.lbleltipo.BackColor = System.Drawing.Color.Transparent
        Me.lbleltipo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbleltipo.ForeColor = System.Drawing.Color.DimGray
        Me.lbleltipo.Location = New System.Drawing.Point(12, 52)
        Me.lbleltipo.Name = "lbleltipo"
        Me.lbleltipo.Size = New System.Drawing.Size(118, 47)
        Me.lbleltipo.TabIndex = 225
        Me.lbleltipo.Text = "Emisión"
        Me.lbleltipo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbtipodoc
        '
        Me.cmbtipodoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtipodoc.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbtipodoc.FormattingEnabled = True
        Me.cmbtipodoc.Location = New System.Drawing.Point(12, 21)
        Me.cmbtipodoc.MaxLength = 70
        Me.cmbtipodoc.Name = "cmbtipodoc"
        Me.cmbtipodoc.Size = New System.Drawing.Size(118, 25)
        Me.cmbtipodoc.TabIndex = 224
        '
        'lbles
        '
        Me.lbles.AutoSize = True
        Me.lbles.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbles.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lbles.Location = New System.Drawing.Point(9, 93)
        Me.lbles.Name = "lbles"
        Me.lbles.Size = New System.Drawing.Size(15, 15)
        Me.lbles.TabIndex = 92
        Me.lbles.Text = "0"
        Me.lbles.Visible = False
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.txtprov)
        Me.GroupBox7.Controls.Add(Me.Label15)
        Me.GroupBox7.Controls.Add(Me.txtrifprov)
        Me.GroupBox7.Controls.Add(Me.txtidprov)
        Me.GroupBox7.Controls.Add(Me.CheckBox1)
        Me.GroupBox7.Controls.Add(Me.Button10)
        Me.GroupBox7.Controls.Add(Me.Label17)
        Me.GroupBox7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox7.Location = New System.Drawing.Point(5, 3)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(748, 45)
        Me.GroupBox7.TabIndex = 214
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Proveedor"
        '
        'txtprov
        '
        Me.txtprov.Location = New System.Drawing.Point(339, 15)
        Me.txtprov.MaxLength = 140
        Me.txtprov.Name = "txtprov"
        Me.txtprov.ReadOnly = True
        Me.txtprov.Size = New System.Drawing.Size(350, 25)
        Me.txtprov.TabIndex = 189
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label15.Location = New System.Drawing.Point(187, 15)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(48, 24)
        Me.Label15.TabIndex = 58
        Me.Label15.Text = "Rif"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtrifprov
        '
        Me.txtrifprov.Location = New System.Drawing.Point(239, 15)
        Me.txtrifprov.MaxLength = 140
        Me.txtrifprov.Name = "txtrifprov"
        Me.txtrifprov.ReadOnly = True
        Me.txtrifprov.Size = New System.Drawing.Size(94, 25)
        Me.txtrifprov.TabIndex = 57
        '
        'txtidprov
        '
        Me.txtidprov.Enabled = False
        Me.txtidprov.Location = New System.Drawing.Point(714, 15)
        Me.txtidprov.MaxLength = 4
        Me.txtidprov.Name = "txtidprov"
        Me.txtidprov.ReadOnly = True
        Me.txtidprov.Size = New System.Drawing.Size(28, 25)
        Me.txtidprov.TabIndex = 55
        Me.txtidprov.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(12, 19)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(143, 21)
        Me.CheckBox1.TabIndex = 188
        Me.CheckBox1.Text = "Proveedor Existente"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Enabled = False
        Me.Button10.Location = New System.Drawing.Point(155, 15)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(29, 25)
        Me.Button10.TabIndex = 54
        Me.Button10.Text = "..."
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(686, 15)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(27, 25)
        Me.Label17.TabIndex = 59
        Me.Label17.Text = "ID"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lbltpagado)
        Me.GroupBox2.Controls.Add(Me.lbltotal1)
        Me.GroupBox2.Controls.Add(Me.lbli4)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.txtbase4)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.lbldoc1)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.lblindica)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.lbli3)
        Me.GroupBox2.Controls.Add(Me.lbli2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.txtbase3)
        Me.GroupBox2.Controls.Add(Me.txtbase2)
        Me.GroupBox2.Controls.Add(Me.txtbase1)
        Me.GroupBox2.Controls.Add(Me.lbli1)
        Me.GroupBox2.Controls.Add(Me.txtexento)
        Me.GroupBox2.Controls.Add(Me.Label64)
        Me.GroupBox2.Controls.Add(Me.Label62)
        Me.GroupBox2.Controls.Add(Me.Label50)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label46)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(5, 213)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(748, 158)
        Me.GroupBox2.TabIndex = 120
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Costos y Valores Totales"
        '
        'lbltpagado
        '
        Me.lbltpagado.BackColor = System.Drawing.Color.Transparent
        Me.lbltpagado.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltpagado.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbltpagado.Location = New System.Drawing.Point(659, 9)
        Me.lbltpagado.Name = "lbltpagado"
        Me.lbltpagado.Size = New System.Drawing.Size(88, 18)
        Me.lbltpagado.TabIndex = 228
        Me.lbltpagado.Text = "0"
        Me.lbltpagado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltpagado.Visible = False
        '
        'lbltotal1
        '
        Me.lbltotal1.BackColor = System.Drawing.Color.LightGray
        Me.lbltotal1.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotal1.ForeColor = System.Drawing.Color.Red
        Me.lbltotal1.Location = New System.Drawing.Point(520, 98)
        Me.lbltotal1.Name = "lbltotal1"
        Me.lbltotal1.Size = New System.Drawing.Size(214, 29)
        Me.lbltotal1.TabIndex = 182
        Me.lbltotal1.Text = "0"
        Me.lbltotal1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbli4
        '
        Me.lbli4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbli4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbli4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbli4.Location = New System.Drawing.Point(393, 86)
        Me.lbli4.Name = "lbli4"
        Me.lbli4.Size = New System.Drawing.Size(121, 23)
        Me.lbli4.TabIndex = 226
        Me.lbli4.Text = "0"
        Me.lbli4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(393, 68)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(121, 18)
        Me.Label18.TabIndex = 227
        Me.Label18.Text = "Iva"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtbase4
        '
        Me.txtbase4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbase4.Location = New System.Drawing.Point(393, 40)
        Me.txtbase4.MaxLength = 14
        Me.txtbase4.Name = "txtbase4"
        Me.txtbase4.Size = New System.Drawing.Size(121, 25)
        Me.txtbase4.TabIndex = 225
        Me.txtbase4.Tag = "."
        Me.txtbase4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(392, 21)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(121, 18)
        Me.Label13.TabIndex = 224
        Me.Label13.Text = "Base Imp"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DimGray
        Me.Label12.Location = New System.Drawing.Point(202, 118)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(96, 17)
        Me.Label12.TabIndex = 223
        Me.Label12.Text = "Caracteristicas"
        '
        'lbldoc1
        '
        Me.lbldoc1.AutoSize = True
        Me.lbldoc1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldoc1.ForeColor = System.Drawing.Color.DimGray
        Me.lbldoc1.Location = New System.Drawing.Point(9, 118)
        Me.lbldoc1.Name = "lbldoc1"
        Me.lbldoc1.Size = New System.Drawing.Size(80, 17)
        Me.lbldoc1.TabIndex = 220
        Me.lbldoc1.Text = "Documento"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(202, 135)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(175, 16)
        Me.Label10.TabIndex = 187
        Me.Label10.Text = "Ninguna Seleccionada"
        '
        'lblindica
        '
        Me.lblindica.AutoSize = True
        Me.lblindica.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblindica.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblindica.Location = New System.Drawing.Point(9, 135)
        Me.lblindica.Name = "lblindica"
        Me.lblindica.Size = New System.Drawing.Size(106, 17)
        Me.lblindica.TabIndex = 208
        Me.lblindica.Text = "xxxxxxxxxxxxxx"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(759, 98)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 17)
        Me.Label7.TabIndex = 207
        Me.Label7.Text = "Descripción"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(396, 131)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(338, 20)
        Me.Label6.TabIndex = 221
        Me.Label6.Text = "No Ingresa al Libro de Compras"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbli3
        '
        Me.lbli3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbli3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbli3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbli3.Location = New System.Drawing.Point(266, 86)
        Me.lbli3.Name = "lbli3"
        Me.lbli3.Size = New System.Drawing.Size(121, 23)
        Me.lbli3.TabIndex = 204
        Me.lbli3.Text = "0"
        Me.lbli3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbli2
        '
        Me.lbli2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbli2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbli2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbli2.Location = New System.Drawing.Point(139, 86)
        Me.lbli2.Name = "lbli2"
        Me.lbli2.Size = New System.Drawing.Size(121, 23)
        Me.lbli2.TabIndex = 202
        Me.lbli2.Text = "0"
        Me.lbli2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(525, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 17)
        Me.Label1.TabIndex = 200
        Me.Label1.Text = "Exento"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtbase3
        '
        Me.txtbase3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbase3.Location = New System.Drawing.Point(266, 40)
        Me.txtbase3.MaxLength = 14
        Me.txtbase3.Name = "txtbase3"
        Me.txtbase3.Size = New System.Drawing.Size(121, 25)
        Me.txtbase3.TabIndex = 197
        Me.txtbase3.Tag = "."
        Me.txtbase3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtbase2
        '
        Me.txtbase2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbase2.Location = New System.Drawing.Point(139, 40)
        Me.txtbase2.MaxLength = 14
        Me.txtbase2.Name = "txtbase2"
        Me.txtbase2.Size = New System.Drawing.Size(121, 25)
        Me.txtbase2.TabIndex = 196
        Me.txtbase2.Tag = "."
        Me.txtbase2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtbase1
        '
        Me.txtbase1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbase1.Location = New System.Drawing.Point(12, 40)
        Me.txtbase1.MaxLength = 14
        Me.txtbase1.Name = "txtbase1"
        Me.txtbase1.Size = New System.Drawing.Size(121, 25)
        Me.txtbase1.TabIndex = 195
        Me.txtbase1.Tag = "."
        Me.txtbase1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbli1
        '
        Me.lbli1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbli1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbli1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbli1.Location = New System.Drawing.Point(12, 86)
        Me.lbli1.Name = "lbli1"
        Me.lbli1.Size = New System.Drawing.Size(121, 23)
        Me.lbli1.TabIndex = 195
        Me.lbli1.Text = "0"
        Me.lbli1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtexento
        '
        Me.txtexento.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtexento.Location = New System.Drawing.Point(520, 40)
        Me.txtexento.MaxLength = 14
        Me.txtexento.Name = "txtexento"
        Me.txtexento.Size = New System.Drawing.Size(121, 25)
        Me.txtexento.TabIndex = 198
        Me.txtexento.Tag = "."
        Me.txtexento.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label64
        '
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label64.Location = New System.Drawing.Point(266, 22)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(120, 17)
        Me.Label64.TabIndex = 188
        Me.Label64.Text = "Base Imp"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label62
        '
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label62.Location = New System.Drawing.Point(139, 22)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(121, 17)
        Me.Label62.TabIndex = 186
        Me.Label62.Text = "Base Imp"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label50.Location = New System.Drawing.Point(12, 21)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(121, 18)
        Me.Label50.TabIndex = 184
        Me.Label50.Text = "Base Imp"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(266, 68)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(121, 18)
        Me.Label5.TabIndex = 205
        Me.Label5.Text = "Iva"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(139, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(121, 18)
        Me.Label3.TabIndex = 203
        Me.Label3.Text = "Iva"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(12, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(121, 18)
        Me.Label2.TabIndex = 201
        Me.Label2.Text = "Iva"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.Gray
        Me.Label46.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.White
        Me.Label46.Location = New System.Drawing.Point(520, 68)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(214, 30)
        Me.Label46.TabIndex = 181
        Me.Label46.Text = "Total General"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton3, Me.ToolStripButton1, Me.btndelet1, Me.ToolStripSeparator3, Me.btnfin, Me.btnaplica, Me.ToolStripSeparator4, Me.ToolStripSeparator7, Me.lblformula, Me.ToolStripSeparator5, Me.label48, Me.label47, Me.ToolStripSeparator6, Me.ToolStripLabel1, Me.lblcompran})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(762, 37)
        Me.ToolStrip1.TabIndex = 209
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = My.Resources.Resources.page_white
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(36, 34)
        Me.ToolStripButton3.ToolTipText = "Nueva Gasto"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Enabled = False
        Me.ToolStripButton1.Image = My.Resources.Resources.style_edit
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 34)
        Me.ToolStripButton1.ToolTipText = "Editar gasto"
        '
        'btndelet1
        '
        Me.btndelet1.Enabled = False
        Me.btndelet1.Image = My.Resources.Resources.cross
        Me.btndelet1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btndelet1.Name = "btndelet1"
        Me.btndelet1.Size = New System.Drawing.Size(36, 34)
        Me.btndelet1.ToolTipText = "Eliminar gasto"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 37)
        '
        'btnfin
        '
        Me.btnfin.Enabled = False
        Me.btnfin.Image = My.Resources.Resources.diskcancel
        Me.btnfin.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnfin.Name = "btnfin"
        Me.btnfin.Size = New System.Drawing.Size(89, 34)
        Me.btnfin.Text = "Cancelar"
        '
        'btnaplica
        '
        Me.btnaplica.Enabled = False
        Me.btnaplica.Image = My.Resources.Resources.disk
        Me.btnaplica.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnaplica.Name = "btnaplica"
        Me.btnaplica.Size = New System.Drawing.Size(88, 34)
        Me.btnaplica.Text = "Guardar "
        Me.btnaplica.ToolTipText = "Guardar y Aplicar gasto"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 37)
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 37)
        '
        'lblformula
        '
        Me.lblformula.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblformula.ForeColor = System.Drawing.Color.Red
        Me.lblformula.Name = "lblformula"
        Me.lblformula.Size = New System.Drawing.Size(66, 34)
        Me.lblformula.Text = "Sin Aplicar"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 37)
        '
        'label48
        '
        Me.label48.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.label48.Name = "label48"
        Me.label48.Size = New System.Drawing.Size(83, 34)
        Me.label48.Text = "Compra Total "
        '
        'label47
        '
        Me.label47.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label47.Name = "label47"
        Me.label47.Size = New System.Drawing.Size(18, 34)
        Me.label47.Text = "0"
        Me.label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 37)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(27, 34)
        Me.ToolStripLabel1.Text = "Ref:"
        '
        'lblcompran
        '
        Me.lblcompran.Name = "lblcompran"
        Me.lblcompran.Size = New System.Drawing.Size(62, 34)
        Me.lblcompran.Text = "xxxxxxxxxxx"
        '
        'tl1
        '
        Me.tl1.Name = "tl1"
        Me.tl1.Size = New System.Drawing.Size(32, 17)
        Me.tl1.Text = "-----"
        '
        'pb1
        '
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(100, 16)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pb1, Me.tl1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 468)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(776, 22)
        Me.StatusStrip1.TabIndex = 7
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'NuevaCompraToolStripMenuItem
        '
        Me.NuevaCompraToolStripMenuItem.Name = "NuevaCompraToolStripMenuItem"
        Me.NuevaCompraToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.NuevaCompraToolStripMenuItem.Text = "&Nueva Gasto / Servicio"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevaCompraToolStripMenuItem, Me.EditarGastoServicioToolStripMenuItem, Me.EliminarCompraToolStripMenuItem, Me.ExportarListadoToolStripMenuItem, Me.EjecutarUnaVerificaciónDeReferenciasToolStripMenuItem, Me.ToolStripSeparator1, Me.ImprimirLToolStripMenuItem, Me.ToolStripSeparator2, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'EditarGastoServicioToolStripMenuItem
        '
        Me.EditarGastoServicioToolStripMenuItem.Enabled = False
        Me.EditarGastoServicioToolStripMenuItem.Name = "EditarGastoServicioToolStripMenuItem"
        Me.EditarGastoServicioToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.EditarGastoServicioToolStripMenuItem.Text = "Editar Gasto / Servicio"
        '
        'EliminarCompraToolStripMenuItem
        '
        Me.EliminarCompraToolStripMenuItem.Enabled = False
        Me.EliminarCompraToolStripMenuItem.Name = "EliminarCompraToolStripMenuItem"
        Me.EliminarCompraToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.EliminarCompraToolStripMenuItem.Text = "Eliminar Gasto Seleccionado"
        '
        'ExportarListadoToolStripMenuItem
        '
        Me.ExportarListadoToolStripMenuItem.Name = "ExportarListadoToolStripMenuItem"
        Me.ExportarListadoToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.ExportarListadoToolStripMenuItem.Text = "&Exportar Listado"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(276, 6)
        '
        'ImprimirLToolStripMenuItem
        '
        Me.ImprimirLToolStripMenuItem.Name = "ImprimirLToolStripMenuItem"
        Me.ImprimirLToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.ImprimirLToolStripMenuItem.Text = "&Imprimir"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(276, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(776, 24)
        Me.MenuStrip1.TabIndex = 5
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'EjecutarUnaVerificaciónDeReferenciasToolStripMenuItem
        '
        Me.EjecutarUnaVerificaciónDeReferenciasToolStripMenuItem.Name = "EjecutarUnaVerificaciónDeReferenciasToolStripMenuItem"
        Me.EjecutarUnaVerificaciónDeReferenciasToolStripMenuItem.Size = New System.Drawing.Size(279, 22)
        Me.EjecutarUnaVerificaciónDeReferenciasToolStripMenuItem.Text = "Ejecutar una verificación de referencias"
        '
        'gastos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(776, 490)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "gastos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Gastos y Servicios"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        CType(Me.Dbcompra, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.gpfactura.ResumeLayout(False)
        Me.gpfactura.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
