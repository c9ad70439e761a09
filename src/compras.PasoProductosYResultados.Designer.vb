Partial Class compras
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(compras))
        '
        'lblexantes
        '
        Me.lblexantes.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblexantes.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblexantes.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblexantes.ForeColor = System.Drawing.Color.Firebrick
        Me.lblexantes.Location = New System.Drawing.Point(8, 413)
        Me.lblexantes.Name = "lblexantes"
        Me.lblexantes.Size = New System.Drawing.Size(132, 25)
        Me.lblexantes.TabIndex = 441
        Me.lblexantes.Text = "0"
        Me.lblexantes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(552, 414)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(121, 25)
        Me.Label7.TabIndex = 216
        Me.Label7.Text = "Unidad Derivada"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(673, 454)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(0, 17)
        Me.Label34.TabIndex = 124
        '
        'Label100
        '
        Me.Label100.BackColor = System.Drawing.Color.DimGray
        Me.Label100.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label100.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label100.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label100.Location = New System.Drawing.Point(9, 387)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(131, 25)
        Me.Label100.TabIndex = 440
        Me.Label100.Text = "Existencia Anterior"
        Me.Label100.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblderiva
        '
        Me.lblderiva.BackColor = System.Drawing.Color.Gainsboro
        Me.lblderiva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblderiva.ForeColor = System.Drawing.Color.Red
        Me.lblderiva.Location = New System.Drawing.Point(676, 414)
        Me.lblderiva.Name = "lblderiva"
        Me.lblderiva.Size = New System.Drawing.Size(50, 25)
        Me.lblderiva.TabIndex = 224
        Me.lblderiva.Text = "1"
        Me.lblderiva.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Gainsboro
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(146, 387)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 25)
        Me.Label5.TabIndex = 436
        Me.Label5.Text = "Existencia Local"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotexis
        '
        Me.lbltotexis.BackColor = System.Drawing.Color.Gainsboro
        Me.lbltotexis.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotexis.ForeColor = System.Drawing.Color.Red
        Me.lbltotexis.Location = New System.Drawing.Point(676, 443)
        Me.lbltotexis.Name = "lbltotexis"
        Me.lbltotexis.Size = New System.Drawing.Size(50, 25)
        Me.lbltotexis.TabIndex = 190
        Me.lbltotexis.Text = "0"
        Me.lbltotexis.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Gainsboro
        Me.Label38.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(349, 387)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(113, 25)
        Me.Label38.TabIndex = 437
        Me.Label38.Text = "Deposito 1"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Gainsboro
        Me.Label39.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(146, 413)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(113, 25)
        Me.Label39.TabIndex = 438
        Me.Label39.Text = "Deposito 2"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label57
        '
        Me.Label57.BackColor = System.Drawing.Color.Gainsboro
        Me.Label57.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(349, 413)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(113, 25)
        Me.Label57.TabIndex = 439
        Me.Label57.Text = "Deposito 3"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblelcostofull
        '
        Me.lblelcostofull.BackColor = System.Drawing.Color.Gray
        Me.lblelcostofull.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblelcostofull.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblelcostofull.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblelcostofull.Location = New System.Drawing.Point(552, 172)
        Me.lblelcostofull.Name = "lblelcostofull"
        Me.lblelcostofull.Size = New System.Drawing.Size(129, 27)
        Me.lblelcostofull.TabIndex = 431
        Me.lblelcostofull.Text = "0"
        Me.lblelcostofull.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Gainsboro
        Me.Label36.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(552, 146)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(181, 25)
        Me.Label36.TabIndex = 430
        Me.Label36.Text = "Final Precio Costo Full"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.Gray
        Me.Label51.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label51.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label51.Location = New System.Drawing.Point(375, 174)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(50, 52)
        Me.Label51.TabIndex = 429
        Me.Label51.Text = "Bs.$$$"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.Gainsboro
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(275, 146)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(150, 25)
        Me.Label37.TabIndex = 428
        Me.Label37.Text = "Costo en Factura"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbivacompra
        '
        Me.cmbivacompra.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbivacompra.Enabled = False
        Me.cmbivacompra.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbivacompra.FormattingEnabled = True
        Me.cmbivacompra.Location = New System.Drawing.Point(189, 174)
        Me.cmbivacompra.MaxLength = 5
        Me.cmbivacompra.Name = "cmbivacompra"
        Me.cmbivacompra.Size = New System.Drawing.Size(82, 25)
        Me.cmbivacompra.TabIndex = 427
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(190, 146)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(81, 25)
        Me.Label35.TabIndex = 426
        Me.Label35.Text = "tasa de iva"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.DarkGray
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(163, 174)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(24, 25)
        Me.Label32.TabIndex = 425
        Me.Label32.Text = "%"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(111, 146)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(76, 25)
        Me.Label27.TabIndex = 424
        Me.Label27.Text = "Descuento"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Gainsboro
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(4, 146)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 25)
        Me.Label1.TabIndex = 423
        Me.Label1.Text = "Presentación"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtotroscostos
        '
        Me.txtotroscostos.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtotroscostos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtotroscostos.ForeColor = System.Drawing.Color.Maroon
        Me.txtotroscostos.Location = New System.Drawing.Point(587, 83)
        Me.txtotroscostos.Name = "txtotroscostos"
        Me.txtotroscostos.Size = New System.Drawing.Size(146, 25)
        Me.txtotroscostos.TabIndex = 422
        Me.txtotroscostos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcostofact
        '
        Me.lblcostofact.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblcostofact.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lblcostofact.ForeColor = System.Drawing.Color.Maroon
        Me.lblcostofact.Location = New System.Drawing.Point(275, 214)
        Me.lblcostofact.Name = "lblcostofact"
        Me.lblcostofact.Size = New System.Drawing.Size(98, 12)
        Me.lblcostofact.TabIndex = 421
        Me.lblcostofact.Text = "0"
        Me.lblcostofact.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtdescribe
        '
        Me.txtdescribe.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtdescribe.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdescribe.ForeColor = System.Drawing.Color.Black
        Me.txtdescribe.Location = New System.Drawing.Point(121, 57)
        Me.txtdescribe.Name = "txtdescribe"
        Me.txtdescribe.Size = New System.Drawing.Size(477, 25)
        Me.txtdescribe.TabIndex = 419
        Me.txtdescribe.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txttipo
        '
        Me.txttipo.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txttipo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttipo.ForeColor = System.Drawing.Color.Black
        Me.txttipo.Location = New System.Drawing.Point(599, 57)
        Me.txttipo.Name = "txttipo"
        Me.txttipo.Size = New System.Drawing.Size(59, 25)
        Me.txttipo.TabIndex = 417
        Me.txttipo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtmide
        '
        Me.txtmide.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtmide.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmide.ForeColor = System.Drawing.Color.Black
        Me.txtmide.Location = New System.Drawing.Point(599, 31)
        Me.txtmide.Name = "txtmide"
        Me.txtmide.Size = New System.Drawing.Size(59, 25)
        Me.txtmide.TabIndex = 416
        Me.txtmide.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Gainsboro
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(531, 31)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 25)
        Me.Label4.TabIndex = 415
        Me.Label4.Text = "Medida"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtref
        '
        Me.txtref.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtref.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtref.ForeColor = System.Drawing.Color.Black
        Me.txtref.Location = New System.Drawing.Point(415, 31)
        Me.txtref.Name = "txtref"
        Me.txtref.Size = New System.Drawing.Size(113, 25)
        Me.txtref.TabIndex = 414
        Me.txtref.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbloldcode
        '
        Me.lbloldcode.BackColor = System.Drawing.Color.SteelBlue
        Me.lbloldcode.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbloldcode.ForeColor = System.Drawing.Color.Yellow
        Me.lbloldcode.Location = New System.Drawing.Point(486, 5)
        Me.lbloldcode.Name = "lbloldcode"
        Me.lbloldcode.Size = New System.Drawing.Size(125, 21)
        Me.lbloldcode.TabIndex = 413
        Me.lbloldcode.Text = "Calculos!!"
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Gainsboro
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(326, 31)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(87, 25)
        Me.Label30.TabIndex = 411
        Me.Label30.Text = "Referencia"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Gainsboro
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(464, 83)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(122, 25)
        Me.Label10.TabIndex = 410
        Me.Label10.Text = "Total otros costos"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Silver
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(6, 31)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(113, 25)
        Me.Label33.TabIndex = 407
        Me.Label33.Text = "Código"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label60
        '
        Me.Label60.BackColor = System.Drawing.Color.Gainsboro
        Me.Label60.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.Black
        Me.Label60.Location = New System.Drawing.Point(6, 57)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(113, 25)
        Me.Label60.TabIndex = 408
        Me.Label60.Text = "Descripción"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp2
        '
        Me.lblp2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblp2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblp2.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lblp2.ForeColor = System.Drawing.Color.Maroon
        Me.lblp2.Location = New System.Drawing.Point(665, 327)
        Me.lblp2.Name = "lblp2"
        Me.lblp2.Size = New System.Drawing.Size(47, 25)
        Me.lblp2.TabIndex = 398
        Me.lblp2.Text = "0"
        Me.lblp2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcv2
        '
        Me.lblcv2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblcv2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblcv2.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lblcv2.ForeColor = System.Drawing.Color.Maroon
        Me.lblcv2.Location = New System.Drawing.Point(575, 327)
        Me.lblcv2.Name = "lblcv2"
        Me.lblcv2.Size = New System.Drawing.Size(89, 25)
        Me.lblcv2.TabIndex = 397
        Me.lblcv2.Text = "0"
        Me.lblcv2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Gainsboro
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(7, 327)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(150, 25)
        Me.Label2.TabIndex = 378
        Me.Label2.Text = "Precio 2 (Mayor)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label99
        '
        Me.Label99.BackColor = System.Drawing.Color.Gray
        Me.Label99.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label99.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label99.Location = New System.Drawing.Point(260, 327)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(50, 25)
        Me.Label99.TabIndex = 384
        Me.Label99.Text = "Bs.$$$"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtprecio2
        '
        Me.txtprecio2.Location = New System.Drawing.Point(159, 327)
        Me.txtprecio2.MaxLength = 15
        Me.txtprecio2.Name = "txtprecio2"
        Me.txtprecio2.ReadOnly = True
        Me.txtprecio2.Size = New System.Drawing.Size(98, 25)
        Me.txtprecio2.TabIndex = 92
        Me.txtprecio2.Tag = "."
        Me.txtprecio2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtpr2
        '
        Me.txtpr2.Location = New System.Drawing.Point(463, 327)
        Me.txtpr2.MaxLength = 8
        Me.txtpr2.Name = "txtpr2"
        Me.txtpr2.Size = New System.Drawing.Size(56, 25)
        Me.txtpr2.TabIndex = 93
        Me.txtpr2.Tag = "."
        Me.txtpr2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblpreciop2
        '
        Me.lblpreciop2.BackColor = System.Drawing.Color.DarkGray
        Me.lblpreciop2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblpreciop2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpreciop2.ForeColor = System.Drawing.Color.White
        Me.lblpreciop2.Location = New System.Drawing.Point(312, 327)
        Me.lblpreciop2.Name = "lblpreciop2"
        Me.lblpreciop2.Size = New System.Drawing.Size(98, 25)
        Me.lblpreciop2.TabIndex = 388
        Me.lblpreciop2.Text = "0"
        Me.lblpreciop2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label186
        '
        Me.Label186.BackColor = System.Drawing.Color.DarkGray
        Me.Label186.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label186.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label186.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label186.Location = New System.Drawing.Point(411, 327)
        Me.Label186.Name = "Label186"
        Me.Label186.Size = New System.Drawing.Size(50, 25)
        Me.Label186.TabIndex = 392
        Me.Label186.Text = "Bs.$$$"
        Me.Label186.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblmonedasem
        '
        Me.lblmonedasem.AutoSize = True
        Me.lblmonedasem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmonedasem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblmonedasem.Location = New System.Drawing.Point(597, 6)
        Me.lblmonedasem.Name = "lblmonedasem"
        Me.lblmonedasem.Size = New System.Drawing.Size(14, 13)
        Me.lblmonedasem.TabIndex = 371
        Me.lblmonedasem.Text = "0"
        Me.lblmonedasem.Visible = False
        '
        'lblp1
        '
        Me.lblp1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblp1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblp1.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lblp1.ForeColor = System.Drawing.Color.Maroon
        Me.lblp1.Location = New System.Drawing.Point(665, 301)
        Me.lblp1.Name = "lblp1"
        Me.lblp1.Size = New System.Drawing.Size(47, 25)
        Me.lblp1.TabIndex = 369
        Me.lblp1.Text = "0"
        Me.lblp1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcv1
        '
        Me.lblcv1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.lblcv1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblcv1.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.lblcv1.ForeColor = System.Drawing.Color.Maroon
        Me.lblcv1.Location = New System.Drawing.Point(575, 301)
        Me.lblcv1.Name = "lblcv1"
        Me.lblcv1.Size = New System.Drawing.Size(89, 25)
        Me.lblcv1.TabIndex = 368
        Me.lblcv1.Text = "0"
        Me.lblcv1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label182
        '
        Me.Label182.BackColor = System.Drawing.Color.DimGray
        Me.Label182.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label182.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label182.ForeColor = System.Drawing.Color.PeachPuff
        Me.Label182.Location = New System.Drawing.Point(575, 286)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(137, 14)
        Me.Label182.TabIndex = 367
        Me.Label182.Text = "Precio Anterior"
        Me.Label182.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtpr1
        '
        Me.txtpr1.Location = New System.Drawing.Point(463, 301)
        Me.txtpr1.MaxLength = 8
        Me.txtpr1.Name = "txtpr1"
        Me.txtpr1.Size = New System.Drawing.Size(56, 25)
        Me.txtpr1.TabIndex = 91
        Me.txtpr1.Tag = "."
        Me.txtpr1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label148
        '
        Me.Label148.BackColor = System.Drawing.Color.Silver
        Me.Label148.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label148.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label148.ForeColor = System.Drawing.Color.Black
        Me.Label148.Location = New System.Drawing.Point(7, 287)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(150, 39)
        Me.Label148.TabIndex = 358
        Me.Label148.Text = "Precio 1 (PVP)"
        Me.Label148.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label151
        '
        Me.Label151.BackColor = System.Drawing.Color.DimGray
        Me.Label151.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label151.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label151.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label151.Location = New System.Drawing.Point(159, 287)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(151, 13)
        Me.Label151.TabIndex = 366
        Me.Label151.Text = "Precio definido como principal"
        Me.Label151.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label175
        '
        Me.Label175.BackColor = System.Drawing.Color.DimGray
        Me.Label175.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label175.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label175.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label175.Location = New System.Drawing.Point(312, 287)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(149, 13)
        Me.Label175.TabIndex = 365
        Me.Label175.Text = "Precio calculado al Cambio"
        Me.Label175.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label176
        '
        Me.Label176.BackColor = System.Drawing.Color.DimGray
        Me.Label176.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label176.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label176.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label176.Location = New System.Drawing.Point(520, 286)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(51, 14)
        Me.Label176.TabIndex = 364
        Me.Label176.Text = "% Impuesto"
        Me.Label176.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label177
        '
        Me.Label177.BackColor = System.Drawing.Color.DimGray
        Me.Label177.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label177.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label177.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label177.Location = New System.Drawing.Point(463, 286)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(56, 14)
        Me.Label177.TabIndex = 363
        Me.Label177.Text = "% Ganancia"
        Me.Label177.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label179
        '
        Me.Label179.BackColor = System.Drawing.Color.Gray
        Me.Label179.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label179.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label179.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label179.Location = New System.Drawing.Point(260, 301)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(50, 25)
        Me.Label179.TabIndex = 359
        Me.Label179.Text = "Bs.$$$"
        Me.Label179.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtprecio1
        '
        Me.txtprecio1.Location = New System.Drawing.Point(159, 301)
        Me.txtprecio1.MaxLength = 15
        Me.txtprecio1.Name = "txtprecio1"
        Me.txtprecio1.ReadOnly = True
        Me.txtprecio1.Size = New System.Drawing.Size(98, 25)
        Me.txtprecio1.TabIndex = 90
        Me.txtprecio1.Tag = "."
        Me.txtprecio1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblpreciop1
        '
        Me.lblpreciop1.BackColor = System.Drawing.Color.DarkGray
        Me.lblpreciop1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblpreciop1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpreciop1.ForeColor = System.Drawing.Color.White
        Me.lblpreciop1.Location = New System.Drawing.Point(312, 301)
        Me.lblpreciop1.Name = "lblpreciop1"
        Me.lblpreciop1.Size = New System.Drawing.Size(98, 25)
        Me.lblpreciop1.TabIndex = 360
        Me.lblpreciop1.Text = "0"
        Me.lblpreciop1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txteiva1
        '
        Me.txteiva1.BackColor = System.Drawing.Color.DarkGray
        Me.txteiva1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.txteiva1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.txteiva1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txteiva1.Location = New System.Drawing.Point(521, 301)
        Me.txteiva1.Name = "txteiva1"
        Me.txteiva1.Size = New System.Drawing.Size(50, 51)
        Me.txteiva1.TabIndex = 362
        Me.txteiva1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label181
        '
        Me.Label181.BackColor = System.Drawing.Color.DarkGray
        Me.Label181.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label181.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label181.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label181.Location = New System.Drawing.Point(411, 301)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(50, 25)
        Me.Label181.TabIndex = 361
        Me.Label181.Text = "Bs.$$$"
        Me.Label181.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbmelocambia
        '
        Me.cmbmelocambia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmelocambia.Enabled = False
        Me.cmbmelocambia.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbmelocambia.FormattingEnabled = True
        Me.cmbmelocambia.Location = New System.Drawing.Point(207, 258)
        Me.cmbmelocambia.MaxLength = 5
        Me.cmbmelocambia.Name = "cmbmelocambia"
        Me.cmbmelocambia.Size = New System.Drawing.Size(250, 25)
        Me.cmbmelocambia.TabIndex = 328
        '
        'lblpciva
        '
        Me.lblpciva.AutoSize = True
        Me.lblpciva.BackColor = System.Drawing.Color.SteelBlue
        Me.lblpciva.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpciva.ForeColor = System.Drawing.Color.Gold
        Me.lblpciva.Location = New System.Drawing.Point(440, 234)
        Me.lblpciva.Name = "lblpciva"
        Me.lblpciva.Size = New System.Drawing.Size(80, 17)
        Me.lblpciva.TabIndex = 216
        Me.lblpciva.Text = "Iva Inlcuido"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Maroon
        Me.Label15.Location = New System.Drawing.Point(6, 258)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(197, 25)
        Me.Label15.TabIndex = 327
        Me.Label15.Text = "Metodo de Cálculo de Precio"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label124
        '
        Me.Label124.BackColor = System.Drawing.Color.SteelBlue
        Me.Label124.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label124.ForeColor = System.Drawing.Color.White
        Me.Label124.Location = New System.Drawing.Point(9, 441)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(334, 110)
        Me.Label124.TabIndex = 243
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.SteelBlue
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.White
        Me.Label31.Location = New System.Drawing.Point(3, 358)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(731, 25)
        Me.Label31.TabIndex = 242
        Me.Label31.Text = "4. Entradas de Existencias (Asignación de Cantidades)"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chktipoprod
        '
        Me.chktipoprod.AutoSize = True
        Me.chktipoprod.Checked = True
        Me.chktipoprod.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chktipoprod.Enabled = False
        Me.chktipoprod.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chktipoprod.ForeColor = System.Drawing.Color.Gray
        Me.chktipoprod.Location = New System.Drawing.Point(432, 119)
        Me.chktipoprod.Name = "chktipoprod"
        Me.chktipoprod.Size = New System.Drawing.Size(154, 19)
        Me.chktipoprod.TabIndex = 225
        Me.chktipoprod.Text = "Producto de Inventario"
        Me.chktipoprod.UseVisualStyleBackColor = True
        Me.chktipoprod.Visible = False
        '
        'txtdeposito3
        '
        Me.txtdeposito3.Location = New System.Drawing.Point(465, 413)
        Me.txtdeposito3.MaxLength = 9
        Me.txtdeposito3.Name = "txtdeposito3"
        Me.txtdeposito3.Size = New System.Drawing.Size(81, 25)
        Me.txtdeposito3.TabIndex = 129
        Me.txtdeposito3.Tag = "."
        Me.txtdeposito3.Text = "0"
        Me.txtdeposito3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label92
        '
        Me.Label92.BackColor = System.Drawing.Color.SteelBlue
        Me.Label92.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.ForeColor = System.Drawing.Color.White
        Me.Label92.Location = New System.Drawing.Point(3, 3)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(731, 25)
        Me.Label92.TabIndex = 229
        Me.Label92.Text = "1. Escoger producto"
        Me.Label92.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtdeposito2
        '
        Me.txtdeposito2.Location = New System.Drawing.Point(262, 413)
        Me.txtdeposito2.MaxLength = 9
        Me.txtdeposito2.Name = "txtdeposito2"
        Me.txtdeposito2.Size = New System.Drawing.Size(81, 25)
        Me.txtdeposito2.TabIndex = 128
        Me.txtdeposito2.Tag = "."
        Me.txtdeposito2.Text = "0"
        Me.txtdeposito2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.SteelBlue
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Yellow
        Me.Label3.Location = New System.Drawing.Point(259, 122)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(368, 21)
        Me.Label3.TabIndex = 244
        Me.Label3.Text = "Calculos!!"
        '
        'txtdeposito1
        '
        Me.txtdeposito1.Location = New System.Drawing.Point(465, 387)
        Me.txtdeposito1.MaxLength = 9
        Me.txtdeposito1.Name = "txtdeposito1"
        Me.txtdeposito1.Size = New System.Drawing.Size(81, 25)
        Me.txtdeposito1.TabIndex = 127
        Me.txtdeposito1.Tag = "."
        Me.txtdeposito1.Text = "0"
        Me.txtdeposito1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtexistencia
        '
        Me.txtexistencia.Location = New System.Drawing.Point(262, 387)
        Me.txtexistencia.MaxLength = 9
        Me.txtexistencia.Name = "txtexistencia"
        Me.txtexistencia.Size = New System.Drawing.Size(81, 25)
        Me.txtexistencia.TabIndex = 126
        Me.txtexistencia.Tag = "."
        Me.txtexistencia.Text = "0"
        Me.txtexistencia.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtdescproducto
        '
        Me.txtdescproducto.Location = New System.Drawing.Point(111, 174)
        Me.txtdescproducto.MaxLength = 8
        Me.txtdescproducto.Name = "txtdescproducto"
        Me.txtdescproducto.Size = New System.Drawing.Size(51, 25)
        Me.txtdescproducto.TabIndex = 113
        Me.txtdescproducto.Tag = "."
        Me.txtdescproducto.Text = "0"
        Me.txtdescproducto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtcosto
        '
        Me.txtcosto.Location = New System.Drawing.Point(275, 174)
        Me.txtcosto.MaxLength = 15
        Me.txtcosto.Name = "txtcosto"
        Me.txtcosto.Size = New System.Drawing.Size(98, 25)
        Me.txtcosto.TabIndex = 89
        Me.txtcosto.Tag = "."
        Me.txtcosto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label140
        '
        Me.Label140.BackColor = System.Drawing.Color.SteelBlue
        Me.Label140.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label140.ForeColor = System.Drawing.Color.White
        Me.Label140.Location = New System.Drawing.Point(3, 230)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(731, 25)
        Me.Label140.TabIndex = 237
        Me.Label140.Text = "3. Calculo de Precios de Venta, Ganancia e Impuestos"
        Me.Label140.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkindirectos
        '
        Me.chkindirectos.AutoSize = True
        Me.chkindirectos.Enabled = False
        Me.chkindirectos.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkindirectos.ForeColor = System.Drawing.Color.Gray
        Me.chkindirectos.Location = New System.Drawing.Point(448, 193)
        Me.chkindirectos.Name = "chkindirectos"
        Me.chkindirectos.Size = New System.Drawing.Size(83, 19)
        Me.chkindirectos.TabIndex = 215
        Me.chkindirectos.Text = "Indirectos"
        Me.chkindirectos.UseVisualStyleBackColor = True
        '
        'chkdirectos
        '
        Me.chkdirectos.AutoSize = True
        Me.chkdirectos.Enabled = False
        Me.chkdirectos.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkdirectos.ForeColor = System.Drawing.Color.Gray
        Me.chkdirectos.Location = New System.Drawing.Point(448, 177)
        Me.chkdirectos.Name = "chkdirectos"
        Me.chkdirectos.Size = New System.Drawing.Size(74, 19)
        Me.chkdirectos.TabIndex = 213
        Me.chkdirectos.Text = "Directos"
        Me.chkdirectos.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(287, 30)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(39, 27)
        Me.Button2.TabIndex = 70
        Me.Button2.Text = "..."
        Me.Button2.UseVisualStyleBackColor = True
        '
        'cmbunidas
        '
        Me.cmbunidas.FormattingEnabled = True
        Me.cmbunidas.Location = New System.Drawing.Point(4, 174)
        Me.cmbunidas.MaxLength = 5
        Me.cmbunidas.Name = "cmbunidas"
        Me.cmbunidas.Size = New System.Drawing.Size(105, 25)
        Me.cmbunidas.TabIndex = 222
        Me.cmbunidas.Text = "UNIDAD"
        '
        'chkdesll
        '
        Me.chkdesll.AutoSize = True
        Me.chkdesll.Enabled = False
        Me.chkdesll.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkdesll.ForeColor = System.Drawing.Color.Gray
        Me.chkdesll.Location = New System.Drawing.Point(448, 161)
        Me.chkdesll.Name = "chkdesll"
        Me.chkdesll.Size = New System.Drawing.Size(67, 19)
        Me.chkdesll.TabIndex = 214
        Me.chkdesll.Text = "Desc %"
        Me.chkdesll.UseVisualStyleBackColor = True
        '
        'txtsearch
        '
        Me.txtsearch.Location = New System.Drawing.Point(121, 31)
        Me.txtsearch.MaxLength = 15
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.Size = New System.Drawing.Size(166, 25)
        Me.txtsearch.TabIndex = 64
        '
        'Label96
        '
        Me.Label96.BackColor = System.Drawing.Color.SteelBlue
        Me.Label96.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.ForeColor = System.Drawing.Color.White
        Me.Label96.Location = New System.Drawing.Point(3, 118)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(731, 25)
        Me.Label96.TabIndex = 230
        Me.Label96.Text = "2. Calculo de Precio de Costo"
        Me.Label96.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.ForeColor = System.Drawing.Color.Maroon
        Me.Label6.Location = New System.Drawing.Point(431, 161)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(17, 50)
        Me.Label6.TabIndex = 452
        Me.Label6.Text = "+"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label139
        '
        Me.Label139.BackColor = System.Drawing.Color.Transparent
        Me.Label139.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold)
        Me.Label139.ForeColor = System.Drawing.Color.Maroon
        Me.Label139.Location = New System.Drawing.Point(528, 161)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(17, 50)
        Me.Label139.TabIndex = 236
        Me.Label139.Text = "="
        Me.Label139.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage6.Location = New System.Drawing.Point(4, 26)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(756, 381)
        Me.TabPage6.TabIndex = 2
        Me.TabPage6.Text = "Paso 3 (Resultados y Aplicación)"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.ToolStrip3, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel4, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.db3, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 90.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(750, 375)
        Me.TableLayoutPanel2.TabIndex = 8
        '
        'ToolStrip3
        '
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton3, Me.ToolStripButton5, Me.ToolStripSeparator7, Me.label55, Me.lblfact1, Me.ToolStripSeparator10, Me.label58, Me.lblfecha1, Me.ToolStripSeparator9, Me.button8, Me.ToolStripSeparator11, Me.lblprov1})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(750, 39)
        Me.ToolStrip3.TabIndex = 209
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = My.Resources.Resources.printer_empty
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton3.ToolTipText = "Imprimir listado"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = My.Resources.Resources.arrow_switch
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton5.ToolTipText = "Exportar listado"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        '
        'label55
        '
        Me.label55.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.label55.Name = "label55"
        Me.label55.Size = New System.Drawing.Size(80, 36)
        Me.label55.Text = "Documento #"
        '
        'lblfact1
        '
        Me.lblfact1.BackColor = System.Drawing.Color.Transparent
        Me.lblfact1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfact1.Name = "lblfact1"
        Me.lblfact1.Size = New System.Drawing.Size(18, 36)
        Me.lblfact1.Text = "0"
        Me.lblfact1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 39)
        '
        'label58
        '
        Me.label58.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.label58.Name = "label58"
        Me.label58.Size = New System.Drawing.Size(55, 36)
        Me.label58.Text = "De Fecha"
        '
        'lblfecha1
        '
        Me.lblfecha1.BackColor = System.Drawing.Color.Transparent
        Me.lblfecha1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfecha1.Name = "lblfecha1"
        Me.lblfecha1.Size = New System.Drawing.Size(18, 36)
        Me.lblfecha1.Text = "0"
        Me.lblfecha1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 39)
        '
        'button8
        '
        Me.button8.Enabled = False
        Me.button8.Image = CType(resources.GetObject("button8.Image"), System.Drawing.Image)
        Me.button8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.button8.Name = "button8"
        Me.button8.Size = New System.Drawing.Size(126, 36)
        Me.button8.Text = "Aplicar Compra"
        Me.button8.ToolTipText = "Aplicar Compra sobre Inventario"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 39)
        '
        'lblprov1
        '
        Me.lblprov1.Name = "lblprov1"
    End Sub
End Class
