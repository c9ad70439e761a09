Partial Class setup
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(setup))
        chkmesasSer.Location = New System.Drawing.Point(30, 189)
        chkmesasSer.Name = "chkmesasSer"
        chkmesasSer.Size = New System.Drawing.Size(168, 19)
        chkmesasSer.TabIndex = 342
        chkmesasSer.Text = "Cobrar Servicio a las Mesas"
        chkmesasSer.UseVisualStyleBackColor = True
        '
        'nuservicios
        '
        nuservicios.Enabled = False
        nuservicios.Location = New System.Drawing.Point(30, 274)
        nuservicios.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        nuservicios.Name = "nuservicios"
        nuservicios.Size = New System.Drawing.Size(51, 23)
        nuservicios.TabIndex = 338
        nuservicios.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label52
        '
        Label52.AutoSize = True
        Label52.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Label52.Location = New System.Drawing.Point(87, 276)
        Label52.Name = "Label52"
        Label52.Size = New System.Drawing.Size(17, 15)
        Label52.TabIndex = 337
        Label52.Text = "%"
        '
        'Label102
        '
        Label102.AutoSize = True
        Label102.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label102.Location = New System.Drawing.Point(19, 254)
        Label102.Name = "Label102"
        Label102.Size = New System.Drawing.Size(198, 17)
        Label102.TabIndex = 336
        Label102.Text = "Maximo porcentaje de servicio"
        '
        'chkpermiter
        '
        chkpermiter.Cursor = System.Windows.Forms.Cursors.Default
        chkpermiter.Enabled = False
        chkpermiter.ForeColor = System.Drawing.SystemColors.ControlText
        chkpermiter.Location = New System.Drawing.Point(30, 50)
        chkpermiter.Name = "chkpermiter"
        chkpermiter.RightToLeft = System.Windows.Forms.RightToLeft.No
        chkpermiter.Size = New System.Drawing.Size(209, 20)
        chkpermiter.TabIndex = 296
        chkpermiter.Text = "Establecer limite de credito"
        chkpermiter.UseVisualStyleBackColor = False
        '
        'nudescuento
        '
        nudescuento.Enabled = False
        nudescuento.Location = New System.Drawing.Point(30, 321)
        nudescuento.Name = "nudescuento"
        nudescuento.Size = New System.Drawing.Size(51, 23)
        nudescuento.TabIndex = 295
        '
        'Label55
        '
        Label55.AutoSize = True
        Label55.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Label55.Location = New System.Drawing.Point(87, 323)
        Label55.Name = "Label55"
        Label55.Size = New System.Drawing.Size(17, 15)
        Label55.TabIndex = 292
        Label55.Text = "%"
        '
        'Label45
        '
        Label45.AutoSize = True
        Label45.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label45.Location = New System.Drawing.Point(19, 301)
        Label45.Name = "Label45"
        Label45.Size = New System.Drawing.Size(213, 17)
        Label45.TabIndex = 288
        Label45.Text = "Maximo porcentaje de descuento"
        '
        'chkoblibames
        '
        chkoblibames.AutoSize = True
        chkoblibames.Enabled = False
        chkoblibames.Location = New System.Drawing.Point(30, 105)
        chkoblibames.Name = "chkoblibames"
        chkoblibames.Size = New System.Drawing.Size(253, 19)
        chkoblibames.TabIndex = 284
        chkoblibames.Text = "Exigir Mesonero para Ingresar a Mesa/Barra"
        chkoblibames.UseVisualStyleBackColor = True
        '
        'chkimprimealfinal
        '
        chkimprimealfinal.AutoSize = True
        chkimprimealfinal.Enabled = False
        chkimprimealfinal.Location = New System.Drawing.Point(30, 147)
        chkimprimealfinal.Name = "chkimprimealfinal"
        chkimprimealfinal.Size = New System.Drawing.Size(250, 19)
        chkimprimealfinal.TabIndex = 283
        chkimprimealfinal.Text = "Imprimir detalle de ventas al finalizar el día"
        chkimprimealfinal.UseVisualStyleBackColor = True
        '
        'chkexigevende
        '
        chkexigevende.AutoSize = True
        chkexigevende.Enabled = False
        chkexigevende.Location = New System.Drawing.Point(30, 86)
        chkexigevende.Name = "chkexigevende"
        chkexigevende.Size = New System.Drawing.Size(173, 19)
        chkexigevende.TabIndex = 281
        chkexigevende.Text = "Exigir Mesoneros al Facturar"
        chkexigevende.UseVisualStyleBackColor = True
        '
        'pboxlogo
        '
        pboxlogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        pboxlogo.Cursor = System.Windows.Forms.Cursors.Hand
        pboxlogo.Enabled = False
        pboxlogo.Location = New System.Drawing.Point(604, 53)
        pboxlogo.Name = "pboxlogo"
        pboxlogo.Size = New System.Drawing.Size(126, 112)
        pboxlogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        pboxlogo.TabIndex = 345
        pboxlogo.TabStop = False
        '
        'TabPage6
        '
        TabPage6.Controls.Add(gmesas)
        TabPage6.Controls.Add(Label54)
        TabPage6.Controls.Add(Label48)
        TabPage6.Controls.Add(gtablasup)
        TabPage6.Controls.Add(Label73)
        TabPage6.Controls.Add(gtablaleft)
        TabPage6.Controls.Add(nubarras)
        TabPage6.Controls.Add(nudelivery)
        TabPage6.Controls.Add(Label98)
        TabPage6.Controls.Add(Label101)
        TabPage6.Controls.Add(Label99)
        TabPage6.Controls.Add(Label125)
        TabPage6.Controls.Add(numesas)
        TabPage6.Controls.Add(Label100)
        TabPage6.Controls.Add(Label126)
        TabPage6.Controls.Add(PictureBox4)
        TabPage6.Controls.Add(PictureBox3)
        TabPage6.Location = New System.Drawing.Point(4, 24)
        TabPage6.Name = "TabPage6"
        TabPage6.Padding = New System.Windows.Forms.Padding(3)
        TabPage6.Size = New System.Drawing.Size(736, 356)
        TabPage6.TabIndex = 10
        TabPage6.Text = "Apariencia"
        TabPage6.UseVisualStyleBackColor = True
        '
        'gmesas
        '
        gmesas.Controls.Add(Label30)
        gmesas.Controls.Add(Label149)
        gmesas.Controls.Add(Label150)
        gmesas.Controls.Add(nualtolineamesas)
        gmesas.Controls.Add(Label151)
        gmesas.Controls.Add(nucolmesas)
        gmesas.Enabled = False
        gmesas.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        gmesas.Location = New System.Drawing.Point(22, 238)
        gmesas.Name = "gmesas"
        gmesas.Size = New System.Drawing.Size(320, 95)
        gmesas.TabIndex = 371
        gmesas.TabStop = False
        gmesas.Text = "Oraganización de Mesas, Barras"
        '
        'Label30
        '
        Label30.AutoSize = True
        Label30.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label30.ForeColor = System.Drawing.Color.Gray
        Label30.Location = New System.Drawing.Point(4, 57)
        Label30.Name = "Label30"
        Label30.Size = New System.Drawing.Size(151, 17)
        Label30.TabIndex = 367
        Label30.Text = "Filas = Max mesas /Col"
        '
        'Label149
        '
        Label149.AutoSize = True
        Label149.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label149.ForeColor = System.Drawing.Color.Gray
        Label149.Location = New System.Drawing.Point(165, 26)
        Label149.Name = "Label149"
        Label149.Size = New System.Drawing.Size(137, 17)
        Label149.TabIndex = 366
        Label149.Text = "Ancho Columnas (%)"
        '
        'Label150
        '
        Label150.AutoSize = True
        Label150.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label150.Location = New System.Drawing.Point(225, 57)
        Label150.Name = "Label150"
        Label150.Size = New System.Drawing.Size(66, 17)
        Label150.TabIndex = 365
        Label150.Text = "Alto Filas"
        '
        'nualtolineamesas
        '
        nualtolineamesas.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        nualtolineamesas.Location = New System.Drawing.Point(168, 55)
        nualtolineamesas.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        nualtolineamesas.Minimum = New Decimal(New Integer() {20, 0, 0, 0})
        nualtolineamesas.Name = "nualtolineamesas"
        nualtolineamesas.Size = New System.Drawing.Size(51, 25)
        nualtolineamesas.TabIndex = 364
        nualtolineamesas.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label151
        '
        Label151.AutoSize = True
        Label151.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label151.Location = New System.Drawing.Point(64, 26)
        Label151.Name = "Label151"
        Label151.Size = New System.Drawing.Size(69, 17)
        Label151.TabIndex = 363
        Label151.Text = "Columnas"
        '
        'nucolmesas
        '
        nucolmesas.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        nucolmesas.Location = New System.Drawing.Point(7, 24)
        nucolmesas.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        nucolmesas.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        nucolmesas.Name = "nucolmesas"
        nucolmesas.Size = New System.Drawing.Size(51, 25)
        nucolmesas.TabIndex = 360
        nucolmesas.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label54
        '
        Label54.AutoSize = True
        Label54.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label54.ForeColor = System.Drawing.Color.Gray
        Label54.Location = New System.Drawing.Point(361, 32)
        Label54.Name = "Label54"
        Label54.Size = New System.Drawing.Size(226, 17)
        Label54.TabIndex = 369
        Label54.Text = "Tabla de Botones de Acceso Rápido"
        '
        'Label48
        '
        Label48.AutoSize = True
        Label48.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label48.ForeColor = System.Drawing.Color.Gray
        Label48.Location = New System.Drawing.Point(19, 30)
        Label48.Name = "Label48"
        Label48.Size = New System.Drawing.Size(279, 17)
        Label48.TabIndex = 368
        Label48.Text = "Módulo Principal (Mesas, Barras y Delivery)"
        '
        'gtablasup
        '
        gtablasup.Controls.Add(PictureBox5)
        gtablasup.Controls.Add(nuanchoespacio)
        gtablasup.Controls.Add(Label143)
        gtablasup.Controls.Add(Label139)
        gtablasup.Controls.Add(Label140)
        gtablasup.Controls.Add(numaxlinetableb)
        gtablasup.Controls.Add(Label141)
        gtablasup.Controls.Add(nulinetableb)
        gtablasup.Controls.Add(Label142)
        gtablasup.Controls.Add(nucoltableb)
        gtablasup.Enabled = False
        gtablasup.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        gtablasup.Location = New System.Drawing.Point(386, 52)
        gtablasup.Name = "gtablasup"
        gtablasup.Size = New System.Drawing.Size(358, 179)
        gtablasup.TabIndex = 363
        gtablasup.TabStop = False
        gtablasup.Text = "Tabla de Acceso en Ventas (Superior Izquierdo)"
        '
        'PictureBox5
        '
        PictureBox5.BackgroundImage = CType(resources.GetObject("PictureBox5.BackgroundImage"), System.Drawing.Image)
        PictureBox5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        PictureBox5.Location = New System.Drawing.Point(8, 117)
        PictureBox5.Name = "PictureBox5"
        PictureBox5.Size = New System.Drawing.Size(332, 53)
        PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        PictureBox5.TabIndex = 369
        PictureBox5.TabStop = False
        '
        'nuanchoespacio
        '
        nuanchoespacio.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        nuanchoespacio.Location = New System.Drawing.Point(7, 86)
        nuanchoespacio.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        nuanchoespacio.Minimum = New Decimal(New Integer() {48, 0, 0, 0})
        nuanchoespacio.Name = "nuanchoespacio"
        nuanchoespacio.Size = New System.Drawing.Size(51, 25)
        nuanchoespacio.TabIndex = 368
        nuanchoespacio.Value = New Decimal(New Integer() {48, 0, 0, 0})
        '
        'Label143
        '
        Label143.AutoSize = True
        Label143.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label143.Location = New System.Drawing.Point(64, 88)
        Label143.Name = "Label143"
        Label143.Size = New System.Drawing.Size(166, 17)
        Label143.TabIndex = 367
        Label143.Text = "Alto de Espacio para Filas"
        '
        'Label139
        '
        Label139.AutoSize = True
        Label139.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label139.ForeColor = System.Drawing.Color.Gray
        Label139.Location = New System.Drawing.Point(165, 26)
        Label139.Name = "Label139"
        Label139.Size = New System.Drawing.Size(137, 17)
        Label139.TabIndex = 366
        Label139.Text = "Ancho Columnas (%)"
        '
        'Label140
        '
        Label140.AutoSize = True
        Label140.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label140.Location = New System.Drawing.Point(225, 57)
        Label140.Name = "Label140"
        Label140.Size = New System.Drawing.Size(66, 17)
        Label140.TabIndex = 365
        Label140.Text = "Alto Filas"
        '
        'numaxlinetableb
        '
        numaxlinetableb.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        numaxlinetableb.Location = New System.Drawing.Point(168, 55)
        numaxlinetableb.Maximum = New Decimal(New Integer() {400, 0, 0, 0})
        numaxlinetableb.Minimum = New Decimal(New Integer() {20, 0, 0, 0})
        numaxlinetableb.Name = "numaxlinetableb"
        numaxlinetableb.Size = New System.Drawing.Size(51, 25)
        numaxlinetableb.TabIndex = 364
        numaxlinetableb.Value = New Decimal(New Integer() {45, 0, 0, 0})
        '
        'Label141
        '
        Label141.AutoSize = True
        Label141.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label141.Location = New System.Drawing.Point(64, 26)
        Label141.Name = "Label141"
        Label141.Size = New System.Drawing.Size(69, 17)
        Label141.TabIndex = 363
        Label141.Text = "Columnas"
        '
        'nulinetableb
        '
        nulinetableb.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        nulinetableb.Location = New System.Drawing.Point(7, 55)
        nulinetableb.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        nulinetableb.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        nulinetableb.Name = "nulinetableb"
        nulinetableb.Size = New System.Drawing.Size(51, 25)
        nulinetableb.TabIndex = 362
        nulinetableb.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label142
        '
        Label142.AutoSize = True
        Label142.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label142.Location = New System.Drawing.Point(64, 57)
        Label142.Name = "Label142"
        Label142.Size = New System.Drawing.Size(36, 17)
        Label142.TabIndex = 361
        Label142.Text = "Filas"
        '
        'nucoltableb
        '
        nucoltableb.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        nucoltableb.Location = New System.Drawing.Point(7, 24)
        nucoltableb.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        nucoltableb.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        nucoltableb.Name = "nucoltableb"
        nucoltableb.Size = New System.Drawing.Size(51, 25)
        nucoltableb.TabIndex = 360
        nucoltableb.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'Label73
        '
        Label73.BackColor = System.Drawing.Color.DarkOliveGreen
        Label73.Dock = System.Windows.Forms.DockStyle.Top
        Label73.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Label73.ForeColor = System.Drawing.Color.White
        Label73.Location = New System.Drawing.Point(3, 3)
        Label73.Name = "Label73"
        Label73.Size = New System.Drawing.Size(730, 18)
        Label73.TabIndex = 361
        Label73.Text = "Apariencia Visual en Módulos"
        '
        'gtablaleft
        '
        gtablaleft.Controls.Add(PictureBox6)
        gtablaleft.Controls.Add(Label137)
        gtablaleft.Controls.Add(Label136)
        gtablaleft.Controls.Add(numaxlinetable)
        gtablaleft.Controls.Add(Label135)
        gtablaleft.Controls.Add(nulinetable)
        gtablaleft.Controls.Add(Label134)
        gtablaleft.Controls.Add(nucoltable)
        gtablaleft.Enabled = False
        gtablaleft.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        gtablaleft.Location = New System.Drawing.Point(386, 233)
        gtablaleft.Name = "gtablaleft"
        gtablaleft.Size = New System.Drawing.Size(358, 149)
        gtablaleft.TabIndex = 360
        gtablaleft.TabStop = False
        gtablaleft.Text = "Tabla de Acceso Rápido en Ventas (Lado Derecho)"
        '
        'PictureBox6
        '
        PictureBox6.BackgroundImage = CType(resources.GetObject("PictureBox6.BackgroundImage"), System.Drawing.Image)
        PictureBox6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        PictureBox6.Location = New System.Drawing.Point(157, 26)
        PictureBox6.Name = "PictureBox6"
        PictureBox6.Size = New System.Drawing.Size(183, 113)
        PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        PictureBox6.TabIndex = 370
        PictureBox6.TabStop = False
        '
        'Label137
        '
        Label137.AutoSize = True
        Label137.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label137.ForeColor = System.Drawing.Color.Gray
        Label137.Location = New System.Drawing.Point(5, 54)
        Label137.Name = "Label137"
        Label137.Size = New System.Drawing.Size(137, 17)
        Label137.TabIndex = 366
        Label137.Text = "Ancho Columnas (%)"
        '
        'Label136
        '
        Label136.AutoSize = True
        Label136.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label136.Location = New System.Drawing.Point(64, 114)
        Label136.Name = "Label136"
        Label136.Size = New System.Drawing.Size(66, 17)
        Label136.TabIndex = 365
        Label136.Text = "Alto Filas"
        '
        'numaxlinetable
        '
        numaxlinetable.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        numaxlinetable.Location = New System.Drawing.Point(7, 112)
        numaxlinetable.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        numaxlinetable.Minimum = New Decimal(New Integer() {20, 0, 0, 0})
        numaxlinetable.Name = "numaxlinetable"
        numaxlinetable.Size = New System.Drawing.Size(51, 25)
        numaxlinetable.TabIndex = 364
        numaxlinetable.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label135
        '
        Label135.AutoSize = True
        Label135.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label135.Location = New System.Drawing.Point(64, 26)
        Label135.Name = "Label135"
        Label135.Size = New System.Drawing.Size(69, 17)
        Label135.TabIndex = 363
        Label135.Text = "Columnas"
        '
        'nulinetable
        '
        nulinetable.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        nulinetable.Location = New System.Drawing.Point(7, 81)
        nulinetable.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        nulinetable.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        nulinetable.Name = "nulinetable"
        nulinetable.Size = New System.Drawing.Size(51, 25)
        nulinetable.TabIndex = 362
        nulinetable.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label134
        '
        Label134.AutoSize = True
        Label134.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label134.Location = New System.Drawing.Point(65, 83)
        Label134.Name = "Label134"
        Label134.Size = New System.Drawing.Size(36, 17)
        Label134.TabIndex = 361
        Label134.Text = "Filas"
        '
        'nucoltable
        '
        nucoltable.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        nucoltable.Location = New System.Drawing.Point(7, 24)
        nucoltable.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        nucoltable.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        nucoltable.Name = "nucoltable"
        nucoltable.Size = New System.Drawing.Size(51, 25)
        nucoltable.TabIndex = 360
        nucoltable.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'nubarras
        '
        nubarras.Enabled = False
        nubarras.Location = New System.Drawing.Point(199, 75)
        nubarras.Maximum = New Decimal(New Integer() {208, 0, 0, 0})
        nubarras.Name = "nubarras"
        nubarras.Size = New System.Drawing.Size(51, 23)
        nubarras.TabIndex = 335
        nubarras.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'nudelivery
        '
        nudelivery.Enabled = False
        nudelivery.Location = New System.Drawing.Point(26, 209)
        nudelivery.Maximum = New Decimal(New Integer() {80, 0, 0, 0})
        nudelivery.Name = "nudelivery"
        nudelivery.Size = New System.Drawing.Size(51, 23)
        nudelivery.TabIndex = 359
        nudelivery.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label98
        '
        Label98.AutoSize = True
        Label98.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Label98.Location = New System.Drawing.Point(256, 77)
        Label98.Name = "Label98"
        Label98.Size = New System.Drawing.Size(96, 15)
        Label98.TabIndex = 334
        Label98.Text = "Barras (max. 208)"
        '
        'Label101
        '
        Label101.AutoSize = True
        Label101.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label101.Location = New System.Drawing.Point(23, 55)
        Label101.Name = "Label101"
        Label101.Size = New System.Drawing.Size(100, 17)
        Label101.TabIndex = 330
        Label101.Text = "Total de Mesas"
        '
        'Label99
        '
        Label99.AutoSize = True
        Label99.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label99.Location = New System.Drawing.Point(196, 55)
        Label99.Name = "Label99"
        Label99.Size = New System.Drawing.Size(100, 17)
        Label99.TabIndex = 333
        Label99.Text = "Total de Barras"
        '
        'Label125
        '
        Label125.AutoSize = True
        Label125.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Label125.Location = New System.Drawing.Point(83, 211)
        Label125.Name = "Label125"
        Label125.Size = New System.Drawing.Size(140, 15)
        Label125.TabIndex = 358
        Label125.Text = "Lugares Totales (max. 80)"
        '
        'numesas
        '
        numesas.Enabled = False
        numesas.Location = New System.Drawing.Point(26, 75)
        numesas.Maximum = New Decimal(New Integer() {208, 0, 0, 0})
        numesas.Name = "numesas"
        numesas.Size = New System.Drawing.Size(51, 23)
        numesas.TabIndex = 332
        numesas.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label100
        '
        Label100.AutoSize = True
        Label100.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Label100.Location = New System.Drawing.Point(81, 77)
        Label100.Name = "Label100"
        Label100.Size = New System.Drawing.Size(97, 15)
        Label100.TabIndex = 331
        Label100.Text = "Mesas (max. 208)"
        '
        'Label126
        '
        Label126.AutoSize = True
        Label126.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label126.Location = New System.Drawing.Point(23, 189)
        Label126.Name = "Label126"
        Label126.Size = New System.Drawing.Size(246, 17)
        Label126.TabIndex = 357
        Label126.Text = "Total de Puestos de Entrega (Delivery)"
        '
        'PictureBox4
        '
        PictureBox4.BackgroundImage = CType(resources.GetObject("PictureBox4.BackgroundImage"), System.Drawing.Image)
        PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        PictureBox4.Location = New System.Drawing.Point(199, 108)
        PictureBox4.Name = "PictureBox4"
        PictureBox4.Size = New System.Drawing.Size(157, 69)
        PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        PictureBox4.TabIndex = 365
        PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        PictureBox3.BackgroundImage = CType(resources.GetObject("PictureBox3.BackgroundImage"), System.Drawing.Image)
        PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        PictureBox3.Location = New System.Drawing.Point(26, 108)
        PictureBox3.Name = "PictureBox3"
        PictureBox3.Size = New System.Drawing.Size(157, 69)
        PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        PictureBox3.TabIndex = 364
        PictureBox3.TabStop = False
        '
        'TabPage5
        '
        TabPage5.Controls.Add(Label56)
        TabPage5.Controls.Add(txttiquetepos)
        TabPage5.Controls.Add(Label18)
        TabPage5.Controls.Add(Label44)
        TabPage5.Controls.Add(txtempty3)
        TabPage5.Controls.Add(txtempty2)
        TabPage5.Controls.Add(Label46)
        TabPage5.Controls.Add(txtempty1)
        TabPage5.Controls.Add(Label8)
        TabPage5.Controls.Add(Label9)
        TabPage5.Controls.Add(Label10)
        TabPage5.Controls.Add(Label11)
        TabPage5.Controls.Add(Label12)
        TabPage5.Controls.Add(Label13)
        TabPage5.Controls.Add(Label14)
        TabPage5.Controls.Add(Label16)
        TabPage5.Controls.Add(Label175)
        TabPage5.Controls.Add(Label183)
        TabPage5.Controls.Add(Label184)
        TabPage5.Controls.Add(Label185)
        TabPage5.Controls.Add(Label187)
        TabPage5.Controls.Add(Label188)
        TabPage5.Controls.Add(Label189)
        TabPage5.Controls.Add(Label190)
        TabPage5.Controls.Add(btncancel)
        TabPage5.Controls.Add(butsavec)
        TabPage5.Controls.Add(Label115)
        TabPage5.Controls.Add(TextBox3)
        TabPage5.Controls.Add(TextBox2)
        TabPage5.Controls.Add(txtpedidos)
        TabPage5.Controls.Add(txtboletas)
        TabPage5.Controls.Add(Label85)
        TabPage5.Controls.Add(txtcomandas)
        TabPage5.Controls.Add(txtordencompra)
        TabPage5.Controls.Add(txtajustafn)
        TabPage5.Controls.Add(txttrasfn)
        TabPage5.Controls.Add(txtpresIfn)
        TabPage5.Controls.Add(txtpresfn)
        TabPage5.Controls.Add(txtrecibointerno)
        TabPage5.Controls.Add(txtnumcompras)
        TabPage5.Controls.Add(txtordenfn)
        TabPage5.Controls.Add(txtdebfn)
        TabPage5.Controls.Add(txtnotafn)
        TabPage5.Controls.Add(txtfacn)
        TabPage5.Location = New System.Drawing.Point(4, 24)
        TabPage5.Name = "TabPage5"
        TabPage5.Padding = New System.Windows.Forms.Padding(3)
        TabPage5.Size = New System.Drawing.Size(736, 356)
        TabPage5.TabIndex = 4
        TabPage5.Text = "Correlativos"
        TabPage5.UseVisualStyleBackColor = True
        '
        'Label56
        '
        Label56.BackColor = System.Drawing.Color.DarkGray
        Label56.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label56.ForeColor = System.Drawing.Color.White
        Label56.Location = New System.Drawing.Point(293, 29)
        Label56.Name = "Label56"
        Label56.Size = New System.Drawing.Size(140, 25)
        Label56.TabIndex = 386
        Label56.Text = "Ticket POS Merchant"
        Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txttiquetepos
        '
        txttiquetepos.Enabled = False
        txttiquetepos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txttiquetepos.Location = New System.Drawing.Point(439, 29)
        txttiquetepos.Name = "txttiquetepos"
        txttiquetepos.Size = New System.Drawing.Size(112, 25)
        txttiquetepos.TabIndex = 385
        txttiquetepos.Text = "0"
        txttiquetepos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Label18.BackColor = System.Drawing.Color.Gray
        Label18.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label18.ForeColor = System.Drawing.Color.White
        Label18.Location = New System.Drawing.Point(19, 263)
        Label18.Name = "Label18"
        Label18.Size = New System.Drawing.Size(140, 25)
        Label18.TabIndex = 384
        Label18.Text = "No Definido"
        Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label44
        '
        Label44.BackColor = System.Drawing.Color.Gray
        Label44.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label44.ForeColor = System.Drawing.Color.White
        Label44.Location = New System.Drawing.Point(293, 263)
        Label44.Name = "Label44"
        Label44.Size = New System.Drawing.Size(140, 25)
        Label44.TabIndex = 383
        Label44.Text = "No Definido"
        Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtempty3
        '
        txtempty3.Enabled = False
        txtempty3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtempty3.Location = New System.Drawing.Point(439, 263)
        txtempty3.Name = "txtempty3"
        txtempty3.Size = New System.Drawing.Size(112, 25)
        txtempty3.TabIndex = 382
        txtempty3.Text = "0"
        txtempty3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtempty2
        '
        txtempty2.Enabled = False
        txtempty2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtempty2.Location = New System.Drawing.Point(165, 263)
        txtempty2.Name = "txtempty2"
        txtempty2.Size = New System.Drawing.Size(112, 25)
        txtempty2.TabIndex = 381
        txtempty2.Text = "0"
        txtempty2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label46
        '
        Label46.BackColor = System.Drawing.Color.Gray
        Label46.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label46.ForeColor = System.Drawing.Color.White
        Label46.Location = New System.Drawing.Point(293, 237)
        Label46.Name = "Label46"
        Label46.Size = New System.Drawing.Size(140, 25)
        Label46.TabIndex = 380
        Label46.Text = "No Definido"
        Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtempty1
        '
        txtempty1.Enabled = False
        txtempty1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtempty1.Location = New System.Drawing.Point(439, 237)
        txtempty1.Name = "txtempty1"
        txtempty1.Size = New System.Drawing.Size(112, 25)
        txtempty1.TabIndex = 379
        txtempty1.Text = "0"
        txtempty1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Label8.BackColor = System.Drawing.Color.DarkGray
        Label8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label8.ForeColor = System.Drawing.Color.White
        Label8.Location = New System.Drawing.Point(293, 211)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(140, 25)
        Label8.TabIndex = 378
        Label8.Text = "Control Interno"
        Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Label9.BackColor = System.Drawing.Color.DarkGray
        Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label9.ForeColor = System.Drawing.Color.White
        Label9.Location = New System.Drawing.Point(293, 185)
        Label9.Name = "Label9"
        Label9.Size = New System.Drawing.Size(140, 25)
        Label9.TabIndex = 377
        Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Label10.BackColor = System.Drawing.Color.DarkGray
        Label10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label10.ForeColor = System.Drawing.Color.White
        Label10.Location = New System.Drawing.Point(293, 159)
        Label10.Name = "Label10"
        Label10.Size = New System.Drawing.Size(140, 25)
        Label10.TabIndex = 376
        Label10.Text = "Pre-Facturas"
        Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Label11.BackColor = System.Drawing.Color.DarkGray
        Label11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label11.ForeColor = System.Drawing.Color.White
        Label11.Location = New System.Drawing.Point(293, 133)
        Label11.Name = "Label11"
        Label11.Size = New System.Drawing.Size(140, 25)
        Label11.TabIndex = 375
        Label11.Text = "Orden de Compra"
        Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Label12.BackColor = System.Drawing.Color.DarkGray
        Label12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label12.ForeColor = System.Drawing.Color.White
        Label12.Location = New System.Drawing.Point(293, 107)
        Label12.Name = "Label12"
        Label12.Size = New System.Drawing.Size(140, 25)
        Label12.TabIndex = 374
        Label12.Text = "Ajustes y Consumos"
        Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Label13.BackColor = System.Drawing.Color.DarkGray
        Label13.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Label13.ForeColor = System.Drawing.Color.White
        Label13.Location = New System.Drawing.Point(293, 81)
        Label13.Name = "Label13"
        Label13.Size = New System.Drawing.Size(140, 25)
        Label13.TabIndex = 373
        Label13.Text = "Traslado control"
        Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Label14.BackColor = System.Drawing.Color.DarkGray
        Label14.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label14.ForeColor = System.Drawing.Color.White
        Label14.Location = New System.Drawing.Point(293, 55)
        Label14.Name = "Label14"
        Label14.Size = New System.Drawing.Size(140, 25)
        Label14.TabIndex = 372
        Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Label16.BackColor = System.Drawing.Color.DarkGray
        Label16.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label16.ForeColor = System.Drawing.Color.White
        Label16.Location = New System.Drawing.Point(19, 133)
        Label16.Name = "Label16"
        Label16.Size = New System.Drawing.Size(140, 25)
        Label16.TabIndex = 371
        Label16.Text = "Comandas"
        Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label175
        '
        Label175.BackColor = System.Drawing.Color.DarkGray
        Label175.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label175.ForeColor = System.Drawing.Color.White
        Label175.Location = New System.Drawing.Point(19, 237)
        Label175.Name = "Label175"
        Label175.Size = New System.Drawing.Size(140, 25)
        Label175.TabIndex = 370
        Label175.Text = "Pedidos"
        Label175.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label183
        '
        Label183.BackColor = System.Drawing.Color.DarkGray
        Label183.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label183.ForeColor = System.Drawing.Color.White
        Label183.Location = New System.Drawing.Point(19, 211)
        Label183.Name = "Label183"
        Label183.Size = New System.Drawing.Size(140, 25)
        Label183.TabIndex = 369
        Label183.Text = "Presupuestos"
        Label183.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label184
        '
        Label184.BackColor = System.Drawing.Color.DarkGray
        Label184.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label184.ForeColor = System.Drawing.Color.White
        Label184.Location = New System.Drawing.Point(19, 185)
        Label184.Name = "Label184"
        Label184.Size = New System.Drawing.Size(140, 25)
        Label184.TabIndex = 368
        Label184.Text = "Recibos"
        Label184.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label185
        '
        Label185.BackColor = System.Drawing.Color.DarkGray
        Label185.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label185.ForeColor = System.Drawing.Color.White
        Label185.Location = New System.Drawing.Point(19, 159)
        Label185.Name = "Label185"
        Label185.Size = New System.Drawing.Size(140, 25)
        Label185.TabIndex = 367
        Label185.Text = "Control de Compras"
        Label185.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label187
        '
        Label187.BackColor = System.Drawing.Color.DarkGray
        Label187.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label187.ForeColor = System.Drawing.Color.White
        Label187.Location = New System.Drawing.Point(19, 107)
        Label187.Name = "Label187"
        Label187.Size = New System.Drawing.Size(140, 25)
        Label187.TabIndex = 365
        Label187.Text = "Orden de entrega"
        Label187.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label188
        '
        Label188.BackColor = System.Drawing.Color.DarkGray
        Label188.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label188.ForeColor = System.Drawing.Color.White
        Label188.Location = New System.Drawing.Point(19, 81)
        Label188.Name = "Label188"
        Label188.Size = New System.Drawing.Size(140, 25)
        Label188.TabIndex = 364
        Label188.Text = "Nota de Debito"
        Label188.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label189
        '
        Label189.BackColor = System.Drawing.Color.DarkGray
        Label189.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label189.ForeColor = System.Drawing.Color.White
        Label189.Location = New System.Drawing.Point(19, 55)
        Label189.Name = "Label189"
        Label189.Size = New System.Drawing.Size(140, 25)
        Label189.TabIndex = 363
        Label189.Text = "Nota de Credito"
        Label189.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label190
        '
        Label190.BackColor = System.Drawing.Color.DarkGray
        Label190.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label190.ForeColor = System.Drawing.Color.White
        Label190.Location = New System.Drawing.Point(19, 29)
        Label190.Name = "Label190"
        Label190.Size = New System.Drawing.Size(140, 25)
        Label190.TabIndex = 362
        Label190.Text = "Factura"
        Label190.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btncancel
        '
        btncancel.AutoSize = True
        btncancel.Enabled = False
        btncancel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btncancel.Location = New System.Drawing.Point(436, 291)
        btncancel.Name = "btncancel"
        btncancel.Size = New System.Drawing.Size(117, 17)
        btncancel.TabIndex = 361
        btncancel.TabStop = True
        btncancel.Text = "Cancelar Cambios"
        '
        'butsavec
        '
        butsavec.AutoSize = True
        butsavec.Enabled = False
        butsavec.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        butsavec.Location = New System.Drawing.Point(293, 291)
        butsavec.Name = "butsavec"
        butsavec.Size = New System.Drawing.Size(130, 17)
        butsavec.TabIndex = 360
        butsavec.TabStop = True
        butsavec.Text = "Almacenar Cambios"
        '
        'Label115
        '
        Label115.AutoSize = True
        Label115.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label115.ForeColor = System.Drawing.Color.Gray
        Label115.Location = New System.Drawing.Point(19, 316)
        Label115.Name = "Label115"
        Label115.Size = New System.Drawing.Size(524, 34)
    End Sub

End Class
