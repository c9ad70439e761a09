Partial Class setup
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(setup))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label153 = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.txtotrose = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txttelefonoe = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtdireccione = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtrifempresa = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtnameenpresa = New System.Windows.Forms.TextBox()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.lblbasever = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.txtotrfiscal = New System.Windows.Forms.TextBox()
        Me.txtinfact = New System.Windows.Forms.TextBox()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.txtmensaje3 = New System.Windows.Forms.TextBox()
        Me.Label129 = New System.Windows.Forms.Label()
        Me.txtmensaje2 = New System.Windows.Forms.TextBox()
        Me.txtmensaje1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.lblbasic = New System.Windows.Forms.Label()
        Me.chkDelivServ = New System.Windows.Forms.CheckBox()
        Me.Label152 = New System.Windows.Forms.Label()
        Me.chkcmdfactura = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label145 = New System.Windows.Forms.Label()
        Me.Label144 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.chkdep = New System.Windows.Forms.CheckBox()
        Me.chkBarrasServ = New System.Windows.Forms.CheckBox()
        Me.chkmesasSer = New System.Windows.Forms.CheckBox()
        Me.nuservicios = New System.Windows.Forms.NumericUpDown()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.chkpermiter = New System.Windows.Forms.CheckBox()
        Me.nudescuento = New System.Windows.Forms.NumericUpDown()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.chkoblibames = New System.Windows.Forms.CheckBox()
        Me.chkimprimealfinal = New System.Windows.Forms.CheckBox()
        Me.chkexigevende = New System.Windows.Forms.CheckBox()
        Me.pboxlogo = New System.Windows.Forms.PictureBox()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.gmesas = New System.Windows.Forms.GroupBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label149 = New System.Windows.Forms.Label()
        Me.Label150 = New System.Windows.Forms.Label()
        Me.nualtolineamesas = New System.Windows.Forms.NumericUpDown()
        Me.Label151 = New System.Windows.Forms.Label()
        Me.nucolmesas = New System.Windows.Forms.NumericUpDown()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.gtablasup = New System.Windows.Forms.GroupBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.nuanchoespacio = New System.Windows.Forms.NumericUpDown()
        Me.Label143 = New System.Windows.Forms.Label()
        Me.Label139 = New System.Windows.Forms.Label()
        Me.Label140 = New System.Windows.Forms.Label()
        Me.numaxlinetableb = New System.Windows.Forms.NumericUpDown()
        Me.Label141 = New System.Windows.Forms.Label()
        Me.nulinetableb = New System.Windows.Forms.NumericUpDown()
        Me.Label142 = New System.Windows.Forms.Label()
        Me.nucoltableb = New System.Windows.Forms.NumericUpDown()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.gtablaleft = New System.Windows.Forms.GroupBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.Label137 = New System.Windows.Forms.Label()
        Me.Label136 = New System.Windows.Forms.Label()
        Me.numaxlinetable = New System.Windows.Forms.NumericUpDown()
        Me.Label135 = New System.Windows.Forms.Label()
        Me.nulinetable = New System.Windows.Forms.NumericUpDown()
        Me.Label134 = New System.Windows.Forms.Label()
        Me.nucoltable = New System.Windows.Forms.NumericUpDown()
        Me.nubarras = New System.Windows.Forms.NumericUpDown()
        Me.nudelivery = New System.Windows.Forms.NumericUpDown()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.numesas = New System.Windows.Forms.NumericUpDown()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.txttiquetepos = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtempty3 = New System.Windows.Forms.TextBox()
        Me.txtempty2 = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtempty1 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label175 = New System.Windows.Forms.Label()
        Me.Label183 = New System.Windows.Forms.Label()
        Me.Label184 = New System.Windows.Forms.Label()
        Me.Label185 = New System.Windows.Forms.Label()
        Me.Label187 = New System.Windows.Forms.Label()
        Me.Label188 = New System.Windows.Forms.Label()
        Me.Label189 = New System.Windows.Forms.Label()
        Me.Label190 = New System.Windows.Forms.Label()
        Me.btncancel = New System.Windows.Forms.LinkLabel()
        Me.butsavec = New System.Windows.Forms.LinkLabel()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.txtpedidos = New System.Windows.Forms.TextBox()
        Me.txtboletas = New System.Windows.Forms.TextBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.txtcomandas = New System.Windows.Forms.TextBox()
        Me.txtordencompra = New System.Windows.Forms.TextBox()
        Me.txtajustafn = New System.Windows.Forms.TextBox()
        Me.txttrasfn = New System.Windows.Forms.TextBox()
        Me.txtpresIfn = New System.Windows.Forms.TextBox()
        Me.txtpresfn = New System.Windows.Forms.TextBox()
        Me.txtrecibointerno = New System.Windows.Forms.TextBox()
        Me.txtnumcompras = New System.Windows.Forms.TextBox()
        Me.txtordenfn = New System.Windows.Forms.TextBox()
        Me.txtdebfn = New System.Windows.Forms.TextBox()
        Me.txtnotafn = New System.Windows.Forms.TextBox()
        Me.txtfacn = New System.Windows.Forms.TextBox()
        Me.TabPageTax = New System.Windows.Forms.TabPage()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.lblidcontribuye = New System.Windows.Forms.Label()
        Me.lblotrimp = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.Label127 = New System.Windows.Forms.Label()
        Me.lbltaxname = New System.Windows.Forms.Label()
        Me.lblmonesimbol1 = New System.Windows.Forms.Label()
        Me.lblelifisc = New System.Windows.Forms.Label()
        Me.lblidcountry = New System.Windows.Forms.Label()
        Me.Label182 = New System.Windows.Forms.Label()
        Me.lblformatoseimp = New System.Windows.Forms.Label()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.rbt2 = New System.Windows.Forms.RadioButton()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.rbt1 = New System.Windows.Forms.RadioButton()
        Me.chkpermiteotra = New System.Windows.Forms.CheckBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.txtmireten = New System.Windows.Forms.TextBox()
        Me.cmbmoneda3 = New System.Windows.Forms.ComboBox()
        Me.cmbmoneda2 = New System.Windows.Forms.ComboBox()
        Me.txtvalormoneda3 = New System.Windows.Forms.TextBox()
        Me.txtvalormoneda2 = New System.Windows.Forms.TextBox()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.cmbcountry = New System.Windows.Forms.ComboBox()
        Me.txtiva3 = New System.Windows.Forms.TextBox()
        Me.txtiva2 = New System.Windows.Forms.TextBox()
        Me.txtiva4 = New System.Windows.Forms.TextBox()
        Me.cmbmoneda = New System.Windows.Forms.ComboBox()
        Me.Nutotales = New System.Windows.Forms.NumericUpDown()
        Me.Nudecimales = New System.Windows.Forms.NumericUpDown()
        Me.txtiva1 = New System.Windows.Forms.TextBox()
        Me.cmbuseriva = New System.Windows.Forms.ComboBox()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.chkcupones = New System.Windows.Forms.CheckBox()
        Me.chkagrup = New System.Windows.Forms.CheckBox()
        Me.Label146 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.chkpreciossiniva = New System.Windows.Forms.CheckBox()
        Me.chkrefeshow = New System.Windows.Forms.CheckBox()
        Me.chkmenos = New System.Windows.Forms.CheckBox()
        Me.chkpvp2 = New System.Windows.Forms.CheckBox()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.lblinternet1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtfrom = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkssl = New System.Windows.Forms.CheckBox()
        Me.txtstmp = New System.Windows.Forms.TextBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.txthostpassword = New System.Windows.Forms.TextBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.txthostuser = New System.Windows.Forms.TextBox()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.txtmailport = New System.Windows.Forms.TextBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.txtrecip = New System.Windows.Forms.TextBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.chkenviainicio = New System.Windows.Forms.CheckBox()
        Me.chkenviafinal = New System.Windows.Forms.CheckBox()
        Me.chkenviar = New System.Windows.Forms.CheckBox()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.chkprecierre = New System.Windows.Forms.CheckBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label148 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label147 = New System.Windows.Forms.Label()
        Me.chkservicios = New System.Windows.Forms.CheckBox()
        Me.chkenddays = New System.Windows.Forms.CheckBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.rb4copy = New System.Windows.Forms.CheckBox()
        Me.rb3copy = New System.Windows.Forms.CheckBox()
        Me.rb2copy = New System.Windows.Forms.CheckBox()
        Me.rb1copy = New System.Windows.Forms.CheckBox()
        Me.lblnameU = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.lblmodifi = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Chkdevolver = New System.Windows.Forms.CheckBox()
        Me.chkdescuentos = New System.Windows.Forms.CheckBox()
        Me.chkbox = New System.Windows.Forms.CheckBox()
        Me.chkexigemoverpto = New System.Windows.Forms.CheckBox()
        Me.TabPage15 = New System.Windows.Forms.TabPage()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label181 = New System.Windows.Forms.Label()
        Me.chkvpos = New System.Windows.Forms.CheckBox()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.chksucur = New System.Windows.Forms.CheckBox()
        Me.Label166 = New System.Windows.Forms.Label()
        Me.Label168 = New System.Windows.Forms.Label()
        Me.GrpBaluno = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.g10 = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.nhasta = New System.Windows.Forms.NumericUpDown()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.cHasta = New System.Windows.Forms.NumericUpDown()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.ndesde = New System.Windows.Forms.NumericUpDown()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.cdesde = New System.Windows.Forms.NumericUpDown()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.chkpesoint = New System.Windows.Forms.CheckBox()
        Me.G5 = New System.Windows.Forms.GroupBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.chkslip = New System.Windows.Forms.CheckBox()
        Me.G2 = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cmbmodelo = New System.Windows.Forms.ComboBox()
        Me.Label176 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Chkbalanzaok = New System.Windows.Forms.CheckBox()
        Me.txtpuertobalanza = New System.Windows.Forms.TextBox()
        Me.G4 = New System.Windows.Forms.GroupBox()
        Me.Label177 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Txtpuertoprinter = New System.Windows.Forms.TextBox()
        Me.G3 = New System.Windows.Forms.GroupBox()
        Me.Label178 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.chkdisplay = New System.Windows.Forms.CheckBox()
        Me.txtpuertodisplay = New System.Windows.Forms.TextBox()
        Me.G1 = New System.Windows.Forms.GroupBox()
        Me.Label179 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.chkgav = New System.Windows.Forms.CheckBox()
        Me.txtpuertogaveta = New System.Windows.Forms.TextBox()
        Me.Label138 = New System.Windows.Forms.Label()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtarea = New System.Windows.Forms.TextBox()
        Me.Chkeste3 = New System.Windows.Forms.CheckBox()
        Me.chkcardaccess = New System.Windows.Forms.CheckBox()
        Me.Chkeste2 = New System.Windows.Forms.CheckBox()
        Me.chkingresoinvent = New System.Windows.Forms.CheckBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label164 = New System.Windows.Forms.Label()
        Me.g11 = New System.Windows.Forms.TabControl()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Label156 = New System.Windows.Forms.Label()
        Me.chkotros = New System.Windows.Forms.CheckBox()
        Me.cmbremotafact = New System.Windows.Forms.ComboBox()
        Me.Label157 = New System.Windows.Forms.Label()
        Me.Label155 = New System.Windows.Forms.Label()
        Me.txtimpreRemota = New System.Windows.Forms.TextBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Label154 = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.nucopiafact = New System.Windows.Forms.NumericUpDown()
        Me.txtimpresorafact = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cmfacturaaqui = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkexigectrl = New System.Windows.Forms.CheckBox()
        Me.TabPage12 = New System.Windows.Forms.TabPage()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Label160 = New System.Windows.Forms.Label()
        Me.cmbrecip = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Txtprefactura = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Label158 = New System.Windows.Forms.Label()
        Me.imprePresupuesto = New System.Windows.Forms.TextBox()
        Me.Label159 = New System.Windows.Forms.Label()
        Me.cmbpresu = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TabPage13 = New System.Windows.Forms.TabPage()
        Me.lblmodprinter = New System.Windows.Forms.Label()
        Me.Label163 = New System.Windows.Forms.Label()
        Me.Label162 = New System.Windows.Forms.Label()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.Label161 = New System.Windows.Forms.Label()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.cmbtipoCMD = New System.Windows.Forms.ComboBox()
        Me.txtimpresorE = New System.Windows.Forms.TextBox()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.chkcomanda = New System.Windows.Forms.CheckBox()
        Me.txtimpresorD = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.txtimpresorA = New System.Windows.Forms.TextBox()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.txtimpresorB = New System.Windows.Forms.TextBox()
        Me.txtimpresorC = New System.Windows.Forms.TextBox()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.btntest = New System.Windows.Forms.Button()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.PRT1 = New System.Windows.Forms.PrintDialog()
        Me.opl1 = New System.Windows.Forms.OpenFileDialog()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage16 = New System.Windows.Forms.TabPage()
        Me.TabPage24 = New System.Windows.Forms.TabPage()
        Me.TabControl4 = New System.Windows.Forms.TabControl()
        Me.TabPage25 = New System.Windows.Forms.TabPage()
        Me.btnsetvpos = New System.Windows.Forms.Button()
        Me.Label304 = New System.Windows.Forms.Label()
        Me.Label180 = New System.Windows.Forms.Label()
        Me.chkbloqaqui = New System.Windows.Forms.CheckBox()
        Me.chkfacturaraqui = New System.Windows.Forms.CheckBox()
        Me.chkstartday = New System.Windows.Forms.CheckBox()
        Me.Label298 = New System.Windows.Forms.Label()
        Me.Label299 = New System.Windows.Forms.Label()
        Me.cmbmercanht = New System.Windows.Forms.ComboBox()
        Me.chknomasclave = New System.Windows.Forms.CheckBox()
        Me.Label300 = New System.Windows.Forms.Label()
        Me.chkvacio3 = New System.Windows.Forms.CheckBox()
        Me.Label305 = New System.Windows.Forms.Label()
        Me.chkeste1 = New System.Windows.Forms.CheckBox()
        Me.TabPage30 = New System.Windows.Forms.TabPage()
        Me.Label332 = New System.Windows.Forms.Label()
        Me.TabPage14 = New System.Windows.Forms.TabPage()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.Label133 = New System.Windows.Forms.Label()
        Me.Label165 = New System.Windows.Forms.Label()
        Me.Label167 = New System.Windows.Forms.Label()
        Me.Label169 = New System.Windows.Forms.Label()
        Me.Label170 = New System.Windows.Forms.Label()
        Me.Label171 = New System.Windows.Forms.Label()
        Me.chpc12 = New System.Windows.Forms.CheckBox()
        Me.chpc11 = New System.Windows.Forms.CheckBox()
        Me.chpc10 = New System.Windows.Forms.CheckBox()
        Me.chpc9 = New System.Windows.Forms.CheckBox()
        Me.chpc8 = New System.Windows.Forms.CheckBox()
        Me.chpc7 = New System.Windows.Forms.CheckBox()
        Me.chpc6 = New System.Windows.Forms.CheckBox()
        Me.chpc5 = New System.Windows.Forms.CheckBox()
        Me.chpc4 = New System.Windows.Forms.CheckBox()
        Me.chpc3 = New System.Windows.Forms.CheckBox()
        Me.chpc2 = New System.Windows.Forms.CheckBox()
        Me.chpc1 = New System.Windows.Forms.CheckBox()
        Me.chp12 = New System.Windows.Forms.CheckBox()
        Me.chp11 = New System.Windows.Forms.CheckBox()
        Me.chp10 = New System.Windows.Forms.CheckBox()
        Me.chp9 = New System.Windows.Forms.CheckBox()
        Me.chp8 = New System.Windows.Forms.CheckBox()
        Me.chp7 = New System.Windows.Forms.CheckBox()
        Me.chp6 = New System.Windows.Forms.CheckBox()
        Me.chp5 = New System.Windows.Forms.CheckBox()
        Me.chkretiroefectivo = New System.Windows.Forms.CheckBox()
        Me.chp3 = New System.Windows.Forms.CheckBox()
        Me.chp2 = New System.Windows.Forms.CheckBox()
        Me.Label172 = New System.Windows.Forms.Label()
        Me.lblpdatal = New System.Windows.Forms.Label()
        Me.chp1 = New System.Windows.Forms.CheckBox()
        Me.lblcodatal = New System.Windows.Forms.Label()
        Me.Label173 = New System.Windows.Forms.Label()
        Me.Label174 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tlmodif = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlsave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlexit = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.nuservicios, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudescuento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pboxlogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        Me.gmesas.SuspendLayout()
        CType(Me.nualtolineamesas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nucolmesas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gtablasup.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nuanchoespacio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numaxlinetableb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nulinetableb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nucoltableb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gtablaleft.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numaxlinetable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nulinetable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nucoltable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nubarras, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudelivery, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numesas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.TabPageTax.SuspendLayout()
        CType(Me.Nutotales, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nudecimales, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage15.SuspendLayout()
        Me.GrpBaluno.SuspendLayout()
        Me.g10.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nhasta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cHasta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ndesde, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cdesde, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.G5.SuspendLayout()
        Me.G2.SuspendLayout()
        Me.G4.SuspendLayout()
        Me.G3.SuspendLayout()
        Me.G1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.g11.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        CType(Me.nucopiafact, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage12.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage13.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage16.SuspendLayout()
        Me.TabPage24.SuspendLayout()
        Me.TabControl4.SuspendLayout()
        Me.TabPage25.SuspendLayout()
        Me.TabPage30.SuspendLayout()
        Me.TabPage14.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPageTax)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage15)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(3, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(744, 384)
        Me.TabControl1.TabIndex = 49
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.Label153)
        Me.TabPage1.Controls.Add(Me.Label93)
        Me.TabPage1.Controls.Add(Me.PictureBox2)
        Me.TabPage1.Controls.Add(Me.txtotrose)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.txttelefonoe)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.txtdireccione)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.txtrifempresa)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.txtnameenpresa)
        Me.TabPage1.Controls.Add(Me.Label109)
        Me.TabPage1.Controls.Add(Me.lblbasever)
        Me.TabPage1.Controls.Add(Me.Label71)
        Me.TabPage1.Controls.Add(Me.Label72)
        Me.TabPage1.Controls.Add(Me.Label69)
        Me.TabPage1.Controls.Add(Me.Label67)
        Me.TabPage1.Controls.Add(Me.Label66)
        Me.TabPage1.Controls.Add(Me.Label59)
        Me.TabPage1.Controls.Add(Me.txtotrfiscal)
        Me.TabPage1.Controls.Add(Me.txtinfact)
        Me.TabPage1.Controls.Add(Me.Label105)
        Me.TabPage1.Controls.Add(Me.Label106)
        Me.TabPage1.Controls.Add(Me.txtmensaje3)
        Me.TabPage1.Controls.Add(Me.Label129)
        Me.TabPage1.Controls.Add(Me.txtmensaje2)
        Me.TabPage1.Controls.Add(Me.txtmensaje1)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(736, 356)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "General"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(19, 264)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(160, 22)
        Me.Label17.TabIndex = 389
        Me.Label17.Text = "En Documentos Fiscales"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Gray
        Me.Label15.Location = New System.Drawing.Point(34, 163)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(145, 17)
        Me.Label15.TabIndex = 388
        Me.Label15.Text = "Información Adicional"
        '
        'Label153
        '
        Me.Label153.AutoSize = True
        Me.Label153.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label153.ForeColor = System.Drawing.Color.Firebrick
        Me.Label153.Location = New System.Drawing.Point(639, 270)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(71, 13)
        Me.Label153.TabIndex = 387
        Me.Label153.Text = "Max 100 Car."
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.ForeColor = System.Drawing.Color.Firebrick
        Me.Label93.Location = New System.Drawing.Point(626, 166)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(70, 13)
        Me.Label93.TabIndex = 385
        Me.Label93.Text = "Max 255 Car."
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox2.Location = New System.Drawing.Point(592, 31)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(130, 101)
        Me.PictureBox2.TabIndex = 384
        Me.PictureBox2.TabStop = False
        '
        'txtotrose
        '
        Me.txtotrose.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtotrose.Location = New System.Drawing.Point(185, 131)
        Me.txtotrose.MaxLength = 100
        Me.txtotrose.Name = "txtotrose"
        Me.txtotrose.ReadOnly = True
        Me.txtotrose.Size = New System.Drawing.Size(405, 25)
        Me.txtotrose.TabIndex = 383
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(11, 133)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(168, 18)
        Me.Label5.TabIndex = 382
        Me.Label5.Text = "Otros"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txttelefonoe
        '
        Me.txttelefonoe.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttelefonoe.Location = New System.Drawing.Point(185, 105)
        Me.txttelefonoe.MaxLength = 60
        Me.txttelefonoe.Name = "txttelefonoe"
        Me.txttelefonoe.ReadOnly = True
        Me.txttelefonoe.Size = New System.Drawing.Size(405, 25)
        Me.txttelefonoe.TabIndex = 381
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(11, 107)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(168, 18)
        Me.Label4.TabIndex = 380
        Me.Label4.Text = "Teléfono"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdireccione
        '
        Me.txtdireccione.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdireccione.Location = New System.Drawing.Point(185, 79)
        Me.txtdireccione.MaxLength = 200
        Me.txtdireccione.Name = "txtdireccione"
        Me.txtdireccione.ReadOnly = True
        Me.txtdireccione.Size = New System.Drawing.Size(405, 25)
        Me.txtdireccione.TabIndex = 379
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(11, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(168, 18)
        Me.Label3.TabIndex = 378
        Me.Label3.Text = "Dirección"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtrifempresa
        '
        Me.txtrifempresa.BackColor = System.Drawing.SystemColors.Control
        Me.txtrifempresa.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtrifempresa.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtrifempresa.Location = New System.Drawing.Point(185, 53)
        Me.txtrifempresa.MaxLength = 22
        Me.txtrifempresa.Name = "txtrifempresa"
        Me.txtrifempresa.Size = New System.Drawing.Size(170, 25)
        Me.txtrifempresa.TabIndex = 377
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(11, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(168, 18)
        Me.Label2.TabIndex = 376
        Me.Label2.Text = "Registro Fiscal (RIF/RUT/..)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtnameenpresa
        '
        Me.txtnameenpresa.BackColor = System.Drawing.SystemColors.Control
        Me.txtnameenpresa.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtnameenpresa.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnameenpresa.Location = New System.Drawing.Point(185, 27)
        Me.txtnameenpresa.MaxLength = 200
        Me.txtnameenpresa.Name = "txtnameenpresa"
        Me.txtnameenpresa.Size = New System.Drawing.Size(405, 25)
        Me.txtnameenpresa.TabIndex = 375
        '
        'Label109
        '
        Me.Label109.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label109.Location = New System.Drawing.Point(19, 30)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(160, 18)
        Me.Label109.TabIndex = 374
        Me.Label109.Text = "Nombre de la Empresa"
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblbasever
        '
        Me.lblbasever.AutoSize = True
        Me.lblbasever.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbasever.Location = New System.Drawing.Point(429, 331)
        Me.lblbasever.Name = "lblbasever"
        Me.lblbasever.Size = New System.Drawing.Size(22, 17)
        Me.lblbasever.TabIndex = 373
        Me.lblbasever.Text = "01"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(375, 331)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(55, 17)
        Me.Label71.TabIndex = 372
        Me.Label71.Text = "Versión:"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.Color.Firebrick
        Me.Label72.Location = New System.Drawing.Point(374, 318)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(155, 13)
        Me.Label72.TabIndex = 371
        Me.Label72.Text = "Información de Base de Datos"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(236, 331)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(22, 17)
        Me.Label69.TabIndex = 370
        Me.Label69.Text = "01"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(182, 331)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(55, 17)
        Me.Label67.TabIndex = 369
        Me.Label67.Text = "Versión:"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.Firebrick
        Me.Label66.Location = New System.Drawing.Point(182, 318)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(135, 13)
        Me.Label66.TabIndex = 368
        Me.Label66.Text = "Información del programa"
        '
        'Label59
        '
        Me.Label59.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label59.ForeColor = System.Drawing.Color.Black
        Me.Label59.Location = New System.Drawing.Point(7, 292)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(172, 18)
        Me.Label59.TabIndex = 366
        Me.Label59.Text = "En todos los Documentos"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtotrfiscal
        '
        Me.txtotrfiscal.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtotrfiscal.Location = New System.Drawing.Point(185, 290)
        Me.txtotrfiscal.MaxLength = 100
        Me.txtotrfiscal.Name = "txtotrfiscal"
        Me.txtotrfiscal.ReadOnly = True
        Me.txtotrfiscal.Size = New System.Drawing.Size(450, 25)
        Me.txtotrfiscal.TabIndex = 365
        '
        'txtinfact
        '
        Me.txtinfact.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtinfact.Location = New System.Drawing.Point(185, 263)
        Me.txtinfact.MaxLength = 100
        Me.txtinfact.Name = "txtinfact"
        Me.txtinfact.ReadOnly = True
        Me.txtinfact.Size = New System.Drawing.Size(450, 25)
        Me.txtinfact.TabIndex = 363
        '
        'Label105
        '
        Me.Label105.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label105.ForeColor = System.Drawing.Color.Black
        Me.Label105.Location = New System.Drawing.Point(13, 185)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(166, 18)
        Me.Label105.TabIndex = 362
        Me.Label105.Text = "En Facturas"
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label106
        '
        Me.Label106.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label106.ForeColor = System.Drawing.Color.Black
        Me.Label106.Location = New System.Drawing.Point(6, 238)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(173, 18)
        Me.Label106.TabIndex = 361
        Me.Label106.Text = "En Presupuestos"
        Me.Label106.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtmensaje3
        '
        Me.txtmensaje3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmensaje3.Location = New System.Drawing.Point(185, 236)
        Me.txtmensaje3.MaxLength = 255
        Me.txtmensaje3.Name = "txtmensaje3"
        Me.txtmensaje3.ReadOnly = True
        Me.txtmensaje3.Size = New System.Drawing.Size(511, 25)
        Me.txtmensaje3.TabIndex = 360
        '
        'Label129
        '
        Me.Label129.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label129.ForeColor = System.Drawing.Color.Black
        Me.Label129.Location = New System.Drawing.Point(10, 211)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(169, 18)
        Me.Label129.TabIndex = 359
        Me.Label129.Text = "En Pre-Factura"
        Me.Label129.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtmensaje2
        '
        Me.txtmensaje2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmensaje2.Location = New System.Drawing.Point(185, 209)
        Me.txtmensaje2.MaxLength = 255
        Me.txtmensaje2.Name = "txtmensaje2"
        Me.txtmensaje2.ReadOnly = True
        Me.txtmensaje2.Size = New System.Drawing.Size(511, 25)
        Me.txtmensaje2.TabIndex = 358
        '
        'txtmensaje1
        '
        Me.txtmensaje1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmensaje1.Location = New System.Drawing.Point(185, 182)
        Me.txtmensaje1.MaxLength = 255
        Me.txtmensaje1.Name = "txtmensaje1"
        Me.txtmensaje1.ReadOnly = True
        Me.txtmensaje1.Size = New System.Drawing.Size(511, 25)
        Me.txtmensaje1.TabIndex = 357
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(730, 18)
        Me.Label1.TabIndex = 333
        Me.Label1.Text = "Datos de la Empresa"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.lblbasic)
        Me.TabPage2.Controls.Add(Me.chkDelivServ)
        Me.TabPage2.Controls.Add(Me.Label152)
        Me.TabPage2.Controls.Add(Me.chkcmdfactura)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.Label53)
        Me.TabPage2.Controls.Add(Me.Label29)
        Me.TabPage2.Controls.Add(Me.Label145)
        Me.TabPage2.Controls.Add(Me.Label144)
        Me.TabPage2.Controls.Add(Me.Label84)
        Me.TabPage2.Controls.Add(Me.Label64)
        Me.TabPage2.Controls.Add(Me.Label104)
        Me.TabPage2.Controls.Add(Me.chkdep)
        Me.TabPage2.Controls.Add(Me.chkBarrasServ)
        Me.TabPage2.Controls.Add(Me.chkmesasSer)
        Me.TabPage2.Controls.Add(Me.nuservicios)
        Me.TabPage2.Controls.Add(Me.Label52)
        Me.TabPage2.Controls.Add(Me.Label102)
        Me.TabPage2.Controls.Add(Me.chkpermiter)
        Me.TabPage2.Controls.Add(Me.nudescuento)
        Me.TabPage2.Controls.Add(Me.Label55)
        Me.TabPage2.Controls.Add(Me.Label45)
        Me.TabPage2.Controls.Add(Me.chkoblibames)
        Me.TabPage2.Controls.Add(Me.chkimprimealfinal)
        Me.TabPage2.Controls.Add(Me.chkexigevende)
        Me.TabPage2.Controls.Add(Me.pboxlogo)
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(736, 356)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Básicos"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'lblbasic
        '
        Me.lblbasic.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.lblbasic.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblbasic.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblbasic.ForeColor = System.Drawing.Color.White
        Me.lblbasic.Location = New System.Drawing.Point(3, 3)
        Me.lblbasic.Name = "lblbasic"
        Me.lblbasic.Size = New System.Drawing.Size(730, 20)
        Me.lblbasic.TabIndex = 378
        Me.lblbasic.Text = "Funcionamiento Básico" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'chkDelivServ
        '
        Me.chkDelivServ.AutoSize = True
        Me.chkDelivServ.Enabled = False
        Me.chkDelivServ.Location = New System.Drawing.Point(30, 227)
        Me.chkDelivServ.Name = "chkDelivServ"
        Me.chkDelivServ.Size = New System.Drawing.Size(167, 19)
        Me.chkDelivServ.TabIndex = 377
        Me.chkDelivServ.Text = "Cobrar Servicio en Delivery"
        Me.chkDelivServ.UseVisualStyleBackColor = True
        '
        'Label152
        '
        Me.Label152.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label152.Location = New System.Drawing.Point(328, 133)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(260, 78)
        Me.Label152.TabIndex = 376
        Me.Label152.Text = "Hay dos formas de enviar las comandas en las mesas y barras (al cerrar la mesa PRE" &
    "DETERMINADA) o al Realizar la factura como en el caso de las ventas rápidas"
        '
        'chkcmdfactura
        '
        Me.chkcmdfactura.AutoSize = True
        Me.chkcmdfactura.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkcmdfactura.Enabled = False
        Me.chkcmdfactura.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkcmdfactura.Location = New System.Drawing.Point(330, 111)
        Me.chkcmdfactura.Name = "chkcmdfactura"
        Me.chkcmdfactura.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkcmdfactura.Size = New System.Drawing.Size(216, 19)
        Me.chkcmdfactura.TabIndex = 375
        Me.chkcmdfactura.Text = "Enviar las comandas solo al Facturar"
        Me.chkcmdfactura.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Gray
        Me.Label7.Location = New System.Drawing.Point(601, 31)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(129, 17)
        Me.Label7.TabIndex = 373
        Me.Label7.Text = "Logo de la Empresa"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.Gray
        Me.Label53.Location = New System.Drawing.Point(318, 31)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(212, 17)
        Me.Label53.TabIndex = 372
        Me.Label53.Text = "Ordenes o Comandas en Pantalla"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Gray
        Me.Label29.Location = New System.Drawing.Point(19, 169)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(226, 17)
        Me.Label29.TabIndex = 371
        Me.Label29.Text = "Descuentos, Recargos por Servicios"
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label145.ForeColor = System.Drawing.Color.Gray
        Me.Label145.Location = New System.Drawing.Point(19, 127)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(62, 17)
        Me.Label145.TabIndex = 370
        Me.Label145.Text = "Reportes"
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label144.ForeColor = System.Drawing.Color.Gray
        Me.Label144.Location = New System.Drawing.Point(19, 30)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(109, 17)
        Me.Label144.TabIndex = 369
        Me.Label144.Text = "Ventas a Crédito"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.ForeColor = System.Drawing.Color.Gray
        Me.Label84.Location = New System.Drawing.Point(19, 66)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(75, 17)
        Me.Label84.TabIndex = 368
        Me.Label84.Text = "Mesoneros"
        '
        'Label64
        '
        Me.Label64.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.DimGray
        Me.Label64.Location = New System.Drawing.Point(604, 169)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(126, 32)
        Me.Label64.TabIndex = 350
        Me.Label64.Text = "Pulse sobre la imagen para Cambiar"
        '
        'Label104
        '
        Me.Label104.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label104.Location = New System.Drawing.Point(328, 75)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(260, 33)
        Me.Label104.TabIndex = 294
        Me.Label104.Text = "Muestra las Comandas en la Bandeja en linea del equipo asignado."
        '
        'chkdep
        '
        Me.chkdep.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkdep.Enabled = False
        Me.chkdep.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkdep.Location = New System.Drawing.Point(330, 51)
        Me.chkdep.Name = "chkdep"
        Me.chkdep.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkdep.Size = New System.Drawing.Size(258, 21)
        Me.chkdep.TabIndex = 286
        Me.chkdep.Text = "Activar Enunciado / Comandas por Pantalla"
        Me.chkdep.UseVisualStyleBackColor = False
        '
        'chkBarrasServ
        '
        Me.chkBarrasServ.AutoSize = True
        Me.chkBarrasServ.Enabled = False
        Me.chkBarrasServ.Location = New System.Drawing.Point(30, 208)
        Me.chkBarrasServ.Name = "chkBarrasServ"
        Me.chkBarrasServ.Size = New System.Drawing.Size(167, 19)
        Me.chkBarrasServ.TabIndex = 343
        Me.chkBarrasServ.Text = "Cobrar Servicio a las Barras"
        Me.chkBarrasServ.UseVisualStyleBackColor = True
        '
        'chkmesasSer
        '
        Me.chkmesasSer.AutoSize = True
        Me.chkmesasSer.Enabled = False
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
    End Sub

End Class
