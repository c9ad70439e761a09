Partial Class orden
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AgregarClienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AbrirPedidoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GuardarPedidoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImprimirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnviarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpcionesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuscarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.btndevol1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lblordennro = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblestado = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lbldate = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtrifprov = New System.Windows.Forms.TextBox()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtprov = New System.Windows.Forms.TextBox()
        Me.txtidprov = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtdir = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txttelef = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtmail = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbmedio = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtref = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtdetails = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.BtnProd = New System.Windows.Forms.Button()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtconcepto = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.pxiva = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtprecio = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtcant = New System.Windows.Forms.TextBox()
        Me.Btnadd = New System.Windows.Forms.Button()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtivaret = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtislr = New System.Windows.Forms.TextBox()
        Me.lblretenido = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LBLSUBtotal = New System.Windows.Forms.Label()
        Me.lblb1 = New System.Windows.Forms.Label()
        Me.lblb2 = New System.Windows.Forms.Label()
        Me.lblb3 = New System.Windows.Forms.Label()
        Me.lblb4 = New System.Windows.Forms.Label()
        Me.lblex = New System.Windows.Forms.Label()
        Me.lbliva = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblimpuestos = New System.Windows.Forms.Label()
        Me.lbli1 = New System.Windows.Forms.Label()
        Me.lbli2 = New System.Windows.Forms.Label()
        Me.lbli3 = New System.Windows.Forms.Label()
        Me.lbli4 = New System.Windows.Forms.Label()
        Me.lbltotalarticulos = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbltotalventa = New System.Windows.Forms.Label()
        Me.lblruta = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.OpcionesToolStripMenuItem})
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(900, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AgregarClienteToolStripMenuItem, Me.AbrirPedidoToolStripMenuItem, Me.GuardarPedidoToolStripMenuItem, Me.ToolStripSeparator1, Me.ImprimirToolStripMenuItem, Me.EnviarToolStripMenuItem, Me.ToolStripSeparator3, Me.ExportarToolStripMenuItem, Me.ToolStripSeparator2, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(79, 22)
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
        '
        'AgregarClienteToolStripMenuItem
        '
        Me.AgregarClienteToolStripMenuItem.Image = Global.JalvaFen.My.Resources.Resources.page_white
        Me.AgregarClienteToolStripMenuItem.Name = "AgregarClienteToolStripMenuItem"
        Me.AgregarClienteToolStripMenuItem.Size = New System.Drawing.Size(135, 22)
        Me.AgregarClienteToolStripMenuItem.Text = "Agregar Cliente"
        '
        'AbrirPedidoToolStripMenuItem
        '
        Me.AbrirPedidoToolStripMenuItem.Image = Global.JalvaFen.My.Resources.Resources.Open
        Me.AbrirPedidoToolStripMenuItem.Name = "AbrirPedidoToolStripMenuItem"
        Me.AbrirPedidoToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.AbrirPedidoToolStripMenuItem.Text = "Abrir Pedido"
        '
        'GuardarPedidoToolStripMenuItem
        '
        Me.GuardarPedidoToolStripMenuItem.Image = Global.JalvaFen.My.Resources.Resources.disk
        Me.GuardarPedidoToolStripMenuItem.Name = "GuardarPedidoToolStripMenuItem"
        Me.GuardarPedidoToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.GuardarPedidoToolStripMenuItem.Text = "Guardar Pedido"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(177, 6)
        '
        'ImprimirToolStripMenuItem
        '
        Me.ImprimirToolStripMenuItem.Image = Global.JalvaFen.My.Resources.Resources.printer_empty
        Me.ImprimirToolStripMenuItem.Name = "ImprimirToolStripMenuItem"
        Me.ImprimirToolStripMenuItem.Size = New System.Drawing.Size(86, 22)
        Me.ImprimirToolStripMenuItem.Text = "Imprimir"
        '
        'EnviarToolStripMenuItem
        '
        Me.EnviarToolStripMenuItem.Image = Global.JalvaFen.My.Resources.Resources.email_attach
        Me.EnviarToolStripMenuItem.Name = "EnviarToolStripMenuItem"
        Me.EnviarToolStripMenuItem.Size = New System.Drawing.Size(72, 22)
        Me.EnviarToolStripMenuItem.Text = "Enviar"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(177, 6)
        '
        'ExportarToolStripMenuItem
        '
        Me.ExportarToolStripMenuItem.Name = "ExportarToolStripMenuItem"
        Me.ExportarToolStripMenuItem.Size = New System.Drawing.Size(86, 22)
        Me.ExportarToolStripMenuItem.Text = "Exportar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(177, 6)
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Image = Global.JalvaFen.My.Resources.Resources.door_out
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(65, 22)
        Me.SalirToolStripMenuItem.Text = "Salir"
        '
        'OpcionesToolStripMenuItem
        '
        Me.OpcionesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BuscarToolStripMenuItem})
        Me.OpcionesToolStripMenuItem.Name = "OpcionesToolStripMenuItem"
        Me.OpcionesToolStripMenuItem.Size = New System.Drawing.Size(86, 22)
        Me.OpcionesToolStripMenuItem.Text = "Opciones"
        '
        'BuscarToolStripMenuItem
        '
        Me.BuscarToolStripMenuItem.Image = Global.JalvaFen.My.Resources.Resources.buscar
        Me.BuscarToolStripMenuItem.Name = "BuscarToolStripMenuItem"
        Me.BuscarToolStripMenuItem.Size = New System.Drawing.Size(72, 22)
        Me.BuscarToolStripMenuItem.Text = "Buscar"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripSeparator4, Me.ToolStripButton6, Me.ToolStripButton4, Me.ToolStripButton5, Me.ToolStripButton7, Me.ToolStripSeparator5, Me.btndevol1, Me.ToolStripButton11, Me.ToolStripSeparator6, Me.ToolStripLabel1, Me.lblordennro, Me.ToolStripSeparator7, Me.lblestado, Me.ToolStripSeparator8, Me.ToolStripButton8})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(900, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = Global.JalvaFen.My.Resources.Resources.page_white
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(81, 22)
        Me.ToolStripButton1.Text = "Nueva"
        Me.ToolStripButton1.ToolTipText = "Nueva Orden de Compra"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = Global.JalvaFen.My.Resources.Resources.Open
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(81, 22)
        Me.ToolStripButton2.Text = "Abrir"
        Me.ToolStripButton2.ToolTipText = "Abrir Orden de Compra"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = Global.JalvaFen.My.Resources.Resources.disk
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(95, 22)
        Me.ToolStripButton3.Text = "Guardar"
        Me.ToolStripButton3.ToolTipText = "Guardar Orden de Compra"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = Global.JalvaFen.My.Resources.Resources.printer_empty
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(102, 22)
        Me.ToolStripButton6.Text = "Imprimir"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = Global.JalvaFen.My.Resources.Resources.email_attach
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(88, 22)
        Me.ToolStripButton4.Text = "Enviar"
        Me.ToolStripButton4.ToolTipText = "Enviar por correo"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripButton5.Text = "Exportar"
        Me.ToolStripButton5.ToolTipText = "Exportar a Excel"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Image = Global.JalvaFen.My.Resources.Resources.pdficon
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(67, 22)
        Me.ToolStripButton7.Text = "PDF"
        Me.ToolStripButton7.ToolTipText = "Exportar a PDF"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'btndevol1
        '
        Me.btndevol1.Enabled = False
        Me.btndevol1.Image = Global.JalvaFen.My.Resources.Resources.delete1
        Me.btndevol1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btndevol1.Name = "btndevol1"
        Me.btndevol1.Size = New System.Drawing.Size(88, 22)
        Me.btndevol1.Text = "Quitar"
        Me.btndevol1.ToolTipText = "Quitar el producto seleccionado"
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.Image = Global.JalvaFen.My.Resources.Resources.cross
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(130, 22)
        Me.ToolStripButton11.Text = "Quitar todos"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(76, 22)
        Me.ToolStripLabel1.Text = "Orden Nro."
        '
        'lblordennro
        '
        Me.lblordennro.Name = "lblordennro"
        Me.lblordennro.Size = New System.Drawing.Size(13, 22)
        Me.lblordennro.Text = "0"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'lblestado
        '
        Me.lblestado.Name = "lblestado"
        Me.lblestado.Size = New System.Drawing.Size(41, 22)
        Me.lblestado.Text = "Nuevo"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Image = Global.JalvaFen.My.Resources.Resources.door_out
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(81, 22)
        Me.ToolStripButton8.Text = "Salir"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.db1, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(900, 560)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.lbldate)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.txtrifprov)
        Me.Panel2.Controls.Add(Me.Button10)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.txtprov)
        Me.Panel2.Controls.Add(Me.txtidprov)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.txtdir)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.txttelef)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.txtmail)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.cmbmedio)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.txtref)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.txtdetails)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Name = "Panel2"
        Me.Panel2.AutoSize = True
        Me.Panel2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel2.Size = New System.Drawing.Size(874, 149)
        Me.Panel2.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.SteelBlue
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(3, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(650, 23)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Datos del Proveedor"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.SteelBlue
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(659, 3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(90, 23)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Fecha"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbldate
        '
        Me.lbldate.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbldate.Location = New System.Drawing.Point(755, 3)
        Me.lbldate.Name = "lbldate"
        Me.lbldate.Size = New System.Drawing.Size(110, 23)
        Me.lbldate.TabIndex = 2
        Me.lbldate.Text = ""
        Me.lbldate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(3, 32)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(70, 23)
        Me.Label19.TabIndex = 3
        Me.Label19.Text = "RIF"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtrifprov
        '
        Me.txtrifprov.Location = New System.Drawing.Point(79, 32)
        Me.txtrifprov.Name = "txtrifprov"
        Me.txtrifprov.Size = New System.Drawing.Size(130, 23)
        Me.txtrifprov.TabIndex = 4
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(215, 32)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(30, 27)
        Me.Button10.TabIndex = 5
        Me.Button10.Text = "..."
        Me.Button10.UseVisualStyleBackColor = True
        Me.ToolTip1.SetToolTip(Me.Button10, "Buscar proveedor")
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(251, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(60, 23)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Nombre"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtprov
        '
        Me.txtprov.Location = New System.Drawing.Point(317, 32)
        Me.txtprov.Name = "txtprov"
        Me.txtprov.Size = New System.Drawing.Size(360, 23)
        Me.txtprov.TabIndex = 7
        '
        'txtidprov
        '
        Me.txtidprov.Location = New System.Drawing.Point(683, 32)
        Me.txtidprov.Name = "txtidprov"
        Me.txtidprov.Size = New System.Drawing.Size(60, 23)
        Me.txtidprov.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.txtidprov, "Código del proveedor")
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(3, 65)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 23)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Dirección"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtdir
        '
        Me.txtdir.Location = New System.Drawing.Point(79, 65)
        Me.txtdir.Name = "txtdir"
        Me.txtdir.Size = New System.Drawing.Size(460, 23)
        Me.txtdir.TabIndex = 10
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(545, 65)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(70, 23)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "Teléfono"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txttelef
        '
        Me.txttelef.Location = New System.Drawing.Point(621, 65)
        Me.txttelef.Name = "txttelef"
        Me.txttelef.Size = New System.Drawing.Size(150, 23)
        Me.txttelef.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(3, 94)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 23)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Correo"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtmail
        '
        Me.txtmail.Location = New System.Drawing.Point(79, 94)
        Me.txtmail.Name = "txtmail"
        Me.txtmail.Size = New System.Drawing.Size(230, 23)
        Me.txtmail.TabIndex = 14
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(315, 94)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 23)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "Medio de pago"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbmedio
        '
        Me.cmbmedio.FormattingEnabled = True
        Me.cmbmedio.Location = New System.Drawing.Point(421, 94)
        Me.cmbmedio.Name = "cmbmedio"
        Me.cmbmedio.Size = New System.Drawing.Size(130, 23)
        Me.cmbmedio.TabIndex = 16
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(557, 94)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 23)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "Referencia"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtref
        '
        Me.txtref.Location = New System.Drawing.Point(643, 94)
        Me.txtref.Name = "txtref"
        Me.txtref.Size = New System.Drawing.Size(130, 23)
        Me.txtref.TabIndex = 18
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(3, 123)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(70, 23)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = "Detalles"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtdetails
        '
        Me.txtdetails.Location = New System.Drawing.Point(79, 123)
        Me.txtdetails.Name = "txtdetails"
        Me.txtdetails.Size = New System.Drawing.Size(766, 23)
        Me.txtdetails.TabIndex = 20
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.RadioButton1)
        Me.Panel3.Controls.Add(Me.BtnProd)
        Me.Panel3.Controls.Add(Me.RadioButton2)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Controls.Add(Me.txtconcepto)
        Me.Panel3.Controls.Add(Me.Label18)
        Me.Panel3.Controls.Add(Me.pxiva)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.txtprecio)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.txtcant)
        Me.Panel3.Controls.Add(Me.Btnadd)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Name = "Panel3"
        Me.Panel3.AutoSize = True
        Me.Panel3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel3.Size = New System.Drawing.Size(900, 66)
        Me.Panel3.TabIndex = 1
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(3, 3)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(218, 23)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.Text = "Producto del inventario"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'BtnProd
        '
        Me.BtnProd.Image = Global.JalvaFen.My.Resources.Resources.buscar
        Me.BtnProd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BtnProd.Location = New System.Drawing.Point(227, 3)
        Me.BtnProd.Name = "BtnProd"
        Me.BtnProd.Size = New System.Drawing.Size(140, 27)
        Me.BtnProd.TabIndex = 1
        Me.BtnProd.Text = "Buscar producto"
        Me.BtnProd.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Checked = True
        Me.RadioButton2.Location = New System.Drawing.Point(373, 3)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(138, 23)
        Me.RadioButton2.TabIndex = 2
        Me.RadioButton2.Text = "Otro concepto"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(3, 36)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 23)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "Concepto"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtconcepto
        '
        Me.txtconcepto.Location = New System.Drawing.Point(79, 36)
        Me.txtconcepto.Name = "txtconcepto"
        Me.txtconcepto.Size = New System.Drawing.Size(280, 23)
        Me.txtconcepto.TabIndex = 4
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(365, 36)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(40, 23)
        Me.Label18.TabIndex = 5
        Me.Label18.Text = "IVA"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pxiva
        '
        Me.pxiva.FormattingEnabled = True
        Me.pxiva.Location = New System.Drawing.Point(411, 36)
        Me.pxiva.Name = "pxiva"
        Me.pxiva.Size = New System.Drawing.Size(90, 23)
        Me.pxiva.TabIndex = 6
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(507, 36)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(50, 23)
        Me.Label16.TabIndex = 7
        Me.Label16.Text = "Precio"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtprecio
        '
        Me.txtprecio.Location = New System.Drawing.Point(563, 36)
        Me.txtprecio.Name = "txtprecio"
        Me.txtprecio.Size = New System.Drawing.Size(90, 23)
        Me.txtprecio.TabIndex = 8
        Me.txtprecio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(659, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 23)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Cantidad"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtcant
        '
        Me.txtcant.Location = New System.Drawing.Point(725, 36)
        Me.txtcant.Name = "txtcant"
        Me.txtcant.Size = New System.Drawing.Size(70, 23)
        Me.txtcant.TabIndex = 10
        Me.txtcant.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Btnadd
        '
        Me.Btnadd.Image = Global.JalvaFen.My.Resources.Resources.add
        Me.Btnadd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Btnadd.Location = New System.Drawing.Point(801, 36)
        Me.Btnadd.Name = "Btnadd"
        Me.Btnadd.Size = New System.Drawing.Size(90, 27)
        Me.Btnadd.TabIndex = 11
        Me.Btnadd.Text = "Agregar"
        Me.Btnadd.UseVisualStyleBackColor = True
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6, Me.Column1, Me.Column2, Me.Column4, Me.Column3, Me.Column5, Me.Column7})
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.Name = "db1"
        Me.db1.RowHeadersVisible = False
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(600, 200)
        Me.db1.TabIndex = 2
        '
        'Column6
        '
        Me.Column6.Name = "Column6"
        Me.Column6.HeaderText = "Cantidad"
        Me.Column6.Width = 70
        '
        'Column1
        '
        Me.Column1.Name = "Column1"
        Me.Column1.HeaderText = "Código"
        Me.Column1.Width = 100
        '
        'Column2
        '
        Me.Column2.Name = "Column2"
        Me.Column2.HeaderText = "Descripción"
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        '
        'Column4
        '
        Me.Column4.Name = "Column4"
        Me.Column4.HeaderText = "IVA"
        Me.Column4.Width = 60
        '
        'Column3
        '
        Me.Column3.Name = "Column3"
        Me.Column3.HeaderText = "Precio"
        Me.Column3.Width = 100
        '
        'Column5
        '
        Me.Column5.Name = "Column5"
        Me.Column5.HeaderText = "Sub Total"
        Me.Column5.Width = 110
        Me.Column5.ReadOnly = True
        '
        'Column7
        '
        Me.Column7.Name = "Column7"
        Me.Column7.HeaderText = "Id"
        Me.Column7.Width = 50
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.txtivaret)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.txtislr)
        Me.Panel1.Controls.Add(Me.lblretenido)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.LBLSUBtotal)
        Me.Panel1.Controls.Add(Me.lblb1)
        Me.Panel1.Controls.Add(Me.lblb2)
        Me.Panel1.Controls.Add(Me.lblb3)
        Me.Panel1.Controls.Add(Me.lblb4)
        Me.Panel1.Controls.Add(Me.lblex)
        Me.Panel1.Controls.Add(Me.lbliva)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.lblimpuestos)
        Me.Panel1.Controls.Add(Me.lbli1)
        Me.Panel1.Controls.Add(Me.lbli2)
        Me.Panel1.Controls.Add(Me.lbli3)
        Me.Panel1.Controls.Add(Me.lbli4)
        Me.Panel1.Controls.Add(Me.lbltotalarticulos)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.lbltotalventa)
        Me.Panel1.Controls.Add(Me.lblruta)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Name = "Panel1"
        Me.Panel1.AutoSize = True
        Me.Panel1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Panel1.Size = New System.Drawing.Size(895, 116)
        Me.Panel1.TabIndex = 3
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(3, 3)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(130, 23)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "A Retener por IVA"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtivaret
        '
        Me.txtivaret.Location = New System.Drawing.Point(139, 3)
        Me.txtivaret.Name = "txtivaret"
        Me.txtivaret.Size = New System.Drawing.Size(90, 23)
        Me.txtivaret.TabIndex = 1
        Me.txtivaret.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(235, 3)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(110, 23)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "Retención ISLR"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtislr
        '
        Me.txtislr.Location = New System.Drawing.Point(351, 3)
        Me.txtislr.Name = "txtislr"
        Me.txtislr.Size = New System.Drawing.Size(90, 23)
        Me.txtislr.TabIndex = 3
        Me.txtislr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblretenido
        '
        Me.lblretenido.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblretenido.Location = New System.Drawing.Point(447, 3)
        Me.lblretenido.Name = "lblretenido"
        Me.lblretenido.Size = New System.Drawing.Size(100, 23)
        Me.lblretenido.TabIndex = 4
        Me.lblretenido.Text = ""
        Me.lblretenido.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblretenido, "Total retenido")
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(640, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 23)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Sub Total"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBLSUBtotal
        '
        Me.LBLSUBtotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LBLSUBtotal.Location = New System.Drawing.Point(756, 3)
        Me.LBLSUBtotal.Name = "LBLSUBtotal"
        Me.LBLSUBtotal.Size = New System.Drawing.Size(130, 23)
        Me.LBLSUBtotal.TabIndex = 6
        Me.LBLSUBtotal.Text = "0"
        Me.LBLSUBtotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblb1
        '
        Me.lblb1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblb1.Location = New System.Drawing.Point(3, 32)
        Me.lblb1.Name = "lblb1"
        Me.lblb1.Size = New System.Drawing.Size(90, 23)
        Me.lblb1.TabIndex = 7
        Me.lblb1.Text = "0"
        Me.lblb1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblb1, "Base IVA1")
        '
        'lblb2
        '
        Me.lblb2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblb2.Location = New System.Drawing.Point(99, 32)
        Me.lblb2.Name = "lblb2"
        Me.lblb2.Size = New System.Drawing.Size(90, 23)
        Me.lblb2.TabIndex = 8
        Me.lblb2.Text = "0"
        Me.lblb2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblb2, "Base IVA2")
        '
        'lblb3
        '
        Me.lblb3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblb3.Location = New System.Drawing.Point(195, 32)
        Me.lblb3.Name = "lblb3"
        Me.lblb3.Size = New System.Drawing.Size(90, 23)
        Me.lblb3.TabIndex = 9
        Me.lblb3.Text = "0"
        Me.lblb3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblb3, "Base IVA3")
        '
        'lblb4
        '
        Me.lblb4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblb4.Location = New System.Drawing.Point(291, 32)
        Me.lblb4.Name = "lblb4"
        Me.lblb4.Size = New System.Drawing.Size(90, 23)
        Me.lblb4.TabIndex = 10
        Me.lblb4.Text = "0"
        Me.lblb4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblb4, "Base IVA4")
        '
        'lblex
        '
        Me.lblex.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblex.Location = New System.Drawing.Point(387, 32)
        Me.lblex.Name = "lblex"
        Me.lblex.Size = New System.Drawing.Size(90, 23)
        Me.lblex.TabIndex = 11
        Me.lblex.Text = "0"
        Me.lblex.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lblex, "Exento")
        '
        'lbliva
        '
        Me.lbliva.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbliva.Location = New System.Drawing.Point(483, 32)
        Me.lbliva.Name = "lbliva"
        Me.lbliva.Size = New System.Drawing.Size(60, 23)
        Me.lbliva.TabIndex = 12
        Me.lbliva.Text = ""
        Me.lbliva.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(640, 32)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(110, 23)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Total IVA"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblimpuestos
        '
        Me.lblimpuestos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblimpuestos.Location = New System.Drawing.Point(756, 32)
        Me.lblimpuestos.Name = "lblimpuestos"
        Me.lblimpuestos.Size = New System.Drawing.Size(130, 23)
        Me.lblimpuestos.TabIndex = 14
        Me.lblimpuestos.Text = "0"
        Me.lblimpuestos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbli1
        '
        Me.lbli1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbli1.Location = New System.Drawing.Point(3, 61)
        Me.lbli1.Name = "lbli1"
        Me.lbli1.Size = New System.Drawing.Size(90, 23)
        Me.lbli1.TabIndex = 15
        Me.lbli1.Text = "0"
        Me.lbli1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lbli1, "IVA1")
        '
        'lbli2
        '
        Me.lbli2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbli2.Location = New System.Drawing.Point(99, 61)
        Me.lbli2.Name = "lbli2"
        Me.lbli2.Size = New System.Drawing.Size(90, 23)
        Me.lbli2.TabIndex = 16
        Me.lbli2.Text = "0"
        Me.lbli2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lbli2, "IVA2")
        '
        'lbli3
        '
        Me.lbli3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbli3.Location = New System.Drawing.Point(195, 61)
        Me.lbli3.Name = "lbli3"
        Me.lbli3.Size = New System.Drawing.Size(90, 23)
        Me.lbli3.TabIndex = 17
        Me.lbli3.Text = "0"
        Me.lbli3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lbli3, "IVA3")
        '
        'lbli4
        '
        Me.lbli4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbli4.Location = New System.Drawing.Point(291, 61)
        Me.lbli4.Name = "lbli4"
        Me.lbli4.Size = New System.Drawing.Size(90, 23)
        Me.lbli4.TabIndex = 18
        Me.lbli4.Text = "0"
        Me.lbli4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lbli4, "IVA4")
        '
        'lbltotalarticulos
        '
        Me.lbltotalarticulos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbltotalarticulos.Location = New System.Drawing.Point(387, 61)
        Me.lbltotalarticulos.Name = "lbltotalarticulos"
        Me.lbltotalarticulos.Size = New System.Drawing.Size(90, 23)
        Me.lbltotalarticulos.TabIndex = 19
        Me.lbltotalarticulos.Text = "0"
        Me.lbltotalarticulos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.lbltotalarticulos, "Total de artículos")
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(640, 61)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 23)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Total"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbltotalventa
        '
        Me.lbltotalventa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbltotalventa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalventa.Location = New System.Drawing.Point(756, 61)
        Me.lbltotalventa.Name = "lbltotalventa"
        Me.lbltotalventa.Size = New System.Drawing.Size(130, 23)
        Me.lbltotalventa.TabIndex = 21
        Me.lbltotalventa.Text = "0"
        Me.lbltotalventa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblruta
        '
        Me.lblruta.Location = New System.Drawing.Point(3, 90)
        Me.lblruta.Name = "lblruta"
        Me.lblruta.Size = New System.Drawing.Size(880, 23)
        Me.lblruta.TabIndex = 22
        Me.lblruta.Text = ""
        Me.lblruta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'orden
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 620)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(916, 658)
        Me.Name = "orden"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Orden de Compra"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
