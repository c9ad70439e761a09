<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelfdataColect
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SelfdataColect))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefinirCantidadManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.RegresarAVentasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tlnuevo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlubica = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ExistenciaLocalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Deposito1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Deposito2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Deposito3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlf2 = New System.Windows.Forms.ToolStripButton()
        Me.tladvierte = New System.Windows.Forms.ToolStripButton()
        Me.lbladvierte = New System.Windows.Forms.ToolStripLabel()
        Me.btndevol1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlterminar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblfilenam = New System.Windows.Forms.ToolStripLabel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbltipoprod = New System.Windows.Forms.Label()
        Me.lblcode = New System.Windows.Forms.Label()
        Me.lblsubdep = New System.Windows.Forms.Label()
        Me.lbliddep = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblcontado = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtcant = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.lblproducto = New System.Windows.Forms.Label()
        Me.txtsearch = New System.Windows.Forms.TextBox()
        Me.lblubicaci = New System.Windows.Forms.Label()
        Me.lbldepartament = New System.Windows.Forms.Label()
        Me.lblexiste = New System.Windows.Forms.Label()
        Me.lblfuncion = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbltotalcant = New System.Windows.Forms.Label()
        Me.lblitemmax = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ImportarArchivoCSVDeOtrosMediosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(698, 24)
        Me.MenuStrip1.TabIndex = 7
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DefinirCantidadManualToolStripMenuItem, Me.ImportarArchivoCSVDeOtrosMediosToolStripMenuItem, Me.ToolStripSeparator1, Me.RegresarAVentasToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'DefinirCantidadManualToolStripMenuItem
        '
        Me.DefinirCantidadManualToolStripMenuItem.Name = "DefinirCantidadManualToolStripMenuItem"
        Me.DefinirCantidadManualToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.DefinirCantidadManualToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.DefinirCantidadManualToolStripMenuItem.Text = "Definir cantidad manual"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(275, 6)
        '
        'RegresarAVentasToolStripMenuItem
        '
        Me.RegresarAVentasToolStripMenuItem.Name = "RegresarAVentasToolStripMenuItem"
        Me.RegresarAVentasToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.RegresarAVentasToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.RegresarAVentasToolStripMenuItem.Text = "Salir"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlnuevo, Me.ToolStripSeparator2, Me.tlubica, Me.tlf2, Me.tladvierte, Me.lbladvierte, Me.btndevol1, Me.ToolStripSeparator5, Me.tlterminar, Me.ToolStripSeparator4, Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripSeparator6, Me.ToolStripButton9, Me.ToolStripSeparator3, Me.lblfilenam})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(698, 39)
        Me.ToolStrip1.TabIndex = 212
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tlnuevo
        '
        Me.tlnuevo.Image = My.Resources.Resources.page_white
        Me.tlnuevo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlnuevo.Name = "tlnuevo"
        Me.tlnuevo.Size = New System.Drawing.Size(78, 36)
        Me.tlnuevo.Text = "&Nuevo"
        Me.tlnuevo.ToolTipText = "Nuevo archivo de Recolección"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'tlubica
        '
        Me.tlubica.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExistenciaLocalToolStripMenuItem, Me.Deposito1ToolStripMenuItem, Me.Deposito2ToolStripMenuItem, Me.Deposito3ToolStripMenuItem})
        Me.tlubica.Enabled = False
        Me.tlubica.Image = My.Resources.Resources.package
        Me.tlubica.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlubica.Name = "tlubica"
        Me.tlubica.Size = New System.Drawing.Size(45, 36)
        Me.tlubica.ToolTipText = "Ubicación de Inventarios"
        '
        'ExistenciaLocalToolStripMenuItem
        '
        Me.ExistenciaLocalToolStripMenuItem.Name = "ExistenciaLocalToolStripMenuItem"
        Me.ExistenciaLocalToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.ExistenciaLocalToolStripMenuItem.Text = "Existencia Local"
        '
        'Deposito1ToolStripMenuItem
        '
        Me.Deposito1ToolStripMenuItem.Name = "Deposito1ToolStripMenuItem"
        Me.Deposito1ToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.Deposito1ToolStripMenuItem.Text = "Deposito 1"
        '
        'Deposito2ToolStripMenuItem
        '
        Me.Deposito2ToolStripMenuItem.Name = "Deposito2ToolStripMenuItem"
        Me.Deposito2ToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.Deposito2ToolStripMenuItem.Text = "Deposito 2"
        '
        'Deposito3ToolStripMenuItem
        '
        Me.Deposito3ToolStripMenuItem.Name = "Deposito3ToolStripMenuItem"
        Me.Deposito3ToolStripMenuItem.Size = New System.Drawing.Size(156, 22)
        Me.Deposito3ToolStripMenuItem.Text = "Deposito 3"
        '
        'tlf2
        '
        Me.tlf2.Image = My.Resources.Resources.textfield_rename
        Me.tlf2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlf2.Name = "tlf2"
        Me.tlf2.Size = New System.Drawing.Size(55, 36)
        Me.tlf2.Text = "F2"
        Me.tlf2.ToolTipText = "Activar/Desactivar Cantidades"
        '
        'tladvierte
        '
        Me.tladvierte.Image = My.Resources.Resources.table_row_insert
        Me.tladvierte.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tladvierte.Name = "tladvierte"
        Me.tladvierte.Size = New System.Drawing.Size(36, 36)
        Me.tladvierte.ToolTipText = "Advertir o No, si se repite el producto"
        '
        'lbladvierte
        '
        Me.lbladvierte.Name = "lbladvierte"
        Me.lbladvierte.Size = New System.Drawing.Size(61, 36)
        Me.lbladvierte.Text = "Si Advertir"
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
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'tlterminar
        '
        Me.tlterminar.Image = My.Resources.Resources.accept
        Me.tlterminar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlterminar.Name = "tlterminar"
        Me.tlterminar.Size = New System.Drawing.Size(91, 36)
        Me.tlterminar.Text = "&Terminar"
        Me.tlterminar.ToolTipText = "Finaliza el proceso de Recolección"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.arrow_switch
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.ToolTipText = "Exportar el Listado"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.help_here
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton2.ToolTipText = "Ayuda sobre este modulo"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.Image = My.Resources.Resources.door_out
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton9.ToolTipText = "Cerrar esta Ventana"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'lblfilenam
        '
        Me.lblfilenam.Name = "lblfilenam"
        Me.lblfilenam.Size = New System.Drawing.Size(70, 36)
        Me.lblfilenam.Text = "Sin Nombre"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.db1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 2)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 63)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 134.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(698, 332)
        Me.TableLayoutPanel1.TabIndex = 213
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1})
        Me.db1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db1.Location = New System.Drawing.Point(3, 137)
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.Size = New System.Drawing.Size(692, 172)
        Me.db1.TabIndex = 9
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.White
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column1.HeaderText = "Codigo"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lbltipoprod)
        Me.Panel1.Controls.Add(Me.lblcode)
        Me.Panel1.Controls.Add(Me.lblsubdep)
        Me.Panel1.Controls.Add(Me.lbliddep)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lblcontado)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtcant)
        Me.Panel1.Controls.Add(Me.Label30)
        Me.Panel1.Controls.Add(Me.Label32)
        Me.Panel1.Controls.Add(Me.lblproducto)
        Me.Panel1.Controls.Add(Me.txtsearch)
        Me.Panel1.Controls.Add(Me.lblubicaci)
        Me.Panel1.Controls.Add(Me.lbldepartament)
        Me.Panel1.Controls.Add(Me.lblexiste)
        Me.Panel1.Controls.Add(Me.lblfuncion)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(692, 128)
        Me.Panel1.TabIndex = 0
        '
        'lbltipoprod
        '
        Me.lbltipoprod.BackColor = System.Drawing.Color.White
        Me.lbltipoprod.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbltipoprod.ForeColor = System.Drawing.Color.Maroon
        Me.lbltipoprod.Location = New System.Drawing.Point(655, 29)
        Me.lbltipoprod.Name = "lbltipoprod"
        Me.lbltipoprod.Size = New System.Drawing.Size(34, 25)
        Me.lbltipoprod.TabIndex = 332
        Me.lbltipoprod.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblcode
        '
        Me.lblcode.BackColor = System.Drawing.Color.DimGray
        Me.lblcode.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblcode.Location = New System.Drawing.Point(615, 0)
        Me.lblcode.Name = "lblcode"
        Me.lblcode.Size = New System.Drawing.Size(34, 26)
        Me.lblcode.TabIndex = 331
        Me.lblcode.Text = "0"
        Me.lblcode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcode.Visible = False
        '
        'lblsubdep
        '
        Me.lblsubdep.BackColor = System.Drawing.Color.DimGray
        Me.lblsubdep.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsubdep.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblsubdep.Location = New System.Drawing.Point(655, 0)
        Me.lblsubdep.Name = "lblsubdep"
        Me.lblsubdep.Size = New System.Drawing.Size(34, 26)
        Me.lblsubdep.TabIndex = 330
        Me.lblsubdep.Text = "0"
        Me.lblsubdep.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblsubdep.Visible = False
        '
        'lbliddep
        '
        Me.lbliddep.BackColor = System.Drawing.Color.DimGray
        Me.lbliddep.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbliddep.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbliddep.Location = New System.Drawing.Point(394, 29)
        Me.lbliddep.Name = "lbliddep"
        Me.lbliddep.Size = New System.Drawing.Size(34, 27)
        Me.lbliddep.TabIndex = 329
        Me.lbliddep.Text = "0"
        Me.lbliddep.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(443, 89)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(147, 33)
        Me.Label2.TabIndex = 326
        Me.Label2.Text = "Existencia  Recolectada"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblcontado
        '
        Me.lblcontado.BackColor = System.Drawing.Color.White
        Me.lblcontado.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcontado.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblcontado.Location = New System.Drawing.Point(592, 89)
        Me.lblcontado.Name = "lblcontado"
        Me.lblcontado.Size = New System.Drawing.Size(94, 33)
        Me.lblcontado.TabIndex = 325
        Me.lblcontado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.DimGray
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(231, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(197, 27)
        Me.Label1.TabIndex = 324
        Me.Label1.Text = "Producto"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtcant
        '
        Me.txtcant.Enabled = False
        Me.txtcant.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcant.Location = New System.Drawing.Point(104, 89)
        Me.txtcant.MaxLength = 9
        Me.txtcant.Name = "txtcant"
        Me.txtcant.ShortcutsEnabled = False
        Me.txtcant.Size = New System.Drawing.Size(106, 33)
        Me.txtcant.TabIndex = 317
        Me.txtcant.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.SteelBlue
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label30.Location = New System.Drawing.Point(9, 88)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(89, 34)
        Me.Label30.TabIndex = 318
        Me.Label30.Text = "Cantidad"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.SteelBlue
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(9, 29)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(201, 27)
        Me.Label32.TabIndex = 315
        Me.Label32.Text = "Código"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblproducto
        '
        Me.lblproducto.BackColor = System.Drawing.Color.White
        Me.lblproducto.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblproducto.ForeColor = System.Drawing.Color.Black
        Me.lblproducto.Location = New System.Drawing.Point(231, 59)
        Me.lblproducto.Name = "lblproducto"
        Me.lblproducto.Size = New System.Drawing.Size(455, 27)
        Me.lblproducto.TabIndex = 319
        Me.lblproducto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtsearch
        '
        Me.txtsearch.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtsearch.Enabled = False
        Me.txtsearch.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsearch.Location = New System.Drawing.Point(9, 59)
        Me.txtsearch.MaxLength = 15
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.Size = New System.Drawing.Size(200, 27)
        Me.txtsearch.TabIndex = 316
        '
        'lblubicaci
        '
        Me.lblubicaci.BackColor = System.Drawing.Color.Gainsboro
        Me.lblubicaci.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblubicaci.ForeColor = System.Drawing.Color.Black
        Me.lblubicaci.Location = New System.Drawing.Point(232, 89)
        Me.lblubicaci.Name = "lblubicaci"
        Me.lblubicaci.Size = New System.Drawing.Size(119, 33)
        Me.lblubicaci.TabIndex = 323
        Me.lblubicaci.Text = "Sin Ubicación"
        Me.lblubicaci.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbldepartament
        '
        Me.lbldepartament.BackColor = System.Drawing.Color.White
        Me.lbldepartament.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldepartament.Location = New System.Drawing.Point(434, 29)
        Me.lbldepartament.Name = "lbldepartament"
        Me.lbldepartament.Size = New System.Drawing.Size(219, 27)
        Me.lbldepartament.TabIndex = 320
        Me.lbldepartament.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblexiste
        '
        Me.lblexiste.BackColor = System.Drawing.Color.White
        Me.lblexiste.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblexiste.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblexiste.Location = New System.Drawing.Point(352, 89)
        Me.lblexiste.Name = "lblexiste"
        Me.lblexiste.Size = New System.Drawing.Size(85, 33)
        Me.lblexiste.TabIndex = 322
        Me.lblexiste.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblfuncion
        '
        Me.lblfuncion.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.lblfuncion.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblfuncion.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfuncion.ForeColor = System.Drawing.Color.White
        Me.lblfuncion.Location = New System.Drawing.Point(0, 0)
        Me.lblfuncion.Name = "lblfuncion"
        Me.lblfuncion.Size = New System.Drawing.Size(692, 26)
        Me.lblfuncion.TabIndex = 314
        Me.lblfuncion.Text = "Proceso de Conteo de Inventario"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.lbltotalcant, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblitemmax, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 2, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 315)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(692, 14)
        Me.TableLayoutPanel2.TabIndex = 10
        '
        'lbltotalcant
        '
        Me.lbltotalcant.AutoSize = True
        Me.lbltotalcant.Location = New System.Drawing.Point(522, 0)
        Me.lbltotalcant.Name = "lbltotalcant"
        Me.lbltotalcant.Size = New System.Drawing.Size(13, 14)
        Me.lbltotalcant.TabIndex = 3
        Me.lbltotalcant.Text = "0"
        '
        'lblitemmax
        '
        Me.lblitemmax.AutoSize = True
        Me.lblitemmax.Location = New System.Drawing.Point(176, 0)
        Me.lblitemmax.Name = "lblitemmax"
        Me.lblitemmax.Size = New System.Drawing.Size(13, 14)
        Me.lblitemmax.TabIndex = 2
        Me.lblitemmax.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(115, 14)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Items contabilizados"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(349, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(102, 14)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Total Recolectado"
        '
        'ImportarArchivoCSVDeOtrosMediosToolStripMenuItem
        '
        Me.ImportarArchivoCSVDeOtrosMediosToolStripMenuItem.Name = "ImportarArchivoCSVDeOtrosMediosToolStripMenuItem"
        Me.ImportarArchivoCSVDeOtrosMediosToolStripMenuItem.Size = New System.Drawing.Size(278, 22)
        Me.ImportarArchivoCSVDeOtrosMediosToolStripMenuItem.Text = "Importar Archivo CSV de Otros Medios"
        '
        'SelfdataColect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(698, 395)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "SelfdataColect"
        Me.Text = "Recolectar Datos de inventario"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RegresarAVentasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tlnuevo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblfuncion As System.Windows.Forms.Label
    Friend WithEvents txtcant As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents lblproducto As System.Windows.Forms.Label
    Friend WithEvents txtsearch As System.Windows.Forms.TextBox
    Friend WithEvents lblubicaci As System.Windows.Forms.Label
    Friend WithEvents lbldepartament As System.Windows.Forms.Label
    Friend WithEvents lblexiste As System.Windows.Forms.Label
    Friend WithEvents tlf2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblcontado As System.Windows.Forms.Label
    Friend WithEvents DefinirCantidadManualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblfilenam As System.Windows.Forms.ToolStripLabel
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tlterminar As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbliddep As System.Windows.Forms.Label
    Friend WithEvents lblsubdep As System.Windows.Forms.Label
    Friend WithEvents lblcode As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tladvierte As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btndevol1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbladvierte As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbltotalcant As System.Windows.Forms.Label
    Friend WithEvents lblitemmax As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lbltipoprod As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents tlubica As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ExistenciaLocalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Deposito1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Deposito2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Deposito3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportarArchivoCSVDeOtrosMediosToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
