<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Reportes
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Reportes))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RealizarComprobaciónEnInformeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbltitulo = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.LvReportes = New System.Windows.Forms.ListView()
        Me.im1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblavise = New System.Windows.Forms.Label()
        Me.lblloubica = New System.Windows.Forms.Label()
        Me.lblprivilegio = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbldetalla = New System.Windows.Forms.Label()
        Me.lblinformate = New System.Windows.Forms.Label()
        Me.date2 = New System.Windows.Forms.DateTimePicker()
        Me.rbt2 = New System.Windows.Forms.RadioButton()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.rbt1 = New System.Windows.Forms.RadioButton()
        Me.date1 = New System.Windows.Forms.DateTimePicker()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.rbt3 = New System.Windows.Forms.RadioButton()
        Me.cmbmoving = New System.Windows.Forms.ComboBox()
        Me.lblopciones = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(744, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RealizarComprobaciónEnInformeToolStripMenuItem, Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'RealizarComprobaciónEnInformeToolStripMenuItem
        '
        Me.RealizarComprobaciónEnInformeToolStripMenuItem.Name = "RealizarComprobaciónEnInformeToolStripMenuItem"
        Me.RealizarComprobaciónEnInformeToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.RealizarComprobaciónEnInformeToolStripMenuItem.Text = "Realizar Comprobación en Informe"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lbltitulo, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 24)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(744, 437)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'lbltitulo
        '
        Me.lbltitulo.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.lbltitulo.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbltitulo.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitulo.ForeColor = System.Drawing.Color.White
        Me.lbltitulo.Location = New System.Drawing.Point(3, 0)
        Me.lbltitulo.Name = "lbltitulo"
        Me.lbltitulo.Size = New System.Drawing.Size(738, 23)
        Me.lbltitulo.TabIndex = 313
        Me.lbltitulo.Text = "Datos de la Empresa"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 226.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.LvReportes, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 26)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(738, 408)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'LvReportes
        '
        Me.LvReportes.BackColor = System.Drawing.SystemColors.Window
        Me.LvReportes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LvReportes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LvReportes.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LvReportes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LvReportes.LargeImageList = Me.im1
        Me.LvReportes.Location = New System.Drawing.Point(229, 3)
        Me.LvReportes.Name = "LvReportes"
        Me.LvReportes.Size = New System.Drawing.Size(506, 402)
        Me.LvReportes.SmallImageList = Me.im1
        Me.LvReportes.TabIndex = 2
        Me.LvReportes.UseCompatibleStateImageBehavior = False
        Me.LvReportes.View = System.Windows.Forms.View.Details
        '
        'im1
        '
        Me.im1.ImageStream = CType(resources.GetObject("im1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.im1.TransparentColor = System.Drawing.Color.Transparent
        Me.im1.Images.SetKeyName(0, "page_white.png")
        Me.im1.Images.SetKeyName(1, "report.png")
        Me.im1.Images.SetKeyName(2, "report_user.png")
        Me.im1.Images.SetKeyName(3, "folder_table.png")
        Me.im1.Images.SetKeyName(4, "coins.png")
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(220, 402)
        Me.Panel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.lblavise)
        Me.Panel2.Controls.Add(Me.lblloubica)
        Me.Panel2.Controls.Add(Me.lblprivilegio)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.lbldetalla)
        Me.Panel2.Controls.Add(Me.lblinformate)
        Me.Panel2.Controls.Add(Me.date2)
        Me.Panel2.Controls.Add(Me.rbt2)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.rbt1)
        Me.Panel2.Controls.Add(Me.date1)
        Me.Panel2.Controls.Add(Me.Label38)
        Me.Panel2.Controls.Add(Me.rbt3)
        Me.Panel2.Controls.Add(Me.cmbmoving)
        Me.Panel2.Controls.Add(Me.lblopciones)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(220, 402)
        Me.Panel2.TabIndex = 13
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(11, 411)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(200, 44)
        Me.Label4.TabIndex = 52
        Me.Label4.Text = "Para Abrir Pulse Doble Click Sobre el Reporte Seleccionado"
        '
        'lblavise
        '
        Me.lblavise.AutoSize = True
        Me.lblavise.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblavise.ForeColor = System.Drawing.Color.Maroon
        Me.lblavise.Location = New System.Drawing.Point(8, 154)
        Me.lblavise.Name = "lblavise"
        Me.lblavise.Size = New System.Drawing.Size(15, 17)
        Me.lblavise.TabIndex = 51
        Me.lblavise.Text = "0"
        Me.lblavise.Visible = False
        '
        'lblloubica
        '
        Me.lblloubica.AutoSize = True
        Me.lblloubica.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblloubica.ForeColor = System.Drawing.Color.Maroon
        Me.lblloubica.Location = New System.Drawing.Point(102, 379)
        Me.lblloubica.Name = "lblloubica"
        Me.lblloubica.Size = New System.Drawing.Size(15, 17)
        Me.lblloubica.TabIndex = 50
        Me.lblloubica.Text = "0"
        '
        'lblprivilegio
        '
        Me.lblprivilegio.AutoSize = True
        Me.lblprivilegio.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblprivilegio.ForeColor = System.Drawing.Color.Maroon
        Me.lblprivilegio.Location = New System.Drawing.Point(78, 379)
        Me.lblprivilegio.Name = "lblprivilegio"
        Me.lblprivilegio.Size = New System.Drawing.Size(15, 17)
        Me.lblprivilegio.TabIndex = 49
        Me.lblprivilegio.Text = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Gray
        Me.Label1.Location = New System.Drawing.Point(8, 379)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 17)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "Permisos"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Gray
        Me.Label3.Location = New System.Drawing.Point(7, 272)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 17)
        Me.Label3.TabIndex = 47
        Me.Label3.Text = "Informe de Reporte"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(8, 214)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 17)
        Me.Label2.TabIndex = 46
        Me.Label2.Text = "Selección Actual"
        '
        'lbldetalla
        '
        Me.lbldetalla.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldetalla.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lbldetalla.Location = New System.Drawing.Point(8, 289)
        Me.lbldetalla.Name = "lbldetalla"
        Me.lbldetalla.Size = New System.Drawing.Size(204, 90)
        Me.lbldetalla.TabIndex = 45
        Me.lbldetalla.Text = "Algunos reportes no estan disponibles en los rangos especificos"
        '
        'lblinformate
        '
        Me.lblinformate.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblinformate.ForeColor = System.Drawing.Color.Maroon
        Me.lblinformate.Location = New System.Drawing.Point(7, 231)
        Me.lblinformate.Name = "lblinformate"
        Me.lblinformate.Size = New System.Drawing.Size(204, 41)
        Me.lblinformate.TabIndex = 44
        Me.lblinformate.Text = "Sin Selección"
        '
        'date2
        '
        Me.date2.Enabled = False
        Me.date2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.date2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.date2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.date2.Location = New System.Drawing.Point(107, 179)
        Me.date2.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.date2.Name = "date2"
        Me.date2.Size = New System.Drawing.Size(104, 25)
        Me.date2.TabIndex = 43
        '
        'rbt2
        '
        Me.rbt2.AutoSize = True
        Me.rbt2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbt2.Location = New System.Drawing.Point(10, 55)
        Me.rbt2.Name = "rbt2"
        Me.rbt2.Size = New System.Drawing.Size(59, 25)
        Me.rbt2.TabIndex = 39
        Me.rbt2.Text = "Mes"
        Me.rbt2.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Gray
        Me.Label19.Location = New System.Drawing.Point(60, 185)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(41, 17)
        Me.Label19.TabIndex = 41
        Me.Label19.Text = "Hasta"
        '
        'rbt1
        '
        Me.rbt1.AutoSize = True
        Me.rbt1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbt1.Location = New System.Drawing.Point(10, 28)
        Me.rbt1.Name = "rbt1"
        Me.rbt1.Size = New System.Drawing.Size(54, 25)
        Me.rbt1.TabIndex = 38
        Me.rbt1.Text = "Dia"
        Me.rbt1.UseVisualStyleBackColor = True
        '
        'date1
        '
        Me.date1.Enabled = False
        Me.date1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.date1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.date1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.date1.Location = New System.Drawing.Point(107, 148)
        Me.date1.MinDate = New Date(2007, 12, 1, 0, 0, 0, 0)
        Me.date1.Name = "date1"
        Me.date1.Size = New System.Drawing.Size(104, 25)
        Me.date1.TabIndex = 42
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Gray
        Me.Label38.Location = New System.Drawing.Point(56, 154)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(45, 17)
        Me.Label38.TabIndex = 40
        Me.Label38.Text = "Desde"
        '
        'rbt3
        '
        Me.rbt3.AutoSize = True
        Me.rbt3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbt3.Location = New System.Drawing.Point(10, 83)
        Me.rbt3.Name = "rbt3"
        Me.rbt3.Size = New System.Drawing.Size(107, 25)
        Me.rbt3.TabIndex = 38
        Me.rbt3.Text = "Por Rango"
        Me.rbt3.UseVisualStyleBackColor = True
        '
        'cmbmoving
        '
        Me.cmbmoving.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbmoving.FormattingEnabled = True
        Me.cmbmoving.Location = New System.Drawing.Point(10, 114)
        Me.cmbmoving.Name = "cmbmoving"
        Me.cmbmoving.Size = New System.Drawing.Size(201, 25)
        Me.cmbmoving.TabIndex = 39
        '
        'lblopciones
        '
        Me.lblopciones.BackColor = System.Drawing.Color.White
        Me.lblopciones.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblopciones.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblopciones.ForeColor = System.Drawing.Color.Brown
        Me.lblopciones.Location = New System.Drawing.Point(0, 0)
        Me.lblopciones.Name = "lblopciones"
        Me.lblopciones.Size = New System.Drawing.Size(220, 25)
        Me.lblopciones.TabIndex = 22
        Me.lblopciones.Tag = ""
        Me.lblopciones.Text = "Opciones de Reportes"
        Me.lblopciones.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Reportes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(744, 461)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Reportes"
        Me.Text = "Reportes Historicos"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RealizarComprobaciónEnInformeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbltitulo As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents LvReportes As System.Windows.Forms.ListView
    Friend WithEvents im1 As System.Windows.Forms.ImageList
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
End Class
