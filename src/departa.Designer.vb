<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class departa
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(departa))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArchivoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txid1 = New System.Windows.Forms.TextBox()
        Me.LVw1 = New System.Windows.Forms.ListView()
        Me.im1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txdes = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblinform = New System.Windows.Forms.Label()
        Me.lbldestino = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Buscar = New System.Windows.Forms.Label()
        Me.pcategory = New System.Windows.Forms.PictureBox()
        Me.txtbuscalo = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnnew = New System.Windows.Forms.ToolStripButton()
        Me.btnedit = New System.Windows.Forms.ToolStripButton()
        Me.btnkill = New System.Windows.Forms.ToolStripButton()
        Me.btnerase = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnsave = New System.Windows.Forms.ToolStripButton()
        Me.btncancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnagree = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.opl1 = New System.Windows.Forms.OpenFileDialog()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.pcategory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArchivoToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(404, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArchivoToolStripMenuItem
        '
        Me.ArchivoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalirToolStripMenuItem})
        Me.ArchivoToolStripMenuItem.Name = "ArchivoToolStripMenuItem"
        Me.ArchivoToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ArchivoToolStripMenuItem.Text = "&Archivo"
        '
        'SalirToolStripMenuItem
        '
        Me.SalirToolStripMenuItem.Name = "SalirToolStripMenuItem"
        Me.SalirToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.SalirToolStripMenuItem.Size = New System.Drawing.Size(115, 22)
        Me.SalirToolStripMenuItem.Text = "&Salir"
        '
        'txid1
        '
        Me.txid1.BackColor = System.Drawing.Color.White
        Me.txid1.Location = New System.Drawing.Point(334, 75)
        Me.txid1.MaxLength = 4
        Me.txid1.Name = "txid1"
        Me.txid1.ReadOnly = True
        Me.txid1.Size = New System.Drawing.Size(33, 25)
        Me.txid1.TabIndex = 2
        '
        'LVw1
        '
        Me.LVw1.BackColor = System.Drawing.SystemColors.Window
        Me.LVw1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LVw1.Location = New System.Drawing.Point(6, 19)
        Me.LVw1.Name = "LVw1"
        Me.LVw1.Size = New System.Drawing.Size(370, 211)
        Me.LVw1.SmallImageList = Me.im1
        Me.LVw1.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.LVw1.TabIndex = 1
        Me.LVw1.UseCompatibleStateImageBehavior = False
        Me.LVw1.View = System.Windows.Forms.View.Details
        '
        'im1
        '
        Me.im1.ImageStream = CType(resources.GetObject("im1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.im1.TransparentColor = System.Drawing.Color.Transparent
        Me.im1.Images.SetKeyName(0, "categ.ico")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.DarkGray
        Me.Label2.Location = New System.Drawing.Point(84, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Descripción"
        '
        'txdes
        '
        Me.txdes.BackColor = System.Drawing.Color.White
        Me.txdes.Location = New System.Drawing.Point(87, 75)
        Me.txdes.MaxLength = 70
        Me.txdes.Name = "txdes"
        Me.txdes.Size = New System.Drawing.Size(241, 25)
        Me.txdes.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.DarkGray
        Me.Label1.Location = New System.Drawing.Point(331, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 17)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "ID"
        '
        'lblinform
        '
        Me.lblinform.AutoEllipsis = True
        Me.lblinform.AutoSize = True
        Me.lblinform.BackColor = System.Drawing.Color.Transparent
        Me.lblinform.Location = New System.Drawing.Point(6, 233)
        Me.lblinform.Name = "lblinform"
        Me.lblinform.Size = New System.Drawing.Size(97, 17)
        Me.lblinform.TabIndex = 29
        Me.lblinform.Text = "Registrados (0)"
        Me.lblinform.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbldestino
        '
        Me.lbldestino.AutoSize = True
        Me.lbldestino.Location = New System.Drawing.Point(109, 233)
        Me.lbldestino.Name = "lbldestino"
        Me.lbldestino.Size = New System.Drawing.Size(15, 17)
        Me.lbldestino.TabIndex = 30
        Me.lbldestino.Text = "1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Buscar)
        Me.GroupBox1.Controls.Add(Me.pcategory)
        Me.GroupBox1.Controls.Add(Me.txtbuscalo)
        Me.GroupBox1.Controls.Add(Me.txdes)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txid1)
        Me.GroupBox1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 66)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(382, 136)
        Me.GroupBox1.TabIndex = 31
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Departamento Actual"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(87, 103)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(273, 17)
        Me.Label4.TabIndex = 287
        Me.Label4.Text = "Para cambiar la imagen sulse sobre la misma"
        '
        'Buscar
        '
        Me.Buscar.AutoSize = True
        Me.Buscar.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Buscar.Location = New System.Drawing.Point(25, 25)
        Me.Buscar.Name = "Buscar"
        Me.Buscar.Size = New System.Drawing.Size(56, 20)
        Me.Buscar.TabIndex = 26
        Me.Buscar.Text = "Buscar"
        '
        'pcategory
        '
        Me.pcategory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pcategory.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pcategory.Location = New System.Drawing.Point(9, 62)
        Me.pcategory.Name = "pcategory"
        Me.pcategory.Size = New System.Drawing.Size(72, 65)
        Me.pcategory.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pcategory.TabIndex = 286
        Me.pcategory.TabStop = False
        '
        'txtbuscalo
        '
        Me.txtbuscalo.Location = New System.Drawing.Point(87, 24)
        Me.txtbuscalo.MaxLength = 70
        Me.txtbuscalo.Name = "txtbuscalo"
        Me.txtbuscalo.Size = New System.Drawing.Size(280, 25)
        Me.txtbuscalo.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.LVw1)
        Me.GroupBox3.Controls.Add(Me.lblinform)
        Me.GroupBox3.Controls.Add(Me.lbldestino)
        Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(12, 208)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(382, 253)
        Me.GroupBox3.TabIndex = 33
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Listado"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnnew, Me.btnedit, Me.btnkill, Me.btnerase, Me.ToolStripSeparator6, Me.btnsave, Me.btncancel, Me.ToolStripSeparator5, Me.btnagree, Me.ToolStripSeparator8, Me.ToolStripButton5})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(404, 39)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 215
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnnew
        '
        Me.btnnew.Image = My.Resources.Resources.page_white
        Me.btnnew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnnew.Name = "btnnew"
        Me.btnnew.Size = New System.Drawing.Size(36, 36)
        Me.btnnew.ToolTipText = "Nuevo"
        '
        'btnedit
        '
        Me.btnedit.Enabled = False
        Me.btnedit.Image = My.Resources.Resources.style_edit
        Me.btnedit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnedit.Name = "btnedit"
        Me.btnedit.Size = New System.Drawing.Size(36, 36)
        Me.btnedit.ToolTipText = "Modificar"
        '
        'btnkill
        '
        Me.btnkill.Enabled = False
        Me.btnkill.Image = My.Resources.Resources.delete1
        Me.btnkill.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnkill.Name = "btnkill"
        Me.btnkill.Size = New System.Drawing.Size(36, 36)
        Me.btnkill.ToolTipText = "Eliminar"
        '
        'btnerase
        '
        Me.btnerase.Enabled = False
        Me.btnerase.Image = My.Resources.Resources.clear
        Me.btnerase.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnerase.Name = "btnerase"
        Me.btnerase.Size = New System.Drawing.Size(36, 36)
        Me.btnerase.ToolTipText = "Borrar vinculo con Producto"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'btnsave
        '
        Me.btnsave.Enabled = False
        Me.btnsave.Image = My.Resources.Resources.disk
        Me.btnsave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(36, 36)
        Me.btnsave.ToolTipText = "Guardar Cambios"
        '
        'btncancel
        '
        Me.btncancel.Enabled = False
        Me.btncancel.Image = My.Resources.Resources.diskcancel
        Me.btncancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(36, 36)
        Me.btncancel.ToolTipText = "Cancela el proceso"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'btnagree
        '
        Me.btnagree.Enabled = False
        Me.btnagree.Image = My.Resources.Resources.accept
        Me.btnagree.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnagree.Name = "btnagree"
        Me.btnagree.Size = New System.Drawing.Size(84, 36)
        Me.btnagree.Text = "Agregar"
        Me.btnagree.ToolTipText = "Agregar y Vincular"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = My.Resources.Resources.door_out
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(65, 36)
        Me.ToolStripButton5.Text = "Salir"
        Me.ToolStripButton5.ToolTipText = "Cerrar esta Ventana"
        '
        'departa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(404, 463)
        Me.ControlBox = False
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "departa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Base"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.pcategory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ArchivoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txid1 As System.Windows.Forms.TextBox
    Public WithEvents LVw1 As System.Windows.Forms.ListView
    Friend WithEvents im1 As System.Windows.Forms.ImageList
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txdes As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblinform As System.Windows.Forms.Label
    Friend WithEvents lbldestino As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents pcategory As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnnew As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnedit As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnkill As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnerase As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnsave As System.Windows.Forms.ToolStripButton
    Friend WithEvents btncancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnagree As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtbuscalo As System.Windows.Forms.TextBox
    Friend WithEvents Buscar As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents opl1 As System.Windows.Forms.OpenFileDialog
End Class
