Partial Class compras
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(compras))
        grppro.Size = New System.Drawing.Size(342, 78)
        grppro.TabIndex = 219
        grppro.TabStop = False
        grppro.Text = "Costos Directos - Recargos"
        '
        'Label146
        '
        Label146.AutoSize = True
        Label146.BackColor = System.Drawing.Color.Transparent
        Label146.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label146.Location = New System.Drawing.Point(181, 14)
        Label146.Name = "Label146"
        Label146.Size = New System.Drawing.Size(81, 17)
        Label146.TabIndex = 202
        Label146.Text = "No Incluidos"
        '
        'Label145
        '
        Label145.AutoSize = True
        Label145.BackColor = System.Drawing.Color.Transparent
        Label145.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label145.Location = New System.Drawing.Point(11, 14)
        Label145.Name = "Label145"
        Label145.Size = New System.Drawing.Size(148, 17)
        Label145.TabIndex = 196
        Label145.Text = "Incluidos en Documento"
        '
        'Label77
        '
        Label77.AutoSize = True
        Label77.BackColor = System.Drawing.Color.Transparent
        Label77.Location = New System.Drawing.Point(297, 28)
        Label77.Name = "Label77"
        Label77.Size = New System.Drawing.Size(22, 17)
        Label77.TabIndex = 201
        Label77.Text = "Bs"
        '
        'Label86
        '
        Label86.AutoSize = True
        Label86.BackColor = System.Drawing.Color.Transparent
        Label86.Location = New System.Drawing.Point(59, 28)
        Label86.Name = "Label86"
        Label86.Size = New System.Drawing.Size(22, 17)
        Label86.TabIndex = 189
        Label86.Text = "Bs"
        '
        'Label78
        '
        Label78.AutoSize = True
        Label78.BackColor = System.Drawing.Color.Transparent
        Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label78.ForeColor = System.Drawing.Color.Navy
        Label78.Location = New System.Drawing.Point(248, 31)
        Label78.Name = "Label78"
        Label78.Size = New System.Drawing.Size(46, 13)
        Label78.TabIndex = 199
        Label78.Text = "Flete 2"
        '
        'txtflt
        '
        txtflt.Location = New System.Drawing.Point(14, 47)
        txtflt.MaxLength = 12
        txtflt.Name = "txtflt"
        txtflt.Size = New System.Drawing.Size(73, 25)
        txtflt.TabIndex = 15
        txtflt.Tag = "."
        txtflt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtfl1
        '
        txtfl1.Location = New System.Drawing.Point(179, 47)
        txtfl1.MaxLength = 12
        txtfl1.Name = "txtfl1"
        txtfl1.Size = New System.Drawing.Size(73, 25)
        txtfl1.TabIndex = 17
        txtfl1.Tag = "."
        txtfl1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label79
        '
        Label79.AutoSize = True
        Label79.BackColor = System.Drawing.Color.Transparent
        Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label79.ForeColor = System.Drawing.Color.Navy
        Label79.Location = New System.Drawing.Point(184, 31)
        Label79.Name = "Label79"
        Label79.Size = New System.Drawing.Size(46, 13)
        Label79.TabIndex = 196
        Label79.Text = "Flete 1"
        '
        'Label87
        '
        Label87.AutoSize = True
        Label87.BackColor = System.Drawing.Color.Transparent
        Label87.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label87.ForeColor = System.Drawing.Color.Navy
        Label87.Location = New System.Drawing.Point(84, 31)
        Label87.Name = "Label87"
        Label87.Size = New System.Drawing.Size(41, 13)
        Label87.TabIndex = 191
        Label87.Text = "Otros "
        '
        'Label80
        '
        Label80.AutoSize = True
        Label80.BackColor = System.Drawing.Color.Transparent
        Label80.Location = New System.Drawing.Point(230, 29)
        Label80.Name = "Label80"
        Label80.Size = New System.Drawing.Size(22, 17)
        Label80.TabIndex = 197
        Label80.Text = "Bs"
        '
        'txtotr
        '
        txtotr.Location = New System.Drawing.Point(93, 47)
        txtotr.MaxLength = 12
        txtotr.Name = "txtotr"
        txtotr.Size = New System.Drawing.Size(73, 25)
        txtotr.TabIndex = 16
        txtotr.Tag = "."
        txtotr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtfl2
        '
        txtfl2.Location = New System.Drawing.Point(258, 47)
        txtfl2.MaxLength = 12
        txtfl2.Name = "txtfl2"
        txtfl2.Size = New System.Drawing.Size(73, 25)
        txtfl2.TabIndex = 18
        txtfl2.Tag = "."
        txtfl2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label85
        '
        Label85.AutoSize = True
        Label85.BackColor = System.Drawing.Color.Transparent
        Label85.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label85.ForeColor = System.Drawing.Color.Navy
        Label85.Location = New System.Drawing.Point(11, 31)
        Label85.Name = "Label85"
        Label85.Size = New System.Drawing.Size(35, 13)
        Label85.TabIndex = 188
        Label85.Text = "Flete"
        '
        'Label88
        '
        Label88.AutoSize = True
        Label88.BackColor = System.Drawing.Color.Transparent
        Label88.Location = New System.Drawing.Point(125, 28)
        Label88.Name = "Label88"
        Label88.Size = New System.Drawing.Size(22, 17)
        Label88.TabIndex = 193
        Label88.Text = "Bs"
        '
        'Button10
        '
        Button10.Enabled = False
        Button10.Location = New System.Drawing.Point(3, 24)
        Button10.Name = "Button10"
        Button10.Size = New System.Drawing.Size(34, 25)
        Button10.TabIndex = 1
        Button10.Text = "..."
        Button10.UseVisualStyleBackColor = True
        '
        'Label127
        '
        Label127.BackColor = System.Drawing.Color.SteelBlue
        Label127.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label127.ForeColor = System.Drawing.Color.White
        Label127.Location = New System.Drawing.Point(3, 52)
        Label127.Name = "Label127"
        Label127.Size = New System.Drawing.Size(719, 21)
        Label127.TabIndex = 223
        Label127.Text = "2. Datos del Documento"
        '
        'Label126
        '
        Label126.BackColor = System.Drawing.Color.SteelBlue
        Label126.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label126.ForeColor = System.Drawing.Color.White
        Label126.Location = New System.Drawing.Point(3, 0)
        Label126.Name = "Label126"
        Label126.Size = New System.Drawing.Size(685, 21)
        Label126.TabIndex = 222
        Label126.Text = "1. Proveedor"
        '
        'GroupBox6
        '
        GroupBox6.Controls.Add(rnc)
        GroupBox6.Controls.Add(rba)
        GroupBox6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox6.Location = New System.Drawing.Point(3, 76)
        GroupBox6.Name = "GroupBox6"
        GroupBox6.Size = New System.Drawing.Size(126, 65)
        GroupBox6.TabIndex = 212
        GroupBox6.TabStop = False
        GroupBox6.Text = "Tipo Documento"
        '
        'rnc
        '
        rnc.AutoSize = True
        rnc.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        rnc.Location = New System.Drawing.Point(12, 41)
        rnc.Name = "rnc"
        rnc.Size = New System.Drawing.Size(111, 19)
        rnc.TabIndex = 89
        rnc.Text = "Nota de Crédito"
        rnc.UseVisualStyleBackColor = True
        '
        'rba
        '
        rba.AutoSize = True
        rba.Checked = True
        rba.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        rba.Location = New System.Drawing.Point(12, 19)
        rba.Name = "rba"
        rba.Size = New System.Drawing.Size(66, 19)
        rba.TabIndex = 2
        rba.TabStop = True
        rba.Text = "Factura"
        rba.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        GroupBox2.Controls.Add(Label167)
        GroupBox2.Controls.Add(Label68)
        GroupBox2.Controls.Add(Label65)
        GroupBox2.Controls.Add(txtdescuentog4)
        GroupBox2.Controls.Add(Label63)
        GroupBox2.Controls.Add(Label29)
        GroupBox2.Controls.Add(txtdescuentogex)
        GroupBox2.Controls.Add(txtdescuentog3)
        GroupBox2.Controls.Add(txtdescuentog2)
        GroupBox2.Controls.Add(Label49)
        GroupBox2.Controls.Add(Label76)
        GroupBox2.Controls.Add(txtdescuentog1)
        GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox2.Location = New System.Drawing.Point(505, 76)
        GroupBox2.Name = "GroupBox2"
        GroupBox2.Size = New System.Drawing.Size(217, 206)
        GroupBox2.TabIndex = 218
        GroupBox2.TabStop = False
        GroupBox2.Text = "Descuentos de Ajuste"
        '
        'Label167
        '
        Label167.BackColor = System.Drawing.Color.Transparent
        Label167.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label167.Location = New System.Drawing.Point(10, 155)
        Label167.Name = "Label167"
        Label167.Size = New System.Drawing.Size(95, 19)
        Label167.TabIndex = 218
        Label167.Text = "Dcto. Sobre B.I"
        Label167.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label68
        '
        Label68.BackColor = System.Drawing.Color.Transparent
        Label68.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label68.Location = New System.Drawing.Point(10, 180)
        Label68.Name = "Label68"
        Label68.Size = New System.Drawing.Size(95, 19)
        Label68.TabIndex = 216
        Label68.Text = "Dcto. Sobre B.I"
        Label68.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label65
        '
        Label65.BackColor = System.Drawing.Color.Transparent
        Label65.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label65.Location = New System.Drawing.Point(10, 130)
        Label65.Name = "Label65"
        Label65.Size = New System.Drawing.Size(95, 19)
        Label65.TabIndex = 215
        Label65.Text = "Dcto. Sobre B.I"
        Label65.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdescuentog4
        '
        txtdescuentog4.Location = New System.Drawing.Point(110, 152)
        txtdescuentog4.MaxLength = 13
        txtdescuentog4.Name = "txtdescuentog4"
        txtdescuentog4.Size = New System.Drawing.Size(101, 25)
        txtdescuentog4.TabIndex = 217
        txtdescuentog4.Tag = "."
        txtdescuentog4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label63
        '
        Label63.BackColor = System.Drawing.Color.Transparent
        Label63.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label63.Location = New System.Drawing.Point(9, 105)
        Label63.Name = "Label63"
        Label63.Size = New System.Drawing.Size(95, 19)
        Label63.TabIndex = 214
        Label63.Text = "Dcto. Sobre B.I"
        Label63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Label29.BackColor = System.Drawing.Color.Transparent
        Label29.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label29.Location = New System.Drawing.Point(9, 80)
        Label29.Name = "Label29"
        Label29.Size = New System.Drawing.Size(95, 19)
        Label29.TabIndex = 213
        Label29.Text = "Dcto. Sobre B.I"
        Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdescuentogex
        '
        txtdescuentogex.Location = New System.Drawing.Point(110, 177)
        txtdescuentogex.MaxLength = 13
        txtdescuentogex.Name = "txtdescuentogex"
        txtdescuentogex.Size = New System.Drawing.Size(101, 25)
        txtdescuentogex.TabIndex = 212
        txtdescuentogex.Tag = "."
        txtdescuentogex.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtdescuentog3
        '
        txtdescuentog3.Location = New System.Drawing.Point(110, 127)
        txtdescuentog3.MaxLength = 13
        txtdescuentog3.Name = "txtdescuentog3"
        txtdescuentog3.Size = New System.Drawing.Size(101, 25)
        txtdescuentog3.TabIndex = 211
        txtdescuentog3.Tag = "."
        txtdescuentog3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtdescuentog2
        '
        txtdescuentog2.Location = New System.Drawing.Point(110, 102)
        txtdescuentog2.MaxLength = 13
        txtdescuentog2.Name = "txtdescuentog2"
        txtdescuentog2.Size = New System.Drawing.Size(101, 25)
        txtdescuentog2.TabIndex = 210
        txtdescuentog2.Tag = "."
        txtdescuentog2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label49
        '
        Label49.BackColor = System.Drawing.Color.Transparent
        Label49.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Label49.ForeColor = System.Drawing.Color.DarkRed
        Label49.Location = New System.Drawing.Point(6, 15)
        Label49.Name = "Label49"
        Label49.Size = New System.Drawing.Size(205, 45)
        Label49.TabIndex = 209
        Label49.Text = "Descuentos por monto sobre Bases ""No Afecta costos de productos sino Bases Impon" & _
    "ibles"""
        '
        'Label76
        '
        Label76.BackColor = System.Drawing.Color.Transparent
        Label76.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label76.Location = New System.Drawing.Point(6, 58)
        Label76.Name = "Label76"
        Label76.Size = New System.Drawing.Size(204, 19)
        Label76.TabIndex = 95
        Label76.Text = "Dcto. Sobre Base Imp"
        Label76.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdescuentog1
        '
        txtdescuentog1.Location = New System.Drawing.Point(110, 77)
        txtdescuentog1.MaxLength = 13
        txtdescuentog1.Name = "txtdescuentog1"
        txtdescuentog1.Size = New System.Drawing.Size(101, 25)
        txtdescuentog1.TabIndex = 9
        txtdescuentog1.Tag = "."
        txtdescuentog1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox10
        '
        GroupBox10.Controls.Add(Label26)
        GroupBox10.Controls.Add(txtemite)
        GroupBox10.Controls.Add(txtaplica)
        GroupBox10.Controls.Add(Label11)
        GroupBox10.Controls.Add(txtvence)
        GroupBox10.Controls.Add(Label12)
        GroupBox10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox10.Location = New System.Drawing.Point(134, 76)
        GroupBox10.Name = "GroupBox10"
        GroupBox10.Size = New System.Drawing.Size(180, 102)
        GroupBox10.TabIndex = 215
        GroupBox10.TabStop = False
        GroupBox10.Text = "Fechas"
        '
        'Label26
        '
        Label26.BackColor = System.Drawing.Color.Transparent
        Label26.ForeColor = System.Drawing.Color.Red
        Label26.Location = New System.Drawing.Point(4, 72)
        Label26.Name = "Label26"
        Label26.Size = New System.Drawing.Size(81, 18)
        Label26.TabIndex = 211
        Label26.Text = "**Registro"
        Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtemite
        '
        txtemite.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtemite.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        txtemite.ImeMode = System.Windows.Forms.ImeMode.NoControl
        txtemite.Location = New System.Drawing.Point(86, 18)
        txtemite.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        txtemite.Name = "txtemite"
        txtemite.Size = New System.Drawing.Size(88, 25)
        txtemite.TabIndex = 4
        '
        'txtaplica
        '
        txtaplica.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtaplica.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        txtaplica.ImeMode = System.Windows.Forms.ImeMode.NoControl
        txtaplica.Location = New System.Drawing.Point(86, 70)
        txtaplica.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        txtaplica.Name = "txtaplica"
        txtaplica.Size = New System.Drawing.Size(88, 25)
        txtaplica.TabIndex = 210
        '
        'Label11
        '
        Label11.BackColor = System.Drawing.Color.Transparent
        Label11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label11.Location = New System.Drawing.Point(9, 22)
        Label11.Name = "Label11"
        Label11.Size = New System.Drawing.Size(78, 20)
        Label11.TabIndex = 90
        Label11.Text = "Emisión"
        Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtvence
        '
        txtvence.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtvence.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        txtvence.ImeMode = System.Windows.Forms.ImeMode.NoControl
        txtvence.Location = New System.Drawing.Point(86, 44)
        txtvence.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        txtvence.Name = "txtvence"
        txtvence.Size = New System.Drawing.Size(88, 25)
        txtvence.TabIndex = 5
        '
        'Label12
        '
        Label12.BackColor = System.Drawing.Color.Transparent
        Label12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label12.Location = New System.Drawing.Point(4, 49)
        Label12.Name = "Label12"
        Label12.Size = New System.Drawing.Size(82, 18)
        Label12.TabIndex = 92
        Label12.Text = "Vencimiento"
        Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox11
        '
        GroupBox11.Controls.Add(txtna)
        GroupBox11.Controls.Add(txtnumfac)
        GroupBox11.Controls.Add(Label13)
        GroupBox11.Controls.Add(Label74)
        GroupBox11.Controls.Add(txtcontrol)
        GroupBox11.Controls.Add(Label14)
        GroupBox11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox11.Location = New System.Drawing.Point(135, 177)
        GroupBox11.Name = "GroupBox11"
        GroupBox11.Size = New System.Drawing.Size(179, 105)
        GroupBox11.TabIndex = 216
        GroupBox11.TabStop = False
        GroupBox11.Text = "Numeros"
        '
        'txtna
        '
        txtna.Enabled = False
        txtna.Location = New System.Drawing.Point(85, 73)
        txtna.MaxLength = 20
        txtna.Name = "txtna"
        txtna.Size = New System.Drawing.Size(88, 25)
        txtna.TabIndex = 8
        '
        'txtnumfac
        '
        txtnumfac.Location = New System.Drawing.Point(85, 17)
        txtnumfac.MaxLength = 20
        txtnumfac.Name = "txtnumfac"
        txtnumfac.Size = New System.Drawing.Size(88, 25)
        txtnumfac.TabIndex = 6
        '
        'Label13
        '
        Label13.BackColor = System.Drawing.Color.Transparent
        Label13.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label13.Location = New System.Drawing.Point(6, 21)
        Label13.Name = "Label13"
        Label13.Size = New System.Drawing.Size(73, 18)
        Label13.TabIndex = 94
        Label13.Text = "Factura #"
        Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label74
        '
        Label74.BackColor = System.Drawing.Color.Transparent
        Label74.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label74.ForeColor = System.Drawing.Color.Red
        Label74.Location = New System.Drawing.Point(6, 77)
        Label74.Name = "Label74"
        Label74.Size = New System.Drawing.Size(73, 15)
        Label74.TabIndex = 206
        Label74.Text = "Fct Afecta"
        Label74.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcontrol
        '
        txtcontrol.Location = New System.Drawing.Point(85, 45)
        txtcontrol.MaxLength = 20
        txtcontrol.Name = "txtcontrol"
        txtcontrol.Size = New System.Drawing.Size(88, 25)
        txtcontrol.TabIndex = 7
        '
        'Label14
        '
        Label14.BackColor = System.Drawing.Color.Transparent
        Label14.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label14.Location = New System.Drawing.Point(6, 48)
        Label14.Name = "Label14"
        Label14.Size = New System.Drawing.Size(73, 15)
        Label14.TabIndex = 96
        Label14.Text = "Control #"
        Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox12
        '
        GroupBox12.Controls.Add(Label23)
        GroupBox12.Controls.Add(Label90)
        GroupBox12.Controls.Add(Label17)
        GroupBox12.Controls.Add(Label22)
        GroupBox12.Controls.Add(txtdesc2)
        GroupBox12.Controls.Add(Label9)
        GroupBox12.Controls.Add(txtdesc3)
        GroupBox12.Controls.Add(txtdesc1)
        GroupBox12.Controls.Add(Label24)
        GroupBox12.Controls.Add(Label25)
        GroupBox12.Controls.Add(txtrec)
        GroupBox12.Controls.Add(Label16)
        GroupBox12.Controls.Add(Label21)
        GroupBox12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox12.Location = New System.Drawing.Point(320, 76)
        GroupBox12.Name = "GroupBox12"
        GroupBox12.Size = New System.Drawing.Size(179, 206)
        GroupBox12.TabIndex = 217
        GroupBox12.TabStop = False
        GroupBox12.Text = "Descuentos y Recargos"
        '
        'Label23
        '
        Label23.BackColor = System.Drawing.Color.Transparent
        Label23.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label23.Location = New System.Drawing.Point(12, 137)
        Label23.Name = "Label23"
        Label23.Size = New System.Drawing.Size(91, 26)
        Label23.TabIndex = 110
        Label23.Text = "Descuento 3"
        Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label90
        '
        Label90.BackColor = System.Drawing.Color.Transparent
        Label90.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Label90.ForeColor = System.Drawing.Color.DarkRed
        Label90.Location = New System.Drawing.Point(9, 19)
        Label90.Name = "Label90"
        Label90.Size = New System.Drawing.Size(147, 58)
        Label90.TabIndex = 209
        Label90.Text = "Descuentos y/o Recargos Incluidos en Compra  (Porcentuales %) Aplicado sobre Todo" & _
    " el Documento"
        '
        'Label17
        '
        Label17.AutoSize = True
        Label17.BackColor = System.Drawing.Color.Transparent
        Label17.Location = New System.Drawing.Point(151, 112)
        Label17.Name = "Label17"
        Label17.Size = New System.Drawing.Size(19, 17)
        Label17.TabIndex = 108
        Label17.Text = "%"
        '
        'Label22
        '
        Label22.AutoSize = True
        Label22.BackColor = System.Drawing.Color.Transparent
        Label22.Location = New System.Drawing.Point(151, 142)
        Label22.Name = "Label22"
        Label22.Size = New System.Drawing.Size(19, 17)
        Label22.TabIndex = 111
        Label22.Text = "%"
        '
        'txtdesc2
        '
        txtdesc2.Location = New System.Drawing.Point(106, 108)
        txtdesc2.MaxLength = 8
        txtdesc2.Name = "txtdesc2"
        txtdesc2.Size = New System.Drawing.Size(39, 25)
        txtdesc2.TabIndex = 10
        txtdesc2.Tag = "."
        txtdesc2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Label9.BackColor = System.Drawing.Color.Transparent
        Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label9.Location = New System.Drawing.Point(15, 80)
        Label9.Name = "Label9"
        Label9.Size = New System.Drawing.Size(88, 25)
        Label9.TabIndex = 95
        Label9.Text = "Descuento 1"
        Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtdesc3
        '
        txtdesc3.Location = New System.Drawing.Point(106, 137)
        txtdesc3.MaxLength = 8
        txtdesc3.Name = "txtdesc3"
        txtdesc3.Size = New System.Drawing.Size(39, 25)
        txtdesc3.TabIndex = 11
        txtdesc3.Tag = "."
        txtdesc3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtdesc1
        '
        txtdesc1.Location = New System.Drawing.Point(106, 80)
        txtdesc1.MaxLength = 8
        txtdesc1.Name = "txtdesc1"
        txtdesc1.Size = New System.Drawing.Size(39, 25)
        txtdesc1.TabIndex = 9
        txtdesc1.Tag = "."
        txtdesc1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Label24.AutoSize = True
        Label24.BackColor = System.Drawing.Color.Transparent
        Label24.Location = New System.Drawing.Point(151, 170)
        Label24.Name = "Label24"
        Label24.Size = New System.Drawing.Size(19, 17)
        Label24.TabIndex = 114
        Label24.Text = "%"
        '
        'Label25
        '
        Label25.BackColor = System.Drawing.Color.Transparent
        Label25.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label25.ForeColor = System.Drawing.Color.Navy
        Label25.Location = New System.Drawing.Point(12, 166)
        Label25.Name = "Label25"
        Label25.Size = New System.Drawing.Size(91, 25)
        Label25.TabIndex = 113
        Label25.Text = "Recargo"
        Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtrec
        '
        txtrec.Location = New System.Drawing.Point(106, 166)
        txtrec.MaxLength = 8
        txtrec.Name = "txtrec"
        txtrec.Size = New System.Drawing.Size(39, 25)
        txtrec.TabIndex = 12
        txtrec.Tag = "."
        txtrec.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Label16.AutoSize = True
        Label16.BackColor = System.Drawing.Color.Transparent
        Label16.Location = New System.Drawing.Point(151, 83)
        Label16.Name = "Label16"
        Label16.Size = New System.Drawing.Size(19, 17)
        Label16.TabIndex = 105
        Label16.Text = "%"
        '
        'Label21
        '
        Label21.BackColor = System.Drawing.Color.Transparent
        Label21.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label21.Location = New System.Drawing.Point(15, 108)
        Label21.Name = "Label21"
        Label21.Size = New System.Drawing.Size(88, 25)
        Label21.TabIndex = 107
        Label21.Text = "Descuento 2"
        Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btncancelpaso1
        '
        btncancelpaso1.Enabled = False
        btncancelpaso1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btncancelpaso1.Image = My.Resources.Resources.diskcancel
        btncancelpaso1.Location = New System.Drawing.Point(449, 422)
        btncancelpaso1.Name = "btncancelpaso1"
        btncancelpaso1.Size = New System.Drawing.Size(117, 86)
        btncancelpaso1.TabIndex = 24
        btncancelpaso1.Text = "Cancelar"
        btncancelpaso1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        ToolTip1.SetToolTip(btncancelpaso1, "Cancela la creacion de una (Nueva compra) ")
        btncancelpaso1.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        GroupBox8.Controls.Add(Rbcont)
        GroupBox8.Controls.Add(rbcre)
        GroupBox8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox8.Location = New System.Drawing.Point(2, 143)
        GroupBox8.Name = "GroupBox8"
        GroupBox8.Size = New System.Drawing.Size(126, 68)
        GroupBox8.TabIndex = 213
        GroupBox8.TabStop = False
        GroupBox8.Text = "Condición"
        '
        'Rbcont
        '
        Rbcont.AutoSize = True
        Rbcont.Checked = True
        Rbcont.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Rbcont.Location = New System.Drawing.Point(12, 19)
        Rbcont.Name = "Rbcont"
        Rbcont.Size = New System.Drawing.Size(72, 19)
        Rbcont.TabIndex = 3
        Rbcont.TabStop = True
        Rbcont.Text = "Contado"
        Rbcont.UseVisualStyleBackColor = True
        '
        'rbcre
        '
        rbcre.AutoSize = True
        rbcre.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        rbcre.Location = New System.Drawing.Point(12, 41)
        rbcre.Name = "rbcre"
        rbcre.Size = New System.Drawing.Size(65, 19)
        rbcre.TabIndex = 88
        rbcre.Text = "Crédito"
        rbcre.UseVisualStyleBackColor = True
        '
        'btnfinpaso1
        '
        btnfinpaso1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        btnfinpaso1.ForeColor = System.Drawing.Color.Blue
        btnfinpaso1.Image = CType(resources.GetObject("btnfinpaso1.Image"), System.Drawing.Image)
        btnfinpaso1.Location = New System.Drawing.Point(572, 422)
        btnfinpaso1.Name = "btnfinpaso1"
        btnfinpaso1.Size = New System.Drawing.Size(150, 86)
        btnfinpaso1.TabIndex = 23
        btnfinpaso1.Text = "&Siguiente"
        btnfinpaso1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        ToolTip1.SetToolTip(btnfinpaso1, "Confirma los datos agregados y pasa la siguiente pestaña" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "para cargar todos los productos " & _
                "contenidos en la Compra.")
        btnfinpaso1.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        GroupBox9.Controls.Add(RadioButton3)
        GroupBox9.Controls.Add(rbamb)
        GroupBox9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox9.Location = New System.Drawing.Point(2, 209)
        GroupBox9.Name = "GroupBox9"
        GroupBox9.Size = New System.Drawing.Size(126, 73)
        GroupBox9.TabIndex = 214
        GroupBox9.TabStop = False
        GroupBox9.Text = "Ambito"
        '
        'RadioButton3
        '
        RadioButton3.AutoSize = True
        RadioButton3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        RadioButton3.ForeColor = System.Drawing.Color.Maroon
        RadioButton3.Location = New System.Drawing.Point(9, 41)
        RadioButton3.Name = "RadioButton3"
        RadioButton3.Size = New System.Drawing.Size(109, 19)
        RadioButton3.TabIndex = 90
        RadioButton3.Text = "De Importación"
        RadioButton3.UseVisualStyleBackColor = True
        '
        'rbamb
        '
        rbamb.AutoSize = True
        rbamb.Checked = True
        rbamb.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        rbamb.Location = New System.Drawing.Point(9, 19)
        rbamb.Name = "rbamb"
        rbamb.Size = New System.Drawing.Size(74, 19)
        rbamb.TabIndex = 89
        rbamb.TabStop = True
        rbamb.Text = "Nacional"
        rbamb.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        TabPage5.AutoScroll = True
        TabPage5.Controls.Add(lblconquemon)
        TabPage5.Controls.Add(Label71)
        TabPage5.Controls.Add(Label61)
        TabPage5.Controls.Add(lblcostoa)
        TabPage5.Controls.Add(Label54)
        TabPage5.Controls.Add(Label43)
        TabPage5.Controls.Add(lblivapventa)
        TabPage5.Controls.Add(Label44)
        TabPage5.Controls.Add(lblqtyempaque)
        TabPage5.Controls.Add(Label42)
        TabPage5.Controls.Add(Label41)
        TabPage5.Controls.Add(lblalinvent)
        TabPage5.Controls.Add(btnagregaprod)
        TabPage5.Controls.Add(Label134)
        TabPage5.Controls.Add(Label56)
        TabPage5.Controls.Add(lblexantes)
        TabPage5.Controls.Add(Label7)
        TabPage5.Controls.Add(Label34)
        TabPage5.Controls.Add(Label100)
        TabPage5.Controls.Add(lblderiva)
        TabPage5.Controls.Add(Label5)
        TabPage5.Controls.Add(lbltotexis)
        TabPage5.Controls.Add(Label38)
        TabPage5.Controls.Add(Label39)
        TabPage5.Controls.Add(Label57)
        TabPage5.Controls.Add(lblelcostofull)
        TabPage5.Controls.Add(Label36)
        TabPage5.Controls.Add(Label51)
        TabPage5.Controls.Add(Label37)
        TabPage5.Controls.Add(cmbivacompra)
        TabPage5.Controls.Add(Label35)
        TabPage5.Controls.Add(Label32)
        TabPage5.Controls.Add(Label27)
        TabPage5.Controls.Add(Label1)
        TabPage5.Controls.Add(txtotroscostos)
        TabPage5.Controls.Add(lblcostofact)
        TabPage5.Controls.Add(txtdescribe)
        TabPage5.Controls.Add(txttipo)
        TabPage5.Controls.Add(txtmide)
        TabPage5.Controls.Add(Label4)
        TabPage5.Controls.Add(txtref)
        TabPage5.Controls.Add(lbloldcode)
        TabPage5.Controls.Add(Label30)
        TabPage5.Controls.Add(Label10)
        TabPage5.Controls.Add(Label33)
        TabPage5.Controls.Add(Label60)
        TabPage5.Controls.Add(lblp2)
        TabPage5.Controls.Add(lblcv2)
        TabPage5.Controls.Add(Label2)
        TabPage5.Controls.Add(Label99)
        TabPage5.Controls.Add(txtprecio2)
        TabPage5.Controls.Add(txtpr2)
        TabPage5.Controls.Add(lblpreciop2)
        TabPage5.Controls.Add(Label186)
        TabPage5.Controls.Add(lblmonedasem)
        TabPage5.Controls.Add(lblp1)
        TabPage5.Controls.Add(lblcv1)
        TabPage5.Controls.Add(Label182)
        TabPage5.Controls.Add(txtpr1)
        TabPage5.Controls.Add(Label148)
        TabPage5.Controls.Add(Label151)
        TabPage5.Controls.Add(Label175)
        TabPage5.Controls.Add(Label176)
        TabPage5.Controls.Add(Label177)
        TabPage5.Controls.Add(Label179)
        TabPage5.Controls.Add(txtprecio1)
        TabPage5.Controls.Add(lblpreciop1)
        TabPage5.Controls.Add(txteiva1)
        TabPage5.Controls.Add(Label181)
        TabPage5.Controls.Add(cmbmelocambia)
        TabPage5.Controls.Add(lblpciva)
        TabPage5.Controls.Add(Label15)
        TabPage5.Controls.Add(Label124)
        TabPage5.Controls.Add(Label31)
        TabPage5.Controls.Add(chktipoprod)
        TabPage5.Controls.Add(txtdeposito3)
        TabPage5.Controls.Add(Label92)
        TabPage5.Controls.Add(txtdeposito2)
        TabPage5.Controls.Add(Label3)
        TabPage5.Controls.Add(txtdeposito1)
        TabPage5.Controls.Add(txtexistencia)
        TabPage5.Controls.Add(txtdescproducto)
        TabPage5.Controls.Add(txtcosto)
        TabPage5.Controls.Add(Label140)
        TabPage5.Controls.Add(chkindirectos)
        TabPage5.Controls.Add(chkdirectos)
        TabPage5.Controls.Add(Button2)
        TabPage5.Controls.Add(cmbunidas)
        TabPage5.Controls.Add(chkdesll)
        TabPage5.Controls.Add(txtsearch)
        TabPage5.Controls.Add(Label96)
        TabPage5.Controls.Add(Label6)
        TabPage5.Controls.Add(Label139)
        TabPage5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TabPage5.Location = New System.Drawing.Point(4, 26)
        TabPage5.Name = "TabPage5"
        TabPage5.Padding = New System.Windows.Forms.Padding(3)
        TabPage5.Size = New System.Drawing.Size(756, 381)
        TabPage5.TabIndex = 1
        TabPage5.Text = "Paso 2 (Productos)"
        TabPage5.UseVisualStyleBackColor = True
        '
        'lblconquemon
        '
        lblconquemon.BackColor = System.Drawing.Color.WhiteSmoke
        lblconquemon.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        lblconquemon.ForeColor = System.Drawing.Color.Maroon
        lblconquemon.Location = New System.Drawing.Point(463, 258)
        lblconquemon.Name = "lblconquemon"
        lblconquemon.Size = New System.Drawing.Size(263, 25)
        lblconquemon.TabIndex = 457
        lblconquemon.Text = "Precio de Venta en Moneda Bss."
        lblconquemon.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label71
        '
        Label71.BackColor = System.Drawing.Color.Gray
        Label71.Cursor = System.Windows.Forms.Cursors.Default
        Label71.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label71.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Label71.Location = New System.Drawing.Point(683, 172)
        Label71.Name = "Label71"
        Label71.Size = New System.Drawing.Size(50, 54)
        Label71.TabIndex = 455
        Label71.Text = "Bs.$$$"
        Label71.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label61
        '
        Label61.BackColor = System.Drawing.Color.DimGray
        Label61.Cursor = System.Windows.Forms.Cursors.Hand
        Label61.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label61.ForeColor = System.Drawing.Color.PeachPuff
        Label61.Location = New System.Drawing.Point(552, 200)
        Label61.Name = "Label61"
        Label61.Size = New System.Drawing.Size(129, 13)
        Label61.TabIndex = 454
        Label61.Text = "Costo Full Anterior"
        Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcostoa
        '
        lblcostoa.BackColor = System.Drawing.Color.WhiteSmoke
        lblcostoa.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        lblcostoa.ForeColor = System.Drawing.Color.Maroon
        lblcostoa.Location = New System.Drawing.Point(552, 214)
        lblcostoa.Name = "lblcostoa"
        lblcostoa.Size = New System.Drawing.Size(129, 12)
        lblcostoa.TabIndex = 453
        lblcostoa.Text = "0"
        lblcostoa.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label54
        '
        Label54.BackColor = System.Drawing.Color.DimGray
        Label54.Cursor = System.Windows.Forms.Cursors.Hand
        Label54.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label54.ForeColor = System.Drawing.Color.PeachPuff
        Label54.Location = New System.Drawing.Point(275, 201)
        Label54.Name = "Label54"
        Label54.Size = New System.Drawing.Size(98, 13)
        Label54.TabIndex = 451
        Label54.Text = "Costo en Anterior"
        Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label43
        '
        Label43.BackColor = System.Drawing.Color.Gainsboro
        Label43.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label43.ForeColor = System.Drawing.Color.Black
        Label43.Location = New System.Drawing.Point(660, 57)
        Label43.Name = "Label43"
        Label43.Size = New System.Drawing.Size(37, 25)
        Label43.TabIndex = 450
        Label43.Text = "Qty"
        Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblivapventa
        '
        lblivapventa.BackColor = System.Drawing.Color.WhiteSmoke
        lblivapventa.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblivapventa.ForeColor = System.Drawing.Color.Maroon
        lblivapventa.Location = New System.Drawing.Point(121, 83)
        lblivapventa.Name = "lblivapventa"
        lblivapventa.Size = New System.Drawing.Size(68, 25)
        lblivapventa.TabIndex = 449
        lblivapventa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label44
        '
        Label44.BackColor = System.Drawing.Color.Gainsboro
        Label44.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label44.ForeColor = System.Drawing.Color.Black
        Label44.Location = New System.Drawing.Point(6, 83)
        Label44.Name = "Label44"
        Label44.Size = New System.Drawing.Size(113, 25)
        Label44.TabIndex = 448
        Label44.Text = "Iva para venta"
        Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblqtyempaque
        '
        lblqtyempaque.BackColor = System.Drawing.Color.WhiteSmoke
        lblqtyempaque.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblqtyempaque.ForeColor = System.Drawing.Color.Black
        lblqtyempaque.Location = New System.Drawing.Point(699, 57)
        lblqtyempaque.Name = "lblqtyempaque"
        lblqtyempaque.Size = New System.Drawing.Size(34, 25)
        lblqtyempaque.TabIndex = 447
        lblqtyempaque.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label42
        '
        Label42.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label42.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Label42.Location = New System.Drawing.Point(551, 553)
        Label42.Name = "Label42"
        Label42.Size = New System.Drawing.Size(180, 15)
        Label42.TabIndex = 446
        Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label41
        '
        Label41.BackColor = System.Drawing.Color.DimGray
        Label41.Cursor = System.Windows.Forms.Cursors.Hand
        Label41.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Label41.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Label41.Location = New System.Drawing.Point(359, 441)
        Label41.Name = "Label41"
        Label41.Size = New System.Drawing.Size(187, 56)
        Label41.TabIndex = 445
        Label41.Text = "Total de Cantidades a Ingresar"
        Label41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblalinvent
        '
        lblalinvent.BackColor = System.Drawing.Color.DarkGray
        lblalinvent.Cursor = System.Windows.Forms.Cursors.Default
        lblalinvent.Font = New System.Drawing.Font("Segoe UI", 17.0!, System.Drawing.FontStyle.Bold)
        lblalinvent.ForeColor = System.Drawing.Color.White
        lblalinvent.Location = New System.Drawing.Point(359, 498)
        lblalinvent.Name = "lblalinvent"
        lblalinvent.Size = New System.Drawing.Size(187, 53)
        lblalinvent.TabIndex = 444
        lblalinvent.Text = "0"
        lblalinvent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnagregaprod
        '
        btnagregaprod.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btnagregaprod.Image = CType(resources.GetObject("btnagregaprod.Image"), System.Drawing.Image)
        btnagregaprod.Location = New System.Drawing.Point(551, 471)
        btnagregaprod.Name = "btnagregaprod"
        btnagregaprod.Size = New System.Drawing.Size(180, 80)
        btnagregaprod.TabIndex = 121
        btnagregaprod.Text = "Agregar producto"
        btnagregaprod.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        btnagregaprod.UseVisualStyleBackColor = True
        '
        'Label134
        '
        Label134.BackColor = System.Drawing.Color.DimGray
        Label134.Cursor = System.Windows.Forms.Cursors.Hand
        Label134.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label134.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Label134.Location = New System.Drawing.Point(552, 387)
        Label134.Name = "Label134"
        Label134.Size = New System.Drawing.Size(174, 25)
        Label134.TabIndex = 443
        Label134.Text = "Cantidades Totales"
        Label134.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label56
        '
        Label56.BackColor = System.Drawing.Color.WhiteSmoke
        Label56.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label56.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Label56.Location = New System.Drawing.Point(552, 443)
        Label56.Name = "Label56"
        Label56.Size = New System.Drawing.Size(121, 25)
        Label56.TabIndex = 225
        Label56.Text = "Total Producto"
        Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    End Sub

End Class
