<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Cuenta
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
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lbltotal = New System.Windows.Forms.Label()
        Me.lblregistros = New System.Windows.Forms.Label()
        Me.btnactualizar = New System.Windows.Forms.Button()
        Me.btnsalir = New System.Windows.Forms.Button()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Panel2.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lbltotal)
        Me.Panel2.Controls.Add(Me.lblregistros)
        Me.Panel2.Controls.Add(Me.btnactualizar)
        Me.Panel2.Controls.Add(Me.btnsalir)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Size = New System.Drawing.Size(860, 44)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.TabIndex = 0
        '
        'lbltotal
        '
        Me.lbltotal.AutoSize = True
        Me.lbltotal.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotal.Location = New System.Drawing.Point(8, 14)
        Me.lbltotal.Text = ""
        Me.lbltotal.Name = "lbltotal"
        Me.lbltotal.TabIndex = 0
        '
        'lblregistros
        '
        Me.lblregistros.AutoSize = True
        Me.lblregistros.Location = New System.Drawing.Point(380, 16)
        Me.lblregistros.Text = "Registros (0)"
        Me.lblregistros.Name = "lblregistros"
        Me.lblregistros.TabIndex = 1
        '
        'btnactualizar
        '
        Me.btnactualizar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnactualizar.Location = New System.Drawing.Point(642, 7)
        Me.btnactualizar.Size = New System.Drawing.Size(100, 30)
        Me.btnactualizar.Text = "Actualizar"
        Me.btnactualizar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnactualizar.Image = My.Resources.Resources.table_refresh
        Me.btnactualizar.Name = "btnactualizar"
        Me.btnactualizar.TabIndex = 2
        Me.btnactualizar.UseVisualStyleBackColor = True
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
        Me.btnsalir.TabIndex = 3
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
        Me.db1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.db1.Name = "db1"
        Me.db1.TabIndex = 1
        '
        'Cuenta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(860, 460)
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.Panel2)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "Cuenta"
        Me.Text = "Cuentas"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lbltotal As System.Windows.Forms.Label
    Friend WithEvents lblregistros As System.Windows.Forms.Label
    Friend WithEvents btnactualizar As System.Windows.Forms.Button
    Friend WithEvents btnsalir As System.Windows.Forms.Button
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
End Class
