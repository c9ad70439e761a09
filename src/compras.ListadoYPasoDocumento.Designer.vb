Partial Class compras
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.txtseguroi = New System.Windows.Forms.TextBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.txtvcifi = New System.Windows.Forms.TextBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.txtajus2i = New System.Windows.Forms.TextBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.lblivaimporta = New System.Windows.Forms.Label()
        Me.txtivadeimp = New System.Windows.Forms.TextBox()
        Me.lblbaseimporta = New System.Windows.Forms.Label()
        Me.lblivaimporta2 = New System.Windows.Forms.Label()
        Me.lbltotalgravemnes = New System.Windows.Forms.Label()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.lblutotal = New System.Windows.Forms.Label()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.lblgt1 = New System.Windows.Forms.Label()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblanother = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.txtotr1 = New System.Windows.Forms.TextBox()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.txtotr2 = New System.Windows.Forms.TextBox()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.lblid2 = New System.Windows.Forms.Label()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.cmbunidas = New System.Windows.Forms.ComboBox()
        Me.lblderiva = New System.Windows.Forms.Label()
        Me.chktipoprod = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblitemsall = New System.Windows.Forms.Label()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.lbldigale = New System.Windows.Forms.Label()
        Me.lbtotalg = New System.Windows.Forms.Label()
        Me.PredefinirBusquedaPorReferenciaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.Label127 = New System.Windows.Forms.Label()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.tlcancel = New System.Windows.Forms.ToolStripButton()
        Me.grpbase = New System.Windows.Forms.GroupBox()
        Me.Label133 = New System.Windows.Forms.Label()
        Me.lblpbaserr = New System.Windows.Forms.Label()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.txtindirec = New System.Windows.Forms.TextBox()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.Label129 = New System.Windows.Forms.Label()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.lblpr1 = New System.Windows.Forms.Label()
        Me.Label137 = New System.Windows.Forms.Label()
        Me.Label135 = New System.Windows.Forms.Label()
        Me.lblpr2 = New System.Windows.Forms.Label()
        Me.Label143 = New System.Windows.Forms.Label()
        Me.lblt1 = New System.Windows.Forms.Label()
        Me.lblf2 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label139 = New System.Windows.Forms.Label()
        Me.Label146 = New System.Windows.Forms.Label()
        Me.Label145 = New System.Windows.Forms.Label()
        Me.Label147 = New System.Windows.Forms.Label()
        Me.grpshow1 = New System.Windows.Forms.Panel()
        Me.Label140 = New System.Windows.Forms.Label()
        Me.lblpciva = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtdescuentogex = New System.Windows.Forms.TextBox()
        Me.txtdescuentog3 = New System.Windows.Forms.TextBox()
        Me.txtdescuentog2 = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column42 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column43 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column45 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column46 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column47 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column48 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column62 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column63 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column64 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmbmoving = New System.Windows.Forms.ComboBox()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.lbli4 = New System.Windows.Forms.Label()
        Me.Label168 = New System.Windows.Forms.Label()
        Me.lbl4 = New System.Windows.Forms.Label()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.label55 = New System.Windows.Forms.ToolStripLabel()
        Me.lblfact1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.label58 = New System.Windows.Forms.ToolStripLabel()
        Me.lblfecha1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.button8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.lblprov1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.btnrevisar = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ExportarElListadoDeComprasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarTodosLosProductosEnCadaCompraListadaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label138 = New System.Windows.Forms.Label()
        Me.lbltotalr = New System.Windows.Forms.Label()
        Me.lblconquemon = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.pb1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtrifprov = New System.Windows.Forms.TextBox()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.txtidprov = New System.Windows.Forms.TextBox()
        Me.txtprov = New System.Windows.Forms.TextBox()
        Me.rbcre = New System.Windows.Forms.RadioButton()
        Me.Rbcont = New System.Windows.Forms.RadioButton()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtcontrol = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtnumfac = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtdesc1 = New System.Windows.Forms.TextBox()
        Me.txtdesc2 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtdesc3 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtrec = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.btnfinpaso1 = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txtdeposito3 = New System.Windows.Forms.TextBox()
        Me.txtdeposito2 = New System.Windows.Forms.TextBox()
        Me.txtdeposito1 = New System.Windows.Forms.TextBox()
        Me.txtexistencia = New System.Windows.Forms.TextBox()
        Me.btnagregaprod = New System.Windows.Forms.Button()
        Me.txtdescproducto = New System.Windows.Forms.TextBox()
        Me.txtpr2 = New System.Windows.Forms.TextBox()
        Me.txtpr1 = New System.Windows.Forms.TextBox()
        Me.txtprecio2 = New System.Windows.Forms.TextBox()
        Me.txtprecio1 = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.txtsearch = New System.Windows.Forms.TextBox()
        Me.txtcosto = New System.Windows.Forms.TextBox()
        Me.db3 = New System.Windows.Forms.DataGridView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Dbcompra = New System.Windows.Forms.DataGridView()
        Me.btncancelpaso1 = New System.Windows.Forms.Button()
        Me.lbli3 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.lbli2 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.lbli1 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.lbld1 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.lblex = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.lbl3 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.lbl1 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.lbls1 = New System.Windows.Forms.Label()
        Me.LBLSUBtotal = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.cmbmoneda = New System.Windows.Forms.ComboBox()
        Me.lbldd = New System.Windows.Forms.Label()
        Me.lblformat = New System.Windows.Forms.Label()
        Me.lbltotexis = New System.Windows.Forms.Label()
        Me.cmstr = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminarFilaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tl1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.BuscarProductosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VistaPreviaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtemite = New System.Windows.Forms.DateTimePicker()
        Me.txtvence = New System.Windows.Forms.DateTimePicker()
        Me.rnc = New System.Windows.Forms.RadioButton()
        Me.rba = New System.Windows.Forms.RadioButton()
        Me.rbamb = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.txtna = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.TabC2 = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.txtflt = New System.Windows.Forms.TextBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.txtotr = New System.Windows.Forms.TextBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.txtfl1 = New System.Windows.Forms.TextBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.txtfl2 = New System.Windows.Forms.TextBox()
        Me.txtnaci = New System.Windows.Forms.TextBox()
        Me.txtfletei = New System.Windows.Forms.TextBox()
        Me.txtajusti = New System.Windows.Forms.TextBox()
        Me.txtotri = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.lbltfletes = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.txtprobase = New System.Windows.Forms.TextBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkdirectos = New System.Windows.Forms.CheckBox()
        Me.chkindirectos = New System.Windows.Forms.CheckBox()
        Me.chkdesll = New System.Windows.Forms.CheckBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lbl26 = New System.Windows.Forms.Label()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tlsalvar = New System.Windows.Forms.ToolStripButton()
        Me.tlnueva = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.label48 = New System.Windows.Forms.ToolStripLabel()
        Me.label47 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblformula = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblcompran = New System.Windows.Forms.ToolStripLabel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtaplica = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.txtdescuentog1 = New System.Windows.Forms.TextBox()
        Me.grppro = New System.Windows.Forms.GroupBox()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.date2 = New System.Windows.Forms.DateTimePicker()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnimport = New System.Windows.Forms.Button()
        Me.lblf3 = New System.Windows.Forms.Label()
        Me.txtprovee2 = New System.Windows.Forms.TextBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.txtderi = New System.Windows.Forms.TextBox()
        Me.txtfobi = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label166 = New System.Windows.Forms.Label()
        Me.Label167 = New System.Windows.Forms.Label()
        Me.txtdescuentog4 = New System.Windows.Forms.TextBox()
        Me.tlkill = New System.Windows.Forms.ToolStripDropDownButton()
        Me.EliminarCompraAplicadaYQuitarLosProductosDelInventarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminarCompraAplicadaSINQuitarLosProductosDelInventarioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminarCompraNoAplicadaSinAplicarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblopcione = New System.Windows.Forms.ToolStripLabel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmbmelocambia = New System.Windows.Forms.ComboBox()
        Me.Label182 = New System.Windows.Forms.Label()
        Me.Label148 = New System.Windows.Forms.Label()
        Me.Label151 = New System.Windows.Forms.Label()
        Me.Label175 = New System.Windows.Forms.Label()
        Me.Label176 = New System.Windows.Forms.Label()
        Me.Label177 = New System.Windows.Forms.Label()
        Me.Label179 = New System.Windows.Forms.Label()
        Me.lblpreciop1 = New System.Windows.Forms.Label()
        Me.txteiva1 = New System.Windows.Forms.Label()
        Me.Label181 = New System.Windows.Forms.Label()
        Me.lblcv1 = New System.Windows.Forms.Label()
        Me.lblp1 = New System.Windows.Forms.Label()
        Me.lblmonedasem = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.lblpreciop2 = New System.Windows.Forms.Label()
        Me.Label186 = New System.Windows.Forms.Label()
        Me.lblp2 = New System.Windows.Forms.Label()
        Me.lblcv2 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lbloldcode = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtref = New System.Windows.Forms.Label()
        Me.txtdescribe = New System.Windows.Forms.Label()
        Me.txttipo = New System.Windows.Forms.Label()
        Me.txtmide = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtotroscostos = New System.Windows.Forms.Label()
        Me.lblcostofact = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbivacompra = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.lblelcostofull = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.lblexantes = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label134 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.lblalinvent = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.lblqtyempaque = New System.Windows.Forms.Label()
        Me.lblivapventa = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.lblcostoa = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.Dbcompra, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabC2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.grpshow1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.grpbase.SuspendLayout()
        Me.grppro.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.db3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.cmstr.SuspendLayout()
        Me.SuspendLayout()
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        AddHandler Me.cmbmoving.GotFocus, AddressOf Me.cmbmoving_GotFocus
        AddHandler Me.cmbmoving.KeyPress, AddressOf Me.cmbmoving_KeyPress
        AddHandler Me.cmbmoving.SelectedIndexChanged, AddressOf Me.cmbmoving_SelectedIndexChanged
        AddHandler Me.txtdescuentog2.KeyPress, AddressOf Me.txtdescuentog2_KeyPress
        AddHandler Me.txtdescuentog3.KeyPress, AddressOf Me.txtdescuentog3_KeyPress
        AddHandler Me.txtdescuentogex.KeyPress, AddressOf Me.txtdescuentogex_KeyPress
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.VerToolStripMenuItem})
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(784, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(86, 22)
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Image = Global.JalvaFen.My.Resources.Resources.door_out
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(70, 22)
        Me.SalirToolStripMenuItem.Text = "Salir"
        '
        'VerToolStripMenuItem
        '
        Me.VerToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BuscarProductosToolStripMenuItem, Me.VistaPreviaToolStripMenuItem, Me.PredefinirBusquedaPorReferenciaToolStripMenuItem})
        Me.VerToolStripMenuItem.Name = "VerToolStripMenuItem"
        Me.VerToolStripMenuItem.Size = New System.Drawing.Size(54, 22)
        Me.VerToolStripMenuItem.Text = "Ver"
        '
        'BuscarProductosToolStripMenuItem
        '
        Me.BuscarProductosToolStripMenuItem.Image = Global.JalvaFen.My.Resources.Resources.buscar
        Me.BuscarProductosToolStripMenuItem.Name = "BuscarProductosToolStripMenuItem"
        Me.BuscarProductosToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.BuscarProductosToolStripMenuItem.Text = "Buscar Productos"
        '
        'VistaPreviaToolStripMenuItem
        '
        Me.VistaPreviaToolStripMenuItem.Image = Global.JalvaFen.My.Resources.Resources.printer_empty
        Me.VistaPreviaToolStripMenuItem.Name = "VistaPreviaToolStripMenuItem"
        Me.VistaPreviaToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.VistaPreviaToolStripMenuItem.Text = "Vista Previa"
        '
        'PredefinirBusquedaPorReferenciaToolStripMenuItem
        '
        Me.PredefinirBusquedaPorReferenciaToolStripMenuItem.Name = "PredefinirBusquedaPorReferenciaToolStripMenuItem"
        Me.PredefinirBusquedaPorReferenciaToolStripMenuItem.Size = New System.Drawing.Size(302, 22)
        Me.PredefinirBusquedaPorReferenciaToolStripMenuItem.Text = "Predefinir Busqueda por Referencia"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(68, 38)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(60, 12)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "Listado de Compras"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Dbcompra, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel5, 0, 2)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(600, 300)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.GroupBox16)
        Me.Panel3.Controls.Add(Me.GroupBox15)
        Me.Panel3.Controls.Add(Me.Button7)
        Me.Panel3.Controls.Add(Me.PictureBox1)
        Me.Panel3.Controls.Add(Me.lbl26)
        Me.Panel3.Controls.Add(Me.Button6)
        Me.Panel3.Controls.Add(Me.ToolStrip2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Name = "Panel3"
        Me.Panel3.AutoSize = True
        Me.Panel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel3.Size = New System.Drawing.Size(620, 139)
        Me.Panel3.TabIndex = 0
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton2, Me.ToolStripButton4, Me.ToolStripSeparator6, Me.btnrevisar, Me.ToolStripSeparator8, Me.lblopcione})
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(784, 25)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = Global.JalvaFen.My.Resources.Resources.page_white
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(142, 22)
        Me.ToolStripButton2.Text = "Nueva Compra"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = Global.JalvaFen.My.Resources.Resources.printer_empty
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(110, 22)
        Me.ToolStripButton4.Text = "Imprimir"
        Me.ToolStripButton4.ToolTipText = "Imprimir listado de compras"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'btnrevisar
        '
        Me.btnrevisar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportarElListadoDeComprasToolStripMenuItem, Me.ExportarTodosLosProductosEnCadaCompraListadaToolStripMenuItem})
        Me.btnrevisar.Name = "btnrevisar"
        Me.btnrevisar.Size = New System.Drawing.Size(94, 22)
        Me.btnrevisar.Text = "Exportar"
        '
        'ExportarElListadoDeComprasToolStripMenuItem
        '
        Me.ExportarElListadoDeComprasToolStripMenuItem.Name = "ExportarElListadoDeComprasToolStripMenuItem"
        Me.ExportarElListadoDeComprasToolStripMenuItem.Size = New System.Drawing.Size(270, 22)
        Me.ExportarElListadoDeComprasToolStripMenuItem.Text = "Exportar el Listado de Compras"
        '
        'ExportarTodosLosProductosEnCadaCompraListadaToolStripMenuItem
        '
        Me.ExportarTodosLosProductosEnCadaCompraListadaToolStripMenuItem.Name = "ExportarTodosLosProductosEnCadaCompraListadaToolStripMenuItem"
        Me.ExportarTodosLosProductosEnCadaCompraListadaToolStripMenuItem.Size = New System.Drawing.Size(438, 22)
        Me.ExportarTodosLosProductosEnCadaCompraListadaToolStripMenuItem.Text = "Exportar todos los Productos en cada Compra Listada"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'lblopcione
        '
        Me.lblopcione.Name = "lblopcione"
        Me.lblopcione.Size = New System.Drawing.Size(150, 22)
        Me.lblopcione.Text = "Informe de Compras"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.Label20)
        Me.GroupBox16.Controls.Add(Me.cmbmoving)
        Me.GroupBox16.Controls.Add(Me.Label59)
        Me.GroupBox16.Controls.Add(Me.date1)
        Me.GroupBox16.Controls.Add(Me.Label72)
        Me.GroupBox16.Controls.Add(Me.date2)
        Me.GroupBox16.Location = New System.Drawing.Point(3, 28)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(558, 51)
        Me.GroupBox16.TabIndex = 1
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Período"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(6, 20)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(60, 25)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "Período"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbmoving
        '
        Me.cmbmoving.FormattingEnabled = True
        Me.cmbmoving.Location = New System.Drawing.Point(72, 20)
        Me.cmbmoving.Name = "cmbmoving"
        Me.cmbmoving.Size = New System.Drawing.Size(130, 25)
        Me.cmbmoving.TabIndex = 1
        '
        'Label59
        '
        Me.Label59.Location = New System.Drawing.Point(208, 20)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(50, 25)
        Me.Label59.TabIndex = 2
        Me.Label59.Text = "Desde"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'date1
        '
        Me.date1.Enabled = False
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.date1.Location = New System.Drawing.Point(264, 20)
        Me.date1.Name = "date1"
        Me.date1.Size = New System.Drawing.Size(110, 25)
        Me.date1.TabIndex = 3
        '
        'Label72
        '
        Me.Label72.Location = New System.Drawing.Point(380, 20)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(50, 25)
        Me.Label72.TabIndex = 4
        Me.Label72.Text = "Hasta"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'date2
        '
        Me.date2.Enabled = False
        Me.date2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.date2.Location = New System.Drawing.Point(436, 20)
        Me.date2.Name = "date2"
        Me.date2.Size = New System.Drawing.Size(110, 25)
        Me.date2.TabIndex = 5
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.RadioButton4)
        Me.GroupBox15.Controls.Add(Me.RadioButton5)
        Me.GroupBox15.Controls.Add(Me.RadioButton6)
        Me.GroupBox15.Location = New System.Drawing.Point(3, 85)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(332, 51)
        Me.GroupBox15.TabIndex = 2
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Compras"
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(6, 20)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(122, 25)
        Me.RadioButton4.TabIndex = 0
        Me.RadioButton4.Text = "Sin Aplicar"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(134, 20)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(106, 25)
        Me.RadioButton5.TabIndex = 1
        Me.RadioButton5.Text = "Aplicadas"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(246, 20)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(74, 25)
        Me.RadioButton6.TabIndex = 2
        Me.RadioButton6.Text = "Todas"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Image = Global.JalvaFen.My.Resources.Resources.buscar
        Me.Button7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button7.Location = New System.Drawing.Point(341, 85)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(110, 27)
        Me.Button7.TabIndex = 3
        Me.Button7.Text = "Buscar"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(457, 85)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.TabIndex = 4
        '
        'lbl26
        '
        Me.lbl26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl26.Location = New System.Drawing.Point(495, 85)
        Me.lbl26.Name = "lbl26"
        Me.lbl26.Size = New System.Drawing.Size(30, 25)
        Me.lbl26.TabIndex = 5
        Me.lbl26.Text = ""
        Me.lbl26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl26.Visible = False
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(531, 85)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(80, 27)
        Me.Button6.TabIndex = 6
        Me.Button6.Text = "Button6"
        Me.Button6.UseVisualStyleBackColor = True
        Me.Button6.Visible = False
        '
        'Dbcompra
        '
        Me.Dbcompra.AllowUserToAddRows = False
        Me.Dbcompra.AllowUserToDeleteRows = False
        Me.Dbcompra.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Dbcompra.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn4, Me.Column25, Me.Column26, Me.Column27, Me.Column28, Me.Column29, Me.Column30, Me.Column31, Me.Column32, Me.Column33, Me.Column35, Me.Column36, Me.Column37, Me.Column38, Me.Column39, Me.Column40, Me.Column41, Me.Column42, Me.Column43, Me.Column45, Me.Column46, Me.Column47, Me.Column48, Me.Column62, Me.Column63, Me.Column64})
        Me.Dbcompra.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Dbcompra.Name = "Dbcompra"
        Me.Dbcompra.ReadOnly = True
        Me.Dbcompra.RowHeadersVisible = False
        Me.Dbcompra.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dbcompra.Size = New System.Drawing.Size(600, 200)
        Me.Dbcompra.TabIndex = 1
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Referencia"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Fecha"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Documento"
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.HeaderText = "Control"
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.HeaderText = "ID Pro"
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.HeaderText = "Proveedor"
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.HeaderText = "RIF"
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.HeaderText = "Vencimiento"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.HeaderText = "Moneda"
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.HeaderText = "% Dcto"
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.HeaderText = "% Dcto"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.HeaderText = "% Dcto"
        '
        'Column25
        '
        Me.Column25.Name = "Column25"
        Me.Column25.HeaderText = "% Recg"
        '
        'Column26
        '
        Me.Column26.Name = "Column26"
        Me.Column26.HeaderText = "Estado"
        '
        'Column27
        '
        Me.Column27.Name = "Column27"
        Me.Column27.HeaderText = "Aplicada"
        '
        'Column28
        '
        Me.Column28.Name = "Column28"
        Me.Column28.HeaderText = "C/IVA"
        '
        'Column29
        '
        Me.Column29.Name = "Column29"
        Me.Column29.HeaderText = "Total"
        '
        'Column30
        '
        Me.Column30.Name = "Column30"
        Me.Column30.HeaderText = "Usuario"
        '
        'Column31
        '
        Me.Column31.Name = "Column31"
        Me.Column31.HeaderText = "Equipo"
        '
        'Column32
        '
        Me.Column32.Name = "Column32"
        Me.Column32.HeaderText = "Tipo Doc"
        '
        'Column33
        '
        Me.Column33.Name = "Column33"
        Me.Column33.HeaderText = "Ambito"
        '
        'Column35
        '
        Me.Column35.Name = "Column35"
        Me.Column35.HeaderText = "Monto Base"
        '
        'Column36
        '
        Me.Column36.Name = "Column36"
        Me.Column36.HeaderText = "Flete1"
        '
        'Column37
        '
        Me.Column37.Name = "Column37"
        Me.Column37.HeaderText = "Flete2"
        '
        'Column38
        '
        Me.Column38.Name = "Column38"
        Me.Column38.HeaderText = "Flete3"
        '
        'Column39
        '
        Me.Column39.Name = "Column39"
        Me.Column39.HeaderText = "Flete4"
        '
        'Column40
        '
        Me.Column40.Name = "Column40"
        Me.Column40.HeaderText = "Flete5"
        '
        'Column41
        '
        Me.Column41.Name = "Column41"
        Me.Column41.HeaderText = "Flete6"
        '
        'Column42
        '
        Me.Column42.Name = "Column42"
        Me.Column42.HeaderText = "Flete7"
        '
        'Column43
        '
        Me.Column43.Name = "Column43"
        Me.Column43.HeaderText = "Flete8"
        '
        'Column45
        '
        Me.Column45.Name = "Column45"
        Me.Column45.HeaderText = "S Tipo"
        '
        'Column46
        '
        Me.Column46.Name = "Column46"
        Me.Column46.HeaderText = "Doc. Afec"
        '
        'Column47
        '
        Me.Column47.Name = "Column47"
        Me.Column47.HeaderText = "Fecha Aplica"
        '
        'Column48
        '
        Me.Column48.Name = "Column48"
        Me.Column48.HeaderText = "Descuento G"
        '
        'Column62
        '
        Me.Column62.Name = "Column62"
        Me.Column62.HeaderText = "Imp. Fl/ga1"
        '
        'Column63
        '
        Me.Column63.Name = "Column63"
        Me.Column63.HeaderText = "Imp. Fl/ga2"
        '
        'Column64
        '
        Me.Column64.Name = "Column64"
        Me.Column64.HeaderText = "Enterprise"
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 4
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.Label125, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lblitemsall, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lbldigale, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lbtotalg, 3, 0)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(600, 300)
        Me.TableLayoutPanel5.TabIndex = 2
        '
        'Label125
        '
        Me.Label125.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(90, 25)
        Me.Label125.TabIndex = 0
        Me.Label125.Text = "Documentos"
        Me.Label125.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblitemsall
        '
        Me.lblitemsall.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblitemsall.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblitemsall.Name = "lblitemsall"
        Me.lblitemsall.Size = New System.Drawing.Size(110, 25)
        Me.lblitemsall.TabIndex = 1
        Me.lblitemsall.Text = "0"
        Me.lblitemsall.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbldigale
        '
        Me.lbldigale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbldigale.Name = "lbldigale"
        Me.lbldigale.Size = New System.Drawing.Size(114, 25)
        Me.lbldigale.TabIndex = 2
        Me.lbldigale.Text = "Total Compras"
        Me.lbldigale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbtotalg
        '
        Me.lbtotalg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbtotalg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbtotalg.Name = "lbtotalg"
        Me.lbtotalg.Size = New System.Drawing.Size(30, 25)
        Me.lbtotalg.TabIndex = 3
        Me.lbtotalg.Text = "0"
        Me.lbtotalg.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(60, 12)
        Me.TabPage1.TabIndex = 1
        Me.TabPage1.Text = "Compra"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TabC2, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(600, 300)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TabC2
        '
        Me.TabC2.Controls.Add(Me.TabPage4)
        Me.TabC2.Controls.Add(Me.TabPage5)
        Me.TabC2.Controls.Add(Me.TabPage6)
        Me.TabC2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabC2.Name = "TabC2"
        Me.TabC2.SelectedIndex = 0
        Me.TabC2.Size = New System.Drawing.Size(68, 38)
        Me.TabC2.TabIndex = 1
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Panel1)
        Me.TabPage4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(60, 12)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "Paso 1 (Documento)"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label126)
        Me.Panel1.Controls.Add(Me.Button10)
        Me.Panel1.Controls.Add(Me.Label19)
        Me.Panel1.Controls.Add(Me.txtrifprov)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.txtprov)
        Me.Panel1.Controls.Add(Me.txtidprov)
        Me.Panel1.Controls.Add(Me.Label127)
        Me.Panel1.Controls.Add(Me.GroupBox6)
        Me.Panel1.Controls.Add(Me.GroupBox8)
        Me.Panel1.Controls.Add(Me.GroupBox9)
        Me.Panel1.Controls.Add(Me.GroupBox10)
        Me.Panel1.Controls.Add(Me.GroupBox11)
        Me.Panel1.Controls.Add(Me.GroupBox12)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.Label128)
        Me.Panel1.Controls.Add(Me.grppro)
        Me.Panel1.Controls.Add(Me.grpbase)
        Me.Panel1.Controls.Add(Me.GroupBox13)
        Me.Panel1.Controls.Add(Me.Label129)
        Me.Panel1.Controls.Add(Me.Label131)
        Me.Panel1.Controls.Add(Me.lblt1)
        Me.Panel1.Controls.Add(Me.Label132)
        Me.Panel1.Controls.Add(Me.lblpr1)
        Me.Panel1.Controls.Add(Me.Label135)
        Me.Panel1.Controls.Add(Me.lblf2)
        Me.Panel1.Controls.Add(Me.Label137)
        Me.Panel1.Controls.Add(Me.lblpr2)
        Me.Panel1.Controls.Add(Me.Label130)
        Me.Panel1.Controls.Add(Me.lblf3)
        Me.Panel1.Controls.Add(Me.Label143)
        Me.Panel1.Controls.Add(Me.lbltotalr)
        Me.Panel1.Controls.Add(Me.btncancelpaso1)
        Me.Panel1.Controls.Add(Me.btnfinpaso1)
        Me.Panel1.Controls.Add(Me.Label95)
        Me.Panel1.Controls.Add(Me.Label75)
        Me.Panel1.Controls.Add(Me.cmbmoneda)
        Me.Panel1.Controls.Add(Me.lblformat)
        Me.Panel1.Controls.Add(Me.lbldd)
        Me.Panel1.Controls.Add(Me.Label138)
        Me.Panel1.Controls.Add(Me.btnimport)
        Me.Panel1.Controls.Add(Me.grpshow1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Enabled = False
        Me.Panel1.Name = "Panel1"
        Me.Panel1.AutoScroll = True
        Me.Panel1.Size = New System.Drawing.Size(731, 385)
        Me.Panel1.TabIndex = 0
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(40, 24)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(45, 25)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "RIF"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtrifprov
        '
        Me.txtrifprov.Location = New System.Drawing.Point(88, 24)
        Me.txtrifprov.Name = "txtrifprov"
        Me.txtrifprov.Size = New System.Drawing.Size(120, 25)
        Me.txtrifprov.TabIndex = 3
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(212, 24)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(62, 25)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "Nombre"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtprov
        '
        Me.txtprov.Location = New System.Drawing.Point(277, 24)
        Me.txtprov.Name = "txtprov"
        Me.txtprov.Size = New System.Drawing.Size(330, 25)
        Me.txtprov.TabIndex = 5
        '
        'txtidprov
        '
        Me.txtidprov.Location = New System.Drawing.Point(611, 24)
        Me.txtidprov.Name = "txtidprov"
        Me.txtidprov.Size = New System.Drawing.Size(74, 25)
        Me.txtidprov.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.txtidprov, "Código del proveedor")
        '
        'Label128
        '
        Me.Label128.BackColor = System.Drawing.Color.SteelBlue
        Me.Label128.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label128.ForeColor = System.Drawing.Color.White
        Me.Label128.Location = New System.Drawing.Point(3, 286)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(719, 21)
        Me.Label128.TabIndex = 15
        Me.Label128.Text = "3. Costos Adicionales del Documento"
        Me.Label128.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grppro
        '
        Me.grppro.Controls.Add(Me.Label146)
        Me.grppro.Controls.Add(Me.Label145)
        Me.grppro.Controls.Add(Me.Label77)
        Me.grppro.Controls.Add(Me.Label86)
        Me.grppro.Controls.Add(Me.Label78)
        Me.grppro.Controls.Add(Me.txtflt)
        Me.grppro.Controls.Add(Me.txtfl1)
        Me.grppro.Controls.Add(Me.Label79)
        Me.grppro.Controls.Add(Me.Label87)
        Me.grppro.Controls.Add(Me.Label80)
        Me.grppro.Controls.Add(Me.txtotr)
        Me.grppro.Controls.Add(Me.txtfl2)
        Me.grppro.Controls.Add(Me.Label85)
        Me.grppro.Controls.Add(Me.Label88)
        Me.grppro.Location = New System.Drawing.Point(3, 310)
        Me.grppro.Name = "grppro"
        '
        'grpbase
        '
        Me.grpbase.Controls.Add(Me.Label133)
        Me.grpbase.Controls.Add(Me.txtprobase)
        Me.grpbase.Controls.Add(Me.lblpbaserr)
        Me.grpbase.Location = New System.Drawing.Point(350, 310)
        Me.grpbase.Name = "grpbase"
        Me.grpbase.Size = New System.Drawing.Size(180, 78)
        Me.grpbase.TabIndex = 17
        Me.grpbase.TabStop = False
        Me.grpbase.Text = "Base Imponible"
        '
        'Label133
        '
        Me.Label133.Location = New System.Drawing.Point(6, 20)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(168, 20)
        Me.Label133.TabIndex = 0
        Me.Label133.Text = "Total Base del Documento"
        Me.Label133.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtprobase
        '
        Me.txtprobase.Location = New System.Drawing.Point(6, 44)
        Me.txtprobase.Name = "txtprobase"
        Me.txtprobase.Size = New System.Drawing.Size(110, 25)
        Me.txtprobase.TabIndex = 1
        Me.txtprobase.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblpbaserr
        '
        Me.lblpbaserr.Location = New System.Drawing.Point(120, 44)
        Me.lblpbaserr.Name = "lblpbaserr"
        Me.lblpbaserr.Size = New System.Drawing.Size(54, 25)
        Me.lblpbaserr.TabIndex = 2
        Me.lblpbaserr.Text = ""
        Me.lblpbaserr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label93)
        Me.GroupBox13.Controls.Add(Me.txtindirec)
        Me.GroupBox13.Controls.Add(Me.Label147)
        Me.GroupBox13.Location = New System.Drawing.Point(535, 310)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(187, 78)
        Me.GroupBox13.TabIndex = 18
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Costos Indirectos"
        '
        'Label93
        '
        Me.Label93.Location = New System.Drawing.Point(6, 20)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(175, 20)
        Me.Label93.TabIndex = 0
        Me.Label93.Text = "Porcentaje sobre la Base"
        Me.Label93.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtindirec
        '
        Me.txtindirec.Location = New System.Drawing.Point(6, 44)
        Me.txtindirec.Name = "txtindirec"
        Me.txtindirec.Size = New System.Drawing.Size(80, 25)
        Me.txtindirec.TabIndex = 1
        Me.txtindirec.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label147
        '
        Me.Label147.Location = New System.Drawing.Point(90, 44)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(25, 25)
        Me.Label147.TabIndex = 2
        Me.Label147.Text = "%"
        Me.Label147.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label129
        '
        Me.Label129.BackColor = System.Drawing.Color.SteelBlue
        Me.Label129.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label129.ForeColor = System.Drawing.Color.White
        Me.Label129.Location = New System.Drawing.Point(3, 392)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(440, 21)
        Me.Label129.TabIndex = 19
        Me.Label129.Text = "Resumen de Costos"
        Me.Label129.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label131
        '
        Me.Label131.Location = New System.Drawing.Point(3, 416)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(150, 25)
        Me.Label131.TabIndex = 20
        Me.Label131.Text = "Costos Directos"
        Me.Label131.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblt1
        '
        Me.lblt1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblt1.Location = New System.Drawing.Point(156, 416)
        Me.lblt1.Name = "lblt1"
        Me.lblt1.Size = New System.Drawing.Size(90, 25)
        Me.lblt1.TabIndex = 21
        Me.lblt1.Text = "0"
        Me.lblt1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label132
        '
        Me.Label132.Location = New System.Drawing.Point(250, 416)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(100, 25)
        Me.Label132.TabIndex = 22
        Me.Label132.Text = "% Directos"
        Me.Label132.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblpr1
        '
        Me.lblpr1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblpr1.Location = New System.Drawing.Point(353, 416)
        Me.lblpr1.Name = "lblpr1"
        Me.lblpr1.Size = New System.Drawing.Size(90, 25)
        Me.lblpr1.TabIndex = 23
        Me.lblpr1.Text = "0"
        Me.lblpr1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label135
        '
        Me.Label135.Location = New System.Drawing.Point(3, 444)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(150, 25)
        Me.Label135.TabIndex = 24
        Me.Label135.Text = "Costos Indirectos"
        Me.Label135.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblf2
        '
        Me.lblf2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblf2.Location = New System.Drawing.Point(156, 444)
        Me.lblf2.Name = "lblf2"
        Me.lblf2.Size = New System.Drawing.Size(90, 25)
        Me.lblf2.TabIndex = 25
        Me.lblf2.Text = "0"
        Me.lblf2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label137
        '
        Me.Label137.Location = New System.Drawing.Point(250, 444)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(100, 25)
        Me.Label137.TabIndex = 26
        Me.Label137.Text = "% Indirectos"
        Me.Label137.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblpr2
        '
        Me.lblpr2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblpr2.Location = New System.Drawing.Point(353, 444)
        Me.lblpr2.Name = "lblpr2"
        Me.lblpr2.Size = New System.Drawing.Size(90, 25)
        Me.lblpr2.TabIndex = 27
        Me.lblpr2.Text = "0"
        Me.lblpr2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label130
        '
        Me.Label130.Location = New System.Drawing.Point(3, 472)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(347, 25)
        Me.Label130.TabIndex = 28
        Me.Label130.Text = "Total Costos de Importación"
        Me.Label130.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblf3
        '
        Me.lblf3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblf3.Location = New System.Drawing.Point(353, 472)
        Me.lblf3.Name = "lblf3"
        Me.lblf3.Size = New System.Drawing.Size(90, 25)
        Me.lblf3.TabIndex = 29
        Me.lblf3.Text = "0"
        Me.lblf3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label143
        '
        Me.Label143.Location = New System.Drawing.Point(3, 500)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(347, 25)
        Me.Label143.TabIndex = 30
        Me.Label143.Text = "Total Costos Adicionales"
        Me.Label143.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbltotalr
        '
        Me.lbltotalr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbltotalr.Location = New System.Drawing.Point(353, 500)
        Me.lbltotalr.Name = "lbltotalr"
        Me.lbltotalr.Size = New System.Drawing.Size(90, 25)
        Me.lbltotalr.TabIndex = 31
        Me.lbltotalr.Text = "0"
        Me.lbltotalr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label95
        '
        Me.Label95.BackColor = System.Drawing.Color.SteelBlue
        Me.Label95.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label95.ForeColor = System.Drawing.Color.White
        Me.Label95.Location = New System.Drawing.Point(3, 530)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(719, 21)
        Me.Label95.TabIndex = 34
        Me.Label95.Text = "4. Moneda e Importación"
        Me.Label95.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label75
        '
        Me.Label75.Location = New System.Drawing.Point(3, 556)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(70, 25)
        Me.Label75.TabIndex = 35
        Me.Label75.Text = "Moneda"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbmoneda
        '
        Me.cmbmoneda.FormattingEnabled = True
        Me.cmbmoneda.Location = New System.Drawing.Point(76, 556)
        Me.cmbmoneda.Name = "cmbmoneda"
        Me.cmbmoneda.Size = New System.Drawing.Size(150, 25)
        Me.cmbmoneda.TabIndex = 36
        '
        'lblformat
        '
        Me.lblformat.Location = New System.Drawing.Point(230, 556)
        Me.lblformat.Name = "lblformat"
        Me.lblformat.Size = New System.Drawing.Size(80, 25)
        Me.lblformat.TabIndex = 37
        Me.lblformat.Text = ""
        Me.lblformat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbldd
        '
        Me.lbldd.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbldd.Location = New System.Drawing.Point(314, 556)
        Me.lbldd.Name = "lbldd"
        Me.lbldd.Size = New System.Drawing.Size(30, 25)
        Me.lbldd.TabIndex = 38
        Me.lbldd.Text = ""
        Me.lbldd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbldd.Visible = False
        '
        'Label138
        '
        Me.Label138.Location = New System.Drawing.Point(400, 556)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(90, 25)
        Me.Label138.TabIndex = 39
        Me.Label138.Text = "Importación"
        Me.Label138.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnimport
        '
        Me.btnimport.Enabled = False
        Me.btnimport.Location = New System.Drawing.Point(494, 554)
        Me.btnimport.Name = "btnimport"
        Me.btnimport.Size = New System.Drawing.Size(228, 29)
        Me.btnimport.TabIndex = 40
        Me.btnimport.Text = "Datos de Importación"
        Me.btnimport.UseVisualStyleBackColor = True
        '
        'grpshow1
        '
        Me.grpshow1.Controls.Add(Me.GroupBox4)
        Me.grpshow1.Controls.Add(Me.GroupBox5)
        Me.grpshow1.Controls.Add(Me.GroupBox17)
        Me.grpshow1.Controls.Add(Me.GroupBox3)
        Me.grpshow1.Controls.Add(Me.Label112)
        Me.grpshow1.Controls.Add(Me.lblgt1)
        Me.grpshow1.Controls.Add(Me.Label116)
        Me.grpshow1.Controls.Add(Me.Label81)
        Me.grpshow1.Controls.Add(Me.Label121)
        Me.grpshow1.Controls.Add(Me.Label120)
        Me.grpshow1.Controls.Add(Me.Label119)
        Me.grpshow1.Controls.Add(Me.Label118)
        Me.grpshow1.Controls.Add(Me.Button12)
        Me.grpshow1.Location = New System.Drawing.Point(3, 590)
        Me.grpshow1.Name = "grpshow1"
        Me.grpshow1.Size = New System.Drawing.Size(700, 604)
        Me.grpshow1.TabIndex = 41
        Me.grpshow1.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label101)
        Me.GroupBox4.Controls.Add(Me.txtprovee2)
        Me.GroupBox4.Controls.Add(Me.Button11)
        Me.GroupBox4.Controls.Add(Me.lblid2)
        Me.GroupBox4.Controls.Add(Me.Label105)
        Me.GroupBox4.Controls.Add(Me.Label91)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(688, 53)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Proveedor del Exterior"
        '
        'Label101
        '
        Me.Label101.Location = New System.Drawing.Point(6, 20)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(80, 25)
        Me.Label101.TabIndex = 0
        Me.Label101.Text = "Proveedor"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtprovee2
        '
        Me.txtprovee2.Location = New System.Drawing.Point(92, 20)
        Me.txtprovee2.Name = "txtprovee2"
        Me.txtprovee2.Size = New System.Drawing.Size(290, 25)
        Me.txtprovee2.TabIndex = 1
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(388, 20)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(30, 27)
        Me.Button11.TabIndex = 2
        Me.Button11.Text = "..."
        Me.Button11.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.Button11, "Buscar proveedor del exterior")
        '
        'lblid2
        '
        Me.lblid2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblid2.Location = New System.Drawing.Point(424, 20)
        Me.lblid2.Name = "lblid2"
        Me.lblid2.Size = New System.Drawing.Size(50, 25)
        Me.lblid2.TabIndex = 3
        Me.lblid2.Text = "0"
        Me.lblid2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label105
        '
        Me.Label105.Location = New System.Drawing.Point(480, 20)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(110, 25)
        Me.Label105.TabIndex = 4
        Me.Label105.Text = "Tasa de cambio"
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label91
        '
        Me.Label91.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label91.Location = New System.Drawing.Point(596, 20)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(80, 25)
        Me.Label91.TabIndex = 5
        Me.Label91.Text = "0"
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label107)
        Me.GroupBox5.Controls.Add(Me.txtfobi)
        Me.GroupBox5.Controls.Add(Me.Label83)
        Me.GroupBox5.Controls.Add(Me.txtfletei)
        Me.GroupBox5.Controls.Add(Me.Label108)
        Me.GroupBox5.Controls.Add(Me.txtseguroi)
        Me.GroupBox5.Controls.Add(Me.Label82)
        Me.GroupBox5.Controls.Add(Me.txtajusti)
        Me.GroupBox5.Controls.Add(Me.Label104)
        Me.GroupBox5.Controls.Add(Me.txtotri)
        Me.GroupBox5.Controls.Add(Me.CheckBox4)
        Me.GroupBox5.Controls.Add(Me.Label109)
        Me.GroupBox5.Controls.Add(Me.txtvcifi)
        Me.GroupBox5.Controls.Add(Me.Label115)
        Me.GroupBox5.Controls.Add(Me.Label84)
        Me.GroupBox5.Location = New System.Drawing.Point(3, 62)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(580, 113)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Valores del Documento de Importación"
        '
        'Label107
        '
        Me.Label107.Location = New System.Drawing.Point(6, 20)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(90, 25)
        Me.Label107.TabIndex = 0
        Me.Label107.Text = "Valor FOB"
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtfobi
        '
        Me.txtfobi.Location = New System.Drawing.Point(102, 20)
        Me.txtfobi.Name = "txtfobi"
        Me.txtfobi.Size = New System.Drawing.Size(100, 25)
        Me.txtfobi.TabIndex = 1
        Me.txtfobi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label83
        '
        Me.Label83.Location = New System.Drawing.Point(208, 20)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(70, 25)
        Me.Label83.TabIndex = 2
        Me.Label83.Text = "Flete"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtfletei
        '
        Me.txtfletei.Location = New System.Drawing.Point(284, 20)
        Me.txtfletei.Name = "txtfletei"
        Me.txtfletei.Size = New System.Drawing.Size(100, 25)
        Me.txtfletei.TabIndex = 3
        Me.txtfletei.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label108
        '
        Me.Label108.Location = New System.Drawing.Point(390, 20)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(70, 25)
        Me.Label108.TabIndex = 4
        Me.Label108.Text = "Seguro"
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtseguroi
        '
        Me.txtseguroi.Location = New System.Drawing.Point(466, 20)
        Me.txtseguroi.Name = "txtseguroi"
        Me.txtseguroi.Size = New System.Drawing.Size(100, 25)
        Me.txtseguroi.TabIndex = 5
        Me.txtseguroi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label82
        '
        Me.Label82.Location = New System.Drawing.Point(6, 51)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(90, 25)
        Me.Label82.TabIndex = 6
        Me.Label82.Text = "Ajustes"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtajusti
        '
        Me.txtajusti.Location = New System.Drawing.Point(102, 51)
        Me.txtajusti.Name = "txtajusti"
        Me.txtajusti.Size = New System.Drawing.Size(100, 25)
        Me.txtajusti.TabIndex = 7
        Me.txtajusti.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label104
        '
        Me.Label104.Location = New System.Drawing.Point(208, 51)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(70, 25)
        Me.Label104.TabIndex = 8
        Me.Label104.Text = "Otros"
        Me.Label104.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtotri
        '
        Me.txtotri.Location = New System.Drawing.Point(284, 51)
        Me.txtotri.Name = "txtotri"
        Me.txtotri.Size = New System.Drawing.Size(100, 25)
        Me.txtotri.TabIndex = 9
        Me.txtotri.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Checked = True
        Me.CheckBox4.Location = New System.Drawing.Point(390, 51)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(178, 25)
        Me.CheckBox4.TabIndex = 10
        Me.CheckBox4.Text = "Calcular Valor CIF"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'Label109
        '
        Me.Label109.Location = New System.Drawing.Point(6, 82)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(90, 25)
        Me.Label109.TabIndex = 11
        Me.Label109.Text = "Valor CIF"
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtvcifi
        '
        Me.txtvcifi.Location = New System.Drawing.Point(102, 82)
        Me.txtvcifi.Name = "txtvcifi"
        Me.txtvcifi.Size = New System.Drawing.Size(100, 25)
        Me.txtvcifi.TabIndex = 12
        Me.txtvcifi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label115
        '
        Me.Label115.Location = New System.Drawing.Point(208, 82)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(70, 25)
        Me.Label115.TabIndex = 13
        Me.Label115.Text = "Moneda"
        Me.Label115.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label84
        '
        Me.Label84.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label84.Location = New System.Drawing.Point(284, 82)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(100, 25)
        Me.Label84.TabIndex = 14
        Me.Label84.Text = ""
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.Label103)
        Me.GroupBox17.Controls.Add(Me.txtderi)
        Me.GroupBox17.Controls.Add(Me.Label106)
        Me.GroupBox17.Controls.Add(Me.txtnaci)
        Me.GroupBox17.Controls.Add(Me.Label110)
        Me.GroupBox17.Controls.Add(Me.txtajus2i)
        Me.GroupBox17.Controls.Add(Me.lblivaimporta)
        Me.GroupBox17.Controls.Add(Me.txtivadeimp)
        Me.GroupBox17.Controls.Add(Me.lblbaseimporta)
        Me.GroupBox17.Controls.Add(Me.lbltotalgravemnes)
        Me.GroupBox17.Location = New System.Drawing.Point(3, 181)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(618, 113)
        Me.GroupBox17.TabIndex = 2
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Gravámenes"
        '
        'Label103
        '
        Me.Label103.Location = New System.Drawing.Point(6, 20)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(90, 25)
        Me.Label103.TabIndex = 0
        Me.Label103.Text = "Derechos"
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtderi
        '
        Me.txtderi.Location = New System.Drawing.Point(102, 20)
        Me.txtderi.Name = "txtderi"
        Me.txtderi.Size = New System.Drawing.Size(100, 25)
        Me.txtderi.TabIndex = 1
        Me.txtderi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label106
        '
        Me.Label106.Location = New System.Drawing.Point(208, 20)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(120, 25)
        Me.Label106.TabIndex = 2
        Me.Label106.Text = "Nacionalización"
        Me.Label106.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtnaci
        '
        Me.txtnaci.Location = New System.Drawing.Point(334, 20)
        Me.txtnaci.Name = "txtnaci"
        Me.txtnaci.Size = New System.Drawing.Size(100, 25)
        Me.txtnaci.TabIndex = 3
        Me.txtnaci.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label110
        '
        Me.Label110.Location = New System.Drawing.Point(440, 20)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(60, 25)
        Me.Label110.TabIndex = 4
        Me.Label110.Text = "Otros"
        Me.Label110.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtajus2i
        '
        Me.txtajus2i.Location = New System.Drawing.Point(506, 20)
        Me.txtajus2i.Name = "txtajus2i"
        Me.txtajus2i.Size = New System.Drawing.Size(100, 25)
        Me.txtajus2i.TabIndex = 5
        Me.txtajus2i.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblivaimporta
        '
        Me.lblivaimporta.Location = New System.Drawing.Point(6, 51)
        Me.lblivaimporta.Name = "lblivaimporta"
        Me.lblivaimporta.Size = New System.Drawing.Size(90, 25)
        Me.lblivaimporta.TabIndex = 6
        Me.lblivaimporta.Text = ""
        Me.lblivaimporta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtivadeimp
        '
        Me.txtivadeimp.Location = New System.Drawing.Point(102, 51)
        Me.txtivadeimp.Name = "txtivadeimp"
        Me.txtivadeimp.Size = New System.Drawing.Size(100, 25)
        Me.txtivadeimp.TabIndex = 7
        Me.txtivadeimp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblbaseimporta
        '
        Me.lblbaseimporta.Location = New System.Drawing.Point(208, 51)
        Me.lblbaseimporta.Name = "lblbaseimporta"
        Me.lblbaseimporta.Size = New System.Drawing.Size(300, 25)
        Me.lblbaseimporta.TabIndex = 8
        Me.lblbaseimporta.Text = ""
        Me.lblbaseimporta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbltotalgravemnes
        '
        Me.lbltotalgravemnes.Location = New System.Drawing.Point(6, 82)
        Me.lbltotalgravemnes.Name = "lbltotalgravemnes"
        Me.lbltotalgravemnes.Size = New System.Drawing.Size(500, 25)
        Me.lbltotalgravemnes.TabIndex = 9
        Me.lbltotalgravemnes.Text = ""
        Me.lbltotalgravemnes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label117)
        Me.GroupBox3.Controls.Add(Me.TextBox4)
        Me.GroupBox3.Controls.Add(Me.Label102)
        Me.GroupBox3.Controls.Add(Me.lblivaimporta2)
        Me.GroupBox3.Controls.Add(Me.TextBox5)
        Me.GroupBox3.Controls.Add(Me.Label111)
        Me.GroupBox3.Controls.Add(Me.lblutotal)
        Me.GroupBox3.Controls.Add(Me.Label113)
        Me.GroupBox3.Controls.Add(Me.txtotr1)
        Me.GroupBox3.Controls.Add(Me.Label114)
        Me.GroupBox3.Controls.Add(Me.txtotr2)
        Me.GroupBox3.Controls.Add(Me.Label94)
        Me.GroupBox3.Controls.Add(Me.lblanother)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 300)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(542, 144)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Servicios y Gastos Nacionales"
        '
        'Label117
        '
        Me.Label117.Location = New System.Drawing.Point(6, 20)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(130, 25)
        Me.Label117.TabIndex = 0
        Me.Label117.Text = "Servicio / Gasto"
        Me.Label117.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(142, 20)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(100, 25)
        Me.TextBox4.TabIndex = 1
        Me.TextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label102
        '
        Me.Label102.Location = New System.Drawing.Point(248, 20)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(90, 25)
        Me.Label102.TabIndex = 2
        Me.Label102.Text = ""
        Me.Label102.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblivaimporta2
        '
        Me.lblivaimporta2.Location = New System.Drawing.Point(344, 20)
        Me.lblivaimporta2.Name = "lblivaimporta2"
        Me.lblivaimporta2.Size = New System.Drawing.Size(80, 25)
        Me.lblivaimporta2.TabIndex = 3
        Me.lblivaimporta2.Text = ""
        Me.lblivaimporta2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(430, 20)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(100, 25)
        Me.TextBox5.TabIndex = 4
        Me.TextBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label111
        '
        Me.Label111.Location = New System.Drawing.Point(6, 51)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(234, 25)
        Me.Label111.TabIndex = 5
        Me.Label111.Text = ""
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblutotal
        '
        Me.lblutotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblutotal.Location = New System.Drawing.Point(246, 51)
        Me.lblutotal.Name = "lblutotal"
        Me.lblutotal.Size = New System.Drawing.Size(100, 25)
        Me.lblutotal.TabIndex = 6
        Me.lblutotal.Text = "0"
        Me.lblutotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label113
        '
        Me.Label113.Location = New System.Drawing.Point(6, 82)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(130, 25)
        Me.Label113.TabIndex = 7
        Me.Label113.Text = "Otro servicio 1"
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtotr1
        '
        Me.txtotr1.Location = New System.Drawing.Point(142, 82)
        Me.txtotr1.Name = "txtotr1"
        Me.txtotr1.Size = New System.Drawing.Size(100, 25)
        Me.txtotr1.TabIndex = 8
        Me.txtotr1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label114
        '
        Me.Label114.Location = New System.Drawing.Point(248, 82)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(130, 25)
        Me.Label114.TabIndex = 9
        Me.Label114.Text = "Otro servicio 2"
        Me.Label114.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtotr2
        '
        Me.txtotr2.Location = New System.Drawing.Point(384, 82)
        Me.txtotr2.Name = "txtotr2"
        Me.txtotr2.Size = New System.Drawing.Size(100, 25)
        Me.txtotr2.TabIndex = 10
        Me.txtotr2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label94
        '
        Me.Label94.Location = New System.Drawing.Point(6, 113)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(234, 25)
        Me.Label94.TabIndex = 11
        Me.Label94.Text = ""
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblanother
        '
        Me.lblanother.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblanother.Location = New System.Drawing.Point(246, 113)
        Me.lblanother.Name = "lblanother"
        Me.lblanother.Size = New System.Drawing.Size(100, 25)
        Me.lblanother.TabIndex = 12
        Me.lblanother.Text = "0"
        Me.lblanother.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label112
        '
        Me.Label112.Location = New System.Drawing.Point(3, 450)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(300, 25)
        Me.Label112.TabIndex = 4
        Me.Label112.Text = ""
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblgt1
        '
        Me.lblgt1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblgt1.Location = New System.Drawing.Point(309, 450)
        Me.lblgt1.Name = "lblgt1"
        Me.lblgt1.Size = New System.Drawing.Size(110, 25)
        Me.lblgt1.TabIndex = 5
        Me.lblgt1.Text = "0"
        Me.lblgt1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label116
        '
        Me.Label116.Location = New System.Drawing.Point(3, 481)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(300, 25)
        Me.Label116.TabIndex = 6
        Me.Label116.Text = ""
        Me.Label116.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label81
        '
        Me.Label81.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label81.Location = New System.Drawing.Point(309, 481)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(110, 25)
        Me.Label81.TabIndex = 7
        Me.Label81.Text = "0"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label121
        '
        Me.Label121.Location = New System.Drawing.Point(3, 512)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(300, 25)
        Me.Label121.TabIndex = 8
        Me.Label121.Text = "Total Otros Servicios y Gastos"
        Me.Label121.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label120
        '
        Me.Label120.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label120.Location = New System.Drawing.Point(309, 512)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(110, 25)
        Me.Label120.TabIndex = 9
        Me.Label120.Text = "0"
        Me.Label120.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label119
        '
        Me.Label119.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label119.Location = New System.Drawing.Point(3, 543)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(300, 25)
        Me.Label119.TabIndex = 10
        Me.Label119.Text = ""
        Me.Label119.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label118
        '
        Me.Label118.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label118.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label118.Location = New System.Drawing.Point(309, 543)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(110, 25)
        Me.Label118.TabIndex = 11
        Me.Label118.Text = "0"
        Me.Label118.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button12
        '
        Me.Button12.Image = Global.JalvaFen.My.Resources.Resources.accept
        Me.Button12.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button12.Location = New System.Drawing.Point(3, 574)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(110, 27)
        Me.Button12.TabIndex = 12
        Me.Button12.Text = "Aceptar"
        Me.Button12.UseVisualStyleBackColor = True
        Me.tlnueva.Text = "Nueva"
        Me.tlkill.Text = "Eliminar"
        Me.ToolStripButton1.Text = "Ayuda"
        Me.ToolStripButton3.Text = "Imprimir"
        Me.ToolStripButton5.Text = "Exportar"
        Me.Label14.AutoSize = True
        Me.Label74.AutoSize = True
    End Sub

End Class
