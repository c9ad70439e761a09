Partial Class empleados
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        PnlHead.Controls.Add(Me.lblperiodo)
        PnlHead.Controls.Add(Me.Label35)
        PnlHead.Controls.Add(Me.btnnocancel)
        PnlHead.Controls.Add(Me.Btnpagar1)
        PnlHead.Controls.Add(Me.lblapagar)
        PnlHead.Controls.Add(Me.Label29)
        PnlHead.Controls.Add(Me.deldate)
        PnlHead.Controls.Add(Me.aldate)
        PnlHead.Controls.Add(Me.Label26)
        PnlHead.Controls.Add(Me.Label27)
        PnlHead.Dock = System.Windows.Forms.DockStyle.Fill
        PnlHead.Location = New System.Drawing.Point(3, 3)
        PnlHead.Name = "PnlHead"
        PnlHead.Size = New System.Drawing.Size(750, 57)
        PnlHead.TabIndex = 0
        '
        'btnimprimirrecibo
        '
        Me.btnimprimirrecibo.Enabled = False
        Me.btnimprimirrecibo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnimprimirrecibo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnimprimirrecibo.Image = My.Resources.Resources.printer_empty
        Me.btnimprimirrecibo.Location = New System.Drawing.Point(696, 3)
        Me.btnimprimirrecibo.Name = "btnimprimirrecibo"
        Me.btnimprimirrecibo.Size = New System.Drawing.Size(51, 51)
        Me.btnimprimirrecibo.TabIndex = 150
        Me.btnimprimirrecibo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.btnimprimirrecibo, "Imprimir Recibo")
        Me.btnimprimirrecibo.UseVisualStyleBackColor = True
        '
        'lblnroRecibo
        '
        Me.lblnroRecibo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnroRecibo.ForeColor = System.Drawing.Color.Maroon
        Me.lblnroRecibo.Location = New System.Drawing.Point(463, 29)
        Me.lblnroRecibo.Name = "lblnroRecibo"
        Me.lblnroRecibo.Size = New System.Drawing.Size(65, 25)
        Me.lblnroRecibo.TabIndex = 149
        Me.lblnroRecibo.Text = "0"
        Me.lblnroRecibo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label39
        '
        Me.Label39.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label39.Location = New System.Drawing.Point(463, 3)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(65, 25)
        Me.Label39.TabIndex = 148
        Me.Label39.Text = "#"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblperiodo
        '
        Me.lblperiodo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblperiodo.Location = New System.Drawing.Point(4, 3)
        Me.lblperiodo.Name = "lblperiodo"
        Me.lblperiodo.Size = New System.Drawing.Size(20, 25)
        Me.lblperiodo.TabIndex = 146
        Me.lblperiodo.Text = "0"
        Me.lblperiodo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblperiodo.Visible = False
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label35.Location = New System.Drawing.Point(5, 29)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(263, 25)
        Me.Label35.TabIndex = 147
        Me.Label35.Text = "Total Recibo"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnnocancel
        '
        Me.btnnocancel.Enabled = False
        Me.btnnocancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnnocancel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnnocancel.Image = My.Resources.Resources.diskcancel
        Me.btnnocancel.Location = New System.Drawing.Point(534, 3)
        Me.btnnocancel.Name = "btnnocancel"
        Me.btnnocancel.Size = New System.Drawing.Size(51, 51)
        Me.btnnocancel.TabIndex = 141
        Me.btnnocancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.btnnocancel, "Cancelar Pago")
        Me.btnnocancel.UseVisualStyleBackColor = True
        '
        'Btnpagar1
        '
        Me.Btnpagar1.Enabled = False
        Me.Btnpagar1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btnpagar1.ForeColor = System.Drawing.Color.Maroon
        Me.Btnpagar1.Image = My.Resources.Resources.disk
        Me.Btnpagar1.Location = New System.Drawing.Point(586, 3)
        Me.Btnpagar1.Name = "Btnpagar1"
        Me.Btnpagar1.Size = New System.Drawing.Size(109, 51)
        Me.Btnpagar1.TabIndex = 140
        Me.Btnpagar1.Text = "Guardar Recibo"
        Me.Btnpagar1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Btnpagar1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.Btnpagar1, "Guardar Pago")
        Me.Btnpagar1.UseVisualStyleBackColor = True
        '
        'lblapagar
        '
        Me.lblapagar.BackColor = System.Drawing.Color.Gray
        Me.lblapagar.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblapagar.ForeColor = System.Drawing.Color.Gold
        Me.lblapagar.Location = New System.Drawing.Point(274, 29)
        Me.lblapagar.Name = "lblapagar"
        Me.lblapagar.Size = New System.Drawing.Size(183, 25)
        Me.lblapagar.TabIndex = 137
        Me.lblapagar.Text = "0"
        Me.lblapagar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label29.Location = New System.Drawing.Point(3, 3)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(187, 25)
        Me.Label29.TabIndex = 136
        Me.Label29.Text = "Periodo de Pago "
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'deldate
        '
        Me.deldate.Enabled = False
        Me.deldate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.deldate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.deldate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.deldate.Location = New System.Drawing.Point(230, 4)
        Me.deldate.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.deldate.Name = "deldate"
        Me.deldate.Size = New System.Drawing.Size(97, 22)
        Me.deldate.TabIndex = 143
        '
        'aldate
        '
        Me.aldate.Enabled = False
        Me.aldate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.aldate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.aldate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.aldate.Location = New System.Drawing.Point(360, 4)
        Me.aldate.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.aldate.Name = "aldate"
        Me.aldate.Size = New System.Drawing.Size(97, 22)
        Me.aldate.TabIndex = 145
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label26.Location = New System.Drawing.Point(196, 7)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(29, 17)
        Me.Label26.TabIndex = 142
        Me.Label26.Text = "Del"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label27.Location = New System.Drawing.Point(333, 7)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(21, 17)
        Me.Label27.TabIndex = 144
        Me.Label27.Text = "Al"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlrecibo
        '
        Me.pnlrecibo.AutoScroll = True
        Me.pnlrecibo.Controls.Add(Me.chkprv8)
        Me.pnlrecibo.Controls.Add(Me.chkprv6)
        Me.pnlrecibo.Controls.Add(Me.chkprv7)
        Me.pnlrecibo.Controls.Add(Me.lbltotvalor8)
        Me.pnlrecibo.Controls.Add(Me.lbltotvalor7)
        Me.pnlrecibo.Controls.Add(Me.lbltotvalor6)
        Me.pnlrecibo.Controls.Add(Me.lbltotvalor5)
        Me.pnlrecibo.Controls.Add(Me.lbltotvalor4)
        Me.pnlrecibo.Controls.Add(Me.lbltotvalor3)
        Me.pnlrecibo.Controls.Add(Me.lbltotvalor9)
        Me.pnlrecibo.Controls.Add(Me.lbltotvalor2)
        Me.pnlrecibo.Controls.Add(Me.lbltotvalor1)
        Me.pnlrecibo.Controls.Add(Me.lbltotdiasbonoB)
        Me.pnlrecibo.Controls.Add(Me.chkdiasbonob)
        Me.pnlrecibo.Controls.Add(Me.ndiasbonoB)
        Me.pnlrecibo.Controls.Add(Me.lbltotaldeducr)
        Me.pnlrecibo.Controls.Add(Me.Label36)
        Me.pnlrecibo.Controls.Add(Me.lbltotalcargosr)
        Me.pnlrecibo.Controls.Add(Me.Label38)
        Me.pnlrecibo.Controls.Add(Me.lblsueldobas)
        Me.pnlrecibo.Controls.Add(Me.Label37)
        Me.pnlrecibo.Controls.Add(Me.lblvalor9)
        Me.pnlrecibo.Controls.Add(Me.lblnv9)
        Me.pnlrecibo.Controls.Add(Me.lblvalor5)
        Me.pnlrecibo.Controls.Add(Me.lblvalor4)
        Me.pnlrecibo.Controls.Add(Me.lblvalor3)
        Me.pnlrecibo.Controls.Add(Me.lblvalor2)
        Me.pnlrecibo.Controls.Add(Me.lblvalor1)
        Me.pnlrecibo.Controls.Add(Me.Label34)
        Me.pnlrecibo.Controls.Add(Me.txtbonificacionB)
        Me.pnlrecibo.Controls.Add(Me.Label30)
        Me.pnlrecibo.Controls.Add(Me.lblnv6)
        Me.pnlrecibo.Controls.Add(Me.chkbonificacionb)
        Me.pnlrecibo.Controls.Add(Me.lblnv8)
        Me.pnlrecibo.Controls.Add(Me.chkbonificaciona)
        Me.pnlrecibo.Controls.Add(Me.lblnv7)
        Me.pnlrecibo.Controls.Add(Me.txtbonificacionA)
        Me.pnlrecibo.Controls.Add(Me.chkhorasextraf)
        Me.pnlrecibo.Controls.Add(Me.lbltotdiasadic)
        Me.pnlrecibo.Controls.Add(Me.nhorasextrasf)
        Me.pnlrecibo.Controls.Add(Me.ndiasadic)
        Me.pnlrecibo.Controls.Add(Me.lbltothorasfalta)
        Me.pnlrecibo.Controls.Add(Me.lbltothorasestrasf)
        Me.pnlrecibo.Controls.Add(Me.nhorasfaltadas)
        Me.pnlrecibo.Controls.Add(Me.chkdiasadic)
        Me.pnlrecibo.Controls.Add(Me.chkhorasfalta)
        Me.pnlrecibo.Controls.Add(Me.chkhorasadic)
        Me.pnlrecibo.Controls.Add(Me.lbltotdiasfalta)
        Me.pnlrecibo.Controls.Add(Me.chkcomisiones)
        Me.pnlrecibo.Controls.Add(Me.ndiasfaltados)
        Me.pnlrecibo.Controls.Add(Me.nhorasextrasad)
        Me.pnlrecibo.Controls.Add(Me.chkdiasfalta)
        Me.pnlrecibo.Controls.Add(Me.txtcomisionesAll)
        Me.pnlrecibo.Controls.Add(Me.chkdescdeuda)
        Me.pnlrecibo.Controls.Add(Me.txtdescuentadeuda)
        Me.pnlrecibo.Controls.Add(Me.lbltothorasadic)
        Me.pnlrecibo.Controls.Add(Me.lblnv2)
        Me.pnlrecibo.Controls.Add(Me.lbltothorasbonoa)
        Me.pnlrecibo.Controls.Add(Me.lblnv3)
        Me.pnlrecibo.Controls.Add(Me.chkdiasfer)
        Me.pnlrecibo.Controls.Add(Me.lblnv1)
        Me.pnlrecibo.Controls.Add(Me.nhorasbonoA)
        Me.pnlrecibo.Controls.Add(Me.lblnv5)
        Me.pnlrecibo.Controls.Add(Me.ndiasferi)
        Me.pnlrecibo.Controls.Add(Me.lblnv4)
        Me.pnlrecibo.Controls.Add(Me.chkhorasbonoa)
        Me.pnlrecibo.Controls.Add(Me.lbltotdiasfer)
        Me.pnlrecibo.Controls.Add(Me.lbltotdiasbonoa)
        Me.pnlrecibo.Controls.Add(Me.chkdiasbonoa)
        Me.pnlrecibo.Controls.Add(Me.ndiasbonoA)
        Me.pnlrecibo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlrecibo.Enabled = False
        Me.pnlrecibo.Location = New System.Drawing.Point(3, 66)
        Me.pnlrecibo.Name = "pnlrecibo"
        Me.pnlrecibo.Size = New System.Drawing.Size(750, 307)
        Me.pnlrecibo.TabIndex = 135
        '
        'chkprv8
        '
        Me.chkprv8.BackColor = System.Drawing.Color.NavajoWhite
        Me.chkprv8.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkprv8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkprv8.Location = New System.Drawing.Point(370, 280)
        Me.chkprv8.Name = "chkprv8"
        Me.chkprv8.Size = New System.Drawing.Size(194, 25)
        Me.chkprv8.TabIndex = 144
        Me.chkprv8.Text = "Descuento1"
        Me.chkprv8.UseVisualStyleBackColor = False
        '
        'chkprv6
        '
        Me.chkprv6.BackColor = System.Drawing.Color.NavajoWhite
        Me.chkprv6.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkprv6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkprv6.Location = New System.Drawing.Point(370, 228)
        Me.chkprv6.Name = "chkprv6"
        Me.chkprv6.Size = New System.Drawing.Size(194, 25)
        Me.chkprv6.TabIndex = 145
        Me.chkprv6.Text = "Descuento1"
        Me.chkprv6.UseVisualStyleBackColor = False
        '
        'chkprv7
        '
        Me.chkprv7.BackColor = System.Drawing.Color.NavajoWhite
        Me.chkprv7.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkprv7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkprv7.Location = New System.Drawing.Point(370, 254)
        Me.chkprv7.Name = "chkprv7"
        Me.chkprv7.Size = New System.Drawing.Size(194, 25)
        Me.chkprv7.TabIndex = 146
        Me.chkprv7.Text = "Descuento1"
        Me.chkprv7.UseVisualStyleBackColor = False
        '
        'lbltotvalor8
        '
        Me.lbltotvalor8.BackColor = System.Drawing.Color.Gainsboro
        Me.lbltotvalor8.Location = New System.Drawing.Point(627, 280)
        Me.lbltotvalor8.Name = "lbltotvalor8"
        Me.lbltotvalor8.Size = New System.Drawing.Size(100, 25)
        Me.lbltotvalor8.TabIndex = 187
        Me.lbltotvalor8.Text = "0"
        Me.lbltotvalor8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotvalor7
        '
        Me.lbltotvalor7.BackColor = System.Drawing.Color.Gainsboro
        Me.lbltotvalor7.Location = New System.Drawing.Point(627, 254)
        Me.lbltotvalor7.Name = "lbltotvalor7"
        Me.lbltotvalor7.Size = New System.Drawing.Size(100, 25)
        Me.lbltotvalor7.TabIndex = 186
        Me.lbltotvalor7.Text = "0"
        Me.lbltotvalor7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotvalor6
        '
        Me.lbltotvalor6.BackColor = System.Drawing.Color.Gainsboro
        Me.lbltotvalor6.Location = New System.Drawing.Point(627, 228)
        Me.lbltotvalor6.Name = "lbltotvalor6"
        Me.lbltotvalor6.Size = New System.Drawing.Size(100, 25)
        Me.lbltotvalor6.TabIndex = 185
        Me.lbltotvalor6.Text = "0"
        Me.lbltotvalor6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotvalor5
        '
        Me.lbltotvalor5.BackColor = System.Drawing.Color.Gainsboro
        Me.lbltotvalor5.Location = New System.Drawing.Point(627, 202)
        Me.lbltotvalor5.Name = "lbltotvalor5"
        Me.lbltotvalor5.Size = New System.Drawing.Size(100, 25)
        Me.lbltotvalor5.TabIndex = 184
        Me.lbltotvalor5.Text = "0"
        Me.lbltotvalor5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotvalor4
        '
        Me.lbltotvalor4.BackColor = System.Drawing.Color.Gainsboro
        Me.lbltotvalor4.Location = New System.Drawing.Point(627, 176)
        Me.lbltotvalor4.Name = "lbltotvalor4"
        Me.lbltotvalor4.Size = New System.Drawing.Size(100, 25)
        Me.lbltotvalor4.TabIndex = 183
        Me.lbltotvalor4.Text = "0"
        Me.lbltotvalor4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotvalor3
        '
        Me.lbltotvalor3.BackColor = System.Drawing.Color.Gainsboro
        Me.lbltotvalor3.Location = New System.Drawing.Point(627, 150)
        Me.lbltotvalor3.Name = "lbltotvalor3"
        Me.lbltotvalor3.Size = New System.Drawing.Size(100, 25)
        Me.lbltotvalor3.TabIndex = 182
        Me.lbltotvalor3.Text = "0"
        Me.lbltotvalor3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotvalor9
        '
        Me.lbltotvalor9.BackColor = System.Drawing.Color.Gainsboro
        Me.lbltotvalor9.Location = New System.Drawing.Point(627, 306)
        Me.lbltotvalor9.Name = "lbltotvalor9"
        Me.lbltotvalor9.Size = New System.Drawing.Size(100, 25)
        Me.lbltotvalor9.TabIndex = 181
        Me.lbltotvalor9.Text = "0"
        Me.lbltotvalor9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotvalor2
        '
        Me.lbltotvalor2.BackColor = System.Drawing.Color.Gainsboro
        Me.lbltotvalor2.Location = New System.Drawing.Point(627, 124)
        Me.lbltotvalor2.Name = "lbltotvalor2"
        Me.lbltotvalor2.Size = New System.Drawing.Size(100, 25)
        Me.lbltotvalor2.TabIndex = 180
        Me.lbltotvalor2.Text = "0"
        Me.lbltotvalor2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotvalor1
        '
        Me.lbltotvalor1.BackColor = System.Drawing.Color.Gainsboro
        Me.lbltotvalor1.Location = New System.Drawing.Point(627, 98)
        Me.lbltotvalor1.Name = "lbltotvalor1"
        Me.lbltotvalor1.Size = New System.Drawing.Size(100, 25)
        Me.lbltotvalor1.TabIndex = 179
        Me.lbltotvalor1.Text = "0"
        Me.lbltotvalor1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotdiasbonoB
        '
        Me.lbltotdiasbonoB.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbltotdiasbonoB.Location = New System.Drawing.Point(263, 195)
        Me.lbltotdiasbonoB.Name = "lbltotdiasbonoB"
        Me.lbltotdiasbonoB.Size = New System.Drawing.Size(100, 23)
        Me.lbltotdiasbonoB.TabIndex = 178
        Me.lbltotdiasbonoB.Text = "0"
        Me.lbltotdiasbonoB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkdiasbonob
        '
        Me.chkdiasbonob.BackColor = System.Drawing.Color.LightCyan
        Me.chkdiasbonob.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkdiasbonob.Location = New System.Drawing.Point(6, 194)
        Me.chkdiasbonob.Name = "chkdiasbonob"
        Me.chkdiasbonob.Size = New System.Drawing.Size(194, 23)
        Me.chkdiasbonob.TabIndex = 176
        Me.chkdiasbonob.Text = "Dias del Bono B."
        Me.chkdiasbonob.UseVisualStyleBackColor = False
        '
        'ndiasbonoB
        '
        Me.ndiasbonoB.Enabled = False
        Me.ndiasbonoB.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ndiasbonoB.Location = New System.Drawing.Point(206, 195)
        Me.ndiasbonoB.Maximum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.ndiasbonoB.Name = "ndiasbonoB"
        Me.ndiasbonoB.Size = New System.Drawing.Size(53, 23)
        Me.ndiasbonoB.TabIndex = 177
        Me.ndiasbonoB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbltotaldeducr
        '
        Me.lbltotaldeducr.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbltotaldeducr.Location = New System.Drawing.Point(570, 334)
        Me.lbltotaldeducr.Name = "lbltotaldeducr"
        Me.lbltotaldeducr.Size = New System.Drawing.Size(159, 23)
        Me.lbltotaldeducr.TabIndex = 175
        Me.lbltotaldeducr.Text = "0"
        Me.lbltotaldeducr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Gainsboro
        Me.Label36.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(370, 334)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(194, 25)
        Me.Label36.TabIndex = 174
        Me.Label36.Text = "Vacio"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbltotalcargosr
        '
        Me.lbltotalcargosr.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbltotalcargosr.Location = New System.Drawing.Point(204, 334)
        Me.lbltotalcargosr.Name = "lbltotalcargosr"
        Me.lbltotalcargosr.Size = New System.Drawing.Size(159, 23)
        Me.lbltotalcargosr.TabIndex = 173
        Me.lbltotalcargosr.Text = "0"
        Me.lbltotalcargosr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Gainsboro
        Me.Label38.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(6, 334)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(194, 25)
        Me.Label38.TabIndex = 172
        Me.Label38.Text = "Vacio"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblsueldobas
        '
        Me.lblsueldobas.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblsueldobas.Location = New System.Drawing.Point(204, 26)
        Me.lblsueldobas.Name = "lblsueldobas"
        Me.lblsueldobas.Size = New System.Drawing.Size(159, 23)
        Me.lblsueldobas.TabIndex = 171
        Me.lblsueldobas.Text = "0"
        Me.lblsueldobas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.LightCyan
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(6, 24)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(194, 25)
        Me.Label37.TabIndex = 170
        Me.Label37.Text = "Vacio"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblvalor9
        '
        Me.lblvalor9.BackColor = System.Drawing.Color.NavajoWhite
        Me.lblvalor9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblvalor9.Location = New System.Drawing.Point(370, 306)
        Me.lblvalor9.Name = "lblvalor9"
        Me.lblvalor9.Size = New System.Drawing.Size(194, 25)
        Me.lblvalor9.TabIndex = 169
        Me.lblvalor9.Text = "Vacio"
        Me.lblvalor9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblnv9
        '
        Me.lblnv9.BackColor = System.Drawing.Color.Gray
        Me.lblnv9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnv9.ForeColor = System.Drawing.Color.Gold
        Me.lblnv9.Location = New System.Drawing.Point(570, 306)
        Me.lblnv9.Name = "lblnv9"
        Me.lblnv9.Size = New System.Drawing.Size(53, 25)
        Me.lblnv9.TabIndex = 168
        Me.lblnv9.Text = "0"
        Me.lblnv9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblvalor5
        '
        Me.lblvalor5.BackColor = System.Drawing.Color.NavajoWhite
        Me.lblvalor5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblvalor5.Location = New System.Drawing.Point(370, 202)
        Me.lblvalor5.Name = "lblvalor5"
        Me.lblvalor5.Size = New System.Drawing.Size(194, 25)
        Me.lblvalor5.TabIndex = 164
        Me.lblvalor5.Text = "Vacio"
        Me.lblvalor5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblvalor4
        '
        Me.lblvalor4.BackColor = System.Drawing.Color.NavajoWhite
        Me.lblvalor4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblvalor4.Location = New System.Drawing.Point(370, 176)
        Me.lblvalor4.Name = "lblvalor4"
        Me.lblvalor4.Size = New System.Drawing.Size(194, 25)
        Me.lblvalor4.TabIndex = 163
        Me.lblvalor4.Text = "Vacio"
        Me.lblvalor4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblvalor3
        '
        Me.lblvalor3.BackColor = System.Drawing.Color.NavajoWhite
        Me.lblvalor3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblvalor3.Location = New System.Drawing.Point(370, 150)
        Me.lblvalor3.Name = "lblvalor3"
        Me.lblvalor3.Size = New System.Drawing.Size(194, 25)
        Me.lblvalor3.TabIndex = 162
        Me.lblvalor3.Text = "Vacio"
        Me.lblvalor3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblvalor2
        '
        Me.lblvalor2.BackColor = System.Drawing.Color.NavajoWhite
        Me.lblvalor2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblvalor2.Location = New System.Drawing.Point(370, 124)
        Me.lblvalor2.Name = "lblvalor2"
        Me.lblvalor2.Size = New System.Drawing.Size(194, 25)
        Me.lblvalor2.TabIndex = 161
        Me.lblvalor2.Text = "Vacio"
        Me.lblvalor2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblvalor1
        '
        Me.lblvalor1.BackColor = System.Drawing.Color.NavajoWhite
        Me.lblvalor1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblvalor1.Location = New System.Drawing.Point(370, 98)
        Me.lblvalor1.Name = "lblvalor1"
        Me.lblvalor1.Size = New System.Drawing.Size(194, 25)
        Me.lblvalor1.TabIndex = 160
        Me.lblvalor1.Text = "Vacio"
        Me.lblvalor1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label34.ForeColor = System.Drawing.Color.White
        Me.Label34.Location = New System.Drawing.Point(370, 1)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(360, 22)
        Me.Label34.TabIndex = 138
        Me.Label34.Text = "Deducciones"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtbonificacionB
        '
        Me.txtbonificacionB.Enabled = False
        Me.txtbonificacionB.Location = New System.Drawing.Point(206, 277)
        Me.txtbonificacionB.MaxLength = 20
        Me.txtbonificacionB.Name = "txtbonificacionB"
        Me.txtbonificacionB.Size = New System.Drawing.Size(157, 25)
        Me.txtbonificacionB.TabIndex = 159
        Me.txtbonificacionB.Text = "0"
        Me.txtbonificacionB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Gray
        Me.Label30.ForeColor = System.Drawing.Color.White
        Me.Label30.Location = New System.Drawing.Point(3, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(360, 22)
        Me.Label30.TabIndex = 137
        Me.Label30.Text = "Cargos"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblnv6
        '
        Me.lblnv6.BackColor = System.Drawing.Color.Gray
        Me.lblnv6.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnv6.ForeColor = System.Drawing.Color.Gold
        Me.lblnv6.Location = New System.Drawing.Point(570, 228)
        Me.lblnv6.Name = "lblnv6"
        Me.lblnv6.Size = New System.Drawing.Size(53, 25)
        Me.lblnv6.TabIndex = 147
        Me.lblnv6.Text = "0"
        Me.lblnv6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkbonificacionb
        '
        Me.chkbonificacionb.BackColor = System.Drawing.Color.LightBlue
        Me.chkbonificacionb.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkbonificacionb.Location = New System.Drawing.Point(6, 277)
        Me.chkbonificacionb.Name = "chkbonificacionb"
        Me.chkbonificacionb.Size = New System.Drawing.Size(194, 25)
        Me.chkbonificacionb.TabIndex = 158
        Me.chkbonificacionb.Text = "Bonificación  B"
        Me.chkbonificacionb.UseVisualStyleBackColor = False
        '
        'lblnv8
        '
        Me.lblnv8.BackColor = System.Drawing.Color.Gray
        Me.lblnv8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnv8.ForeColor = System.Drawing.Color.Gold
        Me.lblnv8.Location = New System.Drawing.Point(570, 280)
        Me.lblnv8.Name = "lblnv8"
        Me.lblnv8.Size = New System.Drawing.Size(53, 25)
        Me.lblnv8.TabIndex = 149
        Me.lblnv8.Text = "0"
        Me.lblnv8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkbonificaciona
        '
        Me.chkbonificaciona.BackColor = System.Drawing.Color.LightBlue
        Me.chkbonificaciona.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkbonificaciona.Location = New System.Drawing.Point(6, 250)
        Me.chkbonificaciona.Name = "chkbonificaciona"
        Me.chkbonificaciona.Size = New System.Drawing.Size(194, 25)
        Me.chkbonificaciona.TabIndex = 157
        Me.chkbonificaciona.Text = "Bonificación  A"
        Me.chkbonificaciona.UseVisualStyleBackColor = False
        '
        'lblnv7
        '
        Me.lblnv7.BackColor = System.Drawing.Color.Gray
        Me.lblnv7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnv7.ForeColor = System.Drawing.Color.Gold
        Me.lblnv7.Location = New System.Drawing.Point(570, 254)
        Me.lblnv7.Name = "lblnv7"
        Me.lblnv7.Size = New System.Drawing.Size(53, 25)
        Me.lblnv7.TabIndex = 148
        Me.lblnv7.Text = "0"
        Me.lblnv7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtbonificacionA
        '
        Me.txtbonificacionA.Enabled = False
        Me.txtbonificacionA.Location = New System.Drawing.Point(206, 250)
        Me.txtbonificacionA.MaxLength = 20
        Me.txtbonificacionA.Name = "txtbonificacionA"
        Me.txtbonificacionA.Size = New System.Drawing.Size(157, 25)
        Me.txtbonificacionA.TabIndex = 156
        Me.txtbonificacionA.Text = "0"
        Me.txtbonificacionA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkhorasextraf
        '
        Me.chkhorasextraf.BackColor = System.Drawing.Color.LightCyan
        Me.chkhorasextraf.Enabled = False
        Me.chkhorasextraf.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkhorasextraf.Location = New System.Drawing.Point(6, 50)
        Me.chkhorasextraf.Name = "chkhorasextraf"
        Me.chkhorasextraf.Size = New System.Drawing.Size(194, 23)
        Me.chkhorasextraf.TabIndex = 136
        Me.chkhorasextraf.Text = "Horas Extras Fijas"
        Me.ToolTip1.SetToolTip(Me.chkhorasextraf, "Horas extras heredadas ")
        Me.chkhorasextraf.UseVisualStyleBackColor = False
        '
        'lbltotdiasadic
        '
        Me.lbltotdiasadic.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbltotdiasadic.Location = New System.Drawing.Point(263, 98)
        Me.lbltotdiasadic.Name = "lbltotdiasadic"
        Me.lbltotdiasadic.Size = New System.Drawing.Size(100, 23)
        Me.lbltotdiasadic.TabIndex = 155
        Me.lbltotdiasadic.Text = "0"
        Me.lbltotdiasadic.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nhorasextrasf
        '
        Me.nhorasextrasf.Enabled = False
        Me.nhorasextrasf.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nhorasextrasf.Location = New System.Drawing.Point(206, 50)
        Me.nhorasextrasf.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nhorasextrasf.Name = "nhorasextrasf"
        Me.nhorasextrasf.Size = New System.Drawing.Size(53, 23)
        Me.nhorasextrasf.TabIndex = 137
        Me.nhorasextrasf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ndiasadic
        '
        Me.ndiasadic.Enabled = False
        Me.ndiasadic.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ndiasadic.Location = New System.Drawing.Point(206, 98)
        Me.ndiasadic.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.ndiasadic.Name = "ndiasadic"
        Me.ndiasadic.Size = New System.Drawing.Size(53, 23)
        Me.ndiasadic.TabIndex = 154
        Me.ndiasadic.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbltothorasfalta
        '
        Me.lbltothorasfalta.BackColor = System.Drawing.Color.Gainsboro
        Me.lbltothorasfalta.Location = New System.Drawing.Point(627, 74)
        Me.lbltothorasfalta.Name = "lbltothorasfalta"
        Me.lbltothorasfalta.Size = New System.Drawing.Size(100, 23)
        Me.lbltothorasfalta.TabIndex = 138
        Me.lbltothorasfalta.Text = "0"
        Me.lbltothorasfalta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltothorasestrasf
        '
        Me.lbltothorasestrasf.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbltothorasestrasf.Location = New System.Drawing.Point(263, 50)
        Me.lbltothorasestrasf.Name = "lbltothorasestrasf"
        Me.lbltothorasestrasf.Size = New System.Drawing.Size(100, 23)
        Me.lbltothorasestrasf.TabIndex = 138
        Me.lbltothorasestrasf.Text = "0"
        Me.lbltothorasestrasf.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'nhorasfaltadas
        '
        Me.nhorasfaltadas.Enabled = False
        Me.nhorasfaltadas.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nhorasfaltadas.Location = New System.Drawing.Point(570, 74)
        Me.nhorasfaltadas.Name = "nhorasfaltadas"
        Me.nhorasfaltadas.Size = New System.Drawing.Size(53, 23)
        Me.nhorasfaltadas.TabIndex = 137
        '
        'chkdiasadic
        '
        Me.chkdiasadic.BackColor = System.Drawing.Color.LightCyan
        Me.chkdiasadic.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkdiasadic.Location = New System.Drawing.Point(5, 98)
        Me.chkdiasadic.Name = "chkdiasadic"
        Me.chkdiasadic.Size = New System.Drawing.Size(194, 23)
        Me.chkdiasadic.TabIndex = 153
        Me.chkdiasadic.Text = "Dias Adicionales"
        Me.chkdiasadic.UseVisualStyleBackColor = False
        '
        'chkhorasfalta
        '
        Me.chkhorasfalta.BackColor = System.Drawing.Color.Bisque
        Me.chkhorasfalta.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkhorasfalta.Location = New System.Drawing.Point(370, 74)
        Me.chkhorasfalta.Name = "chkhorasfalta"
        Me.chkhorasfalta.Size = New System.Drawing.Size(194, 23)
        Me.chkhorasfalta.TabIndex = 136
        Me.chkhorasfalta.Text = "Horas Faltadas"
        Me.chkhorasfalta.UseVisualStyleBackColor = False
        '
        'chkhorasadic
        '
        Me.chkhorasadic.BackColor = System.Drawing.Color.LightCyan
        Me.chkhorasadic.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkhorasadic.Location = New System.Drawing.Point(5, 74)
        Me.chkhorasadic.Name = "chkhorasadic"
        Me.chkhorasadic.Size = New System.Drawing.Size(194, 23)
        Me.chkhorasadic.TabIndex = 139
        Me.chkhorasadic.Text = "Horas Extras Adicionales"
        Me.chkhorasadic.UseVisualStyleBackColor = False
        '
        'lbltotdiasfalta
        '
        Me.lbltotdiasfalta.BackColor = System.Drawing.Color.Gainsboro
        Me.lbltotdiasfalta.Location = New System.Drawing.Point(627, 50)
        Me.lbltotdiasfalta.Name = "lbltotdiasfalta"
        Me.lbltotdiasfalta.Size = New System.Drawing.Size(100, 23)
        Me.lbltotdiasfalta.TabIndex = 135
        Me.lbltotdiasfalta.Text = "0"
        Me.lbltotdiasfalta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkcomisiones
        '
        Me.chkcomisiones.BackColor = System.Drawing.Color.LightBlue
        Me.chkcomisiones.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcomisiones.Location = New System.Drawing.Point(6, 223)
        Me.chkcomisiones.Name = "chkcomisiones"
        Me.chkcomisiones.Size = New System.Drawing.Size(194, 25)
        Me.chkcomisiones.TabIndex = 152
        Me.chkcomisiones.Text = "Comisiones"
        Me.chkcomisiones.UseVisualStyleBackColor = False
        '
        'ndiasfaltados
        '
        Me.ndiasfaltados.Enabled = False
        Me.ndiasfaltados.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ndiasfaltados.Location = New System.Drawing.Point(570, 50)
        Me.ndiasfaltados.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.ndiasfaltados.Name = "ndiasfaltados"
        Me.ndiasfaltados.Size = New System.Drawing.Size(53, 23)
        Me.ndiasfaltados.TabIndex = 134
        '
        'nhorasextrasad
        '
        Me.nhorasextrasad.Enabled = False
        Me.nhorasextrasad.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nhorasextrasad.Location = New System.Drawing.Point(206, 74)
        Me.nhorasextrasad.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nhorasextrasad.Name = "nhorasextrasad"
        Me.nhorasextrasad.Size = New System.Drawing.Size(53, 23)
        Me.nhorasextrasad.TabIndex = 140
        Me.nhorasextrasad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkdiasfalta
        '
        Me.chkdiasfalta.BackColor = System.Drawing.Color.Bisque
        Me.chkdiasfalta.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkdiasfalta.Location = New System.Drawing.Point(370, 50)
        Me.chkdiasfalta.Name = "chkdiasfalta"
        Me.chkdiasfalta.Size = New System.Drawing.Size(194, 23)
        Me.chkdiasfalta.TabIndex = 133
        Me.chkdiasfalta.Text = "Dias Faltados"
        Me.chkdiasfalta.UseVisualStyleBackColor = False
        '
        'txtcomisionesAll
        '
        Me.txtcomisionesAll.Enabled = False
        Me.txtcomisionesAll.Location = New System.Drawing.Point(206, 223)
        Me.txtcomisionesAll.MaxLength = 20
        Me.txtcomisionesAll.Name = "txtcomisionesAll"
        Me.txtcomisionesAll.Size = New System.Drawing.Size(157, 25)
        Me.txtcomisionesAll.TabIndex = 151
        Me.txtcomisionesAll.Text = "0"
        Me.txtcomisionesAll.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkdescdeuda
        '
        Me.chkdescdeuda.BackColor = System.Drawing.Color.Bisque
        Me.chkdescdeuda.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkdescdeuda.Location = New System.Drawing.Point(370, 26)
        Me.chkdescdeuda.Name = "chkdescdeuda"
        Me.chkdescdeuda.Size = New System.Drawing.Size(194, 23)
        Me.chkdescdeuda.TabIndex = 132
        Me.chkdescdeuda.Text = "Descontar por deuda"
        Me.chkdescdeuda.UseVisualStyleBackColor = False
        '
        'txtdescuentadeuda
        '
        Me.txtdescuentadeuda.Enabled = False
        Me.txtdescuentadeuda.Location = New System.Drawing.Point(570, 24)
        Me.txtdescuentadeuda.MaxLength = 20
        Me.txtdescuentadeuda.Name = "txtdescuentadeuda"
        Me.txtdescuentadeuda.Size = New System.Drawing.Size(157, 25)
        Me.txtdescuentadeuda.TabIndex = 131
        Me.txtdescuentadeuda.Text = "0"
        Me.txtdescuentadeuda.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbltothorasadic
        '
        Me.lbltothorasadic.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbltothorasadic.Location = New System.Drawing.Point(263, 74)
        Me.lbltothorasadic.Name = "lbltothorasadic"
        Me.lbltothorasadic.Size = New System.Drawing.Size(100, 23)
        Me.lbltothorasadic.TabIndex = 141
        Me.lbltothorasadic.Text = "0"
        Me.lbltothorasadic.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblnv2
        '
        Me.lblnv2.BackColor = System.Drawing.Color.Gray
        Me.lblnv2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnv2.ForeColor = System.Drawing.Color.Gold
        Me.lblnv2.Location = New System.Drawing.Point(570, 124)
        Me.lblnv2.Name = "lblnv2"
        Me.lblnv2.Size = New System.Drawing.Size(53, 25)
        Me.lblnv2.TabIndex = 122
        Me.lblnv2.Text = "0"
        Me.lblnv2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbltothorasbonoa
        '
        Me.lbltothorasbonoa.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbltothorasbonoa.Location = New System.Drawing.Point(263, 170)
        Me.lbltothorasbonoa.Name = "lbltothorasbonoa"
        Me.lbltothorasbonoa.Size = New System.Drawing.Size(100, 23)
        Me.lbltothorasbonoa.TabIndex = 150
        Me.lbltothorasbonoa.Text = "0"
        Me.lbltothorasbonoa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblnv3
        '
        Me.lblnv3.BackColor = System.Drawing.Color.Gray
        Me.lblnv3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnv3.ForeColor = System.Drawing.Color.Gold
        Me.lblnv3.Location = New System.Drawing.Point(570, 150)
        Me.lblnv3.Name = "lblnv3"
        Me.lblnv3.Size = New System.Drawing.Size(53, 25)
        Me.lblnv3.TabIndex = 124
        Me.lblnv3.Text = "0"
        Me.lblnv3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkdiasfer
        '
        Me.chkdiasfer.BackColor = System.Drawing.Color.LightCyan
        Me.chkdiasfer.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkdiasfer.Location = New System.Drawing.Point(5, 122)
        Me.chkdiasfer.Name = "chkdiasfer"
        Me.chkdiasfer.Size = New System.Drawing.Size(194, 23)
        Me.chkdiasfer.TabIndex = 142
        Me.chkdiasfer.Text = "Dias Feriados"
        Me.chkdiasfer.UseVisualStyleBackColor = False
        '
        'lblnv1
        '
        Me.lblnv1.BackColor = System.Drawing.Color.Gray
        Me.lblnv1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnv1.ForeColor = System.Drawing.Color.Gold
        Me.lblnv1.Location = New System.Drawing.Point(570, 98)
        Me.lblnv1.Name = "lblnv1"
        Me.lblnv1.Size = New System.Drawing.Size(53, 25)
        Me.lblnv1.TabIndex = 120
        Me.lblnv1.Text = "0"
        Me.lblnv1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nhorasbonoA
        '
        Me.nhorasbonoA.Enabled = False
        Me.nhorasbonoA.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nhorasbonoA.Location = New System.Drawing.Point(206, 170)
        Me.nhorasbonoA.Name = "nhorasbonoA"
        Me.nhorasbonoA.Size = New System.Drawing.Size(53, 23)
        Me.nhorasbonoA.TabIndex = 149
        Me.nhorasbonoA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblnv5
        '
        Me.lblnv5.BackColor = System.Drawing.Color.Gray
        Me.lblnv5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnv5.ForeColor = System.Drawing.Color.Gold
        Me.lblnv5.Location = New System.Drawing.Point(570, 202)
        Me.lblnv5.Name = "lblnv5"
        Me.lblnv5.Size = New System.Drawing.Size(53, 25)
        Me.lblnv5.TabIndex = 128
        Me.lblnv5.Text = "0"
        Me.lblnv5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ndiasferi
        '
        Me.ndiasferi.Enabled = False
        Me.ndiasferi.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ndiasferi.Location = New System.Drawing.Point(206, 122)
        Me.ndiasferi.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.ndiasferi.Name = "ndiasferi"
        Me.ndiasferi.Size = New System.Drawing.Size(53, 23)
        Me.ndiasferi.TabIndex = 143
        Me.ndiasferi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblnv4
        '
        Me.lblnv4.BackColor = System.Drawing.Color.Gray
        Me.lblnv4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnv4.ForeColor = System.Drawing.Color.Gold
        Me.lblnv4.Location = New System.Drawing.Point(570, 176)
        Me.lblnv4.Name = "lblnv4"
        Me.lblnv4.Size = New System.Drawing.Size(53, 25)
        Me.lblnv4.TabIndex = 126
        Me.lblnv4.Text = "0"
        Me.lblnv4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkhorasbonoa
        '
        Me.chkhorasbonoa.BackColor = System.Drawing.Color.LightCyan
        Me.chkhorasbonoa.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkhorasbonoa.Location = New System.Drawing.Point(6, 170)
        Me.chkhorasbonoa.Name = "chkhorasbonoa"
        Me.chkhorasbonoa.Size = New System.Drawing.Size(194, 23)
        Me.chkhorasbonoa.TabIndex = 148
        Me.chkhorasbonoa.Text = "Horas del Bono A."
        Me.chkhorasbonoa.UseVisualStyleBackColor = False
        '
        'lbltotdiasfer
        '
        Me.lbltotdiasfer.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbltotdiasfer.Location = New System.Drawing.Point(263, 122)
        Me.lbltotdiasfer.Name = "lbltotdiasfer"
        Me.lbltotdiasfer.Size = New System.Drawing.Size(100, 23)
        Me.lbltotdiasfer.TabIndex = 144
        Me.lbltotdiasfer.Text = "0"
        Me.lbltotdiasfer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotdiasbonoa
        '
        Me.lbltotdiasbonoa.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lbltotdiasbonoa.Location = New System.Drawing.Point(263, 146)
        Me.lbltotdiasbonoa.Name = "lbltotdiasbonoa"
        Me.lbltotdiasbonoa.Size = New System.Drawing.Size(100, 23)
        Me.lbltotdiasbonoa.TabIndex = 147
        Me.lbltotdiasbonoa.Text = "0"
        Me.lbltotdiasbonoa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkdiasbonoa
        '
        Me.chkdiasbonoa.BackColor = System.Drawing.Color.LightCyan
        Me.chkdiasbonoa.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkdiasbonoa.Location = New System.Drawing.Point(5, 146)
        Me.chkdiasbonoa.Name = "chkdiasbonoa"
        Me.chkdiasbonoa.Size = New System.Drawing.Size(194, 23)
        Me.chkdiasbonoa.TabIndex = 145
        Me.chkdiasbonoa.Text = "Dias del Bono A."
        Me.chkdiasbonoa.UseVisualStyleBackColor = False
        '
        'ndiasbonoA
        '
        Me.ndiasbonoA.Enabled = False
    End Sub

End Class
