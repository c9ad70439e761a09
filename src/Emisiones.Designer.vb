Partial Class Emisiones
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Emisiones))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AnularDocumentoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mdev = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AgregarALaNotaDeCreditoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.tlopciones = New System.Windows.Forms.ToolStripDropDownButton
        Me.r1 = New System.Windows.Forms.ToolStripMenuItem
        Me.r2 = New System.Windows.Forms.ToolStripMenuItem
        Me.lblpgoNC = New System.Windows.Forms.ToolStripLabel
        Me.btnpagos = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.tlmotivos = New System.Windows.Forms.ToolStripDropDownButton
        Me.tldev = New System.Windows.Forms.ToolStripMenuItem
        Me.tlrebtot = New System.Windows.Forms.ToolStripMenuItem
        Me.tldestot = New System.Windows.Forms.ToolStripMenuItem
        Me.tlotros = New System.Windows.Forms.ToolStripMenuItem
        Me.btnnota = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.cmbcontrol = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton
        Me.tlpdf = New System.Windows.Forms.ToolStripButton
        Me.tlxml = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.tlstatus = New System.Windows.Forms.ToolStripButton
        Me.lbluid = New System.Windows.Forms.Label
        Me.lblidentifica = New System.Windows.Forms.Label
        Me.lbljuridica = New System.Windows.Forms.Label
        Me.lblcontribuye = New System.Windows.Forms.Label
        Me.lserial = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.ldateafec = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.lafec = New System.Windows.Forms.Label
        Me.lblvendedor = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lusuario = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.lequipo = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.lbltable = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.lhora = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.lvence = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.lfecha = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.lextras = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lbltele = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lbldiri = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblidcliente = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.lbltipo = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.lcondicion = New System.Windows.Forms.Label
        Me.lblcliente = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.Label32 = New System.Windows.Forms.Label
        Me.lblpropinas = New System.Windows.Forms.Label
        Me.lblbases = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lbldescribeiva = New System.Windows.Forms.Label
        Me.lblIva1 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblexento = New System.Windows.Forms.Label
        Me.lblsub = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lbliva4 = New System.Windows.Forms.Label
        Me.lblotroimp = New System.Windows.Forms.Label
        Me.chkotros = New System.Windows.Forms.CheckBox
        Me.lblporser = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.lblprd = New System.Windows.Forms.Label
        Me.lbldesc1 = New System.Windows.Forms.Label
        Me.lblserv1 = New System.Windows.Forms.Label
        Me.chkservicio = New System.Windows.Forms.CheckBox
        Me.lbltotalarticulos = New System.Windows.Forms.Label
        Me.lblcosto = New System.Windows.Forms.Label
        Me.lbltotal = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.db1 = New System.Windows.Forms.DataGridView
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lblcheckpos = New System.Windows.Forms.Label
        Me.lblemail = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.lblrif = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lctrl = New System.Windows.Forms.Label
        Me.lblpedido = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.ldoc = New System.Windows.Forms.Label
        Me.ltipo = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.lbldet_tcredit = New System.Windows.Forms.Label
        Me.lbldet_tdebit = New System.Windows.Forms.Label
        Me.lbldet_especial = New System.Windows.Forms.Label
        Me.lbldet_cheques = New System.Windows.Forms.Label
        Me.lbldet_otrospagos = New System.Windows.Forms.Label
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.lbldet_tcreditNC = New System.Windows.Forms.Label
        Me.lblespecialNC = New System.Windows.Forms.Label
        Me.lblretenislrNC = New System.Windows.Forms.Label
        Me.lbldet_tdebitNC = New System.Windows.Forms.Label
        Me.lbldet_especialNC = New System.Windows.Forms.Label
        Me.lblretenivaNC = New System.Windows.Forms.Label
        Me.lblotrosNC = New System.Windows.Forms.Label
        Me.lbldet_chequesNC = New System.Windows.Forms.Label
        Me.lbldet_otrospagosNC = New System.Windows.Forms.Label
        Me.lbltcreditNC = New System.Windows.Forms.Label
        Me.lblchequeNC = New System.Windows.Forms.Label
        Me.lbltdebitNC = New System.Windows.Forms.Label
        Me.lblsaldofavNC = New System.Windows.Forms.Label
        Me.lblcashNC = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.lbli1 = New System.Windows.Forms.Label
        Me.lbli3 = New System.Windows.Forms.Label
        Me.lblb3 = New System.Windows.Forms.Label
        Me.lbli2 = New System.Windows.Forms.Label
        Me.lblb2 = New System.Windows.Forms.Label
        Me.lblb1 = New System.Windows.Forms.Label
        Me.lbldetallepago = New System.Windows.Forms.Label
        Me.lblpgo = New System.Windows.Forms.Label
        Me.lblespecial = New System.Windows.Forms.Label
        Me.lblretenislr = New System.Windows.Forms.Label
        Me.lblreteniva = New System.Windows.Forms.Label
        Me.lblotros = New System.Windows.Forms.Label
        Me.lbltcredit = New System.Windows.Forms.Label
        Me.lblcheque = New System.Windows.Forms.Label
        Me.lbltdebit = New System.Windows.Forms.Label
        Me.lblsaldofav = New System.Windows.Forms.Label
        Me.lblcash = New System.Windows.Forms.Label
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.Plock = New System.Windows.Forms.Panel
        Me.lbllinka = New System.Windows.Forms.Label
        Me.MenuStrip1.SuspendLayout()
        Me.mdev.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Plock.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(780, 24)
        Me.MenuStrip1.TabIndex = 8
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AnularDocumentoToolStripMenuItem, Me.ToolStripSeparator2, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'AnularDocumentoToolStripMenuItem
        '
        Me.AnularDocumentoToolStripMenuItem.Name = "AnularDocumentoToolStripMenuItem"
        Me.AnularDocumentoToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.AnularDocumentoToolStripMenuItem.Text = "&Anular Documento"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(172, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'mdev
        '
        Me.mdev.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AgregarALaNotaDeCreditoToolStripMenuItem})
        Me.mdev.Name = "mdev"
        Me.mdev.Size = New System.Drawing.Size(225, 26)
        '
        'AgregarALaNotaDeCreditoToolStripMenuItem
        '
        Me.AgregarALaNotaDeCreditoToolStripMenuItem.Name = "AgregarALaNotaDeCreditoToolStripMenuItem"
        Me.AgregarALaNotaDeCreditoToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.AgregarALaNotaDeCreditoToolStripMenuItem.Text = "Agregar a la Nota de Credito"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlopciones, Me.lblpgoNC, Me.btnpagos, Me.ToolStripSeparator4, Me.tlmotivos, Me.btnnota, Me.ToolStripSeparator5, Me.ToolStripLabel2, Me.cmbcontrol, Me.ToolStripSeparator7, Me.ToolStripButton6, Me.ToolStripButton7, Me.tlpdf, Me.tlxml, Me.ToolStripSeparator3, Me.ToolStripButton1, Me.tlstatus})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(780, 39)
        Me.ToolStrip1.TabIndex = 178
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tlopciones
        '
        Me.tlopciones.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.r1, Me.r2})
        Me.tlopciones.Name = "tlopciones"
        Me.tlopciones.Size = New System.Drawing.Size(71, 36)
        Me.tlopciones.Text = "Reintegro"
        '
        'r1
        '
        Me.r1.Name = "r1"
        Me.r1.Size = New System.Drawing.Size(227, 22)
        Me.r1.Text = "Crear Saldo a Favor al Cliente"
        '
        'r2
        '
        Me.r2.Name = "r2"
        Me.r2.Size = New System.Drawing.Size(227, 22)
        Me.r2.Text = "Devolver monto pagado"
        '
        'lblpgoNC
        '
        Me.lblpgoNC.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpgoNC.Name = "lblpgoNC"
        Me.lblpgoNC.Size = New System.Drawing.Size(91, 36)
        Me.lblpgoNC.Tag = "20"
        Me.lblpgoNC.Text = "Saldo a Favor"
        '
        'btnpagos
        '
        Me.btnpagos.Enabled = False
        Me.btnpagos.Image = My.Resources.Resources.cash
        Me.btnpagos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnpagos.Name = "btnpagos"
        Me.btnpagos.Size = New System.Drawing.Size(36, 36)
        Me.btnpagos.ToolTipText = "Nuevo Cliente"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'tlmotivos
        '
        Me.tlmotivos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tldev, Me.tlrebtot, Me.tldestot, Me.tlotros})
        Me.tlmotivos.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.tlmotivos.Image = My.Resources.Resources.ticke
        Me.tlmotivos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlmotivos.Name = "tlmotivos"
        Me.tlmotivos.Size = New System.Drawing.Size(88, 36)
        Me.tlmotivos.Text = "Motivo"
        Me.tlmotivos.ToolTipText = "Motivo del Documento"
        '
        'tldev
        '
        Me.tldev.Checked = True
        Me.tldev.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tldev.Name = "tldev"
        Me.tldev.Size = New System.Drawing.Size(205, 22)
        Me.tldev.Text = "Devolución de Productos"
        '
        'tlrebtot
        '
        Me.tlrebtot.Name = "tlrebtot"
        Me.tlrebtot.Size = New System.Drawing.Size(205, 22)
        Me.tlrebtot.Text = "Rebaja Total Aplicada"
        '
        'tldestot
        '
        Me.tldestot.Name = "tldestot"
        Me.tldestot.Size = New System.Drawing.Size(205, 22)
        Me.tldestot.Text = "Descuento Total Aplicado"
        '
        'tlotros
        '
        Me.tlotros.Name = "tlotros"
        Me.tlotros.Size = New System.Drawing.Size(205, 22)
        Me.tlotros.Text = "Otros"
        '
        'btnnota
        '
        Me.btnnota.Image = My.Resources.Resources.accept
        Me.btnnota.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnnota.Name = "btnnota"
        Me.btnnota.Size = New System.Drawing.Size(88, 36)
        Me.btnnota.Text = "Procesar"
        Me.btnnota.ToolTipText = "Aplica la Devolución"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(58, 36)
        Me.ToolStripLabel2.Text = "Nro. Control"
        '
        'cmbcontrol
        '
        Me.cmbcontrol.Enabled = False
        Me.cmbcontrol.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.cmbcontrol.Name = "cmbcontrol"
        Me.cmbcontrol.Size = New System.Drawing.Size(100, 39)
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = My.Resources.Resources.printer_empty
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton6.ToolTipText = "Imprimir Documento"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Image = My.Resources.Resources.email_attach
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton7.ToolTipText = "Enviar Documento"
        '
        'tlpdf
        '
        Me.tlpdf.Image = My.Resources.Resources.pdficon
        Me.tlpdf.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlpdf.Name = "tlpdf"
        Me.tlpdf.Size = New System.Drawing.Size(36, 36)
        Me.tlpdf.ToolTipText = "Descargar en PDF"
        '
        'tlxml
        '
        Me.tlxml.Image = My.Resources.Resources.page_xml
        Me.tlxml.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlxml.Name = "tlxml"
        Me.tlxml.Size = New System.Drawing.Size(36, 36)
        Me.tlxml.ToolTipText = "Descargar en XML"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.door_out
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.ToolTipText = "Salir"
        '
        'tlstatus
        '
        Me.tlstatus.Image = My.Resources.Resources.table_refresh
        Me.tlstatus.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlstatus.Name = "tlstatus"
        Me.tlstatus.Size = New System.Drawing.Size(36, 36)
        Me.tlstatus.ToolTipText = "Consultar Estatus de Documento"
        Me.tlstatus.Visible = False
        '
        'lbluid
        '
        Me.lbluid.BackColor = System.Drawing.Color.Gray
        Me.lbluid.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbluid.ForeColor = System.Drawing.Color.White
        Me.lbluid.Location = New System.Drawing.Point(97, 136)
        Me.lbluid.Name = "lbluid"
        Me.lbluid.Size = New System.Drawing.Size(218, 18)
        Me.lbluid.TabIndex = 307
        Me.lbluid.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblidentifica
        '
        Me.lblidentifica.BackColor = System.Drawing.Color.Gray
        Me.lblidentifica.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidentifica.ForeColor = System.Drawing.Color.White
        Me.lblidentifica.Location = New System.Drawing.Point(158, 60)
        Me.lblidentifica.Name = "lblidentifica"
        Me.lblidentifica.Size = New System.Drawing.Size(66, 18)
        Me.lblidentifica.TabIndex = 306
        Me.lblidentifica.Text = "Contado"
        Me.lblidentifica.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbljuridica
        '
        Me.lbljuridica.BackColor = System.Drawing.Color.Gray
        Me.lbljuridica.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbljuridica.ForeColor = System.Drawing.Color.White
        Me.lbljuridica.Location = New System.Drawing.Point(382, 60)
        Me.lbljuridica.Name = "lbljuridica"
        Me.lbljuridica.Size = New System.Drawing.Size(110, 18)
        Me.lbljuridica.TabIndex = 305
        Me.lbljuridica.Text = "Contado"
        Me.lbljuridica.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblcontribuye
        '
        Me.lblcontribuye.BackColor = System.Drawing.Color.Gray
        Me.lblcontribuye.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcontribuye.ForeColor = System.Drawing.Color.White
        Me.lblcontribuye.Location = New System.Drawing.Point(493, 60)
        Me.lblcontribuye.Name = "lblcontribuye"
        Me.lblcontribuye.Size = New System.Drawing.Size(123, 18)
        Me.lblcontribuye.TabIndex = 304
        Me.lblcontribuye.Text = "Contado"
        Me.lblcontribuye.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lserial
        '
        Me.lserial.BackColor = System.Drawing.Color.Gray
        Me.lserial.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lserial.ForeColor = System.Drawing.Color.White
        Me.lserial.Location = New System.Drawing.Point(549, 136)
        Me.lserial.Name = "lserial"
        Me.lserial.Size = New System.Drawing.Size(221, 18)
        Me.lserial.TabIndex = 77
        Me.lserial.Text = "0"
        Me.lserial.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Gainsboro
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(493, 136)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(55, 18)
        Me.Label35.TabIndex = 76
        Me.Label35.Text = "# Serial"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ldateafec
        '
        Me.ldateafec.BackColor = System.Drawing.Color.DarkGray
        Me.ldateafec.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ldateafec.ForeColor = System.Drawing.Color.White
        Me.ldateafec.Location = New System.Drawing.Point(694, 22)
        Me.ldateafec.Name = "ldateafec"
        Me.ldateafec.Size = New System.Drawing.Size(76, 18)
        Me.ldateafec.TabIndex = 73
        Me.ldateafec.Text = "10/12/2019"
        Me.ldateafec.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Gainsboro
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(620, 22)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(73, 18)
        Me.Label23.TabIndex = 72
        Me.Label23.Text = "de Fecha"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Gainsboro
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(256, 41)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(70, 18)
        Me.Label20.TabIndex = 63
        Me.Label20.Text = "Vendedor"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lafec
        '
        Me.lafec.BackColor = System.Drawing.Color.DarkGray
        Me.lafec.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lafec.ForeColor = System.Drawing.Color.White
        Me.lafec.Location = New System.Drawing.Point(694, 0)
        Me.lafec.Name = "lafec"
        Me.lafec.Size = New System.Drawing.Size(76, 21)
        Me.lafec.TabIndex = 71
        Me.lafec.Text = "0"
        Me.lafec.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblvendedor
        '
        Me.lblvendedor.BackColor = System.Drawing.Color.Gray
        Me.lblvendedor.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblvendedor.ForeColor = System.Drawing.Color.White
        Me.lblvendedor.Location = New System.Drawing.Point(327, 41)
        Me.lblvendedor.Name = "lblvendedor"
        Me.lblvendedor.Size = New System.Drawing.Size(112, 18)
        Me.lblvendedor.TabIndex = 62
        Me.lblvendedor.Text = "0"
        Me.lblvendedor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Gainsboro
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(619, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(151, 19)
        Me.Label2.TabIndex = 61
        Me.Label2.Text = "Condición"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lusuario
        '
        Me.lusuario.BackColor = System.Drawing.Color.Gray
        Me.lusuario.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.lusuario.ForeColor = System.Drawing.Color.White
        Me.lusuario.Location = New System.Drawing.Point(531, 22)
        Me.lusuario.Name = "lusuario"
        Me.lusuario.Size = New System.Drawing.Size(85, 18)
        Me.lusuario.TabIndex = 56
        Me.lusuario.Text = "10/12/2008"
        Me.lusuario.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Gainsboro
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(620, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(73, 21)
        Me.Label28.TabIndex = 70
        Me.Label28.Text = "Doc. Afecta"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Gainsboro
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(475, 22)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(55, 18)
        Me.Label29.TabIndex = 55
        Me.Label29.Text = "Usuario"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lequipo
        '
        Me.lequipo.BackColor = System.Drawing.Color.Gray
        Me.lequipo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lequipo.ForeColor = System.Drawing.Color.White
        Me.lequipo.Location = New System.Drawing.Point(377, 136)
        Me.lequipo.Name = "lequipo"
        Me.lequipo.Size = New System.Drawing.Size(113, 18)
        Me.lequipo.TabIndex = 54
        Me.lequipo.Text = "10/12/2008"
        Me.lequipo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Gainsboro
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(3, 136)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(93, 18)
        Me.Label27.TabIndex = 53
        Me.Label27.Text = "Cufe/uuid"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltable
        '
        Me.lbltable.BackColor = System.Drawing.Color.Gray
        Me.lbltable.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltable.ForeColor = System.Drawing.Color.White
        Me.lbltable.Location = New System.Drawing.Point(203, 41)
        Me.lbltable.Name = "lbltable"
        Me.lbltable.Size = New System.Drawing.Size(49, 18)
        Me.lbltable.TabIndex = 52
        Me.lbltable.Text = "0"
        Me.lbltable.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Gainsboro
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(158, 41)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(44, 18)
        Me.Label25.TabIndex = 51
        Me.Label25.Text = "Nro."
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lhora
        '
        Me.lhora.BackColor = System.Drawing.Color.Gray
        Me.lhora.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lhora.ForeColor = System.Drawing.Color.White
        Me.lhora.Location = New System.Drawing.Point(410, 22)
        Me.lhora.Name = "lhora"
        Me.lhora.Size = New System.Drawing.Size(61, 18)
        Me.lhora.TabIndex = 50
        Me.lhora.Text = "08:00:00"
        Me.lhora.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Gainsboro
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(364, 22)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(45, 18)
        Me.Label21.TabIndex = 49
        Me.Label21.Text = "Hora"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lvence
        '
        Me.lvence.BackColor = System.Drawing.Color.Gray
        Me.lvence.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvence.ForeColor = System.Drawing.Color.White
        Me.lvence.Location = New System.Drawing.Point(274, 22)
        Me.lvence.Name = "lvence"
        Me.lvence.Size = New System.Drawing.Size(84, 18)
        Me.lvence.TabIndex = 48
        Me.lvence.Text = "10/12/2008"
        Me.lvence.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Gainsboro
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(196, 22)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(78, 18)
        Me.Label17.TabIndex = 47
        Me.Label17.Text = "Vencimiento"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lfecha
        '
        Me.lfecha.BackColor = System.Drawing.Color.Gray
        Me.lfecha.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lfecha.ForeColor = System.Drawing.Color.White
        Me.lfecha.Location = New System.Drawing.Point(97, 22)
        Me.lfecha.Name = "lfecha"
        Me.lfecha.Size = New System.Drawing.Size(93, 18)
        Me.lfecha.TabIndex = 46
        Me.lfecha.Text = "10/12/2008"
        Me.lfecha.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Gainsboro
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(3, 22)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(93, 18)
        Me.Label14.TabIndex = 45
        Me.Label14.Text = "Fecha Emisión"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lextras
        '
        Me.lextras.BackColor = System.Drawing.Color.Gray
        Me.lextras.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lextras.ForeColor = System.Drawing.Color.White
        Me.lextras.Location = New System.Drawing.Point(493, 41)
        Me.lextras.Name = "lextras"
        Me.lextras.Size = New System.Drawing.Size(123, 18)
        Me.lextras.TabIndex = 44
        Me.lextras.Text = "Extras"
        Me.lextras.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Gainsboro
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(443, 41)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(49, 18)
        Me.Label10.TabIndex = 43
        Me.Label10.Text = "Extra"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltele
        '
        Me.lbltele.BackColor = System.Drawing.Color.Gray
        Me.lbltele.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltele.ForeColor = System.Drawing.Color.White
        Me.lbltele.Location = New System.Drawing.Point(97, 117)
        Me.lbltele.Name = "lbltele"
        Me.lbltele.Size = New System.Drawing.Size(282, 18)
        Me.lbltele.TabIndex = 42
        Me.lbltele.Text = "Contado"
        Me.lbltele.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Gainsboro
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(3, 117)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(93, 18)
        Me.Label6.TabIndex = 41
        Me.Label6.Text = "Teléfono"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbldiri
        '
        Me.lbldiri.BackColor = System.Drawing.Color.Gray
        Me.lbldiri.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldiri.ForeColor = System.Drawing.Color.White
        Me.lbldiri.Location = New System.Drawing.Point(97, 98)
        Me.lbldiri.Name = "lbldiri"
        Me.lbldiri.Size = New System.Drawing.Size(673, 18)
        Me.lbldiri.TabIndex = 40
        Me.lbldiri.Text = "Contado"
        Me.lbldiri.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Gainsboro
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 98)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 18)
        Me.Label3.TabIndex = 39
        Me.Label3.Text = "Dirección"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblidcliente
        '
        Me.lblidcliente.BackColor = System.Drawing.Color.Gray
        Me.lblidcliente.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidcliente.ForeColor = System.Drawing.Color.White
        Me.lblidcliente.Location = New System.Drawing.Point(97, 60)
        Me.lblidcliente.Name = "lblidcliente"
        Me.lblidcliente.Size = New System.Drawing.Size(56, 18)
        Me.lblidcliente.TabIndex = 27
        Me.lblidcliente.Text = "0"
        Me.lblidcliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Gainsboro
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(3, 60)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(93, 18)
        Me.Label15.TabIndex = 26
        Me.Label15.Text = "Cliente ID"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltipo
        '
        Me.lbltipo.BackColor = System.Drawing.Color.Gray
        Me.lbltipo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltipo.ForeColor = System.Drawing.Color.White
        Me.lbltipo.Location = New System.Drawing.Point(97, 41)
        Me.lbltipo.Name = "lbltipo"
        Me.lbltipo.Size = New System.Drawing.Size(56, 18)
        Me.lbltipo.TabIndex = 36
        Me.lbltipo.Text = "Mesa"
        Me.lbltipo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Gainsboro
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(3, 41)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(93, 18)
        Me.Label13.TabIndex = 35
        Me.Label13.Text = "Lugar"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lcondicion
        '
        Me.lcondicion.BackColor = System.Drawing.Color.Gainsboro
        Me.lcondicion.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lcondicion.ForeColor = System.Drawing.Color.Maroon
        Me.lcondicion.Location = New System.Drawing.Point(620, 60)
        Me.lcondicion.Name = "lcondicion"
        Me.lcondicion.Size = New System.Drawing.Size(150, 18)
        Me.lcondicion.TabIndex = 34
        Me.lcondicion.Text = "Contado"
        Me.lcondicion.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblcliente
        '
        Me.lblcliente.BackColor = System.Drawing.Color.Gray
        Me.lblcliente.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcliente.ForeColor = System.Drawing.Color.White
        Me.lblcliente.Location = New System.Drawing.Point(97, 79)
        Me.lblcliente.Name = "lblcliente"
        Me.lblcliente.Size = New System.Drawing.Size(604, 18)
        Me.lblcliente.TabIndex = 27
        Me.lblcliente.Text = "Contado"
        Me.lblcliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Gainsboro
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(3, 79)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(93, 18)
        Me.Label18.TabIndex = 26
        Me.Label18.Text = "Nombre Cliente"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel4.Controls.Add(Me.LinkLabel3)
        Me.Panel4.Controls.Add(Me.Label32)
        Me.Panel4.Controls.Add(Me.lblpropinas)
        Me.Panel4.Controls.Add(Me.lblbases)
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Controls.Add(Me.lbldescribeiva)
        Me.Panel4.Controls.Add(Me.lblIva1)
        Me.Panel4.Controls.Add(Me.Label8)
        Me.Panel4.Controls.Add(Me.lblexento)
        Me.Panel4.Controls.Add(Me.lblsub)
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Controls.Add(Me.lbliva4)
        Me.Panel4.Controls.Add(Me.lblotroimp)
        Me.Panel4.Controls.Add(Me.chkotros)
        Me.Panel4.Controls.Add(Me.lblporser)
        Me.Panel4.Controls.Add(Me.Label22)
        Me.Panel4.Controls.Add(Me.lblprd)
        Me.Panel4.Controls.Add(Me.lbldesc1)
        Me.Panel4.Controls.Add(Me.lblserv1)
        Me.Panel4.Controls.Add(Me.chkservicio)
        Me.Panel4.Controls.Add(Me.lbltotalarticulos)
        Me.Panel4.Controls.Add(Me.lblcosto)
        Me.Panel4.Controls.Add(Me.lbltotal)
        Me.Panel4.Controls.Add(Me.Label5)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(3, 349)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(774, 73)
        Me.Panel4.TabIndex = 63
        '
        'LinkLabel3
        '
        Me.LinkLabel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LinkLabel3.Location = New System.Drawing.Point(514, 24)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(94, 18)
        Me.LinkLabel3.TabIndex = 434
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Ver Medios ..."
        Me.LinkLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.White
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(514, 2)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(112, 21)
        Me.Label32.TabIndex = 101
        Me.Label32.Text = "Propinas"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpropinas
        '
        Me.lblpropinas.BackColor = System.Drawing.Color.Gainsboro
        Me.lblpropinas.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpropinas.ForeColor = System.Drawing.Color.Navy
        Me.lblpropinas.Location = New System.Drawing.Point(629, 2)
        Me.lblpropinas.Name = "lblpropinas"
        Me.lblpropinas.Size = New System.Drawing.Size(141, 21)
        Me.lblpropinas.TabIndex = 100
        Me.lblpropinas.Text = "0"
        Me.lblpropinas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblbases
        '
        Me.lblbases.BackColor = System.Drawing.Color.Gainsboro
        Me.lblbases.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblbases.ForeColor = System.Drawing.Color.Navy
        Me.lblbases.Location = New System.Drawing.Point(1, 23)
        Me.lblbases.Name = "lblbases"
        Me.lblbases.Size = New System.Drawing.Size(89, 20)
        Me.lblbases.TabIndex = 99
        Me.lblbases.Text = "0"
        Me.lblbases.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(1, 2)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(89, 20)
        Me.Label7.TabIndex = 98
        Me.Label7.Text = "Base imp"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbldescribeiva
        '
        Me.lbldescribeiva.BackColor = System.Drawing.Color.White
        Me.lbldescribeiva.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbldescribeiva.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbldescribeiva.Location = New System.Drawing.Point(92, 2)
        Me.lbldescribeiva.Name = "lbldescribeiva"
        Me.lbldescribeiva.Size = New System.Drawing.Size(89, 20)
        Me.lbldescribeiva.TabIndex = 97
        Me.lbldescribeiva.Text = "Total Iva"
        Me.lbldescribeiva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIva1
        '
        Me.lblIva1.BackColor = System.Drawing.Color.Gainsboro
        Me.lblIva1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblIva1.ForeColor = System.Drawing.Color.Navy
        Me.lblIva1.Location = New System.Drawing.Point(92, 23)
        Me.lblIva1.Name = "lblIva1"
        Me.lblIva1.Size = New System.Drawing.Size(89, 20)
        Me.lblIva1.TabIndex = 96
        Me.lblIva1.Text = "0"
        Me.lblIva1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(183, 2)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(89, 20)
        Me.Label8.TabIndex = 95
        Me.Label8.Text = "Total Exento"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblexento
        '
        Me.lblexento.BackColor = System.Drawing.Color.Gainsboro
        Me.lblexento.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblexento.ForeColor = System.Drawing.Color.Navy
        Me.lblexento.Location = New System.Drawing.Point(183, 23)
        Me.lblexento.Name = "lblexento"
        Me.lblexento.Size = New System.Drawing.Size(89, 20)
        Me.lblexento.TabIndex = 94
        Me.lblexento.Text = "0"
        Me.lblexento.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblsub
        '
        Me.lblsub.BackColor = System.Drawing.Color.Gainsboro
        Me.lblsub.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsub.ForeColor = System.Drawing.Color.Navy
        Me.lblsub.Location = New System.Drawing.Point(131, 44)
        Me.lblsub.Name = "lblsub"
        Me.lblsub.Size = New System.Drawing.Size(141, 22)
        Me.lblsub.TabIndex = 92
        Me.lblsub.Text = "0"
        Me.lblsub.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(0, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(129, 22)
        Me.Label4.TabIndex = 93
        Me.Label4.Text = "Sub Total"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbliva4
        '
        Me.lbliva4.BackColor = System.Drawing.Color.Gray
        Me.lbliva4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbliva4.ForeColor = System.Drawing.Color.Lime
        Me.lbliva4.Location = New System.Drawing.Point(383, 24)
        Me.lbliva4.Name = "lbliva4"
        Me.lbliva4.Size = New System.Drawing.Size(35, 21)
        Me.lbliva4.TabIndex = 91
        Me.lbliva4.Text = "0"
        Me.lbliva4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblotroimp
        '
        Me.lblotroimp.BackColor = System.Drawing.Color.Gainsboro
        Me.lblotroimp.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblotroimp.ForeColor = System.Drawing.Color.Navy
        Me.lblotroimp.Location = New System.Drawing.Point(420, 24)
        Me.lblotroimp.Name = "lblotroimp"
        Me.lblotroimp.Size = New System.Drawing.Size(88, 21)
        Me.lblotroimp.TabIndex = 89
        Me.lblotroimp.Text = "0"
        Me.lblotroimp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkotros
        '
        Me.chkotros.BackColor = System.Drawing.Color.White
        Me.chkotros.Enabled = False
        Me.chkotros.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.chkotros.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkotros.Location = New System.Drawing.Point(281, 24)
        Me.chkotros.Name = "chkotros"
        Me.chkotros.Size = New System.Drawing.Size(100, 21)
        Me.chkotros.TabIndex = 90
        Me.chkotros.Text = "Otros Imp."
        Me.chkotros.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkotros.UseVisualStyleBackColor = False
        '
        'lblporser
        '
        Me.lblporser.BackColor = System.Drawing.Color.Gray
        Me.lblporser.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblporser.ForeColor = System.Drawing.Color.Lime
        Me.lblporser.Location = New System.Drawing.Point(383, 46)
        Me.lblporser.Name = "lblporser"
        Me.lblporser.Size = New System.Drawing.Size(35, 21)
        Me.lblporser.TabIndex = 88
        Me.lblporser.Text = "0"
        Me.lblporser.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.White
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label22.Location = New System.Drawing.Point(281, 2)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(100, 21)
        Me.Label22.TabIndex = 87
        Me.Label22.Text = "Descuentos"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblprd
        '
        Me.lblprd.BackColor = System.Drawing.Color.Gray
        Me.lblprd.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblprd.ForeColor = System.Drawing.Color.Lime
        Me.lblprd.Location = New System.Drawing.Point(383, 2)
        Me.lblprd.Name = "lblprd"
        Me.lblprd.Size = New System.Drawing.Size(35, 21)
        Me.lblprd.TabIndex = 86
        Me.lblprd.Text = "0"
        Me.lblprd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbldesc1
        '
        Me.lbldesc1.BackColor = System.Drawing.Color.Gainsboro
        Me.lbldesc1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldesc1.ForeColor = System.Drawing.Color.Navy
        Me.lbldesc1.Location = New System.Drawing.Point(420, 2)
        Me.lbldesc1.Name = "lbldesc1"
        Me.lbldesc1.Size = New System.Drawing.Size(88, 21)
        Me.lbldesc1.TabIndex = 85
        Me.lbldesc1.Text = "0"
        Me.lbldesc1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblserv1
        '
        Me.lblserv1.BackColor = System.Drawing.Color.Gainsboro
        Me.lblserv1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblserv1.ForeColor = System.Drawing.Color.Navy
        Me.lblserv1.Location = New System.Drawing.Point(420, 46)
        Me.lblserv1.Name = "lblserv1"
        Me.lblserv1.Size = New System.Drawing.Size(88, 21)
        Me.lblserv1.TabIndex = 83
        Me.lblserv1.Text = "0"
        Me.lblserv1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkservicio
        '
        Me.chkservicio.BackColor = System.Drawing.Color.White
        Me.chkservicio.Enabled = False
        Me.chkservicio.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.chkservicio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkservicio.Location = New System.Drawing.Point(281, 46)
        Me.chkservicio.Name = "chkservicio"
        Me.chkservicio.Size = New System.Drawing.Size(100, 21)
        Me.chkservicio.TabIndex = 84
        Me.chkservicio.Text = "Servicio"
        Me.chkservicio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkservicio.UseVisualStyleBackColor = False
        '
        'lbltotalarticulos
        '
        Me.lbltotalarticulos.BackColor = System.Drawing.Color.Gray
        Me.lbltotalarticulos.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.lbltotalarticulos.ForeColor = System.Drawing.Color.Black
        Me.lbltotalarticulos.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltotalarticulos.Location = New System.Drawing.Point(276, 24)
        Me.lbltotalarticulos.Name = "lbltotalarticulos"
        Me.lbltotalarticulos.Size = New System.Drawing.Size(10, 21)
        Me.lbltotalarticulos.TabIndex = 71
        Me.lbltotalarticulos.Text = "0"
        Me.lbltotalarticulos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltotalarticulos.Visible = False
        '
        'lblcosto
        '
        Me.lblcosto.BackColor = System.Drawing.Color.Gray
        Me.lblcosto.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.lblcosto.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcosto.Location = New System.Drawing.Point(276, 47)
        Me.lblcosto.Name = "lblcosto"
        Me.lblcosto.Size = New System.Drawing.Size(10, 18)
        Me.lblcosto.TabIndex = 70
        Me.lblcosto.Text = "0"
        Me.lblcosto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcosto.Visible = False
        '
        'lbltotal
        '
        Me.lbltotal.BackColor = System.Drawing.Color.Gainsboro
        Me.lbltotal.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lbltotal.Location = New System.Drawing.Point(514, 44)
        Me.lbltotal.Name = "lbltotal"
        Me.lbltotal.Size = New System.Drawing.Size(255, 23)
        Me.lbltotal.TabIndex = 53
        Me.lbltotal.Text = "0"
        Me.lbltotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(514, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(256, 21)
        Me.Label5.TabIndex = 54
        Me.Label5.Text = "Total Cuenta 1"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.BackgroundColor = System.Drawing.Color.White
        Me.db1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6})
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.GridColor = System.Drawing.Color.Green
        Me.db1.Location = New System.Drawing.Point(3, 206)
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.Size = New System.Drawing.Size(774, 137)
        Me.db1.TabIndex = 62
        '
        'Column6
        '
        Me.Column6.HeaderText = "Cantidad"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblcheckpos)
        Me.Panel2.Controls.Add(Me.lblemail)
        Me.Panel2.Controls.Add(Me.Label26)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.lblrif)
        Me.Panel2.Controls.Add(Me.lbluid)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.lblidentifica)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.lbljuridica)
        Me.Panel2.Controls.Add(Me.lctrl)
        Me.Panel2.Controls.Add(Me.lblcontribuye)
        Me.Panel2.Controls.Add(Me.lblpedido)
        Me.Panel2.Controls.Add(Me.ldateafec)
        Me.Panel2.Controls.Add(Me.lserial)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.lafec)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.lusuario)
        Me.Panel2.Controls.Add(Me.Label35)
        Me.Panel2.Controls.Add(Me.Label28)
        Me.Panel2.Controls.Add(Me.lblvendedor)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Controls.Add(Me.ldoc)
        Me.Panel2.Controls.Add(Me.lequipo)
        Me.Panel2.Controls.Add(Me.ltipo)
        Me.Panel2.Controls.Add(Me.Label27)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.lextras)
        Me.Panel2.Controls.Add(Me.lfecha)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.lbltele)
        Me.Panel2.Controls.Add(Me.lvence)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.lbldiri)
        Me.Panel2.Controls.Add(Me.lbltable)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.lblidcliente)
        Me.Panel2.Controls.Add(Me.Label25)
        Me.Panel2.Controls.Add(Me.lhora)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.lcondicion)
        Me.Panel2.Controls.Add(Me.lblcliente)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.lbltipo)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 44)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(774, 156)
        Me.Panel2.TabIndex = 23
        '
        'lblcheckpos
        '
        Me.lblcheckpos.BackColor = System.Drawing.Color.Gray
        Me.lblcheckpos.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcheckpos.ForeColor = System.Drawing.Color.White
        Me.lblcheckpos.Location = New System.Drawing.Point(754, 79)
        Me.lblcheckpos.Name = "lblcheckpos"
        Me.lblcheckpos.Size = New System.Drawing.Size(16, 18)
        Me.lblcheckpos.TabIndex = 314
        Me.lblcheckpos.Text = "0"
        Me.lblcheckpos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblcheckpos.Visible = False
        '
        'lblemail
        '
        Me.lblemail.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.lblemail.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.lblemail.Location = New System.Drawing.Point(432, 116)
        Me.lblemail.MaxLength = 500
        Me.lblemail.Name = "lblemail"
        Me.lblemail.ReadOnly = True
        Me.lblemail.Size = New System.Drawing.Size(338, 20)
        Me.lblemail.TabIndex = 313
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Gainsboro
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(320, 136)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(56, 18)
        Me.Label26.TabIndex = 312
        Me.Label26.Text = "Equipo"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Gainsboro
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(382, 117)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(48, 18)
        Me.Label16.TabIndex = 311
        Me.Label16.Text = "E-Mail"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Gainsboro
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(327, 60)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(54, 18)
        Me.Label12.TabIndex = 310
        Me.Label12.Text = "Persona"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrif
        '
        Me.lblrif.BackColor = System.Drawing.Color.Gray
        Me.lblrif.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrif.ForeColor = System.Drawing.Color.White
        Me.lblrif.Location = New System.Drawing.Point(225, 60)
        Me.lblrif.Name = "lblrif"
        Me.lblrif.Size = New System.Drawing.Size(101, 18)
        Me.lblrif.TabIndex = 309
        Me.lblrif.Text = "0"
        Me.lblrif.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Gainsboro
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(475, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(91, 21)
        Me.Label11.TabIndex = 77
        Me.Label11.Text = "Nro. Pedido"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Gainsboro
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(284, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 21)
        Me.Label1.TabIndex = 76
        Me.Label1.Text = "Nro. Control"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lctrl
        '
        Me.lctrl.BackColor = System.Drawing.Color.DarkGray
        Me.lctrl.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lctrl.ForeColor = System.Drawing.Color.White
        Me.lctrl.Location = New System.Drawing.Point(378, 0)
        Me.lctrl.Name = "lctrl"
        Me.lctrl.Size = New System.Drawing.Size(93, 21)
        Me.lctrl.TabIndex = 75
        Me.lctrl.Text = "0"
        '
        'lblpedido
        '
        Me.lblpedido.BackColor = System.Drawing.Color.DarkGray
        Me.lblpedido.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpedido.ForeColor = System.Drawing.Color.White
        Me.lblpedido.Location = New System.Drawing.Point(567, 0)
        Me.lblpedido.Name = "lblpedido"
        Me.lblpedido.Size = New System.Drawing.Size(49, 21)
        Me.lblpedido.TabIndex = 35
        Me.lblpedido.Text = "FCT"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Gainsboro
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(93, 21)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "Documento"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ldoc
        '
        Me.ldoc.BackColor = System.Drawing.Color.Gray
        Me.ldoc.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ldoc.ForeColor = System.Drawing.Color.Yellow
        Me.ldoc.Location = New System.Drawing.Point(191, 0)
        Me.ldoc.Name = "ldoc"
        Me.ldoc.Size = New System.Drawing.Size(87, 21)
        Me.ldoc.TabIndex = 25
        Me.ldoc.Text = "0"
        '
        'ltipo
        '
        Me.ltipo.BackColor = System.Drawing.Color.DarkGray
        Me.ltipo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ltipo.ForeColor = System.Drawing.Color.Gold
        Me.ltipo.Location = New System.Drawing.Point(97, 0)
        Me.ltipo.Name = "ltipo"
        Me.ltipo.Size = New System.Drawing.Size(93, 21)
        Me.ltipo.TabIndex = 33
        Me.ltipo.Text = "FCT"
        Me.ltipo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.lbldet_tcredit)
        Me.Panel9.Controls.Add(Me.lbldet_tdebit)
        Me.Panel9.Controls.Add(Me.lbldet_especial)
        Me.Panel9.Controls.Add(Me.lbldet_cheques)
        Me.Panel9.Controls.Add(Me.lbldet_otrospagos)
        Me.Panel9.Controls.Add(Me.Panel8)
        Me.Panel9.Controls.Add(Me.lbldetallepago)
        Me.Panel9.Controls.Add(Me.lblpgo)
        Me.Panel9.Controls.Add(Me.lblespecial)
        Me.Panel9.Controls.Add(Me.lblretenislr)
        Me.Panel9.Controls.Add(Me.lblreteniva)
        Me.Panel9.Controls.Add(Me.lblotros)
        Me.Panel9.Controls.Add(Me.lbltcredit)
        Me.Panel9.Controls.Add(Me.lblcheque)
        Me.Panel9.Controls.Add(Me.lbltdebit)
        Me.Panel9.Controls.Add(Me.lblsaldofav)
        Me.Panel9.Controls.Add(Me.lblcash)
        Me.Panel9.Location = New System.Drawing.Point(385, 256)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(374, 87)
        Me.Panel9.TabIndex = 77
        Me.Panel9.Visible = False
        '
        'lbldet_tcredit
        '
        Me.lbldet_tcredit.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldet_tcredit.ForeColor = System.Drawing.Color.Red
        Me.lbldet_tcredit.Location = New System.Drawing.Point(58, 74)
        Me.lbldet_tcredit.Name = "lbldet_tcredit"
        Me.lbldet_tcredit.Size = New System.Drawing.Size(23, 18)
        Me.lbldet_tcredit.TabIndex = 308
        Me.lbldet_tcredit.Text = "vincular"
        Me.lbldet_tcredit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbldet_tcredit.Visible = False
        '
        'lbldet_tdebit
        '
        Me.lbldet_tdebit.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldet_tdebit.ForeColor = System.Drawing.Color.Red
        Me.lbldet_tdebit.Location = New System.Drawing.Point(34, 73)
        Me.lbldet_tdebit.Name = "lbldet_tdebit"
        Me.lbldet_tdebit.Size = New System.Drawing.Size(23, 18)
        Me.lbldet_tdebit.TabIndex = 307
        Me.lbldet_tdebit.Text = "vincular"
        Me.lbldet_tdebit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbldet_tdebit.Visible = False
        '
        'lbldet_especial
        '
        Me.lbldet_especial.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldet_especial.ForeColor = System.Drawing.Color.Red
        Me.lbldet_especial.Location = New System.Drawing.Point(104, 74)
        Me.lbldet_especial.Name = "lbldet_especial"
        Me.lbldet_especial.Size = New System.Drawing.Size(23, 18)
        Me.lbldet_especial.TabIndex = 305
        Me.lbldet_especial.Text = "vincular"
        Me.lbldet_especial.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbldet_especial.Visible = False
        '
        'lbldet_cheques
        '
        Me.lbldet_cheques.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldet_cheques.ForeColor = System.Drawing.Color.Red
        Me.lbldet_cheques.Location = New System.Drawing.Point(125, 74)
        Me.lbldet_cheques.Name = "lbldet_cheques"
        Me.lbldet_cheques.Size = New System.Drawing.Size(23, 18)
        Me.lbldet_cheques.TabIndex = 306
        Me.lbldet_cheques.Text = "lblcheckvinc"
        Me.lbldet_cheques.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbldet_cheques.Visible = False
        '
        'lbldet_otrospagos
        '
        Me.lbldet_otrospagos.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldet_otrospagos.ForeColor = System.Drawing.Color.Red
        Me.lbldet_otrospagos.Location = New System.Drawing.Point(81, 73)
        Me.lbldet_otrospagos.Name = "lbldet_otrospagos"
        Me.lbldet_otrospagos.Size = New System.Drawing.Size(23, 18)
        Me.lbldet_otrospagos.TabIndex = 304
        Me.lbldet_otrospagos.Text = "vincular"
        Me.lbldet_otrospagos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbldet_otrospagos.Visible = False
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.lbldet_tcreditNC)
        Me.Panel8.Controls.Add(Me.lblespecialNC)
        Me.Panel8.Controls.Add(Me.lblretenislrNC)
        Me.Panel8.Controls.Add(Me.lbldet_tdebitNC)
        Me.Panel8.Controls.Add(Me.lbldet_especialNC)
        Me.Panel8.Controls.Add(Me.lblretenivaNC)
        Me.Panel8.Controls.Add(Me.lblotrosNC)
        Me.Panel8.Controls.Add(Me.lbldet_chequesNC)
        Me.Panel8.Controls.Add(Me.lbldet_otrospagosNC)
        Me.Panel8.Controls.Add(Me.lbltcreditNC)
        Me.Panel8.Controls.Add(Me.lblchequeNC)
        Me.Panel8.Controls.Add(Me.lbltdebitNC)
        Me.Panel8.Controls.Add(Me.lblsaldofavNC)
        Me.Panel8.Controls.Add(Me.lblcashNC)
        Me.Panel8.Controls.Add(Me.Label19)
        Me.Panel8.Controls.Add(Me.Label24)
        Me.Panel8.Controls.Add(Me.lbli1)
        Me.Panel8.Controls.Add(Me.lbli3)
        Me.Panel8.Controls.Add(Me.lblb3)
        Me.Panel8.Controls.Add(Me.lbli2)
        Me.Panel8.Controls.Add(Me.lblb2)
        Me.Panel8.Controls.Add(Me.lblb1)
        Me.Panel8.Location = New System.Drawing.Point(151, 10)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(210, 59)
        Me.Panel8.TabIndex = 303
        Me.Panel8.Visible = False
        '
        'lbldet_tcreditNC
        '
        Me.lbldet_tcreditNC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldet_tcreditNC.ForeColor = System.Drawing.Color.Red
        Me.lbldet_tcreditNC.Location = New System.Drawing.Point(71, 42)
        Me.lbldet_tcreditNC.Name = "lbldet_tcreditNC"
        Me.lbldet_tcreditNC.Size = New System.Drawing.Size(23, 18)
        Me.lbldet_tcreditNC.TabIndex = 183
        Me.lbldet_tcreditNC.Text = "vincular"
        Me.lbldet_tcreditNC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbldet_tcreditNC.Visible = False
        '
        'lblespecialNC
        '
        Me.lblespecialNC.BackColor = System.Drawing.Color.Gainsboro
        Me.lblespecialNC.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblespecialNC.ForeColor = System.Drawing.Color.Gray
        Me.lblespecialNC.Location = New System.Drawing.Point(191, 35)
        Me.lblespecialNC.Name = "lblespecialNC"
        Me.lblespecialNC.Size = New System.Drawing.Size(10, 10)
        Me.lblespecialNC.TabIndex = 178
        Me.lblespecialNC.Text = "0"
        Me.lblespecialNC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblespecialNC.Visible = False
        '
        'lblretenislrNC
        '
        Me.lblretenislrNC.BackColor = System.Drawing.Color.Gainsboro
        Me.lblretenislrNC.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblretenislrNC.ForeColor = System.Drawing.Color.Gray
        Me.lblretenislrNC.Location = New System.Drawing.Point(191, 19)
        Me.lblretenislrNC.Name = "lblretenislrNC"
        Me.lblretenislrNC.Size = New System.Drawing.Size(10, 10)
        Me.lblretenislrNC.TabIndex = 177
        Me.lblretenislrNC.Text = "0"
        Me.lblretenislrNC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblretenislrNC.Visible = False
        '
        'lbldet_tdebitNC
        '
        Me.lbldet_tdebitNC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldet_tdebitNC.ForeColor = System.Drawing.Color.Red
        Me.lbldet_tdebitNC.Location = New System.Drawing.Point(47, 41)
        Me.lbldet_tdebitNC.Name = "lbldet_tdebitNC"
        Me.lbldet_tdebitNC.Size = New System.Drawing.Size(23, 18)
        Me.lbldet_tdebitNC.TabIndex = 182
        Me.lbldet_tdebitNC.Text = "vincular"
        Me.lbldet_tdebitNC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbldet_tdebitNC.Visible = False
        '
        'lbldet_especialNC
        '
        Me.lbldet_especialNC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldet_especialNC.ForeColor = System.Drawing.Color.Red
        Me.lbldet_especialNC.Location = New System.Drawing.Point(117, 42)
        Me.lbldet_especialNC.Name = "lbldet_especialNC"
        Me.lbldet_especialNC.Size = New System.Drawing.Size(23, 18)
        Me.lbldet_especialNC.TabIndex = 180
        Me.lbldet_especialNC.Text = "vincular"
        Me.lbldet_especialNC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbldet_especialNC.Visible = False
        '
        'lblretenivaNC
        '
        Me.lblretenivaNC.BackColor = System.Drawing.Color.Gainsboro
        Me.lblretenivaNC.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblretenivaNC.ForeColor = System.Drawing.Color.Gray
        Me.lblretenivaNC.Location = New System.Drawing.Point(191, 8)
        Me.lblretenivaNC.Name = "lblretenivaNC"
        Me.lblretenivaNC.Size = New System.Drawing.Size(10, 10)
        Me.lblretenivaNC.TabIndex = 176
        Me.lblretenivaNC.Text = "0"
        Me.lblretenivaNC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblretenivaNC.Visible = False
        '
        'lblotrosNC
        '
        Me.lblotrosNC.BackColor = System.Drawing.Color.Gainsboro
        Me.lblotrosNC.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblotrosNC.ForeColor = System.Drawing.Color.Gray
        Me.lblotrosNC.Location = New System.Drawing.Point(159, 34)
        Me.lblotrosNC.Name = "lblotrosNC"
        Me.lblotrosNC.Size = New System.Drawing.Size(10, 10)
        Me.lblotrosNC.TabIndex = 175
        Me.lblotrosNC.Text = "0"
        Me.lblotrosNC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblotrosNC.Visible = False
        '
        'lbldet_chequesNC
        '
        Me.lbldet_chequesNC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldet_chequesNC.ForeColor = System.Drawing.Color.Red
        Me.lbldet_chequesNC.Location = New System.Drawing.Point(138, 42)
        Me.lbldet_chequesNC.Name = "lbldet_chequesNC"
        Me.lbldet_chequesNC.Size = New System.Drawing.Size(23, 18)
        Me.lbldet_chequesNC.TabIndex = 181
        Me.lbldet_chequesNC.Text = "lblcheckvinc"
        Me.lbldet_chequesNC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbldet_chequesNC.Visible = False
        '
        'lbldet_otrospagosNC
        '
        Me.lbldet_otrospagosNC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldet_otrospagosNC.ForeColor = System.Drawing.Color.Red
        Me.lbldet_otrospagosNC.Location = New System.Drawing.Point(94, 41)
        Me.lbldet_otrospagosNC.Name = "lbldet_otrospagosNC"
        Me.lbldet_otrospagosNC.Size = New System.Drawing.Size(23, 18)
        Me.lbldet_otrospagosNC.TabIndex = 179
        Me.lbldet_otrospagosNC.Text = "vincular"
        Me.lbldet_otrospagosNC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbldet_otrospagosNC.Visible = False
        '
        'lbltcreditNC
        '
        Me.lbltcreditNC.BackColor = System.Drawing.Color.Gainsboro
        Me.lbltcreditNC.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltcreditNC.ForeColor = System.Drawing.Color.Gray
        Me.lbltcreditNC.Location = New System.Drawing.Point(143, 35)
        Me.lbltcreditNC.Name = "lbltcreditNC"
        Me.lbltcreditNC.Size = New System.Drawing.Size(10, 10)
        Me.lbltcreditNC.TabIndex = 171
        Me.lbltcreditNC.Text = "0"
        Me.lbltcreditNC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltcreditNC.Visible = False
        '
        'lblchequeNC
        '
        Me.lblchequeNC.BackColor = System.Drawing.Color.Gainsboro
        Me.lblchequeNC.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblchequeNC.ForeColor = System.Drawing.Color.Gray
        Me.lblchequeNC.Location = New System.Drawing.Point(159, 21)
        Me.lblchequeNC.Name = "lblchequeNC"
        Me.lblchequeNC.Size = New System.Drawing.Size(10, 10)
        Me.lblchequeNC.TabIndex = 170
        Me.lblchequeNC.Text = "0"
        Me.lblchequeNC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblchequeNC.Visible = False
        '
        'lbltdebitNC
        '
        Me.lbltdebitNC.BackColor = System.Drawing.Color.Gainsboro
        Me.lbltdebitNC.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltdebitNC.ForeColor = System.Drawing.Color.Gray
        Me.lbltdebitNC.Location = New System.Drawing.Point(143, 22)
        Me.lbltdebitNC.Name = "lbltdebitNC"
        Me.lbltdebitNC.Size = New System.Drawing.Size(10, 10)
        Me.lbltdebitNC.TabIndex = 169
        Me.lbltdebitNC.Text = "0"
        Me.lbltdebitNC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltdebitNC.Visible = False
        '
        'lblsaldofavNC
        '
        Me.lblsaldofavNC.BackColor = System.Drawing.Color.Gainsboro
        Me.lblsaldofavNC.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsaldofavNC.ForeColor = System.Drawing.Color.Gray
        Me.lblsaldofavNC.Location = New System.Drawing.Point(159, 9)
        Me.lblsaldofavNC.Name = "lblsaldofavNC"
        Me.lblsaldofavNC.Size = New System.Drawing.Size(10, 10)
        Me.lblsaldofavNC.TabIndex = 168
        Me.lblsaldofavNC.Text = "0"
        Me.lblsaldofavNC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblsaldofavNC.Visible = False
        '
        'lblcashNC
        '
        Me.lblcashNC.BackColor = System.Drawing.Color.Gainsboro
        Me.lblcashNC.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcashNC.ForeColor = System.Drawing.Color.Gray
        Me.lblcashNC.Location = New System.Drawing.Point(143, 10)
        Me.lblcashNC.Name = "lblcashNC"
        Me.lblcashNC.Size = New System.Drawing.Size(10, 10)
        Me.lblcashNC.TabIndex = 167
        Me.lblcashNC.Text = "0"
        Me.lblcashNC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcashNC.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(36, 34)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(13, 13)
        Me.Label19.TabIndex = 48
        Me.Label19.Text = "0"
        Me.Label19.Visible = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(17, 34)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(13, 13)
        Me.Label24.TabIndex = 47
        Me.Label24.Text = "0"
        Me.Label24.Visible = False
        '
        'lbli1
        '
        Me.lbli1.AutoSize = True
        Me.lbli1.Location = New System.Drawing.Point(3, 34)
        Me.lbli1.Name = "lbli1"
        Me.lbli1.Size = New System.Drawing.Size(13, 13)
        Me.lbli1.TabIndex = 44
        Me.lbli1.Text = "0"
        Me.lbli1.Visible = False
        '
        'lbli3
        '
        Me.lbli3.AutoSize = True
        Me.lbli3.Location = New System.Drawing.Point(78, 4)
        Me.lbli3.Name = "lbli3"
        Me.lbli3.Size = New System.Drawing.Size(13, 13)
        Me.lbli3.TabIndex = 46
        Me.lbli3.Text = "0"
        Me.lbli3.Visible = False
        '
        'lblb3
        '
        Me.lblb3.AutoSize = True
        Me.lblb3.Location = New System.Drawing.Point(38, 7)
        Me.lblb3.Name = "lblb3"
        Me.lblb3.Size = New System.Drawing.Size(13, 13)
        Me.lblb3.TabIndex = 42
        Me.lblb3.Text = "0"
        Me.lblb3.Visible = False
        '
        'lbli2
        '
        Me.lbli2.AutoSize = True
        Me.lbli2.Location = New System.Drawing.Point(59, 4)
        Me.lbli2.Name = "lbli2"
        Me.lbli2.Size = New System.Drawing.Size(13, 13)
        Me.lbli2.TabIndex = 45
        Me.lbli2.Text = "0"
        Me.lbli2.Visible = False
        '
        'lblb2
        '
        Me.lblb2.AutoSize = True
        Me.lblb2.Location = New System.Drawing.Point(17, 7)
        Me.lblb2.Name = "lblb2"
        Me.lblb2.Size = New System.Drawing.Size(13, 13)
        Me.lblb2.TabIndex = 41
        Me.lblb2.Text = "0"
        Me.lblb2.Visible = False
        '
        'lblb1
        '
        Me.lblb1.AutoSize = True
        Me.lblb1.Location = New System.Drawing.Point(3, 7)
        Me.lblb1.Name = "lblb1"
        Me.lblb1.Size = New System.Drawing.Size(13, 13)
        Me.lblb1.TabIndex = 40
        Me.lblb1.Text = "0"
        Me.lblb1.Visible = False
        '
        'lbldetallepago
        '
        Me.lbldetallepago.BackColor = System.Drawing.Color.Gainsboro
        Me.lbldetallepago.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldetallepago.ForeColor = System.Drawing.Color.Gray
        Me.lbldetallepago.Location = New System.Drawing.Point(9, 77)
        Me.lbldetallepago.Name = "lbldetallepago"
        Me.lbldetallepago.Size = New System.Drawing.Size(10, 10)
        Me.lbldetallepago.TabIndex = 177
        Me.lbldetallepago.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbldetallepago.Visible = False
        '
        'lblpgo
        '
        Me.lblpgo.BackColor = System.Drawing.Color.Gray
        Me.lblpgo.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpgo.ForeColor = System.Drawing.Color.White
        Me.lblpgo.Location = New System.Drawing.Point(5, 58)
        Me.lblpgo.Name = "lblpgo"
        Me.lblpgo.Size = New System.Drawing.Size(86, 11)
        Me.lblpgo.TabIndex = 176
        Me.lblpgo.Text = "Saldo a Favor"
        Me.lblpgo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblespecial
        '
        Me.lblespecial.BackColor = System.Drawing.Color.Gainsboro
        Me.lblespecial.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblespecial.ForeColor = System.Drawing.Color.Gray
        Me.lblespecial.Location = New System.Drawing.Point(70, 37)
        Me.lblespecial.Name = "lblespecial"
        Me.lblespecial.Size = New System.Drawing.Size(10, 10)
        Me.lblespecial.TabIndex = 175
        Me.lblespecial.Text = "0"
        Me.lblespecial.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblespecial.Visible = False
        '
        'lblretenislr
        '
        Me.lblretenislr.BackColor = System.Drawing.Color.Gainsboro
        Me.lblretenislr.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblretenislr.ForeColor = System.Drawing.Color.Gray
        Me.lblretenislr.Location = New System.Drawing.Point(70, 21)
        Me.lblretenislr.Name = "lblretenislr"
        Me.lblretenislr.Size = New System.Drawing.Size(10, 10)
        Me.lblretenislr.TabIndex = 174
        Me.lblretenislr.Text = "0"
        Me.lblretenislr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblretenislr.Visible = False
        '
        'lblreteniva
        '
        Me.lblreteniva.BackColor = System.Drawing.Color.Gainsboro
        Me.lblreteniva.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblreteniva.ForeColor = System.Drawing.Color.Gray
        Me.lblreteniva.Location = New System.Drawing.Point(70, 10)
        Me.lblreteniva.Name = "lblreteniva"
        Me.lblreteniva.Size = New System.Drawing.Size(10, 10)
        Me.lblreteniva.TabIndex = 173
        Me.lblreteniva.Text = "0"
        Me.lblreteniva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblreteniva.Visible = False
        '
        'lblotros
        '
        Me.lblotros.BackColor = System.Drawing.Color.Gainsboro
        Me.lblotros.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblotros.ForeColor = System.Drawing.Color.Gray
        Me.lblotros.Location = New System.Drawing.Point(38, 36)
        Me.lblotros.Name = "lblotros"
        Me.lblotros.Size = New System.Drawing.Size(10, 10)
        Me.lblotros.TabIndex = 172
        Me.lblotros.Text = "0"
        Me.lblotros.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblotros.Visible = False
        '
        'lbltcredit
        '
        Me.lbltcredit.BackColor = System.Drawing.Color.Gainsboro
        Me.lbltcredit.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltcredit.ForeColor = System.Drawing.Color.Gray
        Me.lbltcredit.Location = New System.Drawing.Point(22, 37)
        Me.lbltcredit.Name = "lbltcredit"
        Me.lbltcredit.Size = New System.Drawing.Size(10, 10)
        Me.lbltcredit.TabIndex = 168
        Me.lbltcredit.Text = "0"
        Me.lbltcredit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltcredit.Visible = False
        '
        'lblcheque
        '
        Me.lblcheque.BackColor = System.Drawing.Color.Gainsboro
        Me.lblcheque.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcheque.ForeColor = System.Drawing.Color.Gray
        Me.lblcheque.Location = New System.Drawing.Point(38, 23)
        Me.lblcheque.Name = "lblcheque"
        Me.lblcheque.Size = New System.Drawing.Size(10, 10)
        Me.lblcheque.TabIndex = 167
        Me.lblcheque.Text = "0"
        Me.lblcheque.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcheque.Visible = False
        '
        'lbltdebit
        '
        Me.lbltdebit.BackColor = System.Drawing.Color.Gainsboro
        Me.lbltdebit.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltdebit.ForeColor = System.Drawing.Color.Gray
        Me.lbltdebit.Location = New System.Drawing.Point(22, 24)
        Me.lbltdebit.Name = "lbltdebit"
        Me.lbltdebit.Size = New System.Drawing.Size(10, 10)
        Me.lbltdebit.TabIndex = 166
        Me.lbltdebit.Text = "0"
        Me.lbltdebit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltdebit.Visible = False
        '
        'lblsaldofav
        '
        Me.lblsaldofav.BackColor = System.Drawing.Color.Gainsboro
        Me.lblsaldofav.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsaldofav.ForeColor = System.Drawing.Color.Gray
        Me.lblsaldofav.Location = New System.Drawing.Point(38, 11)
        Me.lblsaldofav.Name = "lblsaldofav"
        Me.lblsaldofav.Size = New System.Drawing.Size(10, 10)
        Me.lblsaldofav.TabIndex = 165
        Me.lblsaldofav.Text = "0"
        Me.lblsaldofav.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblsaldofav.Visible = False
        '
        'lblcash
        '
        Me.lblcash.BackColor = System.Drawing.Color.Gainsboro
        Me.lblcash.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcash.ForeColor = System.Drawing.Color.Gray
        Me.lblcash.Location = New System.Drawing.Point(22, 12)
        Me.lblcash.Name = "lblcash"
        Me.lblcash.Size = New System.Drawing.Size(10, 10)
        Me.lblcash.TabIndex = 164
        Me.lblcash.Text = "0"
        Me.lblcash.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcash.Visible = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel4, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.db1, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.ToolStrip1, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 24)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 162.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 79.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(780, 425)
        Me.TableLayoutPanel2.TabIndex = 78
        '
        'Plock
        '
        Me.Plock.BackgroundImage = CType(resources.GetObject("Plock.BackgroundImage"), System.Drawing.Image)
        Me.Plock.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Plock.Controls.Add(Me.lbllinka)
        Me.Plock.Location = New System.Drawing.Point(729, 349)
        Me.Plock.Name = "Plock"
        Me.Plock.Size = New System.Drawing.Size(38, 50)
        Me.Plock.TabIndex = 76
        Me.Plock.Visible = False
        '
        'lbllinka
        '
        Me.lbllinka.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbllinka.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllinka.ForeColor = System.Drawing.Color.DimGray
        Me.lbllinka.Location = New System.Drawing.Point(0, 8)
        Me.lbllinka.Name = "lbllinka"
        Me.lbllinka.Size = New System.Drawing.Size(38, 42)
        Me.lbllinka.TabIndex = 0
        Me.lbllinka.Text = "Espere mientras se Imprime la Factura...."
        Me.lbllinka.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Emisiones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(780, 449)
        Me.Controls.Add(Me.Plock)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Emisiones"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Emisiones"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.mdev.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.Plock.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
