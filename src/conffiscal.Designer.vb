<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class conffiscal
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tx8 = New System.Windows.Forms.TextBox()
        Me.tx7 = New System.Windows.Forms.TextBox()
        Me.tx6 = New System.Windows.Forms.TextBox()
        Me.tx5 = New System.Windows.Forms.TextBox()
        Me.tx4 = New System.Windows.Forms.TextBox()
        Me.tx3 = New System.Windows.Forms.TextBox()
        Me.tx2 = New System.Windows.Forms.TextBox()
        Me.btnaplica = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tx1 = New System.Windows.Forms.TextBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.cmdcancel = New System.Windows.Forms.Button()
        Me.cmdsalvar = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParametrosAvanzadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstablecerFechaYHoraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CambiarTasaDeImpuestoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstablecerParametrosEncabezadosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImprimirProgramaciónToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegresarAVentasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(133, 21)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Impresora Fiscal"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(16, 24)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(123, 21)
        Me.CheckBox1.TabIndex = 34
        Me.CheckBox1.Text = "Imprimir Código"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.Location = New System.Drawing.Point(16, 47)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(129, 21)
        Me.CheckBox2.TabIndex = 35
        Me.CheckBox2.Text = "Imprimir Garantía"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox3.Location = New System.Drawing.Point(16, 70)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(207, 21)
        Me.CheckBox3.TabIndex = 36
        Me.CheckBox3.Text = "Imprimir Descripción Ampliada"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CheckBox4)
        Me.GroupBox1.Controls.Add(Me.CheckBox5)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.CheckBox2)
        Me.GroupBox1.Controls.Add(Me.CheckBox3)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 48)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(339, 137)
        Me.GroupBox1.TabIndex = 38
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Opciones"
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Enabled = False
        Me.CheckBox4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox4.Location = New System.Drawing.Point(16, 116)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(182, 21)
        Me.CheckBox4.TabIndex = 83
        Me.CheckBox4.Text = "Tamaño de Hoja 1/2 Carta"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.tx8)
        Me.Panel1.Controls.Add(Me.tx7)
        Me.Panel1.Controls.Add(Me.tx6)
        Me.Panel1.Controls.Add(Me.tx5)
        Me.Panel1.Controls.Add(Me.tx4)
        Me.Panel1.Controls.Add(Me.tx3)
        Me.Panel1.Controls.Add(Me.tx2)
        Me.Panel1.Controls.Add(Me.btnaplica)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.tx1)
        Me.Panel1.Location = New System.Drawing.Point(241, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(360, 293)
        Me.Panel1.TabIndex = 82
        Me.Panel1.Visible = False
        '
        'tx8
        '
        Me.tx8.Location = New System.Drawing.Point(18, 208)
        Me.tx8.MaxLength = 40
        Me.tx8.Name = "tx8"
        Me.tx8.Size = New System.Drawing.Size(327, 20)
        Me.tx8.TabIndex = 91
        '
        'tx7
        '
        Me.tx7.Location = New System.Drawing.Point(18, 182)
        Me.tx7.MaxLength = 40
        Me.tx7.Name = "tx7"
        Me.tx7.Size = New System.Drawing.Size(327, 20)
        Me.tx7.TabIndex = 90
        '
        'tx6
        '
        Me.tx6.Location = New System.Drawing.Point(18, 156)
        Me.tx6.MaxLength = 40
        Me.tx6.Name = "tx6"
        Me.tx6.Size = New System.Drawing.Size(327, 20)
        Me.tx6.TabIndex = 89
        '
        'tx5
        '
        Me.tx5.Location = New System.Drawing.Point(18, 130)
        Me.tx5.MaxLength = 40
        Me.tx5.Name = "tx5"
        Me.tx5.Size = New System.Drawing.Size(327, 20)
        Me.tx5.TabIndex = 87
        '
        'tx4
        '
        Me.tx4.Location = New System.Drawing.Point(18, 104)
        Me.tx4.MaxLength = 40
        Me.tx4.Name = "tx4"
        Me.tx4.Size = New System.Drawing.Size(327, 20)
        Me.tx4.TabIndex = 85
        '
        'tx3
        '
        Me.tx3.Location = New System.Drawing.Point(18, 78)
        Me.tx3.MaxLength = 40
        Me.tx3.Name = "tx3"
        Me.tx3.Size = New System.Drawing.Size(327, 20)
        Me.tx3.TabIndex = 83
        '
        'tx2
        '
        Me.tx2.Location = New System.Drawing.Point(18, 52)
        Me.tx2.MaxLength = 40
        Me.tx2.Name = "tx2"
        Me.tx2.Size = New System.Drawing.Size(327, 20)
        Me.tx2.TabIndex = 81
        '
        'btnaplica
        '
        Me.btnaplica.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaplica.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.btnaplica.Image = My.Resources.Resources.disk
        Me.btnaplica.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnaplica.Location = New System.Drawing.Point(87, 256)
        Me.btnaplica.Name = "btnaplica"
        Me.btnaplica.Size = New System.Drawing.Size(184, 37)
        Me.btnaplica.TabIndex = 80
        Me.btnaplica.Text = "A&lmacenar Cambios"
        Me.btnaplica.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnaplica.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Linea 1 ~ 8"
        '
        'tx1
        '
        Me.tx1.Location = New System.Drawing.Point(18, 26)
        Me.tx1.MaxLength = 40
        Me.tx1.Name = "tx1"
        Me.tx1.Size = New System.Drawing.Size(327, 20)
        Me.tx1.TabIndex = 0
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox5.Location = New System.Drawing.Point(16, 93)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(182, 21)
        Me.CheckBox5.TabIndex = 38
        Me.CheckBox5.Text = "Códigos de Barra Impreso"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(12, 191)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(339, 129)
        Me.TextBox1.TabIndex = 40
        '
        'cmdcancel
        '
        Me.cmdcancel.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdcancel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdcancel.Image = My.Resources.Resources.door_out
        Me.cmdcancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdcancel.Location = New System.Drawing.Point(202, 326)
        Me.cmdcancel.Name = "cmdcancel"
        Me.cmdcancel.Size = New System.Drawing.Size(149, 37)
        Me.cmdcancel.TabIndex = 80
        Me.cmdcancel.Text = "&Salir (F8)"
        Me.cmdcancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdcancel.UseVisualStyleBackColor = True
        '
        'cmdsalvar
        '
        Me.cmdsalvar.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsalvar.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdsalvar.Image = My.Resources.Resources.disk
        Me.cmdsalvar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdsalvar.Location = New System.Drawing.Point(12, 326)
        Me.cmdsalvar.Name = "cmdsalvar"
        Me.cmdsalvar.Size = New System.Drawing.Size(184, 37)
        Me.cmdsalvar.TabIndex = 79
        Me.cmdsalvar.Text = "A&lmacenar Cambios"
        Me.cmdsalvar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdsalvar.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(360, 24)
        Me.MenuStrip1.TabIndex = 81
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ParametrosAvanzadosToolStripMenuItem, Me.RegresarAVentasToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'ParametrosAvanzadosToolStripMenuItem
        '
        Me.ParametrosAvanzadosToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EstablecerFechaYHoraToolStripMenuItem, Me.CambiarTasaDeImpuestoToolStripMenuItem, Me.EstablecerParametrosEncabezadosToolStripMenuItem, Me.ToolStripMenuItem1, Me.ImprimirProgramaciónToolStripMenuItem})
        Me.ParametrosAvanzadosToolStripMenuItem.Name = "ParametrosAvanzadosToolStripMenuItem"
        Me.ParametrosAvanzadosToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.ParametrosAvanzadosToolStripMenuItem.Text = "Parametros Avanzados"
        '
        'EstablecerFechaYHoraToolStripMenuItem
        '
        Me.EstablecerFechaYHoraToolStripMenuItem.Name = "EstablecerFechaYHoraToolStripMenuItem"
        Me.EstablecerFechaYHoraToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.EstablecerFechaYHoraToolStripMenuItem.Text = "Establecer Fecha y Hora"
        '
        'CambiarTasaDeImpuestoToolStripMenuItem
        '
        Me.CambiarTasaDeImpuestoToolStripMenuItem.Name = "CambiarTasaDeImpuestoToolStripMenuItem"
        Me.CambiarTasaDeImpuestoToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.CambiarTasaDeImpuestoToolStripMenuItem.Text = "Cambiar Tasa de Impuesto"
        '
        'EstablecerParametrosEncabezadosToolStripMenuItem
        '
        Me.EstablecerParametrosEncabezadosToolStripMenuItem.Name = "EstablecerParametrosEncabezadosToolStripMenuItem"
        Me.EstablecerParametrosEncabezadosToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.EstablecerParametrosEncabezadosToolStripMenuItem.Text = "Establecer Parametros Encabezados"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(264, 22)
        Me.ToolStripMenuItem1.Text = "Establecer Parametros Pie de Página"
        '
        'ImprimirProgramaciónToolStripMenuItem
        '
        Me.ImprimirProgramaciónToolStripMenuItem.Name = "ImprimirProgramaciónToolStripMenuItem"
        Me.ImprimirProgramaciónToolStripMenuItem.Size = New System.Drawing.Size(264, 22)
        Me.ImprimirProgramaciónToolStripMenuItem.Text = "Imprimir Programación"
        '
        'RegresarAVentasToolStripMenuItem
        '
        Me.RegresarAVentasToolStripMenuItem.Name = "RegresarAVentasToolStripMenuItem"
        Me.RegresarAVentasToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.RegresarAVentasToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.RegresarAVentasToolStripMenuItem.Text = "Salir"
        '
        'conffiscal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(360, 366)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.cmdcancel)
        Me.Controls.Add(Me.cmdsalvar)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "conffiscal"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuración Adicional de Impresora Fiscal"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents cmdcancel As System.Windows.Forms.Button
    Friend WithEvents cmdsalvar As System.Windows.Forms.Button
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RegresarAVentasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ParametrosAvanzadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EstablecerFechaYHoraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CambiarTasaDeImpuestoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EstablecerParametrosEncabezadosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnaplica As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tx1 As System.Windows.Forms.TextBox
    Friend WithEvents tx8 As System.Windows.Forms.TextBox
    Friend WithEvents tx7 As System.Windows.Forms.TextBox
    Friend WithEvents tx6 As System.Windows.Forms.TextBox
    Friend WithEvents tx5 As System.Windows.Forms.TextBox
    Friend WithEvents tx4 As System.Windows.Forms.TextBox
    Friend WithEvents tx3 As System.Windows.Forms.TextBox
    Friend WithEvents tx2 As System.Windows.Forms.TextBox
    Friend WithEvents ImprimirProgramaciónToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
End Class
