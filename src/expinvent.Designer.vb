<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class expinvent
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
        Me.cmbdepa = New System.Windows.Forms.ComboBox()
        Me.chkexiste = New System.Windows.Forms.CheckBox()
        Me.btnlistar = New System.Windows.Forms.Button()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.db1c0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.db1c1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.db1c2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.db1c3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.db1c4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.db1c5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.db1c6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.db1c7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblitems = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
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
        Me.Label3.Size = New System.Drawing.Size(780, 24)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Imprimir o Exportar Inventario"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label3.Name = "Label3"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 36)
        Me.Label1.Size = New System.Drawing.Size(100, 20)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Departamento:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Name = "Label1"
        '
        'cmbdepa
        '
        Me.cmbdepa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbdepa.FormattingEnabled = True
        Me.cmbdepa.Location = New System.Drawing.Point(114, 34)
        Me.cmbdepa.Size = New System.Drawing.Size(250, 23)
        Me.cmbdepa.TabIndex = 3
        Me.cmbdepa.Name = "cmbdepa"
        '
        'chkexiste
        '
        Me.chkexiste.Location = New System.Drawing.Point(380, 34)
        Me.chkexiste.Size = New System.Drawing.Size(240, 22)
        Me.chkexiste.TabIndex = 4
        Me.chkexiste.Text = "Solo productos con existencia"
        Me.chkexiste.UseVisualStyleBackColor = True
        Me.chkexiste.Name = "chkexiste"
        '
        'btnlistar
        '
        Me.btnlistar.Image = My.Resources.Resources.table_refresh
        Me.btnlistar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnlistar.Location = New System.Drawing.Point(640, 30)
        Me.btnlistar.Size = New System.Drawing.Size(128, 32)
        Me.btnlistar.TabIndex = 5
        Me.btnlistar.Text = "Listar"
        Me.btnlistar.UseVisualStyleBackColor = True
        Me.btnlistar.Name = "btnlistar"
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.BackgroundColor = System.Drawing.Color.White
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.db1c0, Me.db1c1, Me.db1c2, Me.db1c3, Me.db1c4, Me.db1c5, Me.db1c6, Me.db1c7})
        Me.db1.Location = New System.Drawing.Point(12, 68)
        Me.db1.ReadOnly = True
        Me.db1.RowHeadersVisible = False
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(756, 350)
        Me.db1.TabIndex = 6
        Me.db1.Name = "db1"
        '
        'db1c0
        '
        Me.db1c0.HeaderText = "Código"
        Me.db1c0.ReadOnly = True
        Me.db1c0.Width = 90
        Me.db1c0.Name = "db1c0"
        '
        'db1c1
        '
        Me.db1c1.HeaderText = "Descripción"
        Me.db1c1.ReadOnly = True
        Me.db1c1.Width = 200
        Me.db1c1.Name = "db1c1"
        '
        'db1c2
        '
        Me.db1c2.HeaderText = "Departamento"
        Me.db1c2.ReadOnly = True
        Me.db1c2.Width = 110
        Me.db1c2.Name = "db1c2"
        '
        'db1c3
        '
        Me.db1c3.HeaderText = "Existencia"
        Me.db1c3.ReadOnly = True
        Me.db1c3.Width = 80
        Me.db1c3.Name = "db1c3"
        '
        'db1c4
        '
        Me.db1c4.HeaderText = "Costo"
        Me.db1c4.ReadOnly = True
        Me.db1c4.Width = 70
        Me.db1c4.Name = "db1c4"
        '
        'db1c5
        '
        Me.db1c5.HeaderText = "Precio 1"
        Me.db1c5.ReadOnly = True
        Me.db1c5.Width = 70
        Me.db1c5.Name = "db1c5"
        '
        'db1c6
        '
        Me.db1c6.HeaderText = "Precio 2"
        Me.db1c6.ReadOnly = True
        Me.db1c6.Width = 70
        Me.db1c6.Name = "db1c6"
        '
        'db1c7
        '
        Me.db1c7.HeaderText = "Total Costo"
        Me.db1c7.ReadOnly = True
        Me.db1c7.Width = 80
        Me.db1c7.Name = "db1c7"
        '
        'lblitems
        '
        Me.lblitems.Location = New System.Drawing.Point(12, 424)
        Me.lblitems.Size = New System.Drawing.Size(300, 20)
        Me.lblitems.TabIndex = 7
        Me.lblitems.Text = ""
        Me.lblitems.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblitems.Name = "lblitems"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(440, 424)
        Me.Label2.Size = New System.Drawing.Size(180, 20)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Total Costo del Inventario:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Name = "Label2"
        '
        'lbltotal
        '
        Me.lbltotal.Location = New System.Drawing.Point(624, 422)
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
        Me.btnimprimir.Location = New System.Drawing.Point(12, 470)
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
        Me.btnvista.Location = New System.Drawing.Point(138, 470)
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
        Me.btnexportar.Location = New System.Drawing.Point(274, 470)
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
        Me.btnsalir.Location = New System.Drawing.Point(668, 470)
        Me.btnsalir.Size = New System.Drawing.Size(100, 32)
        Me.btnsalir.TabIndex = 13
        Me.btnsalir.Text = "Salir"
        Me.btnsalir.UseVisualStyleBackColor = True
        Me.btnsalir.Name = "btnsalir"
        '
        'expinvent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(780, 520)
        Me.Controls.Add(Me.btnsalir)
        Me.Controls.Add(Me.btnexportar)
        Me.Controls.Add(Me.btnvista)
        Me.Controls.Add(Me.btnimprimir)
        Me.Controls.Add(Me.lbltotal)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblitems)
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.btnlistar)
        Me.Controls.Add(Me.chkexiste)
        Me.Controls.Add(Me.cmbdepa)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Name = "expinvent"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Imprimir o Exportar Inventario"
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbdepa As System.Windows.Forms.ComboBox
    Friend WithEvents chkexiste As System.Windows.Forms.CheckBox
    Friend WithEvents btnlistar As System.Windows.Forms.Button
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents db1c0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents db1c1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents db1c2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents db1c3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents db1c4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents db1c5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents db1c6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents db1c7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblitems As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lbltotal As System.Windows.Forms.Label
    Friend WithEvents btnimprimir As System.Windows.Forms.Button
    Friend WithEvents btnvista As System.Windows.Forms.Button
    Friend WithEvents btnexportar As System.Windows.Forms.Button
    Friend WithEvents btnsalir As System.Windows.Forms.Button
End Class
