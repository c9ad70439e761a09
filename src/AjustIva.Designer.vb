<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AjustIva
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AjustIva))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblmonth = New System.Windows.Forms.Label()
        Me.l4 = New System.Windows.Forms.Label()
        Me.txtiva4 = New System.Windows.Forms.TextBox()
        Me.l3 = New System.Windows.Forms.Label()
        Me.txtiva3 = New System.Windows.Forms.TextBox()
        Me.l2 = New System.Windows.Forms.Label()
        Me.txtiva2 = New System.Windows.Forms.TextBox()
        Me.l1 = New System.Windows.Forms.Label()
        Me.txtiva1 = New System.Windows.Forms.TextBox()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.lblcmd = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(215, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Las tasas de IVA no corresponden"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblmonth)
        Me.GroupBox1.Controls.Add(Me.l4)
        Me.GroupBox1.Controls.Add(Me.txtiva4)
        Me.GroupBox1.Controls.Add(Me.l3)
        Me.GroupBox1.Controls.Add(Me.txtiva3)
        Me.GroupBox1.Controls.Add(Me.l2)
        Me.GroupBox1.Controls.Add(Me.txtiva2)
        Me.GroupBox1.Controls.Add(Me.l1)
        Me.GroupBox1.Controls.Add(Me.txtiva1)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 36)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(290, 75)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Ajuste de Tasas de Impuesto"
        '
        'lblmonth
        '
        Me.lblmonth.AutoSize = True
        Me.lblmonth.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmonth.Location = New System.Drawing.Point(258, 10)
        Me.lblmonth.Name = "lblmonth"
        Me.lblmonth.Size = New System.Drawing.Size(26, 15)
        Me.lblmonth.TabIndex = 296
        Me.lblmonth.Text = "tAX"
        Me.lblmonth.Visible = False
        '
        'l4
        '
        Me.l4.AutoSize = True
        Me.l4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l4.ForeColor = System.Drawing.Color.Gray
        Me.l4.Location = New System.Drawing.Point(216, 25)
        Me.l4.Name = "l4"
        Me.l4.Size = New System.Drawing.Size(26, 15)
        Me.l4.TabIndex = 301
        Me.l4.Text = "tAX"
        '
        'txtiva4
        '
        Me.txtiva4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtiva4.Location = New System.Drawing.Point(219, 44)
        Me.txtiva4.MaxLength = 8
        Me.txtiva4.Name = "txtiva4"
        Me.txtiva4.Size = New System.Drawing.Size(65, 25)
        Me.txtiva4.TabIndex = 4
        '
        'l3
        '
        Me.l3.AutoSize = True
        Me.l3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l3.Location = New System.Drawing.Point(145, 26)
        Me.l3.Name = "l3"
        Me.l3.Size = New System.Drawing.Size(26, 15)
        Me.l3.TabIndex = 299
        Me.l3.Text = "tAX"
        '
        'txtiva3
        '
        Me.txtiva3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtiva3.Location = New System.Drawing.Point(148, 44)
        Me.txtiva3.MaxLength = 8
        Me.txtiva3.Name = "txtiva3"
        Me.txtiva3.Size = New System.Drawing.Size(65, 25)
        Me.txtiva3.TabIndex = 3
        '
        'l2
        '
        Me.l2.AutoSize = True
        Me.l2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l2.Location = New System.Drawing.Point(74, 26)
        Me.l2.Name = "l2"
        Me.l2.Size = New System.Drawing.Size(26, 15)
        Me.l2.TabIndex = 297
        Me.l2.Text = "tAX"
        '
        'txtiva2
        '
        Me.txtiva2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtiva2.Location = New System.Drawing.Point(77, 44)
        Me.txtiva2.MaxLength = 8
        Me.txtiva2.Name = "txtiva2"
        Me.txtiva2.Size = New System.Drawing.Size(65, 25)
        Me.txtiva2.TabIndex = 2
        '
        'l1
        '
        Me.l1.AutoSize = True
        Me.l1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.l1.Location = New System.Drawing.Point(3, 25)
        Me.l1.Name = "l1"
        Me.l1.Size = New System.Drawing.Size(26, 15)
        Me.l1.TabIndex = 295
        Me.l1.Text = "tAX"
        '
        'txtiva1
        '
        Me.txtiva1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtiva1.Location = New System.Drawing.Point(6, 44)
        Me.txtiva1.MaxLength = 8
        Me.txtiva1.Name = "txtiva1"
        Me.txtiva1.Size = New System.Drawing.Size(65, 25)
        Me.txtiva1.TabIndex = 1
        '
        'BtnOK
        '
        Me.BtnOK.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnOK.Image = Global.JalvaFen.My.Resources.Resources.accept
        Me.BtnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BtnOK.Location = New System.Drawing.Point(12, 117)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(290, 45)
        Me.BtnOK.TabIndex = 5
        Me.BtnOK.Text = "Aplicar Ajuste"
        Me.BtnOK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'lblcmd
        '
        Me.lblcmd.AutoSize = True
        Me.lblcmd.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblcmd.Location = New System.Drawing.Point(271, 11)
        Me.lblcmd.Name = "lblcmd"
        Me.lblcmd.Size = New System.Drawing.Size(27, 13)
        Me.lblcmd.TabIndex = 7
        Me.lblcmd.Text = "aqui"
        Me.lblcmd.Visible = False
        '
        'AjustIva
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(307, 167)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblcmd)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "AjustIva"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "iMP"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents l4 As System.Windows.Forms.Label
    Friend WithEvents txtiva4 As System.Windows.Forms.TextBox
    Friend WithEvents l3 As System.Windows.Forms.Label
    Friend WithEvents txtiva3 As System.Windows.Forms.TextBox
    Friend WithEvents l2 As System.Windows.Forms.Label
    Friend WithEvents txtiva2 As System.Windows.Forms.TextBox
    Friend WithEvents l1 As System.Windows.Forms.Label
    Friend WithEvents txtiva1 As System.Windows.Forms.TextBox
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents lblmonth As System.Windows.Forms.Label
    Friend WithEvents lblcmd As System.Windows.Forms.Label
End Class
