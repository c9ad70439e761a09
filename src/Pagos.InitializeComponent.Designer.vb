Partial Class Pagos
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacturarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacturadoManualmenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeleccionarClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlternarPagoExactoPagoMultipleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tladjuntar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.RegresarAVentasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtrifcaja = New System.Windows.Forms.TextBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblidcl = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtnombrecaja = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtdircaja = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txttelcaja = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtemail = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmbjuridica = New System.Windows.Forms.ComboBox()
        Me.cmbidentifica = New System.Windows.Forms.ComboBox()
        Me.cmbcontribuye = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.cmbvende = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.cmbcontrol = New System.Windows.Forms.ComboBox()
        Me.lblinforma = New System.Windows.Forms.Label()
        Me.lblstatus = New System.Windows.Forms.Label()
        Me.tabformasp = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.rbexacto = New System.Windows.Forms.RadioButton()
        Me.rbmultiple = New System.Windows.Forms.RadioButton()
        Me.lblcheckvinc = New System.Windows.Forms.Label()
        Me.btncash = New System.Windows.Forms.Button()
        Me.lblcash = New System.Windows.Forms.Label()
        Me.btndebit = New System.Windows.Forms.Button()
        Me.lbltdebit = New System.Windows.Forms.Label()
        Me.btnvisa = New System.Windows.Forms.Button()
        Me.lbltcredit = New System.Windows.Forms.Label()
        Me.btncheque = New System.Windows.Forms.Button()
        Me.lblcheque = New System.Windows.Forms.Label()
        Me.btnothers = New System.Windows.Forms.Button()
        Me.lblotros = New System.Windows.Forms.Label()
        Me.btnespecial = New System.Windows.Forms.Button()
        Me.lblespecial = New System.Windows.Forms.Label()
        Me.btnsaldo = New System.Windows.Forms.Button()
        Me.lblsaldofav = New System.Windows.Forms.Label()
        Me.btnrettax = New System.Windows.Forms.Button()
        Me.lblreteniva = New System.Windows.Forms.Label()
        Me.btnretislr = New System.Windows.Forms.Button()
        Me.lblretenislr = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblafavor = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lbldeuda1 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtlimite = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.r2 = New System.Windows.Forms.RadioButton()
        Me.r3 = New System.Windows.Forms.RadioButton()
        Me.r4 = New System.Windows.Forms.RadioButton()
        Me.r5 = New System.Windows.Forms.RadioButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Nu1 = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblfechae = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblfechavence = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblultimafecha = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblfechabloq = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.label1 = New System.Windows.Forms.Label()
        Me.lblsub = New System.Windows.Forms.Label()
        Me.btndescuento = New System.Windows.Forms.Button()
        Me.lblprd = New System.Windows.Forms.Label()
        Me.lbldesc1 = New System.Windows.Forms.Label()
        Me.btnservicio = New System.Windows.Forms.Button()
        Me.lblrper = New System.Windows.Forms.Label()
        Me.lblrecar = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblpiva = New System.Windows.Forms.Label()
        Me.lbliva = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblotriva = New System.Windows.Forms.Label()
        Me.lbliva4 = New System.Windows.Forms.Label()
        Me.btnpropina = New System.Windows.Forms.Button()
        Me.lblpropina = New System.Windows.Forms.Label()
        Me.btnretiroefectivo = New System.Windows.Forms.Button()
        Me.lblavanceEf = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblfinal = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblpgo = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblpagado = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.lblcambio = New System.Windows.Forms.Label()
        Me.lbltipodeventa = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.lbladjuntar = New System.Windows.Forms.Label()
        Me.lblsienlaceVpos = New System.Windows.Forms.Label()
        Me.lbldet_tcredit = New System.Windows.Forms.Label()
        Me.lbldet_tdebit = New System.Windows.Forms.Label()
        Me.lbldet_especial = New System.Windows.Forms.Label()
        Me.lbldet_cheques = New System.Windows.Forms.Label()
        Me.lbldet_otrospagos = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.tpl1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Plock = New System.Windows.Forms.Panel()
        Me.lbllinka = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.tabformasp.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.Nu1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Plock.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FacturarToolStripMenuItem, Me.FacturadoManualmenteToolStripMenuItem, Me.SeleccionarClienteToolStripMenuItem, Me.AlternarPagoExactoPagoMultipleToolStripMenuItem, Me.tladjuntar, Me.ToolStripSeparator1, Me.RegresarAVentasToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
        '
        'FacturarToolStripMenuItem
        '
        Me.FacturarToolStripMenuItem.Image = My.Resources.Resources.accept
        Me.FacturarToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FacturarToolStripMenuItem.Name = "FacturarToolStripMenuItem"
        Me.FacturarToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.FacturarToolStripMenuItem.Text = "Facturar"
        '
        'FacturadoManualmenteToolStripMenuItem
        '
        Me.FacturadoManualmenteToolStripMenuItem.Image = My.Resources.Resources.page_white
        Me.FacturadoManualmenteToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FacturadoManualmenteToolStripMenuItem.Name = "FacturadoManualmenteToolStripMenuItem"
        Me.FacturadoManualmenteToolStripMenuItem.Text = "Facturado Manualmente"
        '
        'SeleccionarClienteToolStripMenuItem
        '
        Me.SeleccionarClienteToolStripMenuItem.Image = My.Resources.Resources.buscar
        Me.SeleccionarClienteToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SeleccionarClienteToolStripMenuItem.Name = "SeleccionarClienteToolStripMenuItem"
        Me.SeleccionarClienteToolStripMenuItem.Text = "Seleccionar Cliente"
        '
        'AlternarPagoExactoPagoMultipleToolStripMenuItem
        '
        Me.AlternarPagoExactoPagoMultipleToolStripMenuItem.Name = "AlternarPagoExactoPagoMultipleToolStripMenuItem"
        Me.AlternarPagoExactoPagoMultipleToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.AlternarPagoExactoPagoMultipleToolStripMenuItem.Text = "Alternar Pago Exacto / Pago Múltiple"
        '
        'tladjuntar
        '
        Me.tladjuntar.Enabled = False
        Me.tladjuntar.Image = My.Resources.Resources.email_attach
        Me.tladjuntar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tladjuntar.Name = "tladjuntar"
        Me.tladjuntar.Text = "Adjuntar Archivo"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'RegresarAVentasToolStripMenuItem
        '
        Me.RegresarAVentasToolStripMenuItem.Image = My.Resources.Resources.door_out
        Me.RegresarAVentasToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RegresarAVentasToolStripMenuItem.Name = "RegresarAVentasToolStripMenuItem"
        Me.RegresarAVentasToolStripMenuItem.Text = "Regresar a Ventas"
        '
        'Label44
        '
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.White
        Me.Label44.Location = New System.Drawing.Point(6, 30)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(444, 22)
        Me.Label44.TabIndex = 0
        Me.Label44.Text = "Datos del Cliente"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(6, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(91, 22)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "RIF / Cédula"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtrifcaja
        '
        Me.txtrifcaja.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtrifcaja.Location = New System.Drawing.Point(103, 56)
        Me.txtrifcaja.MaxLength = 20
        Me.txtrifcaja.Name = "txtrifcaja"
        Me.txtrifcaja.Size = New System.Drawing.Size(159, 20)
        Me.txtrifcaja.TabIndex = 2
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(268, 56)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(31, 22)
        Me.Button5.TabIndex = 3
        Me.Button5.Text = "..."
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.Location = New System.Drawing.Point(306, 56)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(54, 22)
        Me.Label25.TabIndex = 4
        Me.Label25.Text = "ID"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblidcl
        '
        Me.lblidcl.Location = New System.Drawing.Point(366, 56)
        Me.lblidcl.Name = "lblidcl"
        Me.lblidcl.ReadOnly = True
        Me.lblidcl.Size = New System.Drawing.Size(84, 20)
        Me.lblidcl.TabIndex = 5
        Me.lblidcl.Text = "0"
        Me.lblidcl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.Location = New System.Drawing.Point(6, 82)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(91, 22)
        Me.Label26.TabIndex = 6
        Me.Label26.Text = "Nombre"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtnombrecaja
        '
        Me.txtnombrecaja.Location = New System.Drawing.Point(103, 82)
        Me.txtnombrecaja.Name = "txtnombrecaja"
        Me.txtnombrecaja.Size = New System.Drawing.Size(346, 20)
        Me.txtnombrecaja.TabIndex = 7
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(6, 108)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(91, 22)
        Me.Label27.TabIndex = 8
        Me.Label27.Text = "Dirección"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdircaja
        '
        Me.txtdircaja.Location = New System.Drawing.Point(103, 108)
        Me.txtdircaja.Name = "txtdircaja"
        Me.txtdircaja.Size = New System.Drawing.Size(346, 20)
        Me.txtdircaja.TabIndex = 9
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(6, 134)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(91, 22)
        Me.Label28.TabIndex = 10
        Me.Label28.Text = "Teléfono"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txttelcaja
        '
        Me.txttelcaja.Location = New System.Drawing.Point(103, 134)
        Me.txttelcaja.Name = "txttelcaja"
        Me.txttelcaja.Size = New System.Drawing.Size(121, 20)
        Me.txttelcaja.TabIndex = 11
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(231, 134)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(54, 22)
        Me.Label22.TabIndex = 12
        Me.Label22.Text = "Correo"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtemail
        '
        Me.txtemail.Location = New System.Drawing.Point(291, 134)
        Me.txtemail.Name = "txtemail"
        Me.txtemail.Size = New System.Drawing.Size(159, 20)
        Me.txtemail.TabIndex = 13
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(6, 160)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(144, 22)
        Me.Label19.TabIndex = 14
        Me.Label19.Text = "Persona"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(156, 160)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(144, 22)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Identificación"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(306, 160)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(144, 22)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "Contribuyente"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'cmbjuridica
        '
        Me.cmbjuridica.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbjuridica.Location = New System.Drawing.Point(6, 186)
        Me.cmbjuridica.Name = "cmbjuridica"
        Me.cmbjuridica.Size = New System.Drawing.Size(144, 20)
        Me.cmbjuridica.TabIndex = 17
        '
        'cmbidentifica
        '
        Me.cmbidentifica.Location = New System.Drawing.Point(156, 186)
        Me.cmbidentifica.Name = "cmbidentifica"
        Me.cmbidentifica.Size = New System.Drawing.Size(144, 20)
        Me.cmbidentifica.TabIndex = 18
        '
        'cmbcontribuye
        '
        Me.cmbcontribuye.Location = New System.Drawing.Point(306, 186)
        Me.cmbcontribuye.Name = "cmbcontribuye"
        Me.cmbcontribuye.Size = New System.Drawing.Size(144, 20)
        Me.cmbcontribuye.TabIndex = 19
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(6, 212)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(91, 22)
        Me.Label33.TabIndex = 20
        Me.Label33.Text = "Mesonero"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbvende
        '
        Me.cmbvende.Location = New System.Drawing.Point(103, 212)
        Me.cmbvende.Name = "cmbvende"
        Me.cmbvende.Size = New System.Drawing.Size(159, 20)
        Me.cmbvende.TabIndex = 21
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(268, 212)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(69, 22)
        Me.Label38.TabIndex = 22
        Me.Label38.Text = "Nº Control"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbcontrol
        '
        Me.cmbcontrol.Location = New System.Drawing.Point(343, 212)
        Me.cmbcontrol.Name = "cmbcontrol"
        Me.cmbcontrol.Size = New System.Drawing.Size(106, 20)
        Me.cmbcontrol.TabIndex = 23
        '
        'lblinforma
        '
        Me.lblinforma.ForeColor = System.Drawing.Color.White
        Me.lblinforma.Location = New System.Drawing.Point(6, 238)
        Me.lblinforma.Name = "lblinforma"
        Me.lblinforma.Size = New System.Drawing.Size(294, 22)
        Me.lblinforma.TabIndex = 24
        Me.lblinforma.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblstatus
        '
        Me.lblstatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblstatus.ForeColor = System.Drawing.Color.Red
        Me.lblstatus.Location = New System.Drawing.Point(306, 238)
        Me.lblstatus.Name = "lblstatus"
        Me.lblstatus.Size = New System.Drawing.Size(144, 22)
        Me.lblstatus.TabIndex = 25
        Me.lblstatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tabformasp
        '
        Me.tabformasp.Controls.Add(Me.TabPage3)
        Me.tabformasp.Controls.Add(Me.TabPage4)
        Me.tabformasp.Location = New System.Drawing.Point(6, 264)
        Me.tabformasp.Name = "tabformasp"
        Me.tabformasp.Size = New System.Drawing.Size(444, 209)
        Me.tabformasp.TabIndex = 26
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.lblafavor)
        Me.TabPage3.Controls.Add(Me.Label21)
        Me.TabPage3.Controls.Add(Me.lblretenislr)
        Me.TabPage3.Controls.Add(Me.btnretislr)
        Me.TabPage3.Controls.Add(Me.lblreteniva)
        Me.TabPage3.Controls.Add(Me.btnrettax)
        Me.TabPage3.Controls.Add(Me.lblsaldofav)
        Me.TabPage3.Controls.Add(Me.btnsaldo)
        Me.TabPage3.Controls.Add(Me.lblespecial)
        Me.TabPage3.Controls.Add(Me.btnespecial)
        Me.TabPage3.Controls.Add(Me.lblotros)
        Me.TabPage3.Controls.Add(Me.btnothers)
        Me.TabPage3.Controls.Add(Me.lblcheque)
        Me.TabPage3.Controls.Add(Me.btncheque)
        Me.TabPage3.Controls.Add(Me.lbltcredit)
        Me.TabPage3.Controls.Add(Me.btnvisa)
        Me.TabPage3.Controls.Add(Me.lbltdebit)
        Me.TabPage3.Controls.Add(Me.btndebit)
        Me.TabPage3.Controls.Add(Me.lblcash)
        Me.TabPage3.Controls.Add(Me.btncash)
        Me.TabPage3.Controls.Add(Me.lblcheckvinc)
        Me.TabPage3.Controls.Add(Me.rbmultiple)
        Me.TabPage3.Controls.Add(Me.rbexacto)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "Contado"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'rbexacto
        '
        Me.rbexacto.Checked = True
        Me.rbexacto.Location = New System.Drawing.Point(4, 4)
        Me.rbexacto.Name = "rbexacto"
        Me.rbexacto.Size = New System.Drawing.Size(174, 26)
        Me.rbexacto.TabIndex = 0
        Me.rbexacto.Text = "Pago Exacto"
        Me.rbexacto.UseVisualStyleBackColor = True
        '
        'rbmultiple
        '
        Me.rbmultiple.Location = New System.Drawing.Point(184, 4)
        Me.rbmultiple.Name = "rbmultiple"
        Me.rbmultiple.Size = New System.Drawing.Size(174, 26)
        Me.rbmultiple.TabIndex = 1
        Me.rbmultiple.Text = "Pago Múltiple"
        Me.rbmultiple.UseVisualStyleBackColor = True
        '
        'lblcheckvinc
        '
        Me.lblcheckvinc.Location = New System.Drawing.Point(364, 4)
        Me.lblcheckvinc.Name = "lblcheckvinc"
        Me.lblcheckvinc.Size = New System.Drawing.Size(58, 26)
        Me.lblcheckvinc.TabIndex = 2
        Me.lblcheckvinc.Visible = False
        '
        'btncash
        '
        Me.btncash.Location = New System.Drawing.Point(4, 34)
        Me.btncash.Name = "btncash"
        Me.btncash.Size = New System.Drawing.Size(123, 26)
        Me.btncash.TabIndex = 3
        Me.btncash.Text = "&Efectivo"
        Me.btncash.UseVisualStyleBackColor = True
        '
        'lblcash
        '
        Me.lblcash.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblcash.Location = New System.Drawing.Point(133, 34)
        Me.lblcash.Name = "lblcash"
        Me.lblcash.Size = New System.Drawing.Size(80, 26)
        Me.lblcash.TabIndex = 4
        Me.lblcash.Text = "0"
        Me.lblcash.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btndebit
        '
        Me.btndebit.Location = New System.Drawing.Point(220, 34)
        Me.btndebit.Name = "btndebit"
        Me.btndebit.Size = New System.Drawing.Size(123, 26)
        Me.btndebit.TabIndex = 5
        Me.btndebit.Text = "&T. Débito"
        Me.btndebit.UseVisualStyleBackColor = True
        '
        'lbltdebit
        '
        Me.lbltdebit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbltdebit.Location = New System.Drawing.Point(349, 34)
        Me.lbltdebit.Name = "lbltdebit"
        Me.lbltdebit.Size = New System.Drawing.Size(80, 26)
        Me.lbltdebit.TabIndex = 6
        Me.lbltdebit.Text = "0"
        Me.lbltdebit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnvisa
        '
        Me.btnvisa.Location = New System.Drawing.Point(4, 64)
        Me.btnvisa.Name = "btnvisa"
        Me.btnvisa.Size = New System.Drawing.Size(123, 26)
        Me.btnvisa.TabIndex = 7
        Me.btnvisa.Text = "&T. Crédito"
        Me.btnvisa.UseVisualStyleBackColor = True
        '
        'lbltcredit
        '
        Me.lbltcredit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbltcredit.Location = New System.Drawing.Point(133, 64)
        Me.lbltcredit.Name = "lbltcredit"
        Me.lbltcredit.Size = New System.Drawing.Size(80, 26)
        Me.lbltcredit.TabIndex = 8
        Me.lbltcredit.Text = "0"
        Me.lbltcredit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btncheque
        '
        Me.btncheque.Location = New System.Drawing.Point(220, 64)
        Me.btncheque.Name = "btncheque"
        Me.btncheque.Size = New System.Drawing.Size(123, 26)
        Me.btncheque.TabIndex = 9
        Me.btncheque.Text = "&Cheque"
        Me.btncheque.UseVisualStyleBackColor = True
        '
        'lblcheque
        '
        Me.lblcheque.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblcheque.Location = New System.Drawing.Point(349, 64)
        Me.lblcheque.Name = "lblcheque"
        Me.lblcheque.Size = New System.Drawing.Size(80, 26)
        Me.lblcheque.TabIndex = 10
        Me.lblcheque.Text = "0"
        Me.lblcheque.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnothers
        '
        Me.btnothers.Location = New System.Drawing.Point(4, 94)
        Me.btnothers.Name = "btnothers"
        Me.btnothers.Size = New System.Drawing.Size(123, 26)
        Me.btnothers.TabIndex = 11
        Me.btnothers.Text = "&Otros"
        Me.btnothers.UseVisualStyleBackColor = True
        '
        'lblotros
        '
        Me.lblotros.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblotros.Location = New System.Drawing.Point(133, 94)
        Me.lblotros.Name = "lblotros"
        Me.lblotros.Size = New System.Drawing.Size(80, 26)
        Me.lblotros.TabIndex = 12
        Me.lblotros.Text = "0"
        Me.lblotros.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnespecial
        '
        Me.btnespecial.Location = New System.Drawing.Point(220, 94)
        Me.btnespecial.Name = "btnespecial"
        Me.btnespecial.Size = New System.Drawing.Size(123, 26)
        Me.btnespecial.TabIndex = 13
        Me.btnespecial.Text = "&Especiales"
        Me.btnespecial.UseVisualStyleBackColor = True
        '
        'lblespecial
        '
        Me.lblespecial.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblespecial.Location = New System.Drawing.Point(349, 94)
        Me.lblespecial.Name = "lblespecial"
        Me.lblespecial.Size = New System.Drawing.Size(80, 26)
        Me.lblespecial.TabIndex = 14
        Me.lblespecial.Text = "0"
        Me.lblespecial.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnsaldo
        '
        Me.btnsaldo.Enabled = False
        Me.btnsaldo.Location = New System.Drawing.Point(4, 124)
        Me.btnsaldo.Name = "btnsaldo"
        Me.btnsaldo.Size = New System.Drawing.Size(123, 26)
        Me.btnsaldo.TabIndex = 15
        Me.btnsaldo.Text = "&Saldo a Favor"
        Me.btnsaldo.UseVisualStyleBackColor = True
        '
        'lblsaldofav
        '
        Me.lblsaldofav.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblsaldofav.Location = New System.Drawing.Point(133, 124)
        Me.lblsaldofav.Name = "lblsaldofav"
        Me.lblsaldofav.Size = New System.Drawing.Size(80, 26)
        Me.lblsaldofav.TabIndex = 16
        Me.lblsaldofav.Text = "0"
        Me.lblsaldofav.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnrettax
        '
        Me.btnrettax.Location = New System.Drawing.Point(220, 124)
        Me.btnrettax.Name = "btnrettax"
        Me.btnrettax.Size = New System.Drawing.Size(123, 26)
        Me.btnrettax.TabIndex = 17
        Me.btnrettax.Text = "&Ret. IVA"
        Me.btnrettax.UseVisualStyleBackColor = True
        '
        'lblreteniva
        '
        Me.lblreteniva.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblreteniva.Location = New System.Drawing.Point(349, 124)
        Me.lblreteniva.Name = "lblreteniva"
        Me.lblreteniva.Size = New System.Drawing.Size(80, 26)
        Me.lblreteniva.TabIndex = 18
        Me.lblreteniva.Text = "0"
        Me.lblreteniva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnretislr
        '
        Me.btnretislr.Location = New System.Drawing.Point(4, 154)
        Me.btnretislr.Name = "btnretislr"
        Me.btnretislr.Size = New System.Drawing.Size(123, 26)
        Me.btnretislr.TabIndex = 19
        Me.btnretislr.Text = "Ret. ISLR"
        Me.btnretislr.UseVisualStyleBackColor = True
        '
        'lblretenislr
        '
        Me.lblretenislr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblretenislr.Location = New System.Drawing.Point(133, 154)
        Me.lblretenislr.Name = "lblretenislr"
        Me.lblretenislr.Size = New System.Drawing.Size(80, 26)
        Me.lblretenislr.TabIndex = 20
        Me.lblretenislr.Text = "0"
        Me.lblretenislr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(220, 154)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(123, 26)
        Me.Label21.TabIndex = 21
        Me.Label21.Text = "Saldo a Favor"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblafavor
        '
        Me.lblafavor.Enabled = False
        Me.lblafavor.Location = New System.Drawing.Point(349, 154)
        Me.lblafavor.Name = "lblafavor"
        Me.lblafavor.Size = New System.Drawing.Size(80, 26)
        Me.lblafavor.TabIndex = 22
        Me.lblafavor.Text = "0"
        Me.lblafavor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.lblfechabloq)
        Me.TabPage4.Controls.Add(Me.Label16)
        Me.TabPage4.Controls.Add(Me.lblultimafecha)
        Me.TabPage4.Controls.Add(Me.Label14)
        Me.TabPage4.Controls.Add(Me.lblfechavence)
        Me.TabPage4.Controls.Add(Me.Label11)
        Me.TabPage4.Controls.Add(Me.lblfechae)
        Me.TabPage4.Controls.Add(Me.Label10)
        Me.TabPage4.Controls.Add(Me.Nu1)
        Me.TabPage4.Controls.Add(Me.Label12)
        Me.TabPage4.Controls.Add(Me.r5)
        Me.TabPage4.Controls.Add(Me.r4)
        Me.TabPage4.Controls.Add(Me.r3)
        Me.TabPage4.Controls.Add(Me.r2)
        Me.TabPage4.Controls.Add(Me.Label7)
        Me.TabPage4.Controls.Add(Me.txtlimite)
        Me.TabPage4.Controls.Add(Me.Label23)
        Me.TabPage4.Controls.Add(Me.lbldeuda1)
        Me.TabPage4.Controls.Add(Me.Label9)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "Crédito"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(4, 4)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(109, 24)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Deuda Actual"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbldeuda1
        '
        Me.lbldeuda1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbldeuda1.Location = New System.Drawing.Point(119, 4)
        Me.lbldeuda1.Name = "lbldeuda1"
        Me.lbldeuda1.Size = New System.Drawing.Size(80, 24)
        Me.lbldeuda1.TabIndex = 1
        Me.lbldeuda1.Text = "0"
        Me.lbldeuda1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(220, 4)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(123, 24)
        Me.Label23.TabIndex = 2
        Me.Label23.Text = "Crédito Disponible"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtlimite
        '
        Me.txtlimite.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtlimite.Location = New System.Drawing.Point(349, 4)
        Me.txtlimite.Name = "txtlimite"
        Me.txtlimite.Size = New System.Drawing.Size(80, 24)
        Me.txtlimite.TabIndex = 3
        Me.txtlimite.Text = "0"
        Me.txtlimite.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(4, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(109, 24)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Días de Crédito"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'r2
        '
        Me.r2.Location = New System.Drawing.Point(119, 32)
        Me.r2.Name = "r2"
        Me.r2.Size = New System.Drawing.Size(66, 24)
        Me.r2.TabIndex = 5
        Me.r2.Text = "15"
        Me.r2.UseVisualStyleBackColor = True
        '
        'r3
        '
        Me.r3.Location = New System.Drawing.Point(191, 32)
        Me.r3.Name = "r3"
        Me.r3.Size = New System.Drawing.Size(66, 24)
        Me.r3.TabIndex = 6
        Me.r3.Text = "30"
        Me.r3.UseVisualStyleBackColor = True
        '
        'r4
        '
        Me.r4.Location = New System.Drawing.Point(263, 32)
        Me.r4.Name = "r4"
        Me.r4.Size = New System.Drawing.Size(66, 24)
        Me.r4.TabIndex = 7
        Me.r4.Text = "45"
        Me.r4.UseVisualStyleBackColor = True
        '
        'r5
        '
        Me.r5.Location = New System.Drawing.Point(335, 32)
        Me.r5.Name = "r5"
        Me.r5.Size = New System.Drawing.Size(66, 24)
        Me.r5.TabIndex = 8
        Me.r5.Text = "60"
        Me.r5.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(4, 60)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(109, 24)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "Otros Días"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Nu1
        '
        Me.Nu1.Location = New System.Drawing.Point(119, 60)
        Me.Nu1.Maximum = 365
        Me.Nu1.Name = "Nu1"
        Me.Nu1.Size = New System.Drawing.Size(66, 24)
        Me.Nu1.TabIndex = 10
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(4, 88)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(109, 24)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "Emisión"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblfechae
        '
        Me.lblfechae.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblfechae.Location = New System.Drawing.Point(119, 88)
        Me.lblfechae.Name = "lblfechae"
        Me.lblfechae.Size = New System.Drawing.Size(94, 24)
        Me.lblfechae.TabIndex = 12
        Me.lblfechae.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(220, 88)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(94, 24)
        Me.Label11.TabIndex = 13
        Me.Label11.Text = "Vencimiento"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblfechavence
        '
        Me.lblfechavence.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblfechavence.Location = New System.Drawing.Point(320, 88)
        Me.lblfechavence.Name = "lblfechavence"
        Me.lblfechavence.Size = New System.Drawing.Size(109, 24)
        Me.lblfechavence.TabIndex = 14
        Me.lblfechavence.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(4, 116)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(109, 24)
        Me.Label14.TabIndex = 15
        Me.Label14.Text = "Última Compra"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblultimafecha
        '
        Me.lblultimafecha.Location = New System.Drawing.Point(119, 116)
        Me.lblultimafecha.Name = "lblultimafecha"
        Me.lblultimafecha.Size = New System.Drawing.Size(94, 24)
        Me.lblultimafecha.TabIndex = 16
        Me.lblultimafecha.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(220, 116)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(94, 24)
        Me.Label16.TabIndex = 17
        Me.Label16.Text = "Bloqueo"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblfechabloq
        '
        Me.lblfechabloq.Location = New System.Drawing.Point(320, 116)
        Me.lblfechabloq.Name = "lblfechabloq"
        Me.lblfechabloq.Size = New System.Drawing.Size(109, 24)
        Me.lblfechabloq.TabIndex = 18
        Me.lblfechabloq.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(456, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(444, 22)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "Totales"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'label1
        '
        Me.label1.Location = New System.Drawing.Point(456, 56)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(144, 22)
        Me.label1.TabIndex = 28
        Me.label1.Text = "Sub Total"
        Me.label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblsub
        '
        Me.lblsub.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblsub.Location = New System.Drawing.Point(756, 56)
        Me.lblsub.Name = "lblsub"
        Me.lblsub.Size = New System.Drawing.Size(144, 22)
        Me.lblsub.TabIndex = 29
        Me.lblsub.Text = "0"
        Me.lblsub.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btndescuento
        '
        Me.btndescuento.Location = New System.Drawing.Point(456, 82)
        Me.btndescuento.Name = "btndescuento"
        Me.btndescuento.Size = New System.Drawing.Size(144, 22)
        Me.btndescuento.TabIndex = 30
        Me.btndescuento.Text = "Descuentos (%)"
        Me.btndescuento.UseVisualStyleBackColor = True
        '
        'lblprd
        '
        Me.lblprd.Location = New System.Drawing.Point(643, 82)
        Me.lblprd.Name = "lblprd"
        Me.lblprd.Size = New System.Drawing.Size(91, 22)
        Me.lblprd.TabIndex = 31
        Me.lblprd.Text = "0"
        Me.lblprd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbldesc1
        '
        Me.lbldesc1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbldesc1.Location = New System.Drawing.Point(756, 82)
        Me.lbldesc1.Name = "lbldesc1"
        Me.lbldesc1.Size = New System.Drawing.Size(144, 22)
        Me.lbldesc1.TabIndex = 32
        Me.lbldesc1.Text = "0"
        Me.lbldesc1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnservicio
        '
        Me.btnservicio.Location = New System.Drawing.Point(456, 108)
        Me.btnservicio.Name = "btnservicio"
        Me.btnservicio.Size = New System.Drawing.Size(144, 22)
        Me.btnservicio.TabIndex = 33
        Me.btnservicio.Text = "% Servicio"
        Me.btnservicio.UseVisualStyleBackColor = True
        '
        'lblrper
        '
        Me.lblrper.Location = New System.Drawing.Point(643, 108)
        Me.lblrper.Name = "lblrper"
        Me.lblrper.Size = New System.Drawing.Size(91, 22)
        Me.lblrper.TabIndex = 34
        Me.lblrper.Text = "0"
        Me.lblrper.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrecar
        '
        Me.lblrecar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblrecar.Location = New System.Drawing.Point(756, 108)
        Me.lblrecar.Name = "lblrecar"
        Me.lblrecar.Size = New System.Drawing.Size(144, 22)
        Me.lblrecar.TabIndex = 35
        Me.lblrecar.Text = "0"
        Me.lblrecar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(456, 134)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(144, 22)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "IVA %"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpiva
        '
        Me.lblpiva.Location = New System.Drawing.Point(643, 134)
        Me.lblpiva.Name = "lblpiva"
        Me.lblpiva.Size = New System.Drawing.Size(91, 22)
        Me.lblpiva.TabIndex = 37
        Me.lblpiva.Text = "0"
        Me.lblpiva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbliva
        '
        Me.lbliva.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbliva.Location = New System.Drawing.Point(756, 134)
        Me.lbliva.Name = "lbliva"
        Me.lbliva.Size = New System.Drawing.Size(144, 22)
        Me.lbliva.TabIndex = 38
        Me.lbliva.Text = "0"
        Me.lbliva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(456, 160)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(144, 22)
        Me.Label8.TabIndex = 39
        Me.Label8.Text = "Otros Imp. %"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblotriva
        '
        Me.lblotriva.Location = New System.Drawing.Point(643, 160)
        Me.lblotriva.Name = "lblotriva"
        Me.lblotriva.Size = New System.Drawing.Size(91, 22)
        Me.lblotriva.TabIndex = 40
        Me.lblotriva.Text = "0"
        Me.lblotriva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbliva4
        '
        Me.lbliva4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbliva4.Location = New System.Drawing.Point(756, 160)
        Me.lbliva4.Name = "lbliva4"
        Me.lbliva4.Size = New System.Drawing.Size(144, 22)
        Me.lbliva4.TabIndex = 41
        Me.lbliva4.Text = "0"
        Me.lbliva4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnpropina
        '
        Me.btnpropina.Location = New System.Drawing.Point(456, 186)
        Me.btnpropina.Name = "btnpropina"
        Me.btnpropina.Size = New System.Drawing.Size(144, 22)
        Me.btnpropina.TabIndex = 42
        Me.btnpropina.Text = "Propina"
        Me.btnpropina.UseVisualStyleBackColor = True
        '
        'lblpropina
        '
        Me.lblpropina.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblpropina.Location = New System.Drawing.Point(756, 186)
        Me.lblpropina.Name = "lblpropina"
        Me.lblpropina.Size = New System.Drawing.Size(144, 22)
        Me.lblpropina.TabIndex = 43
        Me.lblpropina.Text = "0"
        Me.lblpropina.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnretiroefectivo
        '
        Me.btnretiroefectivo.Location = New System.Drawing.Point(456, 212)
        Me.btnretiroefectivo.Name = "btnretiroefectivo"
        Me.btnretiroefectivo.Size = New System.Drawing.Size(144, 22)
        Me.btnretiroefectivo.TabIndex = 44
        Me.btnretiroefectivo.Text = "Retiro de Efectivo"
        Me.btnretiroefectivo.UseVisualStyleBackColor = True
        '
        'lblavanceEf
        '
        Me.lblavanceEf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblavanceEf.Location = New System.Drawing.Point(756, 212)
        Me.lblavanceEf.Name = "lblavanceEf"
        Me.lblavanceEf.Size = New System.Drawing.Size(144, 22)
        Me.lblavanceEf.TabIndex = 45
        Me.lblavanceEf.Text = "0"
        Me.lblavanceEf.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Location = New System.Drawing.Point(456, 238)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(144, 35)
        Me.Label24.TabIndex = 46
        Me.Label24.Text = "Total a Pagar"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(606, 238)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(69, 35)
        Me.Label18.TabIndex = 47
        Me.Label18.Text = "Bs"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblfinal
        '
        Me.lblfinal.BackColor = System.Drawing.Color.White
        Me.lblfinal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblfinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfinal.ForeColor = System.Drawing.Color.DarkRed
        Me.lblfinal.Location = New System.Drawing.Point(681, 238)
        Me.lblfinal.Name = "lblfinal"
        Me.lblfinal.Size = New System.Drawing.Size(219, 35)
        Me.lblfinal.TabIndex = 48
        Me.lblfinal.Text = "0"
        Me.lblfinal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(456, 282)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(444, 22)
        Me.Label6.TabIndex = 49
        Me.Label6.Text = "Pagos"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(456, 308)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(144, 22)
        Me.Label20.TabIndex = 50
        Me.Label20.Text = "Forma de Pago"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpgo
        '
        Me.lblpgo.BackColor = System.Drawing.Color.Gray
        Me.lblpgo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpgo.ForeColor = System.Drawing.Color.White
        Me.lblpgo.Location = New System.Drawing.Point(606, 308)
        Me.lblpgo.Name = "lblpgo"
        Me.lblpgo.Size = New System.Drawing.Size(294, 22)
        Me.lblpgo.TabIndex = 51
        Me.lblpgo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(456, 334)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(144, 22)
        Me.Label15.TabIndex = 52
        Me.Label15.Text = "Pagado"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpagado
        '
        Me.lblpagado.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblpagado.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpagado.Location = New System.Drawing.Point(606, 334)
        Me.lblpagado.Name = "lblpagado"
        Me.lblpagado.Size = New System.Drawing.Size(294, 22)
        Me.lblpagado.TabIndex = 53
        Me.lblpagado.Text = "0"
        Me.lblpagado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(456, 360)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(144, 22)
        Me.Label35.TabIndex = 54
        Me.Label35.Text = "Cambio"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcambio
        '
        Me.lblcambio.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblcambio.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcambio.Location = New System.Drawing.Point(606, 360)
        Me.lblcambio.Name = "lblcambio"
        Me.lblcambio.Size = New System.Drawing.Size(294, 22)
        Me.lblcambio.TabIndex = 55
        Me.lblcambio.Text = "0"
        Me.lblcambio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltipodeventa
        '
        Me.lbltipodeventa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltipodeventa.ForeColor = System.Drawing.Color.Navy
        Me.lbltipodeventa.Location = New System.Drawing.Point(456, 386)
        Me.lbltipodeventa.Name = "lbltipodeventa"
        Me.lbltipodeventa.Size = New System.Drawing.Size(444, 22)
        Me.lbltipodeventa.TabIndex = 56
        Me.lbltipodeventa.Text = "Venta de Contado"
        Me.lbltipodeventa.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = My.Resources.Resources.accept
        Me.Button1.Location = New System.Drawing.Point(456, 412)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(144, 35)
        Me.Button1.TabIndex = 57
        Me.Button1.Text = "&Facturar"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources.door_out
        Me.Button2.Location = New System.Drawing.Point(606, 412)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(144, 35)
        Me.Button2.TabIndex = 58
        Me.Button2.Text = "&Regresar"
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(756, 412)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(144, 35)
        Me.Button3.TabIndex = 59
        Me.Button3.Text = "Teclado"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'lbladjuntar
        '
        Me.lbladjuntar.ForeColor = System.Drawing.Color.Navy
        Me.lbladjuntar.Location = New System.Drawing.Point(6, 479)
        Me.lbladjuntar.Name = "lbladjuntar"
        Me.lbladjuntar.Size = New System.Drawing.Size(444, 22)
        Me.lbladjuntar.TabIndex = 60
        Me.lbladjuntar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblsienlaceVpos
        '
        Me.lblsienlaceVpos.Location = New System.Drawing.Point(0, 0)
        Me.lblsienlaceVpos.Name = "lblsienlaceVpos"
        Me.lblsienlaceVpos.Size = New System.Drawing.Size(5, 5)
        Me.lblsienlaceVpos.TabIndex = 61
        Me.lblsienlaceVpos.Text = "0"
        Me.lblsienlaceVpos.Visible = False
        '
        'lbldet_tcredit
        '
        Me.lbldet_tcredit.Location = New System.Drawing.Point(0, 0)
        Me.lbldet_tcredit.Name = "lbldet_tcredit"
        Me.lbldet_tcredit.Size = New System.Drawing.Size(5, 5)
        Me.lbldet_tcredit.TabIndex = 62
        Me.lbldet_tcredit.Visible = False
        '
        'lbldet_tdebit
        '
        Me.lbldet_tdebit.Location = New System.Drawing.Point(0, 0)
        Me.lbldet_tdebit.Name = "lbldet_tdebit"
        Me.lbldet_tdebit.Size = New System.Drawing.Size(5, 5)
        Me.lbldet_tdebit.TabIndex = 63
        Me.lbldet_tdebit.Visible = False
        '
        'lbldet_especial
        '
        Me.lbldet_especial.Location = New System.Drawing.Point(0, 0)
        Me.lbldet_especial.Name = "lbldet_especial"
        Me.lbldet_especial.Size = New System.Drawing.Size(5, 5)
        Me.lbldet_especial.TabIndex = 64
        Me.lbldet_especial.Visible = False
        '
        'lbldet_cheques
        '
        Me.lbldet_cheques.Location = New System.Drawing.Point(0, 0)
        Me.lbldet_cheques.Name = "lbldet_cheques"
        Me.lbldet_cheques.Size = New System.Drawing.Size(5, 5)
        Me.lbldet_cheques.TabIndex = 65
        Me.lbldet_cheques.Visible = False
        '
        'lbldet_otrospagos
        '
        Me.lbldet_otrospagos.Location = New System.Drawing.Point(0, 0)
        Me.lbldet_otrospagos.Name = "lbldet_otrospagos"
        Me.lbldet_otrospagos.Size = New System.Drawing.Size(5, 5)
        Me.lbldet_otrospagos.TabIndex = 66
        Me.lbldet_otrospagos.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'tpl1
        '
        '
        'Plock
        '
        Me.Plock.Controls.Add(Me.lbllinka)
        Me.Plock.BackColor = System.Drawing.Color.White
        Me.Plock.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Plock.Location = New System.Drawing.Point(0, 0)
        Me.Plock.Name = "Plock"
        Me.Plock.Size = New System.Drawing.Size(10, 10)
        Me.Plock.TabIndex = 67
        Me.Plock.Visible = False
        '
        'lbllinka
        '
        Me.lbllinka.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbllinka.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllinka.ForeColor = System.Drawing.Color.Navy
        Me.lbllinka.Name = "lbllinka"
        Me.lbllinka.TabIndex = 0
        Me.lbllinka.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pagos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(912, 520)
        Me.Controls.Add(Me.Plock)
        Me.Controls.Add(Me.lbldet_otrospagos)
        Me.Controls.Add(Me.lbldet_cheques)
        Me.Controls.Add(Me.lbldet_especial)
        Me.Controls.Add(Me.lbldet_tdebit)
        Me.Controls.Add(Me.lbldet_tcredit)
        Me.Controls.Add(Me.lblsienlaceVpos)
        Me.Controls.Add(Me.lbladjuntar)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lbltipodeventa)
        Me.Controls.Add(Me.lblcambio)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.lblpagado)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.lblpgo)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblfinal)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.lblavanceEf)
        Me.Controls.Add(Me.btnretiroefectivo)
        Me.Controls.Add(Me.lblpropina)
        Me.Controls.Add(Me.btnpropina)
        Me.Controls.Add(Me.lbliva4)
        Me.Controls.Add(Me.lblotriva)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lbliva)
        Me.Controls.Add(Me.lblpiva)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblrecar)
        Me.Controls.Add(Me.lblrper)
        Me.Controls.Add(Me.btnservicio)
        Me.Controls.Add(Me.lbldesc1)
        Me.Controls.Add(Me.lblprd)
        Me.Controls.Add(Me.btndescuento)
        Me.Controls.Add(Me.lblsub)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tabformasp)
        Me.Controls.Add(Me.lblstatus)
        Me.Controls.Add(Me.lblinforma)
        Me.Controls.Add(Me.cmbcontrol)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.cmbvende)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.cmbcontribuye)
        Me.Controls.Add(Me.cmbidentifica)
        Me.Controls.Add(Me.cmbjuridica)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.txtemail)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.txttelcaja)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.txtdircaja)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.txtnombrecaja)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.lblidcl)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.txtrifcaja)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Pagos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cobrar y Facturar"
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Plock.ResumeLayout(False)
        Me.Plock.PerformLayout()
        CType(Me.Nu1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.tabformasp.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
