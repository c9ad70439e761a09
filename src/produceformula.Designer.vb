<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class produceformula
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
        Me.btnsave = New System.Windows.Forms.ToolStripButton()
        Me.btnkill = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnselect = New System.Windows.Forms.ToolStripButton()
        Me.btnsalir = New System.Windows.Forms.ToolStripButton()
        Me.lblaccion = New System.Windows.Forms.Label()
        Me.dbformulas = New System.Windows.Forms.DataGridView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtnombre = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtcodfinal = New System.Windows.Forms.TextBox()
        Me.lbldescfinal = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtqtyfinal = New System.Windows.Forms.TextBox()
        Me.lblmedida = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbtiempo = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtcodigo = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtcant = New System.Windows.Forms.TextBox()
        Me.btnagregar = New System.Windows.Forms.Button()
        Me.btnquitar = New System.Windows.Forms.Button()
        Me.dbcomponentes = New System.Windows.Forms.DataGridView()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dbformulas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dbcomponentes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnnew, Me.btnsave, Me.btnkill, Me.ToolStripSeparator1, Me.btnselect, Me.btnsalir})
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(16, 16)
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(900, 39)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnnew
        '
        Me.btnnew.Image = Global.JalvaFen.My.Resources.Resources.page_white
        Me.btnnew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnnew.Name = "btnnew"
        Me.btnnew.Size = New System.Drawing.Size(80, 36)
        Me.btnnew.Text = "Nueva"
        Me.btnnew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnnew.ToolTipText = "Nueva"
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
        'btnselect
        '
        Me.btnselect.Image = Global.JalvaFen.My.Resources.Resources.accept
        Me.btnselect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnselect.Name = "btnselect"
        Me.btnselect.Size = New System.Drawing.Size(80, 36)
        Me.btnselect.Text = "Usar Fórmula"
        Me.btnselect.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnselect.ToolTipText = "Usar esta fórmula en la producción"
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
        'lblaccion
        '
        Me.lblaccion.Location = New System.Drawing.Point(780, 12)
        Me.lblaccion.Name = "lblaccion"
        Me.lblaccion.Size = New System.Drawing.Size(100, 20)
        Me.lblaccion.TabIndex = 1
        Me.lblaccion.Text = "Inicio"
        Me.lblaccion.Visible = False
        '
        'dbformulas
        '
        Me.dbformulas.AllowUserToAddRows = False
        Me.dbformulas.AllowUserToDeleteRows = False
        Me.dbformulas.BackgroundColor = System.Drawing.Color.White
        Me.dbformulas.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbformulas.Location = New System.Drawing.Point(12, 46)
        Me.dbformulas.Name = "dbformulas"
        Me.dbformulas.ReadOnly = True
        Me.dbformulas.RowHeadersVisible = False
        Me.dbformulas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbformulas.Size = New System.Drawing.Size(330, 470)
        Me.dbformulas.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtnombre)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtcodfinal)
        Me.GroupBox1.Controls.Add(Me.lbldescfinal)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtqtyfinal)
        Me.GroupBox1.Controls.Add(Me.lblmedida)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cmbtiempo)
        Me.GroupBox1.Location = New System.Drawing.Point(350, 46)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(538, 140)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.Text = "Fórmula"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nombre:"
        '
        'txtnombre
        '
        Me.txtnombre.Location = New System.Drawing.Point(122, 22)
        Me.txtnombre.MaxLength = 100
        Me.txtnombre.Name = "txtnombre"
        Me.txtnombre.Size = New System.Drawing.Size(406, 23)
        Me.txtnombre.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Producto Final:"
        '
        'txtcodfinal
        '
        Me.txtcodfinal.Location = New System.Drawing.Point(122, 54)
        Me.txtcodfinal.MaxLength = 30
        Me.txtcodfinal.Name = "txtcodfinal"
        Me.txtcodfinal.Size = New System.Drawing.Size(120, 23)
        Me.txtcodfinal.TabIndex = 3
        '
        'lbldescfinal
        '
        Me.lbldescfinal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbldescfinal.Location = New System.Drawing.Point(248, 54)
        Me.lbldescfinal.Name = "lbldescfinal"
        Me.lbldescfinal.Size = New System.Drawing.Size(280, 23)
        Me.lbldescfinal.TabIndex = 4
        Me.lbldescfinal.Text = ""
        Me.lbldescfinal.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 89)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 20)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Cantidad Final:"
        '
        'txtqtyfinal
        '
        Me.txtqtyfinal.Location = New System.Drawing.Point(122, 86)
        Me.txtqtyfinal.Name = "txtqtyfinal"
        Me.txtqtyfinal.Size = New System.Drawing.Size(80, 23)
        Me.txtqtyfinal.TabIndex = 6
        Me.txtqtyfinal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblmedida
        '
        Me.lblmedida.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblmedida.Location = New System.Drawing.Point(206, 86)
        Me.lblmedida.Name = "lblmedida"
        Me.lblmedida.Size = New System.Drawing.Size(50, 23)
        Me.lblmedida.TabIndex = 7
        Me.lblmedida.Text = ""
        Me.lblmedida.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(266, 89)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 20)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Tiempo Estimado:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbtiempo
        '
        Me.cmbtiempo.Items.AddRange(New Object() {"Mismo día", "3 días", "10 días", "30 días", "40 días", "60 días"})
        Me.cmbtiempo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtiempo.Location = New System.Drawing.Point(378, 86)
        Me.cmbtiempo.Name = "cmbtiempo"
        Me.cmbtiempo.Size = New System.Drawing.Size(150, 23)
        Me.cmbtiempo.TabIndex = 9
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtcodigo)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.txtcant)
        Me.GroupBox2.Controls.Add(Me.btnagregar)
        Me.GroupBox2.Controls.Add(Me.btnquitar)
        Me.GroupBox2.Controls.Add(Me.dbcomponentes)
        Me.GroupBox2.Location = New System.Drawing.Point(350, 192)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(538, 324)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.Text = "Componentes por cada producción"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(10, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 20)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Código:"
        '
        'txtcodigo
        '
        Me.txtcodigo.Location = New System.Drawing.Point(122, 22)
        Me.txtcodigo.MaxLength = 30
        Me.txtcodigo.Name = "txtcodigo"
        Me.txtcodigo.Size = New System.Drawing.Size(120, 23)
        Me.txtcodigo.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(248, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 20)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Cantidad:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtcant
        '
        Me.txtcant.Location = New System.Drawing.Point(310, 22)
        Me.txtcant.Name = "txtcant"
        Me.txtcant.Size = New System.Drawing.Size(70, 23)
        Me.txtcant.TabIndex = 3
        Me.txtcant.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnagregar
        '
        Me.btnagregar.Image = Global.JalvaFen.My.Resources.Resources.add
        Me.btnagregar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnagregar.Location = New System.Drawing.Point(386, 20)
        Me.btnagregar.Name = "btnagregar"
        Me.btnagregar.Size = New System.Drawing.Size(70, 28)
        Me.btnagregar.TabIndex = 4
        Me.btnagregar.Text = "Agregar"
        Me.btnagregar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnagregar.UseVisualStyleBackColor = True
        '
        'btnquitar
        '
        Me.btnquitar.Image = Global.JalvaFen.My.Resources.Resources.cross
        Me.btnquitar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnquitar.Location = New System.Drawing.Point(460, 20)
        Me.btnquitar.Name = "btnquitar"
        Me.btnquitar.Size = New System.Drawing.Size(70, 28)
        Me.btnquitar.TabIndex = 5
        Me.btnquitar.Text = "Quitar"
        Me.btnquitar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnquitar.UseVisualStyleBackColor = True
        '
        'dbcomponentes
        '
        Me.dbcomponentes.AllowUserToAddRows = False
        Me.dbcomponentes.AllowUserToDeleteRows = False
        Me.dbcomponentes.BackgroundColor = System.Drawing.Color.White
        Me.dbcomponentes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbcomponentes.Location = New System.Drawing.Point(10, 54)
        Me.dbcomponentes.Name = "dbcomponentes"
        Me.dbcomponentes.ReadOnly = True
        Me.dbcomponentes.RowHeadersVisible = False
        Me.dbcomponentes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbcomponentes.Size = New System.Drawing.Size(518, 260)
        Me.dbcomponentes.TabIndex = 6
        '
        'produceformula
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 528)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.lblaccion)
        Me.Controls.Add(Me.dbformulas)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "produceformula"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Fórmulas de Producción"
        CType(Me.dbformulas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dbcomponentes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnnew As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnsave As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnkill As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnselect As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnsalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblaccion As System.Windows.Forms.Label
    Friend WithEvents dbformulas As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtnombre As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtcodfinal As System.Windows.Forms.TextBox
    Friend WithEvents lbldescfinal As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtqtyfinal As System.Windows.Forms.TextBox
    Friend WithEvents lblmedida As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbtiempo As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtcodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtcant As System.Windows.Forms.TextBox
    Friend WithEvents btnagregar As System.Windows.Forms.Button
    Friend WithEvents btnquitar As System.Windows.Forms.Button
    Friend WithEvents dbcomponentes As System.Windows.Forms.DataGridView
End Class
