<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Libros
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
        Me.mnuimprimir = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuexportar = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbmoving = New System.Windows.Forms.ComboBox()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.btngenerar = New System.Windows.Forms.Button()
        Me.lbldondeE = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpventas = New System.Windows.Forms.TabPage()
        Me.dbventas = New System.Windows.Forms.DataGridView()
        Me.tlblp1 = New System.Windows.Forms.Label()
        Me.lblp1 = New System.Windows.Forms.Label()
        Me.tlblp2 = New System.Windows.Forms.Label()
        Me.lblp2 = New System.Windows.Forms.Label()
        Me.tlblp3 = New System.Windows.Forms.Label()
        Me.lblp3 = New System.Windows.Forms.Label()
        Me.tlblp4 = New System.Windows.Forms.Label()
        Me.lblp4 = New System.Windows.Forms.Label()
        Me.tlblp5 = New System.Windows.Forms.Label()
        Me.lblp5 = New System.Windows.Forms.Label()
        Me.tlblp6 = New System.Windows.Forms.Label()
        Me.lblp6 = New System.Windows.Forms.Label()
        Me.tlblp7 = New System.Windows.Forms.Label()
        Me.lblp7 = New System.Windows.Forms.Label()
        Me.tlblp8 = New System.Windows.Forms.Label()
        Me.lblp8 = New System.Windows.Forms.Label()
        Me.tlblp9 = New System.Windows.Forms.Label()
        Me.lblp9 = New System.Windows.Forms.Label()
        Me.tlblp13 = New System.Windows.Forms.Label()
        Me.lblp13 = New System.Windows.Forms.Label()
        Me.tlblp14 = New System.Windows.Forms.Label()
        Me.lblp14 = New System.Windows.Forms.Label()
        Me.tpcompras = New System.Windows.Forms.TabPage()
        Me.dbcompras = New System.Windows.Forms.DataGridView()
        Me.telblp1 = New System.Windows.Forms.Label()
        Me.elblp1 = New System.Windows.Forms.Label()
        Me.telblp2 = New System.Windows.Forms.Label()
        Me.elblp2 = New System.Windows.Forms.Label()
        Me.telblp3 = New System.Windows.Forms.Label()
        Me.elblp3 = New System.Windows.Forms.Label()
        Me.telblp4 = New System.Windows.Forms.Label()
        Me.elblp4 = New System.Windows.Forms.Label()
        Me.telblp5 = New System.Windows.Forms.Label()
        Me.elblp5 = New System.Windows.Forms.Label()
        Me.telblp6 = New System.Windows.Forms.Label()
        Me.elblp6 = New System.Windows.Forms.Label()
        Me.telblp7 = New System.Windows.Forms.Label()
        Me.elblp7 = New System.Windows.Forms.Label()
        Me.telblp8 = New System.Windows.Forms.Label()
        Me.elblp8 = New System.Windows.Forms.Label()
        Me.telblp9 = New System.Windows.Forms.Label()
        Me.elblp9 = New System.Windows.Forms.Label()
        Me.tpresumen = New System.Windows.Forms.TabPage()
        Me.dbresumen = New JalvaFen.Libros.RejillaResumen()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tpventas.SuspendLayout()
        Me.tpcompras.SuspendLayout()
        Me.tpresumen.SuspendLayout()
        CType(Me.dbventas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dbcompras, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dbresumen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1000, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuimprimir, Me.mnuexportar, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'mnuimprimir
        '
        Me.mnuimprimir.Image = Global.JalvaFen.My.Resources.Resources.printer
        Me.mnuimprimir.Name = "mnuimprimir"
        Me.mnuimprimir.Size = New System.Drawing.Size(200, 22)
        Me.mnuimprimir.Text = "Imprimir Libro"
        '
        'mnuexportar
        '
        Me.mnuexportar.Image = Global.JalvaFen.My.Resources.Resources.disk
        Me.mnuexportar.Name = "mnuexportar"
        Me.mnuexportar.Size = New System.Drawing.Size(200, 22)
        Me.mnuexportar.Text = "Exportar Libro"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Image = Global.JalvaFen.My.Resources.Resources.door_out
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.SalirToolStripMenuItem.Text = "Salir"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 20)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Período:"
        '
        'cmbmoving
        '
        Me.cmbmoving.Items.AddRange(New Object() {"Mes", "Año"})
        Me.cmbmoving.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmoving.Location = New System.Drawing.Point(70, 32)
        Me.cmbmoving.Name = "cmbmoving"
        Me.cmbmoving.Size = New System.Drawing.Size(90, 23)
        Me.cmbmoving.TabIndex = 2
        '
        'date1
        '
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.date1.Location = New System.Drawing.Point(170, 32)
        Me.date1.Name = "date1"
        Me.date1.Size = New System.Drawing.Size(100, 23)
        Me.date1.TabIndex = 3
        '
        'btngenerar
        '
        Me.btngenerar.Image = Global.JalvaFen.My.Resources.Resources.table_refresh
        Me.btngenerar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btngenerar.Location = New System.Drawing.Point(280, 30)
        Me.btngenerar.Name = "btngenerar"
        Me.btngenerar.Size = New System.Drawing.Size(110, 27)
        Me.btngenerar.TabIndex = 4
        Me.btngenerar.Text = "Generar"
        Me.btngenerar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btngenerar.UseVisualStyleBackColor = True
        '
        'lbldondeE
        '
        Me.lbldondeE.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldondeE.ForeColor = System.Drawing.Color.Olive
        Me.lbldondeE.Location = New System.Drawing.Point(400, 32)
        Me.lbldondeE.Name = "lbldondeE"
        Me.lbldondeE.Size = New System.Drawing.Size(588, 24)
        Me.lbldondeE.TabIndex = 5
        Me.lbldondeE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpventas)
        Me.TabControl1.Controls.Add(Me.tpcompras)
        Me.TabControl1.Controls.Add(Me.tpresumen)
        Me.TabControl1.Location = New System.Drawing.Point(12, 64)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(976, 566)
        Me.TabControl1.TabIndex = 6
        '
        'tpventas
        '
        Me.tpventas.Controls.Add(Me.dbventas)
        Me.tpventas.Controls.Add(Me.tlblp1)
        Me.tpventas.Controls.Add(Me.lblp1)
        Me.tpventas.Controls.Add(Me.tlblp2)
        Me.tpventas.Controls.Add(Me.lblp2)
        Me.tpventas.Controls.Add(Me.tlblp3)
        Me.tpventas.Controls.Add(Me.lblp3)
        Me.tpventas.Controls.Add(Me.tlblp4)
        Me.tpventas.Controls.Add(Me.lblp4)
        Me.tpventas.Controls.Add(Me.tlblp5)
        Me.tpventas.Controls.Add(Me.lblp5)
        Me.tpventas.Controls.Add(Me.tlblp6)
        Me.tpventas.Controls.Add(Me.lblp6)
        Me.tpventas.Controls.Add(Me.tlblp7)
        Me.tpventas.Controls.Add(Me.lblp7)
        Me.tpventas.Controls.Add(Me.tlblp8)
        Me.tpventas.Controls.Add(Me.lblp8)
        Me.tpventas.Controls.Add(Me.tlblp9)
        Me.tpventas.Controls.Add(Me.lblp9)
        Me.tpventas.Controls.Add(Me.tlblp13)
        Me.tpventas.Controls.Add(Me.lblp13)
        Me.tpventas.Controls.Add(Me.tlblp14)
        Me.tpventas.Controls.Add(Me.lblp14)
        Me.tpventas.Location = New System.Drawing.Point(4, 24)
        Me.tpventas.Name = "tpventas"
        Me.tpventas.Padding = New System.Windows.Forms.Padding(3)
        Me.tpventas.Size = New System.Drawing.Size(968, 538)
        Me.tpventas.TabIndex = 0
        Me.tpventas.Text = "Libro de Ventas"
        Me.tpventas.UseVisualStyleBackColor = True
        '
        'dbventas
        '
        Me.dbventas.AllowUserToAddRows = False
        Me.dbventas.AllowUserToDeleteRows = False
        Me.dbventas.BackgroundColor = System.Drawing.Color.White
        Me.dbventas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbventas.Location = New System.Drawing.Point(6, 6)
        Me.dbventas.Name = "dbventas"
        Me.dbventas.ReadOnly = True
        Me.dbventas.RowHeadersVisible = False
        Me.dbventas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbventas.Size = New System.Drawing.Size(956, 440)
        Me.dbventas.TabIndex = 0
        '
        'tlblp1
        '
        Me.tlblp1.Location = New System.Drawing.Point(6, 456)
        Me.tlblp1.Name = "tlblp1"
        Me.tlblp1.Size = New System.Drawing.Size(118, 20)
        Me.tlblp1.TabIndex = 1
        Me.tlblp1.Text = "Total Ventas"
        Me.tlblp1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp1
        '
        Me.lblp1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblp1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblp1.Location = New System.Drawing.Point(128, 454)
        Me.lblp1.Name = "lblp1"
        Me.lblp1.Size = New System.Drawing.Size(110, 21)
        Me.lblp1.TabIndex = 2
        Me.lblp1.Text = "0"
        Me.lblp1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tlblp2
        '
        Me.tlblp2.Location = New System.Drawing.Point(246, 456)
        Me.tlblp2.Name = "tlblp2"
        Me.tlblp2.Size = New System.Drawing.Size(118, 20)
        Me.tlblp2.TabIndex = 3
        Me.tlblp2.Text = "Exento"
        Me.tlblp2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp2
        '
        Me.lblp2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblp2.Location = New System.Drawing.Point(368, 454)
        Me.lblp2.Name = "lblp2"
        Me.lblp2.Size = New System.Drawing.Size(110, 21)
        Me.lblp2.TabIndex = 4
        Me.lblp2.Text = "0"
        Me.lblp2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tlblp3
        '
        Me.tlblp3.Location = New System.Drawing.Point(486, 456)
        Me.tlblp3.Name = "tlblp3"
        Me.tlblp3.Size = New System.Drawing.Size(118, 20)
        Me.tlblp3.TabIndex = 5
        Me.tlblp3.Text = "Base 1"
        Me.tlblp3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp3
        '
        Me.lblp3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblp3.Location = New System.Drawing.Point(608, 454)
        Me.lblp3.Name = "lblp3"
        Me.lblp3.Size = New System.Drawing.Size(110, 21)
        Me.lblp3.TabIndex = 6
        Me.lblp3.Text = "0"
        Me.lblp3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tlblp4
        '
        Me.tlblp4.Location = New System.Drawing.Point(726, 456)
        Me.tlblp4.Name = "tlblp4"
        Me.tlblp4.Size = New System.Drawing.Size(118, 20)
        Me.tlblp4.TabIndex = 7
        Me.tlblp4.Text = "Impuesto 1"
        Me.tlblp4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp4
        '
        Me.lblp4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblp4.Location = New System.Drawing.Point(848, 454)
        Me.lblp4.Name = "lblp4"
        Me.lblp4.Size = New System.Drawing.Size(110, 21)
        Me.lblp4.TabIndex = 8
        Me.lblp4.Text = "0"
        Me.lblp4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tlblp5
        '
        Me.tlblp5.Location = New System.Drawing.Point(6, 482)
        Me.tlblp5.Name = "tlblp5"
        Me.tlblp5.Size = New System.Drawing.Size(118, 20)
        Me.tlblp5.TabIndex = 9
        Me.tlblp5.Text = "Base 2"
        Me.tlblp5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp5
        '
        Me.lblp5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblp5.Location = New System.Drawing.Point(128, 480)
        Me.lblp5.Name = "lblp5"
        Me.lblp5.Size = New System.Drawing.Size(110, 21)
        Me.lblp5.TabIndex = 10
        Me.lblp5.Text = "0"
        Me.lblp5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tlblp6
        '
        Me.tlblp6.Location = New System.Drawing.Point(246, 482)
        Me.tlblp6.Name = "tlblp6"
        Me.tlblp6.Size = New System.Drawing.Size(118, 20)
        Me.tlblp6.TabIndex = 11
        Me.tlblp6.Text = "Impuesto 2"
        Me.tlblp6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp6
        '
        Me.lblp6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblp6.Location = New System.Drawing.Point(368, 480)
        Me.lblp6.Name = "lblp6"
        Me.lblp6.Size = New System.Drawing.Size(110, 21)
        Me.lblp6.TabIndex = 12
        Me.lblp6.Text = "0"
        Me.lblp6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tlblp7
        '
        Me.tlblp7.Location = New System.Drawing.Point(486, 482)
        Me.tlblp7.Name = "tlblp7"
        Me.tlblp7.Size = New System.Drawing.Size(118, 20)
        Me.tlblp7.TabIndex = 13
        Me.tlblp7.Text = "Base 3"
        Me.tlblp7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp7
        '
        Me.lblp7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblp7.Location = New System.Drawing.Point(608, 480)
        Me.lblp7.Name = "lblp7"
        Me.lblp7.Size = New System.Drawing.Size(110, 21)
        Me.lblp7.TabIndex = 14
        Me.lblp7.Text = "0"
        Me.lblp7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tlblp8
        '
        Me.tlblp8.Location = New System.Drawing.Point(726, 482)
        Me.tlblp8.Name = "tlblp8"
        Me.tlblp8.Size = New System.Drawing.Size(118, 20)
        Me.tlblp8.TabIndex = 15
        Me.tlblp8.Text = "Impuesto 3"
        Me.tlblp8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp8
        '
        Me.lblp8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblp8.Location = New System.Drawing.Point(848, 480)
        Me.lblp8.Name = "lblp8"
        Me.lblp8.Size = New System.Drawing.Size(110, 21)
        Me.lblp8.TabIndex = 16
        Me.lblp8.Text = "0"
        Me.lblp8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tlblp9
        '
        Me.tlblp9.Location = New System.Drawing.Point(6, 508)
        Me.tlblp9.Name = "tlblp9"
        Me.tlblp9.Size = New System.Drawing.Size(118, 20)
        Me.tlblp9.TabIndex = 17
        Me.tlblp9.Text = "Retenido"
        Me.tlblp9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp9
        '
        Me.lblp9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblp9.Location = New System.Drawing.Point(128, 506)
        Me.lblp9.Name = "lblp9"
        Me.lblp9.Size = New System.Drawing.Size(110, 21)
        Me.lblp9.TabIndex = 18
        Me.lblp9.Text = "0"
        Me.lblp9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tlblp13
        '
        Me.tlblp13.Location = New System.Drawing.Point(246, 508)
        Me.tlblp13.Name = "tlblp13"
        Me.tlblp13.Size = New System.Drawing.Size(118, 20)
        Me.tlblp13.TabIndex = 19
        Me.tlblp13.Text = "Jurídicos"
        Me.tlblp13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp13
        '
        Me.lblp13.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblp13.Location = New System.Drawing.Point(368, 506)
        Me.lblp13.Name = "lblp13"
        Me.lblp13.Size = New System.Drawing.Size(110, 21)
        Me.lblp13.TabIndex = 20
        Me.lblp13.Text = "0"
        Me.lblp13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tlblp14
        '
        Me.tlblp14.Location = New System.Drawing.Point(486, 508)
        Me.tlblp14.Name = "tlblp14"
        Me.tlblp14.Size = New System.Drawing.Size(118, 20)
        Me.tlblp14.TabIndex = 21
        Me.tlblp14.Text = "Naturales"
        Me.tlblp14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblp14
        '
        Me.lblp14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblp14.Location = New System.Drawing.Point(608, 506)
        Me.lblp14.Name = "lblp14"
        Me.lblp14.Size = New System.Drawing.Size(110, 21)
        Me.lblp14.TabIndex = 22
        Me.lblp14.Text = "0"
        Me.lblp14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tpcompras
        '
        Me.tpcompras.Controls.Add(Me.dbcompras)
        Me.tpcompras.Controls.Add(Me.telblp1)
        Me.tpcompras.Controls.Add(Me.elblp1)
        Me.tpcompras.Controls.Add(Me.telblp2)
        Me.tpcompras.Controls.Add(Me.elblp2)
        Me.tpcompras.Controls.Add(Me.telblp3)
        Me.tpcompras.Controls.Add(Me.elblp3)
        Me.tpcompras.Controls.Add(Me.telblp4)
        Me.tpcompras.Controls.Add(Me.elblp4)
        Me.tpcompras.Controls.Add(Me.telblp5)
        Me.tpcompras.Controls.Add(Me.elblp5)
        Me.tpcompras.Controls.Add(Me.telblp6)
        Me.tpcompras.Controls.Add(Me.elblp6)
        Me.tpcompras.Controls.Add(Me.telblp7)
        Me.tpcompras.Controls.Add(Me.elblp7)
        Me.tpcompras.Controls.Add(Me.telblp8)
        Me.tpcompras.Controls.Add(Me.elblp8)
        Me.tpcompras.Controls.Add(Me.telblp9)
        Me.tpcompras.Controls.Add(Me.elblp9)
        Me.tpcompras.Location = New System.Drawing.Point(4, 24)
        Me.tpcompras.Name = "tpcompras"
        Me.tpcompras.Padding = New System.Windows.Forms.Padding(3)
        Me.tpcompras.Size = New System.Drawing.Size(968, 538)
        Me.tpcompras.TabIndex = 1
        Me.tpcompras.Text = "Libro de Compras"
        Me.tpcompras.UseVisualStyleBackColor = True
        '
        'dbcompras
        '
        Me.dbcompras.AllowUserToAddRows = False
        Me.dbcompras.AllowUserToDeleteRows = False
        Me.dbcompras.BackgroundColor = System.Drawing.Color.White
        Me.dbcompras.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbcompras.Location = New System.Drawing.Point(6, 6)
        Me.dbcompras.Name = "dbcompras"
        Me.dbcompras.ReadOnly = True
        Me.dbcompras.RowHeadersVisible = False
        Me.dbcompras.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbcompras.Size = New System.Drawing.Size(956, 440)
        Me.dbcompras.TabIndex = 0
        '
        'telblp1
        '
        Me.telblp1.Location = New System.Drawing.Point(6, 456)
        Me.telblp1.Name = "telblp1"
        Me.telblp1.Size = New System.Drawing.Size(118, 20)
        Me.telblp1.TabIndex = 1
        Me.telblp1.Text = "Total Compras"
        Me.telblp1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'elblp1
        '
        Me.elblp1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.elblp1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.elblp1.Location = New System.Drawing.Point(128, 454)
        Me.elblp1.Name = "elblp1"
        Me.elblp1.Size = New System.Drawing.Size(110, 21)
        Me.elblp1.TabIndex = 2
        Me.elblp1.Text = "0"
        Me.elblp1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'telblp2
        '
        Me.telblp2.Location = New System.Drawing.Point(246, 456)
        Me.telblp2.Name = "telblp2"
        Me.telblp2.Size = New System.Drawing.Size(118, 20)
        Me.telblp2.TabIndex = 3
        Me.telblp2.Text = "Exento"
        Me.telblp2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'elblp2
        '
        Me.elblp2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.elblp2.Location = New System.Drawing.Point(368, 454)
        Me.elblp2.Name = "elblp2"
        Me.elblp2.Size = New System.Drawing.Size(110, 21)
        Me.elblp2.TabIndex = 4
        Me.elblp2.Text = "0"
        Me.elblp2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'telblp3
        '
        Me.telblp3.Location = New System.Drawing.Point(486, 456)
        Me.telblp3.Name = "telblp3"
        Me.telblp3.Size = New System.Drawing.Size(118, 20)
        Me.telblp3.TabIndex = 5
        Me.telblp3.Text = "Base 1"
        Me.telblp3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'elblp3
        '
        Me.elblp3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.elblp3.Location = New System.Drawing.Point(608, 454)
        Me.elblp3.Name = "elblp3"
        Me.elblp3.Size = New System.Drawing.Size(110, 21)
        Me.elblp3.TabIndex = 6
        Me.elblp3.Text = "0"
        Me.elblp3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'telblp4
        '
        Me.telblp4.Location = New System.Drawing.Point(726, 456)
        Me.telblp4.Name = "telblp4"
        Me.telblp4.Size = New System.Drawing.Size(118, 20)
        Me.telblp4.TabIndex = 7
        Me.telblp4.Text = "Impuesto 1"
        Me.telblp4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'elblp4
        '
        Me.elblp4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.elblp4.Location = New System.Drawing.Point(848, 454)
        Me.elblp4.Name = "elblp4"
        Me.elblp4.Size = New System.Drawing.Size(110, 21)
        Me.elblp4.TabIndex = 8
        Me.elblp4.Text = "0"
        Me.elblp4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'telblp5
        '
        Me.telblp5.Location = New System.Drawing.Point(6, 482)
        Me.telblp5.Name = "telblp5"
        Me.telblp5.Size = New System.Drawing.Size(118, 20)
        Me.telblp5.TabIndex = 9
        Me.telblp5.Text = "Base 2"
        Me.telblp5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'elblp5
        '
        Me.elblp5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.elblp5.Location = New System.Drawing.Point(128, 480)
        Me.elblp5.Name = "elblp5"
        Me.elblp5.Size = New System.Drawing.Size(110, 21)
        Me.elblp5.TabIndex = 10
        Me.elblp5.Text = "0"
        Me.elblp5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'telblp6
        '
        Me.telblp6.Location = New System.Drawing.Point(246, 482)
        Me.telblp6.Name = "telblp6"
        Me.telblp6.Size = New System.Drawing.Size(118, 20)
        Me.telblp6.TabIndex = 11
        Me.telblp6.Text = "Impuesto 2"
        Me.telblp6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'elblp6
        '
        Me.elblp6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.elblp6.Location = New System.Drawing.Point(368, 480)
        Me.elblp6.Name = "elblp6"
        Me.elblp6.Size = New System.Drawing.Size(110, 21)
        Me.elblp6.TabIndex = 12
        Me.elblp6.Text = "0"
        Me.elblp6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'telblp7
        '
        Me.telblp7.Location = New System.Drawing.Point(486, 482)
        Me.telblp7.Name = "telblp7"
        Me.telblp7.Size = New System.Drawing.Size(118, 20)
        Me.telblp7.TabIndex = 13
        Me.telblp7.Text = "Base 3"
        Me.telblp7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'elblp7
        '
        Me.elblp7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.elblp7.Location = New System.Drawing.Point(608, 480)
        Me.elblp7.Name = "elblp7"
        Me.elblp7.Size = New System.Drawing.Size(110, 21)
        Me.elblp7.TabIndex = 14
        Me.elblp7.Text = "0"
        Me.elblp7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'telblp8
        '
        Me.telblp8.Location = New System.Drawing.Point(726, 482)
        Me.telblp8.Name = "telblp8"
        Me.telblp8.Size = New System.Drawing.Size(118, 20)
        Me.telblp8.TabIndex = 15
        Me.telblp8.Text = "Impuesto 3"
        Me.telblp8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'elblp8
        '
        Me.elblp8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.elblp8.Location = New System.Drawing.Point(848, 480)
        Me.elblp8.Name = "elblp8"
        Me.elblp8.Size = New System.Drawing.Size(110, 21)
        Me.elblp8.TabIndex = 16
        Me.elblp8.Text = "0"
        Me.elblp8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'telblp9
        '
        Me.telblp9.Location = New System.Drawing.Point(6, 508)
        Me.telblp9.Name = "telblp9"
        Me.telblp9.Size = New System.Drawing.Size(118, 20)
        Me.telblp9.TabIndex = 17
        Me.telblp9.Text = "Retenido"
        Me.telblp9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'elblp9
        '
        Me.elblp9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.elblp9.Location = New System.Drawing.Point(128, 506)
        Me.elblp9.Name = "elblp9"
        Me.elblp9.Size = New System.Drawing.Size(110, 21)
        Me.elblp9.TabIndex = 18
        Me.elblp9.Text = "0"
        Me.elblp9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tpresumen
        '
        Me.tpresumen.Controls.Add(Me.dbresumen)
        Me.tpresumen.Controls.Add(Me.Label2)
        Me.tpresumen.Location = New System.Drawing.Point(4, 24)
        Me.tpresumen.Name = "tpresumen"
        Me.tpresumen.Padding = New System.Windows.Forms.Padding(3)
        Me.tpresumen.Size = New System.Drawing.Size(968, 538)
        Me.tpresumen.TabIndex = 2
        Me.tpresumen.Text = "Resumen"
        Me.tpresumen.UseVisualStyleBackColor = True
        '
        'dbresumen
        '
        Me.dbresumen.AllowUserToAddRows = False
        Me.dbresumen.AllowUserToDeleteRows = False
        Me.dbresumen.BackgroundColor = System.Drawing.Color.White
        Me.dbresumen.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbresumen.Location = New System.Drawing.Point(6, 6)
        Me.dbresumen.Name = "dbresumen"
        Me.dbresumen.ReadOnly = True
        Me.dbresumen.RowHeadersVisible = False
        Me.dbresumen.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbresumen.Size = New System.Drawing.Size(956, 490)
        Me.dbresumen.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 502)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(956, 20)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Doble clic sobre un monto ajustable (excedente, ajustes, retenciones acumuladas) para corregirlo; en los libros, sobre un documento."
        '
        'Libros
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 640)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbmoving)
        Me.Controls.Add(Me.date1)
        Me.Controls.Add(Me.btngenerar)
        Me.Controls.Add(Me.lbldondeE)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Libros"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Libros de Compras y Ventas"
        CType(Me.dbventas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dbcompras, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dbresumen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpresumen.ResumeLayout(False)
        Me.tpresumen.PerformLayout()
        Me.tpcompras.ResumeLayout(False)
        Me.tpcompras.PerformLayout()
        Me.tpventas.ResumeLayout(False)
        Me.tpventas.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabControl1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuimprimir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuexportar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbmoving As System.Windows.Forms.ComboBox
    Friend WithEvents date1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents btngenerar As System.Windows.Forms.Button
    Friend WithEvents lbldondeE As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpventas As System.Windows.Forms.TabPage
    Friend WithEvents dbventas As System.Windows.Forms.DataGridView
    Friend WithEvents tlblp1 As System.Windows.Forms.Label
    Friend WithEvents lblp1 As System.Windows.Forms.Label
    Friend WithEvents tlblp2 As System.Windows.Forms.Label
    Friend WithEvents lblp2 As System.Windows.Forms.Label
    Friend WithEvents tlblp3 As System.Windows.Forms.Label
    Friend WithEvents lblp3 As System.Windows.Forms.Label
    Friend WithEvents tlblp4 As System.Windows.Forms.Label
    Friend WithEvents lblp4 As System.Windows.Forms.Label
    Friend WithEvents tlblp5 As System.Windows.Forms.Label
    Friend WithEvents lblp5 As System.Windows.Forms.Label
    Friend WithEvents tlblp6 As System.Windows.Forms.Label
    Friend WithEvents lblp6 As System.Windows.Forms.Label
    Friend WithEvents tlblp7 As System.Windows.Forms.Label
    Friend WithEvents lblp7 As System.Windows.Forms.Label
    Friend WithEvents tlblp8 As System.Windows.Forms.Label
    Friend WithEvents lblp8 As System.Windows.Forms.Label
    Friend WithEvents tlblp9 As System.Windows.Forms.Label
    Friend WithEvents lblp9 As System.Windows.Forms.Label
    Friend WithEvents tlblp13 As System.Windows.Forms.Label
    Friend WithEvents lblp13 As System.Windows.Forms.Label
    Friend WithEvents tlblp14 As System.Windows.Forms.Label
    Friend WithEvents lblp14 As System.Windows.Forms.Label
    Friend WithEvents tpcompras As System.Windows.Forms.TabPage
    Friend WithEvents dbcompras As System.Windows.Forms.DataGridView
    Friend WithEvents telblp1 As System.Windows.Forms.Label
    Friend WithEvents elblp1 As System.Windows.Forms.Label
    Friend WithEvents telblp2 As System.Windows.Forms.Label
    Friend WithEvents elblp2 As System.Windows.Forms.Label
    Friend WithEvents telblp3 As System.Windows.Forms.Label
    Friend WithEvents elblp3 As System.Windows.Forms.Label
    Friend WithEvents telblp4 As System.Windows.Forms.Label
    Friend WithEvents elblp4 As System.Windows.Forms.Label
    Friend WithEvents telblp5 As System.Windows.Forms.Label
    Friend WithEvents elblp5 As System.Windows.Forms.Label
    Friend WithEvents telblp6 As System.Windows.Forms.Label
    Friend WithEvents elblp6 As System.Windows.Forms.Label
    Friend WithEvents telblp7 As System.Windows.Forms.Label
    Friend WithEvents elblp7 As System.Windows.Forms.Label
    Friend WithEvents telblp8 As System.Windows.Forms.Label
    Friend WithEvents elblp8 As System.Windows.Forms.Label
    Friend WithEvents telblp9 As System.Windows.Forms.Label
    Friend WithEvents elblp9 As System.Windows.Forms.Label
    Friend WithEvents tpresumen As System.Windows.Forms.TabPage
    Friend WithEvents dbresumen As JalvaFen.Libros.RejillaResumen
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
