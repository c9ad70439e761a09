Partial Class compras
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(compras))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblprov1.Size = New System.Drawing.Size(76, 36)
        Me.lblprov1.Text = "Empresa XXX"
        Me.TableLayoutPanel4.ColumnCount = 7
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel4.Controls.Add(Me.lbli4, 5, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Label168, 5, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lbl4, 5, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label166, 5, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label45, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lbld1, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.lbli3, 4, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Label52, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lbls1, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label53, 4, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lbli2, 3, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Label67, 3, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label64, 4, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lbli1, 2, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.lbl3, 4, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.lbl2, 3, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label62, 3, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Label50, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lbl1, 2, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label66, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblex, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label69, 2, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Label46, 6, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.LBLSUBtotal, 6, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label89, 6, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.lbltfletes, 6, 3)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 288)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 4
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(744, 84)
        Me.TableLayoutPanel4.TabIndex = 200
        '
        'lbli4
        '
        Me.lbli4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbli4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbli4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbli4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbli4.Location = New System.Drawing.Point(533, 63)
        Me.lbli4.Name = "lbli4"
        Me.lbli4.Size = New System.Drawing.Size(100, 21)
        Me.lbli4.TabIndex = 200
        Me.lbli4.Text = "0"
        Me.lbli4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label168
        '
        Me.Label168.BackColor = System.Drawing.Color.Gainsboro
        Me.Label168.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label168.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label168.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label168.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label168.Location = New System.Drawing.Point(533, 42)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(100, 21)
        Me.Label168.TabIndex = 199
        Me.Label168.Text = "Iva"
        Me.Label168.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl4
        '
        Me.lbl4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbl4.Location = New System.Drawing.Point(533, 21)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(100, 21)
        Me.lbl4.TabIndex = 190
        Me.lbl4.Text = "0"
        Me.lbl4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label166
        '
        Me.Label166.BackColor = System.Drawing.Color.Gainsboro
        Me.Label166.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label166.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label166.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label166.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label166.Location = New System.Drawing.Point(533, 0)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(100, 21)
        Me.Label166.TabIndex = 189
        Me.Label166.Text = "Base Imp"
        Me.Label166.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.Gainsboro
        Me.Label45.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label45.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label45.Location = New System.Drawing.Point(3, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(100, 21)
        Me.Label45.TabIndex = 180
        Me.Label45.Text = "Sub Total"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbld1
        '
        Me.lbld1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbld1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbld1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbld1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbld1.Location = New System.Drawing.Point(3, 63)
        Me.lbld1.Name = "lbld1"
        Me.lbld1.Size = New System.Drawing.Size(100, 21)
        Me.lbld1.TabIndex = 193
        Me.lbld1.Text = "0"
        Me.lbld1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbli3
        '
        Me.lbli3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbli3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbli3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbli3.Location = New System.Drawing.Point(427, 63)
        Me.lbli3.Name = "lbli3"
        Me.lbli3.Size = New System.Drawing.Size(100, 21)
        Me.lbli3.TabIndex = 199
        Me.lbli3.Text = "0"
        Me.lbli3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.Gainsboro
        Me.Label52.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label52.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label52.Location = New System.Drawing.Point(3, 42)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(100, 21)
        Me.Label52.TabIndex = 192
        Me.Label52.Text = "Descuentos"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbls1
        '
        Me.lbls1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbls1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbls1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbls1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbls1.Location = New System.Drawing.Point(3, 21)
        Me.lbls1.Name = "lbls1"
        Me.lbls1.Size = New System.Drawing.Size(100, 21)
        Me.lbls1.TabIndex = 183
        Me.lbls1.Text = "0"
        Me.lbls1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.Gainsboro
        Me.Label53.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label53.Location = New System.Drawing.Point(427, 42)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(100, 21)
        Me.Label53.TabIndex = 198
        Me.Label53.Text = "Iva"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbli2
        '
        Me.lbli2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbli2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbli2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbli2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbli2.Location = New System.Drawing.Point(321, 63)
        Me.lbli2.Name = "lbli2"
        Me.lbli2.Size = New System.Drawing.Size(100, 21)
        Me.lbli2.TabIndex = 197
        Me.lbli2.Text = "0"
        Me.lbli2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label67
        '
        Me.Label67.BackColor = System.Drawing.Color.Gainsboro
        Me.Label67.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label67.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label67.Location = New System.Drawing.Point(321, 42)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(100, 21)
        Me.Label67.TabIndex = 196
        Me.Label67.Text = "Iva"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label64
        '
        Me.Label64.BackColor = System.Drawing.Color.Gainsboro
        Me.Label64.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label64.Location = New System.Drawing.Point(427, 0)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(100, 21)
        Me.Label64.TabIndex = 188
        Me.Label64.Text = "Base Imp"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbli1
        '
        Me.lbli1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbli1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbli1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbli1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbli1.Location = New System.Drawing.Point(215, 63)
        Me.lbli1.Name = "lbli1"
        Me.lbli1.Size = New System.Drawing.Size(100, 21)
        Me.lbli1.TabIndex = 195
        Me.lbli1.Text = "0"
        Me.lbli1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl3
        '
        Me.lbl3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbl3.Location = New System.Drawing.Point(427, 21)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(100, 21)
        Me.lbl3.TabIndex = 189
        Me.lbl3.Text = "0"
        Me.lbl3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl2
        '
        Me.lbl2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbl2.Location = New System.Drawing.Point(321, 21)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(100, 21)
        Me.lbl2.TabIndex = 187
        Me.lbl2.Text = "0"
        Me.lbl2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label62
        '
        Me.Label62.BackColor = System.Drawing.Color.Gainsboro
        Me.Label62.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label62.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label62.Location = New System.Drawing.Point(321, 0)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(100, 21)
        Me.Label62.TabIndex = 186
        Me.Label62.Text = "Base Imp"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.Gainsboro
        Me.Label50.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label50.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label50.Location = New System.Drawing.Point(215, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(100, 21)
        Me.Label50.TabIndex = 184
        Me.Label50.Text = "Base Imp"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl1
        '
        Me.lbl1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbl1.Location = New System.Drawing.Point(215, 21)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(100, 21)
        Me.lbl1.TabIndex = 185
        Me.lbl1.Text = "0"
        Me.lbl1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label66
        '
        Me.Label66.BackColor = System.Drawing.Color.Gainsboro
        Me.Label66.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label66.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label66.Location = New System.Drawing.Point(109, 0)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(100, 21)
        Me.Label66.TabIndex = 190
        Me.Label66.Text = "Exento"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblex
        '
        Me.lblex.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblex.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblex.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblex.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lblex.Location = New System.Drawing.Point(109, 21)
        Me.lblex.Name = "lblex"
        Me.lblex.Size = New System.Drawing.Size(100, 21)
        Me.lblex.TabIndex = 191
        Me.lblex.Text = "0"
        Me.lblex.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label69
        '
        Me.Label69.BackColor = System.Drawing.Color.Gainsboro
        Me.Label69.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label69.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label69.Location = New System.Drawing.Point(215, 42)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(100, 21)
        Me.Label69.TabIndex = 194
        Me.Label69.Text = "Iva"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.Gainsboro
        Me.Label46.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label46.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label46.Location = New System.Drawing.Point(639, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(102, 21)
        Me.Label46.TabIndex = 181
        Me.Label46.Text = "Total Compra"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LBLSUBtotal
        '
        Me.LBLSUBtotal.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LBLSUBtotal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LBLSUBtotal.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLSUBtotal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LBLSUBtotal.Location = New System.Drawing.Point(639, 21)
        Me.LBLSUBtotal.Name = "LBLSUBtotal"
        Me.LBLSUBtotal.Size = New System.Drawing.Size(102, 21)
        Me.LBLSUBtotal.TabIndex = 182
        Me.LBLSUBtotal.Text = "0"
        Me.LBLSUBtotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label89
        '
        Me.Label89.BackColor = System.Drawing.Color.Gainsboro
        Me.Label89.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label89.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label89.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label89.Location = New System.Drawing.Point(639, 42)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(102, 21)
        Me.Label89.TabIndex = 201
        Me.Label89.Text = "Total Flete + Otros"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltfletes
        '
        Me.lbltfletes.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbltfletes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbltfletes.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltfletes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.lbltfletes.Location = New System.Drawing.Point(639, 63)
        Me.lbltfletes.Name = "lbltfletes"
        Me.lbltfletes.Size = New System.Drawing.Size(102, 21)
        Me.lbltfletes.TabIndex = 201
        Me.lbltfletes.Text = "0"
        Me.lbltfletes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'db3
        '
        Me.db3.AllowUserToAddRows = False
        Me.db3.AllowUserToDeleteRows = False
        Me.db3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.db3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6})
        Me.db3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.db3.Location = New System.Drawing.Point(3, 44)
        Me.db3.MultiSelect = False
        Me.db3.Name = "db3"
        Me.db3.ReadOnly = True
        Me.db3.Size = New System.Drawing.Size(744, 238)
        Me.db3.TabIndex = 7
        '
        'Column6
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column6.HeaderText = "Cantidad"
        Me.Column6.Name = "Column6"
        Me.Column6.ReadOnly = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tlnueva, Me.tlkill, Me.ToolStripSeparator5, Me.tlcancel, Me.tlsalvar, Me.ToolStripSeparator3, Me.lblformula, Me.ToolStripSeparator4, Me.label48, Me.label47, Me.ToolStripLabel1, Me.lblcompran, Me.ToolStripButton1, Me.ToolStripSeparator1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(770, 42)
        Me.ToolStrip1.TabIndex = 208
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'tlnueva
        '
        Me.tlnueva.Image = CType(resources.GetObject("tlnueva.Image"), System.Drawing.Image)
        Me.tlnueva.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlnueva.Name = "tlnueva"
        Me.tlnueva.Size = New System.Drawing.Size(36, 39)
        Me.tlnueva.ToolTipText = "Nueva Compra"
        '
        'tlkill
        '
        Me.tlkill.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EliminarCompraAplicadaYQuitarLosProductosDelInventarioToolStripMenuItem, Me.EliminarCompraAplicadaSINQuitarLosProductosDelInventarioToolStripMenuItem, Me.EliminarCompraNoAplicadaSinAplicarToolStripMenuItem1})
        Me.tlkill.Enabled = False
        Me.tlkill.Image = My.Resources.Resources.cross
        Me.tlkill.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlkill.Name = "tlkill"
        Me.tlkill.Size = New System.Drawing.Size(45, 39)
        Me.tlkill.ToolTipText = "Eliminar Compra Compra"
        '
        'EliminarCompraAplicadaYQuitarLosProductosDelInventarioToolStripMenuItem
        '
        Me.EliminarCompraAplicadaYQuitarLosProductosDelInventarioToolStripMenuItem.Name = "EliminarCompraAplicadaYQuitarLosProductosDelInventarioToolStripMenuItem"
        Me.EliminarCompraAplicadaYQuitarLosProductosDelInventarioToolStripMenuItem.Size = New System.Drawing.Size(419, 22)
        Me.EliminarCompraAplicadaYQuitarLosProductosDelInventarioToolStripMenuItem.Text = "Eliminar Compra Aplicada y Quitar los Productos del Inventario"
        '
        'EliminarCompraAplicadaSINQuitarLosProductosDelInventarioToolStripMenuItem
        '
        Me.EliminarCompraAplicadaSINQuitarLosProductosDelInventarioToolStripMenuItem.Name = "EliminarCompraAplicadaSINQuitarLosProductosDelInventarioToolStripMenuItem"
        Me.EliminarCompraAplicadaSINQuitarLosProductosDelInventarioToolStripMenuItem.Size = New System.Drawing.Size(419, 22)
        Me.EliminarCompraAplicadaSINQuitarLosProductosDelInventarioToolStripMenuItem.Text = "Eliminar Compra Aplicada SIN Quitar los Productos del Inventario"
        '
        'EliminarCompraNoAplicadaSinAplicarToolStripMenuItem1
        '
        Me.EliminarCompraNoAplicadaSinAplicarToolStripMenuItem1.Name = "EliminarCompraNoAplicadaSinAplicarToolStripMenuItem1"
        Me.EliminarCompraNoAplicadaSinAplicarToolStripMenuItem1.Size = New System.Drawing.Size(419, 22)
        Me.EliminarCompraNoAplicadaSinAplicarToolStripMenuItem1.Text = "Eliminar Compra No Aplicada (Sin Aplicar)"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 42)
        '
        'tlcancel
        '
        Me.tlcancel.Enabled = False
        Me.tlcancel.Image = My.Resources.Resources.diskcancel
        Me.tlcancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlcancel.Name = "tlcancel"
        Me.tlcancel.Size = New System.Drawing.Size(89, 39)
        Me.tlcancel.Text = "&Cancelar"
        Me.tlcancel.ToolTipText = "Cancelar Creación e Edición"
        '
        'tlsalvar
        '
        Me.tlsalvar.Enabled = False
        Me.tlsalvar.Image = My.Resources.Resources.disk
        Me.tlsalvar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tlsalvar.Name = "tlsalvar"
        Me.tlsalvar.Size = New System.Drawing.Size(85, 39)
        Me.tlsalvar.Text = "Guardar"
        Me.tlsalvar.ToolTipText = "Guardar Compra"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 42)
        '
        'lblformula
        '
        Me.lblformula.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblformula.ForeColor = System.Drawing.Color.Red
        Me.lblformula.Name = "lblformula"
        Me.lblformula.Size = New System.Drawing.Size(66, 39)
        Me.lblformula.Text = "Sin Aplicar"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 42)
        '
        'label48
        '
        Me.label48.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.label48.Name = "label48"
        Me.label48.Size = New System.Drawing.Size(83, 39)
        Me.label48.Text = "Compra Total "
        '
        'label47
        '
        Me.label47.BackColor = System.Drawing.Color.Transparent
        Me.label47.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label47.Name = "label47"
        Me.label47.Size = New System.Drawing.Size(18, 39)
        Me.label47.Text = "0"
        Me.label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(27, 39)
        Me.ToolStripLabel1.Text = "Ref:"
        '
        'lblcompran
        '
        Me.lblcompran.Name = "lblcompran"
        Me.lblcompran.Size = New System.Drawing.Size(62, 39)
        Me.lblcompran.Text = "xxxxxxxxxxx"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.help_here
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 39)
        Me.ToolStripButton1.ToolTipText = "Ayuda sobre este modulo"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 42)
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pb1, Me.tl1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 519)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(784, 22)
        Me.StatusStrip1.TabIndex = 4
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'pb1
        '
        Me.pb1.Name = "pb1"
        Me.pb1.Size = New System.Drawing.Size(100, 16)
        '
        'tl1
        '
        Me.tl1.Name = "tl1"
        Me.tl1.Size = New System.Drawing.Size(0, 17)
        '
        'cmstr
        '
        Me.cmstr.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditarToolStripMenuItem, Me.EliminarFilaToolStripMenuItem})
        Me.cmstr.Name = "cmstr"
        Me.cmstr.Size = New System.Drawing.Size(164, 48)
        '
        'EditarToolStripMenuItem
        '
        Me.EditarToolStripMenuItem.Name = "EditarToolStripMenuItem"
        Me.EditarToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.EditarToolStripMenuItem.Text = "Editar Registro"
        '
        'EliminarFilaToolStripMenuItem
        '
        Me.EliminarFilaToolStripMenuItem.Name = "EliminarFilaToolStripMenuItem"
        Me.EliminarFilaToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.EliminarFilaToolStripMenuItem.Text = "Eliminar Registro"
        '
        'compras
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 541)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(800, 580)
        Me.Name = "compras"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Compras de Productos"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.Dbcompra, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TabC2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grpshow1.ResumeLayout(False)
        Me.grpshow1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.grpbase.ResumeLayout(False)
        Me.grpbase.PerformLayout()
        Me.grppro.ResumeLayout(False)
        Me.grppro.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        CType(Me.db3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.cmstr.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
