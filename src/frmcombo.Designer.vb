<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmcombo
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
        Me.lblcode = New System.Windows.Forms.Label()
        Me.lbldescribe = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtbuscar = New System.Windows.Forms.TextBox()
        Me.btnsearch = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nucant = New System.Windows.Forms.NumericUpDown()
        Me.btnagregar = New System.Windows.Forms.Button()
        Me.dbbusca = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblcostofact = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblcostofull = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblprecio1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblprecio2 = New System.Windows.Forms.Label()
        Me.btnquitar = New System.Windows.Forms.Button()
        Me.btnguardar = New System.Windows.Forms.Button()
        Me.btnsalir = New System.Windows.Forms.Button()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1.SuspendLayout()
        CType(Me.nucant, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dbbusca, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblcode)
        Me.Panel1.Controls.Add(Me.lbldescribe)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtbuscar)
        Me.Panel1.Controls.Add(Me.btnsearch)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.nucant)
        Me.Panel1.Controls.Add(Me.btnagregar)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(760, 72)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.TabIndex = 0
        '
        'lblcode
        '
        Me.lblcode.AutoSize = True
        Me.lblcode.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcode.Location = New System.Drawing.Point(8, 8)
        Me.lblcode.Text = "Código"
        Me.lblcode.Name = "lblcode"
        Me.lblcode.TabIndex = 0
        '
        'lbldescribe
        '
        Me.lbldescribe.AutoSize = True
        Me.lbldescribe.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldescribe.Location = New System.Drawing.Point(150, 8)
        Me.lbldescribe.Text = "Descripción"
        Me.lbldescribe.Name = "lbldescribe"
        Me.lbldescribe.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 44)
        Me.Label1.Text = "Buscar componente:"
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 2
        '
        'txtbuscar
        '
        Me.txtbuscar.Location = New System.Drawing.Point(115, 40)
        Me.txtbuscar.Size = New System.Drawing.Size(230, 20)
        Me.txtbuscar.Name = "txtbuscar"
        Me.txtbuscar.TabIndex = 3
        '
        'btnsearch
        '
        Me.btnsearch.Image = My.Resources.Resources.buscar
        Me.btnsearch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnsearch.Location = New System.Drawing.Point(350, 36)
        Me.btnsearch.Size = New System.Drawing.Size(90, 28)
        Me.btnsearch.Text = "Buscar"
        Me.btnsearch.Name = "btnsearch"
        Me.btnsearch.TabIndex = 4
        Me.btnsearch.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(455, 44)
        Me.Label2.Text = "Cantidad:"
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 5
        '
        'nucant
        '
        Me.nucant.DecimalPlaces = 3
        Me.nucant.Location = New System.Drawing.Point(510, 40)
        Me.nucant.Size = New System.Drawing.Size(80, 20)
        Me.nucant.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nucant.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nucant.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nucant.Name = "nucant"
        Me.nucant.TabIndex = 6
        '
        'btnagregar
        '
        Me.btnagregar.Image = My.Resources.Resources.add
        Me.btnagregar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnagregar.Location = New System.Drawing.Point(600, 36)
        Me.btnagregar.Size = New System.Drawing.Size(90, 28)
        Me.btnagregar.Text = "Agregar"
        Me.btnagregar.Name = "btnagregar"
        Me.btnagregar.TabIndex = 7
        Me.btnagregar.UseVisualStyleBackColor = True
        '
        'dbbusca
        '
        Me.dbbusca.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6})
        Me.dbbusca.AllowUserToAddRows = False
        Me.dbbusca.AllowUserToDeleteRows = False
        Me.dbbusca.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dbbusca.Dock = System.Windows.Forms.DockStyle.Top
        Me.dbbusca.MultiSelect = False
        Me.dbbusca.ReadOnly = True
        Me.dbbusca.RowHeadersVisible = False
        Me.dbbusca.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbbusca.Size = New System.Drawing.Size(760, 150)
        Me.dbbusca.Name = "dbbusca"
        Me.dbbusca.TabIndex = 1
        '
        'Column1
        '
        Me.Column1.HeaderText = "Código"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 110
        '
        'Column2
        '
        Me.Column2.HeaderText = "Descripción"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 330
        '
        'Column3
        '
        Me.Column3.HeaderText = "Tipo"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 110
        '
        'Column4
        '
        Me.Column4.HeaderText = "Costo"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 90
        '
        'Column5
        '
        Me.Column5.HeaderText = "tipo"
        Me.Column5.Name = "Column5"
        Me.Column5.Visible = False
        '
        'Column6
        '
        Me.Column6.HeaderText = "Departamento"
        Me.Column6.Name = "Column6"
        Me.Column6.Visible = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.lblcostofact)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.lblcostofull)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.lblprecio1)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.lblprecio2)
        Me.Panel2.Controls.Add(Me.btnquitar)
        Me.Panel2.Controls.Add(Me.btnguardar)
        Me.Panel2.Controls.Add(Me.btnsalir)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Size = New System.Drawing.Size(760, 80)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 8)
        Me.Label3.Text = "Costo factura:"
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 0
        '
        'lblcostofact
        '
        Me.lblcostofact.AutoSize = True
        Me.lblcostofact.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcostofact.Location = New System.Drawing.Point(120, 8)
        Me.lblcostofact.Text = "0"
        Me.lblcostofact.Name = "lblcostofact"
        Me.lblcostofact.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 30)
        Me.Label4.Text = "Costo full:"
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 2
        '
        'lblcostofull
        '
        Me.lblcostofull.AutoSize = True
        Me.lblcostofull.Font = New System.Drawing.Font("Segoe UI", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcostofull.Location = New System.Drawing.Point(120, 30)
        Me.lblcostofull.Text = "0"
        Me.lblcostofull.Name = "lblcostofull"
        Me.lblcostofull.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(240, 8)
        Me.Label5.Text = "Precio 1 (sin impuesto):"
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 4
        '
        'lblprecio1
        '
        Me.lblprecio1.AutoSize = True
        Me.lblprecio1.Location = New System.Drawing.Point(380, 8)
        Me.lblprecio1.Text = "0"
        Me.lblprecio1.Name = "lblprecio1"
        Me.lblprecio1.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(240, 30)
        Me.Label6.Text = "Precio 2 (sin impuesto):"
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 6
        '
        'lblprecio2
        '
        Me.lblprecio2.AutoSize = True
        Me.lblprecio2.Location = New System.Drawing.Point(380, 30)
        Me.lblprecio2.Text = "0"
        Me.lblprecio2.Name = "lblprecio2"
        Me.lblprecio2.TabIndex = 7
        '
        'btnquitar
        '
        Me.btnquitar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnquitar.Location = New System.Drawing.Point(437, 42)
        Me.btnquitar.Size = New System.Drawing.Size(100, 30)
        Me.btnquitar.Text = "Quitar"
        Me.btnquitar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnquitar.Image = My.Resources.Resources.delete1
        Me.btnquitar.Name = "btnquitar"
        Me.btnquitar.TabIndex = 8
        Me.btnquitar.UseVisualStyleBackColor = True
        '
        'btnguardar
        '
        Me.btnguardar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnguardar.Location = New System.Drawing.Point(542, 42)
        Me.btnguardar.Size = New System.Drawing.Size(100, 30)
        Me.btnguardar.Text = "Guardar"
        Me.btnguardar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnguardar.Image = My.Resources.Resources.disk
        Me.btnguardar.Name = "btnguardar"
        Me.btnguardar.TabIndex = 9
        Me.btnguardar.UseVisualStyleBackColor = True
        '
        'btnsalir
        '
        Me.btnsalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnsalir.Location = New System.Drawing.Point(647, 42)
        Me.btnsalir.Size = New System.Drawing.Size(100, 30)
        Me.btnsalir.Text = "Salir"
        Me.btnsalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnsalir.Image = My.Resources.Resources.door_out
        Me.btnsalir.Name = "btnsalir"
        Me.btnsalir.TabIndex = 10
        Me.btnsalir.UseVisualStyleBackColor = True
        '
        'db1
        '
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.Column11, Me.Column12, Me.Column13})
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.MultiSelect = False
        Me.db1.ReadOnly = False
        Me.db1.RowHeadersVisible = False
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Name = "db1"
        Me.db1.TabIndex = 3
        '
        'Column7
        '
        Me.Column7.HeaderText = "Cantidad"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 70
        '
        'Column8
        '
        Me.Column8.HeaderText = "Código"
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 110
        Me.Column8.ReadOnly = True
        '
        'Column9
        '
        Me.Column9.HeaderText = "Descripción"
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 290
        Me.Column9.ReadOnly = True
        '
        'Column10
        '
        Me.Column10.HeaderText = "Costo"
        Me.Column10.Name = "Column10"
        Me.Column10.Width = 90
        Me.Column10.ReadOnly = True
        '
        'Column11
        '
        Me.Column11.HeaderText = "Sub Total"
        Me.Column11.Name = "Column11"
        Me.Column11.Width = 90
        Me.Column11.ReadOnly = True
        '
        'Column12
        '
        Me.Column12.HeaderText = "Tipo"
        Me.Column12.Name = "Column12"
        Me.Column12.ReadOnly = True
        Me.Column12.Visible = False
        '
        'Column13
        '
        Me.Column13.HeaderText = "Departamento"
        Me.Column13.Name = "Column13"
        Me.Column13.Width = 90
        Me.Column13.ReadOnly = True
        '
        'frmcombo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 520)
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.dbbusca)
        Me.Controls.Add(Me.Panel1)
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmcombo"
        Me.Text = "Composición de Producto Compuesto"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nucant, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dbbusca, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblcode As System.Windows.Forms.Label
    Friend WithEvents lbldescribe As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtbuscar As System.Windows.Forms.TextBox
    Friend WithEvents btnsearch As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nucant As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnagregar As System.Windows.Forms.Button
    Friend WithEvents dbbusca As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblcostofact As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblcostofull As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblprecio1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblprecio2 As System.Windows.Forms.Label
    Friend WithEvents btnquitar As System.Windows.Forms.Button
    Friend WithEvents btnguardar As System.Windows.Forms.Button
    Friend WithEvents btnsalir As System.Windows.Forms.Button
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
