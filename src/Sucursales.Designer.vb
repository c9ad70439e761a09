<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Sucursales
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
        Me.lbldiga = New System.Windows.Forms.Label()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.db1c0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.db1c1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.db1c2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.db1c3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblcuenta = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblid = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtnombre = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtequipo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtfolder = New System.Windows.Forms.TextBox()
        Me.btnprobar = New System.Windows.Forms.Button()
        Me.btnnuevo = New System.Windows.Forms.Button()
        Me.btnguardar = New System.Windows.Forms.Button()
        Me.btneliminar = New System.Windows.Forms.Button()
        Me.btnsalir = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Olive
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Size = New System.Drawing.Size(560, 24)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Sucursales"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label3.Name = "Label3"
        '
        'lbldiga
        '
        Me.lbldiga.Location = New System.Drawing.Point(12, 28)
        Me.lbldiga.Size = New System.Drawing.Size(536, 20)
        Me.lbldiga.TabIndex = 2
        Me.lbldiga.Text = ""
        Me.lbldiga.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbldiga.ForeColor = System.Drawing.Color.DarkRed
        Me.lbldiga.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldiga.Name = "lbldiga"
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.BackgroundColor = System.Drawing.Color.White
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.db1c0, Me.db1c1, Me.db1c2, Me.db1c3})
        Me.db1.Location = New System.Drawing.Point(12, 50)
        Me.db1.ReadOnly = True
        Me.db1.RowHeadersVisible = False
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(536, 180)
        Me.db1.TabIndex = 3
        Me.db1.Name = "db1"
        '
        'db1c0
        '
        Me.db1c0.HeaderText = "ID"
        Me.db1c0.ReadOnly = True
        Me.db1c0.Width = 50
        Me.db1c0.Name = "db1c0"
        '
        'db1c1
        '
        Me.db1c1.HeaderText = "Nombre"
        Me.db1c1.ReadOnly = True
        Me.db1c1.Width = 170
        Me.db1c1.Name = "db1c1"
        '
        'db1c2
        '
        Me.db1c2.HeaderText = "Servidor"
        Me.db1c2.ReadOnly = True
        Me.db1c2.Width = 150
        Me.db1c2.Name = "db1c2"
        '
        'db1c3
        '
        Me.db1c3.HeaderText = "Base de Datos"
        Me.db1c3.ReadOnly = True
        Me.db1c3.Width = 145
        Me.db1c3.Name = "db1c3"
        '
        'lblcuenta
        '
        Me.lblcuenta.Location = New System.Drawing.Point(12, 232)
        Me.lblcuenta.Size = New System.Drawing.Size(300, 20)
        Me.lblcuenta.TabIndex = 4
        Me.lblcuenta.Text = ""
        Me.lblcuenta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblcuenta.Name = "lblcuenta"
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(12, 256)
        Me.GroupBox1.Size = New System.Drawing.Size(536, 132)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.Text = "Datos de la Sucursal"
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblid)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtnombre)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtequipo)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtfolder)
        Me.GroupBox1.Controls.Add(Me.btnprobar)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 24)
        Me.Label1.Size = New System.Drawing.Size(100, 20)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Sucursal Nro."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Name = "Label1"
        '
        'lblid
        '
        Me.lblid.Location = New System.Drawing.Point(116, 22)
        Me.lblid.Size = New System.Drawing.Size(60, 22)
        Me.lblid.TabIndex = 7
        Me.lblid.Text = "0"
        Me.lblid.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblid.Name = "lblid"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 52)
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Nombre"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Name = "Label2"
        '
        'txtnombre
        '
        Me.txtnombre.Location = New System.Drawing.Point(116, 50)
        Me.txtnombre.Size = New System.Drawing.Size(300, 22)
        Me.txtnombre.TabIndex = 9
        Me.txtnombre.MaxLength = 100
        Me.txtnombre.Name = "txtnombre"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 80)
        Me.Label4.Size = New System.Drawing.Size(100, 20)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Servidor"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Name = "Label4"
        '
        'txtequipo
        '
        Me.txtequipo.Location = New System.Drawing.Point(116, 78)
        Me.txtequipo.Size = New System.Drawing.Size(300, 22)
        Me.txtequipo.TabIndex = 11
        Me.txtequipo.MaxLength = 100
        Me.txtequipo.Name = "txtequipo"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 108)
        Me.Label5.Size = New System.Drawing.Size(100, 20)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Base de Datos"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Name = "Label5"
        '
        'txtfolder
        '
        Me.txtfolder.Location = New System.Drawing.Point(116, 104)
        Me.txtfolder.Size = New System.Drawing.Size(300, 22)
        Me.txtfolder.TabIndex = 13
        Me.txtfolder.MaxLength = 100
        Me.txtfolder.Name = "txtfolder"
        '
        'btnprobar
        '
        Me.btnprobar.Image = My.Resources.Resources.arrow_switch
        Me.btnprobar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnprobar.Location = New System.Drawing.Point(424, 76)
        Me.btnprobar.Size = New System.Drawing.Size(104, 32)
        Me.btnprobar.TabIndex = 14
        Me.btnprobar.Text = "Probar"
        Me.btnprobar.UseVisualStyleBackColor = True
        Me.btnprobar.Name = "btnprobar"
        '
        'btnnuevo
        '
        Me.btnnuevo.Image = My.Resources.Resources.page_white
        Me.btnnuevo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnnuevo.Location = New System.Drawing.Point(12, 400)
        Me.btnnuevo.Size = New System.Drawing.Size(100, 32)
        Me.btnnuevo.TabIndex = 15
        Me.btnnuevo.Text = "Nuevo"
        Me.btnnuevo.UseVisualStyleBackColor = True
        Me.btnnuevo.Name = "btnnuevo"
        '
        'btnguardar
        '
        Me.btnguardar.Image = My.Resources.Resources.disk
        Me.btnguardar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnguardar.Location = New System.Drawing.Point(118, 400)
        Me.btnguardar.Size = New System.Drawing.Size(100, 32)
        Me.btnguardar.TabIndex = 16
        Me.btnguardar.Text = "Guardar"
        Me.btnguardar.UseVisualStyleBackColor = True
        Me.btnguardar.Name = "btnguardar"
        '
        'btneliminar
        '
        Me.btneliminar.Image = My.Resources.Resources.delete1
        Me.btneliminar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btneliminar.Location = New System.Drawing.Point(224, 400)
        Me.btneliminar.Size = New System.Drawing.Size(100, 32)
        Me.btneliminar.TabIndex = 17
        Me.btneliminar.Text = "Eliminar"
        Me.btneliminar.UseVisualStyleBackColor = True
        Me.btneliminar.Name = "btneliminar"
        '
        'btnsalir
        '
        Me.btnsalir.Image = My.Resources.Resources.door_out
        Me.btnsalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnsalir.Location = New System.Drawing.Point(448, 400)
        Me.btnsalir.Size = New System.Drawing.Size(100, 32)
        Me.btnsalir.TabIndex = 18
        Me.btnsalir.Text = "Salir"
        Me.btnsalir.UseVisualStyleBackColor = True
        Me.btnsalir.Name = "btnsalir"
        '
        'Sucursales
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 470)
        Me.Controls.Add(Me.btnsalir)
        Me.Controls.Add(Me.btneliminar)
        Me.Controls.Add(Me.btnguardar)
        Me.Controls.Add(Me.btnnuevo)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblcuenta)
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.lbldiga)
        Me.Controls.Add(Me.Label3)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Name = "Sucursales"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sucursales"
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbldiga As System.Windows.Forms.Label
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents db1c0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents db1c1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents db1c2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents db1c3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblcuenta As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblid As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtnombre As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtequipo As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtfolder As System.Windows.Forms.TextBox
    Friend WithEvents btnprobar As System.Windows.Forms.Button
    Friend WithEvents btnnuevo As System.Windows.Forms.Button
    Friend WithEvents btnguardar As System.Windows.Forms.Button
    Friend WithEvents btneliminar As System.Windows.Forms.Button
    Friend WithEvents btnsalir As System.Windows.Forms.Button
End Class
