<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Fact_digi_config
    Inherits System.Windows.Forms.Form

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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.lblmodel = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tledit = New System.Windows.Forms.ToolStripButton()
        Me.tldsave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ObtenerFoliosRestantesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlexit = New System.Windows.Forms.ToolStripButton()
        Me.Label154 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.cmbmodalidad = New System.Windows.Forms.ComboBox()
        Me.txtokemempresa = New System.Windows.Forms.TextBox()
        Me.txtokemauthoriza = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pref1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pref2 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pref3 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ri3 = New System.Windows.Forms.TextBox()
        Me.ri2 = New System.Windows.Forms.TextBox()
        Me.ri1 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.rf3 = New System.Windows.Forms.TextBox()
        Me.rf2 = New System.Windows.Forms.TextBox()
        Me.rf1 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.csa3 = New System.Windows.Forms.TextBox()
        Me.csa2 = New System.Windows.Forms.TextBox()
        Me.csa1 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblrangu = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tlr1 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblambient = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel3, Me.lblmodel, Me.ToolStripLabel1, Me.ToolStripSeparator1, Me.tledit, Me.tldsave, Me.ToolStripSeparator2, Me.ToolStripButton1, Me.tlexit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(581, 39)
        Me.ToolStrip1.TabIndex = 32
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(74, 36)
        Me.ToolStripLabel3.Text = "Plataforma:"
        '
        'lblmodel
        '
        Me.lblmodel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmodel.ForeColor = System.Drawing.Color.RoyalBlue
        Me.lblmodel.Name = "lblmodel"
        Me.lblmodel.Size = New System.Drawing.Size(61, 36)
        Me.lblmodel.Text = "Dfacture"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(0, 36)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'tledit
        '
        Me.tledit.Image = My.Resources.Resources.style_edit
        Me.tledit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tledit.Name = "tledit"
        Me.tledit.Size = New System.Drawing.Size(100, 36)
        Me.tledit.Text = "Modificar"
        Me.tledit.ToolTipText = "Modificar Plantilla"
        '
        'tldsave
        '
        Me.tldsave.Enabled = False
        Me.tldsave.Image = My.Resources.Resources.disk
        Me.tldsave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tldsave.Name = "tldsave"
        Me.tldsave.Size = New System.Drawing.Size(105, 36)
        Me.tldsave.Text = "Almacenar"
        Me.tldsave.ToolTipText = "Guardar Plantilla"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ObtenerFoliosRestantesToolStripMenuItem})
        Me.ToolStripButton1.Image = My.Resources.Resources.otro
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(108, 36)
        Me.ToolStripButton1.Text = "Opciones"
        '
        'ObtenerFoliosRestantesToolStripMenuItem
        '
        Me.ObtenerFoliosRestantesToolStripMenuItem.Name = "ObtenerFoliosRestantesToolStripMenuItem"
        Me.ObtenerFoliosRestantesToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.ObtenerFoliosRestantesToolStripMenuItem.Text = "Obtener Folios Restantes"
        '
        'tlexit
        '
        Me.tlexit.Image = My.Resources.Resources.door_out
        Me.tlexit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlexit.Name = "tlexit"
        Me.tlexit.Size = New System.Drawing.Size(36, 36)
        Me.tlexit.ToolTipText = "Salir sin Guardar los cambios"
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label154.ForeColor = System.Drawing.Color.Gray
        Me.Label154.Location = New System.Drawing.Point(28, 50)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(193, 17)
        Me.Label154.TabIndex = 369
        Me.Label154.Text = "Entorno de facturación digital"
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(8, 79)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(128, 24)
        Me.Label27.TabIndex = 371
        Me.Label27.Text = "Tokem Empresa"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbmodalidad
        '
        Me.cmbmodalidad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmodalidad.Enabled = False
        Me.cmbmodalidad.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbmodalidad.FormattingEnabled = True
        Me.cmbmodalidad.Location = New System.Drawing.Point(151, 218)
        Me.cmbmodalidad.Name = "cmbmodalidad"
        Me.cmbmodalidad.Size = New System.Drawing.Size(415, 25)
        Me.cmbmodalidad.TabIndex = 370
        '
        'txtokemempresa
        '
        Me.txtokemempresa.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtokemempresa.Location = New System.Drawing.Point(142, 79)
        Me.txtokemempresa.Name = "txtokemempresa"
        Me.txtokemempresa.ReadOnly = True
        Me.txtokemempresa.Size = New System.Drawing.Size(415, 23)
        Me.txtokemempresa.TabIndex = 372
        '
        'txtokemauthoriza
        '
        Me.txtokemauthoriza.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtokemauthoriza.Location = New System.Drawing.Point(142, 110)
        Me.txtokemauthoriza.Name = "txtokemauthoriza"
        Me.txtokemauthoriza.ReadOnly = True
        Me.txtokemauthoriza.Size = New System.Drawing.Size(415, 23)
        Me.txtokemauthoriza.TabIndex = 374
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(5, 110)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(131, 24)
        Me.Label1.TabIndex = 373
        Me.Label1.Text = "Tokem Autorización"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Gray
        Me.Label3.Location = New System.Drawing.Point(37, 198)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(159, 17)
        Me.Label3.TabIndex = 377
        Me.Label3.Text = "Modalidad de Impresión"
        '
        'pref1
        '
        Me.pref1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pref1.Location = New System.Drawing.Point(151, 279)
        Me.pref1.MaxLength = 4
        Me.pref1.Name = "pref1"
        Me.pref1.ReadOnly = True
        Me.pref1.Size = New System.Drawing.Size(79, 25)
        Me.pref1.TabIndex = 379
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(17, 279)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 24)
        Me.Label4.TabIndex = 378
        Me.Label4.Text = "Factura"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pref2
        '
        Me.pref2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pref2.Location = New System.Drawing.Point(151, 307)
        Me.pref2.MaxLength = 4
        Me.pref2.Name = "pref2"
        Me.pref2.ReadOnly = True
        Me.pref2.Size = New System.Drawing.Size(79, 25)
        Me.pref2.TabIndex = 382
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(17, 307)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(128, 24)
        Me.Label6.TabIndex = 381
        Me.Label6.Text = "Nota de Crédito"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pref3
        '
        Me.pref3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pref3.Location = New System.Drawing.Point(151, 336)
        Me.pref3.MaxLength = 4
        Me.pref3.Name = "pref3"
        Me.pref3.ReadOnly = True
        Me.pref3.Size = New System.Drawing.Size(79, 25)
        Me.pref3.TabIndex = 384
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(17, 336)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(128, 24)
        Me.Label7.TabIndex = 383
        Me.Label7.Text = "Nota de Débito"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ri3
        '
        Me.ri3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ri3.Location = New System.Drawing.Point(236, 336)
        Me.ri3.MaxLength = 4
        Me.ri3.Name = "ri3"
        Me.ri3.ReadOnly = True
        Me.ri3.Size = New System.Drawing.Size(79, 25)
        Me.ri3.TabIndex = 387
        '
        'ri2
        '
        Me.ri2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ri2.Location = New System.Drawing.Point(236, 307)
        Me.ri2.MaxLength = 4
        Me.ri2.Name = "ri2"
        Me.ri2.ReadOnly = True
        Me.ri2.Size = New System.Drawing.Size(79, 25)
        Me.ri2.TabIndex = 386
        '
        'ri1
        '
        Me.ri1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ri1.Location = New System.Drawing.Point(236, 279)
        Me.ri1.MaxLength = 4
        Me.ri1.Name = "ri1"
        Me.ri1.ReadOnly = True
        Me.ri1.Size = New System.Drawing.Size(79, 25)
        Me.ri1.TabIndex = 385
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Gray
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.MintCream
        Me.Label8.Location = New System.Drawing.Point(151, 252)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(79, 24)
        Me.Label8.TabIndex = 388
        Me.Label8.Text = "Prefijo"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Gray
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.MintCream
        Me.Label9.Location = New System.Drawing.Point(21, 252)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(124, 24)
        Me.Label9.TabIndex = 389
        Me.Label9.Text = "Documento"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Gray
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.MintCream
        Me.Label10.Location = New System.Drawing.Point(236, 252)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(79, 24)
        Me.Label10.TabIndex = 390
        Me.Label10.Text = "Rango Inicial"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Gray
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.MintCream
        Me.Label11.Location = New System.Drawing.Point(321, 252)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(79, 24)
        Me.Label11.TabIndex = 394
        Me.Label11.Text = "Rango Final"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rf3
        '
        Me.rf3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rf3.Location = New System.Drawing.Point(321, 336)
        Me.rf3.MaxLength = 4
        Me.rf3.Name = "rf3"
        Me.rf3.ReadOnly = True
        Me.rf3.Size = New System.Drawing.Size(79, 25)
        Me.rf3.TabIndex = 393
        '
        'rf2
        '
        Me.rf2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rf2.Location = New System.Drawing.Point(321, 307)
        Me.rf2.MaxLength = 4
        Me.rf2.Name = "rf2"
        Me.rf2.ReadOnly = True
        Me.rf2.Size = New System.Drawing.Size(79, 25)
        Me.rf2.TabIndex = 392
        '
        'rf1
        '
        Me.rf1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rf1.Location = New System.Drawing.Point(321, 279)
        Me.rf1.MaxLength = 4
        Me.rf1.Name = "rf1"
        Me.rf1.ReadOnly = True
        Me.rf1.Size = New System.Drawing.Size(79, 25)
        Me.rf1.TabIndex = 391
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Gray
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.MintCream
        Me.Label12.Location = New System.Drawing.Point(406, 252)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(79, 24)
        Me.Label12.TabIndex = 398
        Me.Label12.Text = "Actual"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'csa3
        '
        Me.csa3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.csa3.Location = New System.Drawing.Point(406, 336)
        Me.csa3.MaxLength = 4
        Me.csa3.Name = "csa3"
        Me.csa3.ReadOnly = True
        Me.csa3.Size = New System.Drawing.Size(79, 25)
        Me.csa3.TabIndex = 397
        Me.csa3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'csa2
        '
        Me.csa2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.csa2.Location = New System.Drawing.Point(406, 307)
        Me.csa2.MaxLength = 4
        Me.csa2.Name = "csa2"
        Me.csa2.ReadOnly = True
        Me.csa2.Size = New System.Drawing.Size(79, 25)
        Me.csa2.TabIndex = 396
        Me.csa2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'csa1
        '
        Me.csa1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.csa1.Location = New System.Drawing.Point(406, 279)
        Me.csa1.MaxLength = 4
        Me.csa1.Name = "csa1"
        Me.csa1.ReadOnly = True
        Me.csa1.Size = New System.Drawing.Size(79, 25)
        Me.csa1.TabIndex = 395
        Me.csa1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(17, 218)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(131, 24)
        Me.Label5.TabIndex = 399
        Me.Label5.Text = "Modalidad"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblrangu
        '
        Me.lblrangu.AutoSize = True
        Me.lblrangu.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrangu.ForeColor = System.Drawing.Color.Gray
        Me.lblrangu.Location = New System.Drawing.Point(37, 222)
        Me.lblrangu.Name = "lblrangu"
        Me.lblrangu.Size = New System.Drawing.Size(15, 17)
        Me.lblrangu.TabIndex = 400
        Me.lblrangu.Text = "0"
        Me.lblrangu.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Gray
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.MintCream
        Me.Label2.Location = New System.Drawing.Point(491, 252)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 36)
        Me.Label2.TabIndex = 404
        Me.Label2.Text = "Folios Restantes"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tlr1
        '
        Me.tlr1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.tlr1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tlr1.ForeColor = System.Drawing.Color.Maroon
        Me.tlr1.Location = New System.Drawing.Point(491, 290)
        Me.tlr1.Name = "tlr1"
        Me.tlr1.Size = New System.Drawing.Size(79, 98)
        Me.tlr1.TabIndex = 405
        Me.tlr1.Text = "-"
        Me.tlr1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Gray
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.MintCream
        Me.Label13.Location = New System.Drawing.Point(406, 364)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(79, 24)
        Me.Label13.TabIndex = 406
        Me.Label13.Text = "0"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Gray
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.MintCream
        Me.Label14.Location = New System.Drawing.Point(20, 364)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(380, 24)
        Me.Label14.TabIndex = 407
        Me.Label14.Text = "Total de Folios utilizados hasta hoy -->"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblambient
        '
        Me.lblambient.AutoSize = True
        Me.lblambient.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblambient.ForeColor = System.Drawing.Color.Gray
        Me.lblambient.Location = New System.Drawing.Point(28, 160)
        Me.lblambient.Name = "lblambient"
        Me.lblambient.Size = New System.Drawing.Size(15, 17)
        Me.lblambient.TabIndex = 411
        Me.lblambient.Text = "0"
        Me.lblambient.Visible = False
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(8, 156)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(131, 24)
        Me.Label16.TabIndex = 410
        Me.Label16.Text = "Ambiente"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Gray
        Me.Label17.Location = New System.Drawing.Point(28, 136)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(137, 17)
        Me.Label17.TabIndex = 409
        Me.Label17.Text = "Ambiente de Trabajo"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Enabled = False
        Me.ComboBox1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(142, 156)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(415, 25)
        Me.ComboBox1.TabIndex = 408
        '
        'Fact_digi_config
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(581, 395)
        Me.Controls.Add(Me.lblambient)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.tlr1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblrangu)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.csa3)
        Me.Controls.Add(Me.csa2)
        Me.Controls.Add(Me.csa1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.rf3)
        Me.Controls.Add(Me.rf2)
        Me.Controls.Add(Me.rf1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ri3)
        Me.Controls.Add(Me.ri2)
        Me.Controls.Add(Me.ri1)
        Me.Controls.Add(Me.pref3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.pref2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.pref1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtokemauthoriza)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtokemempresa)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.cmbmodalidad)
        Me.Controls.Add(Me.Label154)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Fact_digi_config"
        Me.Text = "Configuración de Facturación Digital"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tldsave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblmodel As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Label154 As System.Windows.Forms.Label
    Friend WithEvents tlexit As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents cmbmodalidad As System.Windows.Forms.ComboBox
    Friend WithEvents txtokemempresa As System.Windows.Forms.TextBox
    Friend WithEvents txtokemauthoriza As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pref1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents pref2 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents pref3 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ri3 As System.Windows.Forms.TextBox
    Friend WithEvents ri2 As System.Windows.Forms.TextBox
    Friend WithEvents ri1 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents rf3 As System.Windows.Forms.TextBox
    Friend WithEvents rf2 As System.Windows.Forms.TextBox
    Friend WithEvents rf1 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents csa3 As System.Windows.Forms.TextBox
    Friend WithEvents csa2 As System.Windows.Forms.TextBox
    Friend WithEvents csa1 As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblrangu As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ObtenerFoliosRestantesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tledit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlr1 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblambient As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
End Class
