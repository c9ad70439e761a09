<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class plantilla
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbltipo = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblmodel = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chktitulo = New System.Windows.Forms.CheckBox()
        Me.Chkserie = New System.Windows.Forms.CheckBox()
        Me.txtserie = New System.Windows.Forms.TextBox()
        Me.chkprefijo = New System.Windows.Forms.CheckBox()
        Me.txtprefijo = New System.Windows.Forms.TextBox()
        Me.chkblack = New System.Windows.Forms.CheckBox()
        Me.chkvended = New System.Windows.Forms.CheckBox()
        Me.chkcajasbul = New System.Windows.Forms.CheckBox()
        Me.chktransporte = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkmedios = New System.Windows.Forms.CheckBox()
        Me.chktotal = New System.Windows.Forms.CheckBox()
        Me.chkmaxitems = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.t1 = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.t2 = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.t3 = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.t4 = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tf1 = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.tf2 = New System.Windows.Forms.NumericUpDown()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.e1 = New System.Windows.Forms.NumericUpDown()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.e2 = New System.Windows.Forms.NumericUpDown()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.e3 = New System.Windows.Forms.NumericUpDown()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.e4 = New System.Windows.Forms.NumericUpDown()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.chk1 = New System.Windows.Forms.CheckBox()
        Me.c1 = New System.Windows.Forms.NumericUpDown()
        Me.nc1 = New System.Windows.Forms.NumericUpDown()
        Me.chk2 = New System.Windows.Forms.CheckBox()
        Me.c2 = New System.Windows.Forms.NumericUpDown()
        Me.nc2 = New System.Windows.Forms.NumericUpDown()
        Me.chk3 = New System.Windows.Forms.CheckBox()
        Me.c3 = New System.Windows.Forms.NumericUpDown()
        Me.nc3 = New System.Windows.Forms.NumericUpDown()
        Me.chk4 = New System.Windows.Forms.CheckBox()
        Me.c4 = New System.Windows.Forms.NumericUpDown()
        Me.nc4 = New System.Windows.Forms.NumericUpDown()
        Me.chk5 = New System.Windows.Forms.CheckBox()
        Me.c5 = New System.Windows.Forms.NumericUpDown()
        Me.nc5 = New System.Windows.Forms.NumericUpDown()
        Me.chk6 = New System.Windows.Forms.CheckBox()
        Me.c6 = New System.Windows.Forms.NumericUpDown()
        Me.nc6 = New System.Windows.Forms.NumericUpDown()
        Me.chk7 = New System.Windows.Forms.CheckBox()
        Me.c7 = New System.Windows.Forms.NumericUpDown()
        Me.nc7 = New System.Windows.Forms.NumericUpDown()
        Me.chk8 = New System.Windows.Forms.CheckBox()
        Me.c8 = New System.Windows.Forms.NumericUpDown()
        Me.nc8 = New System.Windows.Forms.NumericUpDown()
        Me.chktipouni = New System.Windows.Forms.CheckBox()
        Me.btnguardar = New System.Windows.Forms.Button()
        Me.btndefecto = New System.Windows.Forms.Button()
        Me.btnsalir = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.t1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.t2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.t3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.t4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tf1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tf2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.e1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.e2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.e3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.e4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nc1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nc2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nc3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nc4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nc5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nc6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nc7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.c8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nc8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Olive
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Size = New System.Drawing.Size(600, 24)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Plantilla de Documento"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label3.Name = "Label3"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 32)
        Me.Label1.Size = New System.Drawing.Size(90, 20)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Documento:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Name = "Label1"
        '
        'lbltipo
        '
        Me.lbltipo.Location = New System.Drawing.Point(104, 32)
        Me.lbltipo.Size = New System.Drawing.Size(130, 20)
        Me.lbltipo.TabIndex = 3
        Me.lbltipo.Text = "Factura"
        Me.lbltipo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbltipo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltipo.Name = "lbltipo"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(240, 32)
        Me.Label2.Size = New System.Drawing.Size(60, 20)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Modelo:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Name = "Label2"
        '
        'lblmodel
        '
        Me.lblmodel.Location = New System.Drawing.Point(302, 32)
        Me.lblmodel.Size = New System.Drawing.Size(286, 20)
        Me.lblmodel.TabIndex = 5
        Me.lblmodel.Text = ""
        Me.lblmodel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblmodel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmodel.Name = "lblmodel"
        '
        'TabControl1
        '
        Me.TabControl1.Location = New System.Drawing.Point(12, 58)
        Me.TabControl1.Size = New System.Drawing.Size(576, 350)
        Me.TabControl1.TabIndex = 6
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(568, 322)
        Me.TabPage1.TabIndex = 7
        Me.TabPage1.Text = "Encabezado y Pie"
        Me.TabPage1.UseVisualStyleBackColor = True
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(568, 322)
        Me.TabPage2.TabIndex = 8
        Me.TabPage2.Text = "Márgenes y Letras"
        Me.TabPage2.UseVisualStyleBackColor = True
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.t1)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.t2)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.t3)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.t4)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.tf1)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.tf2)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Controls.Add(Me.e1)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.e2)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.e3)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.e4)
        '
        'TabPage3
        '
        Me.TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(568, 322)
        Me.TabPage3.TabIndex = 9
        Me.TabPage3.Text = "Columnas"
        Me.TabPage3.UseVisualStyleBackColor = True
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Controls.Add(Me.Label30)
        Me.TabPage3.Controls.Add(Me.Label31)
        Me.TabPage3.Controls.Add(Me.Label32)
        Me.TabPage3.Controls.Add(Me.chk1)
        Me.TabPage3.Controls.Add(Me.c1)
        Me.TabPage3.Controls.Add(Me.nc1)
        Me.TabPage3.Controls.Add(Me.chk2)
        Me.TabPage3.Controls.Add(Me.c2)
        Me.TabPage3.Controls.Add(Me.nc2)
        Me.TabPage3.Controls.Add(Me.chk3)
        Me.TabPage3.Controls.Add(Me.c3)
        Me.TabPage3.Controls.Add(Me.nc3)
        Me.TabPage3.Controls.Add(Me.chk4)
        Me.TabPage3.Controls.Add(Me.c4)
        Me.TabPage3.Controls.Add(Me.nc4)
        Me.TabPage3.Controls.Add(Me.chk5)
        Me.TabPage3.Controls.Add(Me.c5)
        Me.TabPage3.Controls.Add(Me.nc5)
        Me.TabPage3.Controls.Add(Me.chk6)
        Me.TabPage3.Controls.Add(Me.c6)
        Me.TabPage3.Controls.Add(Me.nc6)
        Me.TabPage3.Controls.Add(Me.chk7)
        Me.TabPage3.Controls.Add(Me.c7)
        Me.TabPage3.Controls.Add(Me.nc7)
        Me.TabPage3.Controls.Add(Me.chk8)
        Me.TabPage3.Controls.Add(Me.c8)
        Me.TabPage3.Controls.Add(Me.nc8)
        Me.TabPage3.Controls.Add(Me.chktipouni)
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox1.Size = New System.Drawing.Size(550, 200)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.Text = "Encabezado"
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Controls.Add(Me.chktitulo)
        Me.GroupBox1.Controls.Add(Me.Chkserie)
        Me.GroupBox1.Controls.Add(Me.txtserie)
        Me.GroupBox1.Controls.Add(Me.chkprefijo)
        Me.GroupBox1.Controls.Add(Me.txtprefijo)
        Me.GroupBox1.Controls.Add(Me.chkblack)
        Me.GroupBox1.Controls.Add(Me.chkvended)
        Me.GroupBox1.Controls.Add(Me.chkcajasbul)
        Me.GroupBox1.Controls.Add(Me.chktransporte)
        '
        'chktitulo
        '
        Me.chktitulo.Location = New System.Drawing.Point(12, 22)
        Me.chktitulo.Size = New System.Drawing.Size(400, 22)
        Me.chktitulo.TabIndex = 11
        Me.chktitulo.Text = "Imprimir el encabezado de la empresa"
        Me.chktitulo.UseVisualStyleBackColor = True
        Me.chktitulo.Name = "chktitulo"
        '
        'Chkserie
        '
        Me.Chkserie.Location = New System.Drawing.Point(12, 50)
        Me.Chkserie.Size = New System.Drawing.Size(200, 22)
        Me.Chkserie.TabIndex = 12
        Me.Chkserie.Text = "Imprimir la serie"
        Me.Chkserie.UseVisualStyleBackColor = True
        Me.Chkserie.Name = "Chkserie"
        '
        'txtserie
        '
        Me.txtserie.Location = New System.Drawing.Point(220, 50)
        Me.txtserie.Size = New System.Drawing.Size(60, 22)
        Me.txtserie.TabIndex = 13
        Me.txtserie.MaxLength = 5
        Me.txtserie.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtserie.Name = "txtserie"
        '
        'chkprefijo
        '
        Me.chkprefijo.Location = New System.Drawing.Point(12, 78)
        Me.chkprefijo.Size = New System.Drawing.Size(200, 22)
        Me.chkprefijo.TabIndex = 14
        Me.chkprefijo.Text = "Prefijo del número"
        Me.chkprefijo.UseVisualStyleBackColor = True
        Me.chkprefijo.Name = "chkprefijo"
        '
        'txtprefijo
        '
        Me.txtprefijo.Location = New System.Drawing.Point(220, 78)
        Me.txtprefijo.Size = New System.Drawing.Size(100, 22)
        Me.txtprefijo.TabIndex = 15
        Me.txtprefijo.MaxLength = 10
        Me.txtprefijo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtprefijo.Name = "txtprefijo"
        '
        'chkblack
        '
        Me.chkblack.Location = New System.Drawing.Point(12, 106)
        Me.chkblack.Size = New System.Drawing.Size(400, 22)
        Me.chkblack.TabIndex = 16
        Me.chkblack.Text = "Imprimir el número del documento resaltado"
        Me.chkblack.UseVisualStyleBackColor = True
        Me.chkblack.Name = "chkblack"
        '
        'chkvended
        '
        Me.chkvended.Location = New System.Drawing.Point(12, 134)
        Me.chkvended.Size = New System.Drawing.Size(250, 22)
        Me.chkvended.TabIndex = 17
        Me.chkvended.Text = "Imprimir el vendedor"
        Me.chkvended.UseVisualStyleBackColor = True
        Me.chkvended.Name = "chkvended"
        '
        'chkcajasbul
        '
        Me.chkcajasbul.Location = New System.Drawing.Point(280, 134)
        Me.chkcajasbul.Size = New System.Drawing.Size(260, 22)
        Me.chkcajasbul.TabIndex = 18
        Me.chkcajasbul.Text = "Imprimir el mensaje (cajas / bultos)"
        Me.chkcajasbul.UseVisualStyleBackColor = True
        Me.chkcajasbul.Name = "chkcajasbul"
        '
        'chktransporte
        '
        Me.chktransporte.Location = New System.Drawing.Point(12, 162)
        Me.chktransporte.Size = New System.Drawing.Size(250, 22)
        Me.chktransporte.TabIndex = 19
        Me.chktransporte.Text = "Imprimir el transporte"
        Me.chktransporte.UseVisualStyleBackColor = True
        Me.chktransporte.Name = "chktransporte"
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(8, 212)
        Me.GroupBox2.Size = New System.Drawing.Size(550, 100)
        Me.GroupBox2.TabIndex = 20
        Me.GroupBox2.Text = "Pie del Documento"
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Controls.Add(Me.chkmedios)
        Me.GroupBox2.Controls.Add(Me.chktotal)
        Me.GroupBox2.Controls.Add(Me.chkmaxitems)
        '
        'chkmedios
        '
        Me.chkmedios.Location = New System.Drawing.Point(12, 22)
        Me.chkmedios.Size = New System.Drawing.Size(300, 22)
        Me.chkmedios.TabIndex = 21
        Me.chkmedios.Text = "Imprimir la forma de pago"
        Me.chkmedios.UseVisualStyleBackColor = True
        Me.chkmedios.Name = "chkmedios"
        '
        'chktotal
        '
        Me.chktotal.Location = New System.Drawing.Point(12, 48)
        Me.chktotal.Size = New System.Drawing.Size(300, 22)
        Me.chktotal.TabIndex = 22
        Me.chktotal.Text = "Imprimir el monto en letras"
        Me.chktotal.UseVisualStyleBackColor = True
        Me.chktotal.Name = "chktotal"
        '
        'chkmaxitems
        '
        Me.chkmaxitems.Location = New System.Drawing.Point(12, 74)
        Me.chkmaxitems.Size = New System.Drawing.Size(300, 22)
        Me.chkmaxitems.TabIndex = 23
        Me.chkmaxitems.Text = "Imprimir el total de items"
        Me.chkmaxitems.UseVisualStyleBackColor = True
        Me.chkmaxitems.Name = "chkmaxitems"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(12, 14)
        Me.Label10.Size = New System.Drawing.Size(200, 20)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "Líneas del margen superior"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.Name = "Label10"
        '
        't1
        '
        Me.t1.Location = New System.Drawing.Point(214, 12)
        Me.t1.Size = New System.Drawing.Size(70, 22)
        Me.t1.TabIndex = 25
        Me.t1.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.t1.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.t1.Value = New Decimal(New Integer() {2, 0, 0, 0})
        Me.t1.Name = "t1"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(12, 44)
        Me.Label11.Size = New System.Drawing.Size(200, 20)
        Me.Label11.TabIndex = 26
        Me.Label11.Text = "Líneas antes de los items"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label11.Name = "Label11"
        '
        't2
        '
        Me.t2.Location = New System.Drawing.Point(214, 42)
        Me.t2.Size = New System.Drawing.Size(70, 22)
        Me.t2.TabIndex = 27
        Me.t2.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.t2.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.t2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.t2.Name = "t2"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(12, 74)
        Me.Label12.Size = New System.Drawing.Size(200, 20)
        Me.Label12.TabIndex = 28
        Me.Label12.Text = "Máximo de items por página"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label12.Name = "Label12"
        '
        't3
        '
        Me.t3.Location = New System.Drawing.Point(214, 72)
        Me.t3.Size = New System.Drawing.Size(70, 22)
        Me.t3.TabIndex = 29
        Me.t3.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.t3.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.t3.Value = New Decimal(New Integer() {10, 0, 0, 0})
        Me.t3.Name = "t3"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(12, 104)
        Me.Label13.Size = New System.Drawing.Size(200, 20)
        Me.Label13.TabIndex = 30
        Me.Label13.Text = "Líneas después de los totales"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label13.Name = "Label13"
        '
        't4
        '
        Me.t4.Location = New System.Drawing.Point(214, 102)
        Me.t4.Size = New System.Drawing.Size(70, 22)
        Me.t4.TabIndex = 31
        Me.t4.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.t4.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.t4.Value = New Decimal(New Integer() {0, 0, 0, 0})
        Me.t4.Name = "t4"
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(12, 134)
        Me.Label14.Size = New System.Drawing.Size(200, 20)
        Me.Label14.TabIndex = 32
        Me.Label14.Text = "Tamaño de letra del encabezado"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label14.Name = "Label14"
        '
        'tf1
        '
        Me.tf1.Location = New System.Drawing.Point(214, 132)
        Me.tf1.Size = New System.Drawing.Size(70, 22)
        Me.tf1.TabIndex = 33
        Me.tf1.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.tf1.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.tf1.Value = New Decimal(New Integer() {8, 0, 0, 0})
        Me.tf1.Name = "tf1"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(12, 164)
        Me.Label15.Size = New System.Drawing.Size(200, 20)
        Me.Label15.TabIndex = 34
        Me.Label15.Text = "Tamaño de letra de los items"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label15.Name = "Label15"
        '
        'tf2
        '
        Me.tf2.Location = New System.Drawing.Point(214, 162)
        Me.tf2.Size = New System.Drawing.Size(70, 22)
        Me.tf2.TabIndex = 35
        Me.tf2.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.tf2.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.tf2.Value = New Decimal(New Integer() {8, 0, 0, 0})
        Me.tf2.Name = "tf2"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(300, 14)
        Me.Label20.Size = New System.Drawing.Size(180, 20)
        Me.Label20.TabIndex = 36
        Me.Label20.Text = "Posición de los datos del cliente"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label20.Name = "Label20"
        '
        'e1
        '
        Me.e1.Location = New System.Drawing.Point(484, 12)
        Me.e1.Size = New System.Drawing.Size(70, 22)
        Me.e1.TabIndex = 37
        Me.e1.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.e1.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.e1.Value = New Decimal(New Integer() {50, 0, 0, 0})
        Me.e1.Name = "e1"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(300, 44)
        Me.Label21.Size = New System.Drawing.Size(180, 20)
        Me.Label21.TabIndex = 38
        Me.Label21.Text = "Posición del número y la fecha"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label21.Name = "Label21"
        '
        'e2
        '
        Me.e2.Location = New System.Drawing.Point(484, 42)
        Me.e2.Size = New System.Drawing.Size(70, 22)
        Me.e2.TabIndex = 39
        Me.e2.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.e2.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.e2.Value = New Decimal(New Integer() {700, 0, 0, 0})
        Me.e2.Name = "e2"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(300, 74)
        Me.Label22.Size = New System.Drawing.Size(180, 20)
        Me.Label22.TabIndex = 40
        Me.Label22.Text = "Posición de los mensajes"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label22.Name = "Label22"
        '
        'e3
        '
        Me.e3.Location = New System.Drawing.Point(484, 72)
        Me.e3.Size = New System.Drawing.Size(70, 22)
        Me.e3.TabIndex = 41
        Me.e3.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.e3.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.e3.Value = New Decimal(New Integer() {50, 0, 0, 0})
        Me.e3.Name = "e3"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(300, 104)
        Me.Label23.Size = New System.Drawing.Size(180, 20)
        Me.Label23.TabIndex = 42
        Me.Label23.Text = "Posición de los totales"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label23.Name = "Label23"
        '
        'e4
        '
        Me.e4.Location = New System.Drawing.Point(484, 102)
        Me.e4.Size = New System.Drawing.Size(70, 22)
        Me.e4.TabIndex = 43
        Me.e4.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.e4.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.e4.Value = New Decimal(New Integer() {480, 0, 0, 0})
        Me.e4.Name = "e4"
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(12, 8)
        Me.Label30.Size = New System.Drawing.Size(160, 20)
        Me.Label30.TabIndex = 44
        Me.Label30.Text = "Columna"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label30.Name = "Label30"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(200, 8)
        Me.Label31.Size = New System.Drawing.Size(80, 20)
        Me.Label31.TabIndex = 45
        Me.Label31.Text = "Posición"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label31.Name = "Label31"
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(290, 8)
        Me.Label32.Size = New System.Drawing.Size(80, 20)
        Me.Label32.TabIndex = 46
        Me.Label32.Text = "Caracteres"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label32.Name = "Label32"
        '
        'chk1
        '
        Me.chk1.Location = New System.Drawing.Point(12, 32)
        Me.chk1.Size = New System.Drawing.Size(170, 22)
        Me.chk1.TabIndex = 47
        Me.chk1.Text = "Cantidad"
        Me.chk1.UseVisualStyleBackColor = True
        Me.chk1.Enabled = False
        Me.chk1.Name = "chk1"
        '
        'c1
        '
        Me.c1.Location = New System.Drawing.Point(200, 32)
        Me.c1.Size = New System.Drawing.Size(70, 22)
        Me.c1.TabIndex = 48
        Me.c1.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.c1.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.c1.Value = New Decimal(New Integer() {100, 0, 0, 0})
        Me.c1.Name = "c1"
        '
        'nc1
        '
        Me.nc1.Location = New System.Drawing.Point(290, 32)
        Me.nc1.Size = New System.Drawing.Size(70, 22)
        Me.nc1.TabIndex = 49
        Me.nc1.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nc1.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nc1.Value = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nc1.Name = "nc1"
        '
        'chk2
        '
        Me.chk2.Location = New System.Drawing.Point(12, 62)
        Me.chk2.Size = New System.Drawing.Size(170, 22)
        Me.chk2.TabIndex = 50
        Me.chk2.Text = "Código"
        Me.chk2.UseVisualStyleBackColor = True
        Me.chk2.Name = "chk2"
        '
        'c2
        '
        Me.c2.Location = New System.Drawing.Point(200, 62)
        Me.c2.Size = New System.Drawing.Size(70, 22)
        Me.c2.TabIndex = 51
        Me.c2.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.c2.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.c2.Value = New Decimal(New Integer() {110, 0, 0, 0})
        Me.c2.Name = "c2"
        '
        'nc2
        '
        Me.nc2.Location = New System.Drawing.Point(290, 62)
        Me.nc2.Size = New System.Drawing.Size(70, 22)
        Me.nc2.TabIndex = 52
        Me.nc2.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nc2.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nc2.Value = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nc2.Name = "nc2"
        '
        'chk3
        '
        Me.chk3.Location = New System.Drawing.Point(12, 92)
        Me.chk3.Size = New System.Drawing.Size(170, 22)
        Me.chk3.TabIndex = 53
        Me.chk3.Text = "Descripción"
        Me.chk3.UseVisualStyleBackColor = True
        Me.chk3.Enabled = False
        Me.chk3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk3.Name = "chk3"
        '
        'c3
        '
        Me.c3.Location = New System.Drawing.Point(200, 92)
        Me.c3.Size = New System.Drawing.Size(70, 22)
        Me.c3.TabIndex = 54
        Me.c3.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.c3.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.c3.Value = New Decimal(New Integer() {180, 0, 0, 0})
        Me.c3.Name = "c3"
        '
        'nc3
        '
        Me.nc3.Location = New System.Drawing.Point(290, 92)
        Me.nc3.Size = New System.Drawing.Size(70, 22)
        Me.nc3.TabIndex = 55
        Me.nc3.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nc3.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nc3.Value = New Decimal(New Integer() {70, 0, 0, 0})
        Me.nc3.Name = "nc3"
        '
        'chk4
        '
        Me.chk4.Location = New System.Drawing.Point(12, 122)
        Me.chk4.Size = New System.Drawing.Size(170, 22)
        Me.chk4.TabIndex = 56
        Me.chk4.Text = "Garantía"
        Me.chk4.UseVisualStyleBackColor = True
        Me.chk4.Name = "chk4"
        '
        'c4
        '
        Me.c4.Location = New System.Drawing.Point(200, 122)
        Me.c4.Size = New System.Drawing.Size(70, 22)
        Me.c4.TabIndex = 57
        Me.c4.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.c4.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.c4.Value = New Decimal(New Integer() {400, 0, 0, 0})
        Me.c4.Name = "c4"
        '
        'nc4
        '
        Me.nc4.Location = New System.Drawing.Point(290, 122)
        Me.nc4.Size = New System.Drawing.Size(70, 22)
        Me.nc4.TabIndex = 58
        Me.nc4.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nc4.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nc4.Value = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nc4.Name = "nc4"
        '
        'chk5
        '
        Me.chk5.Location = New System.Drawing.Point(12, 152)
        Me.chk5.Size = New System.Drawing.Size(170, 22)
        Me.chk5.TabIndex = 59
        Me.chk5.Text = "Precio"
        Me.chk5.UseVisualStyleBackColor = True
        Me.chk5.Enabled = False
        Me.chk5.Name = "chk5"
        '
        'c5
        '
        Me.c5.Location = New System.Drawing.Point(200, 152)
        Me.c5.Size = New System.Drawing.Size(70, 22)
        Me.c5.TabIndex = 60
        Me.c5.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.c5.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.c5.Value = New Decimal(New Integer() {500, 0, 0, 0})
        Me.c5.Name = "c5"
        '
        'nc5
        '
        Me.nc5.Location = New System.Drawing.Point(290, 152)
        Me.nc5.Size = New System.Drawing.Size(70, 22)
        Me.nc5.TabIndex = 61
        Me.nc5.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nc5.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nc5.Value = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nc5.Name = "nc5"
        '
        'chk6
        '
        Me.chk6.Location = New System.Drawing.Point(12, 182)
        Me.chk6.Size = New System.Drawing.Size(170, 22)
        Me.chk6.TabIndex = 62
        Me.chk6.Text = "Sub Total"
        Me.chk6.UseVisualStyleBackColor = True
        Me.chk6.Enabled = False
        Me.chk6.Name = "chk6"
        '
        'c6
        '
        Me.c6.Location = New System.Drawing.Point(200, 182)
        Me.c6.Size = New System.Drawing.Size(70, 22)
        Me.c6.TabIndex = 63
        Me.c6.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.c6.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.c6.Value = New Decimal(New Integer() {600, 0, 0, 0})
        Me.c6.Name = "c6"
        '
        'nc6
        '
        Me.nc6.Location = New System.Drawing.Point(290, 182)
        Me.nc6.Size = New System.Drawing.Size(70, 22)
        Me.nc6.TabIndex = 64
        Me.nc6.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nc6.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nc6.Value = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nc6.Name = "nc6"
        '
        'chk7
        '
        Me.chk7.Location = New System.Drawing.Point(12, 212)
        Me.chk7.Size = New System.Drawing.Size(170, 22)
        Me.chk7.TabIndex = 65
        Me.chk7.Text = "Impuesto"
        Me.chk7.UseVisualStyleBackColor = True
        Me.chk7.Name = "chk7"
        '
        'c7
        '
        Me.c7.Location = New System.Drawing.Point(200, 212)
        Me.c7.Size = New System.Drawing.Size(70, 22)
        Me.c7.TabIndex = 66
        Me.c7.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.c7.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.c7.Value = New Decimal(New Integer() {700, 0, 0, 0})
        Me.c7.Name = "c7"
        '
        'nc7
        '
        Me.nc7.Location = New System.Drawing.Point(290, 212)
        Me.nc7.Size = New System.Drawing.Size(70, 22)
        Me.nc7.TabIndex = 67
        Me.nc7.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nc7.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nc7.Value = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nc7.Name = "nc7"
        '
        'chk8
        '
        Me.chk8.Location = New System.Drawing.Point(12, 242)
        Me.chk8.Size = New System.Drawing.Size(170, 22)
        Me.chk8.TabIndex = 68
        Me.chk8.Text = "Descuento"
        Me.chk8.UseVisualStyleBackColor = True
        Me.chk8.Name = "chk8"
        '
        'c8
        '
        Me.c8.Location = New System.Drawing.Point(200, 242)
        Me.c8.Size = New System.Drawing.Size(70, 22)
        Me.c8.TabIndex = 69
        Me.c8.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.c8.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.c8.Value = New Decimal(New Integer() {750, 0, 0, 0})
        Me.c8.Name = "c8"
        '
        'nc8
        '
        Me.nc8.Location = New System.Drawing.Point(290, 242)
        Me.nc8.Size = New System.Drawing.Size(70, 22)
        Me.nc8.TabIndex = 70
        Me.nc8.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nc8.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nc8.Value = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nc8.Name = "nc8"
        '
        'chktipouni
        '
        Me.chktipouni.Location = New System.Drawing.Point(12, 276)
        Me.chktipouni.Size = New System.Drawing.Size(400, 22)
        Me.chktipouni.TabIndex = 71
        Me.chktipouni.Text = "Imprimir la unidad de medida junto a la cantidad"
        Me.chktipouni.UseVisualStyleBackColor = True
        Me.chktipouni.Name = "chktipouni"
        '
        'btnguardar
        '
        Me.btnguardar.Image = My.Resources.Resources.disk
        Me.btnguardar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnguardar.Location = New System.Drawing.Point(12, 418)
        Me.btnguardar.Size = New System.Drawing.Size(130, 32)
        Me.btnguardar.TabIndex = 72
        Me.btnguardar.Text = "Guardar"
        Me.btnguardar.UseVisualStyleBackColor = True
        Me.btnguardar.Name = "btnguardar"
        '
        'btndefecto
        '
        Me.btndefecto.Image = My.Resources.Resources.control_repeat
        Me.btndefecto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btndefecto.Location = New System.Drawing.Point(150, 418)
        Me.btndefecto.Size = New System.Drawing.Size(200, 32)
        Me.btndefecto.TabIndex = 73
        Me.btndefecto.Text = "Valores Predeterminados"
        Me.btndefecto.UseVisualStyleBackColor = True
        Me.btndefecto.Name = "btndefecto"
        '
        'btnsalir
        '
        Me.btnsalir.Image = My.Resources.Resources.door_out
        Me.btnsalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnsalir.Location = New System.Drawing.Point(488, 418)
        Me.btnsalir.Size = New System.Drawing.Size(100, 32)
        Me.btnsalir.TabIndex = 74
        Me.btnsalir.Text = "Salir"
        Me.btnsalir.UseVisualStyleBackColor = True
        Me.btnsalir.Name = "btnsalir"
        '
        'plantilla
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 460)
        Me.Controls.Add(Me.btnsalir)
        Me.Controls.Add(Me.btndefecto)
        Me.Controls.Add(Me.btnguardar)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.lblmodel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lbltipo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "plantilla"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Plantilla de Documento Libre"
        CType(Me.t1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.t2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.t3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.t4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tf1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tf2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.e1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.e2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.e3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.e4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nc1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nc2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nc3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nc4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nc5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nc6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nc7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.c8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nc8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbltipo As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblmodel As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chktitulo As System.Windows.Forms.CheckBox
    Friend WithEvents Chkserie As System.Windows.Forms.CheckBox
    Friend WithEvents txtserie As System.Windows.Forms.TextBox
    Friend WithEvents chkprefijo As System.Windows.Forms.CheckBox
    Friend WithEvents txtprefijo As System.Windows.Forms.TextBox
    Friend WithEvents chkblack As System.Windows.Forms.CheckBox
    Friend WithEvents chkvended As System.Windows.Forms.CheckBox
    Friend WithEvents chkcajasbul As System.Windows.Forms.CheckBox
    Friend WithEvents chktransporte As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkmedios As System.Windows.Forms.CheckBox
    Friend WithEvents chktotal As System.Windows.Forms.CheckBox
    Friend WithEvents chkmaxitems As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents t1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents t2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents t3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents t4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents tf1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents tf2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents e1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents e2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents e3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents e4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents chk1 As System.Windows.Forms.CheckBox
    Friend WithEvents c1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nc1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents chk2 As System.Windows.Forms.CheckBox
    Friend WithEvents c2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nc2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents chk3 As System.Windows.Forms.CheckBox
    Friend WithEvents c3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nc3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents chk4 As System.Windows.Forms.CheckBox
    Friend WithEvents c4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nc4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents chk5 As System.Windows.Forms.CheckBox
    Friend WithEvents c5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nc5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents chk6 As System.Windows.Forms.CheckBox
    Friend WithEvents c6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nc6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents chk7 As System.Windows.Forms.CheckBox
    Friend WithEvents c7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nc7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents chk8 As System.Windows.Forms.CheckBox
    Friend WithEvents c8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nc8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents chktipouni As System.Windows.Forms.CheckBox
    Friend WithEvents btnguardar As System.Windows.Forms.Button
    Friend WithEvents btndefecto As System.Windows.Forms.Button
    Friend WithEvents btnsalir As System.Windows.Forms.Button
End Class
