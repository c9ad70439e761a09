<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Devolucion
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
        Me.dtfecha = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtnumero = New System.Windows.Forms.TextBox()
        Me.btnbuscar = New System.Windows.Forms.Button()
        Me.lblinforma = New System.Windows.Forms.Label()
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
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnabrir = New System.Windows.Forms.Button()
        Me.lbldocumento = New System.Windows.Forms.Label()
        Me.btntodo = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnprocesar = New System.Windows.Forms.Button()
        Me.btnsalir = New System.Windows.Forms.Button()
        Me.dblineas = New System.Windows.Forms.DataGridView()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dblineas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.dtfecha)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtnumero)
        Me.Panel1.Controls.Add(Me.btnbuscar)
        Me.Panel1.Controls.Add(Me.lblinforma)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Size = New System.Drawing.Size(800, 40)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 13)
        Me.Label1.Text = "Fecha:"
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        '
        'dtfecha
        '
        Me.dtfecha.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtfecha.Location = New System.Drawing.Point(50, 9)
        Me.dtfecha.Size = New System.Drawing.Size(100, 20)
        Me.dtfecha.Name = "dtfecha"
        Me.dtfecha.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(165, 13)
        Me.Label2.Text = "o Factura #:"
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 2
        '
        'txtnumero
        '
        Me.txtnumero.Location = New System.Drawing.Point(235, 9)
        Me.txtnumero.Size = New System.Drawing.Size(110, 20)
        Me.txtnumero.Name = "txtnumero"
        Me.txtnumero.TabIndex = 3
        '
        'btnbuscar
        '
        Me.btnbuscar.Image = My.Resources.Resources.buscar
        Me.btnbuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnbuscar.Location = New System.Drawing.Point(355, 5)
        Me.btnbuscar.Size = New System.Drawing.Size(90, 28)
        Me.btnbuscar.Text = "Buscar"
        Me.btnbuscar.Name = "btnbuscar"
        Me.btnbuscar.TabIndex = 4
        Me.btnbuscar.UseVisualStyleBackColor = True
        '
        'lblinforma
        '
        Me.lblinforma.AutoSize = True
        Me.lblinforma.Location = New System.Drawing.Point(460, 13)
        Me.lblinforma.Text = "Facturas (0)"
        Me.lblinforma.Name = "lblinforma"
        Me.lblinforma.TabIndex = 5
        '
        'db1
        '
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9})
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.db1.Dock = System.Windows.Forms.DockStyle.Top
        Me.db1.MultiSelect = False
        Me.db1.ReadOnly = True
        Me.db1.RowHeadersVisible = False
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(800, 180)
        Me.db1.Name = "db1"
        Me.db1.TabIndex = 1
        '
        'Column1
        '
        Me.Column1.HeaderText = "Factura #"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 80
        '
        'Column2
        '
        Me.Column2.HeaderText = "Fecha"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 75
        '
        'Column3
        '
        Me.Column3.HeaderText = "Hora"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 60
        '
        'Column4
        '
        Me.Column4.HeaderText = "Cliente"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 200
        '
        'Column5
        '
        Me.Column5.HeaderText = "RIF / CI"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 90
        '
        'Column6
        '
        Me.Column6.HeaderText = "Total"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 90
        '
        'Column7
        '
        Me.Column7.HeaderText = "Condición"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 75
        '
        'Column8
        '
        Me.Column8.HeaderText = "Estado"
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 110
        '
        'Column9
        '
        Me.Column9.HeaderText = "Pedido"
        Me.Column9.Name = "Column9"
        Me.Column9.Visible = False
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.btnabrir)
        Me.Panel3.Controls.Add(Me.lbldocumento)
        Me.Panel3.Controls.Add(Me.btntodo)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Size = New System.Drawing.Size(800, 40)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.TabIndex = 2
        '
        'btnabrir
        '
        Me.btnabrir.Image = My.Resources.Resources.Open
        Me.btnabrir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnabrir.Location = New System.Drawing.Point(8, 5)
        Me.btnabrir.Size = New System.Drawing.Size(130, 30)
        Me.btnabrir.Text = "Ver Factura"
        Me.btnabrir.Name = "btnabrir"
        Me.btnabrir.TabIndex = 0
        Me.btnabrir.UseVisualStyleBackColor = True
        '
        'lbldocumento
        '
        Me.lbldocumento.AutoSize = True
        Me.lbldocumento.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldocumento.Location = New System.Drawing.Point(150, 12)
        Me.lbldocumento.Text = ""
        Me.lbldocumento.Name = "lbldocumento"
        Me.lbldocumento.TabIndex = 1
        '
        'btntodo
        '
        Me.btntodo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btntodo.Image = My.Resources.Resources.arrow_switch
        Me.btntodo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btntodo.Location = New System.Drawing.Point(662, 5)
        Me.btntodo.Size = New System.Drawing.Size(130, 30)
        Me.btntodo.Text = "Devolver todo"
        Me.btntodo.Name = "btntodo"
        Me.btntodo.TabIndex = 2
        Me.btntodo.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.btnprocesar)
        Me.Panel2.Controls.Add(Me.btnsalir)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Size = New System.Drawing.Size(800, 44)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Gray
        Me.Label3.Location = New System.Drawing.Point(8, 15)
        Me.Label3.Text = "Indique en Devolver la cantidad que regresa de cada renglón."
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 0
        '
        'btnprocesar
        '
        Me.btnprocesar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnprocesar.Location = New System.Drawing.Point(582, 7)
        Me.btnprocesar.Size = New System.Drawing.Size(100, 30)
        Me.btnprocesar.Text = "Procesar"
        Me.btnprocesar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnprocesar.Image = My.Resources.Resources.accept
        Me.btnprocesar.Name = "btnprocesar"
        Me.btnprocesar.TabIndex = 1
        Me.btnprocesar.UseVisualStyleBackColor = True
        '
        'btnsalir
        '
        Me.btnsalir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnsalir.Location = New System.Drawing.Point(687, 7)
        Me.btnsalir.Size = New System.Drawing.Size(100, 30)
        Me.btnsalir.Text = "Salir"
        Me.btnsalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnsalir.Image = My.Resources.Resources.door_out
        Me.btnsalir.Name = "btnsalir"
        Me.btnsalir.TabIndex = 2
        Me.btnsalir.UseVisualStyleBackColor = True
        '
        'dblineas
        '
        Me.dblineas.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column10, Me.Column11, Me.Column12, Me.Column13, Me.Column14})
        Me.dblineas.AllowUserToAddRows = False
        Me.dblineas.AllowUserToDeleteRows = False
        Me.dblineas.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.dblineas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dblineas.MultiSelect = False
        Me.dblineas.ReadOnly = False
        Me.dblineas.RowHeadersVisible = False
        Me.dblineas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dblineas.Name = "dblineas"
        Me.dblineas.TabIndex = 4
        '
        'Column10
        '
        Me.Column10.HeaderText = "Vendido"
        Me.Column10.Name = "Column10"
        Me.Column10.Width = 70
        Me.Column10.ReadOnly = True
        '
        'Column11
        '
        Me.Column11.HeaderText = "Código"
        Me.Column11.Name = "Column11"
        Me.Column11.Width = 110
        Me.Column11.ReadOnly = True
        '
        'Column12
        '
        Me.Column12.HeaderText = "Descripción"
        Me.Column12.Name = "Column12"
        Me.Column12.Width = 330
        Me.Column12.ReadOnly = True
        '
        'Column13
        '
        Me.Column13.HeaderText = "Sub Total"
        Me.Column13.Name = "Column13"
        Me.Column13.Width = 100
        Me.Column13.ReadOnly = True
        '
        'Column14
        '
        Me.Column14.HeaderText = "Devolver"
        Me.Column14.Name = "Column14"
        Me.Column14.Width = 80
        '
        'Devolucion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 540)
        Me.Controls.Add(Me.dblineas)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.Panel1)
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "Devolucion"
        Me.Text = "Devoluciones - Notas de Crédito"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dblineas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtfecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtnumero As System.Windows.Forms.TextBox
    Friend WithEvents btnbuscar As System.Windows.Forms.Button
    Friend WithEvents lblinforma As System.Windows.Forms.Label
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
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnabrir As System.Windows.Forms.Button
    Friend WithEvents lbldocumento As System.Windows.Forms.Label
    Friend WithEvents btntodo As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnprocesar As System.Windows.Forms.Button
    Friend WithEvents btnsalir As System.Windows.Forms.Button
    Friend WithEvents dblineas As System.Windows.Forms.DataGridView
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
