<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class tpay_cards
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnedit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnagree = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbltotalTarjetas = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.db1 = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblaprueba = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtmonto = New System.Windows.Forms.TextBox()
        Me.txtref = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.cmbcards = New System.Windows.Forms.ComboBox()
        Me.btnremove = New System.Windows.Forms.ToolStripButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tlvpos = New System.Windows.Forms.ToolStripButton()
        Me.Panel1.SuspendLayout()
        CType(Me.db1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnedit
        '
        Me.btnedit.Enabled = False
        Me.btnedit.Image = My.Resources.Resources.style_edit
        Me.btnedit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnedit.Name = "btnedit"
        Me.btnedit.Size = New System.Drawing.Size(73, 36)
        Me.btnedit.Text = "Editar"
        Me.btnedit.ToolTipText = "Modificar"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'btnagree
        '
        Me.btnagree.Enabled = False
        Me.btnagree.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnagree.Image = My.Resources.Resources.add
        Me.btnagree.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnagree.Name = "btnagree"
        Me.btnagree.Size = New System.Drawing.Size(93, 36)
        Me.btnagree.Text = "Agregar"
        Me.btnagree.ToolTipText = "Agregar a listado"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lbltotalTarjetas)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.db1)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 39)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(422, 256)
        Me.Panel1.TabIndex = 220
        '
        'lbltotalTarjetas
        '
        Me.lbltotalTarjetas.BackColor = System.Drawing.Color.Gray
        Me.lbltotalTarjetas.Font = New System.Drawing.Font("Segoe UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotalTarjetas.ForeColor = System.Drawing.Color.White
        Me.lbltotalTarjetas.Location = New System.Drawing.Point(233, 223)
        Me.lbltotalTarjetas.Name = "lbltotalTarjetas"
        Me.lbltotalTarjetas.Size = New System.Drawing.Size(184, 29)
        Me.lbltotalTarjetas.TabIndex = 139
        Me.lbltotalTarjetas.Text = "0"
        Me.lbltotalTarjetas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Silver
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 223)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(222, 29)
        Me.Label2.TabIndex = 137
        Me.Label2.Text = "Total xxx"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'db1
        '
        Me.db1.AllowUserToAddRows = False
        Me.db1.AllowUserToDeleteRows = False
        Me.db1.BackgroundColor = System.Drawing.SystemColors.ButtonFace
        Me.db1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6})
        Me.db1.Location = New System.Drawing.Point(8, 105)
        Me.db1.MultiSelect = False
        Me.db1.Name = "db1"
        Me.db1.ReadOnly = True
        Me.db1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.db1.Size = New System.Drawing.Size(409, 115)
        Me.db1.TabIndex = 4
        '
        'Column6
        '
        Me.Column6.HeaderText = "Cantidad"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Olive
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(0, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(422, 22)
        Me.Label17.TabIndex = 132
        Me.Label17.Text = "Apreciación de Cambio"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblaprueba)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.txtmonto)
        Me.GroupBox3.Controls.Add(Me.txtref)
        Me.GroupBox3.Controls.Add(Me.Label35)
        Me.GroupBox3.Controls.Add(Me.cmbcards)
        Me.GroupBox3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(4, 25)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(420, 80)
        Me.GroupBox3.TabIndex = 128
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Tipo / Monto / Referencia"
        '
        'lblaprueba
        '
        Me.lblaprueba.BackColor = System.Drawing.Color.DarkGray
        Me.lblaprueba.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblaprueba.ForeColor = System.Drawing.Color.Gold
        Me.lblaprueba.Location = New System.Drawing.Point(273, 52)
        Me.lblaprueba.Name = "lblaprueba"
        Me.lblaprueba.Size = New System.Drawing.Size(140, 25)
        Me.lblaprueba.TabIndex = 138
        Me.lblaprueba.Text = "#Aprobación"
        Me.lblaprueba.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.DarkGray
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Gold
        Me.Label4.Location = New System.Drawing.Point(181, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 25)
        Me.Label4.TabIndex = 137
        Me.Label4.Text = " Bs."
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtmonto
        '
        Me.txtmonto.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmonto.Location = New System.Drawing.Point(273, 24)
        Me.txtmonto.MaxLength = 12
        Me.txtmonto.Name = "txtmonto"
        Me.txtmonto.Size = New System.Drawing.Size(140, 25)
        Me.txtmonto.TabIndex = 3
        Me.txtmonto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtref
        '
        Me.txtref.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtref.Location = New System.Drawing.Point(115, 52)
        Me.txtref.MaxLength = 12
        Me.txtref.Name = "txtref"
        Me.txtref.Size = New System.Drawing.Size(154, 25)
        Me.txtref.TabIndex = 2
        Me.txtref.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.DarkGray
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Gold
        Me.Label35.Location = New System.Drawing.Point(4, 52)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(108, 25)
        Me.Label35.TabIndex = 130
        Me.Label35.Text = "# Referencia"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbcards
        '
        Me.cmbcards.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcards.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbcards.FormattingEnabled = True
        Me.cmbcards.Location = New System.Drawing.Point(4, 24)
        Me.cmbcards.MaxLength = 30
        Me.cmbcards.Name = "cmbcards"
        Me.cmbcards.Size = New System.Drawing.Size(171, 25)
        Me.cmbcards.TabIndex = 1
        '
        'btnremove
        '
        Me.btnremove.Enabled = False
        Me.btnremove.Image = My.Resources.Resources.delete1
        Me.btnremove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnremove.Name = "btnremove"
        Me.btnremove.Size = New System.Drawing.Size(87, 36)
        Me.btnremove.Text = "Remover"
        Me.btnremove.ToolTipText = "Eliminar"
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Image = My.Resources.Resources.accept
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(0, 295)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(422, 50)
        Me.Button1.TabIndex = 218
        Me.Button1.Text = "Aceptar y vincular"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlvpos, Me.btnedit, Me.btnremove, Me.ToolStripSeparator6, Me.btnagree})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(422, 39)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 6
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tlvpos
        '
        Me.tlvpos.Enabled = False
        Me.tlvpos.Image = My.Resources.Resources.control_equalizer_blue
        Me.tlvpos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlvpos.Name = "tlvpos"
        Me.tlvpos.Size = New System.Drawing.Size(69, 36)
        Me.tlvpos.Text = "Vpos"
        Me.tlvpos.ToolTipText = "Desactivar enlace directo al servicio Vpos"
        '
        'tpay_cards
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(422, 345)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "tpay_cards"
        Me.Text = "Tarjetas"
        Me.Panel1.ResumeLayout(False)
        CType(Me.db1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnedit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnagree As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbltotalTarjetas As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents db1 As System.Windows.Forms.DataGridView
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents cmbcards As System.Windows.Forms.ComboBox
    Friend WithEvents btnremove As System.Windows.Forms.ToolStripButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents txtref As System.Windows.Forms.TextBox
    Friend WithEvents txtmonto As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblaprueba As System.Windows.Forms.Label
    Friend WithEvents tlvpos As System.Windows.Forms.ToolStripButton
End Class
