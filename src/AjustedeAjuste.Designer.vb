<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AjustedeAjuste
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
        Me.lblr5 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.lbl5 = New System.Windows.Forms.Label
        Me.lblprofuve = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lbl7 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.lbl6 = New System.Windows.Forms.Label
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.lblr4 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.lblr3 = New System.Windows.Forms.Label
        Me.Label35 = New System.Windows.Forms.Label
        Me.lblr2 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.lblr1 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.tx4 = New System.Windows.Forms.TextBox
        Me.tx3 = New System.Windows.Forms.TextBox
        Me.tx2 = New System.Windows.Forms.TextBox
        Me.tx1 = New System.Windows.Forms.TextBox
        Me.lbl4 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.lbl3 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.lbl2 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.lbl1 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblpricesch = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lbllamoneda = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.txtpr5 = New System.Windows.Forms.TextBox
        Me.txtpr4 = New System.Windows.Forms.TextBox
        Me.txtpr3 = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtpr2 = New System.Windows.Forms.TextBox
        Me.txtpr1 = New System.Windows.Forms.TextBox
        Me.txtcosto = New System.Windows.Forms.TextBox
        Me.l5 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.l3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.l2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.l1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.l4 = New System.Windows.Forms.Label
        Me.Label113 = New System.Windows.Forms.Label
        Me.btncorrige = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.GroupBox4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblr5
        '
        Me.lblr5.AutoSize = True
        Me.lblr5.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblr5.ForeColor = System.Drawing.Color.Green
        Me.lblr5.Location = New System.Drawing.Point(150, 356)
        Me.lblr5.Name = "lblr5"
        Me.lblr5.Size = New System.Drawing.Size(19, 21)
        Me.lblr5.TabIndex = 45
        Me.lblr5.Text = "0"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(23, 356)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(127, 17)
        Me.Label12.TabIndex = 44
        Me.Label12.Text = "Existencia Ajustada"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lbl5)
        Me.GroupBox4.Controls.Add(Me.lblprofuve)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.lbl7)
        Me.GroupBox4.Controls.Add(Me.Label43)
        Me.GroupBox4.Controls.Add(Me.lbl6)
        Me.GroupBox4.Controls.Add(Me.Label41)
        Me.GroupBox4.Controls.Add(Me.Label38)
        Me.GroupBox4.Controls.Add(Me.lblr4)
        Me.GroupBox4.Controls.Add(Me.Label37)
        Me.GroupBox4.Controls.Add(Me.lblr3)
        Me.GroupBox4.Controls.Add(Me.Label35)
        Me.GroupBox4.Controls.Add(Me.lblr2)
        Me.GroupBox4.Controls.Add(Me.Label33)
        Me.GroupBox4.Controls.Add(Me.lblr1)
        Me.GroupBox4.Controls.Add(Me.Label30)
        Me.GroupBox4.Controls.Add(Me.tx4)
        Me.GroupBox4.Controls.Add(Me.tx3)
        Me.GroupBox4.Controls.Add(Me.tx2)
        Me.GroupBox4.Controls.Add(Me.tx1)
        Me.GroupBox4.Controls.Add(Me.lbl4)
        Me.GroupBox4.Controls.Add(Me.Label29)
        Me.GroupBox4.Controls.Add(Me.lbl3)
        Me.GroupBox4.Controls.Add(Me.Label27)
        Me.GroupBox4.Controls.Add(Me.lbl2)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Controls.Add(Me.lbl1)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(5, 66)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(542, 180)
        Me.GroupBox4.TabIndex = 26
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Existencias"
        '
        'lbl5
        '
        Me.lbl5.BackColor = System.Drawing.Color.Gray
        Me.lbl5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl5.ForeColor = System.Drawing.Color.White
        Me.lbl5.Location = New System.Drawing.Point(239, 156)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Size = New System.Drawing.Size(31, 20)
        Me.lbl5.TabIndex = 39
        Me.lbl5.Text = "0"
        Me.lbl5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblprofuve
        '
        Me.lblprofuve.BackColor = System.Drawing.Color.Gray
        Me.lblprofuve.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblprofuve.ForeColor = System.Drawing.Color.White
        Me.lblprofuve.Location = New System.Drawing.Point(370, 156)
        Me.lblprofuve.Name = "lblprofuve"
        Me.lblprofuve.Size = New System.Drawing.Size(31, 20)
        Me.lblprofuve.TabIndex = 49
        Me.lblprofuve.Text = "0"
        Me.lblprofuve.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.LightGray
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label18.Location = New System.Drawing.Point(276, 156)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(94, 20)
        Me.Label18.TabIndex = 48
        Me.Label18.Text = "En producción"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.DimGray
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(145, 69)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(125, 19)
        Me.Label8.TabIndex = 47
        Me.Label8.Text = "Actual"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.DimGray
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(407, 69)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(125, 19)
        Me.Label7.TabIndex = 46
        Me.Label7.Text = "Actual"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.DimGray
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(276, 69)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(125, 19)
        Me.Label6.TabIndex = 45
        Me.Label6.Text = "Actual"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.DimGray
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(14, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(125, 19)
        Me.Label1.TabIndex = 44
        Me.Label1.Text = "Actual"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl7
        '
        Me.lbl7.BackColor = System.Drawing.Color.Gray
        Me.lbl7.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl7.ForeColor = System.Drawing.Color.White
        Me.lbl7.Location = New System.Drawing.Point(501, 156)
        Me.lbl7.Name = "lbl7"
        Me.lbl7.Size = New System.Drawing.Size(31, 20)
        Me.lbl7.TabIndex = 43
        Me.lbl7.Text = "0"
        Me.lbl7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.LightGray
        Me.Label43.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label43.Location = New System.Drawing.Point(406, 156)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(94, 20)
        Me.Label43.TabIndex = 42
        Me.Label43.Text = "Total Existe."
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl6
        '
        Me.lbl6.BackColor = System.Drawing.Color.Gray
        Me.lbl6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl6.ForeColor = System.Drawing.Color.White
        Me.lbl6.Location = New System.Drawing.Point(108, 156)
        Me.lbl6.Name = "lbl6"
        Me.lbl6.Size = New System.Drawing.Size(31, 20)
        Me.lbl6.TabIndex = 41
        Me.lbl6.Text = "0"
        Me.lbl6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.LightGray
        Me.Label41.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label41.Location = New System.Drawing.Point(145, 156)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(94, 20)
        Me.Label41.TabIndex = 40
        Me.Label41.Text = "Comprometido"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.LightGray
        Me.Label38.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label38.Location = New System.Drawing.Point(14, 156)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(94, 20)
        Me.Label38.TabIndex = 38
        Me.Label38.Text = "Apartado"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblr4
        '
        Me.lblr4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblr4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblr4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblr4.Location = New System.Drawing.Point(407, 133)
        Me.lblr4.Name = "lblr4"
        Me.lblr4.Size = New System.Drawing.Size(125, 21)
        Me.lblr4.TabIndex = 37
        Me.lblr4.Text = "0"
        Me.lblr4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.DimGray
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Yellow
        Me.Label37.Location = New System.Drawing.Point(407, 114)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(125, 19)
        Me.Label37.TabIndex = 36
        Me.Label37.Text = "Diferencias"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblr3
        '
        Me.lblr3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblr3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblr3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblr3.Location = New System.Drawing.Point(276, 133)
        Me.lblr3.Name = "lblr3"
        Me.lblr3.Size = New System.Drawing.Size(125, 21)
        Me.lblr3.TabIndex = 35
        Me.lblr3.Text = "0"
        Me.lblr3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.DimGray
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Yellow
        Me.Label35.Location = New System.Drawing.Point(276, 114)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(125, 19)
        Me.Label35.TabIndex = 34
        Me.Label35.Text = "Diferencias"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblr2
        '
        Me.lblr2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblr2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblr2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblr2.Location = New System.Drawing.Point(145, 133)
        Me.lblr2.Name = "lblr2"
        Me.lblr2.Size = New System.Drawing.Size(125, 21)
        Me.lblr2.TabIndex = 33
        Me.lblr2.Text = "0"
        Me.lblr2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.DimGray
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Yellow
        Me.Label33.Location = New System.Drawing.Point(145, 114)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(125, 19)
        Me.Label33.TabIndex = 32
        Me.Label33.Text = "Diferencias"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblr1
        '
        Me.lblr1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblr1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblr1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblr1.Location = New System.Drawing.Point(14, 133)
        Me.lblr1.Name = "lblr1"
        Me.lblr1.Size = New System.Drawing.Size(125, 21)
        Me.lblr1.TabIndex = 31
        Me.lblr1.Text = "0"
        Me.lblr1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.DimGray
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Yellow
        Me.Label30.Location = New System.Drawing.Point(14, 114)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(125, 19)
        Me.Label30.TabIndex = 30
        Me.Label30.Text = "Diferencias"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tx4
        '
        Me.tx4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tx4.Location = New System.Drawing.Point(407, 41)
        Me.tx4.MaxLength = 10
        Me.tx4.Name = "tx4"
        Me.tx4.Size = New System.Drawing.Size(125, 25)
        Me.tx4.TabIndex = 29
        '
        'tx3
        '
        Me.tx3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tx3.Location = New System.Drawing.Point(276, 41)
        Me.tx3.MaxLength = 10
        Me.tx3.Name = "tx3"
        Me.tx3.Size = New System.Drawing.Size(125, 25)
        Me.tx3.TabIndex = 28
        '
        'tx2
        '
        Me.tx2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tx2.Location = New System.Drawing.Point(145, 41)
        Me.tx2.MaxLength = 10
        Me.tx2.Name = "tx2"
        Me.tx2.Size = New System.Drawing.Size(125, 25)
        Me.tx2.TabIndex = 27
        '
        'tx1
        '
        Me.tx1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tx1.Location = New System.Drawing.Point(14, 41)
        Me.tx1.MaxLength = 10
        Me.tx1.Name = "tx1"
        Me.tx1.Size = New System.Drawing.Size(125, 25)
        Me.tx1.TabIndex = 26
        '
        'lbl4
        '
        Me.lbl4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl4.ForeColor = System.Drawing.Color.Red
        Me.lbl4.Location = New System.Drawing.Point(407, 88)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(125, 21)
        Me.lbl4.TabIndex = 25
        Me.lbl4.Text = "0"
        Me.lbl4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(407, 21)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(125, 20)
        Me.Label29.TabIndex = 24
        Me.Label29.Text = "Deposito 3"
        '
        'lbl3
        '
        Me.lbl3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl3.ForeColor = System.Drawing.Color.Red
        Me.lbl3.Location = New System.Drawing.Point(276, 88)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(125, 21)
        Me.lbl3.TabIndex = 23
        Me.lbl3.Text = "0"
        Me.lbl3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(281, 21)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(125, 20)
        Me.Label27.TabIndex = 22
        Me.Label27.Text = "Deposito 2"
        '
        'lbl2
        '
        Me.lbl2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl2.ForeColor = System.Drawing.Color.Red
        Me.lbl2.Location = New System.Drawing.Point(145, 88)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(125, 21)
        Me.lbl2.TabIndex = 21
        Me.lbl2.Text = "0"
        Me.lbl2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(148, 21)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(125, 20)
        Me.Label25.TabIndex = 20
        Me.Label25.Text = "Deposito 1"
        '
        'lbl1
        '
        Me.lbl1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl1.ForeColor = System.Drawing.Color.Red
        Me.lbl1.Location = New System.Drawing.Point(14, 88)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(125, 21)
        Me.lbl1.TabIndex = 19
        Me.lbl1.Text = "0"
        Me.lbl1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(11, 21)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(125, 20)
        Me.Label23.TabIndex = 18
        Me.Label23.Text = "Existencia Local"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblpricesch)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.l5)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.l3)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.l2)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.l1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.l4)
        Me.Panel1.Controls.Add(Me.Label113)
        Me.Panel1.Controls.Add(Me.btncorrige)
        Me.Panel1.Controls.Add(Me.lblr5)
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(552, 413)
        Me.Panel1.TabIndex = 2
        '
        'lblpricesch
        '
        Me.lblpricesch.AutoSize = True
        Me.lblpricesch.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpricesch.ForeColor = System.Drawing.Color.Green
        Me.lblpricesch.Location = New System.Drawing.Point(150, 383)
        Me.lblpricesch.Name = "lblpricesch"
        Me.lblpricesch.Size = New System.Drawing.Size(19, 21)
        Me.lblpricesch.TabIndex = 126
        Me.lblpricesch.Text = "0"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(23, 386)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(124, 17)
        Me.Label17.TabIndex = 125
        Me.Label17.Text = "Precios Cambiados"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lbllamoneda)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label73)
        Me.GroupBox1.Controls.Add(Me.txtpr5)
        Me.GroupBox1.Controls.Add(Me.txtpr4)
        Me.GroupBox1.Controls.Add(Me.txtpr3)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtpr2)
        Me.GroupBox1.Controls.Add(Me.txtpr1)
        Me.GroupBox1.Controls.Add(Me.txtcosto)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(5, 250)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(542, 103)
        Me.GroupBox1.TabIndex = 124
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Precios"
        '
        'lbllamoneda
        '
        Me.lbllamoneda.AutoSize = True
        Me.lbllamoneda.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllamoneda.ForeColor = System.Drawing.Color.Green
        Me.lbllamoneda.Location = New System.Drawing.Point(263, 51)
        Me.lbllamoneda.Name = "lbllamoneda"
        Me.lbllamoneda.Size = New System.Drawing.Size(19, 21)
        Me.lbllamoneda.TabIndex = 341
        Me.lbllamoneda.Text = "0"
        Me.lbllamoneda.Visible = False
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Silver
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(302, 73)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(71, 25)
        Me.Label22.TabIndex = 339
        Me.Label22.Text = "Precio 5"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Gray
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label24.Location = New System.Drawing.Point(490, 73)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(42, 25)
        Me.Label24.TabIndex = 340
        Me.Label24.Text = "Bs.$$$"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Silver
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(18, 73)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(71, 25)
        Me.Label26.TabIndex = 337
        Me.Label26.Text = "Precio 4"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Gray
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label31.Location = New System.Drawing.Point(206, 73)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(42, 25)
        Me.Label31.TabIndex = 338
        Me.Label31.Text = "Bs.$$$"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Silver
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(302, 47)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(71, 25)
        Me.Label20.TabIndex = 333
        Me.Label20.Text = "Precio 3"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Gray
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(490, 47)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(42, 25)
        Me.Label21.TabIndex = 334
        Me.Label21.Text = "Bs.$$$"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Silver
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(18, 47)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(71, 25)
        Me.Label10.TabIndex = 330
        Me.Label10.Text = "Precio 2"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Gray
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(206, 47)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(42, 25)
        Me.Label19.TabIndex = 331
        Me.Label19.Text = "Bs.$$$"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Silver
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(302, 21)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(71, 25)
        Me.Label28.TabIndex = 327
        Me.Label28.Text = "Precio 1"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Gray
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(490, 21)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(42, 25)
        Me.Label16.TabIndex = 328
        Me.Label16.Text = "Bs.$$$"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label73
        '
        Me.Label73.BackColor = System.Drawing.Color.DimGray
        Me.Label73.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label73.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label73.Location = New System.Drawing.Point(206, 21)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(42, 25)
        Me.Label73.TabIndex = 325
        Me.Label73.Text = "Bs.$$$"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtpr5
        '
        Me.txtpr5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpr5.Location = New System.Drawing.Point(374, 73)
        Me.txtpr5.MaxLength = 10
        Me.txtpr5.Name = "txtpr5"
        Me.txtpr5.ReadOnly = True
        Me.txtpr5.Size = New System.Drawing.Size(115, 25)
        Me.txtpr5.TabIndex = 57
        '
        'txtpr4
        '
        Me.txtpr4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpr4.Location = New System.Drawing.Point(90, 73)
        Me.txtpr4.MaxLength = 10
        Me.txtpr4.Name = "txtpr4"
        Me.txtpr4.ReadOnly = True
        Me.txtpr4.Size = New System.Drawing.Size(115, 25)
        Me.txtpr4.TabIndex = 56
        '
        'txtpr3
        '
        Me.txtpr3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpr3.Location = New System.Drawing.Point(374, 47)
        Me.txtpr3.MaxLength = 20
        Me.txtpr3.Name = "txtpr3"
        Me.txtpr3.ReadOnly = True
        Me.txtpr3.Size = New System.Drawing.Size(115, 25)
        Me.txtpr3.TabIndex = 55
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Maroon
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(18, 21)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(71, 25)
        Me.Label9.TabIndex = 52
        Me.Label9.Text = "Costo"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtpr2
        '
        Me.txtpr2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpr2.Location = New System.Drawing.Point(90, 47)
        Me.txtpr2.MaxLength = 10
        Me.txtpr2.Name = "txtpr2"
        Me.txtpr2.Size = New System.Drawing.Size(115, 25)
        Me.txtpr2.TabIndex = 28
        '
        'txtpr1
        '
        Me.txtpr1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpr1.Location = New System.Drawing.Point(374, 21)
        Me.txtpr1.MaxLength = 10
        Me.txtpr1.Name = "txtpr1"
        Me.txtpr1.Size = New System.Drawing.Size(115, 25)
        Me.txtpr1.TabIndex = 27
        '
        'txtcosto
        '
        Me.txtcosto.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcosto.Location = New System.Drawing.Point(90, 21)
        Me.txtcosto.MaxLength = 20
        Me.txtcosto.Name = "txtcosto"
        Me.txtcosto.Size = New System.Drawing.Size(115, 25)
        Me.txtcosto.TabIndex = 26
        '
        'l5
        '
        Me.l5.BackColor = System.Drawing.Color.SteelBlue
        Me.l5.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l5.ForeColor = System.Drawing.Color.White
        Me.l5.Location = New System.Drawing.Point(386, 42)
        Me.l5.Name = "l5"
        Me.l5.Size = New System.Drawing.Size(163, 21)
        Me.l5.TabIndex = 123
        Me.l5.Text = "Producto:"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Gray
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Yellow
        Me.Label5.Location = New System.Drawing.Point(259, 42)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(132, 21)
        Me.Label5.TabIndex = 122
        Me.Label5.Text = "Departamento:"
        '
        'l3
        '
        Me.l3.BackColor = System.Drawing.Color.SteelBlue
        Me.l3.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l3.ForeColor = System.Drawing.Color.White
        Me.l3.Location = New System.Drawing.Point(139, 42)
        Me.l3.Name = "l3"
        Me.l3.Size = New System.Drawing.Size(124, 21)
        Me.l3.TabIndex = 121
        Me.l3.Text = "Producto:"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Gray
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Yellow
        Me.Label4.Location = New System.Drawing.Point(1, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(143, 21)
        Me.Label4.TabIndex = 120
        Me.Label4.Text = "Tipo de Producto:"
        '
        'l2
        '
        Me.l2.BackColor = System.Drawing.Color.SteelBlue
        Me.l2.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l2.ForeColor = System.Drawing.Color.White
        Me.l2.Location = New System.Drawing.Point(339, 21)
        Me.l2.Name = "l2"
        Me.l2.Size = New System.Drawing.Size(233, 21)
        Me.l2.TabIndex = 119
        Me.l2.Text = "Producto:"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Gray
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Yellow
        Me.Label3.Location = New System.Drawing.Point(246, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(94, 21)
        Me.Label3.TabIndex = 118
        Me.Label3.Text = "Referencia:"
        '
        'l1
        '
        Me.l1.BackColor = System.Drawing.Color.SteelBlue
        Me.l1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l1.ForeColor = System.Drawing.Color.White
        Me.l1.Location = New System.Drawing.Point(71, 21)
        Me.l1.Name = "l1"
        Me.l1.Size = New System.Drawing.Size(183, 21)
        Me.l1.TabIndex = 117
        Me.l1.Text = "Producto:"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Gray
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Yellow
        Me.Label2.Location = New System.Drawing.Point(1, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(71, 21)
        Me.Label2.TabIndex = 116
        Me.Label2.Text = "Código:"
        '
        'l4
        '
        Me.l4.BackColor = System.Drawing.Color.SteelBlue
        Me.l4.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l4.ForeColor = System.Drawing.Color.White
        Me.l4.Location = New System.Drawing.Point(89, 0)
        Me.l4.Name = "l4"
        Me.l4.Size = New System.Drawing.Size(483, 21)
        Me.l4.TabIndex = 115
        Me.l4.Text = "Producto:"
        '
        'Label113
        '
        Me.Label113.BackColor = System.Drawing.Color.Gray
        Me.Label113.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.ForeColor = System.Drawing.Color.Yellow
        Me.Label113.Location = New System.Drawing.Point(1, 0)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(91, 21)
        Me.Label113.TabIndex = 114
        Me.Label113.Text = "Producto:"
        '
        'btncorrige
        '
        Me.btncorrige.Image = My.Resources.Resources.add
        Me.btncorrige.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btncorrige.Location = New System.Drawing.Point(408, 355)
        Me.btncorrige.Name = "btncorrige"
        Me.btncorrige.Size = New System.Drawing.Size(129, 52)
        Me.btncorrige.TabIndex = 46
        Me.btncorrige.Text = "&Corregir"
        Me.btncorrige.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btncorrige.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Image = My.Resources.Resources.door_out
        Me.Button4.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button4.Location = New System.Drawing.Point(287, 355)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(119, 52)
        Me.Button4.TabIndex = 47
        Me.Button4.Text = "&Cancelar"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button4.UseVisualStyleBackColor = True
        '
        'AjustedeAjuste
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(552, 413)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "AjustedeAjuste"
        Me.Text = "Corregir Cantidades en Listado"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblr5 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl7 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents lbl6 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents lbl5 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents lblr4 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents lblr3 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents lblr2 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents lblr1 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents tx4 As System.Windows.Forms.TextBox
    Friend WithEvents tx3 As System.Windows.Forms.TextBox
    Friend WithEvents tx2 As System.Windows.Forms.TextBox
    Friend WithEvents tx1 As System.Windows.Forms.TextBox
    Friend WithEvents lbl4 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents lbl3 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btncorrige As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents l4 As System.Windows.Forms.Label
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents l2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents l1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents l5 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents l3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtpr2 As System.Windows.Forms.TextBox
    Friend WithEvents txtpr1 As System.Windows.Forms.TextBox
    Friend WithEvents txtcosto As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtpr5 As System.Windows.Forms.TextBox
    Friend WithEvents txtpr4 As System.Windows.Forms.TextBox
    Friend WithEvents txtpr3 As System.Windows.Forms.TextBox
    Friend WithEvents lblpricesch As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblprofuve As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents lbllamoneda As System.Windows.Forms.Label
End Class
