Partial Class setup
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Me.Label115.TabIndex = 359
        Me.Label115.Text = "Para modificar estos numeros debe pulsar en el Botón: *Soporte* y luego desde a" & _
            "llí" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "seleccione la Opción: *Modificar Números Correlativos*"
        '
        'TextBox3
        '
        Me.TextBox3.Enabled = False
        Me.TextBox3.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.TextBox3.Location = New System.Drawing.Point(439, 185)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(112, 25)
        Me.TextBox3.TabIndex = 357
        Me.TextBox3.Text = "0"
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox2
        '
        Me.TextBox2.Enabled = False
        Me.TextBox2.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.TextBox2.Location = New System.Drawing.Point(439, 55)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(112, 25)
        Me.TextBox2.TabIndex = 355
        Me.TextBox2.Text = "0"
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtpedidos
        '
        Me.txtpedidos.Enabled = False
        Me.txtpedidos.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtpedidos.Location = New System.Drawing.Point(165, 237)
        Me.txtpedidos.Name = "txtpedidos"
        Me.txtpedidos.Size = New System.Drawing.Size(112, 25)
        Me.txtpedidos.TabIndex = 353
        Me.txtpedidos.Text = "0"
        Me.txtpedidos.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtboletas
        '
        Me.txtboletas.Enabled = False
        Me.txtboletas.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtboletas.Location = New System.Drawing.Point(165, 185)
        Me.txtboletas.Name = "txtboletas"
        Me.txtboletas.Size = New System.Drawing.Size(112, 25)
        Me.txtboletas.TabIndex = 351
        Me.txtboletas.Text = "0"
        Me.txtboletas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label85
        '
        Me.Label85.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label85.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label85.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label85.ForeColor = System.Drawing.Color.White
        Me.Label85.Location = New System.Drawing.Point(3, 3)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(730, 18)
        Me.Label85.TabIndex = 350
        Me.Label85.Text = "Correlativos"
        '
        'txtcomandas
        '
        Me.txtcomandas.Enabled = False
        Me.txtcomandas.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtcomandas.Location = New System.Drawing.Point(165, 133)
        Me.txtcomandas.Name = "txtcomandas"
        Me.txtcomandas.Size = New System.Drawing.Size(112, 25)
        Me.txtcomandas.TabIndex = 256
        Me.txtcomandas.Text = "0"
        Me.txtcomandas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtordencompra
        '
        Me.txtordencompra.Enabled = False
        Me.txtordencompra.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtordencompra.Location = New System.Drawing.Point(439, 133)
        Me.txtordencompra.Name = "txtordencompra"
        Me.txtordencompra.Size = New System.Drawing.Size(112, 25)
        Me.txtordencompra.TabIndex = 252
        Me.txtordencompra.Text = "0"
        Me.txtordencompra.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtajustafn
        '
        Me.txtajustafn.Enabled = False
        Me.txtajustafn.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtajustafn.Location = New System.Drawing.Point(439, 107)
        Me.txtajustafn.Name = "txtajustafn"
        Me.txtajustafn.Size = New System.Drawing.Size(112, 25)
        Me.txtajustafn.TabIndex = 250
        Me.txtajustafn.Text = "0"
        Me.txtajustafn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txttrasfn
        '
        Me.txttrasfn.Enabled = False
        Me.txttrasfn.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txttrasfn.Location = New System.Drawing.Point(439, 81)
        Me.txttrasfn.Name = "txttrasfn"
        Me.txttrasfn.Size = New System.Drawing.Size(112, 25)
        Me.txttrasfn.TabIndex = 248
        Me.txttrasfn.Text = "0"
        Me.txttrasfn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtpresIfn
        '
        Me.txtpresIfn.Enabled = False
        Me.txtpresIfn.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtpresIfn.Location = New System.Drawing.Point(439, 159)
        Me.txtpresIfn.Name = "txtpresIfn"
        Me.txtpresIfn.Size = New System.Drawing.Size(112, 25)
        Me.txtpresIfn.TabIndex = 246
        Me.txtpresIfn.Text = "0"
        Me.txtpresIfn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtpresfn
        '
        Me.txtpresfn.Enabled = False
        Me.txtpresfn.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtpresfn.Location = New System.Drawing.Point(165, 211)
        Me.txtpresfn.Name = "txtpresfn"
        Me.txtpresfn.Size = New System.Drawing.Size(112, 25)
        Me.txtpresfn.TabIndex = 240
        Me.txtpresfn.Text = "0"
        Me.txtpresfn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtrecibointerno
        '
        Me.txtrecibointerno.Enabled = False
        Me.txtrecibointerno.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtrecibointerno.Location = New System.Drawing.Point(439, 211)
        Me.txtrecibointerno.Name = "txtrecibointerno"
        Me.txtrecibointerno.Size = New System.Drawing.Size(112, 25)
        Me.txtrecibointerno.TabIndex = 238
        Me.txtrecibointerno.Text = "0"
        Me.txtrecibointerno.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtnumcompras
        '
        Me.txtnumcompras.Enabled = False
        Me.txtnumcompras.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtnumcompras.Location = New System.Drawing.Point(165, 159)
        Me.txtnumcompras.Name = "txtnumcompras"
        Me.txtnumcompras.Size = New System.Drawing.Size(112, 25)
        Me.txtnumcompras.TabIndex = 236
        Me.txtnumcompras.Text = "0"
        Me.txtnumcompras.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtordenfn
        '
        Me.txtordenfn.Enabled = False
        Me.txtordenfn.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtordenfn.Location = New System.Drawing.Point(165, 107)
        Me.txtordenfn.Name = "txtordenfn"
        Me.txtordenfn.Size = New System.Drawing.Size(112, 25)
        Me.txtordenfn.TabIndex = 232
        Me.txtordenfn.Text = "0"
        Me.txtordenfn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtdebfn
        '
        Me.txtdebfn.Enabled = False
        Me.txtdebfn.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtdebfn.Location = New System.Drawing.Point(165, 81)
        Me.txtdebfn.Name = "txtdebfn"
        Me.txtdebfn.Size = New System.Drawing.Size(112, 25)
        Me.txtdebfn.TabIndex = 230
        Me.txtdebfn.Text = "0"
        Me.txtdebfn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtnotafn
        '
        Me.txtnotafn.Enabled = False
        Me.txtnotafn.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtnotafn.Location = New System.Drawing.Point(165, 55)
        Me.txtnotafn.Name = "txtnotafn"
        Me.txtnotafn.Size = New System.Drawing.Size(112, 25)
        Me.txtnotafn.TabIndex = 228
        Me.txtnotafn.Text = "0"
        Me.txtnotafn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtfacn
        '
        Me.txtfacn.Enabled = False
        Me.txtfacn.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtfacn.Location = New System.Drawing.Point(165, 29)
        Me.txtfacn.Name = "txtfacn"
        Me.txtfacn.Size = New System.Drawing.Size(112, 25)
        Me.txtfacn.TabIndex = 226
        Me.txtfacn.Text = "0"
        Me.txtfacn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TabPageTax
        '
        Me.TabPageTax.Controls.Add(Me.Label20)
        Me.TabPageTax.Controls.Add(Me.Label33)
        Me.TabPageTax.Controls.Add(Me.Label42)
        Me.TabPageTax.Controls.Add(Me.Label38)
        Me.TabPageTax.Controls.Add(Me.Label39)
        Me.TabPageTax.Controls.Add(Me.Label40)
        Me.TabPageTax.Controls.Add(Me.Label49)
        Me.TabPageTax.Controls.Add(Me.Label50)
        Me.TabPageTax.Controls.Add(Me.lblidcontribuye)
        Me.TabPageTax.Controls.Add(Me.lblotrimp)
        Me.TabPageTax.Controls.Add(Me.Label41)
        Me.TabPageTax.Controls.Add(Me.Label61)
        Me.TabPageTax.Controls.Add(Me.Label62)
        Me.TabPageTax.Controls.Add(Me.Label116)
        Me.TabPageTax.Controls.Add(Me.Label121)
        Me.TabPageTax.Controls.Add(Me.Label130)
        Me.TabPageTax.Controls.Add(Me.Label37)
        Me.TabPageTax.Controls.Add(Me.Label43)
        Me.TabPageTax.Controls.Add(Me.Label111)
        Me.TabPageTax.Controls.Add(Me.Label123)
        Me.TabPageTax.Controls.Add(Me.Label127)
        Me.TabPageTax.Controls.Add(Me.lbltaxname)
        Me.TabPageTax.Controls.Add(Me.lblmonesimbol1)
        Me.TabPageTax.Controls.Add(Me.lblelifisc)
        Me.TabPageTax.Controls.Add(Me.lblidcountry)
        Me.TabPageTax.Controls.Add(Me.Label182)
        Me.TabPageTax.Controls.Add(Me.lblformatoseimp)
        Me.TabPageTax.Controls.Add(Me.Label117)
        Me.TabPageTax.Controls.Add(Me.rbt2)
        Me.TabPageTax.Controls.Add(Me.Label120)
        Me.TabPageTax.Controls.Add(Me.rbt1)
        Me.TabPageTax.Controls.Add(Me.chkpermiteotra)
        Me.TabPageTax.Controls.Add(Me.Label47)
        Me.TabPageTax.Controls.Add(Me.Label63)
        Me.TabPageTax.Controls.Add(Me.txtmireten)
        Me.TabPageTax.Controls.Add(Me.cmbmoneda3)
        Me.TabPageTax.Controls.Add(Me.cmbmoneda2)
        Me.TabPageTax.Controls.Add(Me.txtvalormoneda3)
        Me.TabPageTax.Controls.Add(Me.txtvalormoneda2)
        Me.TabPageTax.Controls.Add(Me.Label118)
        Me.TabPageTax.Controls.Add(Me.cmbcountry)
        Me.TabPageTax.Controls.Add(Me.txtiva3)
        Me.TabPageTax.Controls.Add(Me.txtiva2)
        Me.TabPageTax.Controls.Add(Me.txtiva4)
        Me.TabPageTax.Controls.Add(Me.cmbmoneda)
        Me.TabPageTax.Controls.Add(Me.Nutotales)
        Me.TabPageTax.Controls.Add(Me.Nudecimales)
        Me.TabPageTax.Controls.Add(Me.txtiva1)
        Me.TabPageTax.Controls.Add(Me.cmbuseriva)
        Me.TabPageTax.Location = New System.Drawing.Point(4, 24)
        Me.TabPageTax.Name = "TabPageTax"
        Me.TabPageTax.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPageTax.Size = New System.Drawing.Size(736, 356)
        Me.TabPageTax.TabIndex = 5
        Me.TabPageTax.Text = "Formatos"
        Me.TabPageTax.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.DarkGray
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(586, 130)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(89, 19)
        Me.Label20.TabIndex = 409
        Me.Label20.Text = "En Total"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.DarkGray
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.White
        Me.Label33.Location = New System.Drawing.Point(491, 130)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(89, 19)
        Me.Label33.TabIndex = 408
        Me.Label33.Text = "En Renglón"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.DarkGray
        Me.Label42.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.White
        Me.Label42.Location = New System.Drawing.Point(285, 249)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(117, 19)
        Me.Label42.TabIndex = 407
        Me.Label42.Text = "Valor Cambio B"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.DarkGray
        Me.Label38.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.White
        Me.Label38.Location = New System.Drawing.Point(162, 249)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(117, 19)
        Me.Label38.TabIndex = 406
        Me.Label38.Text = "Valor Cambio B"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.DarkGray
        Me.Label39.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.White
        Me.Label39.Location = New System.Drawing.Point(285, 198)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(117, 19)
        Me.Label39.TabIndex = 405
        Me.Label39.Text = "Moneda C"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.DarkGray
        Me.Label40.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.White
        Me.Label40.Location = New System.Drawing.Point(162, 198)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(117, 19)
        Me.Label40.TabIndex = 404
        Me.Label40.Text = "Moneda B"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.DarkGray
        Me.Label49.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.White
        Me.Label49.Location = New System.Drawing.Point(22, 198)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(134, 19)
        Me.Label49.TabIndex = 403
        Me.Label49.Text = "Moneda Principal"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.DarkGray
        Me.Label50.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.White
        Me.Label50.Location = New System.Drawing.Point(349, 84)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(42, 19)
        Me.Label50.TabIndex = 402
        Me.Label50.Text = "ID"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblidcontribuye
        '
        Me.lblidcontribuye.BackColor = System.Drawing.Color.DimGray
        Me.lblidcontribuye.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidcontribuye.ForeColor = System.Drawing.Color.White
        Me.lblidcontribuye.Location = New System.Drawing.Point(349, 103)
        Me.lblidcontribuye.Name = "lblidcontribuye"
        Me.lblidcontribuye.Size = New System.Drawing.Size(42, 22)
        Me.lblidcontribuye.TabIndex = 401
        Me.lblidcontribuye.Text = "0"
        Me.lblidcontribuye.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblotrimp
        '
        Me.lblotrimp.BackColor = System.Drawing.Color.DarkGray
        Me.lblotrimp.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblotrimp.ForeColor = System.Drawing.Color.White
        Me.lblotrimp.Location = New System.Drawing.Point(349, 130)
        Me.lblotrimp.Name = "lblotrimp"
        Me.lblotrimp.Size = New System.Drawing.Size(100, 19)
        Me.lblotrimp.TabIndex = 400
        Me.lblotrimp.Text = "Tasa Iva 1s"
        Me.lblotrimp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.DarkGray
        Me.Label41.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.White
        Me.Label41.Location = New System.Drawing.Point(234, 130)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(100, 19)
        Me.Label41.TabIndex = 399
        Me.Label41.Text = "Tasa Iva 1s"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label61
        '
        Me.Label61.BackColor = System.Drawing.Color.DarkGray
        Me.Label61.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.White
        Me.Label61.Location = New System.Drawing.Point(128, 130)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(100, 19)
        Me.Label61.TabIndex = 398
        Me.Label61.Text = "Tasa Iva 1s"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label62
        '
        Me.Label62.BackColor = System.Drawing.Color.DarkGray
        Me.Label62.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.White
        Me.Label62.Location = New System.Drawing.Point(22, 130)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(100, 19)
        Me.Label62.TabIndex = 397
        Me.Label62.Text = "Tasa Iva 1s"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.ForeColor = System.Drawing.Color.Gray
        Me.Label116.Location = New System.Drawing.Point(479, 108)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(149, 17)
        Me.Label116.TabIndex = 396
        Me.Label116.Text = "Cantidad de Decimales"
        '
        'Label121
        '
        Me.Label121.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Italic)
        Me.Label121.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label121.Location = New System.Drawing.Point(22, 245)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(131, 52)
        Me.Label121.TabIndex = 395
        Me.Label121.Text = "Monedas B y C deben tener un valor de cambio en relación con la principal"
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label130.ForeColor = System.Drawing.Color.Gray
        Me.Label130.Location = New System.Drawing.Point(13, 178)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(137, 17)
        Me.Label130.TabIndex = 394
        Me.Label130.Text = "Formatos y Monedas"
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.DarkGray
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.White
        Me.Label37.Location = New System.Drawing.Point(614, 30)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(101, 19)
        Me.Label37.TabIndex = 393
        Me.Label37.Text = "Impuesto"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.DarkGray
        Me.Label43.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.White
        Me.Label43.Location = New System.Drawing.Point(521, 30)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(87, 19)
        Me.Label43.TabIndex = 392
        Me.Label43.Text = "Moneda"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label111
        '
        Me.Label111.BackColor = System.Drawing.Color.DarkGray
        Me.Label111.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.ForeColor = System.Drawing.Color.White
        Me.Label111.Location = New System.Drawing.Point(443, 30)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(72, 19)
        Me.Label111.TabIndex = 391
        Me.Label111.Text = "ID Fiscal"
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label123
        '
        Me.Label123.BackColor = System.Drawing.Color.DarkGray
        Me.Label123.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label123.ForeColor = System.Drawing.Color.White
        Me.Label123.Location = New System.Drawing.Point(349, 30)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(89, 19)
        Me.Label123.TabIndex = 390
        Me.Label123.Text = "Código País"
        Me.Label123.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label127
        '
        Me.Label127.BackColor = System.Drawing.Color.DarkGray
        Me.Label127.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label127.ForeColor = System.Drawing.Color.White
        Me.Label127.Location = New System.Drawing.Point(28, 52)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(43, 25)
        Me.Label127.TabIndex = 389
        Me.Label127.Text = "País"
        Me.Label127.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltaxname
        '
        Me.lbltaxname.BackColor = System.Drawing.Color.DimGray
        Me.lbltaxname.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltaxname.ForeColor = System.Drawing.Color.White
        Me.lbltaxname.Location = New System.Drawing.Point(614, 49)
        Me.lbltaxname.Name = "lbltaxname"
        Me.lbltaxname.Size = New System.Drawing.Size(101, 22)
        Me.lbltaxname.TabIndex = 388
        Me.lbltaxname.Text = "134439030"
        Me.lbltaxname.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblmonesimbol1
        '
        Me.lblmonesimbol1.BackColor = System.Drawing.Color.DimGray
        Me.lblmonesimbol1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmonesimbol1.ForeColor = System.Drawing.Color.White
        Me.lblmonesimbol1.Location = New System.Drawing.Point(521, 49)
        Me.lblmonesimbol1.Name = "lblmonesimbol1"
        Me.lblmonesimbol1.Size = New System.Drawing.Size(87, 22)
        Me.lblmonesimbol1.TabIndex = 387
        Me.lblmonesimbol1.Text = "134439030"
        Me.lblmonesimbol1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblelifisc
        '
        Me.lblelifisc.BackColor = System.Drawing.Color.DimGray
        Me.lblelifisc.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblelifisc.ForeColor = System.Drawing.Color.White
        Me.lblelifisc.Location = New System.Drawing.Point(443, 49)
        Me.lblelifisc.Name = "lblelifisc"
        Me.lblelifisc.Size = New System.Drawing.Size(72, 22)
        Me.lblelifisc.TabIndex = 386
        Me.lblelifisc.Text = "134439030"
        Me.lblelifisc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblidcountry
        '
        Me.lblidcountry.BackColor = System.Drawing.Color.DimGray
        Me.lblidcountry.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidcountry.ForeColor = System.Drawing.Color.White
        Me.lblidcountry.Location = New System.Drawing.Point(349, 49)
        Me.lblidcountry.Name = "lblidcountry"
        Me.lblidcountry.Size = New System.Drawing.Size(89, 22)
        Me.lblidcountry.TabIndex = 385
        Me.lblidcountry.Text = "0"
        Me.lblidcountry.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label182
        '
        Me.Label182.AutoSize = True
        Me.Label182.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label182.ForeColor = System.Drawing.Color.Gray
        Me.Label182.Location = New System.Drawing.Point(19, 30)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(246, 17)
        Me.Label182.TabIndex = 384
        Me.Label182.Text = "Configuración de Región  (Rif, ID, NIT)"
        '
        'lblformatoseimp
        '
        Me.lblformatoseimp.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.lblformatoseimp.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblformatoseimp.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblformatoseimp.ForeColor = System.Drawing.Color.White
        Me.lblformatoseimp.Location = New System.Drawing.Point(3, 3)
        Me.lblformatoseimp.Name = "lblformatoseimp"
        Me.lblformatoseimp.Size = New System.Drawing.Size(730, 20)
        Me.lblformatoseimp.TabIndex = 383
        Me.lblformatoseimp.Text = "Contribuyentes, Impuestos, Monedas"
        '
        'Label117
        '
        Me.Label117.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label117.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label117.Location = New System.Drawing.Point(489, 284)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(231, 39)
        Me.Label117.TabIndex = 382
        Me.Label117.Text = "El formato de fecha se hereda de la configuración regional del equipo"
        '
        'rbt2
        '
        Me.rbt2.AutoSize = True
        Me.rbt2.Enabled = False
        Me.rbt2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbt2.Location = New System.Drawing.Point(609, 260)
        Me.rbt2.Name = "rbt2"
        Me.rbt2.Size = New System.Drawing.Size(98, 21)
        Me.rbt2.TabIndex = 381
        Me.rbt2.Text = "mm/dd/yyyy"
        Me.rbt2.UseVisualStyleBackColor = True
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label120.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label120.Location = New System.Drawing.Point(492, 240)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(118, 17)
        Me.Label120.TabIndex = 380
        Me.Label120.Text = "Formato de Fecha"
        '
        'rbt1
        '
        Me.rbt1.AutoSize = True
        Me.rbt1.Checked = True
        Me.rbt1.Enabled = False
        Me.rbt1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbt1.Location = New System.Drawing.Point(495, 260)
        Me.rbt1.Name = "rbt1"
        Me.rbt1.Size = New System.Drawing.Size(98, 21)
        Me.rbt1.TabIndex = 379
        Me.rbt1.TabStop = True
        Me.rbt1.Text = "dd/mm/yyyy"
        Me.rbt1.UseVisualStyleBackColor = True
        '
        'chkpermiteotra
        '
        Me.chkpermiteotra.AutoSize = True
        Me.chkpermiteotra.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkpermiteotra.ForeColor = System.Drawing.Color.Black
        Me.chkpermiteotra.Location = New System.Drawing.Point(16, 311)
        Me.chkpermiteotra.Name = "chkpermiteotra"
        Me.chkpermiteotra.Size = New System.Drawing.Size(306, 21)
        Me.chkpermiteotra.TabIndex = 374
        Me.chkpermiteotra.Text = "Permitir los precios de venta en otra moneda"
        Me.chkpermiteotra.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(571, 210)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(23, 17)
        Me.Label47.TabIndex = 360
        Me.Label47.Text = " %"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(492, 187)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(118, 17)
        Me.Label63.TabIndex = 359
        Me.Label63.Text = "Retenerme en IVA"
        '
        'txtmireten
        '
        Me.txtmireten.Enabled = False
        Me.txtmireten.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmireten.Location = New System.Drawing.Point(495, 207)
        Me.txtmireten.MaxLength = 5
        Me.txtmireten.Name = "txtmireten"
        Me.txtmireten.Size = New System.Drawing.Size(70, 25)
        Me.txtmireten.TabIndex = 358
        '
        'cmbmoneda3
        '
        Me.cmbmoneda3.Enabled = False
        Me.cmbmoneda3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbmoneda3.FormattingEnabled = True
        Me.cmbmoneda3.Location = New System.Drawing.Point(285, 219)
        Me.cmbmoneda3.MaxLength = 10
        Me.cmbmoneda3.Name = "cmbmoneda3"
        Me.cmbmoneda3.Size = New System.Drawing.Size(117, 25)
        Me.cmbmoneda3.TabIndex = 333
        '
        'cmbmoneda2
        '
        Me.cmbmoneda2.Enabled = False
        Me.cmbmoneda2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbmoneda2.FormattingEnabled = True
        Me.cmbmoneda2.Location = New System.Drawing.Point(162, 219)
        Me.cmbmoneda2.MaxLength = 10
        Me.cmbmoneda2.Name = "cmbmoneda2"
        Me.cmbmoneda2.Size = New System.Drawing.Size(117, 25)
        Me.cmbmoneda2.TabIndex = 331
        '
        'txtvalormoneda3
        '
        Me.txtvalormoneda3.Enabled = False
        Me.txtvalormoneda3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtvalormoneda3.Location = New System.Drawing.Point(285, 271)
        Me.txtvalormoneda3.MaxLength = 6
        Me.txtvalormoneda3.Name = "txtvalormoneda3"
        Me.txtvalormoneda3.Size = New System.Drawing.Size(117, 25)
        Me.txtvalormoneda3.TabIndex = 329
        '
        'txtvalormoneda2
        '
        Me.txtvalormoneda2.Enabled = False
        Me.txtvalormoneda2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtvalormoneda2.Location = New System.Drawing.Point(162, 271)
        Me.txtvalormoneda2.MaxLength = 6
        Me.txtvalormoneda2.Name = "txtvalormoneda2"
        Me.txtvalormoneda2.Size = New System.Drawing.Size(117, 25)
        Me.txtvalormoneda2.TabIndex = 327
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label118.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label118.Location = New System.Drawing.Point(19, 80)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(234, 17)
        Me.Label118.TabIndex = 325
        Me.Label118.Text = "Tipo de Contribuyente de Impuestos"
        '
        'cmbcountry
        '
        Me.cmbcountry.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbcountry.Enabled = False
        Me.cmbcountry.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.cmbcountry.FormattingEnabled = True
        Me.cmbcountry.Location = New System.Drawing.Point(74, 52)
        Me.cmbcountry.MaxLength = 10
        Me.cmbcountry.Name = "cmbcountry"
        Me.cmbcountry.Size = New System.Drawing.Size(269, 25)
        Me.cmbcountry.TabIndex = 305
        '
        'txtiva3
        '
        Me.txtiva3.Enabled = False
        Me.txtiva3.Location = New System.Drawing.Point(234, 152)
        Me.txtiva3.MaxLength = 8
        Me.txtiva3.Name = "txtiva3"
        Me.txtiva3.Size = New System.Drawing.Size(100, 23)
        Me.txtiva3.TabIndex = 298
        '
        'txtiva2
        '
        Me.txtiva2.Enabled = False
        Me.txtiva2.Location = New System.Drawing.Point(128, 152)
        Me.txtiva2.MaxLength = 8
        Me.txtiva2.Name = "txtiva2"
        Me.txtiva2.Size = New System.Drawing.Size(100, 23)
        Me.txtiva2.TabIndex = 296
        '
        'txtiva4
        '
        Me.txtiva4.Enabled = False
        Me.txtiva4.Location = New System.Drawing.Point(349, 152)
        Me.txtiva4.MaxLength = 8
        Me.txtiva4.Name = "txtiva4"
        Me.txtiva4.Size = New System.Drawing.Size(100, 23)
        Me.txtiva4.TabIndex = 292
        '
        'cmbmoneda
        '
        Me.cmbmoneda.Enabled = False
        Me.cmbmoneda.FormattingEnabled = True
        Me.cmbmoneda.Location = New System.Drawing.Point(22, 219)
        Me.cmbmoneda.MaxLength = 5
        Me.cmbmoneda.Name = "cmbmoneda"
        Me.cmbmoneda.Size = New System.Drawing.Size(134, 23)
        Me.cmbmoneda.TabIndex = 34
        '
        'Nutotales
        '
        Me.Nutotales.Enabled = False
        Me.Nutotales.Location = New System.Drawing.Point(589, 152)
        Me.Nutotales.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Nutotales.Name = "Nutotales"
        Me.Nutotales.Size = New System.Drawing.Size(51, 23)
        Me.Nutotales.TabIndex = 33
        '
        'Nudecimales
        '
        Me.Nudecimales.Enabled = False
        Me.Nudecimales.Location = New System.Drawing.Point(494, 152)
        Me.Nudecimales.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Nudecimales.Name = "Nudecimales"
        Me.Nudecimales.Size = New System.Drawing.Size(51, 23)
        Me.Nudecimales.TabIndex = 32
        '
        'txtiva1
        '
        Me.txtiva1.Enabled = False
        Me.txtiva1.Location = New System.Drawing.Point(22, 152)
        Me.txtiva1.MaxLength = 8
        Me.txtiva1.Name = "txtiva1"
        Me.txtiva1.Size = New System.Drawing.Size(100, 23)
        Me.txtiva1.TabIndex = 2
        '
        'cmbuseriva
        '
        Me.cmbuseriva.Enabled = False
        Me.cmbuseriva.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.cmbuseriva.FormattingEnabled = True
        Me.cmbuseriva.Location = New System.Drawing.Point(31, 100)
        Me.cmbuseriva.Name = "cmbuseriva"
        Me.cmbuseriva.Size = New System.Drawing.Size(312, 25)
        Me.cmbuseriva.TabIndex = 1
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.chkcupones)
        Me.TabPage8.Controls.Add(Me.chkagrup)
        Me.TabPage8.Controls.Add(Me.Label146)
        Me.TabPage8.Controls.Add(Me.Label83)
        Me.TabPage8.Controls.Add(Me.Label112)
        Me.TabPage8.Controls.Add(Me.chkpreciossiniva)
        Me.TabPage8.Controls.Add(Me.chkrefeshow)
        Me.TabPage8.Controls.Add(Me.chkmenos)
        Me.TabPage8.Controls.Add(Me.chkpvp2)
        Me.TabPage8.Location = New System.Drawing.Point(4, 24)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(736, 356)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "Opciones"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'chkcupones
        '
        Me.chkcupones.AutoSize = True
        Me.chkcupones.Enabled = False
        Me.chkcupones.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcupones.Location = New System.Drawing.Point(377, 92)
        Me.chkcupones.Name = "chkcupones"
        Me.chkcupones.Size = New System.Drawing.Size(260, 21)
        Me.chkcupones.TabIndex = 375
        Me.chkcupones.Text = "Permitir aplicar Cupones con Descuento"
        Me.chkcupones.UseVisualStyleBackColor = True
        '
        'chkagrup
        '
        Me.chkagrup.AutoSize = True
        Me.chkagrup.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkagrup.Enabled = False
        Me.chkagrup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkagrup.Location = New System.Drawing.Point(377, 72)
        Me.chkagrup.Name = "chkagrup"
        Me.chkagrup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkagrup.Size = New System.Drawing.Size(310, 19)
        Me.chkagrup.TabIndex = 374
        Me.chkagrup.Text = "Agrupar los productos iguales en los puestos de venta"
        Me.chkagrup.UseVisualStyleBackColor = False
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label146.ForeColor = System.Drawing.Color.Gray
        Me.Label146.Location = New System.Drawing.Point(360, 30)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(129, 17)
        Me.Label146.TabIndex = 373
        Me.Label146.Text = "Opciones de Ventas"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.ForeColor = System.Drawing.Color.Gray
        Me.Label83.Location = New System.Drawing.Point(19, 30)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(151, 17)
        Me.Label83.TabIndex = 372
        Me.Label83.Text = "Opciones de Inventario"
        '
        'Label112
        '
        Me.Label112.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.Label112.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label112.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label112.ForeColor = System.Drawing.Color.White
        Me.Label112.Location = New System.Drawing.Point(0, 0)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(736, 18)
        Me.Label112.TabIndex = 316
        Me.Label112.Text = "Opciones generales"
        '
        'chkpreciossiniva
        '
        Me.chkpreciossiniva.AutoSize = True
        Me.chkpreciossiniva.Enabled = False
        Me.chkpreciossiniva.Location = New System.Drawing.Point(30, 50)
        Me.chkpreciossiniva.Name = "chkpreciossiniva"
        Me.chkpreciossiniva.Size = New System.Drawing.Size(206, 19)
        Me.chkpreciossiniva.TabIndex = 282
        Me.chkpreciossiniva.Text = "Precios de Venta  con  Iva incluido"
        Me.chkpreciossiniva.UseVisualStyleBackColor = True
        '
        'chkrefeshow
        '
        Me.chkrefeshow.AutoSize = True
        Me.chkrefeshow.Enabled = False
        Me.chkrefeshow.Location = New System.Drawing.Point(30, 94)
        Me.chkrefeshow.Name = "chkrefeshow"
        Me.chkrefeshow.Size = New System.Drawing.Size(191, 19)
        Me.chkrefeshow.TabIndex = 278
        Me.chkrefeshow.Text = "Permitir Producto Generico F10"
        Me.chkrefeshow.UseVisualStyleBackColor = True
        '
        'chkmenos
        '
        Me.chkmenos.AutoSize = True
        Me.chkmenos.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkmenos.Enabled = False
        Me.chkmenos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkmenos.Location = New System.Drawing.Point(30, 72)
        Me.chkmenos.Name = "chkmenos"
        Me.chkmenos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkmenos.Size = New System.Drawing.Size(242, 19)
        Me.chkmenos.TabIndex = 271
        Me.chkmenos.Text = "Permitir vender  productos sin existencia "
        Me.chkmenos.UseVisualStyleBackColor = False
        '
        'chkpvp2
        '
        Me.chkpvp2.AutoSize = True
        Me.chkpvp2.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkpvp2.Enabled = False
        Me.chkpvp2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkpvp2.Location = New System.Drawing.Point(377, 50)
        Me.chkpvp2.Name = "chkpvp2"
        Me.chkpvp2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkpvp2.Size = New System.Drawing.Size(323, 19)
        Me.chkpvp2.TabIndex = 275
        Me.chkpvp2.Text = "Establecer el precio de Venta 2  (Como predeterminado) "
        Me.chkpvp2.UseVisualStyleBackColor = False
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.lblinternet1)
        Me.TabPage9.Controls.Add(Me.GroupBox1)
        Me.TabPage9.Controls.Add(Me.chkenviainicio)
        Me.TabPage9.Controls.Add(Me.chkenviafinal)
        Me.TabPage9.Controls.Add(Me.chkenviar)
        Me.TabPage9.Location = New System.Drawing.Point(4, 24)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(736, 356)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "Internet"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'lblinternet1
        '
        Me.lblinternet1.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.lblinternet1.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblinternet1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblinternet1.ForeColor = System.Drawing.Color.White
        Me.lblinternet1.Location = New System.Drawing.Point(0, 0)
        Me.lblinternet1.Name = "lblinternet1"
        Me.lblinternet1.Size = New System.Drawing.Size(736, 20)
        Me.lblinternet1.TabIndex = 314
        Me.lblinternet1.Text = "Opciones de Informes y Correo Electrónico"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtfrom)
        Me.GroupBox1.Controls.Add(Me.LinkLabel2)
        Me.GroupBox1.Controls.Add(Me.LinkLabel1)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.Label77)
        Me.GroupBox1.Controls.Add(Me.txtrecip)
        Me.GroupBox1.Controls.Add(Me.Label76)
        Me.GroupBox1.Controls.Add(Me.Label74)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(320, 23)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(392, 330)
        Me.GroupBox1.TabIndex = 280
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Configuración de Correo Electronico"
        '
        'txtfrom
        '
        Me.txtfrom.AutoSize = True
        Me.txtfrom.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtfrom.ForeColor = System.Drawing.Color.Green
        Me.txtfrom.Location = New System.Drawing.Point(23, 37)
        Me.txtfrom.Name = "txtfrom"
        Me.txtfrom.Size = New System.Drawing.Size(166, 17)
        Me.txtfrom.TabIndex = 10
        Me.txtfrom.Text = "programa@programa.com"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(23, 301)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(130, 17)
        Me.LinkLabel2.TabIndex = 7
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Almacenar Cambios"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(218, 301)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(168, 17)
        Me.LinkLabel1.TabIndex = 6
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Comprobar Configuración"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkssl)
        Me.GroupBox2.Controls.Add(Me.txtstmp)
        Me.GroupBox2.Controls.Add(Me.Label82)
        Me.GroupBox2.Controls.Add(Me.txthostpassword)
        Me.GroupBox2.Controls.Add(Me.Label81)
        Me.GroupBox2.Controls.Add(Me.txthostuser)
        Me.GroupBox2.Controls.Add(Me.Label80)
        Me.GroupBox2.Controls.Add(Me.txtmailport)
        Me.GroupBox2.Controls.Add(Me.Label79)
        Me.GroupBox2.Controls.Add(Me.Label78)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(26, 132)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(318, 156)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Avanzados"
        '
        'chkssl
        '
        Me.chkssl.AutoSize = True
        Me.chkssl.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkssl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkssl.Location = New System.Drawing.Point(9, 133)
        Me.chkssl.Name = "chkssl"
        Me.chkssl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkssl.Size = New System.Drawing.Size(167, 21)
        Me.chkssl.TabIndex = 280
        Me.chkssl.Text = "Requiere Seguridad SSL"
        Me.chkssl.UseVisualStyleBackColor = False
        '
        'txtstmp
        '
        Me.txtstmp.Location = New System.Drawing.Point(68, 52)
        Me.txtstmp.MaxLength = 100
        Me.txtstmp.Name = "txtstmp"
        Me.txtstmp.Size = New System.Drawing.Size(231, 25)
        Me.txtstmp.TabIndex = 13
        Me.txtstmp.Text = "mai.cantv.net"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(65, 36)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(94, 17)
        Me.Label82.TabIndex = 12
        Me.Label82.Text = "Servidor SMTP"
        '
        'txthostpassword
        '
        Me.txthostpassword.Location = New System.Drawing.Point(168, 98)
        Me.txthostpassword.MaxLength = 100
        Me.txthostpassword.Name = "txthostpassword"
        Me.txthostpassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txthostpassword.Size = New System.Drawing.Size(131, 25)
        Me.txthostpassword.TabIndex = 11
        Me.txthostpassword.Text = "Admin"
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(165, 82)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(114, 17)
        Me.Label81.TabIndex = 10
        Me.Label81.Text = "Password de Host"
        '
        'txthostuser
        '
        Me.txthostuser.Location = New System.Drawing.Point(9, 98)
        Me.txthostuser.MaxLength = 100
        Me.txthostuser.Name = "txthostuser"
        Me.txthostuser.Size = New System.Drawing.Size(150, 25)
        Me.txthostuser.TabIndex = 9
        Me.txthostuser.Text = "Admin"
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(6, 82)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(103, 17)
        Me.Label80.TabIndex = 8
        Me.Label80.Text = "Usuario de Host"
        '
        'txtmailport
        '
        Me.txtmailport.Location = New System.Drawing.Point(9, 52)
        Me.txtmailport.MaxLength = 100
        Me.txtmailport.Name = "txtmailport"
        Me.txtmailport.Size = New System.Drawing.Size(53, 25)
        Me.txtmailport.TabIndex = 7
        Me.txtmailport.Text = "25"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(6, 36)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(58, 17)
        Me.Label79.TabIndex = 6
        Me.Label79.Text = "Puerto #"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.ForeColor = System.Drawing.Color.Green
        Me.Label78.Location = New System.Drawing.Point(6, 16)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(267, 17)
        Me.Label78.TabIndex = 5
        Me.Label78.Text = "¡Si no conoce estas opciones no las cambie!"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.Color.Green
        Me.Label77.Location = New System.Drawing.Point(23, 105)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(293, 17)
        Me.Label77.TabIndex = 4
        Me.Label77.Text = "Si es mas de un correo separar por una coma (,)"
        '
        'txtrecip
        '
        Me.txtrecip.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtrecip.Location = New System.Drawing.Point(26, 82)
    End Sub

End Class
