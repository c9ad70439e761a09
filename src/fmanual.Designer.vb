<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fmanual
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
        Me.cmbcontrol = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.cmbdocumento = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkmoney = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbreportz = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbserialm = New System.Windows.Forms.ComboBox()
        Me.rbfiscal = New System.Windows.Forms.RadioButton()
        Me.rbmanual = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbcontrol
        '
        Me.cmbcontrol.Enabled = False
        Me.cmbcontrol.FormattingEnabled = True
        Me.cmbcontrol.Location = New System.Drawing.Point(183, 96)
        Me.cmbcontrol.MaxLength = 12
        Me.cmbcontrol.Name = "cmbcontrol"
        Me.cmbcontrol.Size = New System.Drawing.Size(126, 25)
        Me.cmbcontrol.TabIndex = 32
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(20, 96)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(158, 22)
        Me.Label31.TabIndex = 31
        Me.Label31.Text = "Nro Control Forma Libre"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbdocumento
        '
        Me.cmbdocumento.FormattingEnabled = True
        Me.cmbdocumento.Location = New System.Drawing.Point(183, 65)
        Me.cmbdocumento.MaxLength = 12
        Me.cmbdocumento.Name = "cmbdocumento"
        Me.cmbdocumento.Size = New System.Drawing.Size(126, 25)
        Me.cmbdocumento.TabIndex = 34
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 65)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(158, 22)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "N. # de Factura"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = My.Resources.Resources.accept
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(105, 309)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(234, 48)
        Me.Button1.TabIndex = 35
        Me.Button1.Text = "&Aceptar y Procesar"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(4, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(442, 42)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "Desde este módulo puede procesar una factura realizada previamente de forma manua" & _
    "l o en otro Formato distinto a la Facturación actual "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkmoney
        '
        Me.chkmoney.AutoSize = True
        Me.chkmoney.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkmoney.Location = New System.Drawing.Point(128, 201)
        Me.chkmoney.Name = "chkmoney"
        Me.chkmoney.Size = New System.Drawing.Size(196, 21)
        Me.chkmoney.TabIndex = 38
        Me.chkmoney.Text = "¡No Ingresar el total a Caja!"
        Me.chkmoney.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Olive
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(0, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(446, 25)
        Me.Label14.TabIndex = 41
        Me.Label14.Text = "Registro de Facturas de Forma Manual"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cmbreportz)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.chkmoney)
        Me.GroupBox1.Controls.Add(Me.cmbserialm)
        Me.GroupBox1.Controls.Add(Me.rbfiscal)
        Me.GroupBox1.Controls.Add(Me.rbmanual)
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Controls.Add(Me.cmbcontrol)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cmbdocumento)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(15, 70)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(417, 233)
        Me.GroupBox1.TabIndex = 42
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Datos del Documento"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(20, 158)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(158, 22)
        Me.Label4.TabIndex = 37
        Me.Label4.Text = "Vinculado a Reporte Z #"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbreportz
        '
        Me.cmbreportz.FormattingEnabled = True
        Me.cmbreportz.Location = New System.Drawing.Point(183, 158)
        Me.cmbreportz.MaxLength = 4
        Me.cmbreportz.Name = "cmbreportz"
        Me.cmbreportz.Size = New System.Drawing.Size(126, 25)
        Me.cmbreportz.TabIndex = 38
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(20, 127)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(158, 22)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "Serial Maquina Fiscal"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbserialm
        '
        Me.cmbserialm.FormattingEnabled = True
        Me.cmbserialm.Location = New System.Drawing.Point(183, 127)
        Me.cmbserialm.MaxLength = 15
        Me.cmbserialm.Name = "cmbserialm"
        Me.cmbserialm.Size = New System.Drawing.Size(126, 25)
        Me.cmbserialm.TabIndex = 36
        '
        'rbfiscal
        '
        Me.rbfiscal.AutoSize = True
        Me.rbfiscal.Enabled = False
        Me.rbfiscal.Location = New System.Drawing.Point(234, 27)
        Me.rbfiscal.Name = "rbfiscal"
        Me.rbfiscal.Size = New System.Drawing.Size(126, 21)
        Me.rbfiscal.TabIndex = 1
        Me.rbfiscal.Text = "Impresora Fiscal"
        Me.rbfiscal.UseVisualStyleBackColor = True
        '
        'rbmanual
        '
        Me.rbmanual.AutoSize = True
        Me.rbmanual.Checked = True
        Me.rbmanual.Location = New System.Drawing.Point(22, 27)
        Me.rbmanual.Name = "rbmanual"
        Me.rbmanual.Size = New System.Drawing.Size(187, 21)
        Me.rbmanual.TabIndex = 0
        Me.rbmanual.TabStop = True
        Me.rbmanual.Text = "Factura Manual / Formato"
        Me.rbmanual.UseVisualStyleBackColor = True
        '
        'fmanual
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(446, 361)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "fmanual"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Documentos Facturados por otros Medios"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmbcontrol As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents cmbdocumento As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkmoney As System.Windows.Forms.CheckBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbmanual As System.Windows.Forms.RadioButton
    Friend WithEvents rbfiscal As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbserialm As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbreportz As System.Windows.Forms.ComboBox
End Class
