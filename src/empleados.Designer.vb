Partial Class empleados
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarListaDeEmpleadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirListaDeEmpeadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabC3 = New System.Windows.Forms.TabControl()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtislr = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.chkprv1 = New System.Windows.Forms.CheckBox()
        Me.chkprv5 = New System.Windows.Forms.CheckBox()
        Me.chkprv2 = New System.Windows.Forms.CheckBox()
        Me.chkprv9 = New System.Windows.Forms.CheckBox()
        Me.chkprv3 = New System.Windows.Forms.CheckBox()
        Me.chkprv4 = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtdeuda = New System.Windows.Forms.TextBox()
        Me.TXTFECHAVACACION = New System.Windows.Forms.DateTimePicker()
        Me.txtdir = New System.Windows.Forms.TextBox()
        Me.chkdivide = New System.Windows.Forms.CheckBox()
        Me.txtobserva = New System.Windows.Forms.TextBox()
        Me.txtrif = New System.Windows.Forms.TextBox()
        Me.txtnombre = New System.Windows.Forms.TextBox()
        Me.txtquincena = New System.Windows.Forms.TextBox()
        Me.txttel = New System.Windows.Forms.TextBox()
        Me.cmbperiodo = New System.Windows.Forms.ComboBox()
        Me.txtcorreo = New System.Windows.Forms.TextBox()
        Me.txtsueldo = New System.Windows.Forms.TextBox()
        Me.cmbsueldo = New System.Windows.Forms.ComboBox()
        Me.txtfecini = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.tlrecibosmain = New System.Windows.Forms.TableLayoutPanel()
        Me.PnlHead = New System.Windows.Forms.Panel()
        Me.btnimprimirrecibo = New System.Windows.Forms.Button()
        Me.lblnroRecibo = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.lblperiodo = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.btnnocancel = New System.Windows.Forms.Button()
        Me.Btnpagar1 = New System.Windows.Forms.Button()
        Me.lblapagar = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.deldate = New System.Windows.Forms.DateTimePicker()
        Me.aldate = New System.Windows.Forms.DateTimePicker()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.pnlrecibo = New System.Windows.Forms.Panel()
        Me.chkprv8 = New System.Windows.Forms.CheckBox()
        Me.chkprv6 = New System.Windows.Forms.CheckBox()
        Me.chkprv7 = New System.Windows.Forms.CheckBox()
        Me.lbltotvalor8 = New System.Windows.Forms.Label()
        Me.lbltotvalor7 = New System.Windows.Forms.Label()
        Me.lbltotvalor6 = New System.Windows.Forms.Label()
        Me.lbltotvalor5 = New System.Windows.Forms.Label()
        Me.lbltotvalor4 = New System.Windows.Forms.Label()
        Me.lbltotvalor3 = New System.Windows.Forms.Label()
        Me.lbltotvalor9 = New System.Windows.Forms.Label()
        Me.lbltotvalor2 = New System.Windows.Forms.Label()
        Me.lbltotvalor1 = New System.Windows.Forms.Label()
        Me.lbltotdiasbonoB = New System.Windows.Forms.Label()
        Me.chkdiasbonob = New System.Windows.Forms.CheckBox()
        Me.ndiasbonoB = New System.Windows.Forms.NumericUpDown()
        Me.lbltotaldeducr = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.lbltotalcargosr = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.lblsueldobas = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.lblvalor9 = New System.Windows.Forms.Label()
        Me.lblnv9 = New System.Windows.Forms.Label()
        Me.lblvalor5 = New System.Windows.Forms.Label()
        Me.lblvalor4 = New System.Windows.Forms.Label()
        Me.lblvalor3 = New System.Windows.Forms.Label()
        Me.lblvalor2 = New System.Windows.Forms.Label()
        Me.lblvalor1 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtbonificacionB = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lblnv6 = New System.Windows.Forms.Label()
        Me.chkbonificacionb = New System.Windows.Forms.CheckBox()
        Me.lblnv8 = New System.Windows.Forms.Label()
        Me.chkbonificaciona = New System.Windows.Forms.CheckBox()
        Me.lblnv7 = New System.Windows.Forms.Label()
        Me.txtbonificacionA = New System.Windows.Forms.TextBox()
        Me.chkhorasextraf = New System.Windows.Forms.CheckBox()
        Me.lbltotdiasadic = New System.Windows.Forms.Label()
        Me.nhorasextrasf = New System.Windows.Forms.NumericUpDown()
        Me.ndiasadic = New System.Windows.Forms.NumericUpDown()
        Me.lbltothorasfalta = New System.Windows.Forms.Label()
        Me.lbltothorasestrasf = New System.Windows.Forms.Label()
        Me.nhorasfaltadas = New System.Windows.Forms.NumericUpDown()
        Me.chkdiasadic = New System.Windows.Forms.CheckBox()
        Me.chkhorasfalta = New System.Windows.Forms.CheckBox()
        Me.chkhorasadic = New System.Windows.Forms.CheckBox()
        Me.lbltotdiasfalta = New System.Windows.Forms.Label()
        Me.chkcomisiones = New System.Windows.Forms.CheckBox()
        Me.ndiasfaltados = New System.Windows.Forms.NumericUpDown()
        Me.nhorasextrasad = New System.Windows.Forms.NumericUpDown()
        Me.chkdiasfalta = New System.Windows.Forms.CheckBox()
        Me.txtcomisionesAll = New System.Windows.Forms.TextBox()
        Me.chkdescdeuda = New System.Windows.Forms.CheckBox()
        Me.txtdescuentadeuda = New System.Windows.Forms.TextBox()
        Me.lbltothorasadic = New System.Windows.Forms.Label()
        Me.lblnv2 = New System.Windows.Forms.Label()
        Me.lbltothorasbonoa = New System.Windows.Forms.Label()
        Me.lblnv3 = New System.Windows.Forms.Label()
        Me.chkdiasfer = New System.Windows.Forms.CheckBox()
        Me.lblnv1 = New System.Windows.Forms.Label()
        Me.nhorasbonoA = New System.Windows.Forms.NumericUpDown()
        Me.lblnv5 = New System.Windows.Forms.Label()
        Me.ndiasferi = New System.Windows.Forms.NumericUpDown()
        Me.lblnv4 = New System.Windows.Forms.Label()
        Me.chkhorasbonoa = New System.Windows.Forms.CheckBox()
        Me.lbltotdiasfer = New System.Windows.Forms.Label()
        Me.lbltotdiasbonoa = New System.Windows.Forms.Label()
        Me.chkdiasbonoa = New System.Windows.Forms.CheckBox()
        Me.ndiasbonoA = New System.Windows.Forms.NumericUpDown()
        Me.TabPage12 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtacumulamonth = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtHorasDescon = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtfechapresta = New System.Windows.Forms.TextBox()
        Me.txtultimopagoS = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtFechaUltpago = New System.Windows.Forms.TextBox()
        Me.TXTPERIODITO = New System.Windows.Forms.TextBox()
        Me.txtFechaPeriA = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtperiodoAntes = New System.Windows.Forms.TextBox()
        Me.txtdiasfaltados = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.dbhis = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbltdeduc = New System.Windows.Forms.Label()
        Me.lbltcargos = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tlnuevoemp = New System.Windows.Forms.ToolStripButton()
        Me.tleditemp = New System.Windows.Forms.ToolStripButton()
        Me.tlkillemp = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlcancel = New System.Windows.Forms.ToolStripButton()
        Me.tlsalvar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlDeuda = New System.Windows.Forms.ToolStripButton()
        Me.tlabonar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlPrepararpagos = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblestado = New System.Windows.Forms.ToolStripLabel()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblpb11 = New System.Windows.Forms.Label()
        Me.lblpb10 = New System.Windows.Forms.Label()
        Me.lblb11 = New System.Windows.Forms.Label()
        Me.lblpb9 = New System.Windows.Forms.Label()
        Me.lblp11 = New System.Windows.Forms.Label()
        Me.lblb10 = New System.Windows.Forms.Label()
        Me.lbla11 = New System.Windows.Forms.Label()
        Me.lblp10 = New System.Windows.Forms.Label()
        Me.lblpb8 = New System.Windows.Forms.Label()
        Me.lbla10 = New System.Windows.Forms.Label()
        Me.lblpb7 = New System.Windows.Forms.Label()
        Me.lblpb6 = New System.Windows.Forms.Label()
        Me.lblpb5 = New System.Windows.Forms.Label()
        Me.lblpb4 = New System.Windows.Forms.Label()
        Me.lblpb3 = New System.Windows.Forms.Label()
        Me.lblpb2 = New System.Windows.Forms.Label()
        Me.lblpb1 = New System.Windows.Forms.Label()
        Me.lblp9 = New System.Windows.Forms.Label()
        Me.lblp8 = New System.Windows.Forms.Label()
        Me.lblp7 = New System.Windows.Forms.Label()
        Me.lblp6 = New System.Windows.Forms.Label()
        Me.lblp5 = New System.Windows.Forms.Label()
        Me.lblp4 = New System.Windows.Forms.Label()
        Me.lblp3 = New System.Windows.Forms.Label()
        Me.lblp2 = New System.Windows.Forms.Label()
        Me.lbla9 = New System.Windows.Forms.Label()
        Me.lbla8 = New System.Windows.Forms.Label()
        Me.lbla7 = New System.Windows.Forms.Label()
        Me.lbla6 = New System.Windows.Forms.Label()
        Me.lbla5 = New System.Windows.Forms.Label()
        Me.lbla4 = New System.Windows.Forms.Label()
        Me.lbla3 = New System.Windows.Forms.Label()
        Me.lbla2 = New System.Windows.Forms.Label()
        Me.lbla1 = New System.Windows.Forms.Label()
        Me.lblb1 = New System.Windows.Forms.Label()
        Me.lblb2 = New System.Windows.Forms.Label()
        Me.lblb3 = New System.Windows.Forms.Label()
        Me.lblb4 = New System.Windows.Forms.Label()
        Me.lblb5 = New System.Windows.Forms.Label()
        Me.lblb6 = New System.Windows.Forms.Label()
        Me.lblb7 = New System.Windows.Forms.Label()
        Me.lblb8 = New System.Windows.Forms.Label()
        Me.lblb9 = New System.Windows.Forms.Label()
        Me.lblp1 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.BTNBUSCAR = New System.Windows.Forms.Button()
        Me.Btnexportar = New System.Windows.Forms.Button()
        Me.Btnprint = New System.Windows.Forms.Button()
        Me.date2 = New System.Windows.Forms.DateTimePicker()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.dbnomina = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.tlg1 = New System.Windows.Forms.TableLayoutPanel()
        Me.dbsueldoslist = New System.Windows.Forms.DataGridView()
        Me.gpsueldo = New System.Windows.Forms.GroupBox()
        Me.lblidsueldos = New System.Windows.Forms.Label()
        Me.btnadd = New System.Windows.Forms.Button()
        Me.lblhorasporsemana = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.lblcostoporhora = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.lblcostopordia = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.txbono2i = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.txbono1 = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.nhorasxdia = New System.Windows.Forms.NumericUpDown()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.label12 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtdetallesueldo = New System.Windows.Forms.TextBox()
        Me.txtsueldobase = New System.Windows.Forms.TextBox()
        Me.ndiasxsemana = New System.Windows.Forms.NumericUpDown()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.gp2 = New System.Windows.Forms.GroupBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.cmcal8 = New System.Windows.Forms.ComboBox()
        Me.cmcal7 = New System.Windows.Forms.ComboBox()
        Me.cmcal6 = New System.Windows.Forms.ComboBox()
        Me.cmcal5 = New System.Windows.Forms.ComboBox()
        Me.cmcal4 = New System.Windows.Forms.ComboBox()
        Me.cmcal3 = New System.Windows.Forms.ComboBox()
        Me.cmcal2 = New System.Windows.Forms.ComboBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.cmcal1 = New System.Windows.Forms.ComboBox()
        Me.numax3 = New System.Windows.Forms.NumericUpDown()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.numax2 = New System.Windows.Forms.NumericUpDown()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.numax1 = New System.Windows.Forms.NumericUpDown()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txa8 = New System.Windows.Forms.TextBox()
        Me.txp8 = New System.Windows.Forms.TextBox()
        Me.tx8 = New System.Windows.Forms.TextBox()
        Me.txa7 = New System.Windows.Forms.TextBox()
        Me.txp7 = New System.Windows.Forms.TextBox()
        Me.tx7 = New System.Windows.Forms.TextBox()
        Me.txa6 = New System.Windows.Forms.TextBox()
        Me.txp6 = New System.Windows.Forms.TextBox()
        Me.tx6 = New System.Windows.Forms.TextBox()
        Me.txa5 = New System.Windows.Forms.TextBox()
        Me.txp5 = New System.Windows.Forms.TextBox()
        Me.tx5 = New System.Windows.Forms.TextBox()
        Me.txa4 = New System.Windows.Forms.TextBox()
        Me.txp4 = New System.Windows.Forms.TextBox()
        Me.tx4 = New System.Windows.Forms.TextBox()
        Me.txa3 = New System.Windows.Forms.TextBox()
        Me.txp3 = New System.Windows.Forms.TextBox()
        Me.tx3 = New System.Windows.Forms.TextBox()
        Me.txa2 = New System.Windows.Forms.TextBox()
        Me.txp2 = New System.Windows.Forms.TextBox()
        Me.tx2 = New System.Windows.Forms.TextBox()
        Me.txa1 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txp1 = New System.Windows.Forms.TextBox()
        Me.tx1 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlmodifperfil = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlnew = New System.Windows.Forms.ToolStripDropDownButton()
        Me.SueldoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tledit = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlkill = New System.Windows.Forms.ToolStripDropDownButton()
        Me.EliminarSueldoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdcancelo = New System.Windows.Forms.ToolStripButton()
        Me.cmdsavelo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lbltotalsueldosre = New System.Windows.Forms.ToolStripLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.mc1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EliminarRegistroDeNominaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TabC3.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.tlrecibosmain.SuspendLayout()
        Me.PnlHead.SuspendLayout()
        Me.pnlrecibo.SuspendLayout()
        CType(Me.ndiasbonoB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nhorasextrasf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ndiasadic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nhorasfaltadas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ndiasfaltados, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nhorasextrasad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nhorasbonoA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ndiasferi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ndiasbonoA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage12.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.dbhis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dbnomina, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.tlg1.SuspendLayout()
        CType(Me.dbsueldoslist, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpsueldo.SuspendLayout()
        CType(Me.nhorasxdia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ndiasxsemana, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage9.SuspendLayout()
        Me.gp2.SuspendLayout()
        CType(Me.numax3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numax2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numax1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.mc1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(784, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "&Archivo"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportarListaDeEmpleadosToolStripMenuItem, Me.ImprimirListaDeEmpeadosToolStripMenuItem, Me.ToolStripSeparator8, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'ExportarListaDeEmpleadosToolStripMenuItem
        '
        Me.ExportarListaDeEmpleadosToolStripMenuItem.Name = "ExportarListaDeEmpleadosToolStripMenuItem"
        Me.ExportarListaDeEmpleadosToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.ExportarListaDeEmpleadosToolStripMenuItem.Text = "Exportar Lista de Empleados"
        '
        'ImprimirListaDeEmpeadosToolStripMenuItem
        '
        Me.ImprimirListaDeEmpeadosToolStripMenuItem.Name = "ImprimirListaDeEmpeadosToolStripMenuItem"
        Me.ImprimirListaDeEmpeadosToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.ImprimirListaDeEmpeadosToolStripMenuItem.Text = "Imprimir Lista de Empeados"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(218, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(0, 24)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(784, 487)
        Me.TabControl1.TabIndex = 3
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(776, 457)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Listado de Empleados"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.db1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 69.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(770, 451)
        Me.TableLayoutPanel1.TabIndex = 9
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.TextBox1)
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(764, 62)
        Me.Panel2.TabIndex = 13
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(537, 12)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(161, 17)
        Me.Label21.TabIndex = 16
        Me.Label21.Text = "Escriba y Presione Enter ..."
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Green
        Me.Label17.Location = New System.Drawing.Point(19, 37)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(433, 15)
        Me.Label17.TabIndex = 8
        Me.Label17.Text = "Para seleccionar un Empleado Haga Doble click sobre la fila correspondiente."
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(17, 9)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(164, 25)
        Me.Label22.TabIndex = 15
        Me.Label22.Text = "Buscar Empleado"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(185, 9)
        Me.TextBox1.MaxLength = 70
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(346, 25)
        Me.TextBox1.TabIndex = 1
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column2})
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.Location = New System.Drawing.Point(3, 72)
        Me.db1.MultiSelect = False
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(764, 376)
        Me.db1.TabIndex = 8
        '
        'Column2
        '
        Me.Column2.HeaderText = "ID"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TabC3)
        Me.TabPage2.Controls.Add(Me.ToolStrip1)
        Me.TabPage2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(776, 457)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Empleado"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabC3
        '
        Me.TabC3.Controls.Add(Me.TabPage10)
        Me.TabC3.Controls.Add(Me.TabPage11)
        Me.TabC3.Controls.Add(Me.TabPage12)
        Me.TabC3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabC3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabC3.Location = New System.Drawing.Point(3, 42)
        Me.TabC3.Name = "TabC3"
        Me.TabC3.SelectedIndex = 0
        Me.TabC3.Size = New System.Drawing.Size(770, 412)
        Me.TabC3.TabIndex = 94
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.Panel6)
        Me.TabPage10.Location = New System.Drawing.Point(4, 26)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(762, 382)
        Me.TabPage10.TabIndex = 0
        Me.TabPage10.Text = "Datos Básicos"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.GroupBox1)
        Me.Panel6.Controls.Add(Me.Label16)
        Me.Panel6.Controls.Add(Me.Label10)
        Me.Panel6.Controls.Add(Me.Label8)
        Me.Panel6.Controls.Add(Me.Label7)
        Me.Panel6.Controls.Add(Me.Label1)
        Me.Panel6.Controls.Add(Me.Label5)
        Me.Panel6.Controls.Add(Me.Label3)
        Me.Panel6.Controls.Add(Me.Label2)
        Me.Panel6.Controls.Add(Me.Label4)
        Me.Panel6.Controls.Add(Me.Label13)
        Me.Panel6.Controls.Add(Me.txtdeuda)
        Me.Panel6.Controls.Add(Me.TXTFECHAVACACION)
        Me.Panel6.Controls.Add(Me.txtdir)
        Me.Panel6.Controls.Add(Me.chkdivide)
        Me.Panel6.Controls.Add(Me.txtobserva)
        Me.Panel6.Controls.Add(Me.txtrif)
        Me.Panel6.Controls.Add(Me.txtnombre)
        Me.Panel6.Controls.Add(Me.txtquincena)
        Me.Panel6.Controls.Add(Me.txttel)
        Me.Panel6.Controls.Add(Me.cmbperiodo)
        Me.Panel6.Controls.Add(Me.txtcorreo)
        Me.Panel6.Controls.Add(Me.txtsueldo)
        Me.Panel6.Controls.Add(Me.cmbsueldo)
        Me.Panel6.Controls.Add(Me.txtfecini)
        Me.Panel6.Controls.Add(Me.Label6)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel6.Location = New System.Drawing.Point(3, 3)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(756, 376)
        Me.Panel6.TabIndex = 130
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtislr)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.chkprv1)
        Me.GroupBox1.Controls.Add(Me.chkprv5)
        Me.GroupBox1.Controls.Add(Me.chkprv2)
        Me.GroupBox1.Controls.Add(Me.chkprv9)
        Me.GroupBox1.Controls.Add(Me.chkprv3)
        Me.GroupBox1.Controls.Add(Me.chkprv4)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(6, 140)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(367, 178)
        Me.GroupBox1.TabIndex = 158
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Deducciones Fijas en Recibo"
        '
        'txtislr
        '
        Me.txtislr.Enabled = False
        Me.txtislr.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtislr.Location = New System.Drawing.Point(287, 148)
        Me.txtislr.MaxLength = 20
        Me.txtislr.Name = "txtislr"
        Me.txtislr.Size = New System.Drawing.Size(58, 23)
        Me.txtislr.TabIndex = 156
        Me.txtislr.Text = "0"
        Me.txtislr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(234, 149)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(58, 20)
        Me.Label14.TabIndex = 157
        Me.Label14.Text = "%"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkprv1
        '
        Me.chkprv1.BackColor = System.Drawing.Color.Gainsboro
        Me.chkprv1.Enabled = False
        Me.chkprv1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkprv1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkprv1.Location = New System.Drawing.Point(15, 24)
        Me.chkprv1.Name = "chkprv1"
        Me.chkprv1.Size = New System.Drawing.Size(330, 20)
        Me.chkprv1.TabIndex = 116
        Me.chkprv1.Text = "Descuento1"
        Me.chkprv1.UseVisualStyleBackColor = False
        '
        'chkprv5
        '
        Me.chkprv5.BackColor = System.Drawing.Color.Gainsboro
        Me.chkprv5.Enabled = False
        Me.chkprv5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkprv5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkprv5.Location = New System.Drawing.Point(15, 124)
        Me.chkprv5.Name = "chkprv5"
        Me.chkprv5.Size = New System.Drawing.Size(330, 20)
        Me.chkprv5.TabIndex = 115
        Me.chkprv5.Text = "Descuento1"
        Me.chkprv5.UseVisualStyleBackColor = False
        '
        'chkprv2
        '
        Me.chkprv2.BackColor = System.Drawing.Color.Gainsboro
        Me.chkprv2.Enabled = False
        Me.chkprv2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkprv2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkprv2.Location = New System.Drawing.Point(15, 49)
        Me.chkprv2.Name = "chkprv2"
        Me.chkprv2.Size = New System.Drawing.Size(330, 20)
        Me.chkprv2.TabIndex = 117
        Me.chkprv2.Text = "Descuento1"
        Me.chkprv2.UseVisualStyleBackColor = False
        '
        'chkprv9
        '
        Me.chkprv9.BackColor = System.Drawing.Color.Gainsboro
        Me.chkprv9.Enabled = False
        Me.chkprv9.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkprv9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkprv9.Location = New System.Drawing.Point(15, 149)
        Me.chkprv9.Name = "chkprv9"
        Me.chkprv9.Size = New System.Drawing.Size(217, 20)
        Me.chkprv9.TabIndex = 153
        Me.chkprv9.Text = "ISLR"
        Me.chkprv9.UseVisualStyleBackColor = False
        '
        'chkprv3
        '
        Me.chkprv3.BackColor = System.Drawing.Color.Gainsboro
        Me.chkprv3.Enabled = False
        Me.chkprv3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkprv3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkprv3.Location = New System.Drawing.Point(15, 74)
        Me.chkprv3.Name = "chkprv3"
        Me.chkprv3.Size = New System.Drawing.Size(330, 20)
        Me.chkprv3.TabIndex = 118
        Me.chkprv3.Text = "Descuento1"
        Me.chkprv3.UseVisualStyleBackColor = False
        '
        'chkprv4
        '
        Me.chkprv4.BackColor = System.Drawing.Color.Gainsboro
        Me.chkprv4.Enabled = False
        Me.chkprv4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkprv4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkprv4.Location = New System.Drawing.Point(15, 99)
        Me.chkprv4.Name = "chkprv4"
        Me.chkprv4.Size = New System.Drawing.Size(330, 20)
        Me.chkprv4.TabIndex = 119
        Me.chkprv4.Text = "Descuento1"
        Me.chkprv4.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(491, 110)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(127, 25)
        Me.Label16.TabIndex = 145
        Me.Label16.Text = "Deuda Actual"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(3, 110)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(132, 25)
        Me.Label10.TabIndex = 143
        Me.Label10.Text = "Fecha de Inicio"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(392, 83)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(110, 25)
        Me.Label8.TabIndex = 142
        Me.Label8.Text = "Periodo de Pago"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(3, 83)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(132, 25)
        Me.Label7.TabIndex = 141
        Me.Label7.Text = "Sueldo"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(376, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(126, 25)
        Me.Label1.TabIndex = 140
        Me.Label1.Text = "Observaciones"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(3, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(132, 25)
        Me.Label5.TabIndex = 139
        Me.Label5.Text = "Correo Electrónico"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(504, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 25)
        Me.Label3.TabIndex = 138
        Me.Label3.Text = "Teléfono"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(576, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 25)
        Me.Label2.TabIndex = 137
        Me.Label2.Text = "Rif"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(3, 29)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(132, 25)
        Me.Label4.TabIndex = 136
        Me.Label4.Text = "Dirección"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(3, 2)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(132, 25)
        Me.Label13.TabIndex = 135
        Me.Label13.Text = "Nombre Empleado"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdeuda
        '
        Me.txtdeuda.Location = New System.Drawing.Point(620, 110)
        Me.txtdeuda.MaxLength = 20
        Me.txtdeuda.Name = "txtdeuda"
        Me.txtdeuda.ReadOnly = True
        Me.txtdeuda.Size = New System.Drawing.Size(133, 25)
        Me.txtdeuda.TabIndex = 133
        Me.txtdeuda.Text = "0"
        Me.txtdeuda.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TXTFECHAVACACION
        '
        Me.TXTFECHAVACACION.Enabled = False
        Me.TXTFECHAVACACION.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXTFECHAVACACION.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.TXTFECHAVACACION.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TXTFECHAVACACION.Location = New System.Drawing.Point(381, 110)
        Me.TXTFECHAVACACION.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.TXTFECHAVACACION.Name = "TXTFECHAVACACION"
        Me.TXTFECHAVACACION.Size = New System.Drawing.Size(104, 25)
        Me.TXTFECHAVACACION.TabIndex = 132
        '
        'txtdir
        '
        Me.txtdir.Location = New System.Drawing.Point(137, 29)
        Me.txtdir.MaxLength = 150
        Me.txtdir.Name = "txtdir"
        Me.txtdir.ReadOnly = True
        Me.txtdir.Size = New System.Drawing.Size(362, 25)
        Me.txtdir.TabIndex = 4
        '
        'chkdivide
        '
        Me.chkdivide.Checked = True
        Me.chkdivide.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkdivide.Enabled = False
        Me.chkdivide.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkdivide.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.chkdivide.Location = New System.Drawing.Point(381, 152)
        Me.chkdivide.Name = "chkdivide"
        Me.chkdivide.Size = New System.Drawing.Size(344, 43)
        Me.chkdivide.TabIndex = 121
        Me.chkdivide.Text = "Dividir Deducciones entre los periodos" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "de Sueldos (Quincenal o Semanal" &
    ")"
        Me.chkdivide.UseVisualStyleBackColor = True
        '
        'txtobserva
        '
        Me.txtobserva.Location = New System.Drawing.Point(504, 56)
        Me.txtobserva.MaxLength = 100
        Me.txtobserva.Name = "txtobserva"
        Me.txtobserva.ReadOnly = True
        Me.txtobserva.Size = New System.Drawing.Size(249, 25)
        Me.txtobserva.TabIndex = 130
        '
        'txtrif
        '
        Me.txtrif.Location = New System.Drawing.Point(640, 2)
        Me.txtrif.MaxLength = 22
        Me.txtrif.Name = "txtrif"
        Me.txtrif.ReadOnly = True
        Me.txtrif.Size = New System.Drawing.Size(113, 25)
        Me.txtrif.TabIndex = 3
        '
        'txtnombre
        '
        Me.txtnombre.Location = New System.Drawing.Point(137, 2)
        Me.txtnombre.MaxLength = 150
        Me.txtnombre.Name = "txtnombre"
        Me.txtnombre.ReadOnly = True
        Me.txtnombre.Size = New System.Drawing.Size(433, 25)
        Me.txtnombre.TabIndex = 2
        '
        'txtquincena
        '
        Me.txtquincena.Location = New System.Drawing.Point(636, 83)
        Me.txtquincena.MaxLength = 20
        Me.txtquincena.Name = "txtquincena"
        Me.txtquincena.ReadOnly = True
        Me.txtquincena.Size = New System.Drawing.Size(117, 25)
        Me.txtquincena.TabIndex = 105
        Me.txtquincena.Text = "0"
        Me.txtquincena.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txttel
        '
        Me.txttel.Location = New System.Drawing.Point(576, 29)
        Me.txttel.MaxLength = 100
        Me.txttel.Name = "txttel"
        Me.txttel.ReadOnly = True
        Me.txttel.Size = New System.Drawing.Size(177, 25)
        Me.txttel.TabIndex = 93
        '
        'cmbperiodo
        '
        Me.cmbperiodo.Enabled = False
        Me.cmbperiodo.FormattingEnabled = True
        Me.cmbperiodo.Location = New System.Drawing.Point(504, 83)
        Me.cmbperiodo.Name = "cmbperiodo"
        Me.cmbperiodo.Size = New System.Drawing.Size(130, 25)
        Me.cmbperiodo.TabIndex = 104
        Me.cmbperiodo.Text = "Quincenal"
        '
        'txtcorreo
        '
        Me.txtcorreo.Location = New System.Drawing.Point(137, 56)
        Me.txtcorreo.MaxLength = 100
        Me.txtcorreo.Name = "txtcorreo"
        Me.txtcorreo.ReadOnly = True
        Me.txtcorreo.Size = New System.Drawing.Size(235, 25)
        Me.txtcorreo.TabIndex = 96
        '
        'txtsueldo
        '
        Me.txtsueldo.Location = New System.Drawing.Point(275, 83)
        Me.txtsueldo.MaxLength = 20
        Me.txtsueldo.Name = "txtsueldo"
        Me.txtsueldo.ReadOnly = True
        Me.txtsueldo.Size = New System.Drawing.Size(117, 25)
        Me.txtsueldo.TabIndex = 102
        Me.txtsueldo.Text = "0"
        Me.txtsueldo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbsueldo
        '
        Me.cmbsueldo.Enabled = False
        Me.cmbsueldo.FormattingEnabled = True
        Me.cmbsueldo.Location = New System.Drawing.Point(137, 83)
        Me.cmbsueldo.Name = "cmbsueldo"
        Me.cmbsueldo.Size = New System.Drawing.Size(134, 25)
        Me.cmbsueldo.TabIndex = 101
        '
        'txtfecini
        '
        Me.txtfecini.Enabled = False
        Me.txtfecini.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtfecini.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtfecini.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtfecini.Location = New System.Drawing.Point(137, 110)
        Me.txtfecini.MinDate = New Date(1980, 12, 1, 0, 0, 0, 0)
        Me.txtfecini.Name = "txtfecini"
        Me.txtfecini.Size = New System.Drawing.Size(104, 25)
        Me.txtfecini.TabIndex = 99
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(237, 110)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(142, 25)
        Me.Label6.TabIndex = 144
        Me.Label6.Text = "Fecha Ultima Vacación"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.tlrecibosmain)
        Me.TabPage11.Location = New System.Drawing.Point(4, 26)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage11.Size = New System.Drawing.Size(762, 382)
        Me.TabPage11.TabIndex = 1
        Me.TabPage11.Text = "Preparar Pago"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'tlrecibosmain
        '
        Me.tlrecibosmain.ColumnCount = 1
        Me.tlrecibosmain.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlrecibosmain.Controls.Add(Me.PnlHead, 0, 0)
        Me.tlrecibosmain.Controls.Add(Me.pnlrecibo, 0, 1)
        Me.tlrecibosmain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlrecibosmain.Location = New System.Drawing.Point(3, 3)
        Me.tlrecibosmain.Name = "tlrecibosmain"
        Me.tlrecibosmain.RowCount = 2
        Me.tlrecibosmain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 63.0!))
        Me.tlrecibosmain.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlrecibosmain.Size = New System.Drawing.Size(756, 376)
        Me.tlrecibosmain.TabIndex = 136
        '
        'PnlHead
        '
        Me.PnlHead.Controls.Add(Me.btnimprimirrecibo)
        Me.PnlHead.Controls.Add(Me.lblnroRecibo)
        Me.PnlHead.Controls.Add(Me.Label39)
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
    End Sub

End Class
