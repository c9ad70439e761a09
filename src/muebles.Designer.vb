<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class muebles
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
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnnew = New System.Windows.Forms.ToolStripButton()
        Me.btnedit = New System.Windows.Forms.ToolStripButton()
        Me.btnkill = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnsave = New System.Windows.Forms.ToolStripButton()
        Me.btncancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnprint = New System.Windows.Forms.ToolStripButton()
        Me.btnsalir = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtcodigo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtdescribe = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtidprov = New System.Windows.Forms.TextBox()
        Me.txtprovee = New System.Windows.Forms.TextBox()
        Me.cmdprovee = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtfactura = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.datecompra = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtcosto = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtubica = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtobserva = New System.Windows.Forms.TextBox()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.lbltotal = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnnew, Me.btnedit, Me.btnkill, Me.ToolStripSeparator1, Me.btnsave, Me.btncancel, Me.ToolStripSeparator2, Me.btnprint, Me.btnsalir})
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(16, 16)
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(760, 39)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnnew
        '
        Me.btnnew.Image = Global.JalvaFen.My.Resources.Resources.page_white
        Me.btnnew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnnew.Name = "btnnew"
        Me.btnnew.Size = New System.Drawing.Size(80, 36)
        Me.btnnew.Text = "Nuevo"
        Me.btnnew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnnew.ToolTipText = "Nuevo"
        '
        'btnedit
        '
        Me.btnedit.Image = Global.JalvaFen.My.Resources.Resources.edit
        Me.btnedit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnedit.Name = "btnedit"
        Me.btnedit.Size = New System.Drawing.Size(80, 36)
        Me.btnedit.Text = "Modificar"
        Me.btnedit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnedit.ToolTipText = "Modificar"
        '
        'btnkill
        '
        Me.btnkill.Image = Global.JalvaFen.My.Resources.Resources.delete
        Me.btnkill.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnkill.Name = "btnkill"
        Me.btnkill.Size = New System.Drawing.Size(80, 36)
        Me.btnkill.Text = "Eliminar"
        Me.btnkill.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnkill.ToolTipText = "Eliminar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'btnsave
        '
        Me.btnsave.Image = Global.JalvaFen.My.Resources.Resources.disk
        Me.btnsave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(80, 36)
        Me.btnsave.Text = "Guardar"
        Me.btnsave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnsave.ToolTipText = "Guardar"
        '
        'btncancel
        '
        Me.btncancel.Image = Global.JalvaFen.My.Resources.Resources.diskcancel
        Me.btncancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btncancel.Name = "btncancel"
        Me.btncancel.Size = New System.Drawing.Size(80, 36)
        Me.btncancel.Text = "Cancelar"
        Me.btncancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btncancel.ToolTipText = "Cancelar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'btnprint
        '
        Me.btnprint.Image = Global.JalvaFen.My.Resources.Resources.printer
        Me.btnprint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnprint.Name = "btnprint"
        Me.btnprint.Size = New System.Drawing.Size(80, 36)
        Me.btnprint.Text = "Imprimir"
        Me.btnprint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnprint.ToolTipText = "Imprimir"
        '
        'btnsalir
        '
        Me.btnsalir.Image = Global.JalvaFen.My.Resources.Resources.door_out
        Me.btnsalir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnsalir.Name = "btnsalir"
        Me.btnsalir.Size = New System.Drawing.Size(80, 36)
        Me.btnsalir.Text = "Salir"
        Me.btnsalir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnsalir.ToolTipText = "Cerrar esta Ventana"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtcodigo)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtdescribe)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtidprov)
        Me.GroupBox1.Controls.Add(Me.txtprovee)
        Me.GroupBox1.Controls.Add(Me.cmdprovee)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtfactura)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.datecompra)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtcosto)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtubica)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtobserva)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(12, 46)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(736, 156)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.Text = "Datos del Equipo o Mobiliario"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Código:"
        '
        'txtcodigo
        '
        Me.txtcodigo.Location = New System.Drawing.Point(92, 22)
        Me.txtcodigo.MaxLength = 30
        Me.txtcodigo.Name = "txtcodigo"
        Me.txtcodigo.Size = New System.Drawing.Size(120, 23)
        Me.txtcodigo.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(222, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Descripción:"
        '
        'txtdescribe
        '
        Me.txtdescribe.Location = New System.Drawing.Point(304, 22)
        Me.txtdescribe.MaxLength = 150
        Me.txtdescribe.Name = "txtdescribe"
        Me.txtdescribe.Size = New System.Drawing.Size(422, 23)
        Me.txtdescribe.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Proveedor:"
        '
        'txtidprov
        '
        Me.txtidprov.Location = New System.Drawing.Point(92, 54)
        Me.txtidprov.Name = "txtidprov"
        Me.txtidprov.ReadOnly = True
        Me.txtidprov.Size = New System.Drawing.Size(60, 23)
        Me.txtidprov.TabIndex = 5
        '
        'txtprovee
        '
        Me.txtprovee.Location = New System.Drawing.Point(156, 54)
        Me.txtprovee.Name = "txtprovee"
        Me.txtprovee.ReadOnly = True
        Me.txtprovee.Size = New System.Drawing.Size(330, 23)
        Me.txtprovee.TabIndex = 6
        '
        'cmdprovee
        '
        Me.cmdprovee.Image = Global.JalvaFen.My.Resources.Resources.buscar
        Me.cmdprovee.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdprovee.Location = New System.Drawing.Point(490, 52)
        Me.cmdprovee.Name = "cmdprovee"
        Me.cmdprovee.Size = New System.Drawing.Size(100, 28)
        Me.cmdprovee.TabIndex = 7
        Me.cmdprovee.Text = "Buscar"
        Me.cmdprovee.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdprovee.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 89)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 20)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Factura:"
        '
        'txtfactura
        '
        Me.txtfactura.Location = New System.Drawing.Point(92, 86)
        Me.txtfactura.MaxLength = 30
        Me.txtfactura.Name = "txtfactura"
        Me.txtfactura.Size = New System.Drawing.Size(120, 23)
        Me.txtfactura.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(222, 89)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 20)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Adquirido:"
        '
        'datecompra
        '
        Me.datecompra.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.datecompra.Location = New System.Drawing.Point(304, 86)
        Me.datecompra.Name = "datecompra"
        Me.datecompra.Size = New System.Drawing.Size(110, 23)
        Me.datecompra.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(424, 89)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 20)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Costo:"
        '
        'txtcosto
        '
        Me.txtcosto.Location = New System.Drawing.Point(476, 86)
        Me.txtcosto.Name = "txtcosto"
        Me.txtcosto.Size = New System.Drawing.Size(120, 23)
        Me.txtcosto.TabIndex = 13
        Me.txtcosto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(10, 121)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 20)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Ubicación:"
        '
        'txtubica
        '
        Me.txtubica.Location = New System.Drawing.Point(92, 118)
        Me.txtubica.MaxLength = 60
        Me.txtubica.Name = "txtubica"
        Me.txtubica.Size = New System.Drawing.Size(200, 23)
        Me.txtubica.TabIndex = 15
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(302, 121)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 20)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Observaciones:"
        '
        'txtobserva
        '
        Me.txtobserva.Location = New System.Drawing.Point(404, 118)
        Me.txtobserva.MaxLength = 150
        Me.txtobserva.Name = "txtobserva"
        Me.txtobserva.Size = New System.Drawing.Size(322, 23)
        Me.txtobserva.TabIndex = 17
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.BackgroundColor = System.Drawing.Color.White
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Location = New System.Drawing.Point(12, 210)
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.RowHeadersVisible = False
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(736, 290)
        Me.db1.TabIndex = 2
        '
        'lbltotal
        '
        Me.lbltotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbltotal.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotal.Location = New System.Drawing.Point(348, 508)
        Me.lbltotal.Name = "lbltotal"
        Me.lbltotal.Size = New System.Drawing.Size(400, 23)
        Me.lbltotal.TabIndex = 3
        Me.lbltotal.Text = ""
        Me.lbltotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'muebles
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 544)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.lbltotal)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "muebles"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Equipos, Inmuebles y Mobiliario"
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnnew As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnedit As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnkill As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnsave As System.Windows.Forms.ToolStripButton
    Friend WithEvents btncancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnprint As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnsalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtcodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtdescribe As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtidprov As System.Windows.Forms.TextBox
    Friend WithEvents txtprovee As System.Windows.Forms.TextBox
    Friend WithEvents cmdprovee As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtfactura As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents datecompra As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtcosto As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtubica As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtobserva As System.Windows.Forms.TextBox
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents lbltotal As System.Windows.Forms.Label
End Class
