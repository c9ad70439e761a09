Partial Class empleados
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(empleados))
        Me.tx2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tx2.Location = New System.Drawing.Point(24, 70)
        Me.tx2.Name = "tx2"
        Me.tx2.Size = New System.Drawing.Size(179, 25)
        Me.tx2.TabIndex = 9
        Me.tx2.Text = "Paro Forzoso"
        Me.txa1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txa1.Location = New System.Drawing.Point(314, 45)
        Me.txa1.Name = "txa1"
        Me.txa1.Size = New System.Drawing.Size(87, 25)
        Me.txa1.TabIndex = 7
        Me.txa1.Text = "0"
        Me.txa1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(215, 14)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(99, 30)
        Me.Label24.TabIndex = 6
        Me.Label24.Text = "Porcentaje Aplic. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Empleado"
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(21, 26)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(72, 15)
        Me.Label23.TabIndex = 5
        Me.Label23.Text = "Descripción:"
        Me.txp1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txp1.Location = New System.Drawing.Point(216, 44)
        Me.txp1.Name = "txp1"
        Me.txp1.Size = New System.Drawing.Size(89, 25)
        Me.txp1.TabIndex = 4
        Me.txp1.Text = "0"
        Me.txp1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tx1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tx1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tx1.Location = New System.Drawing.Point(24, 44)
        Me.tx1.Name = "tx1"
        Me.tx1.Size = New System.Drawing.Size(179, 25)
        Me.tx1.TabIndex = 3
        Me.tx1.Text = "Seguro Social"
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(311, 16)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(99, 30)
        Me.Label25.TabIndex = 8
        Me.Label25.Text = "Porcentaje Aplic. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Patrono"
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator11, Me.tlmodifperfil, Me.ToolStripSeparator6, Me.tlnew, Me.tledit, Me.tlkill, Me.ToolStripSeparator2, Me.cmdcancelo, Me.cmdsavelo, Me.ToolStripSeparator7, Me.ToolStripLabel1, Me.lbltotalsueldosre})
        Me.ToolStrip2.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(770, 39)
        Me.ToolStrip2.TabIndex = 24
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 39)
        '
        'tlmodifperfil
        '
        Me.tlmodifperfil.Image = My.Resources.Resources.style_edit
        Me.tlmodifperfil.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlmodifperfil.Name = "tlmodifperfil"
        Me.tlmodifperfil.Size = New System.Drawing.Size(135, 36)
        Me.tlmodifperfil.Text = "Modificar Perfiles"
        Me.tlmodifperfil.ToolTipText = "Modificar los perfiles actuales"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'tlnew
        '
        Me.tlnew.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SueldoToolStripMenuItem})
        Me.tlnew.Enabled = False
        Me.tlnew.Image = My.Resources.Resources.page_white
        Me.tlnew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlnew.Name = "tlnew"
        Me.tlnew.Size = New System.Drawing.Size(45, 36)
        Me.tlnew.ToolTipText = "Nuevo"
        '
        'SueldoToolStripMenuItem
        '
        Me.SueldoToolStripMenuItem.Name = "SueldoToolStripMenuItem"
        Me.SueldoToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.SueldoToolStripMenuItem.Text = "Nuevo Sueldo"
        '
        'tledit
        '
        Me.tledit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.tledit.Enabled = False
        Me.tledit.Image = My.Resources.Resources.style_edit
        Me.tledit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tledit.Name = "tledit"
        Me.tledit.Size = New System.Drawing.Size(45, 36)
        Me.tledit.ToolTipText = "Editar"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(143, 22)
        Me.ToolStripMenuItem1.Text = "Editar Sueldo"
        '
        'tlkill
        '
        Me.tlkill.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EliminarSueldoToolStripMenuItem})
        Me.tlkill.Enabled = False
        Me.tlkill.Image = My.Resources.Resources.cross
        Me.tlkill.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlkill.Name = "tlkill"
        Me.tlkill.Size = New System.Drawing.Size(45, 36)
        Me.tlkill.ToolTipText = "Eliminar"
        '
        'EliminarSueldoToolStripMenuItem
        '
        Me.EliminarSueldoToolStripMenuItem.Name = "EliminarSueldoToolStripMenuItem"
        Me.EliminarSueldoToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.EliminarSueldoToolStripMenuItem.Text = "Eliminar Sueldo"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'cmdcancelo
        '
        Me.cmdcancelo.Enabled = False
        Me.cmdcancelo.Image = My.Resources.Resources.diskcancel
        Me.cmdcancelo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdcancelo.Name = "cmdcancelo"
        Me.cmdcancelo.Size = New System.Drawing.Size(89, 36)
        Me.cmdcancelo.Text = "Cancelar"
        Me.cmdcancelo.ToolTipText = "Cancelar Modificaciones"
        '
        'cmdsavelo
        '
        Me.cmdsavelo.Enabled = False
        Me.cmdsavelo.Image = My.Resources.Resources.disk
        Me.cmdsavelo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdsavelo.Name = "cmdsavelo"
        Me.cmdsavelo.Size = New System.Drawing.Size(135, 36)
        Me.cmdsavelo.Text = "Guardar Cambios"
        Me.cmdsavelo.ToolTipText = "Guardar todos los cambios del perfil"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(112, 36)
        Me.ToolStripLabel1.Text = "Sueldos Registrados"
        '
        'lbltotalsueldosre
        '
        Me.lbltotalsueldosre.Name = "lbltotalsueldosre"
        Me.lbltotalsueldosre.Size = New System.Drawing.Size(13, 36)
        Me.lbltotalsueldosre.Text = "0"
        '
        'cm1
        '
        Me.mc1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EliminarRegistroDeNominaToolStripMenuItem})
        Me.mc1.Name = "cm1"
        Me.mc1.Size = New System.Drawing.Size(226, 26)
        '
        'EliminarRegistroDeNominaToolStripMenuItem
        '
        Me.EliminarRegistroDeNominaToolStripMenuItem.Name = "EliminarRegistroDeNominaToolStripMenuItem"
        Me.EliminarRegistroDeNominaToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.EliminarRegistroDeNominaToolStripMenuItem.Text = "Eliminar Registro de Nomina"
        '
        'empleados
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 511)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "empleados"
        Me.Text = "Nomina de Empleados"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabC3.ResumeLayout(False)
        Me.TabPage10.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage11.ResumeLayout(False)
        Me.tlrecibosmain.ResumeLayout(False)
        Me.PnlHead.ResumeLayout(False)
        Me.PnlHead.PerformLayout()
        Me.pnlrecibo.ResumeLayout(False)
        Me.pnlrecibo.PerformLayout()
        CType(Me.ndiasbonoB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nhorasextrasf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ndiasadic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nhorasfaltadas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ndiasfaltados, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nhorasextrasad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nhorasbonoA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ndiasferi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ndiasbonoA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage12.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.dbhis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.dbnomina, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.tlg1.ResumeLayout(False)
        CType(Me.dbsueldoslist, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpsueldo.ResumeLayout(False)
        Me.gpsueldo.PerformLayout()
        CType(Me.nhorasxdia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ndiasxsemana, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage9.ResumeLayout(False)
        Me.gp2.ResumeLayout(False)
        Me.gp2.PerformLayout()
        CType(Me.numax3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numax2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numax1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.mc1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
