<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BalStreCon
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BalStreCon))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.NuevoListadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TraerTodosLosProductosEnKGToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BalanzaEnListadoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.tlupateplu = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btndevol1 = New System.Windows.Forms.ToolStripButton()
        Me.btndevoltodos = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tleditbal = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlcrearacc = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.dbhotkey = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripButton()
        Me.tlupdatecom = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlremove1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.lgetaccesfrom = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lblbal1 = New System.Windows.Forms.ToolStripLabel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.db2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblinforme = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.grpbalanza = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmbubicacion = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtipadd = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbbalanzanumber = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.dbhotkey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.db2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.grpbalanza.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator7, Me.ToolStripButton4, Me.ToolStripButton5, Me.tlupateplu, Me.ToolStripSeparator1, Me.btndevol1, Me.btndevoltodos, Me.ToolStripButton3, Me.ToolStripSeparator8, Me.tleditbal, Me.ToolStripButton10, Me.ToolStripSeparator2, Me.tlcrearacc, Me.ToolStripSeparator3, Me.ToolStripButton2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(638, 39)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 212
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NuevoListadoToolStripMenuItem, Me.TraerTodosLosProductosEnKGToolStripMenuItem, Me.BalanzaEnListadoToolStripMenuItem})
        Me.ToolStripButton4.Image = My.Resources.Resources.page_white
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(45, 36)
        Me.ToolStripButton4.ToolTipText = "Nuevas Opciones"
        '
        'NuevoListadoToolStripMenuItem
        '
        Me.NuevoListadoToolStripMenuItem.Name = "NuevoListadoToolStripMenuItem"
        Me.NuevoListadoToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.NuevoListadoToolStripMenuItem.Text = "Listado en Blanco"
        '
        'TraerTodosLosProductosEnKGToolStripMenuItem
        '
        Me.TraerTodosLosProductosEnKGToolStripMenuItem.Name = "TraerTodosLosProductosEnKGToolStripMenuItem"
        Me.TraerTodosLosProductosEnKGToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.TraerTodosLosProductosEnKGToolStripMenuItem.Text = "Traer todos los Productos en KG"
        '
        'BalanzaEnListadoToolStripMenuItem
        '
        Me.BalanzaEnListadoToolStripMenuItem.Name = "BalanzaEnListadoToolStripMenuItem"
        Me.BalanzaEnListadoToolStripMenuItem.Size = New System.Drawing.Size(238, 22)
        Me.BalanzaEnListadoToolStripMenuItem.Text = "Balanza en Listado"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = My.Resources.Resources.buscar
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton5.ToolTipText = "Buscar Productos para Agregar"
        '
        'tlupateplu
        '
        Me.tlupateplu.Image = My.Resources.Resources.control_repeat
        Me.tlupateplu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlupateplu.Name = "tlupateplu"
        Me.tlupateplu.Size = New System.Drawing.Size(36, 36)
        Me.tlupateplu.ToolTipText = "Actualizar Lista de Productos"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'btndevol1
        '
        Me.btndevol1.Enabled = False
        Me.btndevol1.Image = My.Resources.Resources.delete1
        Me.btndevol1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btndevol1.Name = "btndevol1"
        Me.btndevol1.Size = New System.Drawing.Size(36, 36)
        Me.btndevol1.ToolTipText = "Quitar Producto Seleccionado"
        '
        'btndevoltodos
        '
        Me.btndevoltodos.Image = My.Resources.Resources.deleteii
        Me.btndevoltodos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btndevoltodos.Name = "btndevoltodos"
        Me.btndevoltodos.Size = New System.Drawing.Size(36, 36)
        Me.btndevoltodos.ToolTipText = "Quitar Todos los Productos"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 39)
        '
        'tleditbal
        '
        Me.tleditbal.Enabled = False
        Me.tleditbal.Image = My.Resources.Resources.style_edit
        Me.tleditbal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tleditbal.Name = "tleditbal"
        Me.tleditbal.Size = New System.Drawing.Size(36, 36)
        Me.tleditbal.ToolTipText = "Editar Balanza Seleccionada"
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.Image = My.Resources.Resources.code_price
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(115, 36)
        Me.ToolStripButton10.Text = "Subir Listados"
        Me.ToolStripButton10.ToolTipText = "Envia los productos como PLU a la balanza"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'tlcrearacc
        '
        Me.tlcrearacc.Enabled = False
        Me.tlcrearacc.Image = My.Resources.Resources.table
        Me.tlcrearacc.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlcrearacc.Name = "tlcrearacc"
        Me.tlcrearacc.Size = New System.Drawing.Size(122, 36)
        Me.tlcrearacc.Text = "Agregar Acceso"
        Me.tlcrearacc.ToolTipText = "Vicula el producto selecionado como Accesos directos"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.door_out
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(65, 36)
        Me.ToolStripButton2.Text = "Salir"
        Me.ToolStripButton2.ToolTipText = "Cerrar esta Ventana"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(0, 39)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(638, 372)
        Me.TabControl1.TabIndex = 213
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(630, 342)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Productos"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.dbhotkey, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.db1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 34.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.66666!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 67.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(624, 336)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'dbhotkey
        '
        Me.dbhotkey.AllowUserToAddRows = False
        Me.dbhotkey.AllowUserToDeleteRows = False
        Me.dbhotkey.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbhotkey.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2})
        Me.dbhotkey.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbhotkey.Location = New System.Drawing.Point(3, 260)
        Me.dbhotkey.MultiSelect = False
        Me.dbhotkey.Name = "dbhotkey"
        Me.dbhotkey.ReadOnly = True
        Me.dbhotkey.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbhotkey.Size = New System.Drawing.Size(618, 73)
        Me.dbhotkey.TabIndex = 11
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Cantidad"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6})
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.Location = New System.Drawing.Point(3, 37)
        Me.db1.MultiSelect = False
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(618, 150)
        Me.db1.TabIndex = 7
        '
        'Column6
        '
        Me.Column6.HeaderText = "Cantidad"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(618, 28)
        Me.Panel2.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(0, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(618, 20)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Lista de PLU a Registrar en Balanza"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.ToolStrip2)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 193)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(618, 61)
        Me.Panel3.TabIndex = 10
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator4, Me.ToolStripDropDownButton1, Me.tlupdatecom, Me.ToolStripSeparator5, Me.tlremove1, Me.ToolStripButton9, Me.ToolStripButton1, Me.ToolStripSeparator6, Me.lgetaccesfrom, Me.ToolStripSeparator9, Me.ToolStripButton13, Me.ToolStripSeparator10, Me.ToolStripLabel1, Me.lblbal1})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 20)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(618, 39)
        Me.ToolStrip2.Stretch = True
        Me.ToolStrip2.TabIndex = 213
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.Image = My.Resources.Resources.page_white
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripDropDownButton1.ToolTipText = "Nuevas Opciones"
        '
        'tlupdatecom
        '
        Me.tlupdatecom.Image = My.Resources.Resources.control_repeat
        Me.tlupdatecom.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlupdatecom.Name = "tlupdatecom"
        Me.tlupdatecom.Size = New System.Drawing.Size(36, 36)
        Me.tlupdatecom.ToolTipText = "Actualizar Lista de Accesos"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'tlremove1
        '
        Me.tlremove1.Enabled = False
        Me.tlremove1.Image = My.Resources.Resources.delete1
        Me.tlremove1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlremove1.Name = "tlremove1"
        Me.tlremove1.Size = New System.Drawing.Size(36, 36)
        Me.tlremove1.ToolTipText = "Quitar Producto Seleccionado"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.Image = My.Resources.Resources.deleteii
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton9.ToolTipText = "Quitar Todos los Productos"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'lgetaccesfrom
        '
        Me.lgetaccesfrom.Enabled = False
        Me.lgetaccesfrom.Image = My.Resources.Resources.table
        Me.lgetaccesfrom.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.lgetaccesfrom.Name = "lgetaccesfrom"
        Me.lgetaccesfrom.Size = New System.Drawing.Size(120, 36)
        Me.lgetaccesfrom.Text = "Obtener desde"
        Me.lgetaccesfrom.ToolTipText = "Obtener los Accesos directos desde Balanza"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton13
        '
        Me.ToolStripButton13.Image = My.Resources.Resources.code_price
        Me.ToolStripButton13.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.Size = New System.Drawing.Size(116, 36)
        Me.ToolStripButton13.Text = "Subir Accesos "
        Me.ToolStripButton13.ToolTipText = "Envia los Accesos directos de Balanza"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(50, 36)
        Me.ToolStripLabel1.Text = "Balanza:"
        '
        'lblbal1
        '
        Me.lblbal1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbal1.Name = "lblbal1"
        Me.lblbal1.Size = New System.Drawing.Size(53, 36)
        Me.lblbal1.Text = "Ninguna"
        '
        'Label7
        '
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(618, 20)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Lista de Accesos Directos en Balanza a Registrar"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(608, 342)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Configuración de Balanzas"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.db2, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 193.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(602, 336)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label4.Location = New System.Drawing.Point(3, 316)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 20)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Balanza Modelo"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'db2
        '
        Me.db2.AllowUserToAddRows = False
        Me.db2.AllowUserToDeleteRows = False
        Me.db2.BackgroundColor = System.Drawing.Color.White
        Me.db2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.db2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db2.GridColor = System.Drawing.SystemColors.ButtonHighlight
        Me.db2.Location = New System.Drawing.Point(3, 196)
        Me.db2.MultiSelect = False
        Me.db2.Name = "db2"
        Me.db2.ReadOnly = True
        Me.db2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db2.Size = New System.Drawing.Size(596, 117)
        Me.db2.TabIndex = 7
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Cantidad"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblinforme)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.grpbalanza)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(596, 187)
        Me.Panel1.TabIndex = 9
        '
        'lblinforme
        '
        Me.lblinforme.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lblinforme.Location = New System.Drawing.Point(3, 139)
        Me.lblinforme.Name = "lblinforme"
        Me.lblinforme.Size = New System.Drawing.Size(565, 39)
        Me.lblinforme.TabIndex = 7
        Me.lblinforme.Text = "Información de Balanzas"
        Me.lblinforme.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 119)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(213, 20)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Listado de Balanzas Registradas"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpbalanza
        '
        Me.grpbalanza.Controls.Add(Me.Button1)
        Me.grpbalanza.Controls.Add(Me.cmbubicacion)
        Me.grpbalanza.Controls.Add(Me.Label3)
        Me.grpbalanza.Controls.Add(Me.txtipadd)
        Me.grpbalanza.Controls.Add(Me.Label2)
        Me.grpbalanza.Controls.Add(Me.cmbbalanzanumber)
        Me.grpbalanza.Controls.Add(Me.Label1)
        Me.grpbalanza.Enabled = False
        Me.grpbalanza.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpbalanza.Location = New System.Drawing.Point(3, 3)
        Me.grpbalanza.Name = "grpbalanza"
        Me.grpbalanza.Size = New System.Drawing.Size(502, 113)
        Me.grpbalanza.TabIndex = 1
        Me.grpbalanza.TabStop = False
        Me.grpbalanza.Text = "Datos de Balanza"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(370, 25)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(101, 52)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmbubicacion
        '
        Me.cmbubicacion.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.cmbubicacion.FormattingEnabled = True
        Me.cmbubicacion.Location = New System.Drawing.Point(146, 50)
        Me.cmbubicacion.Name = "cmbubicacion"
        Me.cmbubicacion.Size = New System.Drawing.Size(210, 25)
        Me.cmbubicacion.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label3.Location = New System.Drawing.Point(40, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Ubicación"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtipadd
        '
        Me.txtipadd.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.txtipadd.Location = New System.Drawing.Point(146, 77)
        Me.txtipadd.Name = "txtipadd"
        Me.txtipadd.Size = New System.Drawing.Size(146, 25)
        Me.txtipadd.TabIndex = 3
        Me.txtipadd.Text = "192.168.1.87"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label2.Location = New System.Drawing.Point(40, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Dirección IP"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbbalanzanumber
        '
        Me.cmbbalanzanumber.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbbalanzanumber.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.cmbbalanzanumber.FormattingEnabled = True
        Me.cmbbalanzanumber.Location = New System.Drawing.Point(146, 23)
        Me.cmbbalanzanumber.Name = "cmbbalanzanumber"
        Me.cmbbalanzanumber.Size = New System.Drawing.Size(210, 25)
        Me.cmbbalanzanumber.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label1.Location = New System.Drawing.Point(40, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Balanza Modelo"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.arrow_switch
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.ToolTipText = "Exportar Listado de Acceso"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = My.Resources.Resources.arrow_switch
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton3.ToolTipText = "Exportar Listado de PLU Actuales"
        '
        'BalStreCon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(638, 411)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "BalStreCon"
        Me.Text = "BalStreCon"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.dbhotkey, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.db2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.grpbalanza.ResumeLayout(False)
        Me.grpbalanza.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btndevol1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btndevoltodos As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents db2 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents grpbalanza As System.Windows.Forms.GroupBox
    Friend WithEvents cmbubicacion As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtipadd As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbbalanzanumber As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents NuevoListadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TraerTodosLosProductosEnKGToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tleditbal As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblinforme As System.Windows.Forms.Label
    Friend WithEvents BalanzaEnListadoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents tlupateplu As System.Windows.Forms.ToolStripButton
    Friend WithEvents dbhotkey As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlcrearacc As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlupdatecom As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlremove1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton13 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents lgetaccesfrom As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblbal1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
End Class
