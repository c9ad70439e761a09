<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ndebito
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
        Me.lblidcl = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtnombre = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtrif = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblfecha = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtvence = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtdocafecta = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtconcepto = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtmonto = New System.Windows.Forms.TextBox()
        Me.cmbiva = New System.Windows.Forms.ComboBox()
        Me.btnagregar = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblsubtotal = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lbliva = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lbltotal = New System.Windows.Forms.Label()
        Me.btnquitar = New System.Windows.Forms.Button()
        Me.btnemitir = New System.Windows.Forms.Button()
        Me.btnsalir = New System.Windows.Forms.Button()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.lblidcl)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtnombre)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.txtrif)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.lblfecha)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.dtvence)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtdocafecta)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.txtconcepto)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.txtmonto)
        Me.Panel1.Controls.Add(Me.cmbiva)
        Me.Panel1.Controls.Add(Me.btnagregar)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(760, 104)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 12)
        Me.Label1.Text = "Cliente ID:"
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        '
        'lblidcl
        '
        Me.lblidcl.AutoSize = True
        Me.lblidcl.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidcl.Location = New System.Drawing.Point(75, 12)
        Me.lblidcl.Text = "0"
        Me.lblidcl.Name = "lblidcl"
        Me.lblidcl.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(130, 12)
        Me.Label2.Text = "Nombre:"
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        '
        'txtnombre
        '
        Me.txtnombre.Location = New System.Drawing.Point(185, 8)
        Me.txtnombre.ReadOnly = True
        Me.txtnombre.Size = New System.Drawing.Size(300, 20)
        Me.txtnombre.Name = "txtnombre"
        Me.txtnombre.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(495, 12)
        Me.Label3.Text = "RIF / CI:"
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 4
        '
        'txtrif
        '
        Me.txtrif.Location = New System.Drawing.Point(550, 8)
        Me.txtrif.ReadOnly = True
        Me.txtrif.Size = New System.Drawing.Size(120, 20)
        Me.txtrif.Name = "txtrif"
        Me.txtrif.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 42)
        Me.Label4.Text = "Fecha:"
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 6
        '
        'lblfecha
        '
        Me.lblfecha.AutoSize = True
        Me.lblfecha.Location = New System.Drawing.Point(75, 42)
        Me.lblfecha.Text = ""
        Me.lblfecha.Name = "lblfecha"
        Me.lblfecha.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(165, 42)
        Me.Label5.Text = "Vence:"
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 8
        '
        'dtvence
        '
        Me.dtvence.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtvence.Location = New System.Drawing.Point(210, 38)
        Me.dtvence.Size = New System.Drawing.Size(100, 20)
        Me.dtvence.Name = "dtvence"
        Me.dtvence.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(330, 42)
        Me.Label6.Text = "Documento afectado:"
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 10
        '
        'txtdocafecta
        '
        Me.txtdocafecta.Location = New System.Drawing.Point(445, 38)
        Me.txtdocafecta.MaxLength = 20
        Me.txtdocafecta.Size = New System.Drawing.Size(120, 20)
        Me.txtdocafecta.Name = "txtdocafecta"
        Me.txtdocafecta.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 74)
        Me.Label7.Text = "Concepto:"
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 12
        '
        'txtconcepto
        '
        Me.txtconcepto.Location = New System.Drawing.Point(75, 70)
        Me.txtconcepto.MaxLength = 150
        Me.txtconcepto.Size = New System.Drawing.Size(300, 20)
        Me.txtconcepto.Name = "txtconcepto"
        Me.txtconcepto.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(385, 74)
        Me.Label8.Text = "Monto:"
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 14
        '
        'txtmonto
        '
        Me.txtmonto.Location = New System.Drawing.Point(430, 70)
        Me.txtmonto.Size = New System.Drawing.Size(90, 20)
        Me.txtmonto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtmonto.Name = "txtmonto"
        Me.txtmonto.TabIndex = 15
        '
        'cmbiva
        '
        Me.cmbiva.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbiva.Location = New System.Drawing.Point(528, 70)
        Me.cmbiva.Size = New System.Drawing.Size(80, 21)
        Me.cmbiva.Name = "cmbiva"
        Me.cmbiva.TabIndex = 16
        '
        'btnagregar
        '
        Me.btnagregar.Image = My.Resources.Resources.add
        Me.btnagregar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnagregar.Location = New System.Drawing.Point(615, 66)
        Me.btnagregar.Size = New System.Drawing.Size(95, 28)
        Me.btnagregar.Text = "Agregar"
        Me.btnagregar.Name = "btnagregar"
        Me.btnagregar.TabIndex = 17
        Me.btnagregar.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.lblsubtotal)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.lbliva)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.lbltotal)
        Me.Panel2.Controls.Add(Me.btnquitar)
        Me.Panel2.Controls.Add(Me.btnemitir)
        Me.Panel2.Controls.Add(Me.btnsalir)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Size = New System.Drawing.Size(760, 80)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 8)
        Me.Label9.Text = "Sub Total:"
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 0
        '
        'lblsubtotal
        '
        Me.lblsubtotal.Location = New System.Drawing.Point(70, 8)
        Me.lblsubtotal.Size = New System.Drawing.Size(110, 16)
        Me.lblsubtotal.Text = "0"
        Me.lblsubtotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblsubtotal.Name = "lblsubtotal"
        Me.lblsubtotal.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 30)
        Me.Label10.Text = "Impuesto:"
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 2
        '
        'lbliva
        '
        Me.lbliva.Location = New System.Drawing.Point(70, 30)
        Me.lbliva.Size = New System.Drawing.Size(110, 16)
        Me.lbliva.Text = "0"
        Me.lbliva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbliva.Name = "lbliva"
        Me.lbliva.TabIndex = 3
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(8, 54)
        Me.Label11.Text = "Total:"
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 4
        '
        'lbltotal
        '
        Me.lbltotal.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotal.Location = New System.Drawing.Point(70, 52)
        Me.lbltotal.Size = New System.Drawing.Size(110, 20)
        Me.lbltotal.Text = "0"
        Me.lbltotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltotal.Name = "lbltotal"
        Me.lbltotal.TabIndex = 5
        '
        'btnquitar
        '
        Me.btnquitar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnquitar.Location = New System.Drawing.Point(437, 40)
        Me.btnquitar.Size = New System.Drawing.Size(100, 30)
        Me.btnquitar.Text = "Quitar"
        Me.btnquitar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnquitar.Image = My.Resources.Resources.delete1
        Me.btnquitar.Name = "btnquitar"
        Me.btnquitar.TabIndex = 6
        Me.btnquitar.UseVisualStyleBackColor = True
        '
        'btnemitir
        '
        Me.btnemitir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnemitir.Location = New System.Drawing.Point(542, 40)
        Me.btnemitir.Size = New System.Drawing.Size(100, 30)
        Me.btnemitir.Text = "Emitir"
        Me.btnemitir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnemitir.Image = My.Resources.Resources.printer
        Me.btnemitir.Name = "btnemitir"
        Me.btnemitir.TabIndex = 7
        Me.btnemitir.UseVisualStyleBackColor = True
        '
        'btnsalir
        '
        Me.btnsalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnsalir.Location = New System.Drawing.Point(647, 40)
        Me.btnsalir.Size = New System.Drawing.Size(100, 30)
        Me.btnsalir.Text = "Salir"
        Me.btnsalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnsalir.Image = My.Resources.Resources.door_out
        Me.btnsalir.Name = "btnsalir"
        Me.btnsalir.TabIndex = 8
        Me.btnsalir.UseVisualStyleBackColor = True
        '
        'db1
        '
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
        'Ndebito
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 480)
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "Ndebito"
        Me.Text = "Nota de Débito"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblidcl As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtnombre As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtrif As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblfecha As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtvence As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtdocafecta As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtconcepto As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtmonto As System.Windows.Forms.TextBox
    Friend WithEvents cmbiva As System.Windows.Forms.ComboBox
    Friend WithEvents btnagregar As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblsubtotal As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lbliva As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lbltotal As System.Windows.Forms.Label
    Friend WithEvents btnquitar As System.Windows.Forms.Button
    Friend WithEvents btnemitir As System.Windows.Forms.Button
    Friend WithEvents btnsalir As System.Windows.Forms.Button
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
End Class
