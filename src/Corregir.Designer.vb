<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Corregir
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblpedido = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtna = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.txtcontrol = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtnumfac = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtaplica = New System.Windows.Forms.DateTimePicker()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtemite = New System.Windows.Forms.DateTimePicker()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblpedido)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtna)
        Me.GroupBox1.Controls.Add(Me.Label74)
        Me.GroupBox1.Controls.Add(Me.txtcontrol)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txtnumfac)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtaplica)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtemite)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 17)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(329, 220)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Opciones a Corregir"
        '
        'lblpedido
        '
        Me.lblpedido.AutoSize = True
        Me.lblpedido.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpedido.Location = New System.Drawing.Point(267, 0)
        Me.lblpedido.Name = "lblpedido"
        Me.lblpedido.Size = New System.Drawing.Size(62, 19)
        Me.lblpedido.TabIndex = 216
        Me.lblpedido.Text = "Ventas"
        Me.lblpedido.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(142, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 19)
        Me.Label3.TabIndex = 214
        Me.Label3.Text = "Ventas"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(18, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(119, 15)
        Me.Label2.TabIndex = 213
        Me.Label2.Text = "Libro Afectado"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtna
        '
        Me.txtna.Enabled = False
        Me.txtna.Location = New System.Drawing.Point(143, 153)
        Me.txtna.MaxLength = 20
        Me.txtna.Name = "txtna"
        Me.txtna.Size = New System.Drawing.Size(129, 20)
        Me.txtna.TabIndex = 209
        '
        'Label74
        '
        Me.Label74.BackColor = System.Drawing.Color.Transparent
        Me.Label74.ForeColor = System.Drawing.Color.Red
        Me.Label74.Location = New System.Drawing.Point(9, 156)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(128, 17)
        Me.Label74.TabIndex = 212
        Me.Label74.Text = "Fact. Afectada"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcontrol
        '
        Me.txtcontrol.Enabled = False
        Me.txtcontrol.Location = New System.Drawing.Point(143, 127)
        Me.txtcontrol.MaxLength = 20
        Me.txtcontrol.Name = "txtcontrol"
        Me.txtcontrol.Size = New System.Drawing.Size(129, 20)
        Me.txtcontrol.TabIndex = 208
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(6, 130)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(131, 17)
        Me.Label14.TabIndex = 211
        Me.Label14.Text = "Control #"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtnumfac
        '
        Me.txtnumfac.Enabled = False
        Me.txtnumfac.Location = New System.Drawing.Point(143, 101)
        Me.txtnumfac.MaxLength = 20
        Me.txtnumfac.Name = "txtnumfac"
        Me.txtnumfac.Size = New System.Drawing.Size(129, 20)
        Me.txtnumfac.TabIndex = 207
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(12, 104)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(125, 17)
        Me.Label13.TabIndex = 210
        Me.Label13.Text = "Factura #"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(9, 81)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 14)
        Me.Label1.TabIndex = 94
        Me.Label1.Text = "Fecha Aplicación"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtaplica
        '
        Me.txtaplica.Enabled = False
        Me.txtaplica.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtaplica.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtaplica.Location = New System.Drawing.Point(143, 75)
        Me.txtaplica.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.txtaplica.Name = "txtaplica"
        Me.txtaplica.Size = New System.Drawing.Size(129, 20)
        Me.txtaplica.TabIndex = 93
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(15, 55)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(122, 14)
        Me.Label11.TabIndex = 92
        Me.Label11.Text = "Fecha Emisión"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtemite
        '
        Me.txtemite.Enabled = False
        Me.txtemite.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.txtemite.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtemite.Location = New System.Drawing.Point(143, 49)
        Me.txtemite.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.txtemite.Name = "txtemite"
        Me.txtemite.Size = New System.Drawing.Size(129, 20)
        Me.txtemite.TabIndex = 91
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(16, 243)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(328, 35)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Aplicar Corrección"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(16, 284)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(328, 35)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Cerrar"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Corregir
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 331)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Corregir"
        Me.Text = "Corregir Datos en Libros"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtaplica As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtemite As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtna As System.Windows.Forms.TextBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents txtcontrol As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtnumfac As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblpedido As System.Windows.Forms.Label
End Class
