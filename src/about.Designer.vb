<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class about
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
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblprograma = New System.Windows.Forms.Label()
        Me.lblversion = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblempresa = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblrif = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblequipo = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblbase = New System.Windows.Forms.Label()
        Me.btnaceptar = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Olive
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Size = New System.Drawing.Size(420, 24)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Acerca de.."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label3.Name = "Label3"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.d3xdicon
        Me.PictureBox1.Location = New System.Drawing.Point(12, 36)
        Me.PictureBox1.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Name = "PictureBox1"
        '
        'lblprograma
        '
        Me.lblprograma.Location = New System.Drawing.Point(88, 36)
        Me.lblprograma.Size = New System.Drawing.Size(320, 24)
        Me.lblprograma.TabIndex = 2
        Me.lblprograma.Text = ""
        Me.lblprograma.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblprograma.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblprograma.Name = "lblprograma"
        '
        'lblversion
        '
        Me.lblversion.Location = New System.Drawing.Point(88, 62)
        Me.lblversion.Size = New System.Drawing.Size(320, 20)
        Me.lblversion.TabIndex = 3
        Me.lblversion.Text = ""
        Me.lblversion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblversion.Name = "lblversion"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 112)
        Me.Label4.Size = New System.Drawing.Size(100, 20)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Licenciado a:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Name = "Label4"
        '
        'lblempresa
        '
        Me.lblempresa.Location = New System.Drawing.Point(114, 110)
        Me.lblempresa.Size = New System.Drawing.Size(294, 22)
        Me.lblempresa.TabIndex = 5
        Me.lblempresa.Text = ""
        Me.lblempresa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblempresa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblempresa.Name = "lblempresa"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 142)
        Me.Label5.Size = New System.Drawing.Size(100, 20)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Registro:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Name = "Label5"
        '
        'lblrif
        '
        Me.lblrif.Location = New System.Drawing.Point(114, 140)
        Me.lblrif.Size = New System.Drawing.Size(294, 22)
        Me.lblrif.TabIndex = 7
        Me.lblrif.Text = ""
        Me.lblrif.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrif.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblrif.Name = "lblrif"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 172)
        Me.Label6.Size = New System.Drawing.Size(100, 20)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Equipo:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label6.Name = "Label6"
        '
        'lblequipo
        '
        Me.lblequipo.Location = New System.Drawing.Point(114, 170)
        Me.lblequipo.Size = New System.Drawing.Size(294, 22)
        Me.lblequipo.TabIndex = 9
        Me.lblequipo.Text = ""
        Me.lblequipo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblequipo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblequipo.Name = "lblequipo"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 202)
        Me.Label7.Size = New System.Drawing.Size(100, 20)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Base de Datos:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Name = "Label7"
        '
        'lblbase
        '
        Me.lblbase.Location = New System.Drawing.Point(114, 200)
        Me.lblbase.Size = New System.Drawing.Size(294, 22)
        Me.lblbase.TabIndex = 11
        Me.lblbase.Text = ""
        Me.lblbase.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblbase.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblbase.Name = "lblbase"
        '
        'btnaceptar
        '
        Me.btnaceptar.Image = My.Resources.Resources.accept
        Me.btnaceptar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnaceptar.Location = New System.Drawing.Point(308, 256)
        Me.btnaceptar.Size = New System.Drawing.Size(100, 32)
        Me.btnaceptar.TabIndex = 12
        Me.btnaceptar.Text = "Aceptar"
        Me.btnaceptar.UseVisualStyleBackColor = True
        Me.btnaceptar.Name = "btnaceptar"
        '
        'about
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 300)
        Me.Controls.Add(Me.btnaceptar)
        Me.Controls.Add(Me.lblbase)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblequipo)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblrif)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblempresa)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblversion)
        Me.Controls.Add(Me.lblprograma)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label3)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Name = "about"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Acerca de.."
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblprograma As System.Windows.Forms.Label
    Friend WithEvents lblversion As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblempresa As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblrif As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblequipo As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblbase As System.Windows.Forms.Label
    Friend WithEvents btnaceptar As System.Windows.Forms.Button
End Class
