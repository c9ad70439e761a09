<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RepCempresas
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
        Me.dtdesde = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dthasta = New System.Windows.Forms.DateTimePicker()
        Me.btngenerar = New System.Windows.Forms.Button()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.db1c0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.db1c1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.db1c2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.db1c3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.db1c4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.db1c5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbltotal = New System.Windows.Forms.Label()
        Me.btnimprimir = New System.Windows.Forms.Button()
        Me.btnvista = New System.Windows.Forms.Button()
        Me.btnexportar = New System.Windows.Forms.Button()
        Me.btnsalir = New System.Windows.Forms.Button()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Olive
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Size = New System.Drawing.Size(740, 24)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Reporte de Ventas Consolidado por Empresas"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label3.Name = "Label3"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 36)
        Me.Label1.Size = New System.Drawing.Size(50, 20)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Desde:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Name = "Label1"
        '
        'dtdesde
        '
        Me.dtdesde.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtdesde.Location = New System.Drawing.Point(64, 34)
        Me.dtdesde.Size = New System.Drawing.Size(120, 22)
        Me.dtdesde.TabIndex = 3
        Me.dtdesde.Name = "dtdesde"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(200, 36)
        Me.Label2.Size = New System.Drawing.Size(50, 20)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Hasta:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Name = "Label2"
        '
        'dthasta
        '
        Me.dthasta.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dthasta.Location = New System.Drawing.Point(252, 34)
        Me.dthasta.Size = New System.Drawing.Size(120, 22)
        Me.dthasta.TabIndex = 5
        Me.dthasta.Name = "dthasta"
        '
        'btngenerar
        '
        Me.btngenerar.Image = My.Resources.Resources.table_refresh
        Me.btngenerar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btngenerar.Location = New System.Drawing.Point(390, 30)
        Me.btngenerar.Size = New System.Drawing.Size(120, 32)
        Me.btngenerar.TabIndex = 6
        Me.btngenerar.Text = "Generar"
        Me.btngenerar.UseVisualStyleBackColor = True
        Me.btngenerar.Name = "btngenerar"
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.BackgroundColor = System.Drawing.Color.White
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.db1c0, Me.db1c1, Me.db1c2, Me.db1c3, Me.db1c4, Me.db1c5})
        Me.db1.Location = New System.Drawing.Point(12, 68)
        Me.db1.ReadOnly = True
        Me.db1.RowHeadersVisible = False
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(716, 300)
        Me.db1.TabIndex = 7
        Me.db1.Name = "db1"
        '
        'db1c0
        '
        Me.db1c0.HeaderText = "Empresa"
        Me.db1c0.ReadOnly = True
        Me.db1c0.Width = 200
        Me.db1c0.Name = "db1c0"
        '
        'db1c1
        '
        Me.db1c1.HeaderText = "Base de Datos"
        Me.db1c1.ReadOnly = True
        Me.db1c1.Width = 120
        Me.db1c1.Name = "db1c1"
        '
        'db1c2
        '
        Me.db1c2.HeaderText = "Facturas"
        Me.db1c2.ReadOnly = True
        Me.db1c2.Width = 70
        Me.db1c2.Name = "db1c2"
        '
        'db1c3
        '
        Me.db1c3.HeaderText = "Ventas"
        Me.db1c3.ReadOnly = True
        Me.db1c3.Width = 100
        Me.db1c3.Name = "db1c3"
        '
        'db1c4
        '
        Me.db1c4.HeaderText = "Notas de Crédito"
        Me.db1c4.ReadOnly = True
        Me.db1c4.Width = 100
        Me.db1c4.Name = "db1c4"
        '
        'db1c5
        '
        Me.db1c5.HeaderText = "Neto"
        Me.db1c5.ReadOnly = True
        Me.db1c5.Width = 100
        Me.db1c5.Name = "db1c5"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(420, 376)
        Me.Label4.Size = New System.Drawing.Size(160, 20)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Neto de todas las empresas:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Name = "Label4"
        '
        'lbltotal
        '
        Me.lbltotal.Location = New System.Drawing.Point(584, 374)
        Me.lbltotal.Size = New System.Drawing.Size(144, 22)
        Me.lbltotal.TabIndex = 9
        Me.lbltotal.Text = "0"
        Me.lbltotal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbltotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbltotal.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotal.Name = "lbltotal"
        '
        'btnimprimir
        '
        Me.btnimprimir.Image = My.Resources.Resources.printer
        Me.btnimprimir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnimprimir.Location = New System.Drawing.Point(12, 420)
        Me.btnimprimir.Size = New System.Drawing.Size(120, 32)
        Me.btnimprimir.TabIndex = 10
        Me.btnimprimir.Text = "Imprimir"
        Me.btnimprimir.UseVisualStyleBackColor = True
        Me.btnimprimir.Name = "btnimprimir"
        '
        'btnvista
        '
        Me.btnvista.Image = My.Resources.Resources.Printprev
        Me.btnvista.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnvista.Location = New System.Drawing.Point(138, 420)
        Me.btnvista.Size = New System.Drawing.Size(130, 32)
        Me.btnvista.TabIndex = 11
        Me.btnvista.Text = "Vista Previa"
        Me.btnvista.UseVisualStyleBackColor = True
        Me.btnvista.Name = "btnvista"
        '
        'btnexportar
        '
        Me.btnexportar.Image = My.Resources.Resources.page_xml
        Me.btnexportar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnexportar.Location = New System.Drawing.Point(274, 420)
        Me.btnexportar.Size = New System.Drawing.Size(120, 32)
        Me.btnexportar.TabIndex = 12
        Me.btnexportar.Text = "Exportar"
        Me.btnexportar.UseVisualStyleBackColor = True
        Me.btnexportar.Name = "btnexportar"
        '
        'btnsalir
        '
        Me.btnsalir.Image = My.Resources.Resources.door_out
        Me.btnsalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnsalir.Location = New System.Drawing.Point(628, 420)
        Me.btnsalir.Size = New System.Drawing.Size(100, 32)
        Me.btnsalir.TabIndex = 13
        Me.btnsalir.Text = "Salir"
        Me.btnsalir.UseVisualStyleBackColor = True
        Me.btnsalir.Name = "btnsalir"
        '
        'RepCempresas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(740, 470)
        Me.Controls.Add(Me.btnsalir)
        Me.Controls.Add(Me.btnexportar)
        Me.Controls.Add(Me.btnvista)
        Me.Controls.Add(Me.btnimprimir)
        Me.Controls.Add(Me.lbltotal)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.btngenerar)
        Me.Controls.Add(Me.dthasta)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtdesde)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Name = "RepCempresas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reporte de Ventas Consolidado por Empresas"
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtdesde As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dthasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents btngenerar As System.Windows.Forms.Button
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents db1c0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents db1c1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents db1c2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents db1c3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents db1c4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents db1c5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lbltotal As System.Windows.Forms.Label
    Friend WithEvents btnimprimir As System.Windows.Forms.Button
    Friend WithEvents btnvista As System.Windows.Forms.Button
    Friend WithEvents btnexportar As System.Windows.Forms.Button
    Friend WithEvents btnsalir As System.Windows.Forms.Button
End Class
