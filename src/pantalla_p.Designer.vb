<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class pantalla_p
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txttitulo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtarchivo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblruta = New System.Windows.Forms.Label()
        Me.pb1 = New System.Windows.Forms.PictureBox()
        Me.btnpublicar = New System.Windows.Forms.Button()
        Me.btnsalir = New System.Windows.Forms.Button()
        CType(Me.pb1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Olive
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Size = New System.Drawing.Size(620, 24)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Publicar Menú Activo"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Label3.Name = "Label3"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 36)
        Me.Label1.Size = New System.Drawing.Size(70, 20)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Título:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Name = "Label1"
        '
        'txttitulo
        '
        Me.txttitulo.Location = New System.Drawing.Point(84, 34)
        Me.txttitulo.Size = New System.Drawing.Size(524, 22)
        Me.txttitulo.TabIndex = 3
        Me.txttitulo.MaxLength = 60
        Me.txttitulo.Name = "txttitulo"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 66)
        Me.Label2.Size = New System.Drawing.Size(70, 20)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Archivo:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Name = "Label2"
        '
        'txtarchivo
        '
        Me.txtarchivo.Location = New System.Drawing.Point(84, 64)
        Me.txtarchivo.Size = New System.Drawing.Size(200, 22)
        Me.txtarchivo.TabIndex = 5
        Me.txtarchivo.MaxLength = 50
        Me.txtarchivo.Text = "MenuActivo"
        Me.txtarchivo.Name = "txtarchivo"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(290, 66)
        Me.Label4.Size = New System.Drawing.Size(40, 20)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = ".png"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 96)
        Me.Label5.Size = New System.Drawing.Size(70, 20)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Carpeta:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Name = "Label5"
        '
        'lblruta
        '
        Me.lblruta.Location = New System.Drawing.Point(84, 94)
        Me.lblruta.Size = New System.Drawing.Size(524, 22)
        Me.lblruta.TabIndex = 8
        Me.lblruta.Text = ""
        Me.lblruta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblruta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblruta.Name = "lblruta"
        '
        'pb1
        '
        Me.pb1.BackColor = System.Drawing.Color.Black
        Me.pb1.Location = New System.Drawing.Point(12, 126)
        Me.pb1.Size = New System.Drawing.Size(596, 336)
        Me.pb1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pb1.TabStop = False
        Me.pb1.Name = "pb1"
        '
        'btnpublicar
        '
        Me.btnpublicar.Image = My.Resources.Resources.accept
        Me.btnpublicar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnpublicar.Location = New System.Drawing.Point(12, 474)
        Me.btnpublicar.Size = New System.Drawing.Size(130, 32)
        Me.btnpublicar.TabIndex = 9
        Me.btnpublicar.Text = "Publicar"
        Me.btnpublicar.UseVisualStyleBackColor = True
        Me.btnpublicar.Name = "btnpublicar"
        '
        'btnsalir
        '
        Me.btnsalir.Image = My.Resources.Resources.door_out
        Me.btnsalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnsalir.Location = New System.Drawing.Point(508, 474)
        Me.btnsalir.Size = New System.Drawing.Size(100, 32)
        Me.btnsalir.TabIndex = 10
        Me.btnsalir.Text = "Salir"
        Me.btnsalir.UseVisualStyleBackColor = True
        Me.btnsalir.Name = "btnsalir"
        '
        'pantalla_p
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(620, 520)
        Me.Controls.Add(Me.btnsalir)
        Me.Controls.Add(Me.btnpublicar)
        Me.Controls.Add(Me.pb1)
        Me.Controls.Add(Me.lblruta)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtarchivo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txttitulo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Name = "pantalla_p"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Publicar Items"
        CType(Me.pb1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txttitulo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtarchivo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblruta As System.Windows.Forms.Label
    Friend WithEvents pb1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnpublicar As System.Windows.Forms.Button
    Friend WithEvents btnsalir As System.Windows.Forms.Button
End Class
