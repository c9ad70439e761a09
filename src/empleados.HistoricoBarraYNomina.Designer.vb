Partial Class empleados
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'ndiasbonoA
        '
        Me.ndiasbonoA.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ndiasbonoA.Location = New System.Drawing.Point(206, 146)
        Me.ndiasbonoA.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.ndiasbonoA.Name = "ndiasbonoA"
        Me.ndiasbonoA.Size = New System.Drawing.Size(53, 23)
        Me.ndiasbonoA.TabIndex = 146
        Me.ndiasbonoA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.TableLayoutPanel5)
        Me.TabPage12.Location = New System.Drawing.Point(4, 26)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage12.Size = New System.Drawing.Size(762, 382)
        Me.TabPage12.TabIndex = 2
        Me.TabPage12.Text = "Histórico de Pagos"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.Panel5, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 139.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(756, 376)
        Me.TableLayoutPanel5.TabIndex = 158
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Label9)
        Me.Panel5.Controls.Add(Me.txtacumulamonth)
        Me.Panel5.Controls.Add(Me.Label20)
        Me.Panel5.Controls.Add(Me.Label52)
        Me.Panel5.Controls.Add(Me.txtHorasDescon)
        Me.Panel5.Controls.Add(Me.Label28)
        Me.Panel5.Controls.Add(Me.Label15)
        Me.Panel5.Controls.Add(Me.txtfechapresta)
        Me.Panel5.Controls.Add(Me.txtultimopagoS)
        Me.Panel5.Controls.Add(Me.Label19)
        Me.Panel5.Controls.Add(Me.txtFechaUltpago)
        Me.Panel5.Controls.Add(Me.TXTPERIODITO)
        Me.Panel5.Controls.Add(Me.txtFechaPeriA)
        Me.Panel5.Controls.Add(Me.Label11)
        Me.Panel5.Controls.Add(Me.Label46)
        Me.Panel5.Controls.Add(Me.Label47)
        Me.Panel5.Controls.Add(Me.txtperiodoAntes)
        Me.Panel5.Controls.Add(Me.txtdiasfaltados)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(3, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(750, 133)
        Me.Panel5.TabIndex = 0
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(3, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(150, 25)
        Me.Label9.TabIndex = 141
        Me.Label9.Text = "Ultima fecha de Pago"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtacumulamonth
        '
        Me.txtacumulamonth.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtacumulamonth.Location = New System.Drawing.Point(604, 79)
        Me.txtacumulamonth.MaxLength = 20
        Me.txtacumulamonth.Name = "txtacumulamonth"
        Me.txtacumulamonth.ReadOnly = True
        Me.txtacumulamonth.Size = New System.Drawing.Size(125, 25)
        Me.txtacumulamonth.TabIndex = 157
        Me.txtacumulamonth.Text = "0"
        Me.txtacumulamonth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(3, 104)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(150, 25)
        Me.Label20.TabIndex = 140
        Me.Label20.Text = "Horas descontadas"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(404, 78)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(194, 25)
        Me.Label52.TabIndex = 156
        Me.Label52.Text = "Pago acumulado periodo"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHorasDescon
        '
        Me.txtHorasDescon.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHorasDescon.Location = New System.Drawing.Point(158, 105)
        Me.txtHorasDescon.MaxLength = 20
        Me.txtHorasDescon.Name = "txtHorasDescon"
        Me.txtHorasDescon.ReadOnly = True
        Me.txtHorasDescon.Size = New System.Drawing.Size(125, 25)
        Me.txtHorasDescon.TabIndex = 142
        Me.txtHorasDescon.Text = "0"
        Me.txtHorasDescon.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(3, 52)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(150, 25)
        Me.Label28.TabIndex = 155
        Me.Label28.Text = "Fecha Ultimo Prestamo"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(3, 26)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(150, 25)
        Me.Label15.TabIndex = 144
        Me.Label15.Text = "Total Ultimo Pago"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtfechapresta
        '
        Me.txtfechapresta.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtfechapresta.Location = New System.Drawing.Point(158, 53)
        Me.txtfechapresta.MaxLength = 20
        Me.txtfechapresta.Name = "txtfechapresta"
        Me.txtfechapresta.ReadOnly = True
        Me.txtfechapresta.Size = New System.Drawing.Size(125, 25)
        Me.txtfechapresta.TabIndex = 154
        Me.txtfechapresta.Text = "del hasta"
        Me.txtfechapresta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtultimopagoS
        '
        Me.txtultimopagoS.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtultimopagoS.Location = New System.Drawing.Point(158, 27)
        Me.txtultimopagoS.MaxLength = 20
        Me.txtultimopagoS.Name = "txtultimopagoS"
        Me.txtultimopagoS.ReadOnly = True
        Me.txtultimopagoS.Size = New System.Drawing.Size(125, 25)
        Me.txtultimopagoS.TabIndex = 143
        Me.txtultimopagoS.Text = "0"
        Me.txtultimopagoS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(401, 52)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(197, 25)
        Me.Label19.TabIndex = 153
        Me.Label19.Text = "Numero de Periodo Actual"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtFechaUltpago
        '
        Me.txtFechaUltpago.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFechaUltpago.Location = New System.Drawing.Point(158, 1)
        Me.txtFechaUltpago.MaxLength = 20
        Me.txtFechaUltpago.Name = "txtFechaUltpago"
        Me.txtFechaUltpago.ReadOnly = True
        Me.txtFechaUltpago.Size = New System.Drawing.Size(125, 25)
        Me.txtFechaUltpago.TabIndex = 145
        Me.txtFechaUltpago.Text = "del hasta"
        Me.txtFechaUltpago.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TXTPERIODITO
        '
        Me.TXTPERIODITO.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXTPERIODITO.Location = New System.Drawing.Point(604, 53)
        Me.TXTPERIODITO.MaxLength = 20
        Me.TXTPERIODITO.Name = "TXTPERIODITO"
        Me.TXTPERIODITO.ReadOnly = True
        Me.TXTPERIODITO.Size = New System.Drawing.Size(125, 25)
        Me.TXTPERIODITO.TabIndex = 152
        Me.TXTPERIODITO.Text = "del hasta"
        Me.TXTPERIODITO.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtFechaPeriA
        '
        Me.txtFechaPeriA.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFechaPeriA.Location = New System.Drawing.Point(604, 27)
        Me.txtFechaPeriA.MaxLength = 20
        Me.txtFechaPeriA.Name = "txtFechaPeriA"
        Me.txtFechaPeriA.ReadOnly = True
        Me.txtFechaPeriA.Size = New System.Drawing.Size(125, 25)
        Me.txtFechaPeriA.TabIndex = 146
        Me.txtFechaPeriA.Text = "del hasta"
        Me.txtFechaPeriA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(380, 26)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(218, 25)
        Me.Label11.TabIndex = 151
        Me.Label11.Text = "Fecha de Periodo Anterior"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(341, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(150, 25)
        Me.Label46.TabIndex = 147
        Me.Label46.Text = "Periodo Pagado"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(3, 78)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(150, 25)
        Me.Label47.TabIndex = 150
        Me.Label47.Text = "Dias Faltados"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtperiodoAntes
        '
        Me.txtperiodoAntes.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtperiodoAntes.Location = New System.Drawing.Point(497, 1)
        Me.txtperiodoAntes.MaxLength = 20
        Me.txtperiodoAntes.Name = "txtperiodoAntes"
        Me.txtperiodoAntes.ReadOnly = True
        Me.txtperiodoAntes.Size = New System.Drawing.Size(232, 25)
        Me.txtperiodoAntes.TabIndex = 148
        Me.txtperiodoAntes.Text = "del hasta"
        Me.txtperiodoAntes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtdiasfaltados
        '
        Me.txtdiasfaltados.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdiasfaltados.Location = New System.Drawing.Point(158, 79)
        Me.txtdiasfaltados.MaxLength = 20
        Me.txtdiasfaltados.Name = "txtdiasfaltados"
        Me.txtdiasfaltados.ReadOnly = True
        Me.txtdiasfaltados.Size = New System.Drawing.Size(125, 25)
        Me.txtdiasfaltados.TabIndex = 149
        Me.txtdiasfaltados.Text = "0"
        Me.txtdiasfaltados.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.dbhis, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 142)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.55411!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 87.44588!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(750, 231)
        Me.TableLayoutPanel2.TabIndex = 10
        '
        'dbhis
        '
        Me.dbhis.AllowUserToAddRows = False
        Me.dbhis.AllowUserToDeleteRows = False
        Me.dbhis.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dbhis.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbhis.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.dbhis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbhis.Location = New System.Drawing.Point(3, 31)
        Me.dbhis.MultiSelect = False
        Me.dbhis.Name = "dbhis"
        Me.dbhis.ReadOnly = True
        Me.dbhis.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbhis.Size = New System.Drawing.Size(744, 197)
        Me.dbhis.TabIndex = 9
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "ID"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lbltdeduc)
        Me.Panel1.Controls.Add(Me.lbltcargos)
        Me.Panel1.Controls.Add(Me.Label48)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(744, 22)
        Me.Panel1.TabIndex = 10
        '
        'lbltdeduc
        '
        Me.lbltdeduc.BackColor = System.Drawing.Color.Transparent
        Me.lbltdeduc.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltdeduc.Location = New System.Drawing.Point(476, 0)
        Me.lbltdeduc.Name = "lbltdeduc"
        Me.lbltdeduc.Size = New System.Drawing.Size(93, 25)
        Me.lbltdeduc.TabIndex = 142
        Me.lbltdeduc.Text = "xx"
        Me.lbltdeduc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltdeduc.Visible = False
        '
        'lbltcargos
        '
        Me.lbltcargos.BackColor = System.Drawing.Color.Transparent
        Me.lbltcargos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltcargos.Location = New System.Drawing.Point(377, 0)
        Me.lbltcargos.Name = "lbltcargos"
        Me.lbltcargos.Size = New System.Drawing.Size(93, 25)
        Me.lbltcargos.TabIndex = 141
        Me.lbltcargos.Text = "xx"
        Me.lbltcargos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltcargos.Visible = False
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.ForeColor = System.Drawing.Color.Green
        Me.Label48.Location = New System.Drawing.Point(12, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(296, 17)
        Me.Label48.TabIndex = 2
        Me.Label48.Text = "Pulse doble click sobre el recibo para visualizarlo"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlnuevoemp, Me.tleditemp, Me.tlkillemp, Me.ToolStripSeparator5, Me.tlcancel, Me.tlsalvar, Me.ToolStripSeparator3, Me.tlDeuda, Me.tlabonar, Me.ToolStripSeparator1, Me.tlPrepararpagos, Me.ToolStripButton4, Me.ToolStripSeparator4, Me.lblestado})
        Me.ToolStrip1.Location = New System.Drawing.Point(3, 3)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(770, 39)
        Me.ToolStrip1.TabIndex = 91
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tlnuevoemp
        '
        Me.tlnuevoemp.Image = My.Resources.Resources.page_white
        Me.tlnuevoemp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlnuevoemp.Name = "tlnuevoemp"
        Me.tlnuevoemp.Size = New System.Drawing.Size(36, 36)
        Me.tlnuevoemp.ToolTipText = "Nuevo Empleado"
        '
        'tleditemp
        '
        Me.tleditemp.Enabled = False
        Me.tleditemp.Image = My.Resources.Resources.style_edit
        Me.tleditemp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tleditemp.Name = "tleditemp"
        Me.tleditemp.Size = New System.Drawing.Size(36, 36)
        Me.tleditemp.ToolTipText = "Modificar Empleado"
        '
        'tlkillemp
        '
        Me.tlkillemp.Enabled = False
        Me.tlkillemp.Image = My.Resources.Resources.cross
        Me.tlkillemp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlkillemp.Name = "tlkillemp"
        Me.tlkillemp.Size = New System.Drawing.Size(36, 36)
        Me.tlkillemp.ToolTipText = "Eliminar Empleado"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'tlcancel
        '
        Me.tlcancel.Enabled = False
        Me.tlcancel.Image = My.Resources.Resources.diskcancel
        Me.tlcancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlcancel.Name = "tlcancel"
        Me.tlcancel.Size = New System.Drawing.Size(94, 36)
        Me.tlcancel.Text = "Cancelar"
        Me.tlcancel.ToolTipText = "Cancelar Opción"
        '
        'tlsalvar
        '
        Me.tlsalvar.Enabled = False
        Me.tlsalvar.Image = My.Resources.Resources.disk
        Me.tlsalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsalvar.Name = "tlsalvar"
        Me.tlsalvar.Size = New System.Drawing.Size(92, 36)
        Me.tlsalvar.Text = "Guardar"
        Me.tlsalvar.ToolTipText = "Almacenar Empleado"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'tlDeuda
        '
        Me.tlDeuda.Enabled = False
        Me.tlDeuda.Image = My.Resources.Resources.coins_add
        Me.tlDeuda.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlDeuda.Name = "tlDeuda"
        Me.tlDeuda.Size = New System.Drawing.Size(36, 36)
        Me.tlDeuda.ToolTipText = "Crea o aumenta la deuda mediante Prestamos o Vale a Empleado"
        '
        'tlabonar
        '
        Me.tlabonar.Enabled = False
        Me.tlabonar.Image = My.Resources.Resources.coins_delete
        Me.tlabonar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlabonar.Name = "tlabonar"
        Me.tlabonar.Size = New System.Drawing.Size(36, 36)
        Me.tlabonar.ToolTipText = "Disminuye deuda mediante Abonos"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'tlPrepararpagos
        '
        Me.tlPrepararpagos.Enabled = False
        Me.tlPrepararpagos.Image = My.Resources.Resources.accept
        Me.tlPrepararpagos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlPrepararpagos.Name = "tlPrepararpagos"
        Me.tlPrepararpagos.Size = New System.Drawing.Size(129, 36)
        Me.tlPrepararpagos.Text = "Preparar Pago"
        Me.tlPrepararpagos.ToolTipText = "Prepara el pago del Periodo"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = My.Resources.Resources.help_here
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(36, 36)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'lblestado
        '
        Me.lblestado.ForeColor = System.Drawing.Color.Red
        Me.lblestado.Name = "lblestado"
        Me.lblestado.Size = New System.Drawing.Size(58, 36)
        Me.lblestado.Text = "Ninguno"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPage5.Location = New System.Drawing.Point(4, 26)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(776, 457)
        Me.TabPage5.TabIndex = 3
        Me.TabPage5.Text = "Nomina Total"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel4, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.dbnomina, 0, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 82.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 79.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(770, 451)
        Me.TableLayoutPanel3.TabIndex = 10
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 11
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.090909!))
        Me.TableLayoutPanel4.Controls.Add(Me.lblpb11, 10, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.lblpb10, 9, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.lblb11, 10, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lblpb9, 8, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.lblp11, 10, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblb10, 9, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lbla11, 10, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblp10, 9, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblpb8, 7, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.lbla10, 9, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblpb7, 6, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.lblpb6, 5, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.lblpb5, 4, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.lblpb4, 3, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.lblpb3, 2, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.lblpb2, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.lblpb1, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.lblp9, 8, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblp8, 7, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblp7, 6, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblp6, 5, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblp5, 4, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblp4, 3, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblp3, 2, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lblp2, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lbla9, 8, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lbla8, 7, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lbla7, 6, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lbla6, 5, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lbla5, 4, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lbla4, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lbla3, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lbla2, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lbla1, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblb1, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lblb2, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lblb3, 2, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lblb4, 3, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lblb5, 4, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lblb6, 5, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lblb7, 6, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lblb8, 7, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lblb9, 8, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lblp1, 0, 1)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 375)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 4
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(764, 73)
        Me.TableLayoutPanel4.TabIndex = 50
        '
        'lblpb11
        '
        Me.lblpb11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblpb11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpb11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpb11.Location = New System.Drawing.Point(693, 54)
        Me.lblpb11.Name = "lblpb11"
        Me.lblpb11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblpb11.Size = New System.Drawing.Size(68, 19)
        Me.lblpb11.TabIndex = 58
        Me.lblpb11.Text = "0"
        Me.lblpb11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpb10
        '
        Me.lblpb10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblpb10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpb10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpb10.Location = New System.Drawing.Point(624, 54)
        Me.lblpb10.Name = "lblpb10"
        Me.lblpb10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblpb10.Size = New System.Drawing.Size(63, 19)
        Me.lblpb10.TabIndex = 54
        Me.lblpb10.Text = "0"
        Me.lblpb10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblb11
        '
        Me.lblb11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblb11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblb11.Location = New System.Drawing.Point(693, 36)
        Me.lblb11.Name = "lblb11"
        Me.lblb11.Size = New System.Drawing.Size(68, 18)
        Me.lblb11.TabIndex = 56
        Me.lblb11.Text = "Label18"
        Me.lblb11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpb9
        '
        Me.lblpb9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblpb9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpb9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpb9.Location = New System.Drawing.Point(555, 54)
        Me.lblpb9.Name = "lblpb9"
        Me.lblpb9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblpb9.Size = New System.Drawing.Size(63, 19)
        Me.lblpb9.TabIndex = 35
        Me.lblpb9.Text = "0"
        Me.lblpb9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp11
        '
        Me.lblp11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblp11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp11.Location = New System.Drawing.Point(693, 18)
        Me.lblp11.Name = "lblp11"
        Me.lblp11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp11.Size = New System.Drawing.Size(68, 18)
        Me.lblp11.TabIndex = 57
        Me.lblp11.Text = "0"
        Me.lblp11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblb10
        '
        Me.lblb10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblb10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblb10.Location = New System.Drawing.Point(624, 36)
        Me.lblb10.Name = "lblb10"
        Me.lblb10.Size = New System.Drawing.Size(63, 18)
        Me.lblb10.TabIndex = 52
        Me.lblb10.Text = "Label18"
        Me.lblb10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbla11
        '
        Me.lbla11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbla11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbla11.Location = New System.Drawing.Point(693, 0)
        Me.lbla11.Name = "lbla11"
        Me.lbla11.Size = New System.Drawing.Size(68, 18)
        Me.lbla11.TabIndex = 55
        Me.lbla11.Text = "Label9"
        Me.lbla11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp10
        '
        Me.lblp10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblp10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp10.Location = New System.Drawing.Point(624, 18)
        Me.lblp10.Name = "lblp10"
        Me.lblp10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp10.Size = New System.Drawing.Size(63, 18)
        Me.lblp10.TabIndex = 53
        Me.lblp10.Text = "0"
        Me.lblp10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpb8
        '
        Me.lblpb8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblpb8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpb8.Location = New System.Drawing.Point(486, 54)
        Me.lblpb8.Name = "lblpb8"
        Me.lblpb8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblpb8.Size = New System.Drawing.Size(63, 19)
        Me.lblpb8.TabIndex = 34
        Me.lblpb8.Text = "0"
        Me.lblpb8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbla10
        '
        Me.lbla10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbla10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbla10.Location = New System.Drawing.Point(624, 0)
        Me.lbla10.Name = "lbla10"
        Me.lbla10.Size = New System.Drawing.Size(63, 18)
        Me.lbla10.TabIndex = 51
        Me.lbla10.Text = "Label9"
        Me.lbla10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpb7
        '
        Me.lblpb7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblpb7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpb7.Location = New System.Drawing.Point(417, 54)
        Me.lblpb7.Name = "lblpb7"
        Me.lblpb7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblpb7.Size = New System.Drawing.Size(63, 19)
        Me.lblpb7.TabIndex = 33
        Me.lblpb7.Text = "0"
        Me.lblpb7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpb6
        '
        Me.lblpb6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblpb6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpb6.Location = New System.Drawing.Point(348, 54)
        Me.lblpb6.Name = "lblpb6"
        Me.lblpb6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblpb6.Size = New System.Drawing.Size(63, 19)
        Me.lblpb6.TabIndex = 32
        Me.lblpb6.Text = "0"
        Me.lblpb6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpb5
        '
        Me.lblpb5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblpb5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpb5.Location = New System.Drawing.Point(279, 54)
        Me.lblpb5.Name = "lblpb5"
        Me.lblpb5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblpb5.Size = New System.Drawing.Size(63, 19)
        Me.lblpb5.TabIndex = 31
        Me.lblpb5.Text = "0"
        Me.lblpb5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpb4
        '
        Me.lblpb4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblpb4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpb4.Location = New System.Drawing.Point(210, 54)
        Me.lblpb4.Name = "lblpb4"
        Me.lblpb4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblpb4.Size = New System.Drawing.Size(63, 19)
        Me.lblpb4.TabIndex = 30
        Me.lblpb4.Text = "0"
        Me.lblpb4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpb3
        '
        Me.lblpb3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblpb3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpb3.Location = New System.Drawing.Point(141, 54)
        Me.lblpb3.Name = "lblpb3"
        Me.lblpb3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblpb3.Size = New System.Drawing.Size(63, 19)
        Me.lblpb3.TabIndex = 29
        Me.lblpb3.Text = "0"
        Me.lblpb3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpb2
        '
        Me.lblpb2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblpb2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpb2.Location = New System.Drawing.Point(72, 54)
        Me.lblpb2.Name = "lblpb2"
        Me.lblpb2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblpb2.Size = New System.Drawing.Size(63, 19)
        Me.lblpb2.TabIndex = 28
        Me.lblpb2.Text = "0"
        Me.lblpb2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpb1
        '
        Me.lblpb1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblpb1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblpb1.Location = New System.Drawing.Point(3, 54)
        Me.lblpb1.Name = "lblpb1"
        Me.lblpb1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblpb1.Size = New System.Drawing.Size(63, 19)
        Me.lblpb1.TabIndex = 27
        Me.lblpb1.Text = "0"
        Me.lblpb1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp9
        '
        Me.lblp9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblp9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp9.Location = New System.Drawing.Point(555, 18)
        Me.lblp9.Name = "lblp9"
        Me.lblp9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp9.Size = New System.Drawing.Size(63, 18)
        Me.lblp9.TabIndex = 26
        Me.lblp9.Text = "0"
        Me.lblp9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp8
        '
        Me.lblp8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblp8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp8.Location = New System.Drawing.Point(486, 18)
        Me.lblp8.Name = "lblp8"
        Me.lblp8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp8.Size = New System.Drawing.Size(63, 18)
        Me.lblp8.TabIndex = 25
        Me.lblp8.Text = "0"
        Me.lblp8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp7
        '
        Me.lblp7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblp7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp7.Location = New System.Drawing.Point(417, 18)
        Me.lblp7.Name = "lblp7"
        Me.lblp7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp7.Size = New System.Drawing.Size(63, 18)
        Me.lblp7.TabIndex = 24
        Me.lblp7.Text = "0"
        Me.lblp7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp6
        '
        Me.lblp6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblp6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp6.Location = New System.Drawing.Point(348, 18)
        Me.lblp6.Name = "lblp6"
        Me.lblp6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp6.Size = New System.Drawing.Size(63, 18)
        Me.lblp6.TabIndex = 23
        Me.lblp6.Text = "0"
        Me.lblp6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp5
        '
        Me.lblp5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblp5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp5.Location = New System.Drawing.Point(279, 18)
        Me.lblp5.Name = "lblp5"
        Me.lblp5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp5.Size = New System.Drawing.Size(63, 18)
        Me.lblp5.TabIndex = 22
        Me.lblp5.Text = "0"
        Me.lblp5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp4
        '
        Me.lblp4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblp4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp4.Location = New System.Drawing.Point(210, 18)
        Me.lblp4.Name = "lblp4"
        Me.lblp4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp4.Size = New System.Drawing.Size(63, 18)
        Me.lblp4.TabIndex = 21
        Me.lblp4.Text = "0"
        Me.lblp4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp3
        '
        Me.lblp3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblp3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp3.Location = New System.Drawing.Point(141, 18)
        Me.lblp3.Name = "lblp3"
        Me.lblp3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp3.Size = New System.Drawing.Size(63, 18)
        Me.lblp3.TabIndex = 20
        Me.lblp3.Text = "0"
        Me.lblp3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp2
        '
        Me.lblp2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblp2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp2.Location = New System.Drawing.Point(72, 18)
        Me.lblp2.Name = "lblp2"
        Me.lblp2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp2.Size = New System.Drawing.Size(63, 18)
        Me.lblp2.TabIndex = 19
        Me.lblp2.Text = "0"
        Me.lblp2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbla9
        '
        Me.lbla9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbla9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbla9.Location = New System.Drawing.Point(555, 0)
        Me.lbla9.Name = "lbla9"
        Me.lbla9.Size = New System.Drawing.Size(63, 18)
        Me.lbla9.TabIndex = 8
        Me.lbla9.Text = "Label9"
        Me.lbla9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbla8
        '
        Me.lbla8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbla8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbla8.Location = New System.Drawing.Point(486, 0)
        Me.lbla8.Name = "lbla8"
        Me.lbla8.Size = New System.Drawing.Size(63, 18)
        Me.lbla8.TabIndex = 7
        Me.lbla8.Text = "Label8"
        Me.lbla8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbla7
        '
        Me.lbla7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbla7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbla7.Location = New System.Drawing.Point(417, 0)
        Me.lbla7.Name = "lbla7"
        Me.lbla7.Size = New System.Drawing.Size(63, 18)
        Me.lbla7.TabIndex = 6
        Me.lbla7.Text = "Label7"
        Me.lbla7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbla6
        '
        Me.lbla6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbla6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbla6.Location = New System.Drawing.Point(348, 0)
        Me.lbla6.Name = "lbla6"
        Me.lbla6.Size = New System.Drawing.Size(63, 18)
        Me.lbla6.TabIndex = 5
        Me.lbla6.Text = "Label6"
        Me.lbla6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbla5
        '
        Me.lbla5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbla5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbla5.Location = New System.Drawing.Point(279, 0)
        Me.lbla5.Name = "lbla5"
        Me.lbla5.Size = New System.Drawing.Size(63, 18)
        Me.lbla5.TabIndex = 4
        Me.lbla5.Text = "Base Imp"
        Me.lbla5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbla4
        '
        Me.lbla4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbla4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbla4.Location = New System.Drawing.Point(210, 0)
        Me.lbla4.Name = "lbla4"
        Me.lbla4.Size = New System.Drawing.Size(63, 18)
        Me.lbla4.TabIndex = 3
        Me.lbla4.Text = "IVA"
        Me.lbla4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbla3
        '
        Me.lbla3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbla3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbla3.Location = New System.Drawing.Point(141, 0)
        Me.lbla3.Name = "lbla3"
        Me.lbla3.Size = New System.Drawing.Size(63, 18)
        Me.lbla3.TabIndex = 2
        Me.lbla3.Text = "Base Imp"
        Me.lbla3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbla2
        '
        Me.lbla2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbla2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbla2.Location = New System.Drawing.Point(72, 0)
        Me.lbla2.Name = "lbla2"
        Me.lbla2.Size = New System.Drawing.Size(63, 18)
        Me.lbla2.TabIndex = 1
        Me.lbla2.Text = "Total Exento"
        Me.lbla2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbla1
        '
        Me.lbla1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbla1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbla1.Location = New System.Drawing.Point(3, 0)
        Me.lbla1.Name = "lbla1"
        Me.lbla1.Size = New System.Drawing.Size(63, 18)
        Me.lbla1.TabIndex = 0
        Me.lbla1.Text = "Total + Iva"
        Me.lbla1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblb1
        '
        Me.lblb1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblb1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblb1.Location = New System.Drawing.Point(3, 36)
        Me.lblb1.Name = "lblb1"
        Me.lblb1.Size = New System.Drawing.Size(63, 18)
        Me.lblb1.TabIndex = 9
        Me.lblb1.Text = "Label10"
        Me.lblb1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblb2
        '
        Me.lblb2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblb2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblb2.Location = New System.Drawing.Point(72, 36)
        Me.lblb2.Name = "lblb2"
        Me.lblb2.Size = New System.Drawing.Size(63, 18)
        Me.lblb2.TabIndex = 10
        Me.lblb2.Text = "Label11"
        Me.lblb2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblb3
        '
        Me.lblb3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblb3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblb3.Location = New System.Drawing.Point(141, 36)
        Me.lblb3.Name = "lblb3"
        Me.lblb3.Size = New System.Drawing.Size(63, 18)
        Me.lblb3.TabIndex = 11
        Me.lblb3.Text = "Label12"
        Me.lblb3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblb4
        '
        Me.lblb4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblb4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblb4.Location = New System.Drawing.Point(210, 36)
        Me.lblb4.Name = "lblb4"
        Me.lblb4.Size = New System.Drawing.Size(63, 18)
        Me.lblb4.TabIndex = 12
        Me.lblb4.Text = "Label13"
        Me.lblb4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblb5
        '
        Me.lblb5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblb5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblb5.Location = New System.Drawing.Point(279, 36)
        Me.lblb5.Name = "lblb5"
        Me.lblb5.Size = New System.Drawing.Size(63, 18)
        Me.lblb5.TabIndex = 13
        Me.lblb5.Text = "Label14"
        Me.lblb5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblb6
        '
        Me.lblb6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblb6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblb6.Location = New System.Drawing.Point(348, 36)
        Me.lblb6.Name = "lblb6"
        Me.lblb6.Size = New System.Drawing.Size(63, 18)
        Me.lblb6.TabIndex = 14
        Me.lblb6.Text = "Label15"
        Me.lblb6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblb7
        '
        Me.lblb7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblb7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblb7.Location = New System.Drawing.Point(417, 36)
        Me.lblb7.Name = "lblb7"
        Me.lblb7.Size = New System.Drawing.Size(63, 18)
        Me.lblb7.TabIndex = 15
        Me.lblb7.Text = "Label16"
        Me.lblb7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblb8
        '
        Me.lblb8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblb8.Dock = System.Windows.Forms.DockStyle.Fill
    End Sub

End Class
