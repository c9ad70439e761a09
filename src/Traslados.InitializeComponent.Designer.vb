Partial Class Traslados
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn30 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn31 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn32 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn33 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn34 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn41 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn42 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn43 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn44 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn45 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn46 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn47 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn48 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn49 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn50 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn51 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn52 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn53 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn54 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn55 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn56 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn57 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn58 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn59 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn60 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn61 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn62 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn63 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn64 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn65 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn66 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn67 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn68 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn69 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn70 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn71 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn72 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn73 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn74 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn75 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn76 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn77 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn78 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn79 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn80 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn81 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn91 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn92 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn93 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn94 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn95 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn96 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn97 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn98 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn99 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn100 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Dim DataGridViewTextBoxColumn101 As System.Windows.Forms.DataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirListadoActualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportarListadoHistóricoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConsultasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuscarPr = New System.Windows.Forms.ToolStripMenuItem()
        Me.AvanzadosDeAjusteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AjusteATravesDeListadosDeProductosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecolectorDeDatosVirtualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerminalDeRecolecciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdministrarDatosRecolectadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdnuevo = New System.Windows.Forms.ToolStripButton()
        Me.cmdopen = New System.Windows.Forms.ToolStripButton()
        Me.cmdsaves = New System.Windows.Forms.ToolStripButton()
        Me.cmdcancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdproceder = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblanuncia = New System.Windows.Forms.ToolStripLabel()
        Me.lbltotalc = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.lblnu1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.lblcostost = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.cmdnewtr = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdcl = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdpr = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lblc1 = New System.Windows.Forms.ToolStripLabel()
        Me.label26 = New System.Windows.Forms.ToolStripLabel()
        Me.lbltc1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel7 = New System.Windows.Forms.ToolStripLabel()
        Me.txtnro = New System.Windows.Forms.ToolStripLabel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblopcione = New System.Windows.Forms.Label()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.rbd1 = New System.Windows.Forms.RadioButton()
        Me.cmbmoving = New System.Windows.Forms.ComboBox()
        Me.rbd2 = New System.Windows.Forms.RadioButton()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.date2 = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.tl1 = New System.Windows.Forms.Label()
        Me.lbl26 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbmotivo = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt2 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmborigenA = New System.Windows.Forms.ComboBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblorigen = New System.Windows.Forms.Label()
        Me.grp1 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.t1 = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.lblcodigo1 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.t2 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.t3 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.t4 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.t5 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtcant = New System.Windows.Forms.TextBox()
        Me.btnagrega = New System.Windows.Forms.Button()
        Me.txttip = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.t6 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.t7 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.t8 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.t9 = New System.Windows.Forms.TextBox()
        Me.lbllote = New System.Windows.Forms.Label()
        Me.lblnlote = New System.Windows.Forms.Label()
        Me.lblfechalote = New System.Windows.Forms.Label()
        Me.lbltallas = New System.Windows.Forms.Label()
        Me.lbllATALLA = New System.Windows.Forms.Label()
        Me.lblcolores = New System.Windows.Forms.Label()
        Me.lblelcolor = New System.Windows.Forms.Label()
        Me.lbltotallote = New System.Windows.Forms.Label()
        Me.lbltotaltyc = New System.Windows.Forms.Label()
        Me.lblserial = New System.Windows.Forms.Label()
        Me.dbajuste = New System.Windows.Forms.DataGridView()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TXTE1 = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.CMBE2 = New System.Windows.Forms.ComboBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtfecha = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtfirma = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txte3 = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txte5 = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.cmbe4 = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lblori = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.cmbe7 = New System.Windows.Forms.ComboBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txte6 = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.lbldest = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txte8 = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txte9 = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txte10 = New System.Windows.Forms.TextBox()
        Me.chkorden = New System.Windows.Forms.CheckBox()
        Me.grp2 = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.te1 = New System.Windows.Forms.TextBox()
        Me.btn1 = New System.Windows.Forms.Button()
        Me.lblcodigo = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.te2 = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.te3 = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.te4 = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.te5 = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtc1 = New System.Windows.Forms.TextBox()
        Me.cmdagrg = New System.Windows.Forms.Button()
        Me.txttip1 = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.te6 = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.te7 = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.te8 = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.te9 = New System.Windows.Forms.TextBox()
        Me.dbtrl = New System.Windows.Forms.DataGridView()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GP6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.n1 = New System.Windows.Forms.Label()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.lblrecibo = New System.Windows.Forms.Label()
        Me.lbltrass1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nx1 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.nx2 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.nx3 = New System.Windows.Forms.Label()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.nx4 = New System.Windows.Forms.Label()
        Me.db4 = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.TextBox14 = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.TextBox16 = New System.Windows.Forms.TextBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.TextBox17 = New System.Windows.Forms.TextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.TextBox18 = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.TextBox23 = New System.Windows.Forms.TextBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmstr = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EliminarFilaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModificarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.grp1.SuspendLayout()
        CType(Me.dbajuste, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.grp2.SuspendLayout()
        CType(Me.dbtrl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.GP6.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.db4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmstr.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.ConsultasToolStripMenuItem, Me.AvanzadosDeAjusteToolStripMenuItem, Me.EstadoToolStripMenuItem})
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(980, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImprimirListadoActualToolStripMenuItem, Me.ExportarListadoHistóricoToolStripMenuItem, Me.ToolStripSeparator1, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(79, 22)
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
        '
        'ImprimirListadoActualToolStripMenuItem
        '
        Me.ImprimirListadoActualToolStripMenuItem.Image = Global.JalvaFen.My.Resources.Resources.printer_empty
        Me.ImprimirListadoActualToolStripMenuItem.Name = "ImprimirListadoActualToolStripMenuItem"
        Me.ImprimirListadoActualToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.ImprimirListadoActualToolStripMenuItem.Text = "Imprimir Listado Actual"
        '
        'ExportarListadoHistóricoToolStripMenuItem
        '
        Me.ExportarListadoHistóricoToolStripMenuItem.Name = "ExportarListadoHistóricoToolStripMenuItem"
        Me.ExportarListadoHistóricoToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.ExportarListadoHistóricoToolStripMenuItem.Text = "Exportar Listado Histórico"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(177, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Image = Global.JalvaFen.My.Resources.Resources.door_out
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(65, 22)
        Me.SalirToolStripMenuItem.Text = "Salir"
        '
        'ConsultasToolStripMenuItem
        '
        Me.ConsultasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BuscarPr})
        Me.ConsultasToolStripMenuItem.Name = "ConsultasToolStripMenuItem"
        Me.ConsultasToolStripMenuItem.Size = New System.Drawing.Size(93, 22)
        Me.ConsultasToolStripMenuItem.Text = "Consultas"
        '
        'BuscarPr
        '
        Me.BuscarPr.Image = Global.JalvaFen.My.Resources.Resources.buscar
        Me.BuscarPr.Name = "BuscarPr"
        Me.BuscarPr.Size = New System.Drawing.Size(135, 22)
        Me.BuscarPr.Text = "Buscar Producto"
        '
        'AvanzadosDeAjusteToolStripMenuItem
        '
        Me.AvanzadosDeAjusteToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AjusteATravesDeListadosDeProductosToolStripMenuItem, Me.RecolectorDeDatosVirtualToolStripMenuItem})
        Me.AvanzadosDeAjusteToolStripMenuItem.Name = "AvanzadosDeAjusteToolStripMenuItem"
        Me.AvanzadosDeAjusteToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.AvanzadosDeAjusteToolStripMenuItem.Text = "Avanzados de Ajuste"
        '
        'AjusteATravesDeListadosDeProductosToolStripMenuItem
        '
        Me.AjusteATravesDeListadosDeProductosToolStripMenuItem.Name = "AjusteATravesDeListadosDeProductosToolStripMenuItem"
        Me.AjusteATravesDeListadosDeProductosToolStripMenuItem.Size = New System.Drawing.Size(310, 22)
        Me.AjusteATravesDeListadosDeProductosToolStripMenuItem.Text = "Ajuste a través de Listados de Productos"
        '
        'RecolectorDeDatosVirtualToolStripMenuItem
        '
        Me.RecolectorDeDatosVirtualToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TerminalDeRecolecciónToolStripMenuItem, Me.AdministrarDatosRecolectadosToolStripMenuItem})
        Me.RecolectorDeDatosVirtualToolStripMenuItem.Name = "RecolectorDeDatosVirtualToolStripMenuItem"
        Me.RecolectorDeDatosVirtualToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.RecolectorDeDatosVirtualToolStripMenuItem.Text = "Recolector de Datos Virtual"
        '
        'TerminalDeRecolecciónToolStripMenuItem
        '
        Me.TerminalDeRecolecciónToolStripMenuItem.Name = "TerminalDeRecolecciónToolStripMenuItem"
        Me.TerminalDeRecolecciónToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.TerminalDeRecolecciónToolStripMenuItem.Text = "Terminal de Recolección"
        '
        'AdministrarDatosRecolectadosToolStripMenuItem
        '
        Me.AdministrarDatosRecolectadosToolStripMenuItem.Name = "AdministrarDatosRecolectadosToolStripMenuItem"
        Me.AdministrarDatosRecolectadosToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.AdministrarDatosRecolectadosToolStripMenuItem.Text = "Administrar Datos Recolectados"
        '
        'EstadoToolStripMenuItem
        '
        Me.EstadoToolStripMenuItem.Name = "EstadoToolStripMenuItem"
        Me.EstadoToolStripMenuItem.Size = New System.Drawing.Size(72, 22)
        Me.EstadoToolStripMenuItem.Text = "Estado"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdnuevo, Me.cmdopen, Me.cmdsaves, Me.cmdcancel, Me.ToolStripSeparator4, Me.cmdproceder, Me.ToolStripSeparator5, Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripSeparator3, Me.lblanuncia, Me.lbltotalc, Me.ToolStripLabel3, Me.lblnu1, Me.ToolStripLabel2, Me.lblcostost, Me.ToolStripSeparator6})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(980, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'cmdnuevo
        '
        Me.cmdnuevo.Image = Global.JalvaFen.My.Resources.Resources.page_white
        Me.cmdnuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdnuevo.Name = "cmdnuevo"
        Me.cmdnuevo.Size = New System.Drawing.Size(165, 22)
        Me.cmdnuevo.Text = "Nuevo Autoconsumo"
        '
        'cmdopen
        '
        Me.cmdopen.Image = Global.JalvaFen.My.Resources.Resources.Open
        Me.cmdopen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdopen.Name = "cmdopen"
        Me.cmdopen.Size = New System.Drawing.Size(81, 22)
        Me.cmdopen.Text = "Abrir"
        Me.cmdopen.ToolTipText = "Abrir Autoconsumo pendiente"
        '
        'cmdsaves
        '
        Me.cmdsaves.Enabled = False
        Me.cmdsaves.Image = Global.JalvaFen.My.Resources.Resources.disk
        Me.cmdsaves.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdsaves.Name = "cmdsaves"
        Me.cmdsaves.Size = New System.Drawing.Size(95, 22)
        Me.cmdsaves.Text = "Guardar"
        Me.cmdsaves.ToolTipText = "Guardar Autoconsumo para finalizarlo luego"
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
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'cmdproceder
        '
        Me.cmdproceder.Enabled = False
        Me.cmdproceder.Image = Global.JalvaFen.My.Resources.Resources.accept
        Me.cmdproceder.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdproceder.Name = "cmdproceder"
        Me.cmdproceder.Size = New System.Drawing.Size(102, 22)
        Me.cmdproceder.Text = "Procesar"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = Global.JalvaFen.My.Resources.Resources.printer_empty
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(102, 22)
        Me.ToolStripButton1.Text = "Imprimir"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripButton2.Text = "Exportar"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'lblanuncia
        '
        Me.lblanuncia.Name = "lblanuncia"
        Me.lblanuncia.Size = New System.Drawing.Size(76, 22)
        Me.lblanuncia.Text = "Artículos:"
        '
        'lbltotalc
        '
        Me.lbltotalc.Name = "lbltotalc"
        Me.lbltotalc.Size = New System.Drawing.Size(13, 22)
        Me.lbltotalc.Text = "0"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(41, 22)
        Me.ToolStripLabel3.Text = "Nro.:"
        '
        'lblnu1
        '
        Me.lblnu1.Name = "lblnu1"
        Me.lblnu1.Size = New System.Drawing.Size(6, 22)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(55, 22)
        Me.ToolStripLabel2.Text = "Costos:"
        '
        'lblcostost
        '
        Me.lblcostost.Name = "lblcostost"
        Me.lblcostost.Size = New System.Drawing.Size(13, 22)
        Me.lblcostost.Text = "0"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdnewtr, Me.ToolStripSeparator8, Me.cmdcl, Me.ToolStripSeparator9, Me.cmdpr, Me.ToolStripSeparator10, Me.ToolStripButton7, Me.ToolStripButton3, Me.ToolStripSeparator11, Me.ToolStripLabel1, Me.lblc1, Me.label26, Me.lbltc1, Me.ToolStripSeparator7, Me.ToolStripLabel7, Me.txtnro})
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(980, 25)
        Me.ToolStrip2.TabIndex = 2
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'cmdnewtr
        '
        Me.cmdnewtr.Image = Global.JalvaFen.My.Resources.Resources.page_white
        Me.cmdnewtr.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdnewtr.Name = "cmdnewtr"
        Me.cmdnewtr.Size = New System.Drawing.Size(144, 22)
        Me.cmdnewtr.Text = "Nuevo Traslado"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'cmdcl
        '
        Me.cmdcl.Enabled = False
        Me.cmdcl.Image = Global.JalvaFen.My.Resources.Resources.diskcancel
        Me.cmdcl.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdcl.Name = "cmdcl"
        Me.cmdcl.Size = New System.Drawing.Size(102, 22)
        Me.cmdcl.Text = "Cancelar"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'cmdpr
        '
        Me.cmdpr.Enabled = False
        Me.cmdpr.Image = Global.JalvaFen.My.Resources.Resources.accept
        Me.cmdpr.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdpr.Name = "cmdpr"
        Me.cmdpr.Size = New System.Drawing.Size(102, 22)
        Me.cmdpr.Text = "Procesar"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Image = Global.JalvaFen.My.Resources.Resources.printer_empty
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(102, 22)
        Me.ToolStripButton7.Text = "Imprimir"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripButton3.Text = "Exportar"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(76, 22)
        Me.ToolStripLabel1.Text = "Artículos:"
        '
        'lblc1
        '
        Me.lblc1.Name = "lblc1"
        Me.lblc1.Size = New System.Drawing.Size(13, 22)
        Me.lblc1.Text = "0"
        '
        'label26
        '
        Me.label26.Name = "label26"
        Me.label26.Size = New System.Drawing.Size(55, 22)
        Me.label26.Text = "Costos:"
        '
        'lbltc1
        '
        Me.lbltc1.Name = "lbltc1"
        Me.lbltc1.Size = New System.Drawing.Size(13, 22)
        Me.lbltc1.Text = "0"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel7
        '
        Me.ToolStripLabel7.Name = "ToolStripLabel7"
        Me.ToolStripLabel7.Size = New System.Drawing.Size(104, 22)
        Me.ToolStripLabel7.Text = "Traslado Nro.:"
        '
        'txtnro
        '
        Me.txtnro.Name = "txtnro"
        Me.txtnro.Size = New System.Drawing.Size(6, 22)
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(68, 38)
        Me.TabControl1.TabIndex = 3
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(60, 12)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "Listado"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.db1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(600, 300)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblopcione)
        Me.Panel1.Controls.Add(Me.GroupBox16)
        Me.Panel1.Controls.Add(Me.GroupBox15)
        Me.Panel1.Controls.Add(Me.Button6)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.tl1)
        Me.Panel1.Controls.Add(Me.lbl26)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Name = "Panel1"
        Me.Panel1.AutoSize = True
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.Size = New System.Drawing.Size(942, 139)
        Me.Panel1.TabIndex = 0
        '
        'lblopcione
        '
        Me.lblopcione.BackColor = System.Drawing.Color.SteelBlue
        Me.lblopcione.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblopcione.ForeColor = System.Drawing.Color.White
        Me.lblopcione.Location = New System.Drawing.Point(3, 3)
        Me.lblopcione.Name = "lblopcione"
        Me.lblopcione.Size = New System.Drawing.Size(930, 23)
        Me.lblopcione.TabIndex = 0
        Me.lblopcione.Text = "Traslados y Ajustes"
        Me.lblopcione.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblopcione.Tag = "Traslados y Ajustes"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.rbd1)
        Me.GroupBox16.Controls.Add(Me.cmbmoving)
        Me.GroupBox16.Controls.Add(Me.rbd2)
        Me.GroupBox16.Controls.Add(Me.Label20)
        Me.GroupBox16.Controls.Add(Me.date1)
        Me.GroupBox16.Controls.Add(Me.Label19)
        Me.GroupBox16.Controls.Add(Me.date2)
        Me.GroupBox16.Location = New System.Drawing.Point(3, 32)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Size = New System.Drawing.Size(732, 49)
        Me.GroupBox16.TabIndex = 1
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Período"
        '
        'rbd1
        '
        Me.rbd1.AutoSize = True
        Me.rbd1.Checked = True
        Me.rbd1.Location = New System.Drawing.Point(6, 20)
        Me.rbd1.Name = "rbd1"
        Me.rbd1.Size = New System.Drawing.Size(122, 23)
        Me.rbd1.TabIndex = 0
        Me.rbd1.Text = "Por período"
        Me.rbd1.UseVisualStyleBackColor = True
        '
        'cmbmoving
        '
        Me.cmbmoving.FormattingEnabled = True
        Me.cmbmoving.Items.AddRange(New Object() {"HOY", "AYER", "EL DIA", "MES ACTUAL", "MES ANTERIOR", "MES", "AÑO ACTUAL", "AÑO ANTERIOR"})
        Me.cmbmoving.Location = New System.Drawing.Point(134, 20)
        Me.cmbmoving.Name = "cmbmoving"
        Me.cmbmoving.Size = New System.Drawing.Size(130, 23)
        Me.cmbmoving.TabIndex = 1
        Me.cmbmoving.Text = "MES ACTUAL"
        '
        'rbd2
        '
        Me.rbd2.AutoSize = True
        Me.rbd2.Location = New System.Drawing.Point(270, 20)
        Me.rbd2.Name = "rbd2"
        Me.rbd2.Size = New System.Drawing.Size(106, 23)
        Me.rbd2.TabIndex = 2
        Me.rbd2.Text = "Por rango"
        Me.rbd2.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(382, 20)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(50, 23)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "Desde"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'date1
        '
        Me.date1.Enabled = False
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.date1.Location = New System.Drawing.Point(438, 20)
        Me.date1.Name = "date1"
        Me.date1.Size = New System.Drawing.Size(110, 23)
        Me.date1.TabIndex = 4
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(554, 20)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(50, 23)
        Me.Label19.TabIndex = 5
        Me.Label19.Text = "Hasta"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'date2
        '
        Me.date2.Enabled = False
        Me.date2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.date2.Location = New System.Drawing.Point(610, 20)
        Me.date2.Name = "date2"
        Me.date2.Size = New System.Drawing.Size(110, 23)
        Me.date2.TabIndex = 6
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.RadioButton5)
        Me.GroupBox15.Controls.Add(Me.RadioButton4)
        Me.GroupBox15.Controls.Add(Me.RadioButton6)
        Me.GroupBox15.Controls.Add(Me.RadioButton1)
        Me.GroupBox15.Location = New System.Drawing.Point(3, 87)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Size = New System.Drawing.Size(436, 49)
        Me.GroupBox15.TabIndex = 2
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Tipo"
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Checked = True
        Me.RadioButton5.Location = New System.Drawing.Point(6, 20)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(74, 23)
        Me.RadioButton5.TabIndex = 0
        Me.RadioButton5.Text = "Todos"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(86, 20)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(130, 23)
        Me.RadioButton4.TabIndex = 1
        Me.RadioButton4.Text = "Autoconsumos"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(222, 20)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(106, 23)
        Me.RadioButton6.TabIndex = 2
        Me.RadioButton6.Text = "Traslados"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(334, 20)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(90, 23)
        Me.RadioButton1.TabIndex = 3
        Me.RadioButton1.Text = "Ajustes"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Image = Global.JalvaFen.My.Resources.Resources.buscar
        Me.Button6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button6.Location = New System.Drawing.Point(445, 87)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(100, 27)
        Me.Button6.TabIndex = 3
        Me.Button6.Text = "Buscar"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(551, 87)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(70, 23)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "Registros"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tl1
        '
        Me.tl1.Location = New System.Drawing.Point(627, 87)
        Me.tl1.Name = "tl1"
        Me.tl1.Size = New System.Drawing.Size(80, 23)
        Me.tl1.TabIndex = 5
        Me.tl1.Text = ""
        Me.tl1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl26
        '
        Me.lbl26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl26.Location = New System.Drawing.Point(713, 87)
        Me.lbl26.Name = "lbl26"
        Me.lbl26.Size = New System.Drawing.Size(30, 23)
        Me.lbl26.TabIndex = 6
        Me.lbl26.Text = "0"
        Me.lbl26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl26.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(749, 87)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(32, 32)
        Me.PictureBox1.TabIndex = 7
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column13, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn20, DataGridViewTextBoxColumn21, DataGridViewTextBoxColumn22, DataGridViewTextBoxColumn23, DataGridViewTextBoxColumn24, DataGridViewTextBoxColumn25, DataGridViewTextBoxColumn26, DataGridViewTextBoxColumn27, DataGridViewTextBoxColumn28, DataGridViewTextBoxColumn29, DataGridViewTextBoxColumn30, DataGridViewTextBoxColumn31, DataGridViewTextBoxColumn32, DataGridViewTextBoxColumn33, DataGridViewTextBoxColumn34})
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.RowHeadersVisible = False
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(600, 200)
        Me.db1.TabIndex = 1
        '
        'DataGridViewTextBoxColumn21
        '
        DataGridViewTextBoxColumn21.HeaderText = "Explicación"
        DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        '
        'DataGridViewTextBoxColumn22
        '
        DataGridViewTextBoxColumn22.HeaderText = "Responsable"
        DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        '
        'DataGridViewTextBoxColumn23
        '
        DataGridViewTextBoxColumn23.HeaderText = "Origen"
        DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        '
        'DataGridViewTextBoxColumn24
        '
        DataGridViewTextBoxColumn24.HeaderText = "Destino"
        DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        '
        'DataGridViewTextBoxColumn25
        '
        DataGridViewTextBoxColumn25.HeaderText = "Recibe"
        DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        '
        'DataGridViewTextBoxColumn26
        '
        DataGridViewTextBoxColumn26.HeaderText = "Departamento"
        DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        '
        'DataGridViewTextBoxColumn27
        '
        DataGridViewTextBoxColumn27.HeaderText = "Cantidades"
        DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        '
        'DataGridViewTextBoxColumn28
        '
        DataGridViewTextBoxColumn28.HeaderText = "Costos"
        DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        '
        'DataGridViewTextBoxColumn29
        '
        DataGridViewTextBoxColumn29.HeaderText = "Total"
        DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        '
        'DataGridViewTextBoxColumn30
        '
        DataGridViewTextBoxColumn30.HeaderText = "Cuantos"
        DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        '
        'DataGridViewTextBoxColumn31
        '
        DataGridViewTextBoxColumn31.HeaderText = "Estado"
        DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        '
        'DataGridViewTextBoxColumn32
        '
        DataGridViewTextBoxColumn32.HeaderText = "Firma"
        DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        '
        'DataGridViewTextBoxColumn33
        '
        DataGridViewTextBoxColumn33.HeaderText = "Equipo"
        DataGridViewTextBoxColumn33.Name = "DataGridViewTextBoxColumn33"
        '
        'DataGridViewTextBoxColumn34
        '
        DataGridViewTextBoxColumn34.HeaderText = "Tipo"
        DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        '
        'Column13
        '
        Me.Column13.Name = "Column13"
        Me.Column13.HeaderText = "Fecha"
        Me.Column13.Width = 80
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Número"
        Me.DataGridViewTextBoxColumn1.Width = 70
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.HeaderText = "Motivo"
        Me.DataGridViewTextBoxColumn20.Width = 150
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(60, 12)
        Me.TabPage1.TabIndex = 1
        Me.TabPage1.Text = "Autoconsumo"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.dbajuste, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(600, 300)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.txt1)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.cmbmotivo)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.TextBox2)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.TextBox3)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.txt2)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.cmborigenA)
        Me.Panel2.Controls.Add(Me.CheckBox1)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.lblorigen)
        Me.Panel2.Controls.Add(Me.grp1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Name = "Panel2"
        Me.Panel2.AutoSize = True
        Me.Panel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel2.Size = New System.Drawing.Size(950, 237)
        Me.Panel2.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(3, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 23)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Responsable"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt1
        '
        Me.txt1.Enabled = False
        Me.txt1.Location = New System.Drawing.Point(99, 3)
        Me.txt1.Name = "txt1"
        Me.txt1.Size = New System.Drawing.Size(200, 23)
        Me.txt1.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(305, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 23)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Motivo"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbmotivo
        '
        Me.cmbmotivo.Enabled = False
        Me.cmbmotivo.FormattingEnabled = True
        Me.cmbmotivo.Location = New System.Drawing.Point(366, 3)
        Me.cmbmotivo.Name = "cmbmotivo"
        Me.cmbmotivo.Size = New System.Drawing.Size(180, 23)
        Me.cmbmotivo.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(552, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 23)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Fecha"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(603, 3)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(90, 23)
        Me.TextBox2.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(699, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 23)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Firma"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(750, 3)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(120, 23)
        Me.TextBox3.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 23)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Explicación"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt2
        '
        Me.txt2.Enabled = False
        Me.txt2.Location = New System.Drawing.Point(99, 32)
        Me.txt2.Name = "txt2"
        Me.txt2.Size = New System.Drawing.Size(435, 23)
        Me.txt2.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(540, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 23)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Origen"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmborigenA
        '
        Me.cmborigenA.Enabled = False
        Me.cmborigenA.FormattingEnabled = True
        Me.cmborigenA.Location = New System.Drawing.Point(591, 32)
        Me.cmborigenA.Name = "cmborigenA"
        Me.cmborigenA.Size = New System.Drawing.Size(150, 23)
        Me.cmborigenA.TabIndex = 11
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.Location = New System.Drawing.Point(747, 32)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(194, 23)
        Me.CheckBox1.TabIndex = 12
        Me.CheckBox1.Text = "Imprimir al procesar"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(3, 61)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(140, 23)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Origen seleccionado"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblorigen
        '
        Me.lblorigen.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblorigen.Location = New System.Drawing.Point(149, 61)
        Me.lblorigen.Name = "lblorigen"
        Me.lblorigen.Size = New System.Drawing.Size(300, 23)
        Me.lblorigen.TabIndex = 14
        Me.lblorigen.Text = "¡No se ha Seleccionado origen!"
        Me.lblorigen.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grp1
        '
        Me.grp1.Controls.Add(Me.Label9)
        Me.grp1.Controls.Add(Me.t1)
        Me.grp1.Controls.Add(Me.Button2)
        Me.grp1.Controls.Add(Me.lblcodigo1)
        Me.grp1.Controls.Add(Me.Label10)
        Me.grp1.Controls.Add(Me.t2)
        Me.grp1.Controls.Add(Me.Label11)
        Me.grp1.Controls.Add(Me.t3)
        Me.grp1.Controls.Add(Me.Label17)
        Me.grp1.Controls.Add(Me.t4)
        Me.grp1.Controls.Add(Me.Label12)
        Me.grp1.Controls.Add(Me.t5)
        Me.grp1.Controls.Add(Me.Label18)
        Me.grp1.Controls.Add(Me.txtcant)
        Me.grp1.Controls.Add(Me.btnagrega)
        Me.grp1.Controls.Add(Me.txttip)
        Me.grp1.Controls.Add(Me.Label13)
        Me.grp1.Controls.Add(Me.t6)
        Me.grp1.Controls.Add(Me.Label14)
        Me.grp1.Controls.Add(Me.t7)
        Me.grp1.Controls.Add(Me.Label15)
        Me.grp1.Controls.Add(Me.t8)
        Me.grp1.Controls.Add(Me.Label16)
        Me.grp1.Controls.Add(Me.t9)
        Me.grp1.Controls.Add(Me.lbllote)
        Me.grp1.Controls.Add(Me.lblnlote)
        Me.grp1.Controls.Add(Me.lblfechalote)
        Me.grp1.Controls.Add(Me.lbltallas)
        Me.grp1.Controls.Add(Me.lbllATALLA)
        Me.grp1.Controls.Add(Me.lblcolores)
        Me.grp1.Controls.Add(Me.lblelcolor)
        Me.grp1.Controls.Add(Me.lbltotallote)
        Me.grp1.Controls.Add(Me.lbltotaltyc)
        Me.grp1.Controls.Add(Me.lblserial)
        Me.grp1.Enabled = False
        Me.grp1.Location = New System.Drawing.Point(3, 90)
        Me.grp1.Name = "grp1"
        Me.grp1.Size = New System.Drawing.Size(888, 144)
        Me.grp1.TabIndex = 15
        Me.grp1.TabStop = False
        Me.grp1.Text = "Producto"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(6, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 23)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Código"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        't1
        '
        Me.t1.Location = New System.Drawing.Point(92, 20)
        Me.t1.Name = "t1"
        Me.t1.Size = New System.Drawing.Size(130, 23)
        Me.t1.TabIndex = 1
        '
        'Button2
        '
        Me.Button2.Image = Global.JalvaFen.My.Resources.Resources.buscar
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button2.Location = New System.Drawing.Point(228, 20)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(90, 27)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Buscar"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'lblcodigo1
        '
        Me.lblcodigo1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcodigo1.Location = New System.Drawing.Point(324, 20)
        Me.lblcodigo1.Name = "lblcodigo1"
        Me.lblcodigo1.Size = New System.Drawing.Size(120, 23)
        Me.lblcodigo1.TabIndex = 3
        Me.lblcodigo1.Text = ""
        Me.lblcodigo1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(450, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 23)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Descripción"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        't2
        '
        Me.t2.Location = New System.Drawing.Point(536, 20)
        Me.t2.Name = "t2"
        Me.t2.Size = New System.Drawing.Size(340, 23)
        Me.t2.TabIndex = 5
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(6, 53)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 23)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Costo"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        't3
        '
        Me.t3.Location = New System.Drawing.Point(92, 53)
        Me.t3.Name = "t3"
        Me.t3.Size = New System.Drawing.Size(90, 23)
        Me.t3.TabIndex = 7
        Me.t3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(188, 53)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(55, 23)
        Me.Label17.TabIndex = 8
        Me.Label17.Text = "Medida"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        't4
        '
        Me.t4.Location = New System.Drawing.Point(249, 53)
        Me.t4.Name = "t4"
        Me.t4.Size = New System.Drawing.Size(60, 23)
        Me.t4.TabIndex = 9
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(315, 53)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 23)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "Precio"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        't5
        '
        Me.t5.Location = New System.Drawing.Point(371, 53)
        Me.t5.Name = "t5"
        Me.t5.Size = New System.Drawing.Size(90, 23)
        Me.t5.TabIndex = 11
        Me.t5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(467, 53)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(60, 23)
        Me.Label18.TabIndex = 12
        Me.Label18.Text = "Cantidad"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtcant
        '
        Me.txtcant.Location = New System.Drawing.Point(533, 53)
        Me.txtcant.Name = "txtcant"
        Me.txtcant.Size = New System.Drawing.Size(90, 23)
        Me.txtcant.TabIndex = 13
        Me.txtcant.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnagrega
        '
        Me.btnagrega.Image = Global.JalvaFen.My.Resources.Resources.add
        Me.btnagrega.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnagrega.Location = New System.Drawing.Point(629, 53)
        Me.btnagrega.Name = "btnagrega"
        Me.btnagrega.Size = New System.Drawing.Size(100, 27)
        Me.btnagrega.TabIndex = 14
        Me.btnagrega.Text = "Agregar"
        Me.btnagrega.UseVisualStyleBackColor = True
        '
        'txttip
        '
        Me.txttip.Location = New System.Drawing.Point(735, 53)
        Me.txttip.Name = "txttip"
        Me.txttip.Size = New System.Drawing.Size(30, 23)
        Me.txttip.TabIndex = 15
        Me.txttip.Visible = False
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(6, 86)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 23)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "Exist. Local"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        't6
        '
        Me.t6.Location = New System.Drawing.Point(92, 86)
        Me.t6.Name = "t6"
        Me.t6.Size = New System.Drawing.Size(80, 23)
        Me.t6.TabIndex = 17
        Me.t6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(178, 86)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(75, 23)
        Me.Label14.TabIndex = 18
        Me.Label14.Text = "Depósito 1"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        't7
        '
        Me.t7.Location = New System.Drawing.Point(259, 86)
        Me.t7.Name = "t7"
        Me.t7.Size = New System.Drawing.Size(80, 23)
        Me.t7.TabIndex = 19
        Me.t7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(345, 86)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(75, 23)
        Me.Label15.TabIndex = 20
        Me.Label15.Text = "Depósito 2"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        't8
        '
        Me.t8.Location = New System.Drawing.Point(426, 86)
        Me.t8.Name = "t8"
        Me.t8.Size = New System.Drawing.Size(80, 23)
        Me.t8.TabIndex = 21
        Me.t8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(512, 86)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(75, 23)
        Me.Label16.TabIndex = 22
        Me.Label16.Text = "Depósito 3"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        't9
        '
        Me.t9.Location = New System.Drawing.Point(593, 86)
        Me.t9.Name = "t9"
        Me.t9.Size = New System.Drawing.Size(80, 23)
        Me.t9.TabIndex = 23
        Me.t9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbllote
        '
        Me.lbllote.Location = New System.Drawing.Point(6, 115)
        Me.lbllote.Name = "lbllote"
        Me.lbllote.Size = New System.Drawing.Size(80, 23)
        Me.lbllote.TabIndex = 24
        Me.lbllote.Text = "Lote"
        Me.lbllote.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblnlote
        '
        Me.lblnlote.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblnlote.Location = New System.Drawing.Point(92, 115)
        Me.lblnlote.Name = "lblnlote"
        Me.lblnlote.Size = New System.Drawing.Size(100, 23)
        Me.lblnlote.TabIndex = 25
        Me.lblnlote.Text = ""
        Me.lblnlote.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblfechalote
        '
        Me.lblfechalote.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblfechalote.Location = New System.Drawing.Point(198, 115)
        Me.lblfechalote.Name = "lblfechalote"
        Me.lblfechalote.Size = New System.Drawing.Size(90, 23)
        Me.lblfechalote.TabIndex = 26
        Me.lblfechalote.Text = ""
        Me.lblfechalote.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbltallas
        '
        Me.lbltallas.Location = New System.Drawing.Point(294, 115)
        Me.lbltallas.Name = "lbltallas"
        Me.lbltallas.Size = New System.Drawing.Size(45, 23)
        Me.lbltallas.TabIndex = 27
        Me.lbltallas.Text = "Talla"
        Me.lbltallas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbllATALLA
        '
        Me.lbllATALLA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbllATALLA.Location = New System.Drawing.Point(345, 115)
        Me.lbllATALLA.Name = "lbllATALLA"
        Me.lbllATALLA.Size = New System.Drawing.Size(70, 23)
        Me.lbllATALLA.TabIndex = 28
        Me.lbllATALLA.Text = ""
        Me.lbllATALLA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblcolores
        '
        Me.lblcolores.Location = New System.Drawing.Point(421, 115)
        Me.lblcolores.Name = "lblcolores"
        Me.lblcolores.Size = New System.Drawing.Size(45, 23)
        Me.lblcolores.TabIndex = 29
        Me.lblcolores.Text = "Color"
        Me.lblcolores.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblelcolor
        '
        Me.lblelcolor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblelcolor.Location = New System.Drawing.Point(472, 115)
        Me.lblelcolor.Name = "lblelcolor"
        Me.lblelcolor.Size = New System.Drawing.Size(80, 23)
        Me.lblelcolor.TabIndex = 30
        Me.lblelcolor.Text = ""
        Me.lblelcolor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbltotallote
        '
        Me.lbltotallote.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbltotallote.Location = New System.Drawing.Point(558, 115)
        Me.lbltotallote.Name = "lbltotallote"
        Me.lbltotallote.Size = New System.Drawing.Size(70, 23)
        Me.lbltotallote.TabIndex = 31
        Me.lbltotallote.Text = "0"
        Me.lbltotallote.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotaltyc
        '
        Me.lbltotaltyc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbltotaltyc.Location = New System.Drawing.Point(634, 115)
        Me.lbltotaltyc.Name = "lbltotaltyc"
        Me.lbltotaltyc.Size = New System.Drawing.Size(70, 23)
        Me.lbltotaltyc.TabIndex = 32
        Me.lbltotaltyc.Text = "0"
        Me.lbltotaltyc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblserial
        '
        Me.lblserial.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblserial.Location = New System.Drawing.Point(710, 115)
        Me.lblserial.Name = "lblserial"
        Me.lblserial.Size = New System.Drawing.Size(60, 23)
        Me.lblserial.TabIndex = 33
        Me.lblserial.Text = "0"
        Me.lblserial.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dbajuste
        '
        Me.dbajuste.AllowUserToAddRows = False
        Me.dbajuste.AllowUserToDeleteRows = False
        Me.dbajuste.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbajuste.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {DataGridViewTextBoxColumn41, DataGridViewTextBoxColumn42, DataGridViewTextBoxColumn43, DataGridViewTextBoxColumn44, DataGridViewTextBoxColumn45, DataGridViewTextBoxColumn46, DataGridViewTextBoxColumn47, DataGridViewTextBoxColumn48, DataGridViewTextBoxColumn49, DataGridViewTextBoxColumn50, DataGridViewTextBoxColumn51, DataGridViewTextBoxColumn52, DataGridViewTextBoxColumn53, DataGridViewTextBoxColumn54, DataGridViewTextBoxColumn55, DataGridViewTextBoxColumn56, DataGridViewTextBoxColumn57, DataGridViewTextBoxColumn58, DataGridViewTextBoxColumn59, DataGridViewTextBoxColumn60})
        Me.dbajuste.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbajuste.Name = "dbajuste"
        Me.dbajuste.ReadOnly = True
        Me.dbajuste.RowHeadersVisible = False
        Me.dbajuste.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbajuste.Size = New System.Drawing.Size(600, 200)
        Me.dbajuste.TabIndex = 1
        '
        'DataGridViewTextBoxColumn41
        '
        DataGridViewTextBoxColumn41.HeaderText = "Código"
        DataGridViewTextBoxColumn41.Name = "DataGridViewTextBoxColumn41"
        '
        'DataGridViewTextBoxColumn42
        '
        DataGridViewTextBoxColumn42.HeaderText = "Descripción"
        DataGridViewTextBoxColumn42.Name = "DataGridViewTextBoxColumn42"
        '
        'DataGridViewTextBoxColumn43
        '
        DataGridViewTextBoxColumn43.HeaderText = "Costo"
        DataGridViewTextBoxColumn43.Name = "DataGridViewTextBoxColumn43"
        '
        'DataGridViewTextBoxColumn44
        '
        DataGridViewTextBoxColumn44.HeaderText = "Total Costo"
        DataGridViewTextBoxColumn44.Name = "DataGridViewTextBoxColumn44"
        '
        'DataGridViewTextBoxColumn45
        '
        DataGridViewTextBoxColumn45.HeaderText = "Origen"
        DataGridViewTextBoxColumn45.Name = "DataGridViewTextBoxColumn45"
        '
        'DataGridViewTextBoxColumn46
        '
        DataGridViewTextBoxColumn46.HeaderText = "Cantidad"
        DataGridViewTextBoxColumn46.Name = "DataGridViewTextBoxColumn46"
        '
        'DataGridViewTextBoxColumn47
        '
        DataGridViewTextBoxColumn47.HeaderText = "Precio"
        DataGridViewTextBoxColumn47.Name = "DataGridViewTextBoxColumn47"
        '
        'DataGridViewTextBoxColumn48
        '
        DataGridViewTextBoxColumn48.HeaderText = "Fecha"
        DataGridViewTextBoxColumn48.Name = "DataGridViewTextBoxColumn48"
        '
        'DataGridViewTextBoxColumn49
        '
        DataGridViewTextBoxColumn49.HeaderText = "Medida"
        DataGridViewTextBoxColumn49.Name = "DataGridViewTextBoxColumn49"
        '
        'DataGridViewTextBoxColumn50
        '
        DataGridViewTextBoxColumn50.HeaderText = "Serial"
        DataGridViewTextBoxColumn50.Name = "DataGridViewTextBoxColumn50"
        '
        'DataGridViewTextBoxColumn51
        '
        DataGridViewTextBoxColumn51.HeaderText = "Referencia"
        DataGridViewTextBoxColumn51.Name = "DataGridViewTextBoxColumn51"
        '
        'DataGridViewTextBoxColumn52
        '
        DataGridViewTextBoxColumn52.HeaderText = "Lote"
        DataGridViewTextBoxColumn52.Name = "DataGridViewTextBoxColumn52"
        '
        'DataGridViewTextBoxColumn53
        '
        DataGridViewTextBoxColumn53.HeaderText = "Fecha Lote"
        DataGridViewTextBoxColumn53.Name = "DataGridViewTextBoxColumn53"
        '
        'DataGridViewTextBoxColumn54
        '
        DataGridViewTextBoxColumn54.HeaderText = "Talla"
        DataGridViewTextBoxColumn54.Name = "DataGridViewTextBoxColumn54"
        '
        'DataGridViewTextBoxColumn55
        '
        DataGridViewTextBoxColumn55.HeaderText = "Color"
        DataGridViewTextBoxColumn55.Name = "DataGridViewTextBoxColumn55"
        '
        'DataGridViewTextBoxColumn56
        '
        DataGridViewTextBoxColumn56.HeaderText = "Tipo"
        DataGridViewTextBoxColumn56.Name = "DataGridViewTextBoxColumn56"
        '
        'DataGridViewTextBoxColumn57
        '
        DataGridViewTextBoxColumn57.HeaderText = "Existencia Anterior"
        DataGridViewTextBoxColumn57.Name = "DataGridViewTextBoxColumn57"
        '
        'DataGridViewTextBoxColumn58
        '
        DataGridViewTextBoxColumn58.HeaderText = "Existencia Actual"
        DataGridViewTextBoxColumn58.Name = "DataGridViewTextBoxColumn58"
        '
        'DataGridViewTextBoxColumn59
        '
        DataGridViewTextBoxColumn59.HeaderText = "Valor Anterior"
        DataGridViewTextBoxColumn59.Name = "DataGridViewTextBoxColumn59"
        '
        'DataGridViewTextBoxColumn60
        '
        DataGridViewTextBoxColumn60.HeaderText = "Valor Actual"
        DataGridViewTextBoxColumn60.Name = "DataGridViewTextBoxColumn60"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(60, 12)
        Me.TabPage2.TabIndex = 2
        Me.TabPage2.Text = "Traslados"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Panel5, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.dbtrl, 0, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(600, 300)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Label30)
        Me.Panel5.Controls.Add(Me.TXTE1)
        Me.Panel5.Controls.Add(Me.Label46)
        Me.Panel5.Controls.Add(Me.CMBE2)
        Me.Panel5.Controls.Add(Me.Label44)
        Me.Panel5.Controls.Add(Me.txtfecha)
        Me.Panel5.Controls.Add(Me.Label31)
        Me.Panel5.Controls.Add(Me.txtfirma)
        Me.Panel5.Controls.Add(Me.Label45)
        Me.Panel5.Controls.Add(Me.txte3)
        Me.Panel5.Controls.Add(Me.Label48)
        Me.Panel5.Controls.Add(Me.txte5)
        Me.Panel5.Controls.Add(Me.GroupBox2)
        Me.Panel5.Controls.Add(Me.GroupBox3)
        Me.Panel5.Controls.Add(Me.Label51)
        Me.Panel5.Controls.Add(Me.txte8)
        Me.Panel5.Controls.Add(Me.Label52)
        Me.Panel5.Controls.Add(Me.txte9)
        Me.Panel5.Controls.Add(Me.Label53)
        Me.Panel5.Controls.Add(Me.txte10)
        Me.Panel5.Controls.Add(Me.chkorden)
        Me.Panel5.Controls.Add(Me.grp2)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Name = "Panel5"
        Me.Panel5.AutoSize = True
        Me.Panel5.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel5.Size = New System.Drawing.Size(900, 292)
        Me.Panel5.TabIndex = 0
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(3, 3)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(90, 23)
        Me.Label30.TabIndex = 0
        Me.Label30.Text = "Responsable"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TXTE1
        '
        Me.TXTE1.Enabled = False
        Me.TXTE1.Location = New System.Drawing.Point(99, 3)
        Me.TXTE1.Name = "TXTE1"
        Me.TXTE1.Size = New System.Drawing.Size(200, 23)
        Me.TXTE1.TabIndex = 1
        '
        'Label46
        '
        Me.Label46.Location = New System.Drawing.Point(305, 3)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(55, 23)
        Me.Label46.TabIndex = 2
        Me.Label46.Text = "Motivo"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CMBE2
        '
        Me.CMBE2.Enabled = False
        Me.CMBE2.FormattingEnabled = True
        Me.CMBE2.Location = New System.Drawing.Point(366, 3)
        Me.CMBE2.Name = "CMBE2"
        Me.CMBE2.Size = New System.Drawing.Size(180, 23)
        Me.CMBE2.TabIndex = 3
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(552, 3)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(45, 23)
        Me.Label44.TabIndex = 4
        Me.Label44.Text = "Fecha"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtfecha
        '
        Me.txtfecha.Location = New System.Drawing.Point(603, 3)
        Me.txtfecha.Name = "txtfecha"
        Me.txtfecha.Size = New System.Drawing.Size(90, 23)
        Me.txtfecha.TabIndex = 5
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(699, 3)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(45, 23)
        Me.Label31.TabIndex = 6
        Me.Label31.Text = "Firma"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtfirma
        '
        Me.txtfirma.Location = New System.Drawing.Point(750, 3)
        Me.txtfirma.Name = "txtfirma"
        Me.txtfirma.Size = New System.Drawing.Size(120, 23)
        Me.txtfirma.TabIndex = 7
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(3, 32)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(90, 23)
        Me.Label45.TabIndex = 8
        Me.Label45.Text = "Explicación"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txte3
        '
        Me.txte3.Enabled = False
        Me.txte3.Location = New System.Drawing.Point(99, 32)
        Me.txte3.Name = "txte3"
        Me.txte3.Size = New System.Drawing.Size(435, 23)
        Me.txte3.TabIndex = 9
        '
        'Label48
        '
        Me.Label48.Location = New System.Drawing.Point(540, 32)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(45, 23)
        Me.Label48.TabIndex = 10
        Me.Label48.Text = "Recibe"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txte5
        '
        Me.txte5.Enabled = False
        Me.txte5.Location = New System.Drawing.Point(591, 32)
        Me.txte5.Name = "txte5"
        Me.txte5.Size = New System.Drawing.Size(200, 23)
        Me.txte5.TabIndex = 11
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label33)
        Me.GroupBox2.Controls.Add(Me.cmbe4)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.lblori)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 61)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(364, 78)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Origen"
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(6, 20)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(90, 23)
        Me.Label33.TabIndex = 0
        Me.Label33.Text = "Origen"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbe4
        '
        Me.cmbe4.Enabled = False
        Me.cmbe4.FormattingEnabled = True
        Me.cmbe4.Location = New System.Drawing.Point(102, 20)
        Me.cmbe4.Name = "cmbe4"
        Me.cmbe4.Size = New System.Drawing.Size(150, 23)
        Me.cmbe4.TabIndex = 1
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(6, 49)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(90, 23)
        Me.Label23.TabIndex = 2
        Me.Label23.Text = "Seleccionado"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblori
        '
        Me.lblori.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblori.Location = New System.Drawing.Point(102, 49)
        Me.lblori.Name = "lblori"
        Me.lblori.Size = New System.Drawing.Size(250, 23)
        Me.lblori.TabIndex = 3
        Me.lblori.Text = "¡No se ha Seleccionado origen!"
        Me.lblori.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label47)
        Me.GroupBox3.Controls.Add(Me.cmbe7)
        Me.GroupBox3.Controls.Add(Me.Label50)
        Me.GroupBox3.Controls.Add(Me.txte6)
        Me.GroupBox3.Controls.Add(Me.Label32)
        Me.GroupBox3.Controls.Add(Me.lbldest)
        Me.GroupBox3.Location = New System.Drawing.Point(373, 61)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(436, 78)
        Me.GroupBox3.TabIndex = 13
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Destino"
        '
        'Label47
        '
        Me.Label47.Location = New System.Drawing.Point(6, 20)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(90, 23)
        Me.Label47.TabIndex = 0
        Me.Label47.Text = "Destino"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbe7
        '
        Me.cmbe7.Enabled = False
        Me.cmbe7.FormattingEnabled = True
        Me.cmbe7.Location = New System.Drawing.Point(102, 20)
        Me.cmbe7.Name = "cmbe7"
        Me.cmbe7.Size = New System.Drawing.Size(150, 23)
        Me.cmbe7.TabIndex = 1
        '
        'Label50
        '
        Me.Label50.Location = New System.Drawing.Point(258, 20)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(40, 23)
        Me.Label50.TabIndex = 2
        Me.Label50.Text = "Dpto."
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txte6
        '
        Me.txte6.Enabled = False
        Me.txte6.Location = New System.Drawing.Point(304, 20)
        Me.txte6.Name = "txte6"
        Me.txte6.Size = New System.Drawing.Size(120, 23)
        Me.txte6.TabIndex = 3
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(6, 49)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(90, 23)
        Me.Label32.TabIndex = 4
        Me.Label32.Text = "Seleccionado"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbldest
        '
        Me.lbldest.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbldest.Location = New System.Drawing.Point(102, 49)
        Me.lbldest.Name = "lbldest"
        Me.lbldest.Size = New System.Drawing.Size(250, 23)
        Me.lbldest.TabIndex = 5
        Me.lbldest.Text = "¡No se ha Seleccionado Destino!"
        Me.lbldest.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label51
        '
        Me.Label51.Location = New System.Drawing.Point(3, 145)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(90, 23)
        Me.Label51.TabIndex = 14
        Me.Label51.Text = "Transporte"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txte8
        '
        Me.txte8.Enabled = False
        Me.txte8.Location = New System.Drawing.Point(99, 145)
        Me.txte8.Name = "txte8"
        Me.txte8.Size = New System.Drawing.Size(120, 23)
        Me.txte8.TabIndex = 15
        '
        'Label52
        '
        Me.Label52.Location = New System.Drawing.Point(225, 145)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(85, 23)
        Me.Label52.TabIndex = 16
        Me.Label52.Text = "Cajas/Bultos"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txte9
        '
        Me.txte9.Enabled = False
        Me.txte9.Location = New System.Drawing.Point(316, 145)
        Me.txte9.Name = "txte9"
        Me.txte9.Size = New System.Drawing.Size(80, 23)
        Me.txte9.TabIndex = 17
        '
        'Label53
        '
        Me.Label53.Location = New System.Drawing.Point(402, 145)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(45, 23)
        Me.Label53.TabIndex = 18
        Me.Label53.Text = "Otros"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txte10
        '
        Me.txte10.Enabled = False
        Me.txte10.Location = New System.Drawing.Point(453, 145)
        Me.txte10.Name = "txte10"
        Me.txte10.Size = New System.Drawing.Size(150, 23)
        Me.txte10.TabIndex = 19
        '
        'chkorden
        '
        Me.chkorden.AutoSize = True
        Me.chkorden.Enabled = False
        Me.chkorden.Location = New System.Drawing.Point(609, 145)
        Me.chkorden.Name = "chkorden"
        Me.chkorden.Size = New System.Drawing.Size(194, 23)
        Me.chkorden.TabIndex = 20
        Me.chkorden.Text = "Imprimir al procesar"
        Me.chkorden.UseVisualStyleBackColor = True
        '
        'grp2
        '
        Me.grp2.Controls.Add(Me.Label24)
        Me.grp2.Controls.Add(Me.te1)
        Me.grp2.Controls.Add(Me.btn1)
        Me.grp2.Controls.Add(Me.lblcodigo)
        Me.grp2.Controls.Add(Me.Label28)
        Me.grp2.Controls.Add(Me.te2)
        Me.grp2.Controls.Add(Me.Label34)
        Me.grp2.Controls.Add(Me.te3)
        Me.grp2.Controls.Add(Me.Label35)
        Me.grp2.Controls.Add(Me.te4)
        Me.grp2.Controls.Add(Me.Label36)
        Me.grp2.Controls.Add(Me.te5)
        Me.grp2.Controls.Add(Me.Label41)
        Me.grp2.Controls.Add(Me.txtc1)
        Me.grp2.Controls.Add(Me.cmdagrg)
        Me.grp2.Controls.Add(Me.txttip1)
        Me.grp2.Controls.Add(Me.Label37)
        Me.grp2.Controls.Add(Me.te6)
        Me.grp2.Controls.Add(Me.Label38)
        Me.grp2.Controls.Add(Me.te7)
        Me.grp2.Controls.Add(Me.Label39)
        Me.grp2.Controls.Add(Me.te8)
        Me.grp2.Controls.Add(Me.Label40)
        Me.grp2.Controls.Add(Me.te9)
        Me.grp2.Enabled = False
        Me.grp2.Location = New System.Drawing.Point(3, 174)
        Me.grp2.Name = "grp2"
        Me.grp2.Size = New System.Drawing.Size(888, 115)
        Me.grp2.TabIndex = 21
        Me.grp2.TabStop = False
        Me.grp2.Text = "Producto"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(6, 20)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(80, 23)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "Código"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'te1
        '
        Me.te1.Location = New System.Drawing.Point(92, 20)
        Me.te1.Name = "te1"
        Me.te1.Size = New System.Drawing.Size(130, 23)
        Me.te1.TabIndex = 1
        '
        'btn1
        '
        Me.btn1.Image = Global.JalvaFen.My.Resources.Resources.buscar
        Me.btn1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn1.Location = New System.Drawing.Point(228, 20)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(90, 27)
        Me.btn1.TabIndex = 2
        Me.btn1.Text = "Buscar"
        Me.btn1.UseVisualStyleBackColor = True
        '
        'lblcodigo
        '
        Me.lblcodigo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcodigo.Location = New System.Drawing.Point(324, 20)
        Me.lblcodigo.Name = "lblcodigo"
        Me.lblcodigo.Size = New System.Drawing.Size(120, 23)
        Me.lblcodigo.TabIndex = 3
        Me.lblcodigo.Text = ""
        Me.lblcodigo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(450, 20)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(80, 23)
        Me.Label28.TabIndex = 4
        Me.Label28.Text = "Descripción"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'te2
        '
        Me.te2.Location = New System.Drawing.Point(536, 20)
        Me.te2.Name = "te2"
        Me.te2.Size = New System.Drawing.Size(340, 23)
        Me.te2.TabIndex = 5
        '
        'Label34
        '
        Me.Label34.Location = New System.Drawing.Point(6, 53)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(80, 23)
        Me.Label34.TabIndex = 6
        Me.Label34.Text = "Costo"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'te3
        '
        Me.te3.Location = New System.Drawing.Point(92, 53)
        Me.te3.Name = "te3"
        Me.te3.Size = New System.Drawing.Size(90, 23)
        Me.te3.TabIndex = 7
        Me.te3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(188, 53)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(55, 23)
        Me.Label35.TabIndex = 8
        Me.Label35.Text = "Medida"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'te4
        '
        Me.te4.Location = New System.Drawing.Point(249, 53)
        Me.te4.Name = "te4"
        Me.te4.Size = New System.Drawing.Size(60, 23)
        Me.te4.TabIndex = 9
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(315, 53)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(50, 23)
        Me.Label36.TabIndex = 10
        Me.Label36.Text = "Precio"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'te5
        '
        Me.te5.Location = New System.Drawing.Point(371, 53)
        Me.te5.Name = "te5"
        Me.te5.Size = New System.Drawing.Size(90, 23)
        Me.te5.TabIndex = 11
        Me.te5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(467, 53)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(60, 23)
        Me.Label41.TabIndex = 12
        Me.Label41.Text = "Cantidad"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtc1
        '
        Me.txtc1.Location = New System.Drawing.Point(533, 53)
        Me.txtc1.Name = "txtc1"
        Me.txtc1.Size = New System.Drawing.Size(90, 23)
        Me.txtc1.TabIndex = 13
        Me.txtc1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdagrg
        '
        Me.cmdagrg.Image = Global.JalvaFen.My.Resources.Resources.add
        Me.cmdagrg.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdagrg.Location = New System.Drawing.Point(629, 53)
        Me.cmdagrg.Name = "cmdagrg"
        Me.cmdagrg.Size = New System.Drawing.Size(100, 27)
        Me.cmdagrg.TabIndex = 14
        Me.cmdagrg.Text = "Agregar"
        Me.cmdagrg.UseVisualStyleBackColor = True
        '
        'txttip1
        '
        Me.txttip1.Location = New System.Drawing.Point(735, 53)
        Me.txttip1.Name = "txttip1"
        Me.txttip1.Size = New System.Drawing.Size(30, 23)
        Me.txttip1.TabIndex = 15
        Me.txttip1.Visible = False
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(6, 86)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(80, 23)
        Me.Label37.TabIndex = 16
        Me.Label37.Text = "Exist. Local"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'te6
        '
        Me.te6.Location = New System.Drawing.Point(92, 86)
        Me.te6.Name = "te6"
        Me.te6.Size = New System.Drawing.Size(80, 23)
        Me.te6.TabIndex = 17
        Me.te6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(178, 86)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(75, 23)
        Me.Label38.TabIndex = 18
        Me.Label38.Text = "Depósito 1"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'te7
        '
        Me.te7.Location = New System.Drawing.Point(259, 86)
        Me.te7.Name = "te7"
        Me.te7.Size = New System.Drawing.Size(80, 23)
        Me.te7.TabIndex = 19
        Me.te7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(345, 86)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(75, 23)
        Me.Label39.TabIndex = 20
        Me.Label39.Text = "Depósito 2"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'te8
        '
        Me.te8.Location = New System.Drawing.Point(426, 86)
        Me.te8.Name = "te8"
        Me.te8.Size = New System.Drawing.Size(80, 23)
        Me.te8.TabIndex = 21
        Me.te8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(512, 86)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(75, 23)
        Me.Label40.TabIndex = 22
        Me.Label40.Text = "Depósito 3"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'te9
        '
        Me.te9.Location = New System.Drawing.Point(593, 86)
        Me.te9.Name = "te9"
        Me.te9.Size = New System.Drawing.Size(80, 23)
        Me.te9.TabIndex = 23
        Me.te9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dbtrl
        '
        Me.dbtrl.AllowUserToAddRows = False
        Me.dbtrl.AllowUserToDeleteRows = False
        Me.dbtrl.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbtrl.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {DataGridViewTextBoxColumn61, DataGridViewTextBoxColumn62, DataGridViewTextBoxColumn63, DataGridViewTextBoxColumn64, DataGridViewTextBoxColumn65, DataGridViewTextBoxColumn66, DataGridViewTextBoxColumn67, DataGridViewTextBoxColumn68, DataGridViewTextBoxColumn69, DataGridViewTextBoxColumn70, DataGridViewTextBoxColumn71, DataGridViewTextBoxColumn72, DataGridViewTextBoxColumn73, DataGridViewTextBoxColumn74, DataGridViewTextBoxColumn75, DataGridViewTextBoxColumn76, DataGridViewTextBoxColumn77, DataGridViewTextBoxColumn78, DataGridViewTextBoxColumn79, DataGridViewTextBoxColumn80, DataGridViewTextBoxColumn81})
        Me.dbtrl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbtrl.Name = "dbtrl"
        Me.dbtrl.ReadOnly = True
        Me.dbtrl.RowHeadersVisible = False
        Me.dbtrl.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbtrl.Size = New System.Drawing.Size(600, 200)
        Me.dbtrl.TabIndex = 1
        '
        'DataGridViewTextBoxColumn61
        '
        DataGridViewTextBoxColumn61.HeaderText = "Código"
        DataGridViewTextBoxColumn61.Name = "DataGridViewTextBoxColumn61"
        '
        'DataGridViewTextBoxColumn62
        '
        DataGridViewTextBoxColumn62.HeaderText = "Descripción"
        DataGridViewTextBoxColumn62.Name = "DataGridViewTextBoxColumn62"
        '
        'DataGridViewTextBoxColumn63
        '
        DataGridViewTextBoxColumn63.HeaderText = "Costo"
        DataGridViewTextBoxColumn63.Name = "DataGridViewTextBoxColumn63"
        '
        'DataGridViewTextBoxColumn64
        '
        DataGridViewTextBoxColumn64.HeaderText = "Total Costo"
        DataGridViewTextBoxColumn64.Name = "DataGridViewTextBoxColumn64"
        '
        'DataGridViewTextBoxColumn65
        '
        DataGridViewTextBoxColumn65.HeaderText = "Origen"
        DataGridViewTextBoxColumn65.Name = "DataGridViewTextBoxColumn65"
        '
        'DataGridViewTextBoxColumn66
        '
        DataGridViewTextBoxColumn66.HeaderText = "Destino"
        DataGridViewTextBoxColumn66.Name = "DataGridViewTextBoxColumn66"
        '
        'DataGridViewTextBoxColumn67
        '
        DataGridViewTextBoxColumn67.HeaderText = "Cantidad"
        DataGridViewTextBoxColumn67.Name = "DataGridViewTextBoxColumn67"
        '
        'DataGridViewTextBoxColumn68
        '
        DataGridViewTextBoxColumn68.HeaderText = "Precio"
        DataGridViewTextBoxColumn68.Name = "DataGridViewTextBoxColumn68"
        '
        'DataGridViewTextBoxColumn69
        '
        DataGridViewTextBoxColumn69.HeaderText = "Fecha"
        DataGridViewTextBoxColumn69.Name = "DataGridViewTextBoxColumn69"
        '
        'DataGridViewTextBoxColumn70
        '
        DataGridViewTextBoxColumn70.HeaderText = "Medida"
        DataGridViewTextBoxColumn70.Name = "DataGridViewTextBoxColumn70"
        '
        'DataGridViewTextBoxColumn71
        '
        DataGridViewTextBoxColumn71.HeaderText = "Serial"
        DataGridViewTextBoxColumn71.Name = "DataGridViewTextBoxColumn71"
        '
        'DataGridViewTextBoxColumn72
        '
        DataGridViewTextBoxColumn72.HeaderText = "Referencia"
        DataGridViewTextBoxColumn72.Name = "DataGridViewTextBoxColumn72"
        '
        'DataGridViewTextBoxColumn73
        '
        DataGridViewTextBoxColumn73.HeaderText = "Lote"
        DataGridViewTextBoxColumn73.Name = "DataGridViewTextBoxColumn73"
        '
        'DataGridViewTextBoxColumn74
        '
        DataGridViewTextBoxColumn74.HeaderText = "Fecha Lote"
        DataGridViewTextBoxColumn74.Name = "DataGridViewTextBoxColumn74"
        '
        'DataGridViewTextBoxColumn75
        '
        DataGridViewTextBoxColumn75.HeaderText = "Talla"
        DataGridViewTextBoxColumn75.Name = "DataGridViewTextBoxColumn75"
        '
        'DataGridViewTextBoxColumn76
        '
        DataGridViewTextBoxColumn76.HeaderText = "Color"
        DataGridViewTextBoxColumn76.Name = "DataGridViewTextBoxColumn76"
        '
        'DataGridViewTextBoxColumn77
        '
        DataGridViewTextBoxColumn77.HeaderText = "Tipo"
        DataGridViewTextBoxColumn77.Name = "DataGridViewTextBoxColumn77"
        '
        'DataGridViewTextBoxColumn78
        '
        DataGridViewTextBoxColumn78.HeaderText = "Existencia Anterior"
        DataGridViewTextBoxColumn78.Name = "DataGridViewTextBoxColumn78"
        '
        'DataGridViewTextBoxColumn79
        '
        DataGridViewTextBoxColumn79.HeaderText = "Existencia Actual"
        DataGridViewTextBoxColumn79.Name = "DataGridViewTextBoxColumn79"
        '
        'DataGridViewTextBoxColumn80
        '
        DataGridViewTextBoxColumn80.HeaderText = "Valor Anterior"
        DataGridViewTextBoxColumn80.Name = "DataGridViewTextBoxColumn80"
        '
        'DataGridViewTextBoxColumn81
        '
        DataGridViewTextBoxColumn81.HeaderText = "Valor Actual"
        DataGridViewTextBoxColumn81.Name = "DataGridViewTextBoxColumn81"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GP6)
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel4)
        Me.TabPage4.Controls.Add(Me.Panel7)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(60, 12)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Sucursal"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GP6
        '
        Me.GP6.ColumnCount = 1
        Me.GP6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.GP6.Controls.Add(Me.Panel8, 0, 0)
        Me.GP6.Controls.Add(Me.db4, 0, 1)
        Me.GP6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GP6.Name = "GP6"
        Me.GP6.RowCount = 2
        Me.GP6.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.GP6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.GP6.Size = New System.Drawing.Size(600, 300)
        Me.GP6.TabIndex = 0
        Me.GP6.Visible = False
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.GroupBox8)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel8.Name = "Panel8"
        Me.Panel8.AutoSize = True
        Me.Panel8.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel8.Size = New System.Drawing.Size(786, 146)
        Me.Panel8.TabIndex = 0
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label82)
        Me.GroupBox8.Controls.Add(Me.n1)
        Me.GroupBox8.Controls.Add(Me.Button9)
        Me.GroupBox8.Controls.Add(Me.Button7)
        Me.GroupBox8.Controls.Add(Me.Label83)
        Me.GroupBox8.Controls.Add(Me.lblrecibo)
        Me.GroupBox8.Controls.Add(Me.lbltrass1)
        Me.GroupBox8.Controls.Add(Me.Label5)
        Me.GroupBox8.Controls.Add(Me.nx1)
        Me.GroupBox8.Controls.Add(Me.Label22)
        Me.GroupBox8.Controls.Add(Me.nx2)
        Me.GroupBox8.Controls.Add(Me.Label84)
        Me.GroupBox8.Controls.Add(Me.nx3)
        Me.GroupBox8.Controls.Add(Me.Label86)
        Me.GroupBox8.Controls.Add(Me.nx4)
        Me.GroupBox8.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(774, 140)
        Me.GroupBox8.TabIndex = 0
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Datos de la Sucursal"
        '
        'Label82
        '
        Me.Label82.Location = New System.Drawing.Point(6, 20)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(100, 23)
        Me.Label82.TabIndex = 0
        Me.Label82.Text = "Sucursal Nro."
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'n1
        '
        Me.n1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.n1.Location = New System.Drawing.Point(112, 20)
        Me.n1.Name = "n1"
        Me.n1.Size = New System.Drawing.Size(60, 23)
        Me.n1.TabIndex = 1
        Me.n1.Text = "0"
        Me.n1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button9
        '
        Me.Button9.Image = Global.JalvaFen.My.Resources.Resources.buscar
        Me.Button9.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button9.Location = New System.Drawing.Point(178, 20)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(170, 27)
        Me.Button9.TabIndex = 2
        Me.Button9.Text = "Seleccionar Sucursal"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Image = Global.JalvaFen.My.Resources.Resources.clear
        Me.Button7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button7.Location = New System.Drawing.Point(354, 20)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(100, 27)
        Me.Button7.TabIndex = 3
        Me.Button7.Text = "Limpiar"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Label83
        '
        Me.Label83.Location = New System.Drawing.Point(460, 20)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(60, 23)
        Me.Label83.TabIndex = 4
        Me.Label83.Text = "Destino"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblrecibo
        '
        Me.lblrecibo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblrecibo.Location = New System.Drawing.Point(526, 20)
        Me.lblrecibo.Name = "lblrecibo"
        Me.lblrecibo.Size = New System.Drawing.Size(200, 23)
        Me.lblrecibo.TabIndex = 5
        Me.lblrecibo.Text = ""
        Me.lblrecibo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbltrass1
        '
        Me.lbltrass1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbltrass1.Location = New System.Drawing.Point(732, 20)
        Me.lbltrass1.Name = "lbltrass1"
        Me.lbltrass1.Size = New System.Drawing.Size(30, 23)
        Me.lbltrass1.TabIndex = 6
        Me.lbltrass1.Text = "0"
        Me.lbltrass1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltrass1.Visible = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(6, 53)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 23)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Nombre"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nx1
        '
        Me.nx1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.nx1.Location = New System.Drawing.Point(112, 53)
        Me.nx1.Name = "nx1"
        Me.nx1.Size = New System.Drawing.Size(300, 23)
        Me.nx1.TabIndex = 8
        Me.nx1.Text = ""
        Me.nx1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(6, 82)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(100, 23)
        Me.Label22.TabIndex = 9
        Me.Label22.Text = "Servidor"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nx2
        '
        Me.nx2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.nx2.Location = New System.Drawing.Point(112, 82)
        Me.nx2.Name = "nx2"
        Me.nx2.Size = New System.Drawing.Size(200, 23)
        Me.nx2.TabIndex = 10
        Me.nx2.Text = ""
        Me.nx2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label84
        '
        Me.Label84.Location = New System.Drawing.Point(318, 82)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(100, 23)
        Me.Label84.TabIndex = 11
        Me.Label84.Text = "Base de datos"
        Me.Label84.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nx3
        '
        Me.nx3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.nx3.Location = New System.Drawing.Point(424, 82)
        Me.nx3.Name = "nx3"
        Me.nx3.Size = New System.Drawing.Size(200, 23)
        Me.nx3.TabIndex = 12
        Me.nx3.Text = ""
        Me.nx3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label86
        '
        Me.Label86.Location = New System.Drawing.Point(6, 111)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(100, 23)
        Me.Label86.TabIndex = 13
        Me.Label86.Text = "Dirección"
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nx4
        '
        Me.nx4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.nx4.Location = New System.Drawing.Point(112, 111)
        Me.nx4.Name = "nx4"
        Me.nx4.Size = New System.Drawing.Size(506, 23)
        Me.nx4.TabIndex = 14
        Me.nx4.Text = ""
        Me.nx4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'db4
        '
        Me.db4.AllowUserToAddRows = False
        Me.db4.AllowUserToDeleteRows = False
        Me.db4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db4.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {DataGridViewTextBoxColumn91, DataGridViewTextBoxColumn92, DataGridViewTextBoxColumn93, DataGridViewTextBoxColumn94, DataGridViewTextBoxColumn95, DataGridViewTextBoxColumn96, DataGridViewTextBoxColumn97, DataGridViewTextBoxColumn98, DataGridViewTextBoxColumn99, DataGridViewTextBoxColumn100, DataGridViewTextBoxColumn101})
        Me.db4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db4.Name = "db4"
        Me.db4.ReadOnly = True
        Me.db4.RowHeadersVisible = False
        Me.db4.Size = New System.Drawing.Size(600, 200)
        Me.db4.TabIndex = 1
        '
        'DataGridViewTextBoxColumn91
        '
        DataGridViewTextBoxColumn91.HeaderText = "Código"
        DataGridViewTextBoxColumn91.Name = "DataGridViewTextBoxColumn91"
        '
        'DataGridViewTextBoxColumn92
        '
        DataGridViewTextBoxColumn92.HeaderText = "Descripción"
        DataGridViewTextBoxColumn92.Name = "DataGridViewTextBoxColumn92"
        '
        'DataGridViewTextBoxColumn93
        '
        DataGridViewTextBoxColumn93.HeaderText = "Costo"
        DataGridViewTextBoxColumn93.Name = "DataGridViewTextBoxColumn93"
        '
        'DataGridViewTextBoxColumn94
        '
        DataGridViewTextBoxColumn94.HeaderText = "Total Costo"
        DataGridViewTextBoxColumn94.Name = "DataGridViewTextBoxColumn94"
        '
        'DataGridViewTextBoxColumn95
        '
        DataGridViewTextBoxColumn95.HeaderText = "Origen"
        DataGridViewTextBoxColumn95.Name = "DataGridViewTextBoxColumn95"
        '
        'DataGridViewTextBoxColumn96
        '
        DataGridViewTextBoxColumn96.HeaderText = "Destino"
        DataGridViewTextBoxColumn96.Name = "DataGridViewTextBoxColumn96"
        '
        'DataGridViewTextBoxColumn97
        '
        DataGridViewTextBoxColumn97.HeaderText = "Cantidad"
        DataGridViewTextBoxColumn97.Name = "DataGridViewTextBoxColumn97"
        '
        'DataGridViewTextBoxColumn98
        '
        DataGridViewTextBoxColumn98.HeaderText = "Precio"
        DataGridViewTextBoxColumn98.Name = "DataGridViewTextBoxColumn98"
        '
        'DataGridViewTextBoxColumn99
        '
        DataGridViewTextBoxColumn99.HeaderText = "Fecha"
        DataGridViewTextBoxColumn99.Name = "DataGridViewTextBoxColumn99"
        '
        'DataGridViewTextBoxColumn100
        '
        DataGridViewTextBoxColumn100.HeaderText = "Medida"
        DataGridViewTextBoxColumn100.Name = "DataGridViewTextBoxColumn100"
        '
        'DataGridViewTextBoxColumn101
        '
        DataGridViewTextBoxColumn101.HeaderText = "Serial"
        DataGridViewTextBoxColumn101.Name = "DataGridViewTextBoxColumn101"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Panel6, 0, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(600, 300)
        Me.TableLayoutPanel4.TabIndex = 1
        Me.TableLayoutPanel4.Visible = False
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Label25)
        Me.Panel6.Controls.Add(Me.GroupBox1)
        Me.Panel6.Controls.Add(Me.GroupBox4)
        Me.Panel6.Controls.Add(Me.GroupBox5)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(798, 256)
        Me.Panel6.TabIndex = 0
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(3, 3)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(59, 23)
        Me.Label25.TabIndex = 0
        Me.Label25.Text = "Label25"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.TextBox4)
        Me.GroupBox1.Controls.Add(Me.Label49)
        Me.GroupBox1.Controls.Add(Me.TextBox5)
        Me.GroupBox1.Controls.Add(Me.Label54)
        Me.GroupBox1.Controls.Add(Me.TextBox6)
        Me.GroupBox1.Controls.Add(Me.Label55)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.Label56)
        Me.GroupBox1.Controls.Add(Me.TextBox7)
        Me.GroupBox1.Controls.Add(Me.Label57)
        Me.GroupBox1.Controls.Add(Me.TextBox8)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(786, 78)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "GroupBox1"
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(6, 20)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(59, 23)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "Label27"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(71, 20)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(120, 23)
        Me.TextBox1.TabIndex = 1
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(197, 20)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(59, 23)
        Me.Label29.TabIndex = 2
        Me.Label29.Text = "Label29"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(262, 20)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(120, 23)
        Me.TextBox4.TabIndex = 3
        '
        'Label49
        '
        Me.Label49.Location = New System.Drawing.Point(388, 20)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(59, 23)
        Me.Label49.TabIndex = 4
        Me.Label49.Text = "Label49"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(453, 20)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(120, 23)
        Me.TextBox5.TabIndex = 5
        '
        'Label54
        '
        Me.Label54.Location = New System.Drawing.Point(6, 49)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(59, 23)
        Me.Label54.TabIndex = 6
        Me.Label54.Text = "Label54"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(71, 49)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(120, 23)
        Me.TextBox6.TabIndex = 7
        '
        'Label55
        '
        Me.Label55.Location = New System.Drawing.Point(197, 49)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(59, 23)
        Me.Label55.TabIndex = 8
        Me.Label55.Text = "Label55"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(262, 49)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(130, 23)
        Me.ComboBox1.TabIndex = 9
        '
        'Label56
        '
        Me.Label56.Location = New System.Drawing.Point(398, 49)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(59, 23)
        Me.Label56.TabIndex = 10
        Me.Label56.Text = "Label56"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(463, 49)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(120, 23)
        Me.TextBox7.TabIndex = 11
        '
        'Label57
        '
        Me.Label57.Location = New System.Drawing.Point(589, 49)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(59, 23)
        Me.Label57.TabIndex = 12
        Me.Label57.Text = "Label57"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(654, 49)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(120, 23)
        Me.TextBox8.TabIndex = 13
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label58)
        Me.GroupBox4.Controls.Add(Me.TextBox9)
        Me.GroupBox4.Controls.Add(Me.Label59)
        Me.GroupBox4.Controls.Add(Me.ComboBox2)
        Me.GroupBox4.Controls.Add(Me.Label60)
        Me.GroupBox4.Controls.Add(Me.ComboBox3)
        Me.GroupBox4.Controls.Add(Me.Label61)
        Me.GroupBox4.Controls.Add(Me.TextBox10)
        Me.GroupBox4.Controls.Add(Me.Label62)
        Me.GroupBox4.Controls.Add(Me.Label63)
        Me.GroupBox4.Location = New System.Drawing.Point(3, 116)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(605, 78)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "GroupBox4"
        '
        'Label58
        '
        Me.Label58.Location = New System.Drawing.Point(6, 20)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(59, 23)
        Me.Label58.TabIndex = 0
        Me.Label58.Text = "Label58"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(71, 20)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(120, 23)
        Me.TextBox9.TabIndex = 1
        '
        'Label59
        '
        Me.Label59.Location = New System.Drawing.Point(197, 20)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(59, 23)
        Me.Label59.TabIndex = 2
        Me.Label59.Text = "Label59"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(262, 20)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(130, 23)
        Me.ComboBox2.TabIndex = 3
        '
        'Label60
        '
        Me.Label60.Location = New System.Drawing.Point(398, 20)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(59, 23)
        Me.Label60.TabIndex = 4
        Me.Label60.Text = "Label60"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(463, 20)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(130, 23)
        Me.ComboBox3.TabIndex = 5
        '
        'Label61
        '
        Me.Label61.Location = New System.Drawing.Point(6, 49)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(59, 23)
        Me.Label61.TabIndex = 6
        Me.Label61.Text = "Label61"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(71, 49)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(120, 23)
        Me.TextBox10.TabIndex = 7
        '
        'Label62
        '
        Me.Label62.Location = New System.Drawing.Point(197, 49)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(59, 23)
        Me.Label62.TabIndex = 8
        Me.Label62.Text = "Label62"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label63
        '
        Me.Label63.Location = New System.Drawing.Point(262, 49)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(59, 23)
        Me.Label63.TabIndex = 9
        Me.Label63.Text = "Label63"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label64)
        Me.GroupBox5.Controls.Add(Me.TextBox11)
        Me.GroupBox5.Controls.Add(Me.Button1)
        Me.GroupBox5.Controls.Add(Me.Label65)
        Me.GroupBox5.Controls.Add(Me.Label66)
        Me.GroupBox5.Controls.Add(Me.TextBox12)
        Me.GroupBox5.Location = New System.Drawing.Point(3, 200)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(545, 53)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "GroupBox5"
        '
        'Label64
        '
        Me.Label64.Location = New System.Drawing.Point(6, 20)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(59, 23)
        Me.Label64.TabIndex = 0
        Me.Label64.Text = "Label64"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox11
        '
        Me.TextBox11.Location = New System.Drawing.Point(71, 20)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(120, 23)
        Me.TextBox11.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(197, 20)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 27)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label65
        '
        Me.Label65.Location = New System.Drawing.Point(283, 20)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(59, 23)
        Me.Label65.TabIndex = 3
        Me.Label65.Text = "Label65"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label66
        '
        Me.Label66.Location = New System.Drawing.Point(348, 20)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(59, 23)
        Me.Label66.TabIndex = 4
        Me.Label66.Text = "Label66"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox12
        '
        Me.TextBox12.Location = New System.Drawing.Point(413, 20)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(120, 23)
        Me.TextBox12.TabIndex = 5
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Label67)
        Me.Panel7.Controls.Add(Me.TextBox13)
        Me.Panel7.Controls.Add(Me.Label68)
        Me.Panel7.Controls.Add(Me.TextBox14)
        Me.Panel7.Controls.Add(Me.Label69)
        Me.Panel7.Controls.Add(Me.TextBox16)
        Me.Panel7.Controls.Add(Me.Label70)
        Me.Panel7.Controls.Add(Me.TextBox17)
        Me.Panel7.Controls.Add(Me.Label71)
        Me.Panel7.Controls.Add(Me.TextBox18)
        Me.Panel7.Controls.Add(Me.Label72)
        Me.Panel7.Controls.Add(Me.TextBox19)
        Me.Panel7.Controls.Add(Me.Label73)
        Me.Panel7.Controls.Add(Me.TextBox20)
        Me.Panel7.Controls.Add(Me.Label74)
        Me.Panel7.Controls.Add(Me.Button3)
        Me.Panel7.Controls.Add(Me.TextBox21)
        Me.Panel7.Controls.Add(Me.Label75)
        Me.Panel7.Controls.Add(Me.CheckBox2)
        Me.Panel7.Controls.Add(Me.Label76)
        Me.Panel7.Controls.Add(Me.TextBox22)
        Me.Panel7.Controls.Add(Me.TextBox23)
        Me.Panel7.Controls.Add(Me.Label77)
        Me.Panel7.Controls.Add(Me.Button4)
        Me.Panel7.Controls.Add(Me.Button5)
        Me.Panel7.Controls.Add(Me.Label78)
        Me.Panel7.Controls.Add(Me.Label79)
        Me.Panel7.Controls.Add(Me.Label80)
        Me.Panel7.Controls.Add(Me.Label81)
        Me.Panel7.Controls.Add(Me.DataGridView1)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(912, 280)
        Me.Panel7.TabIndex = 2
        Me.Panel7.Visible = False
        '
        'Label67
        '
        Me.Label67.Location = New System.Drawing.Point(3, 3)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(59, 23)
        Me.Label67.TabIndex = 0
        Me.Label67.Text = "Label67"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox13
        '
        Me.TextBox13.Location = New System.Drawing.Point(68, 3)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(120, 23)
        Me.TextBox13.TabIndex = 1
        '
        'Label68
        '
        Me.Label68.Location = New System.Drawing.Point(194, 3)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(59, 23)
        Me.Label68.TabIndex = 2
        Me.Label68.Text = "Label68"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox14
        '
        Me.TextBox14.Location = New System.Drawing.Point(259, 3)
        Me.TextBox14.Name = "TextBox14"
        Me.TextBox14.Size = New System.Drawing.Size(120, 23)
        Me.TextBox14.TabIndex = 3
        '
        'Label69
        '
        Me.Label69.Location = New System.Drawing.Point(385, 3)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(59, 23)
        Me.Label69.TabIndex = 4
        Me.Label69.Text = "Label69"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox16
        '
        Me.TextBox16.Location = New System.Drawing.Point(450, 3)
        Me.TextBox16.Name = "TextBox16"
        Me.TextBox16.Size = New System.Drawing.Size(120, 23)
        Me.TextBox16.TabIndex = 5
        '
        'Label70
        '
        Me.Label70.Location = New System.Drawing.Point(576, 3)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(59, 23)
        Me.Label70.TabIndex = 6
        Me.Label70.Text = "Label70"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox17
        '
        Me.TextBox17.Location = New System.Drawing.Point(641, 3)
        Me.TextBox17.Name = "TextBox17"
        Me.TextBox17.Size = New System.Drawing.Size(120, 23)
        Me.TextBox17.TabIndex = 7
        '
        'Label71
        '
        Me.Label71.Location = New System.Drawing.Point(3, 32)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(59, 23)
        Me.Label71.TabIndex = 8
        Me.Label71.Text = "Label71"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox18
        '
        Me.TextBox18.Location = New System.Drawing.Point(68, 32)
        Me.TextBox18.Name = "TextBox18"
        Me.TextBox18.Size = New System.Drawing.Size(120, 23)
        Me.TextBox18.TabIndex = 9
        '
        'Label72
        '
        Me.Label72.Location = New System.Drawing.Point(194, 32)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(59, 23)
        Me.Label72.TabIndex = 10
        Me.Label72.Text = "Label72"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox19
        '
        Me.TextBox19.Location = New System.Drawing.Point(259, 32)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(120, 23)
        Me.TextBox19.TabIndex = 11
        '
        'Label73
        '
        Me.Label73.Location = New System.Drawing.Point(385, 32)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(59, 23)
        Me.Label73.TabIndex = 12
        Me.Label73.Text = "Label73"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox20
        '
        Me.TextBox20.Location = New System.Drawing.Point(450, 32)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New System.Drawing.Size(120, 23)
        Me.TextBox20.TabIndex = 13
        '
        'Label74
        '
        Me.Label74.Location = New System.Drawing.Point(576, 32)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(59, 23)
        Me.Label74.TabIndex = 14
        Me.Label74.Text = "Label74"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(641, 32)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(80, 27)
        Me.Button3.TabIndex = 15
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'TextBox21
        '
        Me.TextBox21.Location = New System.Drawing.Point(3, 65)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New System.Drawing.Size(120, 23)
        Me.TextBox21.TabIndex = 16
        '
        'Label75
        '
        Me.Label75.Location = New System.Drawing.Point(129, 65)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(59, 23)
        Me.Label75.TabIndex = 17
        Me.Label75.Text = "Label75"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(194, 65)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(106, 23)
        Me.CheckBox2.TabIndex = 18
        Me.CheckBox2.Text = "CheckBox2"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Label76
        '
        Me.Label76.Location = New System.Drawing.Point(306, 65)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(59, 23)
        Me.Label76.TabIndex = 19
        Me.Label76.Text = "Label76"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox22
        '
        Me.TextBox22.Location = New System.Drawing.Point(371, 65)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New System.Drawing.Size(120, 23)
        Me.TextBox22.TabIndex = 20
        '
        'TextBox23
        '
        Me.TextBox23.Location = New System.Drawing.Point(497, 65)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New System.Drawing.Size(120, 23)
        Me.TextBox23.TabIndex = 21
        '
        'Label77
        '
        Me.Label77.Location = New System.Drawing.Point(623, 65)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(59, 23)
        Me.Label77.TabIndex = 22
        Me.Label77.Text = "Label77"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(3, 94)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(80, 27)
        Me.Button4.TabIndex = 23
        Me.Button4.Text = "Button4"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(89, 94)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(80, 27)
        Me.Button5.TabIndex = 24
        Me.Button5.Text = "Button5"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label78
        '
        Me.Label78.Location = New System.Drawing.Point(175, 94)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(59, 23)
        Me.Label78.TabIndex = 25
        Me.Label78.Text = "Label78"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label79
        '
        Me.Label79.Location = New System.Drawing.Point(240, 94)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(59, 23)
        Me.Label79.TabIndex = 26
        Me.Label79.Text = "Label79"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label80
        '
        Me.Label80.Location = New System.Drawing.Point(305, 94)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(59, 23)
        Me.Label80.TabIndex = 27
        Me.Label80.Text = "Label80"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label81
        '
        Me.Label81.Location = New System.Drawing.Point(370, 94)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(59, 23)
        Me.Label81.TabIndex = 28
        Me.Label81.Text = "Label81"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn18, Me.DataGridViewTextBoxColumn19})
        Me.DataGridView1.Location = New System.Drawing.Point(3, 127)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.Size = New System.Drawing.Size(900, 150)
        Me.DataGridView1.TabIndex = 29
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.HeaderText = "Column10"
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.HeaderText = "Column11"
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.HeaderText = "Column12"
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.HeaderText = "Column13"
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.HeaderText = "Column14"
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.HeaderText = "Column15"
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.HeaderText = "Column16"
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.HeaderText = "Column17"
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.HeaderText = "Column18"
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.HeaderText = "Column19"
        '
        'cmstr
        '
        Me.cmstr.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EliminarFilaToolStripMenuItem, Me.ModificarToolStripMenuItem})
        Me.cmstr.Name = "cmstr"
        Me.cmstr.Size = New System.Drawing.Size(181, 48)
        '
        'EliminarFilaToolStripMenuItem
        '
        Me.EliminarFilaToolStripMenuItem.Image = Global.JalvaFen.My.Resources.Resources.delete1
        Me.EliminarFilaToolStripMenuItem.Name = "EliminarFilaToolStripMenuItem"
        Me.EliminarFilaToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.EliminarFilaToolStripMenuItem.Text = "Eliminar Registro"
        '
        'ModificarToolStripMenuItem
        '
        Me.ModificarToolStripMenuItem.Image = Global.JalvaFen.My.Resources.Resources.style_edit
        Me.ModificarToolStripMenuItem.Name = "ModificarToolStripMenuItem"
        Me.ModificarToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.ModificarToolStripMenuItem.Text = "Modificar Registro"
        '
        'Traslados
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(980, 660)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(996, 698)
        Me.Name = "Traslados"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Traslados y Ajustes de Inventario"
        Me.cmstr.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        CType(Me.db4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.GP6.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        CType(Me.dbtrl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp2.ResumeLayout(False)
        Me.grp2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        CType(Me.dbajuste, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp1.ResumeLayout(False)
        Me.grp1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        AddHandler Me.cmdcl.Click, AddressOf Me.cmdcl_Click
        AddHandler Me.cmdpr.Click, AddressOf Me.cmdpr_Click
        AddHandler Me.ToolStripButton7.Click, AddressOf Me.ToolStripButton7_Click
        AddHandler Me.Button9.Click, AddressOf Me.Button9_Click
        AddHandler Me.Button7.Click, AddressOf Me.Button7_Click
        AddHandler Me.Button6.Click, AddressOf Me.Button6_Click
        AddHandler Me.rbd1.CheckedChanged, AddressOf Me.rbd1_CheckedChanged
        AddHandler Me.rbd2.CheckedChanged, AddressOf Me.rbd2_CheckedChanged
        AddHandler Me.date1.ValueChanged, AddressOf Me.date1_ValueChanged
        AddHandler Me.date2.ValueChanged, AddressOf Me.date2_ValueChanged
        AddHandler Me.cmbmoving.GotFocus, AddressOf Me.cmbmoving_GotFocus
        AddHandler Me.cmbmoving.KeyPress, AddressOf Me.cmbmoving_KeyPress
        AddHandler Me.cmbmoving.SelectedIndexChanged, AddressOf Me.cmbmoving_SelectedIndexChanged
        AddHandler Me.RadioButton5.CheckedChanged, AddressOf Me.RadioButton5_CheckedChanged
        AddHandler Me.RadioButton4.CheckedChanged, AddressOf Me.RadioButton4_CheckedChanged
        AddHandler Me.RadioButton6.CheckedChanged, AddressOf Me.RadioButton6_CheckedChanged
        AddHandler Me.RadioButton1.CheckedChanged, AddressOf Me.RadioButton1_CheckedChanged
        AddHandler Me.ToolStripButton2.Click, AddressOf Me.ToolStripButton2_Click
        AddHandler Me.ToolStripButton3.Click, AddressOf Me.ToolStripButton3_Click_1
        AddHandler Me.ExportarListadoHistóricoToolStripMenuItem.Click, AddressOf Me.ExportarListadoHistóricoToolStripMenuItem_Click
        AddHandler Me.ModificarToolStripMenuItem.Click, AddressOf Me.ModificarToolStripMenuItem_Click
        AddHandler Me.TerminalDeRecolecciónToolStripMenuItem.Click, AddressOf Me.TerminalDeRecolecciónToolStripMenuItem_Click
        AddHandler Me.AdministrarDatosRecolectadosToolStripMenuItem.Click, AddressOf Me.AdministrarDatosRecolectadosToolStripMenuItem_Click
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
