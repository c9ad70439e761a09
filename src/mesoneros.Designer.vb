<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mesoneros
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtnombre = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtrif = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtarea = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtporcent = New System.Windows.Forms.TextBox()
        Me.txtid = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtcode = New System.Windows.Forms.TextBox()
        Me.chkcualquiera = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nu1 = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nu2 = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nu3 = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nu4 = New System.Windows.Forms.NumericUpDown()
        Me.btnnuevo = New System.Windows.Forms.Button()
        Me.btnguardar = New System.Windows.Forms.Button()
        Me.btneliminar = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lbltotal = New System.Windows.Forms.Label()
        Me.btnsalir = New System.Windows.Forms.Button()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1.SuspendLayout()
        CType(Me.nu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nu2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nu3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nu4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtnombre)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtrif)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtarea)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtporcent)
        Me.Panel1.Controls.Add(Me.txtid)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtcode)
        Me.Panel1.Controls.Add(Me.chkcualquiera)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.nu1)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.nu2)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.nu3)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.nu4)
        Me.Panel1.Controls.Add(Me.btnnuevo)
        Me.Panel1.Controls.Add(Me.btnguardar)
        Me.Panel1.Controls.Add(Me.btneliminar)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(860, 112)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Text = "Nombre:"
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        '
        'txtnombre
        '
        Me.txtnombre.Location = New System.Drawing.Point(70, 8)
        Me.txtnombre.MaxLength = 70
        Me.txtnombre.Size = New System.Drawing.Size(220, 20)
        Me.txtnombre.Name = "txtnombre"
        Me.txtnombre.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(300, 12)
        Me.Label2.Text = "RIF / CI:"
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        '
        'txtrif
        '
        Me.txtrif.Location = New System.Drawing.Point(355, 8)
        Me.txtrif.MaxLength = 22
        Me.txtrif.Size = New System.Drawing.Size(110, 20)
        Me.txtrif.Name = "txtrif"
        Me.txtrif.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(475, 12)
        Me.Label3.Text = "Área:"
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 4
        '
        'txtarea
        '
        Me.txtarea.Location = New System.Drawing.Point(510, 8)
        Me.txtarea.MaxLength = 50
        Me.txtarea.Size = New System.Drawing.Size(130, 20)
        Me.txtarea.Name = "txtarea"
        Me.txtarea.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(650, 12)
        Me.Label4.Text = "% Comisión:"
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 6
        '
        'txtporcent
        '
        Me.txtporcent.Location = New System.Drawing.Point(720, 8)
        Me.txtporcent.Size = New System.Drawing.Size(60, 20)
        Me.txtporcent.Text = "0"
        Me.txtporcent.Name = "txtporcent"
        Me.txtporcent.TabIndex = 7
        '
        'txtid
        '
        Me.txtid.Location = New System.Drawing.Point(790, 8)
        Me.txtid.ReadOnly = True
        Me.txtid.Size = New System.Drawing.Size(50, 20)
        Me.txtid.Visible = False
        Me.txtid.Name = "txtid"
        Me.txtid.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 44)
        Me.Label5.Text = "Clave (PIN):"
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 9
        '
        'txtcode
        '
        Me.txtcode.Location = New System.Drawing.Point(70, 40)
        Me.txtcode.MaxLength = 20
        Me.txtcode.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtcode.Size = New System.Drawing.Size(90, 20)
        Me.txtcode.Name = "txtcode"
        Me.txtcode.TabIndex = 10
        '
        'chkcualquiera
        '
        Me.chkcualquiera.AutoSize = True
        Me.chkcualquiera.Location = New System.Drawing.Point(175, 42)
        Me.chkcualquiera.Text = "Atiende cualquier mesa"
        Me.chkcualquiera.Name = "chkcualquiera"
        Me.chkcualquiera.TabIndex = 11
        Me.chkcualquiera.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(340, 44)
        Me.Label6.Text = "Mesas del"
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 12
        '
        'nu1
        '
        Me.nu1.Location = New System.Drawing.Point(398, 40)
        Me.nu1.Size = New System.Drawing.Size(50, 20)
        Me.nu1.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nu1.Name = "nu1"
        Me.nu1.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(452, 44)
        Me.Label7.Text = "al"
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 14
        '
        'nu2
        '
        Me.nu2.Location = New System.Drawing.Point(470, 40)
        Me.nu2.Size = New System.Drawing.Size(50, 20)
        Me.nu2.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nu2.Name = "nu2"
        Me.nu2.TabIndex = 15
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(540, 44)
        Me.Label8.Text = "Barras del"
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 16
        '
        'nu3
        '
        Me.nu3.Location = New System.Drawing.Point(600, 40)
        Me.nu3.Size = New System.Drawing.Size(50, 20)
        Me.nu3.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nu3.Name = "nu3"
        Me.nu3.TabIndex = 17
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(654, 44)
        Me.Label9.Text = "al"
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 18
        '
        'nu4
        '
        Me.nu4.Location = New System.Drawing.Point(672, 40)
        Me.nu4.Size = New System.Drawing.Size(50, 20)
        Me.nu4.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nu4.Name = "nu4"
        Me.nu4.TabIndex = 19
        '
        'btnnuevo
        '
        Me.btnnuevo.Image = My.Resources.Resources.Filenw
        Me.btnnuevo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnnuevo.Location = New System.Drawing.Point(8, 72)
        Me.btnnuevo.Size = New System.Drawing.Size(100, 30)
        Me.btnnuevo.Text = "Nuevo"
        Me.btnnuevo.Name = "btnnuevo"
        Me.btnnuevo.TabIndex = 20
        Me.btnnuevo.UseVisualStyleBackColor = True
        '
        'btnguardar
        '
        Me.btnguardar.Image = My.Resources.Resources.disk
        Me.btnguardar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnguardar.Location = New System.Drawing.Point(113, 72)
        Me.btnguardar.Size = New System.Drawing.Size(100, 30)
        Me.btnguardar.Text = "Guardar"
        Me.btnguardar.Name = "btnguardar"
        Me.btnguardar.TabIndex = 21
        Me.btnguardar.UseVisualStyleBackColor = True
        '
        'btneliminar
        '
        Me.btneliminar.Image = My.Resources.Resources.delete1
        Me.btneliminar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btneliminar.Location = New System.Drawing.Point(218, 72)
        Me.btneliminar.Size = New System.Drawing.Size(100, 30)
        Me.btneliminar.Text = "Eliminar"
        Me.btneliminar.Name = "btneliminar"
        Me.btneliminar.TabIndex = 22
        Me.btneliminar.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lbltotal)
        Me.Panel2.Controls.Add(Me.btnsalir)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Size = New System.Drawing.Size(860, 44)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.TabIndex = 1
        '
        'lbltotal
        '
        Me.lbltotal.AutoSize = True
        Me.lbltotal.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotal.Location = New System.Drawing.Point(8, 14)
        Me.lbltotal.Text = "Comisiones del período"
        Me.lbltotal.Name = "lbltotal"
        Me.lbltotal.TabIndex = 0
        '
        'btnsalir
        '
        Me.btnsalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnsalir.Location = New System.Drawing.Point(747, 7)
        Me.btnsalir.Size = New System.Drawing.Size(100, 30)
        Me.btnsalir.Text = "Salir"
        Me.btnsalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnsalir.Image = My.Resources.Resources.door_out
        Me.btnsalir.Name = "btnsalir"
        Me.btnsalir.TabIndex = 1
        Me.btnsalir.UseVisualStyleBackColor = True
        '
        'db1
        '
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.Column11, Me.Column12, Me.Column13, Me.Column14, Me.Column15, Me.Column16, Me.Column17, Me.Column18})
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.MultiSelect = False
        Me.db1.ReadOnly = True
        Me.db1.RowHeadersVisible = False
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Name = "db1"
        Me.db1.TabIndex = 2
        '
        'Column1
        '
        Me.Column1.HeaderText = "ID"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 40
        '
        'Column2
        '
        Me.Column2.HeaderText = "Nombre"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 170
        '
        'Column3
        '
        Me.Column3.HeaderText = "RIF / CI"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 90
        '
        'Column4
        '
        Me.Column4.HeaderText = "Área"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 90
        '
        'Column5
        '
        Me.Column5.HeaderText = "% Com."
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 55
        '
        'Column6
        '
        Me.Column6.HeaderText = "Ventas del período"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 110
        '
        'Column7
        '
        Me.Column7.HeaderText = "Servicio"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 80
        '
        'Column8
        '
        Me.Column8.HeaderText = "Comisión"
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 80
        '
        'Column9
        '
        Me.Column9.HeaderText = "Última comisión"
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 95
        '
        'Column10
        '
        Me.Column10.HeaderText = "Cierre"
        Me.Column10.Name = "Column10"
        Me.Column10.Width = 75
        '
        'Column11
        '
        Me.Column11.HeaderText = "Última venta"
        Me.Column11.Name = "Column11"
        Me.Column11.Width = 75
        Me.Column11.Visible = False
        '
        'Column12
        '
        Me.Column12.HeaderText = "vcom1"
        Me.Column12.Name = "Column12"
        Me.Column12.Visible = False
        '
        'Column13
        '
        Me.Column13.HeaderText = "mb1"
        Me.Column13.Name = "Column13"
        Me.Column13.Visible = False
        '
        'Column14
        '
        Me.Column14.HeaderText = "mb2"
        Me.Column14.Name = "Column14"
        Me.Column14.Visible = False
        '
        'Column15
        '
        Me.Column15.HeaderText = "mb3"
        Me.Column15.Name = "Column15"
        Me.Column15.Visible = False
        '
        'Column16
        '
        Me.Column16.HeaderText = "mb4"
        Me.Column16.Name = "Column16"
        Me.Column16.Visible = False
        '
        'Column17
        '
        Me.Column17.HeaderText = "vcode"
        Me.Column17.Name = "Column17"
        Me.Column17.Visible = False
        '
        'Column18
        '
        Me.Column18.HeaderText = "vregistro"
        Me.Column18.Name = "Column18"
        Me.Column18.Visible = False
        '
        'mesoneros
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(860, 480)
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "mesoneros"
        Me.Text = "Mesoneros y Comisiones"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nu2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nu3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nu4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtnombre As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtrif As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtarea As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtporcent As System.Windows.Forms.TextBox
    Friend WithEvents txtid As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtcode As System.Windows.Forms.TextBox
    Friend WithEvents chkcualquiera As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nu1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents nu2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nu3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents nu4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnnuevo As System.Windows.Forms.Button
    Friend WithEvents btnguardar As System.Windows.Forms.Button
    Friend WithEvents btneliminar As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lbltotal As System.Windows.Forms.Label
    Friend WithEvents btnsalir As System.Windows.Forms.Button
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
