<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConfRut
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtname = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbtipo = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtserver = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtdbase = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtpass = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtpath1 = New System.Windows.Forms.TextBox()
        Me.btnpath1 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtpath2 = New System.Windows.Forms.TextBox()
        Me.btnpath2 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtpath3 = New System.Windows.Forms.TextBox()
        Me.btnpath3 = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtpath4 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtpath5 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtpath6 = New System.Windows.Forms.TextBox()
        Me.btnpath6 = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txttask = New System.Windows.Forms.TextBox()
        Me.chkpref = New System.Windows.Forms.CheckBox()
        Me.btnsave = New System.Windows.Forms.Button()
        Me.btnexit = New System.Windows.Forms.Button()
        Me.fb1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nombre de la Empresa"
        '
        'txtname
        '
        Me.txtname.Location = New System.Drawing.Point(180, 15)
        Me.txtname.Name = "txtname"
        Me.txtname.Size = New System.Drawing.Size(320, 20)
        Me.txtname.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(160, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Tipo de Conexión"
        '
        'cmbtipo
        '
        Me.cmbtipo.Location = New System.Drawing.Point(180, 45)
        Me.cmbtipo.Name = "cmbtipo"
        Me.cmbtipo.Size = New System.Drawing.Size(320, 20)
        Me.cmbtipo.TabIndex = 3
        Me.cmbtipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtipo.FormattingEnabled = True
        Me.cmbtipo.Items.AddRange(New Object() {"0 - Local", "1 - Red", "2 - Remota"})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(160, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Servidor MySql"
        '
        'txtserver
        '
        Me.txtserver.Location = New System.Drawing.Point(180, 75)
        Me.txtserver.Name = "txtserver"
        Me.txtserver.Size = New System.Drawing.Size(320, 20)
        Me.txtserver.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 108)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(160, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Base de Datos"
        '
        'txtdbase
        '
        Me.txtdbase.Location = New System.Drawing.Point(180, 105)
        Me.txtdbase.Name = "txtdbase"
        Me.txtdbase.Size = New System.Drawing.Size(320, 20)
        Me.txtdbase.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 138)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(160, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Clave del Servidor (root)"
        '
        'txtpass
        '
        Me.txtpass.Location = New System.Drawing.Point(180, 135)
        Me.txtpass.Name = "txtpass"
        Me.txtpass.Size = New System.Drawing.Size(320, 20)
        Me.txtpass.TabIndex = 9
        Me.txtpass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 168)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(160, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Ruta Principal de Datos"
        '
        'txtpath1
        '
        Me.txtpath1.Location = New System.Drawing.Point(180, 165)
        Me.txtpath1.Name = "txtpath1"
        Me.txtpath1.Size = New System.Drawing.Size(290, 20)
        Me.txtpath1.TabIndex = 11
        '
        'btnpath1
        '
        Me.btnpath1.Location = New System.Drawing.Point(472, 164)
        Me.btnpath1.Name = "btnpath1"
        Me.btnpath1.Size = New System.Drawing.Size(28, 22)
        Me.btnpath1.TabIndex = 12
        Me.btnpath1.Text = "..."
        Me.btnpath1.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 198)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(160, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Ruta de Respaldos"
        '
        'txtpath2
        '
        Me.txtpath2.Location = New System.Drawing.Point(180, 195)
        Me.txtpath2.Name = "txtpath2"
        Me.txtpath2.Size = New System.Drawing.Size(290, 20)
        Me.txtpath2.TabIndex = 14
        '
        'btnpath2
        '
        Me.btnpath2.Location = New System.Drawing.Point(472, 194)
        Me.btnpath2.Name = "btnpath2"
        Me.btnpath2.Size = New System.Drawing.Size(28, 22)
        Me.btnpath2.TabIndex = 15
        Me.btnpath2.Text = "..."
        Me.btnpath2.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 228)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(160, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Ruta de MySql Server (bin)"
        '
        'txtpath3
        '
        Me.txtpath3.Location = New System.Drawing.Point(180, 225)
        Me.txtpath3.Name = "txtpath3"
        Me.txtpath3.Size = New System.Drawing.Size(290, 20)
        Me.txtpath3.TabIndex = 17
        '
        'btnpath3
        '
        Me.btnpath3.Location = New System.Drawing.Point(472, 224)
        Me.btnpath3.Name = "btnpath3"
        Me.btnpath3.Size = New System.Drawing.Size(28, 22)
        Me.btnpath3.TabIndex = 18
        Me.btnpath3.Text = "..."
        Me.btnpath3.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 258)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(160, 13)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Número de Base de Datos"
        '
        'txtpath4
        '
        Me.txtpath4.Location = New System.Drawing.Point(180, 255)
        Me.txtpath4.Name = "txtpath4"
        Me.txtpath4.Size = New System.Drawing.Size(320, 20)
        Me.txtpath4.TabIndex = 20
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 288)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(160, 13)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "Número de Carpeta (mBase)"
        '
        'txtpath5
        '
        Me.txtpath5.Location = New System.Drawing.Point(180, 285)
        Me.txtpath5.Name = "txtpath5"
        Me.txtpath5.Size = New System.Drawing.Size(320, 20)
        Me.txtpath5.TabIndex = 22
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 318)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(160, 13)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Ruta de Respaldo Remoto"
        '
        'txtpath6
        '
        Me.txtpath6.Location = New System.Drawing.Point(180, 315)
        Me.txtpath6.Name = "txtpath6"
        Me.txtpath6.Size = New System.Drawing.Size(290, 20)
        Me.txtpath6.TabIndex = 24
        '
        'btnpath6
        '
        Me.btnpath6.Location = New System.Drawing.Point(472, 314)
        Me.btnpath6.Name = "btnpath6"
        Me.btnpath6.Size = New System.Drawing.Size(28, 22)
        Me.btnpath6.TabIndex = 25
        Me.btnpath6.Text = "..."
        Me.btnpath6.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 348)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(160, 13)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "Tareas Simultáneas (3-19)"
        '
        'txttask
        '
        Me.txttask.Location = New System.Drawing.Point(180, 345)
        Me.txttask.Name = "txttask"
        Me.txttask.Size = New System.Drawing.Size(320, 20)
        Me.txttask.TabIndex = 27
        '
        'chkpref
        '
        Me.chkpref.AutoSize = True
        Me.chkpref.Location = New System.Drawing.Point(180, 375)
        Me.chkpref.Name = "chkpref"
        Me.chkpref.Size = New System.Drawing.Size(200, 17)
        Me.chkpref.TabIndex = 28
        Me.chkpref.Text = "Empresa Predeterminada"
        Me.chkpref.UseVisualStyleBackColor = True
        '
        'btnsave
        '
        Me.btnsave.Location = New System.Drawing.Point(300, 410)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(95, 28)
        Me.btnsave.TabIndex = 29
        Me.btnsave.Text = "Guardar"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'btnexit
        '
        Me.btnexit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnexit.Location = New System.Drawing.Point(405, 410)
        Me.btnexit.Name = "btnexit"
        Me.btnexit.Size = New System.Drawing.Size(95, 28)
        Me.btnexit.TabIndex = 30
        Me.btnexit.Text = "Cancelar"
        Me.btnexit.UseVisualStyleBackColor = True
        '
        'fb1
        '
        Me.fb1.Description = "Seleccione la carpeta"
        '
        'ConfRut
        '
        Me.AcceptButton = Me.btnsave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnexit
        Me.ClientSize = New System.Drawing.Size(515, 455)
        Me.Controls.Add(Me.btnexit)
        Me.Controls.Add(Me.btnsave)
        Me.Controls.Add(Me.chkpref)
        Me.Controls.Add(Me.txttask)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.btnpath6)
        Me.Controls.Add(Me.txtpath6)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtpath5)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtpath4)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.btnpath3)
        Me.Controls.Add(Me.txtpath3)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btnpath2)
        Me.Controls.Add(Me.txtpath2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btnpath1)
        Me.Controls.Add(Me.txtpath1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtpass)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtdbase)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtserver)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbtipo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtname)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ConfRut"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Datos del Servidor"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtname As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbtipo As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtserver As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtdbase As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtpass As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtpath1 As System.Windows.Forms.TextBox
    Friend WithEvents btnpath1 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtpath2 As System.Windows.Forms.TextBox
    Friend WithEvents btnpath2 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtpath3 As System.Windows.Forms.TextBox
    Friend WithEvents btnpath3 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtpath4 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtpath5 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtpath6 As System.Windows.Forms.TextBox
    Friend WithEvents btnpath6 As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txttask As System.Windows.Forms.TextBox
    Friend WithEvents chkpref As System.Windows.Forms.CheckBox
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btnexit As System.Windows.Forms.Button
    Friend WithEvents fb1 As System.Windows.Forms.FolderBrowserDialog
End Class
