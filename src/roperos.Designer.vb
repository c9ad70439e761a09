<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class roperos
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(roperos))
        Me.pread = New System.Windows.Forms.Panel()
        Me.btnagree = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Command3 = New System.Windows.Forms.Button()
        Me._Label1_12 = New System.Windows.Forms.Label()
        Me.richt1 = New System.Windows.Forms.RichTextBox()
        Me.panellic = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me._Label1_13 = New System.Windows.Forms.Label()
        Me.txtenter = New System.Windows.Forms.TextBox()
        Me.lblnewenterprise = New System.Windows.Forms.Label()
        Me.btninter = New System.Windows.Forms.Button()
        Me.txtcertificate = New System.Windows.Forms.TextBox()
        Me.txtrif = New System.Windows.Forms.TextBox()
        Me.txtcd = New System.Windows.Forms.TextBox()
        Me._Label1_5 = New System.Windows.Forms.Label()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.ptel = New System.Windows.Forms.Panel()
        Me.lblshowdler = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbltel1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lrif1 = New System.Windows.Forms.Label()
        Me.lnombre1 = New System.Windows.Forms.Label()
        Me._Label1_15 = New System.Windows.Forms.Label()
        Me.btndecode = New System.Windows.Forms.Button()
        Me.txtdecode = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Pinter = New System.Windows.Forms.Panel()
        Me.txtcountry = New System.Windows.Forms.ComboBox()
        Me.btnback = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btncontinuar = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblintent = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblinformo = New System.Windows.Forms.Label()
        Me.pb1 = New System.Windows.Forms.ProgressBar()
        Me.txtcity = New System.Windows.Forms.TextBox()
        Me.txtstate = New System.Windows.Forms.TextBox()
        Me.txtdir = New System.Windows.Forms.TextBox()
        Me.txttel = New System.Windows.Forms.TextBox()
        Me.txtcorreo = New System.Windows.Forms.TextBox()
        Me.lrif = New System.Windows.Forms.Label()
        Me.lnombre = New System.Windows.Forms.Label()
        Me._Label1_7 = New System.Windows.Forms.Label()
        Me._Label1_8 = New System.Windows.Forms.Label()
        Me._Label1_9 = New System.Windows.Forms.Label()
        Me._Label1_10 = New System.Windows.Forms.Label()
        Me._Label1_11 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.pread.SuspendLayout()
        Me.panellic.SuspendLayout()
        Me.ptel.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pinter.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pread
        '
        Me.pread.Controls.Add(Me.btnagree)
        Me.pread.Controls.Add(Me.Button4)
        Me.pread.Controls.Add(Me.Command3)
        Me.pread.Controls.Add(Me._Label1_12)
        Me.pread.Controls.Add(Me.richt1)
        Me.pread.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pread.Location = New System.Drawing.Point(0, 0)
        Me.pread.Name = "pread"
        Me.pread.Size = New System.Drawing.Size(524, 373)
        Me.pread.TabIndex = 0
        Me.pread.Visible = False
        '
        'btnagree
        '
        Me.btnagree.Enabled = False
        Me.btnagree.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnagree.ForeColor = System.Drawing.Color.Blue
        Me.btnagree.Location = New System.Drawing.Point(158, 337)
        Me.btnagree.Name = "btnagree"
        Me.btnagree.Size = New System.Drawing.Size(356, 30)
        Me.btnagree.TabIndex = 64
        Me.btnagree.Text = "&He leido y Si, Acepto"
        Me.btnagree.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Enabled = False
        Me.Button4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button4.Location = New System.Drawing.Point(12, 337)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(140, 30)
        Me.Button4.TabIndex = 63
        Me.Button4.Text = "&No Acepto"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Command3
        '
        Me.Command3.BackColor = System.Drawing.SystemColors.Control
        Me.Command3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command3.Location = New System.Drawing.Point(306, 663)
        Me.Command3.Name = "Command3"
        Me.Command3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command3.Size = New System.Drawing.Size(137, 25)
        Me.Command3.TabIndex = 52
        Me.Command3.Text = "&Salir"
        Me.Command3.UseVisualStyleBackColor = False
        '
        '_Label1_12
        '
        Me._Label1_12.AutoSize = True
        Me._Label1_12.BackColor = System.Drawing.Color.Transparent
        Me._Label1_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_12.Location = New System.Drawing.Point(15, 268)
        Me._Label1_12.Name = "_Label1_12"
        Me._Label1_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_12.Size = New System.Drawing.Size(0, 17)
        Me._Label1_12.TabIndex = 58
        '
        'richt1
        '
        Me.richt1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.richt1.Location = New System.Drawing.Point(12, 13)
        Me.richt1.Name = "richt1"
        Me.richt1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.richt1.Size = New System.Drawing.Size(502, 318)
        Me.richt1.TabIndex = 0
        Me.richt1.Text = ""
        '
        'panellic
        '
        Me.panellic.Controls.Add(Me.Label13)
        Me.panellic.Controls.Add(Me.Label8)
        Me.panellic.Controls.Add(Me.Label10)
        Me.panellic.Controls.Add(Me.Label12)
        Me.panellic.Controls.Add(Me.Label11)
        Me.panellic.Controls.Add(Me.Label6)
        Me.panellic.Controls.Add(Me._Label1_13)
        Me.panellic.Controls.Add(Me.txtenter)
        Me.panellic.Controls.Add(Me.lblnewenterprise)
        Me.panellic.Controls.Add(Me.btninter)
        Me.panellic.Controls.Add(Me.txtcertificate)
        Me.panellic.Controls.Add(Me.txtrif)
        Me.panellic.Controls.Add(Me.txtcd)
        Me.panellic.Controls.Add(Me._Label1_5)
        Me.panellic.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.panellic.Location = New System.Drawing.Point(0, 378)
        Me.panellic.Name = "panellic"
        Me.panellic.Size = New System.Drawing.Size(524, 331)
        Me.panellic.TabIndex = 62
        Me.panellic.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(36, 142)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(233, 25)
        Me.Label13.TabIndex = 122
        Me.Label13.Text = "Datos del Licenciamiento"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.DarkGray
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(37, 170)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(127, 27)
        Me.Label8.TabIndex = 121
        Me.Label8.Text = "Licencia"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.DarkGray
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(37, 198)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(127, 27)
        Me.Label10.TabIndex = 120
        Me.Label10.Text = "Certificado"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(36, 99)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(420, 20)
        Me.Label12.TabIndex = 119
        Me.Label12.Text = "Verifique estos Datos Una vez Activado, No podran cambiarse"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.Color.DimGray
        Me.Label11.Location = New System.Drawing.Point(36, 252)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(459, 20)
        Me.Label11.TabIndex = 118
        Me.Label11.Text = "Estos datos aparecen Impresos en el (CD/DVD) o Certificado Digital"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label6.Location = New System.Drawing.Point(272, 58)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(129, 20)
        Me.Label6.TabIndex = 116
        Me.Label6.Text = "Rif / CC / Rut / Nit"
        '
        '_Label1_13
        '
        Me._Label1_13.BackColor = System.Drawing.Color.DarkGray
        Me._Label1_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_13.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_13.ForeColor = System.Drawing.Color.White
        Me._Label1_13.Location = New System.Drawing.Point(6, 31)
        Me._Label1_13.Name = "_Label1_13"
        Me._Label1_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_13.Size = New System.Drawing.Size(127, 23)
        Me._Label1_13.TabIndex = 59
        Me._Label1_13.Text = "Nombre Empresa"
        Me._Label1_13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtenter
        '
        Me.txtenter.AcceptsReturn = True
        Me.txtenter.BackColor = System.Drawing.SystemColors.Window
        Me.txtenter.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtenter.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtenter.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtenter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtenter.Location = New System.Drawing.Point(135, 31)
        Me.txtenter.MaxLength = 100
        Me.txtenter.Name = "txtenter"
        Me.txtenter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtenter.Size = New System.Drawing.Size(378, 23)
        Me.txtenter.TabIndex = 40
        '
        'lblnewenterprise
        '
        Me.lblnewenterprise.BackColor = System.Drawing.Color.SteelBlue
        Me.lblnewenterprise.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnewenterprise.ForeColor = System.Drawing.Color.White
        Me.lblnewenterprise.Location = New System.Drawing.Point(5, 3)
        Me.lblnewenterprise.Name = "lblnewenterprise"
        Me.lblnewenterprise.Size = New System.Drawing.Size(509, 21)
        Me.lblnewenterprise.TabIndex = 115
        Me.lblnewenterprise.Text = "Datos de la Empresa (Fijos)"
        '
        'btninter
        '
        Me.btninter.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btninter.ForeColor = System.Drawing.Color.Blue
        Me.btninter.Location = New System.Drawing.Point(123, 289)
        Me.btninter.Name = "btninter"
        Me.btninter.Size = New System.Drawing.Size(279, 37)
        Me.btninter.TabIndex = 44
        Me.btninter.Text = "&Siguiente"
        Me.btninter.UseVisualStyleBackColor = True
        '
        'txtcertificate
        '
        Me.txtcertificate.AcceptsReturn = True
        Me.txtcertificate.BackColor = System.Drawing.SystemColors.Window
        Me.txtcertificate.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtcertificate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtcertificate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtcertificate.Location = New System.Drawing.Point(166, 198)
        Me.txtcertificate.MaxLength = 10
        Me.txtcertificate.Name = "txtcertificate"
        Me.txtcertificate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtcertificate.Size = New System.Drawing.Size(200, 27)
        Me.txtcertificate.TabIndex = 43
        '
        'txtrif
        '
        Me.txtrif.AcceptsReturn = True
        Me.txtrif.BackColor = System.Drawing.SystemColors.Window
        Me.txtrif.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtrif.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtrif.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.txtrif.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtrif.Location = New System.Drawing.Point(135, 55)
        Me.txtrif.MaxLength = 22
        Me.txtrif.Name = "txtrif"
        Me.txtrif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtrif.Size = New System.Drawing.Size(130, 23)
        Me.txtrif.TabIndex = 41
        '
        'txtcd
        '
        Me.txtcd.AcceptsReturn = True
        Me.txtcd.BackColor = System.Drawing.SystemColors.Window
        Me.txtcd.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtcd.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtcd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtcd.Location = New System.Drawing.Point(166, 170)
        Me.txtcd.MaxLength = 10
        Me.txtcd.Name = "txtcd"
        Me.txtcd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtcd.Size = New System.Drawing.Size(200, 27)
        Me.txtcd.TabIndex = 42
        '
        '_Label1_5
        '
        Me._Label1_5.BackColor = System.Drawing.Color.DarkGray
        Me._Label1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_5.ForeColor = System.Drawing.Color.White
        Me._Label1_5.Location = New System.Drawing.Point(6, 55)
        Me._Label1_5.Name = "_Label1_5"
        Me._Label1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_5.Size = New System.Drawing.Size(127, 23)
        Me._Label1_5.TabIndex = 54
        Me._Label1_5.Text = "Registro Fiscal"
        Me._Label1_5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnexit
        '
        Me.btnexit.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.btnexit.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnexit.Location = New System.Drawing.Point(0, 699)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(1059, 30)
        Me.btnexit.TabIndex = 1
        Me.btnexit.Text = "&Salir"
        Me.btnexit.UseVisualStyleBackColor = True
        '
        'ptel
        '
        Me.ptel.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ptel.Controls.Add(Me.lblshowdler)
        Me.ptel.Controls.Add(Me.Label1)
        Me.ptel.Controls.Add(Me.lbltel1)
        Me.ptel.Controls.Add(Me.Label4)
        Me.ptel.Controls.Add(Me.PictureBox2)
        Me.ptel.Controls.Add(Me.lrif1)
        Me.ptel.Controls.Add(Me.lnombre1)
        Me.ptel.Controls.Add(Me._Label1_15)
        Me.ptel.Controls.Add(Me.btndecode)
        Me.ptel.Controls.Add(Me.txtdecode)
        Me.ptel.Controls.Add(Me.Label7)
        Me.ptel.Controls.Add(Me.Label3)
        Me.ptel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ptel.Location = New System.Drawing.Point(535, 378)
        Me.ptel.Name = "ptel"
        Me.ptel.Size = New System.Drawing.Size(524, 373)
        Me.ptel.TabIndex = 4
        Me.ptel.Visible = False
        '
        'lblshowdler
        '
        Me.lblshowdler.BackColor = System.Drawing.Color.Transparent
        Me.lblshowdler.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblshowdler.ForeColor = System.Drawing.Color.OliveDrab
        Me.lblshowdler.Location = New System.Drawing.Point(2, 120)
        Me.lblshowdler.Name = "lblshowdler"
        Me.lblshowdler.Size = New System.Drawing.Size(517, 32)
        Me.lblshowdler.TabIndex = 119
        Me.lblshowdler.Text = "000"
        Me.lblshowdler.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.Label1.Location = New System.Drawing.Point(1, 162)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(518, 25)
        Me.Label1.TabIndex = 118
        Me.Label1.Text = "Escriba el código de Activación Aqui..."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbltel1
        '
        Me.lbltel1.BackColor = System.Drawing.Color.SteelBlue
        Me.lbltel1.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltel1.ForeColor = System.Drawing.Color.White
        Me.lbltel1.Location = New System.Drawing.Point(112, 3)
        Me.lbltel1.Name = "lbltel1"
        Me.lbltel1.Size = New System.Drawing.Size(405, 26)
        Me.lbltel1.TabIndex = 117
        Me.lbltel1.Text = "Activación por teléfono"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(123, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(359, 17)
        Me.Label4.TabIndex = 77
        Me.Label4.Text = "Comuniquese con Sistemas DordaBex para obtener la Activación"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(106, 88)
        Me.PictureBox2.TabIndex = 76
        Me.PictureBox2.TabStop = False
        '
        'lrif1
        '
        Me.lrif1.BackColor = System.Drawing.Color.Transparent
        Me.lrif1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lrif1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lrif1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lrif1.Location = New System.Drawing.Point(6, 303)
        Me.lrif1.Name = "lrif1"
        Me.lrif1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lrif1.Size = New System.Drawing.Size(511, 22)
        Me.lrif1.TabIndex = 53
        Me.lrif1.Text = "Rif"
        Me.lrif1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lnombre1
        '
        Me.lnombre1.BackColor = System.Drawing.Color.Transparent
        Me.lnombre1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lnombre1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnombre1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lnombre1.Location = New System.Drawing.Point(3, 284)
        Me.lnombre1.Name = "lnombre1"
        Me.lnombre1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lnombre1.Size = New System.Drawing.Size(518, 19)
        Me.lnombre1.TabIndex = 52
        Me.lnombre1.Text = "Preparando Activacion para:"
        Me.lnombre1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '_Label1_15
        '
        Me._Label1_15.BackColor = System.Drawing.Color.Transparent
        Me._Label1_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_15.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_15.Location = New System.Drawing.Point(3, 264)
        Me._Label1_15.Name = "_Label1_15"
        Me._Label1_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_15.Size = New System.Drawing.Size(518, 20)
        Me._Label1_15.TabIndex = 51
        Me._Label1_15.Text = "Preparando Activacion para:"
        Me._Label1_15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btndecode
        '
        Me.btndecode.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btndecode.Location = New System.Drawing.Point(125, 224)
        Me.btndecode.Name = "btndecode"
        Me.btndecode.Size = New System.Drawing.Size(279, 37)
        Me.btndecode.TabIndex = 8
        Me.btndecode.Text = "Activar"
        Me.btndecode.UseVisualStyleBackColor = True
        '
        'txtdecode
        '
        Me.txtdecode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtdecode.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdecode.Location = New System.Drawing.Point(12, 191)
        Me.txtdecode.Name = "txtdecode"
        Me.txtdecode.Size = New System.Drawing.Size(497, 26)
        Me.txtdecode.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(124, 55)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(385, 32)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Soporte Tecnico +58 (0"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DarkSlateGray
        Me.Label3.Location = New System.Drawing.Point(4, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(518, 25)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Seriales para la Activación telefónica:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Pinter
        '
        Me.Pinter.Controls.Add(Me.txtcountry)
        Me.Pinter.Controls.Add(Me.btnback)
        Me.Pinter.Controls.Add(Me.Label9)
        Me.Pinter.Controls.Add(Me.Label5)
        Me.Pinter.Controls.Add(Me.btncontinuar)
        Me.Pinter.Controls.Add(Me.PictureBox1)
        Me.Pinter.Controls.Add(Me.lblintent)
        Me.Pinter.Controls.Add(Me.Label2)
        Me.Pinter.Controls.Add(Me.lblinformo)
        Me.Pinter.Controls.Add(Me.pb1)
        Me.Pinter.Controls.Add(Me.txtcity)
        Me.Pinter.Controls.Add(Me.txtstate)
        Me.Pinter.Controls.Add(Me.txtdir)
        Me.Pinter.Controls.Add(Me.txttel)
        Me.Pinter.Controls.Add(Me.txtcorreo)
        Me.Pinter.Controls.Add(Me.lrif)
        Me.Pinter.Controls.Add(Me.lnombre)
        Me.Pinter.Controls.Add(Me._Label1_7)
        Me.Pinter.Controls.Add(Me._Label1_8)
        Me.Pinter.Controls.Add(Me._Label1_9)
        Me.Pinter.Controls.Add(Me._Label1_10)
        Me.Pinter.Controls.Add(Me._Label1_11)
        Me.Pinter.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pinter.Location = New System.Drawing.Point(530, 0)
        Me.Pinter.Name = "Pinter"
        Me.Pinter.Size = New System.Drawing.Size(524, 373)
        Me.Pinter.TabIndex = 5
        Me.Pinter.Visible = False
        '
        'txtcountry
        '
        Me.txtcountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtcountry.FormattingEnabled = True
        Me.txtcountry.Location = New System.Drawing.Point(257, 70)
        Me.txtcountry.Name = "txtcountry"
        Me.txtcountry.Size = New System.Drawing.Size(233, 25)
        Me.txtcountry.TabIndex = 72
        '
        'btnback
        '
        Me.btnback.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnback.ForeColor = System.Drawing.Color.Blue
        Me.btnback.Location = New System.Drawing.Point(34, 264)
        Me.btnback.Name = "btnback"
        Me.btnback.Size = New System.Drawing.Size(171, 37)
        Me.btnback.TabIndex = 79
        Me.btnback.Text = "&Volver"
        Me.btnback.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label9.Location = New System.Drawing.Point(114, 236)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(295, 17)
        Me.Label9.TabIndex = 120
        Me.Label9.Text = "Verifique los Datos de Registro y Pulse Continuar"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.SteelBlue
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(112, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(405, 26)
        Me.Label5.TabIndex = 116
        Me.Label5.Text = "Datos de Registro empresa"
        '
        'btncontinuar
        '
        Me.btncontinuar.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btncontinuar.ForeColor = System.Drawing.Color.Blue
        Me.btncontinuar.Location = New System.Drawing.Point(211, 264)
        Me.btncontinuar.Name = "btncontinuar"
        Me.btncontinuar.Size = New System.Drawing.Size(279, 37)
        Me.btncontinuar.TabIndex = 78
        Me.btncontinuar.Text = "&Siguiente"
        Me.btncontinuar.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(106, 88)
        Me.PictureBox1.TabIndex = 75
        Me.PictureBox1.TabStop = False
        '
        'lblintent
        '
        Me.lblintent.AutoSize = True
        Me.lblintent.BackColor = System.Drawing.Color.Transparent
        Me.lblintent.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblintent.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblintent.ForeColor = System.Drawing.Color.DimGray
        Me.lblintent.Location = New System.Drawing.Point(31, 304)
        Me.lblintent.Name = "lblintent"
        Me.lblintent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblintent.Size = New System.Drawing.Size(143, 17)
        Me.lblintent.TabIndex = 74
        Me.lblintent.Text = "Proceso de Activación"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(220, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(31, 17)
        Me.Label2.TabIndex = 73
        Me.Label2.Text = "Pais"
        '
        'lblinformo
        '
        Me.lblinformo.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblinformo.ForeColor = System.Drawing.Color.Green
        Me.lblinformo.Location = New System.Drawing.Point(31, 321)
        Me.lblinformo.Name = "lblinformo"
        Me.lblinformo.Size = New System.Drawing.Size(459, 33)
        Me.lblinformo.TabIndex = 71
        Me.lblinformo.Text = "Preparar ..."
        Me.lblinformo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pb1
        '
        Me.pb1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pb1.Location = New System.Drawing.Point(0, 357)
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(524, 16)
        Me.pb1.TabIndex = 70
        '
        'txtcity
        '
        Me.txtcity.AcceptsReturn = True
        Me.txtcity.BackColor = System.Drawing.SystemColors.Window
        Me.txtcity.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtcity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtcity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtcity.Location = New System.Drawing.Point(169, 126)
        Me.txtcity.MaxLength = 50
        Me.txtcity.Name = "txtcity"
        Me.txtcity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtcity.Size = New System.Drawing.Size(321, 25)
        Me.txtcity.TabIndex = 74
        '
        'txtstate
        '
        Me.txtstate.AcceptsReturn = True
        Me.txtstate.BackColor = System.Drawing.SystemColors.Window
        Me.txtstate.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtstate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtstate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtstate.Location = New System.Drawing.Point(195, 98)
        Me.txtstate.MaxLength = 70
        Me.txtstate.Name = "txtstate"
        Me.txtstate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtstate.Size = New System.Drawing.Size(295, 25)
        Me.txtstate.TabIndex = 73
        '
        'txtdir
        '
        Me.txtdir.AcceptsReturn = True
        Me.txtdir.BackColor = System.Drawing.SystemColors.Window
        Me.txtdir.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtdir.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtdir.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtdir.Location = New System.Drawing.Point(99, 153)
        Me.txtdir.MaxLength = 100
        Me.txtdir.Name = "txtdir"
        Me.txtdir.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtdir.Size = New System.Drawing.Size(391, 25)
        Me.txtdir.TabIndex = 75
        '
        'txttel
        '
        Me.txttel.AcceptsReturn = True
        Me.txttel.BackColor = System.Drawing.SystemColors.Window
        Me.txttel.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txttel.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txttel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txttel.Location = New System.Drawing.Point(257, 180)
        Me.txttel.MaxLength = 100
        Me.txttel.Name = "txttel"
        Me.txttel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txttel.Size = New System.Drawing.Size(233, 25)
        Me.txttel.TabIndex = 76
        '
        'txtcorreo
        '
        Me.txtcorreo.AcceptsReturn = True
        Me.txtcorreo.BackColor = System.Drawing.SystemColors.Window
        Me.txtcorreo.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtcorreo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtcorreo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtcorreo.Location = New System.Drawing.Point(233, 208)
        Me.txtcorreo.MaxLength = 100
        Me.txtcorreo.Name = "txtcorreo"
        Me.txtcorreo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtcorreo.Size = New System.Drawing.Size(257, 25)
        Me.txtcorreo.TabIndex = 77
        '
        'lrif
        '
        Me.lrif.AutoSize = True
        Me.lrif.BackColor = System.Drawing.Color.Transparent
        Me.lrif.Cursor = System.Windows.Forms.Cursors.Default
        Me.lrif.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lrif.ForeColor = System.Drawing.Color.DarkGray
        Me.lrif.Location = New System.Drawing.Point(115, 63)
        Me.lrif.Name = "lrif"
        Me.lrif.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lrif.Size = New System.Drawing.Size(23, 17)
        Me.lrif.TabIndex = 66
        Me.lrif.Text = "Rif"
        '
        'lnombre
        '
        Me.lnombre.AutoSize = True
        Me.lnombre.BackColor = System.Drawing.Color.Transparent
        Me.lnombre.Cursor = System.Windows.Forms.Cursors.Default
        Me.lnombre.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnombre.ForeColor = System.Drawing.Color.DimGray
        Me.lnombre.Location = New System.Drawing.Point(115, 39)
        Me.lnombre.Name = "lnombre"
        Me.lnombre.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lnombre.Size = New System.Drawing.Size(173, 17)
        Me.lnombre.TabIndex = 65
        Me.lnombre.Text = "Preparando Activacion para:"
        '
        '_Label1_7
        '
        Me._Label1_7.AutoSize = True
        Me._Label1_7.BackColor = System.Drawing.Color.Transparent
        Me._Label1_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_7.Location = New System.Drawing.Point(114, 129)
        Me._Label1_7.Name = "_Label1_7"
        Me._Label1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_7.Size = New System.Drawing.Size(49, 17)
        Me._Label1_7.TabIndex = 63
        Me._Label1_7.Text = "Ciudad"
        '
        '_Label1_8
        '
        Me._Label1_8.AutoSize = True
        Me._Label1_8.BackColor = System.Drawing.Color.Transparent
        Me._Label1_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_8.Location = New System.Drawing.Point(141, 101)
        Me._Label1_8.Name = "_Label1_8"
        Me._Label1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_8.Size = New System.Drawing.Size(48, 17)
        Me._Label1_8.TabIndex = 62
        Me._Label1_8.Text = "Estado"
        '
        '_Label1_9
        '
        Me._Label1_9.AutoSize = True
        Me._Label1_9.BackColor = System.Drawing.Color.Transparent
        Me._Label1_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_9.Location = New System.Drawing.Point(31, 156)
        Me._Label1_9.Name = "_Label1_9"
        Me._Label1_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_9.Size = New System.Drawing.Size(62, 17)
        Me._Label1_9.TabIndex = 61
        Me._Label1_9.Text = "Dirección"
        '
        '_Label1_10
        '
        Me._Label1_10.AutoSize = True
        Me._Label1_10.BackColor = System.Drawing.Color.Transparent
        Me._Label1_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_10.Location = New System.Drawing.Point(192, 183)
        Me._Label1_10.Name = "_Label1_10"
        Me._Label1_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_10.Size = New System.Drawing.Size(59, 17)
        Me._Label1_10.TabIndex = 60
        Me._Label1_10.Text = "Teléfono"
        '
        '_Label1_11
        '
        Me._Label1_11.AutoSize = True
        Me._Label1_11.BackColor = System.Drawing.Color.Transparent
        Me._Label1_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_11.Location = New System.Drawing.Point(114, 211)
        Me._Label1_11.Name = "_Label1_11"
        Me._Label1_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_11.Size = New System.Drawing.Size(117, 17)
        Me._Label1_11.TabIndex = 59
        Me._Label1_11.Text = "Correo Electronico"
        '
        'Timer1
        '
        '
        'roperos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1059, 729)
        Me.ControlBox = False
        Me.Controls.Add(Me.ptel)
        Me.Controls.Add(Me.Pinter)
        Me.Controls.Add(Me.panellic)
        Me.Controls.Add(Me.btnexit)
        Me.Controls.Add(Me.pread)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "roperos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Activar Licencia ...."
        Me.pread.ResumeLayout(False)
        Me.pread.PerformLayout()
        Me.panellic.ResumeLayout(False)
        Me.panellic.PerformLayout()
        Me.ptel.ResumeLayout(False)
        Me.ptel.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pinter.ResumeLayout(False)
        Me.Pinter.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pread As System.Windows.Forms.Panel
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents btninter As System.Windows.Forms.Button
    Friend WithEvents richt1 As System.Windows.Forms.RichTextBox
    Friend WithEvents ptel As System.Windows.Forms.Panel
    Friend WithEvents Pinter As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtdecode As System.Windows.Forms.TextBox
    Friend WithEvents btndecode As System.Windows.Forms.Button
    Public WithEvents lrif1 As System.Windows.Forms.Label
    Public WithEvents lnombre1 As System.Windows.Forms.Label
    Public WithEvents _Label1_15 As System.Windows.Forms.Label
    Public WithEvents Command3 As System.Windows.Forms.Button
    Public WithEvents txtenter As System.Windows.Forms.TextBox
    Public WithEvents txtcd As System.Windows.Forms.TextBox
    Public WithEvents txtcertificate As System.Windows.Forms.TextBox
    Public WithEvents txtrif As System.Windows.Forms.TextBox
    Public WithEvents _Label1_13 As System.Windows.Forms.Label
    Public WithEvents _Label1_12 As System.Windows.Forms.Label
    Public WithEvents _Label1_5 As System.Windows.Forms.Label
    Public WithEvents txtcity As System.Windows.Forms.TextBox
    Public WithEvents txtstate As System.Windows.Forms.TextBox
    Public WithEvents txtdir As System.Windows.Forms.TextBox
    Public WithEvents txttel As System.Windows.Forms.TextBox
    Public WithEvents txtcorreo As System.Windows.Forms.TextBox
    Public WithEvents lrif As System.Windows.Forms.Label
    Public WithEvents lnombre As System.Windows.Forms.Label
    Public WithEvents _Label1_7 As System.Windows.Forms.Label
    Public WithEvents _Label1_8 As System.Windows.Forms.Label
    Public WithEvents _Label1_9 As System.Windows.Forms.Label
    Public WithEvents _Label1_10 As System.Windows.Forms.Label
    Public WithEvents _Label1_11 As System.Windows.Forms.Label
    Friend WithEvents pb1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblinformo As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents lblintent As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents panellic As System.Windows.Forms.Panel
    Friend WithEvents lblnewenterprise As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnagree As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btncontinuar As System.Windows.Forms.Button
    Public WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnback As System.Windows.Forms.Button
    Friend WithEvents lbltel1 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblshowdler As System.Windows.Forms.Label
    Friend WithEvents txtcountry As System.Windows.Forms.ComboBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
End Class
