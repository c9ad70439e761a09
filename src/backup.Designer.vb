<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class backup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(backup))
        Me.tx2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.rbrestaura = New System.Windows.Forms.RadioButton()
        Me.rbcopia = New System.Windows.Forms.RadioButton()
        Me.pb1 = New System.Windows.Forms.ProgressBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblempresa = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tbc1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.gp1 = New System.Windows.Forms.GroupBox()
        Me.chkr3 = New System.Windows.Forms.RadioButton()
        Me.chkr2 = New System.Windows.Forms.RadioButton()
        Me.chkr1 = New System.Windows.Forms.RadioButton()
        Me.lblinforma = New System.Windows.Forms.Label()
        Me.tbc1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.gp1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tx2
        '
        Me.tx2.BackColor = System.Drawing.SystemColors.Window
        Me.tx2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tx2.Location = New System.Drawing.Point(9, 50)
        Me.tx2.Name = "tx2"
        Me.tx2.ReadOnly = True
        Me.tx2.Size = New System.Drawing.Size(307, 23)
        Me.tx2.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label2.Location = New System.Drawing.Point(6, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(203, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Destino de la copia de seguridad"
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.TextBox3.ForeColor = System.Drawing.Color.Maroon
        Me.TextBox3.Location = New System.Drawing.Point(9, 80)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox3.Size = New System.Drawing.Size(345, 140)
        Me.TextBox3.TabIndex = 4
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(8, 222)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(228, 32)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "&Iniciar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(316, 49)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(38, 25)
        Me.Button2.TabIndex = 6
        Me.Button2.Text = "..."
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(244, 222)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(110, 32)
        Me.Button3.TabIndex = 7
        Me.Button3.Text = "&Cerrar"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'rbrestaura
        '
        Me.rbrestaura.AutoSize = True
        Me.rbrestaura.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbrestaura.Location = New System.Drawing.Point(176, 6)
        Me.rbrestaura.Name = "rbrestaura"
        Me.rbrestaura.Size = New System.Drawing.Size(161, 21)
        Me.rbrestaura.TabIndex = 1
        Me.rbrestaura.Text = "Restaurar desde copia"
        Me.rbrestaura.UseVisualStyleBackColor = True
        '
        'rbcopia
        '
        Me.rbcopia.AutoSize = True
        Me.rbcopia.Checked = True
        Me.rbcopia.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbcopia.Location = New System.Drawing.Point(9, 6)
        Me.rbcopia.Name = "rbcopia"
        Me.rbcopia.Size = New System.Drawing.Size(113, 21)
        Me.rbcopia.TabIndex = 0
        Me.rbcopia.TabStop = True
        Me.rbcopia.Text = "Realizar Copia"
        Me.rbcopia.UseVisualStyleBackColor = True
        '
        'pb1
        '
        Me.pb1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pb1.Location = New System.Drawing.Point(0, 426)
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(380, 17)
        Me.pb1.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 95)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 17)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Empresa Actual:"
        '
        'lblempresa
        '
        Me.lblempresa.AutoSize = True
        Me.lblempresa.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblempresa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblempresa.Location = New System.Drawing.Point(116, 95)
        Me.lblempresa.Name = "lblempresa"
        Me.lblempresa.Size = New System.Drawing.Size(101, 17)
        Me.lblempresa.TabIndex = 12
        Me.lblempresa.Text = "Empresa Actual:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(254, 95)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 17)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Empresa Actual:"
        Me.Label3.Visible = False
        '
        'tbc1
        '
        Me.tbc1.Controls.Add(Me.TabPage1)
        Me.tbc1.Controls.Add(Me.TabPage2)
        Me.tbc1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbc1.Location = New System.Drawing.Point(6, 119)
        Me.tbc1.Name = "tbc1"
        Me.tbc1.SelectedIndex = 0
        Me.tbc1.Size = New System.Drawing.Size(368, 289)
        Me.tbc1.TabIndex = 15
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.rbrestaura)
        Me.TabPage1.Controls.Add(Me.rbcopia)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.tx2)
        Me.TabPage1.Controls.Add(Me.TextBox3)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Controls.Add(Me.Button3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(360, 259)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Copia de Seguridad"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.gp1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(360, 259)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Opciones Avanzadas"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'gp1
        '
        Me.gp1.Controls.Add(Me.chkr3)
        Me.gp1.Controls.Add(Me.chkr2)
        Me.gp1.Controls.Add(Me.chkr1)
        Me.gp1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gp1.Location = New System.Drawing.Point(11, 11)
        Me.gp1.Name = "gp1"
        Me.gp1.Size = New System.Drawing.Size(334, 233)
        Me.gp1.TabIndex = 0
        Me.gp1.TabStop = False
        Me.gp1.Text = "Datos a Respaldar"
        '
        'chkr3
        '
        Me.chkr3.AutoSize = True
        Me.chkr3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkr3.Location = New System.Drawing.Point(17, 93)
        Me.chkr3.Name = "chkr3"
        Me.chkr3.Size = New System.Drawing.Size(285, 21)
        Me.chkr3.TabIndex = 3
        Me.chkr3.Text = "Mensual (Base de Datos y Archivos del Mes)"
        Me.chkr3.UseVisualStyleBackColor = True
        '
        'chkr2
        '
        Me.chkr2.AutoSize = True
        Me.chkr2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkr2.Location = New System.Drawing.Point(17, 56)
        Me.chkr2.Name = "chkr2"
        Me.chkr2.Size = New System.Drawing.Size(195, 21)
        Me.chkr2.TabIndex = 2
        Me.chkr2.Text = "Minima (Solo Base de Datos)"
        Me.chkr2.UseVisualStyleBackColor = True
        '
        'chkr1
        '
        Me.chkr1.AutoSize = True
        Me.chkr1.Checked = True
        Me.chkr1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkr1.Location = New System.Drawing.Point(17, 24)
        Me.chkr1.Name = "chkr1"
        Me.chkr1.Size = New System.Drawing.Size(241, 21)
        Me.chkr1.TabIndex = 1
        Me.chkr1.TabStop = True
        Me.chkr1.Text = "Completa (Base de Datos y Archivos)"
        Me.chkr1.UseVisualStyleBackColor = True
        '
        'lblinforma
        '
        Me.lblinforma.AutoSize = True
        Me.lblinforma.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblinforma.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblinforma.Location = New System.Drawing.Point(9, 407)
        Me.lblinforma.Name = "lblinforma"
        Me.lblinforma.Size = New System.Drawing.Size(117, 17)
        Me.lblinforma.TabIndex = 16
        Me.lblinforma.Text = "Esperando datos..."
        '
        'backup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(380, 443)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblinforma)
        Me.Controls.Add(Me.tbc1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblempresa)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pb1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "backup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = ".::  Utilidad para Respaldo de Datos (Copias de Seguridad)  ::."
        Me.tbc1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.gp1.ResumeLayout(False)
        Me.gp1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tx2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents rbrestaura As System.Windows.Forms.RadioButton
    Friend WithEvents rbcopia As System.Windows.Forms.RadioButton
    Friend WithEvents pb1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblempresa As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tbc1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents gp1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkr2 As System.Windows.Forms.RadioButton
    Friend WithEvents chkr1 As System.Windows.Forms.RadioButton
    Friend WithEvents chkr3 As System.Windows.Forms.RadioButton
    Friend WithEvents lblinforma As System.Windows.Forms.Label
End Class
