Partial Class ventas
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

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

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacturarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrefacturaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReservarLugarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CambiarLugarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UnirOFusionarAOtraMesaBarraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefinirNombreOTituloDeMesaBarraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CambiarMesoneroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProcesarUnAutoconsumoPorLaTotalidadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminarEstaPosibleVentaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ProductoExtraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EstablecerPrecio2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuitarTodosLosProductosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EscogerCantidadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModoBalanzaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PredefinirPagosMultiplesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConfigurarTablaDeAccesoRapidoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AyudaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnubuscarlista = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnubuscardeparta = New System.Windows.Forms.ToolStripMenuItem()
        Me.MostrarHiperTablaDeProductosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btndeparta = New System.Windows.Forms.ToolStripButton()
        Me.btntabla = New System.Windows.Forms.ToolStripButton()
        Me.cmdprecio2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.tlprefac = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.tldelivery = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbltipo = New System.Windows.Forms.Label()
        Me.lbltable = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblmesname = New System.Windows.Forms.Label()
        Me.lblncliente = New System.Windows.Forms.Label()
        Me.lc2 = New System.Windows.Forms.Label()
        Me.Lc1 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.tlleft = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.tl2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.tl1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtsearch = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtcant = New System.Windows.Forms.TextBox()
        Me.pbimage1 = New System.Windows.Forms.PictureBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbprecio = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblfindexiste = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LBLCODIGO = New System.Windows.Forms.Label()
        Me.lblfind = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblfindtipo = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblfindiva = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lbldepartamento = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.ct1 = New System.Windows.Forms.Label()
        Me.ct2 = New System.Windows.Forms.Label()
        Me.ct3 = New System.Windows.Forms.Label()
        Me.lbladd = New System.Windows.Forms.Label()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.tlfirst = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lblcuenta = New System.Windows.Forms.ToolStripLabel()
        Me.tlnext = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.tllistcuenta = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tlct1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlct2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlct3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlct4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlct5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlct6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlct7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlct8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlct9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlct10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblactivectas = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.tltransfiere = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tlmov1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlmov2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlmov3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlmov4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlmov5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlmov6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlmov7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlmov8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlmov9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlmov10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlquitar1 = New System.Windows.Forms.ToolStripButton()
        Me.tlquitartodo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tlcontorno = New System.Windows.Forms.ToolStripButton()
        Me.tlmsgkit = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblsub = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblprd = New System.Windows.Forms.Label()
        Me.lbldesc1 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblbases = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblexento = New System.Windows.Forms.Label()
        Me.lbldescribeiva = New System.Windows.Forms.Label()
        Me.lblIva1 = New System.Windows.Forms.Label()
        Me.chkservicio = New System.Windows.Forms.CheckBox()
        Me.lblporser = New System.Windows.Forms.Label()
        Me.lblserv1 = New System.Windows.Forms.Label()
        Me.chkotros = New System.Windows.Forms.CheckBox()
        Me.lbliva4 = New System.Windows.Forms.Label()
        Me.lblotroimp = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblretiroefec = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblpropinaV = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.lbltotalarticulos = New System.Windows.Forms.Label()
        Me.lbllaotr = New System.Windows.Forms.Label()
        Me.lbllaotra = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.lbltotalVenta = New System.Windows.Forms.Label()
        Me.tlkey = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button36 = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.Button35 = New System.Windows.Forms.Button()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.Button29 = New System.Windows.Forms.Button()
        Me.Button33 = New System.Windows.Forms.Button()
        Me.Button37 = New System.Windows.Forms.Button()
        Me.Button34 = New System.Windows.Forms.Button()
        Me.dbcuenta = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblcosto = New System.Windows.Forms.Label()
        Me.lblfindcosto = New System.Windows.Forms.Label()
        Me.lblfindCmd = New System.Windows.Forms.Label()
        Me.lblfindDen = New System.Windows.Forms.Label()
        Me.lblotracambia = New System.Windows.Forms.Label()
        Me.lblambitoservicio = New System.Windows.Forms.Label()
        Me.lblcontorno = New System.Windows.Forms.Label()
        Me.lbltablecontrolA = New System.Windows.Forms.Label()
        Me.lbltablecontrolB = New System.Windows.Forms.Label()
        Me.lblmidesc = New System.Windows.Forms.Label()
        Me.lblmiserv = New System.Windows.Forms.Label()
        Me.lblcupnro = New System.Windows.Forms.Label()
        Me.lblb1 = New System.Windows.Forms.Label()
        Me.lblb2 = New System.Windows.Forms.Label()
        Me.lblb3 = New System.Windows.Forms.Label()
        Me.lbli1 = New System.Windows.Forms.Label()
        Me.lbli2 = New System.Windows.Forms.Label()
        Me.lbli3 = New System.Windows.Forms.Label()
        Me.dbchanges = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mc1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.EditarSerialesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModificarProductoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DevolverToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DevolverTodosToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmove = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuitarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.tpl1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.tlleft.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.tl2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.tl1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.pbimage1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip3.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.tlkey.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        CType(Me.dbcuenta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dbchanges, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mc1.SuspendLayout()
        Me.cmove.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem, Me.AyudaToolStripMenuItem})
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FacturarToolStripMenuItem, Me.PrefacturaToolStripMenuItem, Me.ReservarLugarToolStripMenuItem, Me.CambiarLugarToolStripMenuItem, Me.UnirOFusionarAOtraMesaBarraToolStripMenuItem, Me.DefinirNombreOTituloDeMesaBarraToolStripMenuItem, Me.CambiarMesoneroToolStripMenuItem, Me.ToolStripMenuItem1, Me.ProcesarUnAutoconsumoPorLaTotalidadToolStripMenuItem, Me.EliminarEstaPosibleVentaToolStripMenuItem, Me.ToolStripSeparator2, Me.ProductoExtraToolStripMenuItem, Me.EstablecerPrecio2ToolStripMenuItem, Me.QuitarTodosLosProductosToolStripMenuItem, Me.EscogerCantidadToolStripMenuItem, Me.ModoBalanzaToolStripMenuItem, Me.PredefinirPagosMultiplesToolStripMenuItem, Me.ConfigurarTablaDeAccesoRapidoToolStripMenuItem, Me.ToolStripSeparator1, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Text = "Archivo"
        '
        'FacturarToolStripMenuItem
        '
        Me.FacturarToolStripMenuItem.Image = My.Resources.Resources.accept
        Me.FacturarToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FacturarToolStripMenuItem.Name = "FacturarToolStripMenuItem"
        Me.FacturarToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.FacturarToolStripMenuItem.Text = "Facturar"
        '
        'PrefacturaToolStripMenuItem
        '
        Me.PrefacturaToolStripMenuItem.Image = My.Resources.Resources.printer_empty
        Me.PrefacturaToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrefacturaToolStripMenuItem.Name = "PrefacturaToolStripMenuItem"
        Me.PrefacturaToolStripMenuItem.Text = "Prefactura"
        '
        'ReservarLugarToolStripMenuItem
        '
        Me.ReservarLugarToolStripMenuItem.Name = "ReservarLugarToolStripMenuItem"
        Me.ReservarLugarToolStripMenuItem.Text = "Reservar Lugar"
        '
        'CambiarLugarToolStripMenuItem
        '
        Me.CambiarLugarToolStripMenuItem.Image = My.Resources.Resources.arrow_switch
        Me.CambiarLugarToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CambiarLugarToolStripMenuItem.Name = "CambiarLugarToolStripMenuItem"
        Me.CambiarLugarToolStripMenuItem.Text = "Cambiar Lugar"
        '
        'UnirOFusionarAOtraMesaBarraToolStripMenuItem
        '
        Me.UnirOFusionarAOtraMesaBarraToolStripMenuItem.Name = "UnirOFusionarAOtraMesaBarraToolStripMenuItem"
        Me.UnirOFusionarAOtraMesaBarraToolStripMenuItem.Text = "Unir o Fusionar a otra Mesa/Barra"
        '
        'DefinirNombreOTituloDeMesaBarraToolStripMenuItem
        '
        Me.DefinirNombreOTituloDeMesaBarraToolStripMenuItem.Image = My.Resources.Resources.textfield_rename
        Me.DefinirNombreOTituloDeMesaBarraToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.DefinirNombreOTituloDeMesaBarraToolStripMenuItem.Name = "DefinirNombreOTituloDeMesaBarraToolStripMenuItem"
        Me.DefinirNombreOTituloDeMesaBarraToolStripMenuItem.Text = "Definir Nombre o Título de Mesa/Barra"
        '
        'CambiarMesoneroToolStripMenuItem
        '
        Me.CambiarMesoneroToolStripMenuItem.Name = "CambiarMesoneroToolStripMenuItem"
        Me.CambiarMesoneroToolStripMenuItem.Text = "Quitar Mesonero"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = My.Resources.Resources.editcom
        Me.ToolStripMenuItem1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "Enviar Comanda a Cocina"
        '
        'ProcesarUnAutoconsumoPorLaTotalidadToolStripMenuItem
        '
        Me.ProcesarUnAutoconsumoPorLaTotalidadToolStripMenuItem.Name = "ProcesarUnAutoconsumoPorLaTotalidadToolStripMenuItem"
        Me.ProcesarUnAutoconsumoPorLaTotalidadToolStripMenuItem.Text = "Procesar un Autoconsumo por la Totalidad"
        '
        'EliminarEstaPosibleVentaToolStripMenuItem
        '
        Me.EliminarEstaPosibleVentaToolStripMenuItem.Name = "EliminarEstaPosibleVentaToolStripMenuItem"
        Me.EliminarEstaPosibleVentaToolStripMenuItem.Text = "Eliminar esta Posible Venta"
        Me.EliminarEstaPosibleVentaToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'ProductoExtraToolStripMenuItem
        '
        Me.ProductoExtraToolStripMenuItem.Image = My.Resources.Resources.add
        Me.ProductoExtraToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ProductoExtraToolStripMenuItem.Name = "ProductoExtraToolStripMenuItem"
        Me.ProductoExtraToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.ProductoExtraToolStripMenuItem.Text = "Producto Extra"
        '
        'EstablecerPrecio2ToolStripMenuItem
        '
        Me.EstablecerPrecio2ToolStripMenuItem.Image = My.Resources.Resources.code_price
        Me.EstablecerPrecio2ToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.EstablecerPrecio2ToolStripMenuItem.Name = "EstablecerPrecio2ToolStripMenuItem"
        Me.EstablecerPrecio2ToolStripMenuItem.Text = "Establecer Precio 2"
        '
        'QuitarTodosLosProductosToolStripMenuItem
        '
        Me.QuitarTodosLosProductosToolStripMenuItem.Image = My.Resources.Resources.delete
        Me.QuitarTodosLosProductosToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.QuitarTodosLosProductosToolStripMenuItem.Name = "QuitarTodosLosProductosToolStripMenuItem"
        Me.QuitarTodosLosProductosToolStripMenuItem.Text = "Quitar Todos los Productos"
        '
        'EscogerCantidadToolStripMenuItem
        '
        Me.EscogerCantidadToolStripMenuItem.Name = "EscogerCantidadToolStripMenuItem"
        Me.EscogerCantidadToolStripMenuItem.Text = "Escoger Cantidad"
        '
        'ModoBalanzaToolStripMenuItem
        '
        Me.ModoBalanzaToolStripMenuItem.Name = "ModoBalanzaToolStripMenuItem"
        Me.ModoBalanzaToolStripMenuItem.Text = "Modo Balanza"
        '
        'PredefinirPagosMultiplesToolStripMenuItem
        '
        Me.PredefinirPagosMultiplesToolStripMenuItem.Name = "PredefinirPagosMultiplesToolStripMenuItem"
        Me.PredefinirPagosMultiplesToolStripMenuItem.Text = "Predefinir Pagos Multiples"
        '
        'ConfigurarTablaDeAccesoRapidoToolStripMenuItem
        '
        Me.ConfigurarTablaDeAccesoRapidoToolStripMenuItem.Image = My.Resources.Resources.table_refresh
        Me.ConfigurarTablaDeAccesoRapidoToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ConfigurarTablaDeAccesoRapidoToolStripMenuItem.Name = "ConfigurarTablaDeAccesoRapidoToolStripMenuItem"
        Me.ConfigurarTablaDeAccesoRapidoToolStripMenuItem.Text = "Configurar Tabla de Acceso Rápido"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Image = My.Resources.Resources.door_out
        Me.SalirToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Text = "Salir"
        '
        'AyudaToolStripMenuItem
        '
        Me.AyudaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnubuscarlista, Me.mnubuscardeparta, Me.MostrarHiperTablaDeProductosToolStripMenuItem, Me.ToolStripSeparator3, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4})
        Me.AyudaToolStripMenuItem.Name = "AyudaToolStripMenuItem"
        Me.AyudaToolStripMenuItem.Text = "Ayuda"
        '
        'mnubuscarlista
        '
        Me.mnubuscarlista.Image = My.Resources.Resources.buscar
        Me.mnubuscarlista.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnubuscarlista.Name = "mnubuscarlista"
        Me.mnubuscarlista.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.mnubuscarlista.Text = "Buscar en Listado de Productos"
        '
        'mnubuscardeparta
        '
        Me.mnubuscardeparta.Name = "mnubuscardeparta"
        Me.mnubuscardeparta.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.mnubuscardeparta.Text = "Buscar por Departamentos"
        '
        'MostrarHiperTablaDeProductosToolStripMenuItem
        '
        Me.MostrarHiperTablaDeProductosToolStripMenuItem.Image = My.Resources.Resources.table
        Me.MostrarHiperTablaDeProductosToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MostrarHiperTablaDeProductosToolStripMenuItem.Name = "MostrarHiperTablaDeProductosToolStripMenuItem"
        Me.MostrarHiperTablaDeProductosToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.MostrarHiperTablaDeProductosToolStripMenuItem.Text = "Mostrar Hiper Tabla de Productos"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Image = My.Resources.Resources.cash
        Me.ToolStripMenuItem3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Text = "Abrir Cajón de Dinero"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Text = "Calculadora"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btndeparta, Me.btntabla, Me.cmdprecio2, Me.ToolStripSeparator5, Me.ToolStripButton6, Me.ToolStripSeparator6, Me.ToolStripButton9, Me.ToolStripButton2, Me.tlprefac, Me.ToolStripButton4, Me.ToolStripButton5, Me.ToolStripButton3, Me.ToolStripButton8, Me.ToolStripSeparator4, Me.tldelivery, Me.ToolStripButton7})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'btndeparta
        '
        Me.btndeparta.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.ImageAndText
        Me.btndeparta.Image = My.Resources.Resources.folder_table
        Me.btndeparta.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btndeparta.Name = "btndeparta"
        Me.btndeparta.Text = "Depart."
        Me.btndeparta.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btndeparta.ToolTipText = "Departamentos"
        '
        'btntabla
        '
        Me.btntabla.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btntabla.Image = My.Resources.Resources.table
        Me.btntabla.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btntabla.Name = "btntabla"
        Me.btntabla.Text = "HTable"
        Me.btntabla.ToolTipText = "Hiper Tabla de Productos"
        '
        'cmdprecio2
        '
        Me.cmdprecio2.Image = My.Resources.Resources.code_price
        Me.cmdprecio2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdprecio2.Name = "cmdprecio2"
        Me.cmdprecio2.Text = "Precio 2"
        Me.cmdprecio2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Image = My.Resources.Resources.add
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Text = "Extra"
        Me.ToolStripButton6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton6.ToolTipText = "Producto Extra"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.Image = My.Resources.Resources.buscar
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Text = "Buscar"
        Me.ToolStripButton9.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton9.ToolTipText = "Buscar en Listado de Productos"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.accept
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Text = "Facturar"
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'tlprefac
        '
        Me.tlprefac.Image = My.Resources.Resources.printer_empty
        Me.tlprefac.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlprefac.Name = "tlprefac"
        Me.tlprefac.Text = "Prefactura"
        Me.tlprefac.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = My.Resources.Resources.arrow_switch
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Text = "Cambiar"
        Me.ToolStripButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton4.ToolTipText = "Cambiar Lugar"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = My.Resources.Resources.table_row_insert
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Text = "Unir"
        Me.ToolStripButton5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton5.ToolTipText = "Unir o Fusionar a otra Mesa/Barra"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = My.Resources.Resources.button_tables_reserve
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Text = "Reservar"
        Me.ToolStripButton3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton3.ToolTipText = "Reservar Lugar"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Image = My.Resources.Resources.editcom
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Text = "Comanda"
        Me.ToolStripButton8.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton8.ToolTipText = "Enviar Comanda a Cocina"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'tldelivery
        '
        Me.tldelivery.Image = My.Resources.Resources.button_delivery
        Me.tldelivery.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tldelivery.Name = "tldelivery"
        Me.tldelivery.Text = "Delivery"
        Me.tldelivery.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tldelivery.ToolTipText = "Datos del Despacho"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Image = My.Resources.Resources.door_out
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Text = "Salir"
        Me.ToolStripButton7.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Lc1)
        Me.Panel1.Controls.Add(Me.lc2)
        Me.Panel1.Controls.Add(Me.lblncliente)
        Me.Panel1.Controls.Add(Me.lblmesname)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.lbltable)
        Me.Panel1.Controls.Add(Me.lbltipo)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1016, 34)
        Me.Panel1.TabIndex = 0
        '
        'lbltipo
        '
        Me.lbltipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltipo.ForeColor = System.Drawing.Color.White
        Me.lbltipo.Location = New System.Drawing.Point(4, 2)
        Me.lbltipo.Name = "lbltipo"
        Me.lbltipo.Size = New System.Drawing.Size(84, 26)
        Me.lbltipo.TabIndex = 0
        Me.lbltipo.Text = "Rapida"
        Me.lbltipo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltable
        '
        Me.lbltable.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltable.ForeColor = System.Drawing.Color.White
        Me.lbltable.Location = New System.Drawing.Point(94, 2)
        Me.lbltable.Name = "lbltable"
        Me.lbltable.Size = New System.Drawing.Size(48, 26)
        Me.lbltable.TabIndex = 1
        Me.lbltable.Text = "0"
        Me.lbltable.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(148, 2)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(75, 26)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "Mesonero"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblmesname
        '
        Me.lblmesname.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmesname.ForeColor = System.Drawing.Color.Yellow
        Me.lblmesname.Location = New System.Drawing.Point(229, 2)
        Me.lblmesname.Name = "lblmesname"
        Me.lblmesname.Size = New System.Drawing.Size(156, 26)
        Me.lblmesname.TabIndex = 3
        Me.lblmesname.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblncliente
        '
        Me.lblncliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblncliente.ForeColor = System.Drawing.Color.White
        Me.lblncliente.Location = New System.Drawing.Point(391, 2)
        Me.lblncliente.Name = "lblncliente"
        Me.lblncliente.Size = New System.Drawing.Size(210, 26)
        Me.lblncliente.TabIndex = 4
        Me.lblncliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lc2
        '
        Me.lc2.ForeColor = System.Drawing.Color.White
        Me.lc2.Location = New System.Drawing.Point(607, 2)
        Me.lc2.Name = "lc2"
        Me.lc2.Size = New System.Drawing.Size(48, 26)
        Me.lc2.TabIndex = 5
        Me.lc2.Text = "Total"
        Me.lc2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lc1
        '
        Me.Lc1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lc1.ForeColor = System.Drawing.Color.Yellow
        Me.Lc1.Location = New System.Drawing.Point(661, 2)
        Me.Lc1.Name = "Lc1"
        Me.Lc1.Size = New System.Drawing.Size(156, 26)
        Me.Lc1.TabIndex = 6
        Me.Lc1.Text = "0"
        Me.Lc1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 44.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 56.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.tlleft, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel5, 1, 0)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.TabIndex = 1
        '
        'tlleft
        '
        Me.tlleft.ColumnCount = 1
        Me.tlleft.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlleft.Controls.Add(Me.Panel2, 0, 0)
        Me.tlleft.Controls.Add(Me.Panel3, 0, 1)
        Me.tlleft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlleft.Name = "tlleft"
        Me.tlleft.RowCount = 2
        Me.tlleft.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.tlleft.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlleft.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.tl2)
        Me.Panel2.AutoScroll = True
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.TabIndex = 0
        '
        'tl2
        '
        Me.tl2.ColumnCount = 1
        Me.tl2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tl2.AutoSize = True
        Me.tl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.tl2.Name = "tl2"
        Me.tl2.RowCount = 1
        Me.tl2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tl2.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.tl1)
        Me.Panel3.AutoScroll = True
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.TabIndex = 1
        '
        'tl1
        '
        Me.tl1.ColumnCount = 1
        Me.tl1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tl1.AutoSize = True
        Me.tl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.tl1.Name = "tl1"
        Me.tl1.RowCount = 1
        Me.tl1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tl1.TabIndex = 0
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.dbcuenta)
        Me.Panel5.Controls.Add(Me.TableLayoutPanel7)
        Me.Panel5.Controls.Add(Me.ToolStrip3)
        Me.Panel5.Controls.Add(Me.lbladd)
        Me.Panel5.Controls.Add(Me.Panel8)
        Me.Panel5.Controls.Add(Me.Label113)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Name = "Panel5"
        Me.Panel5.TabIndex = 1
        '
        'Label113
        '
        Me.Label113.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label113.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.ForeColor = System.Drawing.Color.White
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(480, 20)
        Me.Label113.TabIndex = 0
        Me.Label113.Text = "Datos del Producto"
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.ct3)
        Me.Panel8.Controls.Add(Me.ct2)
        Me.Panel8.Controls.Add(Me.ct1)
        Me.Panel8.Controls.Add(Me.Label28)
        Me.Panel8.Controls.Add(Me.lbldepartamento)
        Me.Panel8.Controls.Add(Me.Label16)
        Me.Panel8.Controls.Add(Me.lblfindiva)
        Me.Panel8.Controls.Add(Me.Label15)
        Me.Panel8.Controls.Add(Me.lblfindtipo)
        Me.Panel8.Controls.Add(Me.Label14)
        Me.Panel8.Controls.Add(Me.lblfind)
        Me.Panel8.Controls.Add(Me.LBLCODIGO)
        Me.Panel8.Controls.Add(Me.Label6)
        Me.Panel8.Controls.Add(Me.lblfindexiste)
        Me.Panel8.Controls.Add(Me.Label13)
        Me.Panel8.Controls.Add(Me.cmbprecio)
        Me.Panel8.Controls.Add(Me.Label5)
        Me.Panel8.Controls.Add(Me.pbimage1)
        Me.Panel8.Controls.Add(Me.txtcant)
        Me.Panel8.Controls.Add(Me.Label8)
        Me.Panel8.Controls.Add(Me.txtsearch)
        Me.Panel8.Controls.Add(Me.Label1)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(480, 128)
        Me.Panel8.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(2, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Código:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtsearch
        '
        Me.txtsearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsearch.Location = New System.Drawing.Point(82, 4)
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.Size = New System.Drawing.Size(154, 20)
        Me.txtsearch.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(242, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(74, 20)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Cantidad:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcant
        '
        Me.txtcant.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcant.Location = New System.Drawing.Point(322, 4)
        Me.txtcant.Name = "txtcant"
        Me.txtcant.Size = New System.Drawing.Size(74, 20)
        Me.txtcant.TabIndex = 3
        Me.txtcant.Text = "1"
        Me.txtcant.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pbimage1
        '
        Me.pbimage1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbimage1.Location = New System.Drawing.Point(402, 4)
        Me.pbimage1.Name = "pbimage1"
        Me.pbimage1.Size = New System.Drawing.Size(74, 68)
        Me.pbimage1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbimage1.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(2, 28)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 20)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Bs"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbprecio
        '
        Me.cmbprecio.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbprecio.Location = New System.Drawing.Point(82, 28)
        Me.cmbprecio.Name = "cmbprecio"
        Me.cmbprecio.Size = New System.Drawing.Size(154, 20)
        Me.cmbprecio.TabIndex = 6
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(242, 28)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(74, 20)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "Existencia:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblfindexiste
        '
        Me.lblfindexiste.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblfindexiste.Location = New System.Drawing.Point(322, 28)
        Me.lblfindexiste.Name = "lblfindexiste"
        Me.lblfindexiste.Size = New System.Drawing.Size(74, 20)
        Me.lblfindexiste.TabIndex = 8
        Me.lblfindexiste.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(2, 52)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 20)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Producto:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LBLCODIGO
        '
        Me.LBLCODIGO.Location = New System.Drawing.Point(82, 52)
        Me.LBLCODIGO.Name = "LBLCODIGO"
        Me.LBLCODIGO.Size = New System.Drawing.Size(74, 20)
        Me.LBLCODIGO.TabIndex = 10
        Me.LBLCODIGO.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblfind
        '
        Me.lblfind.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfind.ForeColor = System.Drawing.Color.Navy
        Me.lblfind.Location = New System.Drawing.Point(162, 52)
        Me.lblfind.Name = "lblfind"
        Me.lblfind.Size = New System.Drawing.Size(234, 20)
        Me.lblfind.TabIndex = 11
        Me.lblfind.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(2, 76)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(74, 20)
        Me.Label14.TabIndex = 12
        Me.Label14.Text = "Unidad:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblfindtipo
        '
        Me.lblfindtipo.Location = New System.Drawing.Point(82, 76)
        Me.lblfindtipo.Name = "lblfindtipo"
        Me.lblfindtipo.Size = New System.Drawing.Size(74, 20)
        Me.lblfindtipo.TabIndex = 13
        Me.lblfindtipo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(162, 76)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(74, 20)
        Me.Label15.TabIndex = 14
        Me.Label15.Text = "Impuesto:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblfindiva
        '
        Me.lblfindiva.Location = New System.Drawing.Point(242, 76)
        Me.lblfindiva.Name = "lblfindiva"
        Me.lblfindiva.Size = New System.Drawing.Size(74, 20)
        Me.lblfindiva.TabIndex = 15
        Me.lblfindiva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(322, 76)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(74, 20)
        Me.Label16.TabIndex = 16
        Me.Label16.Text = "Dpto.:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbldepartamento
        '
        Me.lbldepartamento.Location = New System.Drawing.Point(402, 76)
        Me.lbldepartamento.Name = "lbldepartamento"
        Me.lbldepartamento.Size = New System.Drawing.Size(74, 20)
        Me.lbldepartamento.TabIndex = 17
        Me.lbldepartamento.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(2, 100)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(74, 20)
        Me.Label28.TabIndex = 18
        Me.Label28.Text = "Contornos:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ct1
        '
        Me.ct1.ForeColor = System.Drawing.Color.DarkRed
        Me.ct1.Location = New System.Drawing.Point(82, 100)
        Me.ct1.Name = "ct1"
        Me.ct1.Size = New System.Drawing.Size(122, 20)
        Me.ct1.TabIndex = 19
        Me.ct1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ct2
        '
        Me.ct2.ForeColor = System.Drawing.Color.DarkRed
        Me.ct2.Location = New System.Drawing.Point(210, 100)
        Me.ct2.Name = "ct2"
        Me.ct2.Size = New System.Drawing.Size(122, 20)
        Me.ct2.TabIndex = 20
        Me.ct2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ct3
        '
        Me.ct3.ForeColor = System.Drawing.Color.DarkRed
        Me.ct3.Location = New System.Drawing.Point(338, 100)
        Me.ct3.Name = "ct3"
        Me.ct3.Size = New System.Drawing.Size(130, 20)
        Me.ct3.TabIndex = 21
        Me.ct3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbladd
        '
        Me.lbladd.BackColor = System.Drawing.Color.LightGray
        Me.lbladd.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbladd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbladd.ForeColor = System.Drawing.Color.Navy
        Me.lbladd.Name = "lbladd"
        Me.lbladd.Size = New System.Drawing.Size(480, 24)
        Me.lbladd.TabIndex = 2
        Me.lbladd.Text = "Escriba el Código y Presione Intro"
        Me.lbladd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlfirst, Me.ToolStripSeparator8, Me.ToolStripLabel1, Me.lblcuenta, Me.tlnext, Me.ToolStripSeparator9, Me.tllistcuenta, Me.lblactivectas, Me.ToolStripSeparator10, Me.tltransfiere, Me.ToolStripSeparator11, Me.tlquitar1, Me.tlquitartodo, Me.ToolStripSeparator7, Me.tlcontorno, Me.tlmsgkit})
        Me.ToolStrip3.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolStrip3.Name = "ToolStrip3"
        '
        'tlfirst
        '
        Me.tlfirst.Name = "tlfirst"
        Me.tlfirst.Text = "<<"
        Me.tlfirst.ToolTipText = "Primera Cuenta"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Text = "Cuenta:"
        '
        'lblcuenta
        '
        Me.lblcuenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcuenta.Name = "lblcuenta"
        Me.lblcuenta.Text = "1"
        '
        'tlnext
        '
        Me.tlnext.Name = "tlnext"
        Me.tlnext.Text = ">>"
        Me.tlnext.ToolTipText = "Cuenta Siguiente"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        '
        'tllistcuenta
        '
        Me.tllistcuenta.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlct1, Me.tlct2, Me.tlct3, Me.tlct4, Me.tlct5, Me.tlct6, Me.tlct7, Me.tlct8, Me.tlct9, Me.tlct10})
        Me.tllistcuenta.Name = "tllistcuenta"
        Me.tllistcuenta.Text = "Cuentas"
        '
        'tlct1
        '
        Me.tlct1.Name = "tlct1"
        Me.tlct1.Text = "Cuenta 1"
        '
        'tlct2
        '
        Me.tlct2.Name = "tlct2"
        Me.tlct2.Text = "Cuenta 2"
        '
        'tlct3
        '
        Me.tlct3.Name = "tlct3"
        Me.tlct3.Text = "Cuenta 3"
        '
        'tlct4
        '
        Me.tlct4.Name = "tlct4"
        Me.tlct4.Text = "Cuenta 4"
        '
        'tlct5
        '
        Me.tlct5.Name = "tlct5"
        Me.tlct5.Text = "Cuenta 5"
        '
        'tlct6
        '
        Me.tlct6.Name = "tlct6"
        Me.tlct6.Text = "Cuenta 6"
        '
        'tlct7
        '
        Me.tlct7.Name = "tlct7"
        Me.tlct7.Text = "Cuenta 7"
        '
        'tlct8
        '
        Me.tlct8.Name = "tlct8"
        Me.tlct8.Text = "Cuenta 8"
        '
        'tlct9
        '
        Me.tlct9.Name = "tlct9"
        Me.tlct9.Text = "Cuenta 9"
        '
        'tlct10
        '
        Me.tlct10.Name = "tlct10"
        Me.tlct10.Text = "Cuenta 10"
        '
        'lblactivectas
        '
        Me.lblactivectas.Name = "lblactivectas"
        Me.lblactivectas.Text = ""
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        '
        'tltransfiere
        '
        Me.tltransfiere.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlmov1, Me.tlmov2, Me.tlmov3, Me.tlmov4, Me.tlmov5, Me.tlmov6, Me.tlmov7, Me.tlmov8, Me.tlmov9, Me.tlmov10})
        Me.tltransfiere.Image = My.Resources.Resources.arrow_switch
        Me.tltransfiere.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tltransfiere.Name = "tltransfiere"
        Me.tltransfiere.Text = "Transferir"
        '
        'tlmov1
        '
        Me.tlmov1.Name = "tlmov1"
        Me.tlmov1.Text = "A Cuenta 1"
        '
        'tlmov2
        '
        Me.tlmov2.Name = "tlmov2"
        Me.tlmov2.Text = "A Cuenta 2"
        '
        'tlmov3
        '
        Me.tlmov3.Name = "tlmov3"
        Me.tlmov3.Text = "A Cuenta 3"
        '
        'tlmov4
        '
        Me.tlmov4.Name = "tlmov4"
        Me.tlmov4.Text = "A Cuenta 4"
        '
        'tlmov5
        '
        Me.tlmov5.Name = "tlmov5"
        Me.tlmov5.Text = "A Cuenta 5"
        '
        'tlmov6
        '
        Me.tlmov6.Name = "tlmov6"
        Me.tlmov6.Text = "A Cuenta 6"
        '
        'tlmov7
        '
        Me.tlmov7.Name = "tlmov7"
        Me.tlmov7.Text = "A Cuenta 7"
        '
        'tlmov8
        '
        Me.tlmov8.Name = "tlmov8"
        Me.tlmov8.Text = "A Cuenta 8"
        '
        'tlmov9
        '
        Me.tlmov9.Name = "tlmov9"
        Me.tlmov9.Text = "A Cuenta 9"
        '
        'tlmov10
        '
        Me.tlmov10.Name = "tlmov10"
        Me.tlmov10.Text = "A Cuenta 10"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        '
        'tlquitar1
        '
        Me.tlquitar1.Image = My.Resources.Resources.delete1
        Me.tlquitar1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlquitar1.Name = "tlquitar1"
        Me.tlquitar1.Text = "Quitar"
        Me.tlquitar1.ToolTipText = "Quitar uno o varios productos"
        '
        'tlquitartodo
        '
        Me.tlquitartodo.Image = My.Resources.Resources.delete
        Me.tlquitartodo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlquitartodo.Name = "tlquitartodo"
        Me.tlquitartodo.Text = "Quitar Todo"
        Me.tlquitartodo.ToolTipText = "Quitar Todos los Productos"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'tlcontorno
        '
        Me.tlcontorno.Image = My.Resources.Resources.package
        Me.tlcontorno.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlcontorno.Name = "tlcontorno"
        Me.tlcontorno.Text = "Contorno"
        Me.tlcontorno.ToolTipText = "Contornos del Producto"
        '
        'tlmsgkit
        '
        Me.tlmsgkit.Image = My.Resources.Resources.comment
        Me.tlmsgkit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlmsgkit.Name = "tlmsgkit"
        Me.tlmsgkit.Text = "Mensaje"
        Me.tlmsgkit.ToolTipText = "Mensaje a Cocina"
        '
        'TableLayoutPanel7
        '
        Me.TableLayoutPanel7.ColumnCount = 2
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 62.0!))
        Me.TableLayoutPanel7.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 38.0!))
        Me.TableLayoutPanel7.Controls.Add(Me.Panel4, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.tlkey, 1, 0)
        Me.TableLayoutPanel7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        Me.TableLayoutPanel7.RowCount = 1
        Me.TableLayoutPanel7.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel7.Size = New System.Drawing.Size(480, 276)
        Me.TableLayoutPanel7.TabIndex = 3
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.lbltotalVenta)
        Me.Panel4.Controls.Add(Me.Label27)
        Me.Panel4.Controls.Add(Me.lbllaotra)
        Me.Panel4.Controls.Add(Me.lbllaotr)
        Me.Panel4.Controls.Add(Me.lbltotalarticulos)
        Me.Panel4.Controls.Add(Me.Label29)
        Me.Panel4.Controls.Add(Me.lblpropinaV)
        Me.Panel4.Controls.Add(Me.Label18)
        Me.Panel4.Controls.Add(Me.lblretiroefec)
        Me.Panel4.Controls.Add(Me.Label11)
        Me.Panel4.Controls.Add(Me.lblotroimp)
        Me.Panel4.Controls.Add(Me.lbliva4)
        Me.Panel4.Controls.Add(Me.chkotros)
        Me.Panel4.Controls.Add(Me.lblserv1)
        Me.Panel4.Controls.Add(Me.lblporser)
        Me.Panel4.Controls.Add(Me.chkservicio)
        Me.Panel4.Controls.Add(Me.lblIva1)
        Me.Panel4.Controls.Add(Me.lbldescribeiva)
        Me.Panel4.Controls.Add(Me.lblexento)
        Me.Panel4.Controls.Add(Me.Label9)
        Me.Panel4.Controls.Add(Me.lblbases)
        Me.Panel4.Controls.Add(Me.Label12)
        Me.Panel4.Controls.Add(Me.lbldesc1)
        Me.Panel4.Controls.Add(Me.lblprd)
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Controls.Add(Me.lblsub)
        Me.Panel4.Controls.Add(Me.Label10)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Name = "Panel4"
        Me.Panel4.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(2, 4)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(138, 16)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Sub Total Bs"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblsub
        '
        Me.lblsub.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblsub.Location = New System.Drawing.Point(194, 4)
        Me.lblsub.Name = "lblsub"
        Me.lblsub.Size = New System.Drawing.Size(90, 16)
        Me.lblsub.TabIndex = 1
        Me.lblsub.Text = "0"
        Me.lblsub.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(2, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(138, 16)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Descuento %"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblprd
        '
        Me.lblprd.Location = New System.Drawing.Point(146, 24)
        Me.lblprd.Name = "lblprd"
        Me.lblprd.Size = New System.Drawing.Size(42, 16)
        Me.lblprd.TabIndex = 3
        Me.lblprd.Text = "0"
        Me.lblprd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbldesc1
        '
        Me.lbldesc1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbldesc1.Location = New System.Drawing.Point(194, 24)
        Me.lbldesc1.Name = "lbldesc1"
        Me.lbldesc1.Size = New System.Drawing.Size(90, 16)
        Me.lbldesc1.TabIndex = 4
        Me.lbldesc1.Text = "0"
        Me.lbldesc1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(2, 44)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(138, 16)
        Me.Label12.TabIndex = 5
        Me.Label12.Text = "Base Imp"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblbases
        '
        Me.lblbases.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblbases.Location = New System.Drawing.Point(194, 44)
        Me.lblbases.Name = "lblbases"
        Me.lblbases.Size = New System.Drawing.Size(90, 16)
        Me.lblbases.TabIndex = 6
        Me.lblbases.Text = "0"
        Me.lblbases.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(2, 64)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(138, 16)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Exento"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblexento
        '
        Me.lblexento.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblexento.Location = New System.Drawing.Point(194, 64)
        Me.lblexento.Name = "lblexento"
        Me.lblexento.Size = New System.Drawing.Size(90, 16)
        Me.lblexento.TabIndex = 8
        Me.lblexento.Text = "0"
        Me.lblexento.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbldescribeiva
        '
        Me.lbldescribeiva.Location = New System.Drawing.Point(2, 84)
        Me.lbldescribeiva.Name = "lbldescribeiva"
        Me.lbldescribeiva.Size = New System.Drawing.Size(138, 16)
        Me.lbldescribeiva.TabIndex = 9
        Me.lbldescribeiva.Text = "IVA"
        Me.lbldescribeiva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIva1
        '
        Me.lblIva1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblIva1.Location = New System.Drawing.Point(194, 84)
        Me.lblIva1.Name = "lblIva1"
        Me.lblIva1.Size = New System.Drawing.Size(90, 16)
        Me.lblIva1.TabIndex = 10
        Me.lblIva1.Text = "0"
        Me.lblIva1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkservicio
        '
        Me.chkservicio.AutoCheck = False
        Me.chkservicio.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkservicio.Location = New System.Drawing.Point(2, 104)
        Me.chkservicio.Name = "chkservicio"
        Me.chkservicio.Size = New System.Drawing.Size(138, 16)
        Me.chkservicio.TabIndex = 11
        Me.chkservicio.Text = "Servicio %"
        Me.chkservicio.UseVisualStyleBackColor = True
        '
        'lblporser
        '
        Me.lblporser.Location = New System.Drawing.Point(146, 104)
        Me.lblporser.Name = "lblporser"
        Me.lblporser.Size = New System.Drawing.Size(42, 16)
        Me.lblporser.TabIndex = 12
        Me.lblporser.Text = "0"
        Me.lblporser.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblserv1
        '
        Me.lblserv1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblserv1.Location = New System.Drawing.Point(194, 104)
        Me.lblserv1.Name = "lblserv1"
        Me.lblserv1.Size = New System.Drawing.Size(90, 16)
        Me.lblserv1.TabIndex = 13
        Me.lblserv1.Text = "0"
        Me.lblserv1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkotros
        '
        Me.chkotros.AutoCheck = False
        Me.chkotros.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkotros.Location = New System.Drawing.Point(2, 124)
        Me.chkotros.Name = "chkotros"
        Me.chkotros.Size = New System.Drawing.Size(138, 16)
        Me.chkotros.TabIndex = 14
        Me.chkotros.Text = "Otros Imp. %"
        Me.chkotros.UseVisualStyleBackColor = True
        '
        'lbliva4
        '
        Me.lbliva4.Location = New System.Drawing.Point(146, 124)
        Me.lbliva4.Name = "lbliva4"
        Me.lbliva4.Size = New System.Drawing.Size(42, 16)
        Me.lbliva4.TabIndex = 15
        Me.lbliva4.Text = "0"
        Me.lbliva4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblotroimp
        '
        Me.lblotroimp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblotroimp.Location = New System.Drawing.Point(194, 124)
        Me.lblotroimp.Name = "lblotroimp"
        Me.lblotroimp.Size = New System.Drawing.Size(90, 16)
        Me.lblotroimp.TabIndex = 16
        Me.lblotroimp.Text = "0"
        Me.lblotroimp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(2, 144)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(138, 16)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "Retiro de Efectivo"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblretiroefec
        '
        Me.lblretiroefec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblretiroefec.Location = New System.Drawing.Point(194, 144)
        Me.lblretiroefec.Name = "lblretiroefec"
        Me.lblretiroefec.Size = New System.Drawing.Size(90, 16)
        Me.lblretiroefec.TabIndex = 18
        Me.lblretiroefec.Text = "0"
        Me.lblretiroefec.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(2, 164)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(138, 16)
        Me.Label18.TabIndex = 19
        Me.Label18.Text = "Propina"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblpropinaV
        '
        Me.lblpropinaV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblpropinaV.Location = New System.Drawing.Point(194, 164)
        Me.lblpropinaV.Name = "lblpropinaV"
        Me.lblpropinaV.Size = New System.Drawing.Size(90, 16)
        Me.lblpropinaV.TabIndex = 20
        Me.lblpropinaV.Text = "0"
        Me.lblpropinaV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(2, 184)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(138, 16)
        Me.Label29.TabIndex = 21
        Me.Label29.Text = "Artículos"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotalarticulos
        '
        Me.lbltotalarticulos.Location = New System.Drawing.Point(194, 184)
        Me.lbltotalarticulos.Name = "lbltotalarticulos"
        Me.lbltotalarticulos.Size = New System.Drawing.Size(90, 16)
        Me.lbltotalarticulos.TabIndex = 22
        Me.lbltotalarticulos.Text = "0"
        Me.lbltotalarticulos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbllaotr
        '
        Me.lbllaotr.Location = New System.Drawing.Point(2, 204)
        Me.lbllaotr.Name = "lbllaotr"
        Me.lbllaotr.Size = New System.Drawing.Size(186, 16)
        Me.lbllaotr.TabIndex = 23
        Me.lbllaotr.Text = "Total Otras Cuentas"
        Me.lbllaotr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbllaotra
        '
        Me.lbllaotra.Location = New System.Drawing.Point(194, 204)
        Me.lbllaotra.Name = "lbllaotra"
        Me.lbllaotra.Size = New System.Drawing.Size(90, 16)
        Me.lbllaotra.TabIndex = 24
        Me.lbllaotra.Text = "0"
        Me.lbllaotra.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(2, 224)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(138, 26)
        Me.Label27.TabIndex = 25
        Me.Label27.Text = "Total Cuenta"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotalVenta
        '
        Me.lbltotalVenta.BackColor = System.Drawing.Color.White
        Me.lbltotalVenta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbltotalVenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalVenta.ForeColor = System.Drawing.Color.DarkRed
        Me.lbltotalVenta.Location = New System.Drawing.Point(146, 224)
        Me.lbltotalVenta.Name = "lbltotalVenta"
        Me.lbltotalVenta.Size = New System.Drawing.Size(138, 26)
        Me.lbltotalVenta.TabIndex = 26
        Me.lbltotalVenta.Text = "0"
        Me.lbltotalVenta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tlkey
        '
        Me.tlkey.ColumnCount = 1
        Me.tlkey.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlkey.Controls.Add(Me.TableLayoutPanel13, 0, 0)
        Me.tlkey.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlkey.Name = "tlkey"
        Me.tlkey.RowCount = 1
        Me.tlkey.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlkey.TabIndex = 1
        '
        'TableLayoutPanel13
        '
        Me.TableLayoutPanel13.ColumnCount = 4
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel13.Controls.Add(Me.Button1, 0, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.Button8, 1, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.Button9, 2, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.Button36, 3, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.Button23, 0, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.Button24, 1, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.Button25, 2, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.Button35, 3, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.Button26, 0, 2)
        Me.TableLayoutPanel13.Controls.Add(Me.Button29, 1, 2)
        Me.TableLayoutPanel13.Controls.Add(Me.Button33, 2, 2)
        Me.TableLayoutPanel13.Controls.Add(Me.Button37, 3, 2)
        Me.TableLayoutPanel13.SetRowSpan(Me.Button37, 2)
        Me.TableLayoutPanel13.Controls.Add(Me.Button34, 0, 3)
        Me.TableLayoutPanel13.SetColumnSpan(Me.Button34, 3)
        Me.TableLayoutPanel13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        Me.TableLayoutPanel13.RowCount = 4
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel13.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "7"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Name = "Button8"
        Me.Button8.TabIndex = 1
        Me.Button8.Text = "8"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Name = "Button9"
        Me.Button9.TabIndex = 2
        Me.Button9.Text = "9"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button36
        '
        Me.Button36.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button36.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button36.Name = "Button36"
        Me.Button36.TabIndex = 3
        Me.Button36.Text = "<"
        Me.Button36.UseVisualStyleBackColor = True
        '
        'Button23
        '
        Me.Button23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button23.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button23.Name = "Button23"
        Me.Button23.TabIndex = 4
        Me.Button23.Text = "4"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'Button24
        '
        Me.Button24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button24.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button24.Name = "Button24"
        Me.Button24.TabIndex = 5
        Me.Button24.Text = "5"
        Me.Button24.UseVisualStyleBackColor = True
        '
        'Button25
        '
        Me.Button25.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button25.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button25.Name = "Button25"
        Me.Button25.TabIndex = 6
        Me.Button25.Text = "6"
        Me.Button25.UseVisualStyleBackColor = True
        '
        'Button35
        '
        Me.Button35.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button35.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button35.Name = "Button35"
        Me.Button35.TabIndex = 7
        Me.Button35.Text = ","
        Me.Button35.UseVisualStyleBackColor = True
        '
        'Button26
        '
        Me.Button26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button26.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button26.Name = "Button26"
        Me.Button26.TabIndex = 8
        Me.Button26.Text = "1"
        Me.Button26.UseVisualStyleBackColor = True
        '
        'Button29
        '
        Me.Button29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button29.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button29.Name = "Button29"
        Me.Button29.TabIndex = 9
        Me.Button29.Text = "2"
        Me.Button29.UseVisualStyleBackColor = True
        '
        'Button33
        '
        Me.Button33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button33.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button33.Name = "Button33"
        Me.Button33.TabIndex = 10
        Me.Button33.Text = "3"
        Me.Button33.UseVisualStyleBackColor = True
        '
        'Button37
        '
        Me.Button37.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button37.Name = "Button37"
        Me.Button37.TabIndex = 11
        Me.Button37.Text = "Intro"
        Me.Button37.UseVisualStyleBackColor = True
        '
        'Button34
        '
        Me.Button34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button34.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button34.Name = "Button34"
        Me.Button34.TabIndex = 12
        Me.Button34.Text = "0"
        Me.Button34.UseVisualStyleBackColor = True
        '
        'dbcuenta
        '
        Me.dbcuenta.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6})
        Me.dbcuenta.AllowUserToAddRows = False
        Me.dbcuenta.AllowUserToDeleteRows = False
        Me.dbcuenta.BackgroundColor = System.Drawing.Color.White
        Me.dbcuenta.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbcuenta.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dbcuenta.Name = "dbcuenta"
        Me.dbcuenta.ReadOnly = True
        Me.dbcuenta.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbcuenta.TabIndex = 4
        '
        'Column6
        '
        Me.Column6.HeaderText = "Cantidad"
        Me.Column6.Name = "Column6"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(5, 5)
        Me.Label3.TabIndex = 2
        Me.Label3.Visible = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(5, 5)
        Me.Label4.TabIndex = 3
        Me.Label4.Visible = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(5, 5)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Costo"
        Me.Label2.Visible = False
        '
        'lblcosto
        '
        Me.lblcosto.Location = New System.Drawing.Point(15, 0)
        Me.lblcosto.Name = "lblcosto"
        Me.lblcosto.Size = New System.Drawing.Size(5, 5)
        Me.lblcosto.TabIndex = 5
        Me.lblcosto.Text = "0"
        Me.lblcosto.Visible = False
        '
        'lblfindcosto
        '
        Me.lblfindcosto.Location = New System.Drawing.Point(20, 0)
        Me.lblfindcosto.Name = "lblfindcosto"
        Me.lblfindcosto.Size = New System.Drawing.Size(5, 5)
        Me.lblfindcosto.TabIndex = 6
        Me.lblfindcosto.Visible = False
        '
        'lblfindCmd
        '
        Me.lblfindCmd.Location = New System.Drawing.Point(25, 0)
        Me.lblfindCmd.Name = "lblfindCmd"
        Me.lblfindCmd.Size = New System.Drawing.Size(5, 5)
        Me.lblfindCmd.TabIndex = 7
        Me.lblfindCmd.Visible = False
        '
        'lblfindDen
        '
        Me.lblfindDen.Location = New System.Drawing.Point(30, 0)
        Me.lblfindDen.Name = "lblfindDen"
        Me.lblfindDen.Size = New System.Drawing.Size(5, 5)
        Me.lblfindDen.TabIndex = 8
        Me.lblfindDen.Visible = False
        '
        'lblotracambia
        '
        Me.lblotracambia.Location = New System.Drawing.Point(35, 0)
        Me.lblotracambia.Name = "lblotracambia"
        Me.lblotracambia.Size = New System.Drawing.Size(5, 5)
        Me.lblotracambia.TabIndex = 9
        Me.lblotracambia.Text = "0"
        Me.lblotracambia.Visible = False
        '
        'lblambitoservicio
        '
        Me.lblambitoservicio.Location = New System.Drawing.Point(40, 0)
        Me.lblambitoservicio.Name = "lblambitoservicio"
        Me.lblambitoservicio.Size = New System.Drawing.Size(5, 5)
        Me.lblambitoservicio.TabIndex = 10
        Me.lblambitoservicio.Visible = False
        '
        'lblcontorno
        '
        Me.lblcontorno.Location = New System.Drawing.Point(45, 0)
        Me.lblcontorno.Name = "lblcontorno"
        Me.lblcontorno.Size = New System.Drawing.Size(5, 5)
        Me.lblcontorno.TabIndex = 11
        Me.lblcontorno.Visible = False
        '
        'lbltablecontrolA
        '
        Me.lbltablecontrolA.Location = New System.Drawing.Point(50, 0)
        Me.lbltablecontrolA.Name = "lbltablecontrolA"
        Me.lbltablecontrolA.Size = New System.Drawing.Size(5, 5)
        Me.lbltablecontrolA.TabIndex = 12
        Me.lbltablecontrolA.Visible = False
        '
        'lbltablecontrolB
        '
        Me.lbltablecontrolB.Location = New System.Drawing.Point(55, 0)
        Me.lbltablecontrolB.Name = "lbltablecontrolB"
        Me.lbltablecontrolB.Size = New System.Drawing.Size(5, 5)
        Me.lbltablecontrolB.TabIndex = 13
        Me.lbltablecontrolB.Visible = False
        '
        'lblmidesc
        '
        Me.lblmidesc.Location = New System.Drawing.Point(60, 0)
        Me.lblmidesc.Name = "lblmidesc"
        Me.lblmidesc.Size = New System.Drawing.Size(5, 5)
        Me.lblmidesc.TabIndex = 14
        Me.lblmidesc.Text = "0"
        Me.lblmidesc.Visible = False
        '
        'lblmiserv
        '
        Me.lblmiserv.Location = New System.Drawing.Point(65, 0)
        Me.lblmiserv.Name = "lblmiserv"
        Me.lblmiserv.Size = New System.Drawing.Size(5, 5)
        Me.lblmiserv.TabIndex = 15
        Me.lblmiserv.Text = "0"
        Me.lblmiserv.Visible = False
        '
        'lblcupnro
        '
        Me.lblcupnro.Location = New System.Drawing.Point(70, 0)
        Me.lblcupnro.Name = "lblcupnro"
        Me.lblcupnro.Size = New System.Drawing.Size(5, 5)
        Me.lblcupnro.TabIndex = 16
        Me.lblcupnro.Visible = False
        '
        'lblb1
        '
        Me.lblb1.Location = New System.Drawing.Point(75, 0)
        Me.lblb1.Name = "lblb1"
        Me.lblb1.Size = New System.Drawing.Size(5, 5)
        Me.lblb1.TabIndex = 17
        Me.lblb1.Text = "0"
        Me.lblb1.Visible = False
        '
        'lblb2
        '
        Me.lblb2.Location = New System.Drawing.Point(80, 0)
        Me.lblb2.Name = "lblb2"
        Me.lblb2.Size = New System.Drawing.Size(5, 5)
        Me.lblb2.TabIndex = 18
        Me.lblb2.Text = "0"
        Me.lblb2.Visible = False
        '
        'lblb3
        '
        Me.lblb3.Location = New System.Drawing.Point(85, 0)
        Me.lblb3.Name = "lblb3"
        Me.lblb3.Size = New System.Drawing.Size(5, 5)
        Me.lblb3.TabIndex = 19
        Me.lblb3.Text = "0"
        Me.lblb3.Visible = False
        '
        'lbli1
        '
        Me.lbli1.Location = New System.Drawing.Point(90, 0)
        Me.lbli1.Name = "lbli1"
        Me.lbli1.Size = New System.Drawing.Size(5, 5)
        Me.lbli1.TabIndex = 20
        Me.lbli1.Text = "0"
        Me.lbli1.Visible = False
        '
        'lbli2
        '
        Me.lbli2.Location = New System.Drawing.Point(95, 0)
        Me.lbli2.Name = "lbli2"
        Me.lbli2.Size = New System.Drawing.Size(5, 5)
        Me.lbli2.TabIndex = 21
        Me.lbli2.Text = "0"
        Me.lbli2.Visible = False
        '
        'lbli3
        '
        Me.lbli3.Location = New System.Drawing.Point(0, 5)
        Me.lbli3.Name = "lbli3"
        Me.lbli3.Size = New System.Drawing.Size(5, 5)
        Me.lbli3.TabIndex = 22
        Me.lbli3.Text = "0"
        Me.lbli3.Visible = False
        '
        'dbchanges
        '
        Me.dbchanges.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn15})
        Me.dbchanges.AllowUserToAddRows = False
        Me.dbchanges.AllowUserToDeleteRows = False
        Me.dbchanges.BackgroundColor = System.Drawing.Color.White
        Me.dbchanges.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbchanges.Location = New System.Drawing.Point(10, 5)
        Me.dbchanges.Name = "dbchanges"
        Me.dbchanges.ReadOnly = True
        Me.dbchanges.Size = New System.Drawing.Size(5, 5)
        Me.dbchanges.TabIndex = 23
        Me.dbchanges.Visible = False
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "Cantidad"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 1
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.Button10, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Button11, 0, 0)
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(20, 5)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(5, 5)
        Me.TableLayoutPanel6.TabIndex = 24
        Me.TableLayoutPanel6.Visible = False
        '
        'Button10
        '
        Me.Button10.Name = "Button10"
        Me.Button10.TabIndex = 0
        Me.Button10.Text = "Button 10"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Name = "Button11"
        Me.Button11.TabIndex = 1
        Me.Button11.Text = "Button 11"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 1
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(30, 5)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 1
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(5, 5)
        Me.TableLayoutPanel8.TabIndex = 25
        Me.TableLayoutPanel8.Visible = False
        '
        'TableLayoutPanel9
        '
        Me.TableLayoutPanel9.ColumnCount = 1
        Me.TableLayoutPanel9.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.Controls.Add(Me.Button12, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Button13, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Button14, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Button15, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Button16, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Button17, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Button18, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Button19, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Button20, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.Button22, 0, 0)
        Me.TableLayoutPanel9.Location = New System.Drawing.Point(40, 5)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        Me.TableLayoutPanel9.RowCount = 1
        Me.TableLayoutPanel9.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel9.Size = New System.Drawing.Size(5, 5)
        Me.TableLayoutPanel9.TabIndex = 26
        Me.TableLayoutPanel9.Visible = False
        '
        'Button12
        '
        Me.Button12.Name = "Button12"
        Me.Button12.TabIndex = 0
        Me.Button12.Text = "Button 12"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Name = "Button13"
        Me.Button13.TabIndex = 1
        Me.Button13.Text = "Button 13"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Name = "Button14"
        Me.Button14.TabIndex = 2
        Me.Button14.Text = "Button 14"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Name = "Button15"
        Me.Button15.TabIndex = 3
        Me.Button15.Text = "Button 15"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Name = "Button16"
        Me.Button16.TabIndex = 4
        Me.Button16.Text = "Button 16"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Name = "Button17"
        Me.Button17.TabIndex = 5
        Me.Button17.Text = "Button 17"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Name = "Button18"
        Me.Button18.TabIndex = 6
        Me.Button18.Text = "Button 18"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Name = "Button19"
        Me.Button19.TabIndex = 7
        Me.Button19.Text = "Button 19"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Name = "Button20"
        Me.Button20.TabIndex = 8
        Me.Button20.Text = "Button 20"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.Name = "Button22"
        Me.Button22.TabIndex = 9
        Me.Button22.Text = "Button 22"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewCheckBoxColumn1, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14})
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(50, 5)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.Size = New System.Drawing.Size(5, 5)
        Me.DataGridView1.TabIndex = 27
        Me.DataGridView1.Visible = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = ""
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = ""
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = ""
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = ""
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = ""
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = ""
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = ""
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = ""
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = ""
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = ""
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = ""
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = ""
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.HeaderText = ""
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = ""
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = ""
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        '
        'mc1
        '
        Me.mc1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditarSerialesToolStripMenuItem, Me.ModificarProductoToolStripMenuItem, Me.DevolverToolStripMenuItem, Me.DevolverTodosToolStripMenuItem})
        Me.mc1.Name = "mc1"
        '
        'EditarSerialesToolStripMenuItem
        '
        Me.EditarSerialesToolStripMenuItem.Name = "EditarSerialesToolStripMenuItem"
        Me.EditarSerialesToolStripMenuItem.Text = "Editar Seriales"
        '
        'ModificarProductoToolStripMenuItem
        '
        Me.ModificarProductoToolStripMenuItem.Name = "ModificarProductoToolStripMenuItem"
        Me.ModificarProductoToolStripMenuItem.Text = "Modificar Producto"
        '
        'DevolverToolStripMenuItem
        '
        Me.DevolverToolStripMenuItem.Name = "DevolverToolStripMenuItem"
        Me.DevolverToolStripMenuItem.Text = "Devolver"
        '
        'DevolverTodosToolStripMenuItem
        '
        Me.DevolverTodosToolStripMenuItem.Name = "DevolverTodosToolStripMenuItem"
        Me.DevolverTodosToolStripMenuItem.Text = "Devolver Todos"
        '
        'cmove
        '
        Me.cmove.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.QuitarToolStripMenuItem})
        Me.cmove.Name = "cmove"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = My.Resources.Resources.arrow_switch
        Me.ToolStripMenuItem2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Text = "Mover a otra Cuenta"
        '
        'QuitarToolStripMenuItem
        '
        Me.QuitarToolStripMenuItem.Image = My.Resources.Resources.delete1
        Me.QuitarToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.QuitarToolStripMenuItem.Name = "QuitarToolStripMenuItem"
        Me.QuitarToolStripMenuItem.Text = "Quitar"
        '
        'Timer1
        '
        Me.Timer1.Interval = 200
        '
        'tpl1
        '
        '
        'ventas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 700)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.TableLayoutPanel9)
        Me.Controls.Add(Me.TableLayoutPanel8)
        Me.Controls.Add(Me.TableLayoutPanel6)
        Me.Controls.Add(Me.dbchanges)
        Me.Controls.Add(Me.lbli3)
        Me.Controls.Add(Me.lbli2)
        Me.Controls.Add(Me.lbli1)
        Me.Controls.Add(Me.lblb3)
        Me.Controls.Add(Me.lblb2)
        Me.Controls.Add(Me.lblb1)
        Me.Controls.Add(Me.lblcupnro)
        Me.Controls.Add(Me.lblmiserv)
        Me.Controls.Add(Me.lblmidesc)
        Me.Controls.Add(Me.lbltablecontrolB)
        Me.Controls.Add(Me.lbltablecontrolA)
        Me.Controls.Add(Me.lblcontorno)
        Me.Controls.Add(Me.lblambitoservicio)
        Me.Controls.Add(Me.lblotracambia)
        Me.Controls.Add(Me.lblfindDen)
        Me.Controls.Add(Me.lblfindCmd)
        Me.Controls.Add(Me.lblfindcosto)
        Me.Controls.Add(Me.lblcosto)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(900, 640)
        Me.Name = "ventas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ventas"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.cmove.ResumeLayout(False)
        Me.cmove.PerformLayout()
        Me.mc1.ResumeLayout(False)
        Me.mc1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        CType(Me.dbchanges, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dbcuenta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.TableLayoutPanel13.PerformLayout()
        Me.tlkey.ResumeLayout(False)
        Me.tlkey.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        CType(Me.pbimage1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.tl1.ResumeLayout(False)
        Me.tl1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.tl2.ResumeLayout(False)
        Me.tl2.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.tlleft.ResumeLayout(False)
        Me.tlleft.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
