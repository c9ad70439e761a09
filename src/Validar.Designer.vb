<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Validar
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
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblempresa = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblrif = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblequipo = New System.Windows.Forms.Label()
        Me.btnaceptar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Olive
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Size = New System.Drawing.Size(440, 24)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Validar Activación"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label3.Name = "Label3"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 34)
        Me.Label1.Size = New System.Drawing.Size(416, 44)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "La activación de este programa no pudo ser validada. Comuníquese con su distribuidor."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Name = "Label1"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 90)
        Me.Label4.Size = New System.Drawing.Size(100, 20)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Empresa:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Name = "Label4"
        '
        'lblempresa
        '
        Me.lblempresa.Location = New System.Drawing.Point(114, 88)
        Me.lblempresa.Size = New System.Drawing.Size(314, 22)
        Me.lblempresa.TabIndex = 4
        Me.lblempresa.Text = ""
        Me.lblempresa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblempresa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblempresa.Name = "lblempresa"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 120)
        Me.Label5.Size = New System.Drawing.Size(100, 20)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Registro:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Name = "Label5"
        '
        'lblrif
        '
        Me.lblrif.Location = New System.Drawing.Point(114, 118)
        Me.lblrif.Size = New System.Drawing.Size(314, 22)
        Me.lblrif.TabIndex = 6
        Me.lblrif.Text = ""
        Me.lblrif.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrif.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblrif.Name = "lblrif"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 150)
        Me.Label6.Size = New System.Drawing.Size(100, 20)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Equipo:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Name = "Label6"
        '
        'lblequipo
        '
        Me.lblequipo.Location = New System.Drawing.Point(114, 148)
        Me.lblequipo.Size = New System.Drawing.Size(314, 22)
        Me.lblequipo.TabIndex = 8
        Me.lblequipo.Text = ""
        Me.lblequipo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblequipo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblequipo.Name = "lblequipo"
        '
        'btnaceptar
        '
        Me.btnaceptar.Image = My.Resources.Resources.accept
        Me.btnaceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnaceptar.Location = New System.Drawing.Point(328, 236)
        Me.btnaceptar.Size = New System.Drawing.Size(100, 32)
        Me.btnaceptar.TabIndex = 9
        Me.btnaceptar.Text = "Aceptar"
        Me.btnaceptar.UseVisualStyleBackColor = True
        Me.btnaceptar.Name = "btnaceptar"
        '
        'Validar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 280)
        Me.Controls.Add(Me.btnaceptar)
        Me.Controls.Add(Me.lblequipo)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblrif)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblempresa)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Name = "Validar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Validar Activación"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblempresa As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblrif As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblequipo As System.Windows.Forms.Label
    Friend WithEvents btnaceptar As System.Windows.Forms.Button
End Class
