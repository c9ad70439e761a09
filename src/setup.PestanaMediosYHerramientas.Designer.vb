Partial Class setup
    Inherits System.Windows.Forms.Form

    'NOTE: La siguiente declaración de procedimiento es necesaria para el Diseñador de Windows Forms.
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(setup))
        Label169.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label169.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Label169.Location = New System.Drawing.Point(202, 196)
        Label169.Name = "Label169"
        Label169.Size = New System.Drawing.Size(214, 19)
        Label169.TabIndex = 398
        Label169.Text = "Afecta la cuenta: Otras Monedas"
        Label169.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Label169.Visible = False
        Label170.AutoSize = True
        Label170.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label170.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Label170.Location = New System.Drawing.Point(416, 30)
        Label170.Name = "Label170"
        Label170.Size = New System.Drawing.Size(193, 17)
        Label170.TabIndex = 352
        Label170.Text = "Medios de Pagos - Permitidos"
        Label171.AutoSize = True
        Label171.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label171.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Label171.Location = New System.Drawing.Point(19, 30)
        Label171.Name = "Label171"
        Label171.Size = New System.Drawing.Size(193, 17)
        Label171.TabIndex = 351
        Label171.Text = "Medios de Cobro - Permitidos"
        chpc12.AutoSize = True
        chpc12.Enabled = False
        chpc12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chpc12.Location = New System.Drawing.Point(428, 195)
        chpc12.Name = "chpc12"
        chpc12.Size = New System.Drawing.Size(170, 19)
        chpc12.TabIndex = 350
        chpc12.Text = "Especiales (Otras Monedas)"
        chpc12.UseVisualStyleBackColor = True
        chpc11.AutoSize = True
        chpc11.Enabled = False
        chpc11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chpc11.Location = New System.Drawing.Point(428, 237)
        chpc11.Name = "chpc11"
        chpc11.Size = New System.Drawing.Size(104, 19)
        chpc11.TabIndex = 349
        chpc11.Text = "Retención ISLR"
        chpc11.UseVisualStyleBackColor = True
        chpc10.AutoSize = True
        chpc10.Enabled = False
        chpc10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chpc10.Location = New System.Drawing.Point(428, 216)
        chpc10.Name = "chpc10"
        chpc10.Size = New System.Drawing.Size(100, 19)
        chpc10.TabIndex = 348
        chpc10.Text = "Retención IVA"
        chpc10.UseVisualStyleBackColor = True
        chpc9.AutoSize = True
        chpc9.Enabled = False
        chpc9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chpc9.ForeColor = System.Drawing.Color.DimGray
        chpc9.Location = New System.Drawing.Point(428, 174)
        chpc9.Name = "chpc9"
        chpc9.Size = New System.Drawing.Size(90, 19)
        chpc9.TabIndex = 347
        chpc9.Text = "Otros Pagos"
        chpc9.UseVisualStyleBackColor = True
        chpc8.AutoSize = True
        chpc8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        chpc8.Enabled = False
        chpc8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chpc8.Location = New System.Drawing.Point(428, 90)
        chpc8.Name = "chpc8"
        chpc8.Size = New System.Drawing.Size(72, 19)
        chpc8.TabIndex = 346
        chpc8.Text = "Cheques"
        chpc8.UseVisualStyleBackColor = False
        chpc7.AutoSize = True
        chpc7.Enabled = False
        chpc7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chpc7.ForeColor = System.Drawing.Color.DimGray
        chpc7.Location = New System.Drawing.Point(428, 153)
        chpc7.Name = "chpc7"
        chpc7.Size = New System.Drawing.Size(96, 19)
        chpc7.TabIndex = 345
        chpc7.Text = "Saldo a Favor"
        chpc7.UseVisualStyleBackColor = True
        chpc6.AutoSize = True
        chpc6.Enabled = False
        chpc6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chpc6.Location = New System.Drawing.Point(643, 330)
        chpc6.Name = "chpc6"
        chpc6.Size = New System.Drawing.Size(63, 19)
        chpc6.TabIndex = 344
        chpc6.Text = "Tickets"
        chpc6.UseVisualStyleBackColor = True
        chpc6.Visible = False
        chpc5.AutoSize = True
        chpc5.Enabled = False
        chpc5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chpc5.Location = New System.Drawing.Point(643, 309)
        chpc5.Name = "chpc5"
        chpc5.Size = New System.Drawing.Size(118, 19)
        chpc5.TabIndex = 343
        chpc5.Text = "American Express"
        chpc5.UseVisualStyleBackColor = True
        chpc5.Visible = False
        chpc4.AutoSize = True
        chpc4.Enabled = False
        chpc4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chpc4.Location = New System.Drawing.Point(643, 288)
        chpc4.Name = "chpc4"
        chpc4.Size = New System.Drawing.Size(90, 19)
        chpc4.TabIndex = 342
        chpc4.Text = "Master Card"
        chpc4.UseVisualStyleBackColor = True
        chpc4.Visible = False
        chpc3.AutoSize = True
        chpc3.Enabled = False
        chpc3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chpc3.Location = New System.Drawing.Point(428, 132)
        chpc3.Name = "chpc3"
        chpc3.Size = New System.Drawing.Size(125, 19)
        chpc3.TabIndex = 341
        chpc3.Text = "Tarjetas de Crédito"
        chpc3.UseVisualStyleBackColor = True
        chpc2.AutoSize = True
        chpc2.Enabled = False
        chpc2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chpc2.Location = New System.Drawing.Point(428, 111)
        chpc2.Name = "chpc2"
        chpc2.Size = New System.Drawing.Size(121, 19)
        chpc2.TabIndex = 340
        chpc2.Text = "Tarjetas de Débito"
        chpc2.UseVisualStyleBackColor = False
        chpc1.AutoSize = True
        chpc1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        chpc1.Enabled = False
        chpc1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chpc1.Location = New System.Drawing.Point(428, 69)
        chpc1.Name = "chpc1"
        chpc1.Size = New System.Drawing.Size(68, 19)
        chpc1.TabIndex = 339
        chpc1.Text = "Efectivo"
        chpc1.UseVisualStyleBackColor = False
        chp12.AutoSize = True
        chp12.Enabled = False
        chp12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chp12.Location = New System.Drawing.Point(30, 195)
        chp12.Name = "chp12"
        chp12.Size = New System.Drawing.Size(170, 19)
        chp12.TabIndex = 338
        chp12.Text = "Especiales (Otras Monedas)"
        chp12.UseVisualStyleBackColor = True
        chp11.AutoSize = True
        chp11.Enabled = False
        chp11.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chp11.Location = New System.Drawing.Point(30, 237)
        chp11.Name = "chp11"
        chp11.Size = New System.Drawing.Size(104, 19)
        chp11.TabIndex = 337
        chp11.Text = "Retención ISLR"
        chp11.UseVisualStyleBackColor = True
        chp10.AutoSize = True
        chp10.Enabled = False
        chp10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chp10.Location = New System.Drawing.Point(30, 216)
        chp10.Name = "chp10"
        chp10.Size = New System.Drawing.Size(100, 19)
        chp10.TabIndex = 336
        chp10.Text = "Retención IVA"
        chp10.UseVisualStyleBackColor = True
        chp9.AutoSize = True
        chp9.Enabled = False
        chp9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chp9.ForeColor = System.Drawing.Color.DimGray
        chp9.Location = New System.Drawing.Point(30, 174)
        chp9.Name = "chp9"
        chp9.Size = New System.Drawing.Size(90, 19)
        chp9.TabIndex = 335
        chp9.Text = "Otros Pagos"
        chp9.UseVisualStyleBackColor = True
        chp8.AutoSize = True
        chp8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        chp8.Enabled = False
        chp8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chp8.Location = New System.Drawing.Point(30, 90)
        chp8.Name = "chp8"
        chp8.Size = New System.Drawing.Size(72, 19)
        chp8.TabIndex = 334
        chp8.Text = "Cheques"
        chp8.UseVisualStyleBackColor = False
        chp7.AutoSize = True
        chp7.Enabled = False
        chp7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chp7.ForeColor = System.Drawing.Color.DimGray
        chp7.Location = New System.Drawing.Point(30, 153)
        chp7.Name = "chp7"
        chp7.Size = New System.Drawing.Size(96, 19)
        chp7.TabIndex = 333
        chp7.Text = "Saldo a Favor"
        chp7.UseVisualStyleBackColor = True
        chp6.AutoSize = True
        chp6.Enabled = False
        chp6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chp6.Location = New System.Drawing.Point(433, 355)
        chp6.Name = "chp6"
        chp6.Size = New System.Drawing.Size(63, 19)
        chp6.TabIndex = 332
        chp6.Text = "Tickets"
        chp6.UseVisualStyleBackColor = True
        chp6.Visible = False
        chp5.AutoSize = True
        chp5.Enabled = False
        chp5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chp5.Location = New System.Drawing.Point(422, 326)
        chp5.Name = "chp5"
        chp5.Size = New System.Drawing.Size(118, 19)
        chp5.TabIndex = 331
        chp5.Text = "American Express"
        chp5.UseVisualStyleBackColor = True
        chp5.Visible = False
        chkretiroefectivo.AutoSize = True
        chkretiroefectivo.Enabled = False
        chkretiroefectivo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chkretiroefectivo.Location = New System.Drawing.Point(30, 268)
        chkretiroefectivo.Name = "chkretiroefectivo"
        chkretiroefectivo.Size = New System.Drawing.Size(336, 19)
        chkretiroefectivo.TabIndex = 330
        chkretiroefectivo.Text = "Permitir Retiro de Efectivo en cobros con tarjetas de Débito"
        chkretiroefectivo.UseVisualStyleBackColor = True
        chp3.AutoSize = True
        chp3.Enabled = False
        chp3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chp3.Location = New System.Drawing.Point(30, 132)
        chp3.Name = "chp3"
        chp3.Size = New System.Drawing.Size(125, 19)
        chp3.TabIndex = 329
        chp3.Text = "Tarjetas de Crédito"
        chp3.UseVisualStyleBackColor = True
        chp2.AutoSize = True
        chp2.Enabled = False
        chp2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chp2.Location = New System.Drawing.Point(30, 111)
        chp2.Name = "chp2"
        chp2.Size = New System.Drawing.Size(121, 19)
        chp2.TabIndex = 328
        chp2.Text = "Tarjetas de Débito"
        chp2.UseVisualStyleBackColor = True
        Label172.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label172.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Label172.Location = New System.Drawing.Point(416, 47)
        Label172.Name = "Label172"
        Label172.Size = New System.Drawing.Size(282, 23)
        Label172.TabIndex = 327
        Label172.Text = "Emitidos a Clientes, Distribuidores, Empleados, Etc."
        lblpdatal.BackColor = System.Drawing.Color.Maroon
        lblpdatal.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblpdatal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        lblpdatal.Location = New System.Drawing.Point(618, 30)
        lblpdatal.Name = "lblpdatal"
        lblpdatal.Size = New System.Drawing.Size(30, 22)
        lblpdatal.TabIndex = 326
        lblpdatal.Visible = False
        chp1.AutoSize = True
        chp1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        chp1.Enabled = False
        chp1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        chp1.Location = New System.Drawing.Point(30, 69)
        chp1.Name = "chp1"
        chp1.Size = New System.Drawing.Size(68, 19)
        chp1.TabIndex = 323
        chp1.Text = "Efectivo"
        chp1.UseVisualStyleBackColor = False
        lblcodatal.BackColor = System.Drawing.Color.Maroon
        lblcodatal.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblcodatal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        lblcodatal.Location = New System.Drawing.Point(222, 30)
        lblcodatal.Name = "lblcodatal"
        lblcodatal.Size = New System.Drawing.Size(34, 19)
        lblcodatal.TabIndex = 324
        lblcodatal.Visible = False
        Label173.BackColor = System.Drawing.Color.DarkOliveGreen
        Label173.Dock = System.Windows.Forms.DockStyle.Top
        Label173.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Label173.ForeColor = System.Drawing.Color.White
        Label173.Location = New System.Drawing.Point(3, 3)
        Label173.Name = "Label173"
        Label173.Size = New System.Drawing.Size(730, 20)
        Label173.TabIndex = 313
        Label173.Text = "Medios de Pagos y Cobros Permitidos (Afecta solo este Equipo)"
        Label174.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label174.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Label174.Location = New System.Drawing.Point(27, 49)
        Label174.Name = "Label174"
        Label174.Size = New System.Drawing.Size(368, 17)
        Label174.TabIndex = 325
        Label174.Text = "Recibidos del cliente."
        ToolStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {tlmodif, ToolStripSeparator11, ToolStripButton1, ToolStripSeparator5, tlsave, ToolStripSeparator2, tlexit})
        ToolStrip1.Location = New System.Drawing.Point(0, 0)
        ToolStrip1.Name = "ToolStrip1"
        ToolStrip1.Size = New System.Drawing.Size(764, 34)
        ToolStrip1.TabIndex = 51
        ToolStrip1.Text = "ToolStrip1"
        tlmodif.Image = My.Resources.Resources.style_edit
        tlmodif.ImageTransparentColor = System.Drawing.Color.Magenta
        tlmodif.Name = "tlmodif"
        tlmodif.Size = New System.Drawing.Size(135, 31)
        tlmodif.Text = "Modificar Valores"
        tlmodif.ToolTipText = "Modificar Valores"
        ToolStripSeparator11.Name = "ToolStripSeparator11"
        ToolStripSeparator11.Size = New System.Drawing.Size(6, 34)
        ToolStripButton1.Image = My.Resources.Resources.d3xdicon
        ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        ToolStripButton1.Name = "ToolStripButton1"
        ToolStripButton1.Size = New System.Drawing.Size(84, 31)
        ToolStripButton1.Text = "Soporte"
        ToolStripButton1.ToolTipText = "Soporte del Producto"
        ToolStripSeparator5.Name = "ToolStripSeparator5"
        ToolStripSeparator5.Size = New System.Drawing.Size(6, 34)
        tlsave.Enabled = False
        tlsave.Image = My.Resources.Resources.disk
        tlsave.ImageTransparentColor = System.Drawing.Color.Magenta
        tlsave.Name = "tlsave"
        tlsave.Size = New System.Drawing.Size(190, 31)
        tlsave.Text = "Guardar los Cambios  y Salir"
        tlsave.ToolTipText = "Salir y Guardar los Cambios"
        ToolStripSeparator2.Name = "ToolStripSeparator2"
        ToolStripSeparator2.Size = New System.Drawing.Size(6, 34)
        tlexit.Image = My.Resources.Resources.door_out
        tlexit.ImageTransparentColor = System.Drawing.Color.Magenta
        tlexit.Name = "tlexit"
        tlexit.Size = New System.Drawing.Size(65, 31)
        tlexit.Text = "Salir"
        tlexit.ToolTipText = "Salir sin Guardar los cambios"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(764, 456)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(780, 495)
        Me.MinimumSize = New System.Drawing.Size(780, 495)
        Me.Name = "setup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Setup - Configuración"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.nuservicios, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudescuento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pboxlogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.gmesas.ResumeLayout(False)
        Me.gmesas.PerformLayout()
        CType(Me.nualtolineamesas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nucolmesas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gtablasup.ResumeLayout(False)
        Me.gtablasup.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nuanchoespacio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numaxlinetableb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nulinetableb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nucoltableb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gtablaleft.ResumeLayout(False)
        Me.gtablaleft.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numaxlinetable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nulinetable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nucoltable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nubarras, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudelivery, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numesas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPageTax.ResumeLayout(False)
        Me.TabPageTax.PerformLayout()
        CType(Me.Nutotales, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nudecimales, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.TabPage15.ResumeLayout(False)
        Me.TabPage15.PerformLayout()
        Me.GrpBaluno.ResumeLayout(False)
        Me.GrpBaluno.PerformLayout()
        Me.g10.ResumeLayout(False)
        Me.g10.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nhasta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cHasta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ndesde, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cdesde, System.ComponentModel.ISupportInitialize).EndInit()
        Me.G5.ResumeLayout(False)
        Me.G5.PerformLayout()
        Me.G2.ResumeLayout(False)
        Me.G2.PerformLayout()
        Me.G4.ResumeLayout(False)
        Me.G4.PerformLayout()
        Me.G3.ResumeLayout(False)
        Me.G3.PerformLayout()
        Me.G1.ResumeLayout(False)
        Me.G1.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.g11.ResumeLayout(False)
        Me.TabPage11.ResumeLayout(False)
        Me.TabPage11.PerformLayout()
        CType(Me.nucopiafact, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage12.ResumeLayout(False)
        Me.TabPage12.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage13.ResumeLayout(False)
        Me.TabPage13.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage16.ResumeLayout(False)
        Me.TabPage24.ResumeLayout(False)
        Me.TabControl4.ResumeLayout(False)
        Me.TabPage25.ResumeLayout(False)
        Me.TabPage25.PerformLayout()
        Me.TabPage30.ResumeLayout(False)
        Me.TabPage14.ResumeLayout(False)
        Me.TabPage14.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
