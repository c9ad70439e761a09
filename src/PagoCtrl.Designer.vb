<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PagoCtrl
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
        Me.lblpagoperfil = New System.Windows.Forms.Label()
        Me.lblcodigoclass = New System.Windows.Forms.Label()
        Me.lbllocalid = New System.Windows.Forms.Label()
        Me.lbldet_tdebit = New System.Windows.Forms.Label()
        Me.lbldet_tcredit = New System.Windows.Forms.Label()
        Me.lbldet_cheques = New System.Windows.Forms.Label()
        Me.lbldet_otrospagos = New System.Windows.Forms.Label()
        Me.lbldet_especial = New System.Windows.Forms.Label()
        Me.lblsienlaceVpos = New System.Windows.Forms.Label()
        Me.LBLTIPO = New System.Windows.Forms.Label()
        Me.lblambito = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtndoc = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtfecha = New System.Windows.Forms.TextBox()
        Me.LBL1 = New System.Windows.Forms.Label()
        Me.txtdeudainicia = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txt3 = New System.Windows.Forms.TextBox()
        Me.lbl2 = New System.Windows.Forms.Label()
        Me.lblfinal = New System.Windows.Forms.Label()
        Me.grpmedios = New System.Windows.Forms.GroupBox()
        Me.btncash = New System.Windows.Forms.Button()
        Me.lblcash = New System.Windows.Forms.Label()
        Me.btndebit = New System.Windows.Forms.Button()
        Me.lbltdebit = New System.Windows.Forms.Label()
        Me.btnvisa = New System.Windows.Forms.Button()
        Me.lbltcredit = New System.Windows.Forms.Label()
        Me.btncheque = New System.Windows.Forms.Button()
        Me.lblcheque = New System.Windows.Forms.Label()
        Me.btnothers = New System.Windows.Forms.Button()
        Me.lblotros = New System.Windows.Forms.Label()
        Me.btnespecial = New System.Windows.Forms.Button()
        Me.lblespecial = New System.Windows.Forms.Label()
        Me.btnsaldo = New System.Windows.Forms.Button()
        Me.lblsaldofav = New System.Windows.Forms.Label()
        Me.btnrettax = New System.Windows.Forms.Button()
        Me.lblreteniva = New System.Windows.Forms.Label()
        Me.btnretislr = New System.Windows.Forms.Button()
        Me.lblretenislr = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblafavor = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblpagado = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblresta = New System.Windows.Forms.Label()
        Me.chkrecibo = New System.Windows.Forms.CheckBox()
        Me.btnlimpiar = New System.Windows.Forms.Button()
        Me.btnprocesar = New System.Windows.Forms.Button()
        Me.btnsalir = New System.Windows.Forms.Button()
        Me.grpmedios.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblpagoperfil
        '
        Me.lblpagoperfil.Location = New System.Drawing.Point(0, 0)
        Me.lblpagoperfil.Size = New System.Drawing.Size(10, 10)
        Me.lblpagoperfil.Visible = False
        Me.lblpagoperfil.Text = ""
        Me.lblpagoperfil.Name = "lblpagoperfil"
        Me.lblpagoperfil.TabIndex = 0
        '
        'lblcodigoclass
        '
        Me.lblcodigoclass.Location = New System.Drawing.Point(0, 0)
        Me.lblcodigoclass.Size = New System.Drawing.Size(10, 10)
        Me.lblcodigoclass.Visible = False
        Me.lblcodigoclass.Text = ""
        Me.lblcodigoclass.Name = "lblcodigoclass"
        Me.lblcodigoclass.TabIndex = 1
        '
        'lbllocalid
        '
        Me.lbllocalid.Location = New System.Drawing.Point(0, 0)
        Me.lbllocalid.Size = New System.Drawing.Size(10, 10)
        Me.lbllocalid.Visible = False
        Me.lbllocalid.Text = ""
        Me.lbllocalid.Name = "lbllocalid"
        Me.lbllocalid.TabIndex = 2
        '
        'lbldet_tdebit
        '
        Me.lbldet_tdebit.Location = New System.Drawing.Point(0, 0)
        Me.lbldet_tdebit.Size = New System.Drawing.Size(10, 10)
        Me.lbldet_tdebit.Visible = False
        Me.lbldet_tdebit.Text = ""
        Me.lbldet_tdebit.Name = "lbldet_tdebit"
        Me.lbldet_tdebit.TabIndex = 3
        '
        'lbldet_tcredit
        '
        Me.lbldet_tcredit.Location = New System.Drawing.Point(0, 0)
        Me.lbldet_tcredit.Size = New System.Drawing.Size(10, 10)
        Me.lbldet_tcredit.Visible = False
        Me.lbldet_tcredit.Text = ""
        Me.lbldet_tcredit.Name = "lbldet_tcredit"
        Me.lbldet_tcredit.TabIndex = 4
        '
        'lbldet_cheques
        '
        Me.lbldet_cheques.Location = New System.Drawing.Point(0, 0)
        Me.lbldet_cheques.Size = New System.Drawing.Size(10, 10)
        Me.lbldet_cheques.Visible = False
        Me.lbldet_cheques.Text = ""
        Me.lbldet_cheques.Name = "lbldet_cheques"
        Me.lbldet_cheques.TabIndex = 5
        '
        'lbldet_otrospagos
        '
        Me.lbldet_otrospagos.Location = New System.Drawing.Point(0, 0)
        Me.lbldet_otrospagos.Size = New System.Drawing.Size(10, 10)
        Me.lbldet_otrospagos.Visible = False
        Me.lbldet_otrospagos.Text = ""
        Me.lbldet_otrospagos.Name = "lbldet_otrospagos"
        Me.lbldet_otrospagos.TabIndex = 6
        '
        'lbldet_especial
        '
        Me.lbldet_especial.Location = New System.Drawing.Point(0, 0)
        Me.lbldet_especial.Size = New System.Drawing.Size(10, 10)
        Me.lbldet_especial.Visible = False
        Me.lbldet_especial.Text = ""
        Me.lbldet_especial.Name = "lbldet_especial"
        Me.lbldet_especial.TabIndex = 7
        '
        'lblsienlaceVpos
        '
        Me.lblsienlaceVpos.Location = New System.Drawing.Point(0, 0)
        Me.lblsienlaceVpos.Size = New System.Drawing.Size(10, 10)
        Me.lblsienlaceVpos.Visible = False
        Me.lblsienlaceVpos.Text = ""
        Me.lblsienlaceVpos.Name = "lblsienlaceVpos"
        Me.lblsienlaceVpos.TabIndex = 8
        '
        'LBLTIPO
        '
        Me.LBLTIPO.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLTIPO.ForeColor = System.Drawing.Color.Navy
        Me.LBLTIPO.Location = New System.Drawing.Point(10, 8)
        Me.LBLTIPO.Size = New System.Drawing.Size(400, 24)
        Me.LBLTIPO.Text = "INGRESO"
        Me.LBLTIPO.Name = "LBLTIPO"
        Me.LBLTIPO.TabIndex = 9
        '
        'lblambito
        '
        Me.lblambito.Location = New System.Drawing.Point(420, 12)
        Me.lblambito.Size = New System.Drawing.Size(200, 16)
        Me.lblambito.Text = "Documento Unico"
        Me.lblambito.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblambito.Name = "lblambito"
        Me.lblambito.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Gray
        Me.Label3.Location = New System.Drawing.Point(10, 36)
        Me.Label3.Text = ""
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 62)
        Me.Label4.Text = "Documento #"
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 12
        '
        'txtndoc
        '
        Me.txtndoc.Location = New System.Drawing.Point(100, 58)
        Me.txtndoc.ReadOnly = True
        Me.txtndoc.Size = New System.Drawing.Size(210, 20)
        Me.txtndoc.Name = "txtndoc"
        Me.txtndoc.TabIndex = 13
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(330, 62)
        Me.Label5.Text = "Fecha"
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 14
        '
        'txtfecha
        '
        Me.txtfecha.Location = New System.Drawing.Point(372, 58)
        Me.txtfecha.ReadOnly = True
        Me.txtfecha.Size = New System.Drawing.Size(110, 20)
        Me.txtfecha.Name = "txtfecha"
        Me.txtfecha.TabIndex = 15
        '
        'LBL1
        '
        Me.LBL1.AutoSize = True
        Me.LBL1.Location = New System.Drawing.Point(10, 92)
        Me.LBL1.Text = "Total Deuda"
        Me.LBL1.Name = "LBL1"
        Me.LBL1.TabIndex = 16
        '
        'txtdeudainicia
        '
        Me.txtdeudainicia.Location = New System.Drawing.Point(180, 88)
        Me.txtdeudainicia.ReadOnly = True
        Me.txtdeudainicia.Size = New System.Drawing.Size(130, 20)
        Me.txtdeudainicia.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtdeudainicia.Name = "txtdeudainicia"
        Me.txtdeudainicia.TabIndex = 17
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(330, 92)
        Me.Label6.Text = "Pagado:"
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 18
        '
        'txt3
        '
        Me.txt3.Location = New System.Drawing.Point(372, 88)
        Me.txt3.ReadOnly = True
        Me.txt3.Size = New System.Drawing.Size(110, 20)
        Me.txt3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt3.Name = "txt3"
        Me.txt3.TabIndex = 19
        '
        'lbl2
        '
        Me.lbl2.AutoSize = True
        Me.lbl2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl2.Location = New System.Drawing.Point(10, 122)
        Me.lbl2.Text = "Total a Pagar"
        Me.lbl2.Name = "lbl2"
        Me.lbl2.TabIndex = 20
        '
        'lblfinal
        '
        Me.lblfinal.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfinal.Location = New System.Drawing.Point(180, 118)
        Me.lblfinal.Size = New System.Drawing.Size(160, 24)
        Me.lblfinal.Text = "0"
        Me.lblfinal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblfinal.Name = "lblfinal"
        Me.lblfinal.TabIndex = 21
        '
        'grpmedios
        '
        Me.grpmedios.Controls.Add(Me.btncash)
        Me.grpmedios.Controls.Add(Me.lblcash)
        Me.grpmedios.Controls.Add(Me.btndebit)
        Me.grpmedios.Controls.Add(Me.lbltdebit)
        Me.grpmedios.Controls.Add(Me.btnvisa)
        Me.grpmedios.Controls.Add(Me.lbltcredit)
        Me.grpmedios.Controls.Add(Me.btncheque)
        Me.grpmedios.Controls.Add(Me.lblcheque)
        Me.grpmedios.Controls.Add(Me.btnothers)
        Me.grpmedios.Controls.Add(Me.lblotros)
        Me.grpmedios.Controls.Add(Me.btnespecial)
        Me.grpmedios.Controls.Add(Me.lblespecial)
        Me.grpmedios.Controls.Add(Me.btnsaldo)
        Me.grpmedios.Controls.Add(Me.lblsaldofav)
        Me.grpmedios.Controls.Add(Me.btnrettax)
        Me.grpmedios.Controls.Add(Me.lblreteniva)
        Me.grpmedios.Controls.Add(Me.btnretislr)
        Me.grpmedios.Controls.Add(Me.lblretenislr)
        Me.grpmedios.Controls.Add(Me.Label9)
        Me.grpmedios.Controls.Add(Me.lblafavor)
        Me.grpmedios.Location = New System.Drawing.Point(10, 150)
        Me.grpmedios.Size = New System.Drawing.Size(610, 250)
        Me.grpmedios.Text = "Formas de Pago"
        Me.grpmedios.Name = "grpmedios"
        Me.grpmedios.TabIndex = 22
        '
        'btncash
        '
        Me.btncash.Image = My.Resources.Resources.cash
        Me.btncash.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btncash.Location = New System.Drawing.Point(10, 20)
        Me.btncash.Size = New System.Drawing.Size(130, 36)
        Me.btncash.Text = "Efectivo"
        Me.btncash.Name = "btncash"
        Me.btncash.TabIndex = 0
        Me.btncash.UseVisualStyleBackColor = True
        '
        'lblcash
        '
        Me.lblcash.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcash.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcash.Location = New System.Drawing.Point(145, 26)
        Me.lblcash.Size = New System.Drawing.Size(140, 24)
        Me.lblcash.Text = "0"
        Me.lblcash.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcash.Name = "lblcash"
        Me.lblcash.TabIndex = 1
        '
        'btndebit
        '
        Me.btndebit.Image = My.Resources.Resources.ticke
        Me.btndebit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btndebit.Location = New System.Drawing.Point(10, 64)
        Me.btndebit.Size = New System.Drawing.Size(130, 36)
        Me.btndebit.Text = "T. Débito"
        Me.btndebit.Name = "btndebit"
        Me.btndebit.TabIndex = 2
        Me.btndebit.UseVisualStyleBackColor = True
        '
        'lbltdebit
        '
        Me.lbltdebit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbltdebit.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltdebit.Location = New System.Drawing.Point(145, 70)
        Me.lbltdebit.Size = New System.Drawing.Size(140, 24)
        Me.lbltdebit.Text = "0"
        Me.lbltdebit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltdebit.Name = "lbltdebit"
        Me.lbltdebit.TabIndex = 3
        '
        'btnvisa
        '
        Me.btnvisa.Image = My.Resources.Resources.ticke
        Me.btnvisa.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnvisa.Location = New System.Drawing.Point(10, 108)
        Me.btnvisa.Size = New System.Drawing.Size(130, 36)
        Me.btnvisa.Text = "T. Crédito"
        Me.btnvisa.Name = "btnvisa"
        Me.btnvisa.TabIndex = 4
        Me.btnvisa.UseVisualStyleBackColor = True
        '
        'lbltcredit
        '
        Me.lbltcredit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbltcredit.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltcredit.Location = New System.Drawing.Point(145, 114)
        Me.lbltcredit.Size = New System.Drawing.Size(140, 24)
        Me.lbltcredit.Text = "0"
        Me.lbltcredit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbltcredit.Name = "lbltcredit"
        Me.lbltcredit.TabIndex = 5
        '
        'btncheque
        '
        Me.btncheque.Image = My.Resources.Resources.page_white
        Me.btncheque.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btncheque.Location = New System.Drawing.Point(10, 152)
        Me.btncheque.Size = New System.Drawing.Size(130, 36)
        Me.btncheque.Text = "Cheque"
        Me.btncheque.Name = "btncheque"
        Me.btncheque.TabIndex = 6
        Me.btncheque.UseVisualStyleBackColor = True
        '
        'lblcheque
        '
        Me.lblcheque.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcheque.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcheque.Location = New System.Drawing.Point(145, 158)
        Me.lblcheque.Size = New System.Drawing.Size(140, 24)
        Me.lblcheque.Text = "0"
        Me.lblcheque.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcheque.Name = "lblcheque"
        Me.lblcheque.TabIndex = 7
        '
        'btnothers
        '
        Me.btnothers.Image = My.Resources.Resources.otro
        Me.btnothers.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnothers.Location = New System.Drawing.Point(10, 196)
        Me.btnothers.Size = New System.Drawing.Size(130, 36)
        Me.btnothers.Text = "Otros Pagos"
        Me.btnothers.Name = "btnothers"
        Me.btnothers.TabIndex = 8
        Me.btnothers.UseVisualStyleBackColor = True
        '
        'lblotros
        '
        Me.lblotros.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblotros.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblotros.Location = New System.Drawing.Point(145, 202)
        Me.lblotros.Size = New System.Drawing.Size(140, 24)
        Me.lblotros.Text = "0"
        Me.lblotros.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblotros.Name = "lblotros"
        Me.lblotros.TabIndex = 9
        '
        'btnespecial
        '
        Me.btnespecial.Image = My.Resources.Resources.espec
        Me.btnespecial.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnespecial.Location = New System.Drawing.Point(315, 20)
        Me.btnespecial.Size = New System.Drawing.Size(130, 36)
        Me.btnespecial.Text = "Otras Monedas"
        Me.btnespecial.Name = "btnespecial"
        Me.btnespecial.TabIndex = 10
        Me.btnespecial.UseVisualStyleBackColor = True
        '
        'lblespecial
        '
        Me.lblespecial.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblespecial.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblespecial.Location = New System.Drawing.Point(450, 26)
        Me.lblespecial.Size = New System.Drawing.Size(140, 24)
        Me.lblespecial.Text = "0"
        Me.lblespecial.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblespecial.Name = "lblespecial"
        Me.lblespecial.TabIndex = 11
        '
        'btnsaldo
        '
        Me.btnsaldo.Image = My.Resources.Resources.coins_add
        Me.btnsaldo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnsaldo.Location = New System.Drawing.Point(315, 64)
        Me.btnsaldo.Size = New System.Drawing.Size(130, 36)
        Me.btnsaldo.Text = "Saldo a Favor"
        Me.btnsaldo.Name = "btnsaldo"
        Me.btnsaldo.TabIndex = 12
        Me.btnsaldo.UseVisualStyleBackColor = True
        '
        'lblsaldofav
        '
        Me.lblsaldofav.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblsaldofav.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsaldofav.Location = New System.Drawing.Point(450, 70)
        Me.lblsaldofav.Size = New System.Drawing.Size(140, 24)
        Me.lblsaldofav.Text = "0"
        Me.lblsaldofav.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblsaldofav.Name = "lblsaldofav"
        Me.lblsaldofav.TabIndex = 13
        '
        'btnrettax
        '
        Me.btnrettax.Image = My.Resources.Resources.page_xml
        Me.btnrettax.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnrettax.Location = New System.Drawing.Point(315, 108)
        Me.btnrettax.Size = New System.Drawing.Size(130, 36)
        Me.btnrettax.Text = "Ret. IVA"
        Me.btnrettax.Name = "btnrettax"
        Me.btnrettax.TabIndex = 14
        Me.btnrettax.UseVisualStyleBackColor = True
        '
        'lblreteniva
        '
        Me.lblreteniva.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblreteniva.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblreteniva.Location = New System.Drawing.Point(450, 114)
        Me.lblreteniva.Size = New System.Drawing.Size(140, 24)
        Me.lblreteniva.Text = "0"
        Me.lblreteniva.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblreteniva.Name = "lblreteniva"
        Me.lblreteniva.TabIndex = 15
        '
        'btnretislr
        '
        Me.btnretislr.Image = My.Resources.Resources.page_xml
        Me.btnretislr.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnretislr.Location = New System.Drawing.Point(315, 152)
        Me.btnretislr.Size = New System.Drawing.Size(130, 36)
        Me.btnretislr.Text = "Ret. ISLR"
        Me.btnretislr.Name = "btnretislr"
        Me.btnretislr.TabIndex = 16
        Me.btnretislr.UseVisualStyleBackColor = True
        '
        'lblretenislr
        '
        Me.lblretenislr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblretenislr.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblretenislr.Location = New System.Drawing.Point(450, 158)
        Me.lblretenislr.Size = New System.Drawing.Size(140, 24)
        Me.lblretenislr.Text = "0"
        Me.lblretenislr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblretenislr.Name = "lblretenislr"
        Me.lblretenislr.TabIndex = 17
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(315, 205)
        Me.Label9.Text = "Saldo disponible:"
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 18
        '
        'lblafavor
        '
        Me.lblafavor.AutoSize = True
        Me.lblafavor.Location = New System.Drawing.Point(450, 205)
        Me.lblafavor.Text = "0"
        Me.lblafavor.Name = "lblafavor"
        Me.lblafavor.TabIndex = 19
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 414)
        Me.Label7.Text = "Total Pagado:"
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 23
        '
        'lblpagado
        '
        Me.lblpagado.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpagado.ForeColor = System.Drawing.Color.DarkGreen
        Me.lblpagado.Location = New System.Drawing.Point(100, 408)
        Me.lblpagado.Size = New System.Drawing.Size(150, 24)
        Me.lblpagado.Text = "0"
        Me.lblpagado.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblpagado.Name = "lblpagado"
        Me.lblpagado.TabIndex = 24
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(300, 414)
        Me.Label8.Text = "Resta:"
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 25
        '
        'lblresta
        '
        Me.lblresta.Font = New System.Drawing.Font("Segoe UI", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblresta.ForeColor = System.Drawing.Color.DarkRed
        Me.lblresta.Location = New System.Drawing.Point(345, 408)
        Me.lblresta.Size = New System.Drawing.Size(150, 24)
        Me.lblresta.Text = "0"
        Me.lblresta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblresta.Name = "lblresta"
        Me.lblresta.TabIndex = 26
        '
        'chkrecibo
        '
        Me.chkrecibo.AutoSize = True
        Me.chkrecibo.Location = New System.Drawing.Point(10, 450)
        Me.chkrecibo.Text = "Imprimir Recibo"
        Me.chkrecibo.Name = "chkrecibo"
        Me.chkrecibo.TabIndex = 27
        Me.chkrecibo.UseVisualStyleBackColor = True
        '
        'btnlimpiar
        '
        Me.btnlimpiar.Image = My.Resources.Resources.clear
        Me.btnlimpiar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnlimpiar.Location = New System.Drawing.Point(300, 472)
        Me.btnlimpiar.Size = New System.Drawing.Size(100, 34)
        Me.btnlimpiar.Text = "Limpiar"
        Me.btnlimpiar.Name = "btnlimpiar"
        Me.btnlimpiar.TabIndex = 28
        Me.btnlimpiar.UseVisualStyleBackColor = True
        '
        'btnprocesar
        '
        Me.btnprocesar.Image = My.Resources.Resources.accept
        Me.btnprocesar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnprocesar.Location = New System.Drawing.Point(410, 472)
        Me.btnprocesar.Size = New System.Drawing.Size(100, 34)
        Me.btnprocesar.Text = "Procesar"
        Me.btnprocesar.Name = "btnprocesar"
        Me.btnprocesar.TabIndex = 29
        Me.btnprocesar.UseVisualStyleBackColor = True
        '
        'btnsalir
        '
        Me.btnsalir.Image = My.Resources.Resources.door_out
        Me.btnsalir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnsalir.Location = New System.Drawing.Point(520, 472)
        Me.btnsalir.Size = New System.Drawing.Size(100, 34)
        Me.btnsalir.Text = "Salir"
        Me.btnsalir.Name = "btnsalir"
        Me.btnsalir.TabIndex = 30
        Me.btnsalir.UseVisualStyleBackColor = True
        '
        'PagoCtrl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(630, 520)
        Me.Controls.Add(Me.btnsalir)
        Me.Controls.Add(Me.btnprocesar)
        Me.Controls.Add(Me.btnlimpiar)
        Me.Controls.Add(Me.chkrecibo)
        Me.Controls.Add(Me.lblresta)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblpagado)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.grpmedios)
        Me.Controls.Add(Me.lblfinal)
        Me.Controls.Add(Me.lbl2)
        Me.Controls.Add(Me.txt3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtdeudainicia)
        Me.Controls.Add(Me.LBL1)
        Me.Controls.Add(Me.txtfecha)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtndoc)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblambito)
        Me.Controls.Add(Me.LBLTIPO)
        Me.Controls.Add(Me.lblsienlaceVpos)
        Me.Controls.Add(Me.lbldet_especial)
        Me.Controls.Add(Me.lbldet_otrospagos)
        Me.Controls.Add(Me.lbldet_cheques)
        Me.Controls.Add(Me.lbldet_tcredit)
        Me.Controls.Add(Me.lbldet_tdebit)
        Me.Controls.Add(Me.lbllocalid)
        Me.Controls.Add(Me.lblcodigoclass)
        Me.Controls.Add(Me.lblpagoperfil)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "PagoCtrl"
        Me.Text = "Control de Pagos"
        Me.grpmedios.ResumeLayout(False)
        Me.grpmedios.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblpagoperfil As System.Windows.Forms.Label
    Friend WithEvents lblcodigoclass As System.Windows.Forms.Label
    Friend WithEvents lbllocalid As System.Windows.Forms.Label
    Friend WithEvents lbldet_tdebit As System.Windows.Forms.Label
    Friend WithEvents lbldet_tcredit As System.Windows.Forms.Label
    Friend WithEvents lbldet_cheques As System.Windows.Forms.Label
    Friend WithEvents lbldet_otrospagos As System.Windows.Forms.Label
    Friend WithEvents lbldet_especial As System.Windows.Forms.Label
    Friend WithEvents lblsienlaceVpos As System.Windows.Forms.Label
    Friend WithEvents LBLTIPO As System.Windows.Forms.Label
    Friend WithEvents lblambito As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtndoc As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtfecha As System.Windows.Forms.TextBox
    Friend WithEvents LBL1 As System.Windows.Forms.Label
    Friend WithEvents txtdeudainicia As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txt3 As System.Windows.Forms.TextBox
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents lblfinal As System.Windows.Forms.Label
    Friend WithEvents grpmedios As System.Windows.Forms.GroupBox
    Friend WithEvents btncash As System.Windows.Forms.Button
    Friend WithEvents lblcash As System.Windows.Forms.Label
    Friend WithEvents btndebit As System.Windows.Forms.Button
    Friend WithEvents lbltdebit As System.Windows.Forms.Label
    Friend WithEvents btnvisa As System.Windows.Forms.Button
    Friend WithEvents lbltcredit As System.Windows.Forms.Label
    Friend WithEvents btncheque As System.Windows.Forms.Button
    Friend WithEvents lblcheque As System.Windows.Forms.Label
    Friend WithEvents btnothers As System.Windows.Forms.Button
    Friend WithEvents lblotros As System.Windows.Forms.Label
    Friend WithEvents btnespecial As System.Windows.Forms.Button
    Friend WithEvents lblespecial As System.Windows.Forms.Label
    Friend WithEvents btnsaldo As System.Windows.Forms.Button
    Friend WithEvents lblsaldofav As System.Windows.Forms.Label
    Friend WithEvents btnrettax As System.Windows.Forms.Button
    Friend WithEvents lblreteniva As System.Windows.Forms.Label
    Friend WithEvents btnretislr As System.Windows.Forms.Button
    Friend WithEvents lblretenislr As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblafavor As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblpagado As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblresta As System.Windows.Forms.Label
    Friend WithEvents chkrecibo As System.Windows.Forms.CheckBox
    Friend WithEvents btnlimpiar As System.Windows.Forms.Button
    Friend WithEvents btnprocesar As System.Windows.Forms.Button
    Friend WithEvents btnsalir As System.Windows.Forms.Button
End Class
