Partial Class setup
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Me.cmbremotafact.FormattingEnabled = True
        Me.cmbremotafact.Location = New System.Drawing.Point(133, 194)
        Me.cmbremotafact.Name = "cmbremotafact"
        Me.cmbremotafact.Size = New System.Drawing.Size(318, 25)
        Me.cmbremotafact.TabIndex = 283
        '
        'Label157
        '
        Me.Label157.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label157.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label157.Location = New System.Drawing.Point(8, 193)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(119, 26)
        Me.Label157.TabIndex = 370
        Me.Label157.Text = "Modelo Actual"
        Me.Label157.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label155
        '
        Me.Label155.AutoSize = True
        Me.Label155.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label155.ForeColor = System.Drawing.Color.Gray
        Me.Label155.Location = New System.Drawing.Point(13, 164)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(162, 17)
        Me.Label155.TabIndex = 369
        Me.Label155.Text = "Copia Remota de Factura"
        '
        'txtimpreRemota
        '
        Me.txtimpreRemota.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtimpreRemota.Location = New System.Drawing.Point(133, 224)
        Me.txtimpreRemota.Name = "txtimpreRemota"
        Me.txtimpreRemota.ReadOnly = True
        Me.txtimpreRemota.Size = New System.Drawing.Size(318, 25)
        Me.txtimpreRemota.TabIndex = 9
        '
        'Button7
        '
        Me.Button7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(451, 68)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(40, 27)
        Me.Button7.TabIndex = 5
        Me.Button7.Text = "..."
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label154.ForeColor = System.Drawing.Color.Gray
        Me.Label154.Location = New System.Drawing.Point(11, 12)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(434, 17)
        Me.Label154.TabIndex = 368
        Me.Label154.Text = "Modelos de Facturas, Notas de debito y Credito e Impresoras fisclaes"
        '
        'Button6
        '
        Me.Button6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(451, 37)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(40, 27)
        Me.Button6.TabIndex = 0
        Me.Button6.Text = "..."
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label28.Location = New System.Drawing.Point(14, 68)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(111, 26)
        Me.Label28.TabIndex = 4
        Me.Label28.Text = "Impresora"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nucopiafact
        '
        Me.nucopiafact.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.nucopiafact.Location = New System.Drawing.Point(131, 100)
        Me.nucopiafact.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nucopiafact.Name = "nucopiafact"
        Me.nucopiafact.Size = New System.Drawing.Size(51, 23)
        Me.nucopiafact.TabIndex = 25
        '
        'txtimpresorafact
        '
        Me.txtimpresorafact.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtimpresorafact.Location = New System.Drawing.Point(131, 69)
        Me.txtimpresorafact.Name = "txtimpresorafact"
        Me.txtimpresorafact.ReadOnly = True
        Me.txtimpresorafact.Size = New System.Drawing.Size(318, 25)
        Me.txtimpresorafact.TabIndex = 2
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(6, 37)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(119, 26)
        Me.Label27.TabIndex = 3
        Me.Label27.Text = "Modelo Actual"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmfacturaaqui
        '
        Me.cmfacturaaqui.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmfacturaaqui.FormattingEnabled = True
        Me.cmfacturaaqui.Location = New System.Drawing.Point(131, 38)
        Me.cmfacturaaqui.Name = "cmfacturaaqui"
        Me.cmfacturaaqui.Size = New System.Drawing.Size(318, 25)
        Me.cmfacturaaqui.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Enabled = False
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(188, 103)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(203, 17)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Copias adicionales de la factura"
        '
        'chkexigectrl
        '
        Me.chkexigectrl.AutoSize = True
        Me.chkexigectrl.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkexigectrl.Location = New System.Drawing.Point(131, 129)
        Me.chkexigectrl.Name = "chkexigectrl"
        Me.chkexigectrl.Size = New System.Drawing.Size(320, 21)
        Me.chkexigectrl.TabIndex = 23
        Me.chkexigectrl.Text = "Exigir el Numero de Control (Facturas forma libre)"
        Me.chkexigectrl.UseVisualStyleBackColor = True
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.Label107)
        Me.TabPage12.Controls.Add(Me.Label160)
        Me.TabPage12.Controls.Add(Me.cmbrecip)
        Me.TabPage12.Controls.Add(Me.Label19)
        Me.TabPage12.Controls.Add(Me.Button5)
        Me.TabPage12.Controls.Add(Me.Label94)
        Me.TabPage12.Controls.Add(Me.Txtprefactura)
        Me.TabPage12.Controls.Add(Me.Label35)
        Me.TabPage12.Controls.Add(Me.NumericUpDown1)
        Me.TabPage12.Controls.Add(Me.Button18)
        Me.TabPage12.Controls.Add(Me.Label108)
        Me.TabPage12.Controls.Add(Me.Button19)
        Me.TabPage12.Controls.Add(Me.Label158)
        Me.TabPage12.Controls.Add(Me.imprePresupuesto)
        Me.TabPage12.Controls.Add(Me.Label159)
        Me.TabPage12.Controls.Add(Me.cmbpresu)
        Me.TabPage12.Controls.Add(Me.Label34)
        Me.TabPage12.Location = New System.Drawing.Point(4, 24)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage12.Size = New System.Drawing.Size(730, 277)
        Me.TabPage12.TabIndex = 1
        Me.TabPage12.Text = "Otros Documentos"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.ForeColor = System.Drawing.Color.Gray
        Me.Label107.Location = New System.Drawing.Point(11, 240)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(129, 17)
        Me.Label107.TabIndex = 382
        Me.Label107.Text = "Ordenes de Entrega"
        '
        'Label160
        '
        Me.Label160.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label160.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label160.Location = New System.Drawing.Point(6, 200)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(119, 26)
        Me.Label160.TabIndex = 381
        Me.Label160.Text = "Modelo Actual"
        Me.Label160.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbrecip
        '
        Me.cmbrecip.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbrecip.FormattingEnabled = True
        Me.cmbrecip.Items.AddRange(New Object() {"Usar Impresora Fiscal", "Selección de Impresoras Instaladas"})
        Me.cmbrecip.Location = New System.Drawing.Point(131, 201)
        Me.cmbrecip.Name = "cmbrecip"
        Me.cmbrecip.Size = New System.Drawing.Size(360, 25)
        Me.cmbrecip.TabIndex = 1
        Me.cmbrecip.Text = "Selección de Impresoras Instaladas"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Gray
        Me.Label19.Location = New System.Drawing.Point(11, 175)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(97, 17)
        Me.Label19.TabIndex = 380
        Me.Label19.Text = "Recibos Varios"
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(451, 135)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(40, 27)
        Me.Button5.TabIndex = 379
        Me.Button5.Text = "..."
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label94
        '
        Me.Label94.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label94.Location = New System.Drawing.Point(14, 136)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(111, 26)
        Me.Label94.TabIndex = 378
        Me.Label94.Text = "Impresora"
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Txtprefactura
        '
        Me.Txtprefactura.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txtprefactura.Location = New System.Drawing.Point(131, 136)
        Me.Txtprefactura.Name = "Txtprefactura"
        Me.Txtprefactura.ReadOnly = True
        Me.Txtprefactura.Size = New System.Drawing.Size(318, 25)
        Me.Txtprefactura.TabIndex = 377
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Gray
        Me.Label35.Location = New System.Drawing.Point(11, 107)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(175, 17)
        Me.Label35.TabIndex = 376
        Me.Label35.Text = "Impresora para Pre-Factura"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.NumericUpDown1.Location = New System.Drawing.Point(146, 240)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(51, 23)
        Me.NumericUpDown1.TabIndex = 27
        '
        'Button18
        '
        Me.Button18.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button18.Location = New System.Drawing.Point(451, 68)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(40, 27)
        Me.Button18.TabIndex = 375
        Me.Button18.Text = "..."
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.Enabled = False
        Me.Label108.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.Location = New System.Drawing.Point(203, 246)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(259, 17)
        Me.Label108.TabIndex = 28
        Me.Label108.Text = "Copias adicionales de la Orden de Entrega"
        '
        'Button19
        '
        Me.Button19.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button19.Location = New System.Drawing.Point(451, 37)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(40, 27)
        Me.Button19.TabIndex = 370
        Me.Button19.Text = "..."
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Label158
        '
        Me.Label158.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label158.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label158.Location = New System.Drawing.Point(14, 68)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(111, 26)
        Me.Label158.TabIndex = 374
        Me.Label158.Text = "Impresora"
        Me.Label158.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'imprePresupuesto
        '
        Me.imprePresupuesto.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.imprePresupuesto.Location = New System.Drawing.Point(131, 69)
        Me.imprePresupuesto.Name = "imprePresupuesto"
        Me.imprePresupuesto.ReadOnly = True
        Me.imprePresupuesto.Size = New System.Drawing.Size(318, 25)
        Me.imprePresupuesto.TabIndex = 372
        '
        'Label159
        '
        Me.Label159.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label159.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label159.Location = New System.Drawing.Point(6, 37)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(119, 26)
        Me.Label159.TabIndex = 373
        Me.Label159.Text = "Modelo Actual"
        Me.Label159.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbpresu
        '
        Me.cmbpresu.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbpresu.FormattingEnabled = True
        Me.cmbpresu.Location = New System.Drawing.Point(131, 38)
        Me.cmbpresu.Name = "cmbpresu"
        Me.cmbpresu.Size = New System.Drawing.Size(318, 25)
        Me.cmbpresu.TabIndex = 371
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Gray
        Me.Label34.Location = New System.Drawing.Point(11, 12)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(182, 17)
        Me.Label34.TabIndex = 369
        Me.Label34.Text = "Presupuestos y Cotizaciones"
        '
        'TabPage13
        '
        Me.TabPage13.Controls.Add(Me.lblmodprinter)
        Me.TabPage13.Controls.Add(Me.Label163)
        Me.TabPage13.Controls.Add(Me.Label162)
        Me.TabPage13.Controls.Add(Me.Label124)
        Me.TabPage13.Controls.Add(Me.Label161)
        Me.TabPage13.Controls.Add(Me.Button16)
        Me.TabPage13.Controls.Add(Me.cmbtipoCMD)
        Me.TabPage13.Controls.Add(Me.txtimpresorE)
        Me.TabPage13.Controls.Add(Me.Label92)
        Me.TabPage13.Controls.Add(Me.Label122)
        Me.TabPage13.Controls.Add(Me.Button15)
        Me.TabPage13.Controls.Add(Me.chkcomanda)
        Me.TabPage13.Controls.Add(Me.txtimpresorD)
        Me.TabPage13.Controls.Add(Me.Label36)
        Me.TabPage13.Controls.Add(Me.Label86)
        Me.TabPage13.Controls.Add(Me.txtimpresorA)
        Me.TabPage13.Controls.Add(Me.Button9)
        Me.TabPage13.Controls.Add(Me.txtimpresorB)
        Me.TabPage13.Controls.Add(Me.txtimpresorC)
        Me.TabPage13.Controls.Add(Me.Button14)
        Me.TabPage13.Controls.Add(Me.Label32)
        Me.TabPage13.Controls.Add(Me.Button10)
        Me.TabPage13.Controls.Add(Me.btntest)
        Me.TabPage13.Location = New System.Drawing.Point(4, 24)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Size = New System.Drawing.Size(730, 277)
        Me.TabPage13.TabIndex = 2
        Me.TabPage13.Text = "Comandas"
        Me.TabPage13.UseVisualStyleBackColor = True
        '
        'lblmodprinter
        '
        Me.lblmodprinter.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmodprinter.ForeColor = System.Drawing.Color.Black
        Me.lblmodprinter.Location = New System.Drawing.Point(469, 122)
        Me.lblmodprinter.Name = "lblmodprinter"
        Me.lblmodprinter.Size = New System.Drawing.Size(182, 20)
        Me.lblmodprinter.TabIndex = 378
        Me.lblmodprinter.Text = "No Seleccionada"
        Me.lblmodprinter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label163
        '
        Me.Label163.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label163.ForeColor = System.Drawing.Color.DarkGray
        Me.Label163.Location = New System.Drawing.Point(469, 102)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(182, 20)
        Me.Label163.TabIndex = 377
        Me.Label163.Text = "Impresora de Prueba"
        Me.Label163.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label162
        '
        Me.Label162.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label162.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label162.Location = New System.Drawing.Point(469, 222)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(182, 43)
        Me.Label162.TabIndex = 376
        Me.Label162.Text = "Pulse sobre el campo, cuando aparezca el nombre de la impresora pulse este botón."
        Me.Label162.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label124
        '
        Me.Label124.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label124.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label124.Location = New System.Drawing.Point(25, 224)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(100, 22)
        Me.Label124.TabIndex = 29
        Me.Label124.Text = "Impresora E"
        Me.Label124.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label161
        '
        Me.Label161.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label161.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label161.Location = New System.Drawing.Point(6, 37)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(119, 26)
        Me.Label161.TabIndex = 374
        Me.Label161.Text = "Modelo Actual"
        Me.Label161.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(405, 223)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(44, 27)
        Me.Button16.TabIndex = 30
        Me.Button16.Text = "..."
        Me.Button16.UseVisualStyleBackColor = True
        '
        'cmbtipoCMD
        '
        Me.cmbtipoCMD.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbtipoCMD.FormattingEnabled = True
        Me.cmbtipoCMD.Location = New System.Drawing.Point(131, 38)
        Me.cmbtipoCMD.MaxLength = 30
        Me.cmbtipoCMD.Name = "cmbtipoCMD"
        Me.cmbtipoCMD.Size = New System.Drawing.Size(318, 25)
        Me.cmbtipoCMD.TabIndex = 31
        '
        'txtimpresorE
        '
        Me.txtimpresorE.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtimpresorE.Location = New System.Drawing.Point(131, 224)
        Me.txtimpresorE.Name = "txtimpresorE"
        Me.txtimpresorE.ReadOnly = True
        Me.txtimpresorE.Size = New System.Drawing.Size(270, 25)
        Me.txtimpresorE.TabIndex = 28
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.ForeColor = System.Drawing.Color.Gray
        Me.Label92.Location = New System.Drawing.Point(11, 12)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(156, 17)
        Me.Label92.TabIndex = 369
        Me.Label92.Text = "Comandas / Enunciados"
        '
        'Label122
        '
        Me.Label122.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label122.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label122.Location = New System.Drawing.Point(25, 193)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(100, 22)
        Me.Label122.TabIndex = 26
        Me.Label122.Text = "Impresora D"
        Me.Label122.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(405, 192)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(44, 27)
        Me.Button15.TabIndex = 27
        Me.Button15.Text = "..."
        Me.Button15.UseVisualStyleBackColor = True
        '
        'chkcomanda
        '
        Me.chkcomanda.AutoSize = True
        Me.chkcomanda.Enabled = False
        Me.chkcomanda.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcomanda.Location = New System.Drawing.Point(131, 76)
        Me.chkcomanda.Name = "chkcomanda"
        Me.chkcomanda.Size = New System.Drawing.Size(354, 19)
        Me.chkcomanda.TabIndex = 24
        Me.chkcomanda.Text = "Permitir Impresión de Comandas por (Impresoras A,B,C,D,E)"
        Me.chkcomanda.UseVisualStyleBackColor = True
        '
        'txtimpresorD
        '
        Me.txtimpresorD.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtimpresorD.Location = New System.Drawing.Point(131, 193)
        Me.txtimpresorD.Name = "txtimpresorD"
        Me.txtimpresorD.ReadOnly = True
        Me.txtimpresorD.Size = New System.Drawing.Size(270, 25)
        Me.txtimpresorD.TabIndex = 25
        '
        'Label36
        '
        Me.Label36.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label36.Location = New System.Drawing.Point(25, 103)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(100, 22)
        Me.Label36.TabIndex = 4
        Me.Label36.Text = "Impresora A"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label86
        '
        Me.Label86.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label86.Location = New System.Drawing.Point(25, 163)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(100, 22)
        Me.Label86.TabIndex = 7
        Me.Label86.Text = "Impresora C"
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtimpresorA
        '
        Me.txtimpresorA.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtimpresorA.Location = New System.Drawing.Point(131, 103)
        Me.txtimpresorA.Name = "txtimpresorA"
        Me.txtimpresorA.ReadOnly = True
        Me.txtimpresorA.Size = New System.Drawing.Size(270, 25)
        Me.txtimpresorA.TabIndex = 2
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(405, 162)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(44, 27)
        Me.Button9.TabIndex = 8
        Me.Button9.Text = "..."
        Me.Button9.UseVisualStyleBackColor = True
        '
        'txtimpresorB
        '
        Me.txtimpresorB.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtimpresorB.Location = New System.Drawing.Point(131, 133)
        Me.txtimpresorB.Name = "txtimpresorB"
        Me.txtimpresorB.ReadOnly = True
        Me.txtimpresorB.Size = New System.Drawing.Size(270, 25)
        Me.txtimpresorB.TabIndex = 2
        '
        'txtimpresorC
        '
        Me.txtimpresorC.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtimpresorC.Location = New System.Drawing.Point(131, 163)
        Me.txtimpresorC.Name = "txtimpresorC"
        Me.txtimpresorC.ReadOnly = True
        Me.txtimpresorC.Size = New System.Drawing.Size(270, 25)
        Me.txtimpresorC.TabIndex = 6
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(405, 102)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(44, 27)
        Me.Button14.TabIndex = 5
        Me.Button14.Text = "..."
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label32.Location = New System.Drawing.Point(25, 133)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(100, 22)
        Me.Label32.TabIndex = 4
        Me.Label32.Text = "Impresora B"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(405, 132)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(44, 27)
        Me.Button10.TabIndex = 5
        Me.Button10.Text = "..."
        Me.Button10.UseVisualStyleBackColor = True
        '
        'btntest
        '
        Me.btntest.Enabled = False
        Me.btntest.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btntest.Image = My.Resources.Resources.printer_empty
        Me.btntest.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btntest.Location = New System.Drawing.Point(513, 148)
        Me.btntest.Name = "btntest"
        Me.btntest.Size = New System.Drawing.Size(87, 71)
        Me.btntest.TabIndex = 375
        Me.btntest.Text = "Imprimir Prueba"
        Me.btntest.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btntest.UseVisualStyleBackColor = True
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label68.Location = New System.Drawing.Point(225, 334)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(332, 15)
        Me.Label68.TabIndex = 303
        Me.Label68.Text = "Las configuraciones realizadas aqui solo afectan a este equipo"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel3.Location = New System.Drawing.Point(18, 332)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(189, 17)
        Me.LinkLabel3.TabIndex = 294
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Restaurar valores por defecto"
        '
        'PRT1
        '
        Me.PRT1.UseEXDialog = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ToolStrip1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(764, 456)
        Me.TableLayoutPanel1.TabIndex = 50
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage16)
        Me.TabControl2.Controls.Add(Me.TabPage24)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Location = New System.Drawing.Point(3, 37)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(758, 416)
        Me.TabControl2.TabIndex = 53
        '
        'TabPage16
        '
        Me.TabPage16.Controls.Add(Me.TabControl1)
        Me.TabPage16.Location = New System.Drawing.Point(4, 22)
        Me.TabPage16.Name = "TabPage16"
        Me.TabPage16.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage16.Size = New System.Drawing.Size(750, 390)
        Me.TabPage16.TabIndex = 0
        Me.TabPage16.Text = "Configuración Global - Todos los equipos"
        Me.TabPage16.UseVisualStyleBackColor = True
        '
        'TabPage24
        '
        Me.TabPage24.Controls.Add(Me.TabControl4)
        Me.TabPage24.Location = New System.Drawing.Point(4, 22)
        Me.TabPage24.Name = "TabPage24"
        Me.TabPage24.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage24.Size = New System.Drawing.Size(750, 390)
        Me.TabPage24.TabIndex = 1
        Me.TabPage24.Text = "Configuración Local - Este equipo"
        Me.TabPage24.UseVisualStyleBackColor = True
        '
        'TabControl4
        '
        Me.TabControl4.Controls.Add(Me.TabPage25)
        Me.TabControl4.Controls.Add(Me.TabPage3)
        Me.TabControl4.Controls.Add(Me.TabPage30)
        Me.TabControl4.Controls.Add(Me.TabPage14)
        Me.TabControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl4.Location = New System.Drawing.Point(3, 3)
        Me.TabControl4.Name = "TabControl4"
        Me.TabControl4.SelectedIndex = 0
        Me.TabControl4.Size = New System.Drawing.Size(744, 384)
        Me.TabControl4.TabIndex = 0
        '
        'TabPage25
        '
        Me.TabPage25.Controls.Add(Me.btnsetvpos)
        Me.TabPage25.Controls.Add(Me.Label304)
        Me.TabPage25.Controls.Add(Me.Label138)
        Me.TabPage25.Controls.Add(Me.Label180)
        Me.TabPage25.Controls.Add(Me.chkbloqaqui)
        Me.TabPage25.Controls.Add(Me.chkfacturaraqui)
        Me.TabPage25.Controls.Add(Me.chkstartday)
        Me.TabPage25.Controls.Add(Me.Label298)
        Me.TabPage25.Controls.Add(Me.Label299)
        Me.TabPage25.Controls.Add(Me.chkingresoinvent)
        Me.TabPage25.Controls.Add(Me.cmbmercanht)
        Me.TabPage25.Controls.Add(Me.Label103)
        Me.TabPage25.Controls.Add(Me.chknomasclave)
        Me.TabPage25.Controls.Add(Me.Label300)
        Me.TabPage25.Controls.Add(Me.Label51)
        Me.TabPage25.Controls.Add(Me.Chkeste2)
        Me.TabPage25.Controls.Add(Me.txtarea)
        Me.TabPage25.Controls.Add(Me.chkcardaccess)
        Me.TabPage25.Controls.Add(Me.Chkeste3)
        Me.TabPage25.Controls.Add(Me.chkvacio3)
        Me.TabPage25.Controls.Add(Me.Label305)
        Me.TabPage25.Controls.Add(Me.chkeste1)
        Me.TabPage25.Location = New System.Drawing.Point(4, 22)
        Me.TabPage25.Name = "TabPage25"
        Me.TabPage25.Size = New System.Drawing.Size(736, 358)
        Me.TabPage25.TabIndex = 9
        Me.TabPage25.Text = "Opciones Locales"
        Me.TabPage25.UseVisualStyleBackColor = True
        '
        'btnsetvpos
        '
        Me.btnsetvpos.Enabled = False
        Me.btnsetvpos.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsetvpos.Location = New System.Drawing.Point(654, 257)
        Me.btnsetvpos.Name = "btnsetvpos"
        Me.btnsetvpos.Size = New System.Drawing.Size(40, 27)
        Me.btnsetvpos.TabIndex = 372
        Me.btnsetvpos.Text = "..."
        Me.btnsetvpos.UseVisualStyleBackColor = True
        '
        'Label304
        '
        Me.Label304.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label304.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label304.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label304.ForeColor = System.Drawing.Color.White
        Me.Label304.Location = New System.Drawing.Point(0, 0)
        Me.Label304.Name = "Label304"
        Me.Label304.Size = New System.Drawing.Size(736, 20)
        Me.Label304.TabIndex = 371
        Me.Label304.Text = "Opciones de Configuración Local (Afecta Solo a este Equipo)"
        '
        'Label180
        '
        Me.Label180.AutoSize = True
        Me.Label180.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label180.ForeColor = System.Drawing.Color.Gray
        Me.Label180.Location = New System.Drawing.Point(19, 30)
        Me.Label180.Name = "Label180"
        Me.Label180.Size = New System.Drawing.Size(153, 17)
        Me.Label180.TabIndex = 351
        Me.Label180.Text = "Opciones de Protección"
        '
        'chkbloqaqui
        '
        Me.chkbloqaqui.AutoSize = True
        Me.chkbloqaqui.Enabled = False
        Me.chkbloqaqui.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkbloqaqui.Location = New System.Drawing.Point(30, 94)
        Me.chkbloqaqui.Name = "chkbloqaqui"
        Me.chkbloqaqui.Size = New System.Drawing.Size(211, 19)
        Me.chkbloqaqui.TabIndex = 350
        Me.chkbloqaqui.Text = "Bloquear los opciones no utilizadas"
        Me.chkbloqaqui.UseVisualStyleBackColor = True
        '
        'chkfacturaraqui
        '
        Me.chkfacturaraqui.AutoSize = True
        Me.chkfacturaraqui.Checked = True
        Me.chkfacturaraqui.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkfacturaraqui.Enabled = False
        Me.chkfacturaraqui.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkfacturaraqui.Location = New System.Drawing.Point(30, 72)
        Me.chkfacturaraqui.Name = "chkfacturaraqui"
        Me.chkfacturaraqui.Size = New System.Drawing.Size(115, 19)
        Me.chkfacturaraqui.TabIndex = 349
        Me.chkfacturaraqui.Text = "Permitir facturar "
        Me.chkfacturaraqui.UseVisualStyleBackColor = True
        '
        'chkstartday
        '
        Me.chkstartday.AutoSize = True
        Me.chkstartday.Checked = True
        Me.chkstartday.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkstartday.Enabled = False
        Me.chkstartday.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkstartday.Location = New System.Drawing.Point(30, 50)
        Me.chkstartday.Name = "chkstartday"
        Me.chkstartday.Size = New System.Drawing.Size(181, 19)
        Me.chkstartday.TabIndex = 348
        Me.chkstartday.Text = "Permitir Finalizar o Iniciar día "
        Me.chkstartday.UseVisualStyleBackColor = True
        '
        'Label298
        '
        Me.Label298.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label298.ForeColor = System.Drawing.Color.DimGray
        Me.Label298.Location = New System.Drawing.Point(371, 225)
        Me.Label298.Name = "Label298"
        Me.Label298.Size = New System.Drawing.Size(257, 30)
        Me.Label298.TabIndex = 328
        Me.Label298.Text = "Permite el Enlace Merchant Server (Sistema de Cobro en Linea) "
        '
        'Label299
        '
        Me.Label299.AutoSize = True
        Me.Label299.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label299.Location = New System.Drawing.Point(371, 263)
        Me.Label299.Name = "Label299"
        Me.Label299.Size = New System.Drawing.Size(66, 15)
        Me.Label299.TabIndex = 327
        Me.Label299.Text = "Proveedor"
        '
        'cmbmercanht
        '
        Me.cmbmercanht.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmercanht.Enabled = False
        Me.cmbmercanht.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.cmbmercanht.FormattingEnabled = True
        Me.cmbmercanht.Location = New System.Drawing.Point(443, 258)
        Me.cmbmercanht.Name = "cmbmercanht"
        Me.cmbmercanht.Size = New System.Drawing.Size(209, 25)
        Me.cmbmercanht.TabIndex = 325
        '
        'chknomasclave
        '
        Me.chknomasclave.AutoSize = True
        Me.chknomasclave.Enabled = False
        Me.chknomasclave.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chknomasclave.ForeColor = System.Drawing.Color.MidnightBlue
        Me.chknomasclave.Location = New System.Drawing.Point(30, 159)
        Me.chknomasclave.Name = "chknomasclave"
        Me.chknomasclave.Size = New System.Drawing.Size(303, 19)
        Me.chknomasclave.TabIndex = 324
        Me.chknomasclave.Text = "No solicitar contraseñas en este Equipo (Uso Seguro)"
        Me.chknomasclave.UseVisualStyleBackColor = True
        '
        'Label300
        '
        Me.Label300.AutoSize = True
        Me.Label300.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label300.ForeColor = System.Drawing.Color.Gray
        Me.Label300.Location = New System.Drawing.Point(361, 205)
        Me.Label300.Name = "Label300"
        Me.Label300.Size = New System.Drawing.Size(102, 17)
        Me.Label300.TabIndex = 323
        Me.Label300.Text = "Otras Opciones"
        '
        'chkvacio3
        '
        Me.chkvacio3.AutoSize = True
        Me.chkvacio3.Enabled = False
        Me.chkvacio3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkvacio3.Location = New System.Drawing.Point(468, 357)
        Me.chkvacio3.Name = "chkvacio3"
        Me.chkvacio3.Size = New System.Drawing.Size(364, 21)
        Me.chkvacio3.TabIndex = 316
        Me.chkvacio3.Text = "Permitir la impresión de una Orden de Entrega al facturar"
        Me.chkvacio3.UseVisualStyleBackColor = True
        Me.chkvacio3.Visible = False
        '
        'Label305
        '
        Me.Label305.AutoSize = True
        Me.Label305.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label305.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label305.Location = New System.Drawing.Point(19, 361)
        Me.Label305.Name = "Label305"
        Me.Label305.Size = New System.Drawing.Size(371, 15)
        Me.Label305.TabIndex = 301
        Me.Label305.Text = "NOTA: Las configuraciones realizadas aqui solo afectan a este equipo"
        '
        'chkeste1
        '
        Me.chkeste1.AutoSize = True
        Me.chkeste1.Enabled = False
        Me.chkeste1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkeste1.Location = New System.Drawing.Point(30, 116)
        Me.chkeste1.Name = "chkeste1"
        Me.chkeste1.Size = New System.Drawing.Size(181, 19)
        Me.chkeste1.TabIndex = 297
        Me.chkeste1.Text = "Seleccionar Empresa al Inicio "
        Me.chkeste1.UseVisualStyleBackColor = True
        '
        'TabPage30
        '
        Me.TabPage30.Controls.Add(Me.GrpBaluno)
        Me.TabPage30.Controls.Add(Me.Label332)
        Me.TabPage30.Controls.Add(Me.Label24)
        Me.TabPage30.Controls.Add(Me.G4)
        Me.TabPage30.Controls.Add(Me.G2)
        Me.TabPage30.Controls.Add(Me.g10)
        Me.TabPage30.Controls.Add(Me.G3)
        Me.TabPage30.Controls.Add(Me.G1)
        Me.TabPage30.Controls.Add(Me.G5)
        Me.TabPage30.Location = New System.Drawing.Point(4, 22)
        Me.TabPage30.Name = "TabPage30"
        Me.TabPage30.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage30.Size = New System.Drawing.Size(736, 358)
        Me.TabPage30.TabIndex = 3
        Me.TabPage30.Text = "Dispositivos"
        Me.TabPage30.UseVisualStyleBackColor = True
        '
        'Label332
        '
        Me.Label332.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label332.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label332.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label332.ForeColor = System.Drawing.Color.White
        Me.Label332.Location = New System.Drawing.Point(3, 3)
        Me.Label332.Name = "Label332"
        Me.Label332.Size = New System.Drawing.Size(730, 20)
        Me.Label332.TabIndex = 313
        Me.Label332.Text = "Dispositivos Locales (Afecta solo a este Equipo)"
        '
        'TabPage14
        '
        Me.TabPage14.Controls.Add(Me.Label119)
        Me.TabPage14.Controls.Add(Me.Label128)
        Me.TabPage14.Controls.Add(Me.Label132)
        Me.TabPage14.Controls.Add(Me.Label133)
        Me.TabPage14.Controls.Add(Me.Label165)
        Me.TabPage14.Controls.Add(Me.Label167)
        Me.TabPage14.Controls.Add(Me.Label169)
        Me.TabPage14.Controls.Add(Me.Label170)
        Me.TabPage14.Controls.Add(Me.Label171)
        Me.TabPage14.Controls.Add(Me.chpc12)
        Me.TabPage14.Controls.Add(Me.chpc11)
        Me.TabPage14.Controls.Add(Me.chpc10)
        Me.TabPage14.Controls.Add(Me.chpc9)
        Me.TabPage14.Controls.Add(Me.chpc8)
        Me.TabPage14.Controls.Add(Me.chpc7)
        Me.TabPage14.Controls.Add(Me.chpc6)
        Me.TabPage14.Controls.Add(Me.chpc5)
        Me.TabPage14.Controls.Add(Me.chpc4)
        Me.TabPage14.Controls.Add(Me.chpc3)
        Me.TabPage14.Controls.Add(Me.chpc2)
        Me.TabPage14.Controls.Add(Me.chpc1)
        Me.TabPage14.Controls.Add(Me.chp12)
        Me.TabPage14.Controls.Add(Me.chp11)
        Me.TabPage14.Controls.Add(Me.chp10)
        Me.TabPage14.Controls.Add(Me.chp9)
        Me.TabPage14.Controls.Add(Me.chp8)
        Me.TabPage14.Controls.Add(Me.chp7)
        Me.TabPage14.Controls.Add(Me.chp6)
        Me.TabPage14.Controls.Add(Me.chp5)
        Me.TabPage14.Controls.Add(Me.chkretiroefectivo)
        Me.TabPage14.Controls.Add(Me.chp3)
        Me.TabPage14.Controls.Add(Me.chp2)
        Me.TabPage14.Controls.Add(Me.Label172)
        Me.TabPage14.Controls.Add(Me.lblpdatal)
        Me.TabPage14.Controls.Add(Me.chp1)
        Me.TabPage14.Controls.Add(Me.lblcodatal)
        Me.TabPage14.Controls.Add(Me.Label173)
        Me.TabPage14.Controls.Add(Me.Label174)
        Me.TabPage14.Location = New System.Drawing.Point(4, 22)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage14.Size = New System.Drawing.Size(736, 358)
        Me.TabPage14.TabIndex = 12
        Me.TabPage14.Text = "Medios"
        Me.TabPage14.UseVisualStyleBackColor = True
        '
        'Label119
        '
        Me.Label119.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label119.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label119.Location = New System.Drawing.Point(27, 289)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(345, 52)
        Me.Label119.TabIndex = 400
        Me.Label119.Text = "Si activa esta opción, el sistema permitirá Retiro de efectivo, si el monto pagad" & _
    "o es mayor al total a pagar (valido solo en pagos distinto a efectivo)"
        '
        'Label128
        '
        Me.Label128.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label128.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label128.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label128.Location = New System.Drawing.Point(202, 154)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(214, 19)
        Me.Label128.TabIndex = 399
        Me.Label128.Text = "Afecta la cuenta: Cuentas por Pagar"
        Me.Label128.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label128.Visible = False
        '
        'Label132
        '
        Me.Label132.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label132.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label132.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label132.Location = New System.Drawing.Point(202, 175)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(214, 19)
        Me.Label132.TabIndex = 397
        Me.Label132.Text = "Afecta la cuenta: Bancos"
        Me.Label132.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label132.Visible = False
        '
        'Label133
        '
        Me.Label133.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label133.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label133.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label133.Location = New System.Drawing.Point(202, 217)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(214, 40)
        Me.Label133.TabIndex = 396
        Me.Label133.Text = "Afecta los Impuestos por Pagar"
        Me.Label133.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label133.Visible = False
        '
        'Label165
        '
        Me.Label165.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label165.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label165.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label165.Location = New System.Drawing.Point(202, 70)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(214, 40)
        Me.Label165.TabIndex = 394
        Me.Label165.Text = "Afecta la cuenta: Efectivo"
        Me.Label165.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label165.Visible = False
        '
        'Label167
        '
        Me.Label167.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label167.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label167.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label167.Location = New System.Drawing.Point(202, 111)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(214, 41)
        Me.Label167.TabIndex = 395
        Me.Label167.Text = "Afecta la cuenta: Tarjetas"
        Me.Label167.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label167.Visible = False
        '
        'Label169
        '
        Me.Label169.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
    End Sub

End Class
