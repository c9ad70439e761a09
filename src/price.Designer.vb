<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class price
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(price))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NuevoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdsalvar = New System.Windows.Forms.Button()
        Me.pb1 = New System.Windows.Forms.ProgressBar()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.txtporcentchange = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.lblcriterio = New System.Windows.Forms.Label()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.txtcriterio = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblafect = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.PanelPrecio = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtpreciochange = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblfinder = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PanelPorcent = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.paneldivisa = New System.Windows.Forms.Panel()
        Me.txtval2 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtval1 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.grpsucursales = New System.Windows.Forms.GroupBox()
        Me.chksucursalhere = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkdecimales = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.rbset = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.rbmenos = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rbpor = New System.Windows.Forms.RadioButton()
        Me.rbmas = New System.Windows.Forms.RadioButton()
        Me.lblpciva = New System.Windows.Forms.Label()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblloinforma = New System.Windows.Forms.Label()
        Me.tpl1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.PanelPrecio.SuspendLayout()
        Me.PanelPorcent.SuspendLayout()
        Me.paneldivisa.SuspendLayout()
        Me.grpsucursales.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(7, 3, 0, 3)
        Me.MenuStrip1.Size = New System.Drawing.Size(656, 25)
        Me.MenuStrip1.TabIndex = 105
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoToolStripMenuItem, Me.SalirToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(60, 19)
        Me.ToolStripMenuItem1.Text = "Archivo"
        '
        'NuevoToolStripMenuItem
        '
        Me.NuevoToolStripMenuItem.Name = "NuevoToolStripMenuItem"
        Me.NuevoToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.NuevoToolStripMenuItem.Text = "&Nuevo"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'cmdsalvar
        '
        Me.cmdsalvar.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsalvar.ForeColor = System.Drawing.Color.Black
        Me.cmdsalvar.Image = My.Resources.Resources.accept
        Me.cmdsalvar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdsalvar.Location = New System.Drawing.Point(435, 166)
        Me.cmdsalvar.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.cmdsalvar.Name = "cmdsalvar"
        Me.cmdsalvar.Size = New System.Drawing.Size(210, 39)
        Me.cmdsalvar.TabIndex = 104
        Me.cmdsalvar.Text = "&Iniciar Cambios"
        Me.cmdsalvar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdsalvar.UseVisualStyleBackColor = True
        '
        'pb1
        '
        Me.pb1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pb1.Location = New System.Drawing.Point(0, 208)
        Me.pb1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(655, 17)
        Me.pb1.TabIndex = 108
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Maroon
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Yellow
        Me.Label6.Location = New System.Drawing.Point(434, 7)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(211, 23)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Todos"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(9, 25)
        Me.ComboBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(193, 25)
        Me.ComboBox1.TabIndex = 0
        '
        'txtporcentchange
        '
        Me.txtporcentchange.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtporcentchange.Location = New System.Drawing.Point(114, 35)
        Me.txtporcentchange.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtporcentchange.MaxLength = 12
        Me.txtporcentchange.Name = "txtporcentchange"
        Me.txtporcentchange.Size = New System.Drawing.Size(74, 25)
        Me.txtporcentchange.TabIndex = 3
        Me.txtporcentchange.Text = "0"
        Me.txtporcentchange.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(20, 38)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 17)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Porcentaje % "
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(14, 109)
        Me.RadioButton5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(174, 21)
        Me.RadioButton5.TabIndex = 17
        Me.RadioButton5.Text = "Que contenga la Palabra "
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'lblcriterio
        '
        Me.lblcriterio.AutoSize = True
        Me.lblcriterio.Location = New System.Drawing.Point(388, 27)
        Me.lblcriterio.Name = "lblcriterio"
        Me.lblcriterio.Size = New System.Drawing.Size(15, 17)
        Me.lblcriterio.TabIndex = 14
        Me.lblcriterio.Text = "0"
        Me.lblcriterio.Visible = False
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(14, 67)
        Me.RadioButton4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(85, 21)
        Me.RadioButton4.TabIndex = 13
        Me.RadioButton4.Text = "Por Extras"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(14, 46)
        Me.RadioButton3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(152, 21)
        Me.RadioButton3.TabIndex = 12
        Me.RadioButton3.Text = "Por Tipo de Producto"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(14, 25)
        Me.RadioButton2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(134, 21)
        Me.RadioButton2.TabIndex = 11
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Por Departamento"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(14, 4)
        Me.RadioButton1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(148, 21)
        Me.RadioButton1.TabIndex = 10
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Todos los productos"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(162, 25)
        Me.Button3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(35, 25)
        Me.Button3.TabIndex = 6
        Me.Button3.Text = "..."
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.DarkGray
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(418, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(237, 21)
        Me.Label7.TabIndex = 116
        Me.Label7.Text = "Ejemplo de Aplicación"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.SteelBlue
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(2, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(410, 21)
        Me.Label8.TabIndex = 117
        Me.Label8.Text = "1. Criterio de Productos Afectados"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.RadioButton6)
        Me.Panel2.Controls.Add(Me.GroupBox6)
        Me.Panel2.Controls.Add(Me.RadioButton1)
        Me.Panel2.Controls.Add(Me.RadioButton5)
        Me.Panel2.Controls.Add(Me.RadioButton4)
        Me.Panel2.Controls.Add(Me.RadioButton3)
        Me.Panel2.Controls.Add(Me.RadioButton2)
        Me.Panel2.Location = New System.Drawing.Point(0, 49)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(412, 134)
        Me.Panel2.TabIndex = 118
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(14, 88)
        Me.RadioButton6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(119, 21)
        Me.RadioButton6.TabIndex = 20
        Me.RadioButton6.Text = "Por Distribuidor"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtcriterio)
        Me.GroupBox6.Controls.Add(Me.Label10)
        Me.GroupBox6.Controls.Add(Me.lblafect)
        Me.GroupBox6.Controls.Add(Me.Button3)
        Me.GroupBox6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(198, 12)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(205, 101)
        Me.GroupBox6.TabIndex = 19
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Seleccionar"
        '
        'txtcriterio
        '
        Me.txtcriterio.FormattingEnabled = True
        Me.txtcriterio.Location = New System.Drawing.Point(9, 26)
        Me.txtcriterio.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtcriterio.Name = "txtcriterio"
        Me.txtcriterio.Size = New System.Drawing.Size(147, 25)
        Me.txtcriterio.TabIndex = 225
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Gray
        Me.Label10.Location = New System.Drawing.Point(6, 54)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(92, 17)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "Afectar solo a:"
        '
        'lblafect
        '
        Me.lblafect.AutoSize = True
        Me.lblafect.BackColor = System.Drawing.Color.Transparent
        Me.lblafect.ForeColor = System.Drawing.Color.Blue
        Me.lblafect.Location = New System.Drawing.Point(6, 71)
        Me.lblafect.Name = "lblafect"
        Me.lblafect.Size = New System.Drawing.Size(14, 17)
        Me.lblafect.TabIndex = 223
        Me.lblafect.Text = "?"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.SteelBlue
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(2, 186)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(410, 21)
        Me.Label9.TabIndex = 119
        Me.Label9.Text = "2. Precios a Cambiar"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.PanelPrecio)
        Me.Panel3.Controls.Add(Me.lblfinder)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.cmdsalvar)
        Me.Panel3.Controls.Add(Me.PanelPorcent)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.paneldivisa)
        Me.Panel3.Controls.Add(Me.pb1)
        Me.Panel3.Controls.Add(Me.grpsucursales)
        Me.Panel3.Controls.Add(Me.GroupBox4)
        Me.Panel3.Controls.Add(Me.GroupBox2)
        Me.Panel3.Controls.Add(Me.GroupBox1)
        Me.Panel3.Location = New System.Drawing.Point(0, 210)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(655, 225)
        Me.Panel3.TabIndex = 128
        '
        'PanelPrecio
        '
        Me.PanelPrecio.Controls.Add(Me.Label17)
        Me.PanelPrecio.Controls.Add(Me.txtpreciochange)
        Me.PanelPrecio.Controls.Add(Me.Label19)
        Me.PanelPrecio.Enabled = False
        Me.PanelPrecio.Location = New System.Drawing.Point(651, 107)
        Me.PanelPrecio.Name = "PanelPrecio"
        Me.PanelPrecio.Size = New System.Drawing.Size(210, 101)
        Me.PanelPrecio.TabIndex = 234
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Gray
        Me.Label17.Location = New System.Drawing.Point(14, 4)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(106, 17)
        Me.Label17.TabIndex = 228
        Me.Label17.Text = "Defina el Precio"
        '
        'txtpreciochange
        '
        Me.txtpreciochange.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtpreciochange.Location = New System.Drawing.Point(85, 35)
        Me.txtpreciochange.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtpreciochange.MaxLength = 13
        Me.txtpreciochange.Name = "txtpreciochange"
        Me.txtpreciochange.Size = New System.Drawing.Size(103, 25)
        Me.txtpreciochange.TabIndex = 3
        Me.txtpreciochange.Text = "00,00"
        Me.txtpreciochange.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(20, 38)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(70, 17)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "Precio fijo "
        '
        'lblfinder
        '
        Me.lblfinder.BackColor = System.Drawing.Color.Transparent
        Me.lblfinder.ForeColor = System.Drawing.Color.Blue
        Me.lblfinder.Location = New System.Drawing.Point(563, 34)
        Me.lblfinder.Name = "lblfinder"
        Me.lblfinder.Size = New System.Drawing.Size(82, 17)
        Me.lblfinder.TabIndex = 222
        Me.lblfinder.Text = "11111"
        Me.lblfinder.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(435, 34)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(122, 17)
        Me.Label11.TabIndex = 223
        Me.Label11.Text = "Productos Listados:"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Silver
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(3, 179)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(211, 26)
        Me.Label4.TabIndex = 222
        Me.Label4.Text = "Cambiar %"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelPorcent
        '
        Me.PanelPorcent.Controls.Add(Me.Label18)
        Me.PanelPorcent.Controls.Add(Me.txtporcentchange)
        Me.PanelPorcent.Controls.Add(Me.Label5)
        Me.PanelPorcent.Enabled = False
        Me.PanelPorcent.Location = New System.Drawing.Point(435, 61)
        Me.PanelPorcent.Name = "PanelPorcent"
        Me.PanelPorcent.Size = New System.Drawing.Size(210, 101)
        Me.PanelPorcent.TabIndex = 233
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Gray
        Me.Label18.Location = New System.Drawing.Point(14, 4)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(177, 17)
        Me.Label18.TabIndex = 228
        Me.Label18.Text = "Especifique el Porcentaje %"
        '
        'paneldivisa
        '
        Me.paneldivisa.Controls.Add(Me.txtval2)
        Me.paneldivisa.Controls.Add(Me.Label14)
        Me.paneldivisa.Controls.Add(Me.Label15)
        Me.paneldivisa.Controls.Add(Me.txtval1)
        Me.paneldivisa.Controls.Add(Me.Label13)
        Me.paneldivisa.Controls.Add(Me.Label12)
        Me.paneldivisa.Enabled = False
        Me.paneldivisa.Location = New System.Drawing.Point(651, 3)
        Me.paneldivisa.Name = "paneldivisa"
        Me.paneldivisa.Size = New System.Drawing.Size(199, 101)
        Me.paneldivisa.TabIndex = 222
        '
        'txtval2
        '
        Me.txtval2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtval2.Location = New System.Drawing.Point(109, 73)
        Me.txtval2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtval2.MaxLength = 5
        Me.txtval2.Name = "txtval2"
        Me.txtval2.Size = New System.Drawing.Size(74, 25)
        Me.txtval2.TabIndex = 232
        Me.txtval2.Text = "0"
        Me.txtval2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(15, 76)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(57, 17)
        Me.Label14.TabIndex = 231
        Me.Label14.Text = "Valor bs"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Gray
        Me.Label15.Location = New System.Drawing.Point(15, 52)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(159, 17)
        Me.Label15.TabIndex = 230
        Me.Label15.Text = "Valor Actual de la Divisa"
        '
        'txtval1
        '
        Me.txtval1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtval1.Location = New System.Drawing.Point(109, 23)
        Me.txtval1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtval1.MaxLength = 5
        Me.txtval1.Name = "txtval1"
        Me.txtval1.Size = New System.Drawing.Size(74, 25)
        Me.txtval1.TabIndex = 229
        Me.txtval1.Text = "0"
        Me.txtval1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(15, 26)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(57, 17)
        Me.Label13.TabIndex = 228
        Me.Label13.Text = "Valor bs"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Gray
        Me.Label12.Location = New System.Drawing.Point(14, 4)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(169, 17)
        Me.Label12.TabIndex = 227
        Me.Label12.Text = "Valor anterior de la Divisa"
        '
        'grpsucursales
        '
        Me.grpsucursales.Controls.Add(Me.chksucursalhere)
        Me.grpsucursales.Enabled = False
        Me.grpsucursales.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpsucursales.Location = New System.Drawing.Point(3, 107)
        Me.grpsucursales.Name = "grpsucursales"
        Me.grpsucursales.Size = New System.Drawing.Size(211, 60)
        Me.grpsucursales.TabIndex = 227
        Me.grpsucursales.TabStop = False
        Me.grpsucursales.Text = "Sucursales"
        '
        'chksucursalhere
        '
        Me.chksucursalhere.AutoSize = True
        Me.chksucursalhere.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksucursalhere.ForeColor = System.Drawing.Color.Gray
        Me.chksucursalhere.Location = New System.Drawing.Point(6, 18)
        Me.chksucursalhere.Name = "chksucursalhere"
        Me.chksucursalhere.Size = New System.Drawing.Size(166, 21)
        Me.chksucursalhere.TabIndex = 219
        Me.chksucursalhere.Text = "Actualizar en Sucursales"
        Me.chksucursalhere.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.ComboBox1)
        Me.GroupBox4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(211, 60)
        Me.GroupBox4.TabIndex = 227
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Selección de Opciones"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkdecimales)
        Me.GroupBox2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(3, 60)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(211, 44)
        Me.GroupBox2.TabIndex = 226
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Redondeo"
        '
        'chkdecimales
        '
        Me.chkdecimales.AutoSize = True
        Me.chkdecimales.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkdecimales.ForeColor = System.Drawing.Color.Gray
        Me.chkdecimales.Location = New System.Drawing.Point(6, 20)
        Me.chkdecimales.Name = "chkdecimales"
        Me.chkdecimales.Size = New System.Drawing.Size(126, 21)
        Me.chkdecimales.TabIndex = 218
        Me.chkdecimales.Text = "Quitar Decimales"
        Me.chkdecimales.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.rbset)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.rbmenos)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.rbpor)
        Me.GroupBox1.Controls.Add(Me.rbmas)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(217, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(211, 204)
        Me.GroupBox1.TabIndex = 223
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Forma de Aplicación"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Gray
        Me.Label16.Location = New System.Drawing.Point(13, 146)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(74, 17)
        Me.Label16.TabIndex = 232
        Me.Label16.Text = "Definir (=)"
        '
        'rbset
        '
        Me.rbset.AutoSize = True
        Me.rbset.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbset.Location = New System.Drawing.Point(16, 162)
        Me.rbset.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rbset.Name = "rbset"
        Me.rbset.Size = New System.Drawing.Size(124, 21)
        Me.rbset.TabIndex = 231
        Me.rbset.Text = "Precio Específico"
        Me.rbset.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Gray
        Me.Label3.Location = New System.Drawing.Point(13, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 17)
        Me.Label3.TabIndex = 229
        Me.Label3.Text = "Disminuir (-)"
        '
        'rbmenos
        '
        Me.rbmenos.AutoSize = True
        Me.rbmenos.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbmenos.Location = New System.Drawing.Point(16, 80)
        Me.rbmenos.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rbmenos.Name = "rbmenos"
        Me.rbmenos.Size = New System.Drawing.Size(179, 21)
        Me.rbmenos.TabIndex = 228
        Me.rbmenos.Text = "Por % Sobre Precio Actual"
        Me.rbmenos.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(13, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 17)
        Me.Label2.TabIndex = 227
        Me.Label2.Text = "Aumentar (+)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Gray
        Me.Label1.Location = New System.Drawing.Point(13, 105)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 17)
        Me.Label1.TabIndex = 226
        Me.Label1.Text = "Modificar (+-)"
        '
        'rbpor
        '
        Me.rbpor.AutoSize = True
        Me.rbpor.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbpor.Location = New System.Drawing.Point(16, 121)
        Me.rbpor.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rbpor.Name = "rbpor"
        Me.rbpor.Size = New System.Drawing.Size(178, 21)
        Me.rbpor.TabIndex = 225
        Me.rbpor.Text = "Porcentaje de % Ganancia"
        Me.rbpor.UseVisualStyleBackColor = True
        '
        'rbmas
        '
        Me.rbmas.AutoSize = True
        Me.rbmas.Checked = True
        Me.rbmas.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbmas.Location = New System.Drawing.Point(16, 39)
        Me.rbmas.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rbmas.Name = "rbmas"
        Me.rbmas.Size = New System.Drawing.Size(179, 21)
        Me.rbmas.TabIndex = 224
        Me.rbmas.TabStop = True
        Me.rbmas.Text = "Por % Sobre Precio Actual"
        Me.rbmas.UseVisualStyleBackColor = True
        '
        'lblpciva
        '
        Me.lblpciva.AutoSize = True
        Me.lblpciva.BackColor = System.Drawing.Color.Transparent
        Me.lblpciva.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpciva.ForeColor = System.Drawing.SystemColors.ButtonShadow
        Me.lblpciva.Location = New System.Drawing.Point(420, 53)
        Me.lblpciva.Name = "lblpciva"
        Me.lblpciva.Size = New System.Drawing.Size(80, 17)
        Me.lblpciva.TabIndex = 219
        Me.lblpciva.Text = "Iva Inlcuido"
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1})
        Me.db1.Location = New System.Drawing.Point(549, 53)
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.Size = New System.Drawing.Size(96, 43)
        Me.db1.TabIndex = 221
        Me.db1.Visible = False
        '
        'Column1
        '
        Me.Column1.HeaderText = "Column1"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'lblloinforma
        '
        Me.lblloinforma.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblloinforma.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblloinforma.Location = New System.Drawing.Point(420, 74)
        Me.lblloinforma.Name = "lblloinforma"
        Me.lblloinforma.Size = New System.Drawing.Size(225, 122)
        Me.lblloinforma.TabIndex = 220
        Me.lblloinforma.Text = "Precio xx"
        '
        'price
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(656, 437)
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.lblloinforma)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lblpciva)
        Me.Controls.Add(Me.lblcriterio)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "price"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ajustar Precios"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.PanelPrecio.ResumeLayout(False)
        Me.PanelPrecio.PerformLayout()
        Me.PanelPorcent.ResumeLayout(False)
        Me.PanelPorcent.PerformLayout()
        Me.paneldivisa.ResumeLayout(False)
        Me.paneldivisa.PerformLayout()
        Me.grpsucursales.ResumeLayout(False)
        Me.grpsucursales.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdsalvar As System.Windows.Forms.Button
    Friend WithEvents pb1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents NuevoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents lblcriterio As System.Windows.Forms.Label
    Friend WithEvents txtporcentchange As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblpciva As System.Windows.Forms.Label
    Friend WithEvents chkdecimales As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbpor As System.Windows.Forms.RadioButton
    Friend WithEvents rbmas As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblloinforma As System.Windows.Forms.Label
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents lblfinder As System.Windows.Forms.Label
    Friend WithEvents lblafect As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents grpsucursales As System.Windows.Forms.GroupBox
    Friend WithEvents chksucursalhere As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents rbmenos As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents paneldivisa As System.Windows.Forms.Panel
    Friend WithEvents txtval2 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtval1 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents rbset As System.Windows.Forms.RadioButton
    Friend WithEvents PanelPorcent As System.Windows.Forms.Panel
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents PanelPrecio As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtpreciochange As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtcriterio As System.Windows.Forms.ComboBox
    Friend WithEvents tpl1 As System.Windows.Forms.ToolTip
End Class
