<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RetIslr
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
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnsalir = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbtipo = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtnro = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.datefecha1 = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtserial = New System.Windows.Forms.TextBox()
        Me.btnprop = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblcliente = New System.Windows.Forms.Label()
        Me.lblrif = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbltotal = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblbase = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtretenido = New System.Windows.Forms.TextBox()
        Me.btnaplicar = New System.Windows.Forms.Button()
        Me.btneliminar = New System.Windows.Forms.Button()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.lbltotalret = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator1, Me.btnsalir})
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(16, 16)
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(720, 39)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = Global.JalvaFen.My.Resources.Resources.page_white
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(80, 36)
        Me.ToolStripButton1.Text = "Nuevo"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton1.ToolTipText = "Buscar otro documento"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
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
        Me.GroupBox1.Controls.Add(Me.cmbtipo)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtnro)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.datefecha1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtserial)
        Me.GroupBox1.Controls.Add(Me.btnprop)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 46)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(696, 92)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.Text = "Documento de Venta"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Tipo:"
        '
        'cmbtipo
        '
        Me.cmbtipo.Items.AddRange(New Object() {"01 Factura", "02 Nota de Débito", "03 Nota de Crédito"})
        Me.cmbtipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtipo.Location = New System.Drawing.Point(52, 22)
        Me.cmbtipo.Name = "cmbtipo"
        Me.cmbtipo.Size = New System.Drawing.Size(150, 23)
        Me.cmbtipo.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(212, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Número:"
        '
        'txtnro
        '
        Me.txtnro.Location = New System.Drawing.Point(272, 22)
        Me.txtnro.Name = "txtnro"
        Me.txtnro.Size = New System.Drawing.Size(110, 23)
        Me.txtnro.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(392, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Fecha:"
        '
        'datefecha1
        '
        Me.datefecha1.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.datefecha1.Location = New System.Drawing.Point(440, 22)
        Me.datefecha1.Name = "datefecha1"
        Me.datefecha1.Size = New System.Drawing.Size(110, 23)
        Me.datefecha1.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 20)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Serial Fiscal:"
        '
        'txtserial
        '
        Me.txtserial.Location = New System.Drawing.Point(92, 56)
        Me.txtserial.Name = "txtserial"
        Me.txtserial.Size = New System.Drawing.Size(150, 23)
        Me.txtserial.TabIndex = 7
        '
        'btnprop
        '
        Me.btnprop.Image = Global.JalvaFen.My.Resources.Resources.buscar
        Me.btnprop.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnprop.Location = New System.Drawing.Point(560, 20)
        Me.btnprop.Name = "btnprop"
        Me.btnprop.Size = New System.Drawing.Size(126, 28)
        Me.btnprop.TabIndex = 8
        Me.btnprop.Text = "Buscar"
        Me.btnprop.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnprop.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.lblcliente)
        Me.GroupBox2.Controls.Add(Me.lblrif)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.lbltotal)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.lblbase)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.txtretenido)
        Me.GroupBox2.Controls.Add(Me.btnaplicar)
        Me.GroupBox2.Controls.Add(Me.btneliminar)
        Me.GroupBox2.Enabled = False
        Me.GroupBox2.Location = New System.Drawing.Point(12, 144)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(696, 124)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.Text = "Retención de ISLR"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(10, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 20)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Cliente:"
        '
        'lblcliente
        '
        Me.lblcliente.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcliente.Location = New System.Drawing.Point(72, 22)
        Me.lblcliente.Name = "lblcliente"
        Me.lblcliente.Size = New System.Drawing.Size(420, 23)
        Me.lblcliente.TabIndex = 1
        Me.lblcliente.Text = ""
        Me.lblcliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblrif
        '
        Me.lblrif.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblrif.Location = New System.Drawing.Point(500, 22)
        Me.lblrif.Name = "lblrif"
        Me.lblrif.Size = New System.Drawing.Size(186, 23)
        Me.lblrif.TabIndex = 2
        Me.lblrif.Text = ""
        Me.lblrif.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(10, 57)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 20)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Total:"
        '
        'lbltotal
        '
        Me.lbltotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbltotal.Location = New System.Drawing.Point(72, 54)
        Me.lbltotal.Name = "lbltotal"
        Me.lbltotal.Size = New System.Drawing.Size(120, 23)
        Me.lbltotal.TabIndex = 4
        Me.lbltotal.Text = "0"
        Me.lbltotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(200, 57)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(110, 20)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Base Imponible:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblbase
        '
        Me.lblbase.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblbase.Location = New System.Drawing.Point(312, 54)
        Me.lblbase.Name = "lblbase"
        Me.lblbase.Size = New System.Drawing.Size(120, 23)
        Me.lblbase.TabIndex = 6
        Me.lblbase.Text = "0"
        Me.lblbase.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(10, 91)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(110, 20)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "ISLR Retenido:"
        '
        'txtretenido
        '
        Me.txtretenido.Location = New System.Drawing.Point(122, 88)
        Me.txtretenido.Name = "txtretenido"
        Me.txtretenido.Size = New System.Drawing.Size(120, 23)
        Me.txtretenido.TabIndex = 8
        Me.txtretenido.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnaplicar
        '
        Me.btnaplicar.Image = Global.JalvaFen.My.Resources.Resources.accept
        Me.btnaplicar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnaplicar.Location = New System.Drawing.Point(380, 84)
        Me.btnaplicar.Name = "btnaplicar"
        Me.btnaplicar.Size = New System.Drawing.Size(150, 28)
        Me.btnaplicar.TabIndex = 9
        Me.btnaplicar.Text = "Aplicar Retención"
        Me.btnaplicar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnaplicar.UseVisualStyleBackColor = True
        '
        'btneliminar
        '
        Me.btneliminar.Image = Global.JalvaFen.My.Resources.Resources.delete
        Me.btneliminar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btneliminar.Location = New System.Drawing.Point(536, 84)
        Me.btneliminar.Name = "btneliminar"
        Me.btneliminar.Size = New System.Drawing.Size(150, 28)
        Me.btneliminar.TabIndex = 10
        Me.btneliminar.Text = "Eliminar Retención"
        Me.btneliminar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btneliminar.UseVisualStyleBackColor = True
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.BackgroundColor = System.Drawing.Color.White
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Location = New System.Drawing.Point(12, 276)
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.RowHeadersVisible = False
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(696, 220)
        Me.db1.TabIndex = 3
        '
        'lbltotalret
        '
        Me.lbltotalret.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbltotalret.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalret.Location = New System.Drawing.Point(408, 504)
        Me.lbltotalret.Name = "lbltotalret"
        Me.lbltotalret.Size = New System.Drawing.Size(300, 23)
        Me.lbltotalret.TabIndex = 4
        Me.lbltotalret.Text = ""
        Me.lbltotalret.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RetIslr
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(720, 540)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.db1)
        Me.Controls.Add(Me.lbltotalret)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "RetIslr"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Retenciones de ISLR recibidas por Ventas"
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnsalir As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbtipo As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtnro As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents datefecha1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtserial As System.Windows.Forms.TextBox
    Friend WithEvents btnprop As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblcliente As System.Windows.Forms.Label
    Friend WithEvents lblrif As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lbltotal As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblbase As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtretenido As System.Windows.Forms.TextBox
    Friend WithEvents btnaplicar As System.Windows.Forms.Button
    Friend WithEvents btneliminar As System.Windows.Forms.Button
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents lbltotalret As System.Windows.Forms.Label
End Class
