<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class tpay_others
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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblinfr = New System.Windows.Forms.Label()
        Me.lblcta1 = New System.Windows.Forms.Label()
        Me.cmbcuenta1 = New System.Windows.Forms.ComboBox()
        Me.lblbanco1 = New System.Windows.Forms.Label()
        Me.lblidbanco1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtc1 = New System.Windows.Forms.TextBox()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.cmbmedio = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtref1 = New System.Windows.Forms.TextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnedit = New System.Windows.Forms.ToolStripButton()
        Me.btnremove = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnagree = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbltotalotros = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox3.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = My.Resources.Resources.accept
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(0, 335)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(404, 39)
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "Aceptar y vincular"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Olive
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(0, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(404, 22)
        Me.Label17.TabIndex = 132
        Me.Label17.Text = "Medios Bancarios / Otros"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblinfr
        '
        Me.lblinfr.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblinfr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblinfr.Location = New System.Drawing.Point(9, 52)
        Me.lblinfr.Name = "lblinfr"
        Me.lblinfr.Size = New System.Drawing.Size(99, 20)
        Me.lblinfr.TabIndex = 123
        Me.lblinfr.Text = "Cuenta"
        Me.lblinfr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcta1
        '
        Me.lblcta1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcta1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblcta1.Location = New System.Drawing.Point(383, 49)
        Me.lblcta1.Name = "lblcta1"
        Me.lblcta1.Size = New System.Drawing.Size(38, 14)
        Me.lblcta1.TabIndex = 128
        Me.lblcta1.Text = "0000-00-0000-0000000"
        Me.lblcta1.Visible = False
        '
        'cmbcuenta1
        '
        Me.cmbcuenta1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbcuenta1.FormattingEnabled = True
        Me.cmbcuenta1.Location = New System.Drawing.Point(114, 51)
        Me.cmbcuenta1.Name = "cmbcuenta1"
        Me.cmbcuenta1.Size = New System.Drawing.Size(274, 21)
        Me.cmbcuenta1.TabIndex = 10
        '
        'lblbanco1
        '
        Me.lblbanco1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbanco1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblbanco1.Location = New System.Drawing.Point(383, 35)
        Me.lblbanco1.Name = "lblbanco1"
        Me.lblbanco1.Size = New System.Drawing.Size(38, 14)
        Me.lblbanco1.TabIndex = 125
        Me.lblbanco1.Text = "0000-00-0000-0000000"
        Me.lblbanco1.Visible = False
        '
        'lblidbanco1
        '
        Me.lblidbanco1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidbanco1.ForeColor = System.Drawing.Color.Blue
        Me.lblidbanco1.Location = New System.Drawing.Point(383, 21)
        Me.lblidbanco1.Name = "lblidbanco1"
        Me.lblidbanco1.Size = New System.Drawing.Size(38, 14)
        Me.lblidbanco1.TabIndex = 124
        Me.lblidbanco1.Text = "Banco"
        Me.lblidbanco1.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.Label35)
        Me.GroupBox3.Controls.Add(Me.txtc1)
        Me.GroupBox3.Controls.Add(Me.lblcta1)
        Me.GroupBox3.Controls.Add(Me.lblinfr)
        Me.GroupBox3.Controls.Add(Me.lblbanco1)
        Me.GroupBox3.Controls.Add(Me.lblidbanco1)
        Me.GroupBox3.Controls.Add(Me.cmbcuenta1)
        Me.GroupBox3.Controls.Add(Me.date1)
        Me.GroupBox3.Controls.Add(Me.cmbmedio)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.txtref1)
        Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(4, 25)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(396, 128)
        Me.GroupBox3.TabIndex = 128
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Tipo / Referencia / Cuenta"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(16, 107)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(373, 18)
        Me.Label1.TabIndex = 131
        Me.Label1.Text = "Para agregar en relación de Operaciones pulse ""Agregar"""
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(170, 78)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(62, 27)
        Me.Label35.TabIndex = 130
        Me.Label35.Text = " Bs."
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtc1
        '
        Me.txtc1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtc1.Location = New System.Drawing.Point(247, 78)
        Me.txtc1.MaxLength = 12
        Me.txtc1.Name = "txtc1"
        Me.txtc1.Size = New System.Drawing.Size(141, 27)
        Me.txtc1.TabIndex = 129
        Me.txtc1.Text = "0"
        Me.txtc1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'date1
        '
        Me.date1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.date1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.date1.Location = New System.Drawing.Point(63, 77)
        Me.date1.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.date1.Name = "date1"
        Me.date1.Size = New System.Drawing.Size(101, 25)
        Me.date1.TabIndex = 9
        '
        'cmbmedio
        '
        Me.cmbmedio.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbmedio.FormattingEnabled = True
        Me.cmbmedio.Location = New System.Drawing.Point(12, 24)
        Me.cmbmedio.MaxLength = 30
        Me.cmbmedio.Name = "cmbmedio"
        Me.cmbmedio.Size = New System.Drawing.Size(162, 25)
        Me.cmbmedio.TabIndex = 7
        Me.cmbmedio.Text = "Deposito en Cuenta"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(16, 81)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 17)
        Me.Label8.TabIndex = 127
        Me.Label8.Text = "Fecha"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(200, 27)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 17)
        Me.Label6.TabIndex = 123
        Me.Label6.Text = "Ref. #"
        '
        'txtref1
        '
        Me.txtref1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtref1.Location = New System.Drawing.Point(247, 24)
        Me.txtref1.MaxLength = 20
        Me.txtref1.Name = "txtref1"
        Me.txtref1.Size = New System.Drawing.Size(141, 25)
        Me.txtref1.TabIndex = 8
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnedit, Me.btnremove, Me.ToolStripSeparator6, Me.btnagree})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(404, 39)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 216
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnedit
        '
        Me.btnedit.Enabled = False
        Me.btnedit.Image = My.Resources.Resources.style_edit
        Me.btnedit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnedit.Name = "btnedit"
        Me.btnedit.Size = New System.Drawing.Size(73, 36)
        Me.btnedit.Text = "Editar"
        Me.btnedit.ToolTipText = "Modificar"
        '
        'btnremove
        '
        Me.btnremove.Enabled = False
        Me.btnremove.Image = My.Resources.Resources.delete1
        Me.btnremove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnremove.Name = "btnremove"
        Me.btnremove.Size = New System.Drawing.Size(87, 36)
        Me.btnremove.Text = "Remover"
        Me.btnremove.ToolTipText = "Eliminar"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'btnagree
        '
        Me.btnagree.Enabled = False
        Me.btnagree.Image = My.Resources.Resources.add
        Me.btnagree.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnagree.Name = "btnagree"
        Me.btnagree.Size = New System.Drawing.Size(84, 36)
        Me.btnagree.Text = "Agregar"
        Me.btnagree.ToolTipText = "Agregar a listado"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lbltotalotros)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.db1)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 39)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(404, 335)
        Me.Panel1.TabIndex = 217
        '
        'lbltotalotros
        '
        Me.lbltotalotros.BackColor = System.Drawing.Color.Gray
        Me.lbltotalotros.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalotros.ForeColor = System.Drawing.Color.White
        Me.lbltotalotros.Location = New System.Drawing.Point(223, 264)
        Me.lbltotalotros.Name = "lbltotalotros"
        Me.lbltotalotros.Size = New System.Drawing.Size(174, 29)
        Me.lbltotalotros.TabIndex = 139
        Me.lbltotalotros.Text = "0"
        Me.lbltotalotros.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 265)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(209, 29)
        Me.Label2.TabIndex = 137
        Me.Label2.Text = "Total Cheques"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6})
        Me.db1.Location = New System.Drawing.Point(8, 159)
        Me.db1.MultiSelect = False
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(389, 102)
        Me.db1.TabIndex = 138
        '
        'Column6
        '
        Me.Column6.HeaderText = "Cantidad"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'Transdep
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(404, 374)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Transdep"
        Me.Text = "TRansferencias y depositos"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbmedio As System.Windows.Forms.ComboBox
    Friend WithEvents lblinfr As System.Windows.Forms.Label
    Friend WithEvents lblcta1 As System.Windows.Forms.Label
    Friend WithEvents cmbcuenta1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblbanco1 As System.Windows.Forms.Label
    Friend WithEvents lblidbanco1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtref1 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents date1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnedit As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnremove As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnagree As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbltotalotros As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtc1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As Label
End Class
