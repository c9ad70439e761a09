<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rventas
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnurep_ventas = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnudocumentos = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuseriales = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblopcione = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbmoving = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.date1 = New JalvaFen.rventas.FechaTexto()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.date2 = New JalvaFen.rventas.FechaTexto()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbcriterio = New System.Windows.Forms.ComboBox()
        Me.txtcriterio = New System.Windows.Forms.TextBox()
        Me.btnbuscar = New System.Windows.Forms.Button()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.gbentradas = New System.Windows.Forms.GroupBox()
        Me.tle1 = New System.Windows.Forms.Label()
        Me.le1 = New System.Windows.Forms.Label()
        Me.tle2 = New System.Windows.Forms.Label()
        Me.le2 = New System.Windows.Forms.Label()
        Me.tle3 = New System.Windows.Forms.Label()
        Me.le3 = New System.Windows.Forms.Label()
        Me.tle4 = New System.Windows.Forms.Label()
        Me.le4 = New System.Windows.Forms.Label()
        Me.tle5 = New System.Windows.Forms.Label()
        Me.le5 = New System.Windows.Forms.Label()
        Me.tle6 = New System.Windows.Forms.Label()
        Me.le6 = New System.Windows.Forms.Label()
        Me.tle7 = New System.Windows.Forms.Label()
        Me.le7 = New System.Windows.Forms.Label()
        Me.tle9 = New System.Windows.Forms.Label()
        Me.le9 = New System.Windows.Forms.Label()
        Me.tle10 = New System.Windows.Forms.Label()
        Me.le10 = New System.Windows.Forms.Label()
        Me.tle11 = New System.Windows.Forms.Label()
        Me.le11 = New System.Windows.Forms.Label()
        Me.tle12 = New System.Windows.Forms.Label()
        Me.le12 = New System.Windows.Forms.Label()
        Me.tetot = New System.Windows.Forms.Label()
        Me.etot = New System.Windows.Forms.Label()
        Me.gbotros = New System.Windows.Forms.GroupBox()
        Me.tle8 = New System.Windows.Forms.Label()
        Me.le8 = New System.Windows.Forms.Label()
        Me.te1 = New System.Windows.Forms.Label()
        Me.e1 = New System.Windows.Forms.Label()
        Me.te2 = New System.Windows.Forms.Label()
        Me.e2 = New System.Windows.Forms.Label()
        Me.te3 = New System.Windows.Forms.Label()
        Me.e3 = New System.Windows.Forms.Label()
        Me.te4 = New System.Windows.Forms.Label()
        Me.e4 = New System.Windows.Forms.Label()
        Me.te5 = New System.Windows.Forms.Label()
        Me.e5 = New System.Windows.Forms.Label()
        Me.te6 = New System.Windows.Forms.Label()
        Me.e6 = New System.Windows.Forms.Label()
        Me.te7 = New System.Windows.Forms.Label()
        Me.e7 = New System.Windows.Forms.Label()
        Me.tle14 = New System.Windows.Forms.Label()
        Me.le14 = New System.Windows.Forms.Label()
        Me.tletot1 = New System.Windows.Forms.Label()
        Me.letot1 = New System.Windows.Forms.Label()
        Me.gbfiscal = New System.Windows.Forms.GroupBox()
        Me.te8 = New System.Windows.Forms.Label()
        Me.e8 = New System.Windows.Forms.Label()
        Me.te9 = New System.Windows.Forms.Label()
        Me.e9 = New System.Windows.Forms.Label()
        Me.te10 = New System.Windows.Forms.Label()
        Me.e10 = New System.Windows.Forms.Label()
        Me.te11 = New System.Windows.Forms.Label()
        Me.e11 = New System.Windows.Forms.Label()
        Me.te12 = New System.Windows.Forms.Label()
        Me.e12 = New System.Windows.Forms.Label()
        Me.te13 = New System.Windows.Forms.Label()
        Me.e13 = New System.Windows.Forms.Label()
        Me.te14 = New System.Windows.Forms.Label()
        Me.e14 = New System.Windows.Forms.Label()
        Me.te15 = New System.Windows.Forms.Label()
        Me.e15 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.gbentradas.SuspendLayout()
        Me.gbotros.SuspendLayout()
        Me.gbfiscal.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(974, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnurep_ventas, Me.mnudocumentos, Me.mnuseriales, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'mnurep_ventas
        '
        Me.mnurep_ventas.Image = Global.JalvaFen.My.Resources.Resources.printer
        Me.mnurep_ventas.Name = "mnurep_ventas"
        Me.mnurep_ventas.Size = New System.Drawing.Size(240, 22)
        Me.mnurep_ventas.Text = "Imprimir Reporte de Ventas"
        '
        'mnudocumentos
        '
        Me.mnudocumentos.Image = Global.JalvaFen.My.Resources.Resources.Printprev
        Me.mnudocumentos.Name = "mnudocumentos"
        Me.mnudocumentos.Size = New System.Drawing.Size(240, 22)
        Me.mnudocumentos.Text = "Imprimir Listado de Documentos"
        '
        'mnuseriales
        '
        Me.mnuseriales.Name = "mnuseriales"
        Me.mnuseriales.Size = New System.Drawing.Size(240, 22)
        Me.mnuseriales.Text = "Encontrar Seriales / Productos"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Image = Global.JalvaFen.My.Resources.Resources.door_out
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(240, 22)
        Me.SalirToolStripMenuItem.Text = "Salir"
        '
        'lblopcione
        '
        Me.lblopcione.BackColor = System.Drawing.Color.Olive
        Me.lblopcione.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblopcione.ForeColor = System.Drawing.Color.White
        Me.lblopcione.Location = New System.Drawing.Point(12, 30)
        Me.lblopcione.Name = "lblopcione"
        Me.lblopcione.Size = New System.Drawing.Size(950, 24)
        Me.lblopcione.TabIndex = 1
        Me.lblopcione.Tag = "Informe de Ventas"
        Me.lblopcione.Text = "Informe de Ventas"
        Me.lblopcione.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 20)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Período:"
        '
        'cmbmoving
        '
        Me.cmbmoving.Location = New System.Drawing.Point(70, 64)
        Me.cmbmoving.Name = "cmbmoving"
        Me.cmbmoving.Size = New System.Drawing.Size(120, 23)
        Me.cmbmoving.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(200, 67)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 20)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Desde:"
        '
        'date1
        '
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.date1.Location = New System.Drawing.Point(250, 64)
        Me.date1.Name = "date1"
        Me.date1.Size = New System.Drawing.Size(110, 23)
        Me.date1.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(368, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 20)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Hasta:"
        '
        'date2
        '
        Me.date2.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.date2.Location = New System.Drawing.Point(415, 64)
        Me.date2.Name = "date2"
        Me.date2.Size = New System.Drawing.Size(110, 23)
        Me.date2.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(535, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 20)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Criterio:"
        '
        'cmbcriterio
        '
        Me.cmbcriterio.Location = New System.Drawing.Point(595, 64)
        Me.cmbcriterio.Name = "cmbcriterio"
        Me.cmbcriterio.Size = New System.Drawing.Size(110, 23)
        Me.cmbcriterio.TabIndex = 9
        '
        'txtcriterio
        '
        Me.txtcriterio.Location = New System.Drawing.Point(710, 64)
        Me.txtcriterio.Name = "txtcriterio"
        Me.txtcriterio.ReadOnly = True
        Me.txtcriterio.Size = New System.Drawing.Size(140, 23)
        Me.txtcriterio.TabIndex = 10
        '
        'btnbuscar
        '
        Me.btnbuscar.Image = Global.JalvaFen.My.Resources.Resources.buscar
        Me.btnbuscar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnbuscar.Location = New System.Drawing.Point(860, 62)
        Me.btnbuscar.Name = "btnbuscar"
        Me.btnbuscar.Size = New System.Drawing.Size(102, 27)
        Me.btnbuscar.TabIndex = 11
        Me.btnbuscar.Text = "Buscar"
        Me.btnbuscar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnbuscar.UseVisualStyleBackColor = True
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.BackgroundColor = System.Drawing.Color.White
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Location = New System.Drawing.Point(12, 96)
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.RowHeadersVisible = False
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(950, 250)
        Me.db1.TabIndex = 12
        '
        'gbentradas
        '
        Me.gbentradas.Controls.Add(Me.tle1)
        Me.gbentradas.Controls.Add(Me.le1)
        Me.gbentradas.Controls.Add(Me.tle2)
        Me.gbentradas.Controls.Add(Me.le2)
        Me.gbentradas.Controls.Add(Me.tle3)
        Me.gbentradas.Controls.Add(Me.le3)
        Me.gbentradas.Controls.Add(Me.tle4)
        Me.gbentradas.Controls.Add(Me.le4)
        Me.gbentradas.Controls.Add(Me.tle5)
        Me.gbentradas.Controls.Add(Me.le5)
        Me.gbentradas.Controls.Add(Me.tle6)
        Me.gbentradas.Controls.Add(Me.le6)
        Me.gbentradas.Controls.Add(Me.tle7)
        Me.gbentradas.Controls.Add(Me.le7)
        Me.gbentradas.Controls.Add(Me.tle9)
        Me.gbentradas.Controls.Add(Me.le9)
        Me.gbentradas.Controls.Add(Me.tle10)
        Me.gbentradas.Controls.Add(Me.le10)
        Me.gbentradas.Controls.Add(Me.tle11)
        Me.gbentradas.Controls.Add(Me.le11)
        Me.gbentradas.Controls.Add(Me.tle12)
        Me.gbentradas.Controls.Add(Me.le12)
        Me.gbentradas.Controls.Add(Me.tetot)
        Me.gbentradas.Controls.Add(Me.etot)
        Me.gbentradas.Location = New System.Drawing.Point(12, 354)
        Me.gbentradas.Name = "gbentradas"
        Me.gbentradas.Size = New System.Drawing.Size(314, 290)
        Me.gbentradas.TabIndex = 13
        Me.gbentradas.Text = "Detalle de Entradas"
        '
        'tle1
        '
        Me.tle1.Location = New System.Drawing.Point(8, 24)
        Me.tle1.Name = "tle1"
        Me.tle1.Size = New System.Drawing.Size(170, 20)
        Me.tle1.TabIndex = 0
        Me.tle1.Text = "Efectivo"
        '
        'le1
        '
        Me.le1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.le1.Location = New System.Drawing.Point(182, 22)
        Me.le1.Name = "le1"
        Me.le1.Size = New System.Drawing.Size(122, 21)
        Me.le1.TabIndex = 1
        Me.le1.Text = "0"
        Me.le1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tle2
        '
        Me.tle2.Location = New System.Drawing.Point(8, 46)
        Me.tle2.Name = "tle2"
        Me.tle2.Size = New System.Drawing.Size(170, 20)
        Me.tle2.TabIndex = 2
        Me.tle2.Text = "Tarjetas de Débito"
        '
        'le2
        '
        Me.le2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.le2.Location = New System.Drawing.Point(182, 44)
        Me.le2.Name = "le2"
        Me.le2.Size = New System.Drawing.Size(122, 21)
        Me.le2.TabIndex = 3
        Me.le2.Text = "0"
        Me.le2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tle3
        '
        Me.tle3.Location = New System.Drawing.Point(8, 68)
        Me.tle3.Name = "tle3"
        Me.tle3.Size = New System.Drawing.Size(170, 20)
        Me.tle3.TabIndex = 4
        Me.tle3.Text = "Tarjetas de Crédito"
        '
        'le3
        '
        Me.le3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.le3.Location = New System.Drawing.Point(182, 66)
        Me.le3.Name = "le3"
        Me.le3.Size = New System.Drawing.Size(122, 21)
        Me.le3.TabIndex = 5
        Me.le3.Text = "0"
        Me.le3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tle4
        '
        Me.tle4.Location = New System.Drawing.Point(8, 90)
        Me.tle4.Name = "tle4"
        Me.tle4.Size = New System.Drawing.Size(170, 20)
        Me.tle4.TabIndex = 6
        Me.tle4.Text = "Master Card"
        '
        'le4
        '
        Me.le4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.le4.Location = New System.Drawing.Point(182, 88)
        Me.le4.Name = "le4"
        Me.le4.Size = New System.Drawing.Size(122, 21)
        Me.le4.TabIndex = 7
        Me.le4.Text = "0"
        Me.le4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tle5
        '
        Me.tle5.Location = New System.Drawing.Point(8, 112)
        Me.tle5.Name = "tle5"
        Me.tle5.Size = New System.Drawing.Size(170, 20)
        Me.tle5.TabIndex = 8
        Me.tle5.Text = "American Express"
        '
        'le5
        '
        Me.le5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.le5.Location = New System.Drawing.Point(182, 110)
        Me.le5.Name = "le5"
        Me.le5.Size = New System.Drawing.Size(122, 21)
        Me.le5.TabIndex = 9
        Me.le5.Text = "0"
        Me.le5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tle6
        '
        Me.tle6.Location = New System.Drawing.Point(8, 134)
        Me.tle6.Name = "tle6"
        Me.tle6.Size = New System.Drawing.Size(170, 20)
        Me.tle6.TabIndex = 10
        Me.tle6.Text = "Cheques"
        '
        'le6
        '
        Me.le6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.le6.Location = New System.Drawing.Point(182, 132)
        Me.le6.Name = "le6"
        Me.le6.Size = New System.Drawing.Size(122, 21)
        Me.le6.TabIndex = 11
        Me.le6.Text = "0"
        Me.le6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tle7
        '
        Me.tle7.Location = New System.Drawing.Point(8, 156)
        Me.tle7.Name = "tle7"
        Me.tle7.Size = New System.Drawing.Size(170, 20)
        Me.tle7.TabIndex = 12
        Me.tle7.Text = "Otros Pagos"
        '
        'le7
        '
        Me.le7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.le7.Location = New System.Drawing.Point(182, 154)
        Me.le7.Name = "le7"
        Me.le7.Size = New System.Drawing.Size(122, 21)
        Me.le7.TabIndex = 13
        Me.le7.Text = "0"
        Me.le7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tle9
        '
        Me.tle9.Location = New System.Drawing.Point(8, 178)
        Me.tle9.Name = "tle9"
        Me.tle9.Size = New System.Drawing.Size(170, 20)
        Me.tle9.TabIndex = 14
        Me.tle9.Text = "Cupones / Tickets"
        '
        'le9
        '
        Me.le9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.le9.Location = New System.Drawing.Point(182, 176)
        Me.le9.Name = "le9"
        Me.le9.Size = New System.Drawing.Size(122, 21)
        Me.le9.TabIndex = 15
        Me.le9.Text = "0"
        Me.le9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tle10
        '
        Me.tle10.Location = New System.Drawing.Point(8, 200)
        Me.tle10.Name = "tle10"
        Me.tle10.Size = New System.Drawing.Size(170, 20)
        Me.tle10.TabIndex = 16
        Me.tle10.Text = "Especiales"
        '
        'le10
        '
        Me.le10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.le10.Location = New System.Drawing.Point(182, 198)
        Me.le10.Name = "le10"
        Me.le10.Size = New System.Drawing.Size(122, 21)
        Me.le10.TabIndex = 17
        Me.le10.Text = "0"
        Me.le10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tle11
        '
        Me.tle11.Location = New System.Drawing.Point(8, 222)
        Me.tle11.Name = "tle11"
        Me.tle11.Size = New System.Drawing.Size(170, 20)
        Me.tle11.TabIndex = 18
        Me.tle11.Text = "Retención IVA"
        '
        'le11
        '
        Me.le11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.le11.Location = New System.Drawing.Point(182, 220)
        Me.le11.Name = "le11"
        Me.le11.Size = New System.Drawing.Size(122, 21)
        Me.le11.TabIndex = 19
        Me.le11.Text = "0"
        Me.le11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tle12
        '
        Me.tle12.Location = New System.Drawing.Point(8, 244)
        Me.tle12.Name = "tle12"
        Me.tle12.Size = New System.Drawing.Size(170, 20)
        Me.tle12.TabIndex = 20
        Me.tle12.Text = "Retención ISLR"
        '
        'le12
        '
        Me.le12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.le12.Location = New System.Drawing.Point(182, 242)
        Me.le12.Name = "le12"
        Me.le12.Size = New System.Drawing.Size(122, 21)
        Me.le12.TabIndex = 21
        Me.le12.Text = "0"
        Me.le12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tetot
        '
        Me.tetot.Location = New System.Drawing.Point(8, 266)
        Me.tetot.Name = "tetot"
        Me.tetot.Size = New System.Drawing.Size(170, 20)
        Me.tetot.TabIndex = 22
        Me.tetot.Text = "Total Entradas"
        '
        'etot
        '
        Me.etot.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.etot.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.etot.Location = New System.Drawing.Point(182, 264)
        Me.etot.Name = "etot"
        Me.etot.Size = New System.Drawing.Size(122, 21)
        Me.etot.TabIndex = 23
        Me.etot.Text = "0"
        Me.etot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gbotros
        '
        Me.gbotros.Controls.Add(Me.tle8)
        Me.gbotros.Controls.Add(Me.le8)
        Me.gbotros.Controls.Add(Me.te1)
        Me.gbotros.Controls.Add(Me.e1)
        Me.gbotros.Controls.Add(Me.te2)
        Me.gbotros.Controls.Add(Me.e2)
        Me.gbotros.Controls.Add(Me.te3)
        Me.gbotros.Controls.Add(Me.e3)
        Me.gbotros.Controls.Add(Me.te4)
        Me.gbotros.Controls.Add(Me.e4)
        Me.gbotros.Controls.Add(Me.te5)
        Me.gbotros.Controls.Add(Me.e5)
        Me.gbotros.Controls.Add(Me.te6)
        Me.gbotros.Controls.Add(Me.e6)
        Me.gbotros.Controls.Add(Me.te7)
        Me.gbotros.Controls.Add(Me.e7)
        Me.gbotros.Controls.Add(Me.tle14)
        Me.gbotros.Controls.Add(Me.le14)
        Me.gbotros.Controls.Add(Me.tletot1)
        Me.gbotros.Controls.Add(Me.letot1)
        Me.gbotros.Location = New System.Drawing.Point(330, 354)
        Me.gbotros.Name = "gbotros"
        Me.gbotros.Size = New System.Drawing.Size(314, 290)
        Me.gbotros.TabIndex = 14
        Me.gbotros.Text = "Otros Totales"
        '
        'tle8
        '
        Me.tle8.Location = New System.Drawing.Point(8, 24)
        Me.tle8.Name = "tle8"
        Me.tle8.Size = New System.Drawing.Size(170, 20)
        Me.tle8.TabIndex = 0
        Me.tle8.Text = "Saldo a Favor"
        '
        'le8
        '
        Me.le8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.le8.Location = New System.Drawing.Point(182, 22)
        Me.le8.Name = "le8"
        Me.le8.Size = New System.Drawing.Size(122, 21)
        Me.le8.TabIndex = 1
        Me.le8.Text = "0"
        Me.le8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'te1
        '
        Me.te1.Location = New System.Drawing.Point(8, 46)
        Me.te1.Name = "te1"
        Me.te1.Size = New System.Drawing.Size(170, 20)
        Me.te1.TabIndex = 2
        Me.te1.Text = "Costo de Ventas"
        '
        'e1
        '
        Me.e1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.e1.Location = New System.Drawing.Point(182, 44)
        Me.e1.Name = "e1"
        Me.e1.Size = New System.Drawing.Size(122, 21)
        Me.e1.TabIndex = 3
        Me.e1.Text = "0"
        Me.e1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'te2
        '
        Me.te2.Location = New System.Drawing.Point(8, 68)
        Me.te2.Name = "te2"
        Me.te2.Size = New System.Drawing.Size(170, 20)
        Me.te2.TabIndex = 4
        Me.te2.Text = "Por Cobrar"
        '
        'e2
        '
        Me.e2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.e2.Location = New System.Drawing.Point(182, 66)
        Me.e2.Name = "e2"
        Me.e2.Size = New System.Drawing.Size(122, 21)
        Me.e2.TabIndex = 5
        Me.e2.Text = "0"
        Me.e2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'te3
        '
        Me.te3.Location = New System.Drawing.Point(8, 90)
        Me.te3.Name = "te3"
        Me.te3.Size = New System.Drawing.Size(170, 20)
        Me.te3.TabIndex = 6
        Me.te3.Text = "Cobros de Créditos"
        '
        'e3
        '
        Me.e3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.e3.Location = New System.Drawing.Point(182, 88)
        Me.e3.Name = "e3"
        Me.e3.Size = New System.Drawing.Size(122, 21)
        Me.e3.TabIndex = 7
        Me.e3.Text = "0"
        Me.e3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'te4
        '
        Me.te4.Location = New System.Drawing.Point(8, 112)
        Me.te4.Name = "te4"
        Me.te4.Size = New System.Drawing.Size(170, 20)
        Me.te4.TabIndex = 8
        Me.te4.Text = "Abonos por Apartados"
        '
        'e4
        '
        Me.e4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.e4.Location = New System.Drawing.Point(182, 110)
        Me.e4.Name = "e4"
        Me.e4.Size = New System.Drawing.Size(122, 21)
        Me.e4.TabIndex = 9
        Me.e4.Text = "0"
        Me.e4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'te5
        '
        Me.te5.Location = New System.Drawing.Point(8, 134)
        Me.te5.Name = "te5"
        Me.te5.Size = New System.Drawing.Size(170, 20)
        Me.te5.TabIndex = 10
        Me.te5.Text = "Egresos o Salidas"
        '
        'e5
        '
        Me.e5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.e5.Location = New System.Drawing.Point(182, 132)
        Me.e5.Name = "e5"
        Me.e5.Size = New System.Drawing.Size(122, 21)
        Me.e5.TabIndex = 11
        Me.e5.Text = "0"
        Me.e5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'te6
        '
        Me.te6.Location = New System.Drawing.Point(8, 156)
        Me.te6.Name = "te6"
        Me.te6.Size = New System.Drawing.Size(170, 20)
        Me.te6.TabIndex = 12
        Me.te6.Text = "Facturas que No Aplican"
        '
        'e6
        '
        Me.e6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.e6.Location = New System.Drawing.Point(182, 154)
        Me.e6.Name = "e6"
        Me.e6.Size = New System.Drawing.Size(122, 21)
        Me.e6.TabIndex = 13
        Me.e6.Text = "0"
        Me.e6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'te7
        '
        Me.te7.Location = New System.Drawing.Point(8, 178)
        Me.te7.Name = "te7"
        Me.te7.Size = New System.Drawing.Size(170, 20)
        Me.te7.TabIndex = 14
        Me.te7.Text = "Devoluciones"
        '
        'e7
        '
        Me.e7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.e7.Location = New System.Drawing.Point(182, 176)
        Me.e7.Name = "e7"
        Me.e7.Size = New System.Drawing.Size(122, 21)
        Me.e7.TabIndex = 15
        Me.e7.Text = "0"
        Me.e7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tle14
        '
        Me.tle14.Location = New System.Drawing.Point(8, 200)
        Me.tle14.Name = "tle14"
        Me.tle14.Size = New System.Drawing.Size(170, 20)
        Me.tle14.TabIndex = 16
        Me.tle14.Text = "Propinas"
        '
        'le14
        '
        Me.le14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.le14.Location = New System.Drawing.Point(182, 198)
        Me.le14.Name = "le14"
        Me.le14.Size = New System.Drawing.Size(122, 21)
        Me.le14.TabIndex = 17
        Me.le14.Text = "0"
        Me.le14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tletot1
        '
        Me.tletot1.Location = New System.Drawing.Point(8, 222)
        Me.tletot1.Name = "tletot1"
        Me.tletot1.Size = New System.Drawing.Size(170, 20)
        Me.tletot1.TabIndex = 18
        Me.tletot1.Text = "Total General"
        '
        'letot1
        '
        Me.letot1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.letot1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.letot1.Location = New System.Drawing.Point(182, 220)
        Me.letot1.Name = "letot1"
        Me.letot1.Size = New System.Drawing.Size(122, 21)
        Me.letot1.TabIndex = 19
        Me.letot1.Text = "0"
        Me.letot1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gbfiscal
        '
        Me.gbfiscal.Controls.Add(Me.te8)
        Me.gbfiscal.Controls.Add(Me.e8)
        Me.gbfiscal.Controls.Add(Me.te9)
        Me.gbfiscal.Controls.Add(Me.e9)
        Me.gbfiscal.Controls.Add(Me.te10)
        Me.gbfiscal.Controls.Add(Me.e10)
        Me.gbfiscal.Controls.Add(Me.te11)
        Me.gbfiscal.Controls.Add(Me.e11)
        Me.gbfiscal.Controls.Add(Me.te12)
        Me.gbfiscal.Controls.Add(Me.e12)
        Me.gbfiscal.Controls.Add(Me.te13)
        Me.gbfiscal.Controls.Add(Me.e13)
        Me.gbfiscal.Controls.Add(Me.te14)
        Me.gbfiscal.Controls.Add(Me.e14)
        Me.gbfiscal.Controls.Add(Me.te15)
        Me.gbfiscal.Controls.Add(Me.e15)
        Me.gbfiscal.Location = New System.Drawing.Point(648, 354)
        Me.gbfiscal.Name = "gbfiscal"
        Me.gbfiscal.Size = New System.Drawing.Size(314, 290)
        Me.gbfiscal.TabIndex = 15
        Me.gbfiscal.Text = "Totales Fiscales"
        '
        'te8
        '
        Me.te8.Location = New System.Drawing.Point(8, 24)
        Me.te8.Name = "te8"
        Me.te8.Size = New System.Drawing.Size(170, 20)
        Me.te8.TabIndex = 0
        Me.te8.Text = "Total Exento"
        '
        'e8
        '
        Me.e8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.e8.Location = New System.Drawing.Point(182, 22)
        Me.e8.Name = "e8"
        Me.e8.Size = New System.Drawing.Size(122, 21)
        Me.e8.TabIndex = 1
        Me.e8.Text = "0"
        Me.e8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'te9
        '
        Me.te9.Location = New System.Drawing.Point(8, 46)
        Me.te9.Name = "te9"
        Me.te9.Size = New System.Drawing.Size(170, 20)
        Me.te9.TabIndex = 2
        Me.te9.Text = "Base Imponible 1"
        '
        'e9
        '
        Me.e9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.e9.Location = New System.Drawing.Point(182, 44)
        Me.e9.Name = "e9"
        Me.e9.Size = New System.Drawing.Size(122, 21)
        Me.e9.TabIndex = 3
        Me.e9.Text = "0"
        Me.e9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'te10
        '
        Me.te10.Location = New System.Drawing.Point(8, 68)
        Me.te10.Name = "te10"
        Me.te10.Size = New System.Drawing.Size(170, 20)
        Me.te10.TabIndex = 4
        Me.te10.Text = "Base Imponible 2"
        '
        'e10
        '
        Me.e10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.e10.Location = New System.Drawing.Point(182, 66)
        Me.e10.Name = "e10"
        Me.e10.Size = New System.Drawing.Size(122, 21)
        Me.e10.TabIndex = 5
        Me.e10.Text = "0"
        Me.e10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'te11
        '
        Me.te11.Location = New System.Drawing.Point(8, 90)
        Me.te11.Name = "te11"
        Me.te11.Size = New System.Drawing.Size(170, 20)
        Me.te11.TabIndex = 6
        Me.te11.Text = "Base Imponible 3"
        '
        'e11
        '
        Me.e11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.e11.Location = New System.Drawing.Point(182, 88)
        Me.e11.Name = "e11"
        Me.e11.Size = New System.Drawing.Size(122, 21)
        Me.e11.TabIndex = 7
        Me.e11.Text = "0"
        Me.e11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'te12
        '
        Me.te12.Location = New System.Drawing.Point(8, 112)
        Me.te12.Name = "te12"
        Me.te12.Size = New System.Drawing.Size(170, 20)
        Me.te12.TabIndex = 8
        Me.te12.Text = "Total Impuesto"
        '
        'e12
        '
        Me.e12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.e12.Location = New System.Drawing.Point(182, 110)
        Me.e12.Name = "e12"
        Me.e12.Size = New System.Drawing.Size(122, 21)
        Me.e12.TabIndex = 9
        Me.e12.Text = "0"
        Me.e12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'te13
        '
        Me.te13.Location = New System.Drawing.Point(8, 134)
        Me.te13.Name = "te13"
        Me.te13.Size = New System.Drawing.Size(170, 20)
        Me.te13.TabIndex = 10
        Me.te13.Text = "Impuesto Retenido"
        '
        'e13
        '
        Me.e13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.e13.Location = New System.Drawing.Point(182, 132)
        Me.e13.Name = "e13"
        Me.e13.Size = New System.Drawing.Size(122, 21)
        Me.e13.TabIndex = 11
        Me.e13.Text = "0"
        Me.e13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'te14
        '
        Me.te14.Location = New System.Drawing.Point(8, 156)
        Me.te14.Name = "te14"
        Me.te14.Size = New System.Drawing.Size(170, 20)
        Me.te14.TabIndex = 12
        Me.te14.Text = "ISLR Retenido"
        '
        'e14
        '
        Me.e14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.e14.Location = New System.Drawing.Point(182, 154)
        Me.e14.Name = "e14"
        Me.e14.Size = New System.Drawing.Size(122, 21)
        Me.e14.TabIndex = 13
        Me.e14.Text = "0"
        Me.e14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'te15
        '
        Me.te15.Location = New System.Drawing.Point(8, 178)
        Me.te15.Name = "te15"
        Me.te15.Size = New System.Drawing.Size(170, 20)
        Me.te15.TabIndex = 14
        Me.te15.Text = "Total General Fiscal"
        '
        'e15
        '
        Me.e15.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.e15.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.e15.Location = New System.Drawing.Point(182, 176)
        Me.e15.Name = "e15"
        Me.e15.Size = New System.Drawing.Size(122, 21)
        Me.e15.TabIndex = 15
        Me.e15.Text = "0"
        Me.e15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rventas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(974, 656)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.lblopcione)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbmoving)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.date1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.date2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbcriterio)
        Me.Controls.Add(Me.txtcriterio)
        Me.Controls.Add(Me.btnbuscar)
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.gbentradas)
        Me.Controls.Add(Me.gbotros)
        Me.Controls.Add(Me.gbfiscal)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "rventas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Informe de Ventas"
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbfiscal.ResumeLayout(False)
        Me.gbfiscal.PerformLayout()
        Me.gbotros.ResumeLayout(False)
        Me.gbotros.PerformLayout()
        Me.gbentradas.ResumeLayout(False)
        Me.gbentradas.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnurep_ventas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnudocumentos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuseriales As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblopcione As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbmoving As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents date1 As JalvaFen.rventas.FechaTexto
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents date2 As JalvaFen.rventas.FechaTexto
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbcriterio As System.Windows.Forms.ComboBox
    Friend WithEvents txtcriterio As System.Windows.Forms.TextBox
    Friend WithEvents btnbuscar As System.Windows.Forms.Button
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents gbentradas As System.Windows.Forms.GroupBox
    Friend WithEvents tle1 As System.Windows.Forms.Label
    Friend WithEvents le1 As System.Windows.Forms.Label
    Friend WithEvents tle2 As System.Windows.Forms.Label
    Friend WithEvents le2 As System.Windows.Forms.Label
    Friend WithEvents tle3 As System.Windows.Forms.Label
    Friend WithEvents le3 As System.Windows.Forms.Label
    Friend WithEvents tle4 As System.Windows.Forms.Label
    Friend WithEvents le4 As System.Windows.Forms.Label
    Friend WithEvents tle5 As System.Windows.Forms.Label
    Friend WithEvents le5 As System.Windows.Forms.Label
    Friend WithEvents tle6 As System.Windows.Forms.Label
    Friend WithEvents le6 As System.Windows.Forms.Label
    Friend WithEvents tle7 As System.Windows.Forms.Label
    Friend WithEvents le7 As System.Windows.Forms.Label
    Friend WithEvents tle9 As System.Windows.Forms.Label
    Friend WithEvents le9 As System.Windows.Forms.Label
    Friend WithEvents tle10 As System.Windows.Forms.Label
    Friend WithEvents le10 As System.Windows.Forms.Label
    Friend WithEvents tle11 As System.Windows.Forms.Label
    Friend WithEvents le11 As System.Windows.Forms.Label
    Friend WithEvents tle12 As System.Windows.Forms.Label
    Friend WithEvents le12 As System.Windows.Forms.Label
    Friend WithEvents tetot As System.Windows.Forms.Label
    Friend WithEvents etot As System.Windows.Forms.Label
    Friend WithEvents gbotros As System.Windows.Forms.GroupBox
    Friend WithEvents tle8 As System.Windows.Forms.Label
    Friend WithEvents le8 As System.Windows.Forms.Label
    Friend WithEvents te1 As System.Windows.Forms.Label
    Friend WithEvents e1 As System.Windows.Forms.Label
    Friend WithEvents te2 As System.Windows.Forms.Label
    Friend WithEvents e2 As System.Windows.Forms.Label
    Friend WithEvents te3 As System.Windows.Forms.Label
    Friend WithEvents e3 As System.Windows.Forms.Label
    Friend WithEvents te4 As System.Windows.Forms.Label
    Friend WithEvents e4 As System.Windows.Forms.Label
    Friend WithEvents te5 As System.Windows.Forms.Label
    Friend WithEvents e5 As System.Windows.Forms.Label
    Friend WithEvents te6 As System.Windows.Forms.Label
    Friend WithEvents e6 As System.Windows.Forms.Label
    Friend WithEvents te7 As System.Windows.Forms.Label
    Friend WithEvents e7 As System.Windows.Forms.Label
    Friend WithEvents tle14 As System.Windows.Forms.Label
    Friend WithEvents le14 As System.Windows.Forms.Label
    Friend WithEvents tletot1 As System.Windows.Forms.Label
    Friend WithEvents letot1 As System.Windows.Forms.Label
    Friend WithEvents gbfiscal As System.Windows.Forms.GroupBox
    Friend WithEvents te8 As System.Windows.Forms.Label
    Friend WithEvents e8 As System.Windows.Forms.Label
    Friend WithEvents te9 As System.Windows.Forms.Label
    Friend WithEvents e9 As System.Windows.Forms.Label
    Friend WithEvents te10 As System.Windows.Forms.Label
    Friend WithEvents e10 As System.Windows.Forms.Label
    Friend WithEvents te11 As System.Windows.Forms.Label
    Friend WithEvents e11 As System.Windows.Forms.Label
    Friend WithEvents te12 As System.Windows.Forms.Label
    Friend WithEvents e12 As System.Windows.Forms.Label
    Friend WithEvents te13 As System.Windows.Forms.Label
    Friend WithEvents e13 As System.Windows.Forms.Label
    Friend WithEvents te14 As System.Windows.Forms.Label
    Friend WithEvents e14 As System.Windows.Forms.Label
    Friend WithEvents te15 As System.Windows.Forms.Label
    Friend WithEvents e15 As System.Windows.Forms.Label
End Class
