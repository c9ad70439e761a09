<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class avanced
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
        Me.components = New System.ComponentModel.Container()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblbase = New System.Windows.Forms.Label()
        Me.btnoptimizar = New System.Windows.Forms.Button()
        Me.btnreparar = New System.Windows.Forms.Button()
        Me.btneliminar = New System.Windows.Forms.Button()
        Me.txtinforma = New System.Windows.Forms.TextBox()
        Me.btnsalir = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Olive
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Size = New System.Drawing.Size(460, 24)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Funciones Avanzadas de Base de Datos"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label3.Name = "Label3"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 34)
        Me.Label1.Size = New System.Drawing.Size(100, 20)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Base de Datos:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Name = "Label1"
        '
        'lblbase
        '
        Me.lblbase.Location = New System.Drawing.Point(114, 32)
        Me.lblbase.Size = New System.Drawing.Size(334, 22)
        Me.lblbase.TabIndex = 3
        Me.lblbase.Text = ""
        Me.lblbase.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblbase.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblbase.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbase.Name = "lblbase"
        '
        'btnoptimizar
        '
        Me.btnoptimizar.Image = My.Resources.Resources.table_refresh
        Me.btnoptimizar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnoptimizar.Location = New System.Drawing.Point(12, 66)
        Me.btnoptimizar.Size = New System.Drawing.Size(210, 32)
        Me.btnoptimizar.TabIndex = 4
        Me.btnoptimizar.Text = "Optimizar Base de Datos"
        Me.btnoptimizar.UseVisualStyleBackColor = True
        Me.btnoptimizar.Name = "btnoptimizar"
        '
        'btnreparar
        '
        Me.btnreparar.Image = My.Resources.Resources.control_repeat
        Me.btnreparar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnreparar.Location = New System.Drawing.Point(238, 66)
        Me.btnreparar.Size = New System.Drawing.Size(210, 32)
        Me.btnreparar.TabIndex = 5
        Me.btnreparar.Text = "Reparar Tablas"
        Me.btnreparar.UseVisualStyleBackColor = True
        Me.btnreparar.Name = "btnreparar"
        '
        'btneliminar
        '
        Me.btneliminar.Image = My.Resources.Resources.delete1
        Me.btneliminar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btneliminar.Location = New System.Drawing.Point(12, 104)
        Me.btneliminar.Size = New System.Drawing.Size(210, 32)
        Me.btneliminar.TabIndex = 6
        Me.btneliminar.Text = "Eliminar Base de Datos"
        Me.btneliminar.UseVisualStyleBackColor = True
        Me.btneliminar.Name = "btneliminar"
        '
        'txtinforma
        '
        Me.txtinforma.Location = New System.Drawing.Point(12, 144)
        Me.txtinforma.Size = New System.Drawing.Size(436, 176)
        Me.txtinforma.TabIndex = 7
        Me.txtinforma.Multiline = True
        Me.txtinforma.ReadOnly = True
        Me.txtinforma.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtinforma.Name = "txtinforma"
        '
        'btnsalir
        '
        Me.btnsalir.Image = My.Resources.Resources.door_out
        Me.btnsalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnsalir.Location = New System.Drawing.Point(348, 334)
        Me.btnsalir.Size = New System.Drawing.Size(100, 32)
        Me.btnsalir.TabIndex = 8
        Me.btnsalir.Text = "Salir"
        Me.btnsalir.UseVisualStyleBackColor = True
        Me.btnsalir.Name = "btnsalir"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1500
        '
        'avanced
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 380)
        Me.Controls.Add(Me.btnsalir)
        Me.Controls.Add(Me.txtinforma)
        Me.Controls.Add(Me.btneliminar)
        Me.Controls.Add(Me.btnreparar)
        Me.Controls.Add(Me.btnoptimizar)
        Me.Controls.Add(Me.lblbase)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Name = "avanced"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Funciones Avanzadas de Base de Datos"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblbase As System.Windows.Forms.Label
    Friend WithEvents btnoptimizar As System.Windows.Forms.Button
    Friend WithEvents btnreparar As System.Windows.Forms.Button
    Friend WithEvents btneliminar As System.Windows.Forms.Button
    Friend WithEvents txtinforma As System.Windows.Forms.TextBox
    Friend WithEvents btnsalir As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
