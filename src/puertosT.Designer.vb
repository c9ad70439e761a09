<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class puertosT
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.list1 = New System.Windows.Forms.ListBox
        Me.lbldiposi = New System.Windows.Forms.Label
        Me.lblademas = New System.Windows.Forms.Label
        Me.lbltoshow = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'list1
        '
        Me.list1.FormattingEnabled = True
        Me.list1.Location = New System.Drawing.Point(12, 25)
        Me.list1.Name = "list1"
        Me.list1.Size = New System.Drawing.Size(220, 108)
        Me.list1.TabIndex = 0
        '
        'lbldiposi
        '
        Me.lbldiposi.AutoSize = True
        Me.lbldiposi.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lbldiposi.Location = New System.Drawing.Point(89, 5)
        Me.lbldiposi.Name = "lbldiposi"
        Me.lbldiposi.Size = New System.Drawing.Size(0, 13)
        Me.lbldiposi.TabIndex = 1
        '
        'lblademas
        '
        Me.lblademas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblademas.Location = New System.Drawing.Point(105, 168)
        Me.lblademas.Name = "lblademas"
        Me.lblademas.Size = New System.Drawing.Size(36, 29)
        Me.lblademas.TabIndex = 2
        Me.lblademas.Visible = False
        '
        'lbltoshow
        '
        Me.lbltoshow.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lbltoshow.Location = New System.Drawing.Point(121, 143)
        Me.lbltoshow.Name = "lbltoshow"
        Me.lbltoshow.Size = New System.Drawing.Size(111, 13)
        Me.lbltoshow.TabIndex = 3
        Me.lbltoshow.Text = "?????????"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Dispositivo actual:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 143)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(106, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Puerto Seleccionado"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 168)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(85, 29)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "&Cancelar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(147, 168)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(85, 29)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "&Seleccionar"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'puertosT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(244, 202)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbltoshow)
        Me.Controls.Add(Me.lblademas)
        Me.Controls.Add(Me.lbldiposi)
        Me.Controls.Add(Me.list1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "puertosT"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lista de Puertos"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents list1 As System.Windows.Forms.ListBox
    Friend WithEvents lbldiposi As System.Windows.Forms.Label
    Friend WithEvents lblademas As System.Windows.Forms.Label
    Friend WithEvents lbltoshow As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
