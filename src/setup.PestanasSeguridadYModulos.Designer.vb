Partial Class setup
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(setup))
        '
        'txtrecip
        '
        Me.txtrecip.MaxLength = 100
        Me.txtrecip.Name = "txtrecip"
        Me.txtrecip.Size = New System.Drawing.Size(280, 25)
        Me.txtrecip.TabIndex = 3
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.Location = New System.Drawing.Point(23, 66)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(195, 17)
        Me.Label76.TabIndex = 2
        Me.Label76.Text = "Dirección de Correo que Recibe"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(23, 21)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(186, 17)
        Me.Label74.TabIndex = 0
        Me.Label74.Text = "Dirección de Correo que Envia"
        '
        'chkenviainicio
        '
        Me.chkenviainicio.AutoSize = True
        Me.chkenviainicio.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkenviainicio.Enabled = False
        Me.chkenviainicio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkenviainicio.Location = New System.Drawing.Point(51, 58)
        Me.chkenviainicio.Name = "chkenviainicio"
        Me.chkenviainicio.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkenviainicio.Size = New System.Drawing.Size(106, 19)
        Me.chkenviainicio.TabIndex = 279
        Me.chkenviainicio.Text = "Al Iniciar  el día"
        Me.chkenviainicio.UseVisualStyleBackColor = False
        '
        'chkenviafinal
        '
        Me.chkenviafinal.AutoSize = True
        Me.chkenviafinal.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkenviafinal.Enabled = False
        Me.chkenviafinal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkenviafinal.Location = New System.Drawing.Point(51, 86)
        Me.chkenviafinal.Name = "chkenviafinal"
        Me.chkenviafinal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkenviafinal.Size = New System.Drawing.Size(112, 19)
        Me.chkenviafinal.TabIndex = 278
        Me.chkenviafinal.Text = "Al finalizar el día"
        Me.chkenviafinal.UseVisualStyleBackColor = False
        '
        'chkenviar
        '
        Me.chkenviar.AutoSize = True
        Me.chkenviar.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkenviar.Enabled = False
        Me.chkenviar.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkenviar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkenviar.Location = New System.Drawing.Point(30, 31)
        Me.chkenviar.Name = "chkenviar"
        Me.chkenviar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkenviar.Size = New System.Drawing.Size(202, 21)
        Me.chkenviar.TabIndex = 277
        Me.chkenviar.Text = "Enviar Información al correo"
        Me.chkenviar.UseVisualStyleBackColor = False
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.chkprecierre)
        Me.TabPage7.Controls.Add(Me.Label31)
        Me.TabPage7.Controls.Add(Me.Label148)
        Me.TabPage7.Controls.Add(Me.Label60)
        Me.TabPage7.Controls.Add(Me.Label147)
        Me.TabPage7.Controls.Add(Me.chkservicios)
        Me.TabPage7.Controls.Add(Me.chkenddays)
        Me.TabPage7.Controls.Add(Me.Label65)
        Me.TabPage7.Controls.Add(Me.rb4copy)
        Me.TabPage7.Controls.Add(Me.rb3copy)
        Me.TabPage7.Controls.Add(Me.rb2copy)
        Me.TabPage7.Controls.Add(Me.rb1copy)
        Me.TabPage7.Controls.Add(Me.lblnameU)
        Me.TabPage7.Controls.Add(Me.Label75)
        Me.TabPage7.Controls.Add(Me.lblmodifi)
        Me.TabPage7.Controls.Add(Me.Label70)
        Me.TabPage7.Controls.Add(Me.Chkdevolver)
        Me.TabPage7.Controls.Add(Me.chkdescuentos)
        Me.TabPage7.Controls.Add(Me.chkbox)
        Me.TabPage7.Controls.Add(Me.chkexigemoverpto)
        Me.TabPage7.Location = New System.Drawing.Point(4, 24)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(736, 356)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Seguridad"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'chkprecierre
        '
        Me.chkprecierre.AutoSize = True
        Me.chkprecierre.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkprecierre.Enabled = False
        Me.chkprecierre.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkprecierre.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkprecierre.Location = New System.Drawing.Point(30, 182)
        Me.chkprecierre.Name = "chkprecierre"
        Me.chkprecierre.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkprecierre.Size = New System.Drawing.Size(279, 19)
        Me.chkprecierre.TabIndex = 377
        Me.chkprecierre.Text = "Exigir Contraseña para Re-Imprimir Pre-Facturas"
        Me.chkprecierre.UseVisualStyleBackColor = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Gray
        Me.Label31.Location = New System.Drawing.Point(424, 265)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(168, 17)
        Me.Label31.TabIndex = 376
        Me.Label31.Text = "Informe de Ultimo Acceso"
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label148.ForeColor = System.Drawing.Color.Gray
        Me.Label148.Location = New System.Drawing.Point(424, 115)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(260, 17)
        Me.Label148.TabIndex = 375
        Me.Label148.Text = "Copias de Seguridad Diarias (Completas)"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.Gray
        Me.Label60.Location = New System.Drawing.Point(424, 30)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(249, 17)
        Me.Label60.TabIndex = 374
        Me.Label60.Text = "Copias de Seguridad Diarias (Parciales)"
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label147.ForeColor = System.Drawing.Color.Gray
        Me.Label147.Location = New System.Drawing.Point(19, 30)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(156, 17)
        Me.Label147.TabIndex = 373
        Me.Label147.Text = "Operadores y Seguridad"
        '
        'chkservicios
        '
        Me.chkservicios.AutoSize = True
        Me.chkservicios.Enabled = False
        Me.chkservicios.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkservicios.Location = New System.Drawing.Point(30, 138)
        Me.chkservicios.Name = "chkservicios"
        Me.chkservicios.Size = New System.Drawing.Size(288, 19)
        Me.chkservicios.TabIndex = 342
        Me.chkservicios.Text = "Desactivar la Función de Producto Extra en Ventas"
        Me.chkservicios.UseVisualStyleBackColor = True
        '
        'chkenddays
        '
        Me.chkenddays.AutoSize = True
        Me.chkenddays.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkenddays.Enabled = False
        Me.chkenddays.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkenddays.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkenddays.Location = New System.Drawing.Point(30, 116)
        Me.chkenddays.Name = "chkenddays"
        Me.chkenddays.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkenddays.Size = New System.Drawing.Size(220, 19)
        Me.chkenddays.TabIndex = 334
        Me.chkenddays.Text = "Exigir Contraseña para Finalizar el día"
        Me.chkenddays.UseVisualStyleBackColor = False
        '
        'Label65
        '
        Me.Label65.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label65.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label65.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label65.ForeColor = System.Drawing.Color.White
        Me.Label65.Location = New System.Drawing.Point(3, 3)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(730, 18)
        Me.Label65.TabIndex = 333
        Me.Label65.Text = "Parametros de Seguridad"
        '
        'rb4copy
        '
        Me.rb4copy.AutoSize = True
        Me.rb4copy.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.rb4copy.Location = New System.Drawing.Point(440, 160)
        Me.rb4copy.Name = "rb4copy"
        Me.rb4copy.Size = New System.Drawing.Size(176, 19)
        Me.rb4copy.TabIndex = 332
        Me.rb4copy.Text = "Los dias 15 y 30 de cada Mes"
        Me.rb4copy.UseVisualStyleBackColor = True
        '
        'rb3copy
        '
        Me.rb3copy.AutoSize = True
        Me.rb3copy.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.rb3copy.Location = New System.Drawing.Point(440, 138)
        Me.rb3copy.Name = "rb3copy"
        Me.rb3copy.Size = New System.Drawing.Size(149, 19)
        Me.rb3copy.TabIndex = 331
        Me.rb3copy.Text = "A Iniciar un Nuevo Mes"
        Me.rb3copy.UseVisualStyleBackColor = True
        '
        'rb2copy
        '
        Me.rb2copy.AutoSize = True
        Me.rb2copy.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.rb2copy.Location = New System.Drawing.Point(440, 72)
        Me.rb2copy.Name = "rb2copy"
        Me.rb2copy.Size = New System.Drawing.Size(112, 19)
        Me.rb2copy.TabIndex = 330
        Me.rb2copy.Text = "Al finalizar el día"
        Me.rb2copy.UseVisualStyleBackColor = True
        '
        'rb1copy
        '
        Me.rb1copy.AutoSize = True
        Me.rb1copy.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.rb1copy.Location = New System.Drawing.Point(440, 50)
        Me.rb1copy.Name = "rb1copy"
        Me.rb1copy.Size = New System.Drawing.Size(103, 19)
        Me.rb1copy.TabIndex = 329
        Me.rb1copy.Text = "Al Iniciar el día"
        Me.rb1copy.UseVisualStyleBackColor = True
        '
        'lblnameU
        '
        Me.lblnameU.AutoSize = True
        Me.lblnameU.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnameU.Location = New System.Drawing.Point(593, 316)
        Me.lblnameU.Name = "lblnameU"
        Me.lblnameU.Size = New System.Drawing.Size(58, 17)
        Me.lblnameU.TabIndex = 328
        Me.lblnameU.Text = "Ninguno"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label75.Location = New System.Drawing.Point(593, 293)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(53, 17)
        Me.Label75.TabIndex = 327
        Me.Label75.Text = "Usuario"
        '
        'lblmodifi
        '
        Me.lblmodifi.AutoSize = True
        Me.lblmodifi.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmodifi.Location = New System.Drawing.Point(434, 316)
        Me.lblmodifi.Name = "lblmodifi"
        Me.lblmodifi.Size = New System.Drawing.Size(31, 17)
        Me.lblmodifi.TabIndex = 326
        Me.lblmodifi.Text = "Hoy"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label70.Location = New System.Drawing.Point(434, 293)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(123, 17)
        Me.Label70.TabIndex = 325
        Me.Label70.Text = "Ultima modificación"
        '
        'Chkdevolver
        '
        Me.Chkdevolver.AutoSize = True
        Me.Chkdevolver.Cursor = System.Windows.Forms.Cursors.Default
        Me.Chkdevolver.Enabled = False
        Me.Chkdevolver.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Chkdevolver.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Chkdevolver.Location = New System.Drawing.Point(30, 50)
        Me.Chkdevolver.Name = "Chkdevolver"
        Me.Chkdevolver.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Chkdevolver.Size = New System.Drawing.Size(318, 19)
        Me.Chkdevolver.TabIndex = 322
        Me.Chkdevolver.Text = "Exigir Contraseña para remover productos desde ventas"
        Me.Chkdevolver.UseVisualStyleBackColor = False
        '
        'chkdescuentos
        '
        Me.chkdescuentos.AutoSize = True
        Me.chkdescuentos.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkdescuentos.Enabled = False
        Me.chkdescuentos.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkdescuentos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkdescuentos.Location = New System.Drawing.Point(30, 72)
        Me.chkdescuentos.Name = "chkdescuentos"
        Me.chkdescuentos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkdescuentos.Size = New System.Drawing.Size(246, 19)
        Me.chkdescuentos.TabIndex = 323
        Me.chkdescuentos.Text = "Exigir Contraseña para realizar descuentos"
        Me.chkdescuentos.UseVisualStyleBackColor = False
        '
        'chkbox
        '
        Me.chkbox.AutoSize = True
        Me.chkbox.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkbox.Enabled = False
        Me.chkbox.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkbox.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkbox.Location = New System.Drawing.Point(30, 94)
        Me.chkbox.Name = "chkbox"
        Me.chkbox.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkbox.Size = New System.Drawing.Size(242, 19)
        Me.chkbox.TabIndex = 324
        Me.chkbox.Text = "Exigir Operador para operaciones de Caja"
        Me.chkbox.UseVisualStyleBackColor = False
        '
        'chkexigemoverpto
        '
        Me.chkexigemoverpto.AutoSize = True
        Me.chkexigemoverpto.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkexigemoverpto.Enabled = False
        Me.chkexigemoverpto.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.chkexigemoverpto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkexigemoverpto.Location = New System.Drawing.Point(30, 160)
        Me.chkexigemoverpto.Name = "chkexigemoverpto"
        Me.chkexigemoverpto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkexigemoverpto.Size = New System.Drawing.Size(333, 19)
        Me.chkexigemoverpto.TabIndex = 345
        Me.chkexigemoverpto.Text = "Exigir Contraseña para Cambiar o Fusionar  mesas o barras"
        Me.chkexigemoverpto.UseVisualStyleBackColor = False
        '
        'TabPage15
        '
        Me.TabPage15.Controls.Add(Me.Label57)
        Me.TabPage15.Controls.Add(Me.Label181)
        Me.TabPage15.Controls.Add(Me.chkvpos)
        Me.TabPage15.Controls.Add(Me.Label131)
        Me.TabPage15.Controls.Add(Me.chksucur)
        Me.TabPage15.Controls.Add(Me.Label166)
        Me.TabPage15.Controls.Add(Me.Label168)
        Me.TabPage15.Location = New System.Drawing.Point(4, 24)
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage15.Size = New System.Drawing.Size(736, 356)
        Me.TabPage15.TabIndex = 12
        Me.TabPage15.Text = "Módulos"
        Me.TabPage15.UseVisualStyleBackColor = True
        '
        'Label57
        '
        Me.Label57.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label57.Location = New System.Drawing.Point(378, 75)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(320, 75)
        Me.Label57.TabIndex = 335
        Me.Label57.Text = resources.GetString("Label57.Text")
        '
        'Label181
        '
        Me.Label181.AutoSize = True
        Me.Label181.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label181.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label181.Location = New System.Drawing.Point(365, 35)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(194, 17)
        Me.Label181.TabIndex = 334
        Me.Label181.Text = "Integración a Merchant Server"
        '
        'chkvpos
        '
        Me.chkvpos.AutoSize = True
        Me.chkvpos.Enabled = False
        Me.chkvpos.Location = New System.Drawing.Point(379, 55)
        Me.chkvpos.Name = "chkvpos"
        Me.chkvpos.Size = New System.Drawing.Size(292, 19)
        Me.chkvpos.TabIndex = 333
        Me.chkvpos.Text = "Permitir Integración con Servicios Merchant Server"
        Me.chkvpos.UseVisualStyleBackColor = True
        '
        'Label131
        '
        Me.Label131.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label131.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label131.Location = New System.Drawing.Point(29, 75)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(325, 45)
        Me.Label131.TabIndex = 332
        Me.Label131.Text = "Esta Opción habilita el Modulo de Sucursales, permitiendo recursividad, traslados" & _
            " y consultas entre las diferentes sedes."
        '
        'chksucur
        '
        Me.chksucur.AutoSize = True
        Me.chksucur.Enabled = False
        Me.chksucur.Location = New System.Drawing.Point(32, 55)
        Me.chksucur.Name = "chksucur"
        Me.chksucur.Size = New System.Drawing.Size(254, 19)
        Me.chksucur.TabIndex = 329
        Me.chksucur.Text = "Habilitar Módulo y funciones de Sucursales"
        Me.chksucur.UseVisualStyleBackColor = True
        '
        'Label166
        '
        Me.Label166.AutoSize = True
        Me.Label166.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label166.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label166.Location = New System.Drawing.Point(20, 35)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(72, 17)
        Me.Label166.TabIndex = 330
        Me.Label166.Text = "Sucursales"
        '
        'Label168
        '
        Me.Label168.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label168.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label168.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label168.ForeColor = System.Drawing.Color.White
        Me.Label168.Location = New System.Drawing.Point(3, 3)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(730, 18)
        Me.Label168.TabIndex = 326
        Me.Label168.Text = "Módulos adicionales"
        '
        'GrpBaluno
        '
        Me.GrpBaluno.Controls.Add(Me.Label21)
        Me.GrpBaluno.Controls.Add(Me.Label22)
        Me.GrpBaluno.Controls.Add(Me.Label23)
        Me.GrpBaluno.Controls.Add(Me.Button8)
        Me.GrpBaluno.Enabled = False
        Me.GrpBaluno.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpBaluno.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GrpBaluno.Location = New System.Drawing.Point(186, 182)
        Me.GrpBaluno.Name = "GrpBaluno"
        Me.GrpBaluno.Size = New System.Drawing.Size(173, 141)
        Me.GrpBaluno.TabIndex = 327
        Me.GrpBaluno.TabStop = False
        Me.GrpBaluno.Text = "Configurar PLU en Balanzas Código - Peso"
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(17, 38)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(129, 52)
        Me.Label21.TabIndex = 294
        Me.Label21.Text = "Valido solo para Balanzas que manejan PLU Inlcuidos"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(17, 88)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(109, 17)
        Me.Label22.TabIndex = 267
        Me.Label22.Text = "Acceder al Panel"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(17, 155)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(49, 17)
        Me.Label23.TabIndex = 263
        Me.Label23.Text = "Puerto"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(20, 107)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(133, 27)
        Me.Button8.TabIndex = 265
        Me.Button8.Text = "..."
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label24.Location = New System.Drawing.Point(7, 332)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(352, 37)
        Me.Label24.TabIndex = 326
        Me.Label24.Text = "NOTA: Las configuraciones realizadas aqui solo afectan a este equipo"
        '
        'g10
        '
        Me.g10.Controls.Add(Me.PictureBox1)
        Me.g10.Controls.Add(Me.Label97)
        Me.g10.Controls.Add(Me.nhasta)
        Me.g10.Controls.Add(Me.Label96)
        Me.g10.Controls.Add(Me.cHasta)
        Me.g10.Controls.Add(Me.Label91)
        Me.g10.Controls.Add(Me.Label88)
        Me.g10.Controls.Add(Me.ndesde)
        Me.g10.Controls.Add(Me.Label89)
        Me.g10.Controls.Add(Me.Label90)
        Me.g10.Controls.Add(Me.cdesde)
        Me.g10.Controls.Add(Me.Label87)
        Me.g10.Controls.Add(Me.chkpesoint)
        Me.g10.Enabled = False
        Me.g10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.g10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.g10.Location = New System.Drawing.Point(366, 26)
        Me.g10.Name = "g10"
        Me.g10.Size = New System.Drawing.Size(213, 339)
        Me.g10.TabIndex = 325
        Me.g10.TabStop = False
        Me.g10.Text = "Codigo y Peso Integrado"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.lpesogif
        Me.PictureBox1.Location = New System.Drawing.Point(20, 197)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(138, 93)
        Me.PictureBox1.TabIndex = 299
        Me.PictureBox1.TabStop = False
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.Location = New System.Drawing.Point(77, 172)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(65, 13)
        Me.Label97.TabIndex = 298
        Me.Label97.Text = "Max. Digitos"
        '
        'nhasta
        '
        Me.nhasta.Location = New System.Drawing.Point(20, 166)
        Me.nhasta.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nhasta.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nhasta.Name = "nhasta"
        Me.nhasta.Size = New System.Drawing.Size(51, 25)
        Me.nhasta.TabIndex = 297
        Me.nhasta.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.Location = New System.Drawing.Point(77, 93)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(65, 13)
        Me.Label96.TabIndex = 296
        Me.Label96.Text = "Max. Digitos"
        '
        'cHasta
        '
        Me.cHasta.Location = New System.Drawing.Point(20, 86)
        Me.cHasta.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.cHasta.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.cHasta.Name = "cHasta"
        Me.cHasta.Size = New System.Drawing.Size(51, 25)
        Me.cHasta.TabIndex = 295
        Me.cHasta.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label91
        '
        Me.Label91.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label91.Location = New System.Drawing.Point(9, 292)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(198, 43)
        Me.Label91.TabIndex = 294
        Me.Label91.Text = "Valido solo para Ticket de Balanzas digitales Integrados (codigo - Peso)"
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.Location = New System.Drawing.Point(77, 147)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(47, 13)
        Me.Label88.TabIndex = 273
        Me.Label88.Text = "Inicia en"
        '
        'ndesde
        '
        Me.ndesde.Location = New System.Drawing.Point(20, 142)
        Me.ndesde.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.ndesde.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ndesde.Name = "ndesde"
        Me.ndesde.Size = New System.Drawing.Size(51, 25)
        Me.ndesde.TabIndex = 272
        Me.ndesde.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(17, 123)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(178, 17)
        Me.Label89.TabIndex = 271
        Me.Label89.Text = "Tamaño de Peso (Cantidad)"
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.Location = New System.Drawing.Point(77, 67)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(47, 13)
        Me.Label90.TabIndex = 270
        Me.Label90.Text = "Inicia en"
        '
        'cdesde
        '
        Me.cdesde.Location = New System.Drawing.Point(20, 59)
        Me.cdesde.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.cdesde.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.cdesde.Name = "cdesde"
        Me.cdesde.Size = New System.Drawing.Size(51, 25)
        Me.cdesde.TabIndex = 268
        Me.cdesde.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(17, 42)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(124, 17)
        Me.Label87.TabIndex = 267
        Me.Label87.Text = "Tamaño de Código"
        '
        'chkpesoint
        '
        Me.chkpesoint.AutoSize = True
        Me.chkpesoint.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkpesoint.ForeColor = System.Drawing.Color.Black
        Me.chkpesoint.Location = New System.Drawing.Point(20, 22)
        Me.chkpesoint.Name = "chkpesoint"
        Me.chkpesoint.Size = New System.Drawing.Size(70, 21)
        Me.chkpesoint.TabIndex = 262
        Me.chkpesoint.Text = "Activar"
        Me.chkpesoint.UseVisualStyleBackColor = True
        '
        'G5
        '
        Me.G5.Controls.Add(Me.Label26)
        Me.G5.Controls.Add(Me.chkslip)
        Me.G5.Enabled = False
        Me.G5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.G5.Location = New System.Drawing.Point(585, 26)
        Me.G5.Name = "G5"
        Me.G5.Size = New System.Drawing.Size(152, 165)
        Me.G5.TabIndex = 322
        Me.G5.TabStop = False
        Me.G5.Text = "Slip de Corte de Papel"
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label26.Location = New System.Drawing.Point(17, 71)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(129, 52)
        Me.Label26.TabIndex = 293
        Me.Label26.Text = "Valido solo para impresoras NO FISCALES de tamaño Ticket"
        '
        'chkslip
        '
        Me.chkslip.AutoSize = True
        Me.chkslip.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkslip.ForeColor = System.Drawing.Color.Black
        Me.chkslip.Location = New System.Drawing.Point(20, 47)
        Me.chkslip.Name = "chkslip"
        Me.chkslip.Size = New System.Drawing.Size(66, 21)
        Me.chkslip.TabIndex = 262
        Me.chkslip.Text = "Activar"
        Me.chkslip.UseVisualStyleBackColor = True
        '
        'G2
        '
        Me.G2.Controls.Add(Me.Label25)
        Me.G2.Controls.Add(Me.cmbmodelo)
        Me.G2.Controls.Add(Me.Label176)
        Me.G2.Controls.Add(Me.Button4)
        Me.G2.Controls.Add(Me.Chkbalanzaok)
        Me.G2.Controls.Add(Me.txtpuertobalanza)
        Me.G2.Enabled = False
        Me.G2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.G2.Location = New System.Drawing.Point(186, 26)
        Me.G2.Name = "G2"
        Me.G2.Size = New System.Drawing.Size(173, 150)
        Me.G2.TabIndex = 324
        Me.G2.TabStop = False
        Me.G2.Text = "Balanza Digital"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(17, 42)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(55, 17)
        Me.Label25.TabIndex = 267
        Me.Label25.Text = "Modelo"
        '
        'cmbmodelo
        '
        Me.cmbmodelo.FormattingEnabled = True
        Me.cmbmodelo.Location = New System.Drawing.Point(20, 62)
        Me.cmbmodelo.Name = "cmbmodelo"
        Me.cmbmodelo.Size = New System.Drawing.Size(133, 25)
        Me.cmbmodelo.TabIndex = 266
        '
        'Label176
        '
        Me.Label176.AutoSize = True
        Me.Label176.Location = New System.Drawing.Point(17, 93)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(49, 17)
        Me.Label176.TabIndex = 263
        Me.Label176.Text = "Puerto"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(121, 112)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(32, 26)
        Me.Button4.TabIndex = 265
        Me.Button4.Text = "..."
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Chkbalanzaok
        '
        Me.Chkbalanzaok.AutoSize = True
        Me.Chkbalanzaok.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chkbalanzaok.ForeColor = System.Drawing.Color.Black
        Me.Chkbalanzaok.Location = New System.Drawing.Point(20, 22)
        Me.Chkbalanzaok.Name = "Chkbalanzaok"
        Me.Chkbalanzaok.Size = New System.Drawing.Size(70, 21)
        Me.Chkbalanzaok.TabIndex = 262
        Me.Chkbalanzaok.Text = "Activar"
        Me.Chkbalanzaok.UseVisualStyleBackColor = True
        '
        'txtpuertobalanza
        '
        Me.txtpuertobalanza.Location = New System.Drawing.Point(20, 113)
        Me.txtpuertobalanza.Name = "txtpuertobalanza"
        Me.txtpuertobalanza.ReadOnly = True
        Me.txtpuertobalanza.Size = New System.Drawing.Size(100, 25)
        Me.txtpuertobalanza.TabIndex = 264
        Me.txtpuertobalanza.Text = "COM4"
        '
        'G4
        '
        Me.G4.Controls.Add(Me.Label177)
        Me.G4.Controls.Add(Me.Button3)
        Me.G4.Controls.Add(Me.Txtpuertoprinter)
        Me.G4.Enabled = False
        Me.G4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.G4.Location = New System.Drawing.Point(7, 227)
        Me.G4.Name = "G4"
        Me.G4.Size = New System.Drawing.Size(173, 96)
        Me.G4.TabIndex = 323
        Me.G4.TabStop = False
        Me.G4.Text = "Impresora Fiscal"
        '
        'Label177
        '
        Me.Label177.AutoSize = True
        Me.Label177.Location = New System.Drawing.Point(17, 24)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(49, 17)
        Me.Label177.TabIndex = 263
        Me.Label177.Text = "Puerto"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(122, 46)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(32, 25)
        Me.Button3.TabIndex = 265
        Me.Button3.Text = "..."
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Txtpuertoprinter
        '
        Me.Txtpuertoprinter.Location = New System.Drawing.Point(20, 46)
        Me.Txtpuertoprinter.Name = "Txtpuertoprinter"
        Me.Txtpuertoprinter.ReadOnly = True
        Me.Txtpuertoprinter.Size = New System.Drawing.Size(100, 25)
        Me.Txtpuertoprinter.TabIndex = 264
        Me.Txtpuertoprinter.Text = "COM1"
        '
        'G3
        '
        Me.G3.Controls.Add(Me.Label178)
        Me.G3.Controls.Add(Me.Button2)
        Me.G3.Controls.Add(Me.chkdisplay)
        Me.G3.Controls.Add(Me.txtpuertodisplay)
        Me.G3.Enabled = False
        Me.G3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.G3.Location = New System.Drawing.Point(7, 122)
        Me.G3.Name = "G3"
        Me.G3.Size = New System.Drawing.Size(173, 99)
        Me.G3.TabIndex = 321
        Me.G3.TabStop = False
        Me.G3.Text = "Display"
        '
        'Label178
        '
        Me.Label178.AutoSize = True
        Me.Label178.Location = New System.Drawing.Point(17, 49)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(49, 17)
        Me.Label178.TabIndex = 263
        Me.Label178.Text = "Puerto"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(122, 69)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(32, 25)
        Me.Button2.TabIndex = 265
        Me.Button2.Text = "..."
        Me.Button2.UseVisualStyleBackColor = True
        '
        'chkdisplay
        '
        Me.chkdisplay.AutoSize = True
        Me.chkdisplay.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkdisplay.ForeColor = System.Drawing.Color.Black
        Me.chkdisplay.Location = New System.Drawing.Point(20, 22)
        Me.chkdisplay.Name = "chkdisplay"
        Me.chkdisplay.Size = New System.Drawing.Size(70, 21)
        Me.chkdisplay.TabIndex = 262
        Me.chkdisplay.Text = "Activar"
        Me.chkdisplay.UseVisualStyleBackColor = True
        '
        'txtpuertodisplay
        '
        Me.txtpuertodisplay.Location = New System.Drawing.Point(20, 69)
        Me.txtpuertodisplay.Name = "txtpuertodisplay"
        Me.txtpuertodisplay.ReadOnly = True
        Me.txtpuertodisplay.Size = New System.Drawing.Size(100, 25)
        Me.txtpuertodisplay.TabIndex = 264
        Me.txtpuertodisplay.Text = "COM2"
        '
        'G1
        '
        Me.G1.Controls.Add(Me.Label179)
        Me.G1.Controls.Add(Me.Button1)
        Me.G1.Controls.Add(Me.chkgav)
        Me.G1.Controls.Add(Me.txtpuertogaveta)
        Me.G1.Enabled = False
        Me.G1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.G1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.G1.Location = New System.Drawing.Point(7, 26)
        Me.G1.Name = "G1"
        Me.G1.Size = New System.Drawing.Size(173, 91)
        Me.G1.TabIndex = 320
        Me.G1.TabStop = False
        Me.G1.Text = "Gaveta de Dinero"
        '
        'Label179
        '
        Me.Label179.AutoSize = True
        Me.Label179.Location = New System.Drawing.Point(17, 42)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(49, 17)
        Me.Label179.TabIndex = 263
        Me.Label179.Text = "Puerto"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(122, 61)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(32, 25)
        Me.Button1.TabIndex = 265
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = True
        '
        'chkgav
        '
        Me.chkgav.AutoSize = True
        Me.chkgav.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkgav.ForeColor = System.Drawing.Color.Black
        Me.chkgav.Location = New System.Drawing.Point(20, 22)
        Me.chkgav.Name = "chkgav"
        Me.chkgav.Size = New System.Drawing.Size(70, 21)
        Me.chkgav.TabIndex = 262
        Me.chkgav.Text = "Activar"
        Me.chkgav.UseVisualStyleBackColor = True
        '
        'txtpuertogaveta
        '
        Me.txtpuertogaveta.Location = New System.Drawing.Point(20, 61)
        Me.txtpuertogaveta.Name = "txtpuertogaveta"
        Me.txtpuertogaveta.ReadOnly = True
        Me.txtpuertogaveta.Size = New System.Drawing.Size(100, 25)
        Me.txtpuertogaveta.TabIndex = 264
        Me.txtpuertogaveta.Text = "COM3"
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label138.ForeColor = System.Drawing.Color.Gray
        Me.Label138.Location = New System.Drawing.Point(361, 30)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(269, 17)
        Me.Label138.TabIndex = 370
        Me.Label138.Text = "Descripción de Area, Ubicación del Equipo"
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label103.Location = New System.Drawing.Point(6, 268)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(139, 13)
        Me.Label103.TabIndex = 347
        Me.Label103.Text = "Opciones de Productos"
        Me.Label103.Visible = False
        '
        'Label51
        '
        Me.Label51.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label51.Location = New System.Drawing.Point(371, 81)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(313, 44)
        Me.Label51.TabIndex = 346
        Me.Label51.Text = "Nombre de Area (Piscina, Centro, Terraza, Salon de convenciones, etc.)"
        '
        'txtarea
        '
        Me.txtarea.Location = New System.Drawing.Point(374, 50)
        Me.txtarea.MaxLength = 40
        Me.txtarea.Name = "txtarea"
        Me.txtarea.Size = New System.Drawing.Size(244, 20)
        Me.txtarea.TabIndex = 344
        '
        'Chkeste3
        '
        Me.Chkeste3.AutoSize = True
        Me.Chkeste3.Enabled = False
        Me.Chkeste3.Location = New System.Drawing.Point(9, 330)
        Me.Chkeste3.Name = "Chkeste3"
        Me.Chkeste3.Size = New System.Drawing.Size(156, 17)
        Me.Chkeste3.TabIndex = 343
        Me.Chkeste3.Text = "Cobrar Servicio a las Barras"
        Me.Chkeste3.UseVisualStyleBackColor = True
        Me.Chkeste3.Visible = False
        '
        'chkcardaccess
        '
        Me.chkcardaccess.AutoSize = True
        Me.chkcardaccess.Enabled = False
        Me.chkcardaccess.Location = New System.Drawing.Point(30, 138)
        Me.chkcardaccess.Name = "chkcardaccess"
        Me.chkcardaccess.Size = New System.Drawing.Size(230, 17)
        Me.chkcardaccess.TabIndex = 342
        Me.chkcardaccess.Text = "No pedir Tarjeta de Acceso en este Equipo"
        Me.chkcardaccess.UseVisualStyleBackColor = True
        '
        'Chkeste2
        '
        Me.Chkeste2.AutoSize = True
        Me.Chkeste2.Enabled = False
        Me.Chkeste2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chkeste2.Location = New System.Drawing.Point(9, 284)
        Me.Chkeste2.Name = "Chkeste2"
        Me.Chkeste2.Size = New System.Drawing.Size(140, 17)
        Me.Chkeste2.TabIndex = 298
        Me.Chkeste2.Text = "xxxxxxxxxxxxxxxxxxx"
        Me.Chkeste2.UseVisualStyleBackColor = True
        Me.Chkeste2.Visible = False
        '
        'chkingresoinvent
        '
        Me.chkingresoinvent.AutoSize = True
        Me.chkingresoinvent.Checked = True
        Me.chkingresoinvent.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkingresoinvent.Enabled = False
        Me.chkingresoinvent.Location = New System.Drawing.Point(9, 307)
        Me.chkingresoinvent.Name = "chkingresoinvent"
        Me.chkingresoinvent.Size = New System.Drawing.Size(160, 17)
        Me.chkingresoinvent.TabIndex = 295
        Me.chkingresoinvent.Text = "Permitir Ingresar a Inventario"
        Me.chkingresoinvent.UseVisualStyleBackColor = True
        Me.chkingresoinvent.Visible = False
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label164)
        Me.TabPage3.Controls.Add(Me.g11)
        Me.TabPage3.Controls.Add(Me.Label68)
        Me.TabPage3.Controls.Add(Me.LinkLabel3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(736, 358)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Documentos"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label164
        '
        Me.Label164.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label164.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label164.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label164.ForeColor = System.Drawing.Color.White
        Me.Label164.Location = New System.Drawing.Point(3, 3)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(730, 18)
        Me.Label164.TabIndex = 316
        Me.Label164.Text = "Configuración de Documentos e Impresiones (Afecta solo a este equipo)"
        '
        'g11
        '
        Me.g11.Controls.Add(Me.TabPage11)
        Me.g11.Controls.Add(Me.TabPage12)
        Me.g11.Controls.Add(Me.TabPage13)
        Me.g11.Enabled = False
        Me.g11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.g11.Location = New System.Drawing.Point(3, 26)
        Me.g11.Name = "g11"
        Me.g11.SelectedIndex = 0
        Me.g11.Size = New System.Drawing.Size(738, 305)
        Me.g11.TabIndex = 304
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.Button17)
        Me.TabPage11.Controls.Add(Me.Button12)
        Me.TabPage11.Controls.Add(Me.Label156)
        Me.TabPage11.Controls.Add(Me.chkotros)
        Me.TabPage11.Controls.Add(Me.cmbremotafact)
        Me.TabPage11.Controls.Add(Me.Label157)
        Me.TabPage11.Controls.Add(Me.Label155)
        Me.TabPage11.Controls.Add(Me.txtimpreRemota)
        Me.TabPage11.Controls.Add(Me.Button7)
        Me.TabPage11.Controls.Add(Me.Label154)
        Me.TabPage11.Controls.Add(Me.Button6)
        Me.TabPage11.Controls.Add(Me.Label28)
        Me.TabPage11.Controls.Add(Me.nucopiafact)
        Me.TabPage11.Controls.Add(Me.txtimpresorafact)
        Me.TabPage11.Controls.Add(Me.Label27)
        Me.TabPage11.Controls.Add(Me.cmfacturaaqui)
        Me.TabPage11.Controls.Add(Me.Label6)
        Me.TabPage11.Controls.Add(Me.chkexigectrl)
        Me.TabPage11.Location = New System.Drawing.Point(4, 24)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage11.Size = New System.Drawing.Size(730, 277)
        Me.TabPage11.TabIndex = 0
        Me.TabPage11.Text = "Facturación"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Enabled = False
        Me.Button17.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button17.Location = New System.Drawing.Point(453, 193)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(40, 27)
        Me.Button17.TabIndex = 372
        Me.Button17.Text = "..."
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.Location = New System.Drawing.Point(453, 223)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(40, 27)
        Me.Button12.TabIndex = 11
        Me.Button12.Text = "..."
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Label156
        '
        Me.Label156.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label156.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label156.Location = New System.Drawing.Point(16, 224)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(111, 26)
        Me.Label156.TabIndex = 371
        Me.Label156.Text = "Impresora"
        Me.Label156.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkotros
        '
        Me.chkotros.AutoSize = True
        Me.chkotros.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkotros.Location = New System.Drawing.Point(330, 167)
        Me.chkotros.Name = "chkotros"
        Me.chkotros.Size = New System.Drawing.Size(123, 21)
        Me.chkotros.TabIndex = 282
        Me.chkotros.Text = "Activar Función"
        Me.chkotros.UseVisualStyleBackColor = True
        '
        'cmbremotafact
        '
        Me.cmbremotafact.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

End Class
