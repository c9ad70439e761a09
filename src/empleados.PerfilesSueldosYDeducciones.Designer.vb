Partial Class empleados
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        'lblb8
        '
        Me.lblb8.Location = New System.Drawing.Point(486, 36)
        Me.lblb8.Name = "lblb8"
        Me.lblb8.Size = New System.Drawing.Size(63, 18)
        Me.lblb8.TabIndex = 16
        Me.lblb8.Text = "Label17"
        Me.lblb8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblb9
        '
        Me.lblb9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblb9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblb9.Location = New System.Drawing.Point(555, 36)
        Me.lblb9.Name = "lblb9"
        Me.lblb9.Size = New System.Drawing.Size(63, 18)
        Me.lblb9.TabIndex = 17
        Me.lblb9.Text = "Label18"
        Me.lblb9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp1
        '
        Me.lblp1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblp1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblp1.Location = New System.Drawing.Point(3, 18)
        Me.lblp1.Name = "lblp1"
        Me.lblp1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblp1.Size = New System.Drawing.Size(63, 18)
        Me.lblp1.TabIndex = 18
        Me.lblp1.Text = "0"
        Me.lblp1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label51)
        Me.Panel3.Controls.Add(Me.Label59)
        Me.Panel3.Controls.Add(Me.BTNBUSCAR)
        Me.Panel3.Controls.Add(Me.Btnexportar)
        Me.Panel3.Controls.Add(Me.Btnprint)
        Me.Panel3.Controls.Add(Me.date2)
        Me.Panel3.Controls.Add(Me.date1)
        Me.Panel3.Controls.Add(Me.Label32)
        Me.Panel3.Controls.Add(Me.Label33)
        Me.Panel3.Controls.Add(Me.Label31)
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(764, 76)
        Me.Panel3.TabIndex = 13
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label51.Location = New System.Drawing.Point(5, 55)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(208, 17)
        Me.Label51.TabIndex = 52
        Me.Label51.Text = "Click derecho para otras opciones"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.Maroon
        Me.Label59.Location = New System.Drawing.Point(3, 35)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(542, 17)
        Me.Label59.TabIndex = 51
        Me.Label59.Text = "Los Periodos de Nomina se Almacenan en periodos de pago (Semanas, Quincenas, Mese" & _
            "s)"
        '
        'BTNBUSCAR
        '
        Me.BTNBUSCAR.Dock = System.Windows.Forms.DockStyle.Right
        Me.BTNBUSCAR.Image = My.Resources.Resources.application_form_magnify
        Me.BTNBUSCAR.Location = New System.Drawing.Point(548, 0)
        Me.BTNBUSCAR.Name = "BTNBUSCAR"
        Me.BTNBUSCAR.Size = New System.Drawing.Size(72, 76)
        Me.BTNBUSCAR.TabIndex = 50
        Me.BTNBUSCAR.Text = "Buscar"
        Me.BTNBUSCAR.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.BTNBUSCAR.UseVisualStyleBackColor = True
        '
        'Btnexportar
        '
        Me.Btnexportar.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btnexportar.Image = My.Resources.Resources.arrow_switch
        Me.Btnexportar.Location = New System.Drawing.Point(620, 0)
        Me.Btnexportar.Name = "Btnexportar"
        Me.Btnexportar.Size = New System.Drawing.Size(72, 76)
        Me.Btnexportar.TabIndex = 49
        Me.Btnexportar.Text = "Exportar"
        Me.Btnexportar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.Btnexportar, "Exportar")
        Me.Btnexportar.UseVisualStyleBackColor = True
        '
        'Btnprint
        '
        Me.Btnprint.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btnprint.Image = My.Resources.Resources.printer_empty
        Me.Btnprint.Location = New System.Drawing.Point(692, 0)
        Me.Btnprint.Name = "Btnprint"
        Me.Btnprint.Size = New System.Drawing.Size(72, 76)
        Me.Btnprint.TabIndex = 48
        Me.Btnprint.Text = "Imprimir"
        Me.Btnprint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Btnprint.UseVisualStyleBackColor = True
        '
        'date2
        '
        Me.date2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.date2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.date2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.date2.Location = New System.Drawing.Point(436, 10)
        Me.date2.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.date2.Name = "date2"
        Me.date2.Size = New System.Drawing.Size(104, 22)
        Me.date2.TabIndex = 47
        '
        'date1
        '
        Me.date1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.date1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.date1.Location = New System.Drawing.Point(279, 10)
        Me.date1.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.date1.Name = "date1"
        Me.date1.Size = New System.Drawing.Size(104, 22)
        Me.date1.TabIndex = 46
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.ForeColor = System.Drawing.Color.Gray
        Me.Label32.Location = New System.Drawing.Point(389, 13)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(41, 17)
        Me.Label32.TabIndex = 45
        Me.Label32.Text = "Hasta"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.ForeColor = System.Drawing.Color.Gray
        Me.Label33.Location = New System.Drawing.Point(228, 13)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(45, 17)
        Me.Label33.TabIndex = 44
        Me.Label33.Text = "Desde"
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(3, 8)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(216, 22)
        Me.Label31.TabIndex = 15
        Me.Label31.Text = "Periodo de Nomina"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'dbnomina
        '
        Me.dbnomina.AllowUserToAddRows = False
        Me.dbnomina.AllowUserToDeleteRows = False
        Me.dbnomina.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dbnomina.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbnomina.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2})
        Me.dbnomina.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbnomina.Location = New System.Drawing.Point(3, 85)
        Me.dbnomina.MultiSelect = False
        Me.dbnomina.Name = "dbnomina"
        Me.dbnomina.ReadOnly = True
        Me.dbnomina.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbnomina.Size = New System.Drawing.Size(764, 284)
        Me.dbnomina.TabIndex = 8
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "ID"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TabControl2)
        Me.TabPage3.Controls.Add(Me.ToolStrip2)
        Me.TabPage3.Location = New System.Drawing.Point(4, 26)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(776, 457)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Configuración de Perfiles"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage8)
        Me.TabControl2.Controls.Add(Me.TabPage9)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Location = New System.Drawing.Point(3, 42)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(770, 412)
        Me.TabControl2.TabIndex = 3
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.tlg1)
        Me.TabPage8.Location = New System.Drawing.Point(4, 26)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(762, 382)
        Me.TabPage8.TabIndex = 0
        Me.TabPage8.Text = "Sueldos"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'tlg1
        '
        Me.tlg1.ColumnCount = 1
        Me.tlg1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlg1.Controls.Add(Me.dbsueldoslist, 0, 1)
        Me.tlg1.Controls.Add(Me.gpsueldo, 0, 0)
        Me.tlg1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlg1.Enabled = False
        Me.tlg1.Location = New System.Drawing.Point(3, 3)
        Me.tlg1.Name = "tlg1"
        Me.tlg1.RowCount = 2
        Me.tlg1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 115.0!))
        Me.tlg1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlg1.Size = New System.Drawing.Size(756, 376)
        Me.tlg1.TabIndex = 111
        '
        'dbsueldoslist
        '
        Me.dbsueldoslist.AllowUserToAddRows = False
        Me.dbsueldoslist.AllowUserToDeleteRows = False
        Me.dbsueldoslist.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dbsueldoslist.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbsueldoslist.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbsueldoslist.Location = New System.Drawing.Point(3, 118)
        Me.dbsueldoslist.MultiSelect = False
        Me.dbsueldoslist.Name = "dbsueldoslist"
        Me.dbsueldoslist.ReadOnly = True
        Me.dbsueldoslist.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbsueldoslist.Size = New System.Drawing.Size(750, 255)
        Me.dbsueldoslist.TabIndex = 111
        '
        'gpsueldo
        '
        Me.gpsueldo.Controls.Add(Me.lblidsueldos)
        Me.gpsueldo.Controls.Add(Me.btnadd)
        Me.gpsueldo.Controls.Add(Me.lblhorasporsemana)
        Me.gpsueldo.Controls.Add(Me.Label67)
        Me.gpsueldo.Controls.Add(Me.lblcostoporhora)
        Me.gpsueldo.Controls.Add(Me.Label66)
        Me.gpsueldo.Controls.Add(Me.lblcostopordia)
        Me.gpsueldo.Controls.Add(Me.Label18)
        Me.gpsueldo.Controls.Add(Me.Label64)
        Me.gpsueldo.Controls.Add(Me.txbono2i)
        Me.gpsueldo.Controls.Add(Me.Label63)
        Me.gpsueldo.Controls.Add(Me.txbono1)
        Me.gpsueldo.Controls.Add(Me.Label62)
        Me.gpsueldo.Controls.Add(Me.nhorasxdia)
        Me.gpsueldo.Controls.Add(Me.Label61)
        Me.gpsueldo.Controls.Add(Me.label12)
        Me.gpsueldo.Controls.Add(Me.Label53)
        Me.gpsueldo.Controls.Add(Me.txtdetallesueldo)
        Me.gpsueldo.Controls.Add(Me.txtsueldobase)
        Me.gpsueldo.Controls.Add(Me.ndiasxsemana)
        Me.gpsueldo.Enabled = False
        Me.gpsueldo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpsueldo.Location = New System.Drawing.Point(3, 3)
        Me.gpsueldo.Name = "gpsueldo"
        Me.gpsueldo.Size = New System.Drawing.Size(747, 109)
        Me.gpsueldo.TabIndex = 110
        Me.gpsueldo.TabStop = False
        Me.gpsueldo.Text = "Diseño de Sueldos"
        '
        'lblidsueldos
        '
        Me.lblidsueldos.BackColor = System.Drawing.Color.Gainsboro
        Me.lblidsueldos.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidsueldos.ForeColor = System.Drawing.Color.DarkRed
        Me.lblidsueldos.Location = New System.Drawing.Point(6, 21)
        Me.lblidsueldos.Name = "lblidsueldos"
        Me.lblidsueldos.Size = New System.Drawing.Size(30, 25)
        Me.lblidsueldos.TabIndex = 113
        Me.lblidsueldos.Text = "0"
        Me.lblidsueldos.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnadd
        '
        Me.btnadd.Location = New System.Drawing.Point(677, 75)
        Me.btnadd.Name = "btnadd"
        Me.btnadd.Size = New System.Drawing.Size(59, 27)
        Me.btnadd.TabIndex = 112
        Me.btnadd.Text = "Añadir"
        Me.btnadd.UseVisualStyleBackColor = True
        '
        'lblhorasporsemana
        '
        Me.lblhorasporsemana.BackColor = System.Drawing.Color.Gainsboro
        Me.lblhorasporsemana.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhorasporsemana.ForeColor = System.Drawing.Color.DarkRed
        Me.lblhorasporsemana.Location = New System.Drawing.Point(617, 76)
        Me.lblhorasporsemana.Name = "lblhorasporsemana"
        Me.lblhorasporsemana.Size = New System.Drawing.Size(59, 25)
        Me.lblhorasporsemana.TabIndex = 111
        Me.lblhorasporsemana.Text = "0"
        Me.lblhorasporsemana.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label67
        '
        Me.Label67.BackColor = System.Drawing.Color.Silver
        Me.Label67.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.Black
        Me.Label67.Location = New System.Drawing.Point(500, 76)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(116, 25)
        Me.Label67.TabIndex = 110
        Me.Label67.Text = "Horas por semana"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcostoporhora
        '
        Me.lblcostoporhora.BackColor = System.Drawing.Color.Gainsboro
        Me.lblcostoporhora.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcostoporhora.ForeColor = System.Drawing.Color.DarkRed
        Me.lblcostoporhora.Location = New System.Drawing.Point(391, 76)
        Me.lblcostoporhora.Name = "lblcostoporhora"
        Me.lblcostoporhora.Size = New System.Drawing.Size(103, 25)
        Me.lblcostoporhora.TabIndex = 109
        Me.lblcostoporhora.Text = "0"
        Me.lblcostoporhora.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label66
        '
        Me.Label66.BackColor = System.Drawing.Color.Silver
        Me.Label66.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.Black
        Me.Label66.Location = New System.Drawing.Point(260, 76)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(129, 25)
        Me.Label66.TabIndex = 108
        Me.Label66.Text = "Costo por Hora"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcostopordia
        '
        Me.lblcostopordia.BackColor = System.Drawing.Color.Gainsboro
        Me.lblcostopordia.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcostopordia.ForeColor = System.Drawing.Color.DarkRed
        Me.lblcostopordia.Location = New System.Drawing.Point(139, 76)
        Me.lblcostopordia.Name = "lblcostopordia"
        Me.lblcostopordia.Size = New System.Drawing.Size(115, 25)
        Me.lblcostopordia.TabIndex = 107
        Me.lblcostopordia.Text = "0"
        Me.lblcostopordia.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Silver
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(6, 76)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(132, 25)
        Me.Label18.TabIndex = 106
        Me.Label18.Text = "Costo por día"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label64
        '
        Me.Label64.BackColor = System.Drawing.Color.DarkGray
        Me.Label64.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.White
        Me.Label64.Location = New System.Drawing.Point(480, 48)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(148, 25)
        Me.Label64.TabIndex = 105
        Me.Label64.Text = "Bono díario B"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txbono2i
        '
        Me.txbono2i.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbono2i.Location = New System.Drawing.Point(629, 48)
        Me.txbono2i.MaxLength = 15
        Me.txbono2i.Name = "txbono2i"
        Me.txbono2i.Size = New System.Drawing.Size(107, 25)
        Me.txbono2i.TabIndex = 104
        Me.txbono2i.Text = "0"
        Me.txbono2i.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label63
        '
        Me.Label63.BackColor = System.Drawing.Color.DarkGray
        Me.Label63.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.White
        Me.Label63.Location = New System.Drawing.Point(216, 48)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(148, 25)
        Me.Label63.TabIndex = 103
        Me.Label63.Text = "Bono díario A"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txbono1
        '
        Me.txbono1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbono1.Location = New System.Drawing.Point(365, 48)
        Me.txbono1.MaxLength = 15
        Me.txbono1.Name = "txbono1"
        Me.txbono1.Size = New System.Drawing.Size(109, 25)
        Me.txbono1.TabIndex = 102
        Me.txbono1.Text = "0"
        Me.txbono1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label62
        '
        Me.Label62.BackColor = System.Drawing.Color.DarkGray
        Me.Label62.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.White
        Me.Label62.Location = New System.Drawing.Point(6, 48)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(132, 25)
        Me.Label62.TabIndex = 100
        Me.Label62.Text = "Horas diarias"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nhorasxdia
        '
        Me.nhorasxdia.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nhorasxdia.Location = New System.Drawing.Point(139, 48)
        Me.nhorasxdia.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nhorasxdia.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nhorasxdia.Name = "nhorasxdia"
        Me.nhorasxdia.Size = New System.Drawing.Size(71, 25)
        Me.nhorasxdia.TabIndex = 101
        Me.nhorasxdia.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'Label61
        '
        Me.Label61.BackColor = System.Drawing.Color.DarkGray
        Me.Label61.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.White
        Me.Label61.Location = New System.Drawing.Point(559, 21)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(117, 25)
        Me.Label61.TabIndex = 64
        Me.Label61.Text = "Días por Semana"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'label12
        '
        Me.label12.BackColor = System.Drawing.Color.DarkGray
        Me.label12.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label12.ForeColor = System.Drawing.Color.White
        Me.label12.Location = New System.Drawing.Point(318, 21)
        Me.label12.Name = "label12"
        Me.label12.Size = New System.Drawing.Size(127, 25)
        Me.label12.TabIndex = 63
        Me.label12.Text = "Total Mensual"
        Me.label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.DarkGray
        Me.Label53.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.White
        Me.Label53.Location = New System.Drawing.Point(6, 21)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(132, 25)
        Me.Label53.TabIndex = 62
        Me.Label53.Text = "Descripción"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdetallesueldo
        '
        Me.txtdetallesueldo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdetallesueldo.Location = New System.Drawing.Point(139, 21)
        Me.txtdetallesueldo.MaxLength = 50
        Me.txtdetallesueldo.Name = "txtdetallesueldo"
        Me.txtdetallesueldo.Size = New System.Drawing.Size(173, 25)
        Me.txtdetallesueldo.TabIndex = 3
        '
        'txtsueldobase
        '
        Me.txtsueldobase.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsueldobase.Location = New System.Drawing.Point(446, 21)
        Me.txtsueldobase.MaxLength = 15
        Me.txtsueldobase.Name = "txtsueldobase"
        Me.txtsueldobase.Size = New System.Drawing.Size(107, 25)
        Me.txtsueldobase.TabIndex = 2
        Me.txtsueldobase.Text = "0"
        Me.txtsueldobase.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ndiasxsemana
        '
        Me.ndiasxsemana.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ndiasxsemana.Location = New System.Drawing.Point(677, 21)
        Me.ndiasxsemana.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.ndiasxsemana.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ndiasxsemana.Name = "ndiasxsemana"
        Me.ndiasxsemana.Size = New System.Drawing.Size(59, 25)
        Me.ndiasxsemana.TabIndex = 99
        Me.ndiasxsemana.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.gp2)
        Me.TabPage9.Location = New System.Drawing.Point(4, 26)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(762, 382)
        Me.TabPage9.TabIndex = 1
        Me.TabPage9.Text = "Deducciones"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'gp2
        '
        Me.gp2.Controls.Add(Me.Label60)
        Me.gp2.Controls.Add(Me.cmcal8)
        Me.gp2.Controls.Add(Me.cmcal7)
        Me.gp2.Controls.Add(Me.cmcal6)
        Me.gp2.Controls.Add(Me.cmcal5)
        Me.gp2.Controls.Add(Me.cmcal4)
        Me.gp2.Controls.Add(Me.cmcal3)
        Me.gp2.Controls.Add(Me.cmcal2)
        Me.gp2.Controls.Add(Me.Label54)
        Me.gp2.Controls.Add(Me.cmcal1)
        Me.gp2.Controls.Add(Me.numax3)
        Me.gp2.Controls.Add(Me.Label50)
        Me.gp2.Controls.Add(Me.numax2)
        Me.gp2.Controls.Add(Me.Label49)
        Me.gp2.Controls.Add(Me.numax1)
        Me.gp2.Controls.Add(Me.Label44)
        Me.gp2.Controls.Add(Me.txa8)
        Me.gp2.Controls.Add(Me.txp8)
        Me.gp2.Controls.Add(Me.tx8)
        Me.gp2.Controls.Add(Me.txa7)
        Me.gp2.Controls.Add(Me.txp7)
        Me.gp2.Controls.Add(Me.tx7)
        Me.gp2.Controls.Add(Me.txa6)
        Me.gp2.Controls.Add(Me.txp6)
        Me.gp2.Controls.Add(Me.tx6)
        Me.gp2.Controls.Add(Me.txa5)
        Me.gp2.Controls.Add(Me.txp5)
        Me.gp2.Controls.Add(Me.tx5)
        Me.gp2.Controls.Add(Me.txa4)
        Me.gp2.Controls.Add(Me.txp4)
        Me.gp2.Controls.Add(Me.tx4)
        Me.gp2.Controls.Add(Me.txa3)
        Me.gp2.Controls.Add(Me.txp3)
        Me.gp2.Controls.Add(Me.tx3)
        Me.gp2.Controls.Add(Me.txa2)
        Me.gp2.Controls.Add(Me.txp2)
        Me.gp2.Controls.Add(Me.tx2)
        Me.gp2.Controls.Add(Me.txa1)
        Me.gp2.Controls.Add(Me.Label24)
        Me.gp2.Controls.Add(Me.Label23)
        Me.gp2.Controls.Add(Me.txp1)
        Me.gp2.Controls.Add(Me.tx1)
        Me.gp2.Controls.Add(Me.Label25)
        Me.gp2.Enabled = False
        Me.gp2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gp2.Location = New System.Drawing.Point(6, 6)
        Me.gp2.Name = "gp2"
        Me.gp2.Size = New System.Drawing.Size(747, 320)
        Me.gp2.TabIndex = 0
        Me.gp2.TabStop = False
        Me.gp2.Text = "Especificación de Descuentos"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.Red
        Me.Label60.Location = New System.Drawing.Point(469, 21)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(206, 13)
        Me.Label60.TabIndex = 147
        Me.Label60.Text = "Aplica solo para calculo de descuentos"
        '
        'cmcal8
        '
        Me.cmcal8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmcal8.FormattingEnabled = True
        Me.cmcal8.Items.AddRange(New Object() {"1.Mensual", "2.Trimestral", "3.Semanal", "4.Integral"})
        Me.cmcal8.Location = New System.Drawing.Point(418, 263)
        Me.cmcal8.Name = "cmcal8"
        Me.cmcal8.Size = New System.Drawing.Size(101, 25)
        Me.cmcal8.TabIndex = 146
        Me.cmcal8.Text = "1.Mensual"
        '
        'cmcal7
        '
        Me.cmcal7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmcal7.FormattingEnabled = True
        Me.cmcal7.Items.AddRange(New Object() {"1.Mensual", "2.Trimestral", "3.Semanal", "4.Integral"})
        Me.cmcal7.Location = New System.Drawing.Point(418, 237)
        Me.cmcal7.Name = "cmcal7"
        Me.cmcal7.Size = New System.Drawing.Size(101, 25)
        Me.cmcal7.TabIndex = 145
        Me.cmcal7.Text = "1.Mensual"
        '
        'cmcal6
        '
        Me.cmcal6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmcal6.FormattingEnabled = True
        Me.cmcal6.Items.AddRange(New Object() {"1.Mensual", "2.Trimestral", "3.Semanal", "4.Integral"})
        Me.cmcal6.Location = New System.Drawing.Point(418, 212)
        Me.cmcal6.Name = "cmcal6"
        Me.cmcal6.Size = New System.Drawing.Size(101, 25)
        Me.cmcal6.TabIndex = 144
        Me.cmcal6.Text = "1.Mensual"
        '
        'cmcal5
        '
        Me.cmcal5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmcal5.FormattingEnabled = True
        Me.cmcal5.Items.AddRange(New Object() {"1.Mensual", "2.Trimestral", "3.Semanal", "4.Integral"})
        Me.cmcal5.Location = New System.Drawing.Point(418, 149)
        Me.cmcal5.Name = "cmcal5"
        Me.cmcal5.Size = New System.Drawing.Size(101, 25)
        Me.cmcal5.TabIndex = 143
        Me.cmcal5.Text = "1.Mensual"
        '
        'cmcal4
        '
        Me.cmcal4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmcal4.FormattingEnabled = True
        Me.cmcal4.Items.AddRange(New Object() {"1.Mensual", "2.Trimestral", "3.Semanal", "4.Integral"})
        Me.cmcal4.Location = New System.Drawing.Point(418, 123)
        Me.cmcal4.Name = "cmcal4"
        Me.cmcal4.Size = New System.Drawing.Size(101, 25)
        Me.cmcal4.TabIndex = 142
        Me.cmcal4.Text = "1.Mensual"
        '
        'cmcal3
        '
        Me.cmcal3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmcal3.FormattingEnabled = True
        Me.cmcal3.Items.AddRange(New Object() {"1.Mensual", "2.Trimestral", "3.Semanal", "4.Integral"})
        Me.cmcal3.Location = New System.Drawing.Point(418, 97)
        Me.cmcal3.Name = "cmcal3"
        Me.cmcal3.Size = New System.Drawing.Size(101, 25)
        Me.cmcal3.TabIndex = 141
        Me.cmcal3.Text = "1.Mensual"
        '
        'cmcal2
        '
        Me.cmcal2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmcal2.FormattingEnabled = True
        Me.cmcal2.Items.AddRange(New Object() {"1.Mensual", "2.Trimestral", "3.Semanal", "4.Integral"})
        Me.cmcal2.Location = New System.Drawing.Point(419, 71)
        Me.cmcal2.Name = "cmcal2"
        Me.cmcal2.Size = New System.Drawing.Size(101, 25)
        Me.cmcal2.TabIndex = 140
        Me.cmcal2.Text = "1.Mensual"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(416, 14)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(47, 30)
        Me.Label54.TabIndex = 139
        Me.Label54.Text = "Tipo de" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Calculo"
        '
        'cmcal1
        '
        Me.cmcal1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmcal1.FormattingEnabled = True
        Me.cmcal1.Items.AddRange(New Object() {"1.Mensual", "2.Trimestral", "3.Semanal", "4.Integral"})
        Me.cmcal1.Location = New System.Drawing.Point(419, 44)
        Me.cmcal1.Name = "cmcal1"
        Me.cmcal1.Size = New System.Drawing.Size(101, 25)
        Me.cmcal1.TabIndex = 138
        Me.cmcal1.Text = "1.Mensual"
        '
        'numax3
        '
        Me.numax3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numax3.Location = New System.Drawing.Point(543, 175)
        Me.numax3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numax3.Name = "numax3"
        Me.numax3.Size = New System.Drawing.Size(59, 25)
        Me.numax3.TabIndex = 107
        Me.numax3.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(540, 159)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(167, 15)
        Me.Label50.TabIndex = 106
        Me.Label50.Text = "% Recargo sobre Dias Feriados"
        '
        'numax2
        '
        Me.numax2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numax2.Location = New System.Drawing.Point(543, 123)
        Me.numax2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numax2.Name = "numax2"
        Me.numax2.Size = New System.Drawing.Size(59, 25)
        Me.numax2.TabIndex = 105
        Me.numax2.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(540, 107)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(162, 15)
        Me.Label49.TabIndex = 104
        Me.Label49.Text = "% Recargo sobre Horas extras"
        '
        'numax1
        '
        Me.numax1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numax1.Location = New System.Drawing.Point(542, 70)
        Me.numax1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numax1.Name = "numax1"
        Me.numax1.Size = New System.Drawing.Size(59, 25)
        Me.numax1.TabIndex = 103
        Me.numax1.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(539, 41)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(163, 30)
        Me.Label44.TabIndex = 98
        Me.Label44.Text = "Considerar como horas extras" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "en la semana despues de:"
        '
        'txa8
        '
        Me.txa8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txa8.Location = New System.Drawing.Point(314, 263)
        Me.txa8.Name = "txa8"
        Me.txa8.Size = New System.Drawing.Size(87, 25)
        Me.txa8.TabIndex = 29
        Me.txa8.Text = "0"
        Me.txa8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txp8
        '
        Me.txp8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txp8.Location = New System.Drawing.Point(216, 262)
        Me.txp8.Name = "txp8"
        Me.txp8.Size = New System.Drawing.Size(89, 25)
        Me.txp8.TabIndex = 28
        Me.txp8.Text = "0"
        Me.txp8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tx8
        '
        Me.tx8.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tx8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tx8.Location = New System.Drawing.Point(24, 262)
        Me.tx8.Name = "tx8"
        Me.tx8.Size = New System.Drawing.Size(179, 25)
        Me.tx8.TabIndex = 27
        Me.tx8.Text = "Otro"
        '
        'txa7
        '
        Me.txa7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txa7.Location = New System.Drawing.Point(314, 237)
        Me.txa7.Name = "txa7"
        Me.txa7.Size = New System.Drawing.Size(87, 25)
        Me.txa7.TabIndex = 26
        Me.txa7.Text = "0"
        Me.txa7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txp7
        '
        Me.txp7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txp7.Location = New System.Drawing.Point(216, 236)
        Me.txp7.Name = "txp7"
        Me.txp7.Size = New System.Drawing.Size(89, 25)
        Me.txp7.TabIndex = 25
        Me.txp7.Text = "0"
        Me.txp7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tx7
        '
        Me.tx7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tx7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tx7.Location = New System.Drawing.Point(24, 236)
        Me.tx7.Name = "tx7"
        Me.tx7.Size = New System.Drawing.Size(179, 25)
        Me.tx7.TabIndex = 24
        Me.tx7.Text = "Otro"
        '
        'txa6
        '
        Me.txa6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txa6.Location = New System.Drawing.Point(314, 211)
        Me.txa6.Name = "txa6"
        Me.txa6.Size = New System.Drawing.Size(87, 25)
        Me.txa6.TabIndex = 23
        Me.txa6.Text = "0"
        Me.txa6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txp6
        '
        Me.txp6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txp6.Location = New System.Drawing.Point(216, 210)
        Me.txp6.Name = "txp6"
        Me.txp6.Size = New System.Drawing.Size(89, 25)
        Me.txp6.TabIndex = 22
        Me.txp6.Text = "0"
        Me.txp6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tx6
        '
        Me.tx6.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tx6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tx6.Location = New System.Drawing.Point(24, 210)
        Me.tx6.Name = "tx6"
        Me.tx6.Size = New System.Drawing.Size(179, 25)
        Me.tx6.TabIndex = 21
        Me.tx6.Text = "Otro"
        '
        'txa5
        '
        Me.txa5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txa5.Location = New System.Drawing.Point(314, 149)
        Me.txa5.Name = "txa5"
        Me.txa5.Size = New System.Drawing.Size(87, 25)
        Me.txa5.TabIndex = 20
        Me.txa5.Text = "0"
        Me.txa5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txp5
        '
        Me.txp5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txp5.Location = New System.Drawing.Point(216, 148)
        Me.txp5.Name = "txp5"
        Me.txp5.Size = New System.Drawing.Size(89, 25)
        Me.txp5.TabIndex = 19
        Me.txp5.Text = "0"
        Me.txp5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tx5
        '
        Me.tx5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tx5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tx5.Location = New System.Drawing.Point(24, 148)
        Me.tx5.Name = "tx5"
        Me.tx5.Size = New System.Drawing.Size(179, 25)
        Me.tx5.TabIndex = 18
        Me.tx5.Text = "Poliza de Seguro"
        '
        'txa4
        '
        Me.txa4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txa4.Location = New System.Drawing.Point(314, 123)
        Me.txa4.Name = "txa4"
        Me.txa4.Size = New System.Drawing.Size(87, 25)
        Me.txa4.TabIndex = 17
        Me.txa4.Text = "0"
        Me.txa4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txp4
        '
        Me.txp4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txp4.Location = New System.Drawing.Point(216, 122)
        Me.txp4.Name = "txp4"
        Me.txp4.Size = New System.Drawing.Size(89, 25)
        Me.txp4.TabIndex = 16
        Me.txp4.Text = "0"
        Me.txp4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tx4
        '
        Me.tx4.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tx4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tx4.Location = New System.Drawing.Point(24, 122)
        Me.tx4.Name = "tx4"
        Me.tx4.Size = New System.Drawing.Size(179, 25)
        Me.tx4.TabIndex = 15
        Me.tx4.Text = "Ince"
        '
        'txa3
        '
        Me.txa3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txa3.Location = New System.Drawing.Point(314, 97)
        Me.txa3.Name = "txa3"
        Me.txa3.Size = New System.Drawing.Size(87, 25)
        Me.txa3.TabIndex = 14
        Me.txa3.Text = "0"
        Me.txa3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txp3
        '
        Me.txp3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txp3.Location = New System.Drawing.Point(216, 96)
        Me.txp3.Name = "txp3"
        Me.txp3.Size = New System.Drawing.Size(89, 25)
        Me.txp3.TabIndex = 13
        Me.txp3.Text = "0"
        Me.txp3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tx3
        '
        Me.tx3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.tx3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tx3.Location = New System.Drawing.Point(24, 96)
        Me.tx3.Name = "tx3"
        Me.tx3.Size = New System.Drawing.Size(179, 25)
        Me.tx3.TabIndex = 12
        Me.tx3.Text = "Ahorro Habitacional"
        '
        'txa2
        '
        Me.txa2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txa2.Location = New System.Drawing.Point(314, 71)
        Me.txa2.Name = "txa2"
        Me.txa2.Size = New System.Drawing.Size(87, 25)
        Me.txa2.TabIndex = 11
        Me.txa2.Text = "0"
        Me.txa2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txp2
        '
        Me.txp2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txp2.Location = New System.Drawing.Point(216, 70)
        Me.txp2.Name = "txp2"
        Me.txp2.Size = New System.Drawing.Size(89, 25)
        Me.txp2.TabIndex = 10
        Me.txp2.Text = "0"
        Me.txp2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tx2
        '
        Me.tx2.BackColor = System.Drawing.Color.WhiteSmoke
    End Sub
End Class
