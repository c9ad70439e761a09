' Runs the customer and setup side of the payment form: it loads the form, finds a customer, and
' sets up the payment buttons before invoicing. On load the form resets its fields and fills the
' identity and taxpayer combos for the active country code. It then loads a customer from the
' form's Tag or from a stored id and applies the payment profile to the buttons. PagosClienteAqui
' parses a pipe-delimited record from ObtenerClienteDatos into the customer fields, and
' LimpiarClientes is its reset when nothing is found. iClonInf copies the sale totals from the
' ventas form, and the invoice and back buttons re-use their menu items through PerformClick.
Partial Public Class Pagos
    Inherits Form

    Private Sub RegresarAVentasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RegresarAVentasToolStripMenuItem.Click
        ' Sets PorIrme on the ventas form to 1 before this form closes and is disposed. Button2
        ' also reaches this code through PerformClick.
        ventas.PorIrme = 1
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Sets the detail text of five payment kinds to empty, and the Tag of seven payment labels to
    ''' empty strings. Pagos_Load calls this right after ClearPagos.
    ''' </summary>
    Public Sub ClearParemtros()

        lbldet_especial.Text = ""
        lbldet_otrospagos.Text = ""
        lbldet_cheques.Text = ""
        lbldet_tdebit.Text = ""
        lbldet_tcredit.Text = ""

        lbltdebit.Tag = ""
        lbltcredit.Tag = ""
        lblcheque.Tag = ""
        lblotros.Tag = ""
        lblreteniva.Tag = ""
        lblretenislr.Tag = ""
        lblespecial.Tag = ""

    End Sub

    Friend Sub PagosClienteAqui(ByVal bfind As String, op As Int32)

        If bfind = "" Then
            Exit Sub
        End If
        ' Trims the key and strips dots and dashes before the lookup, so "V-12.345.678" becomes
        ' "V12345678".
        bfind = Replace(Trim(bfind), ".", "")
        bfind = Replace(bfind, "-", "")

        ' op is 0 when the stored customer id is passed, and 1 when the text typed in txtrifcaja
        ' is passed. This call sits outside the Try, so its exceptions reach the caller.
        Dim result As String = ObtenerClienteDatos(bfind, op)
        Dim deuda1 As Double
        Dim Limite As Double
        Dim afavor As Double
        Dim statuslate As Integer
        Dim esthertValues As String()

        Try

            If result = "" Then
                LimpiarClientes()
            Else
                ' Still shows the text that was typed, because txtrifcaja is overwritten with the
                ' stored value only afterwards.
                lblinforma.Text = "¡Encontrado (" & Microsoft.VisualBasic.Left(txtrifcaja.Text, 10) & " ...!)"
                ' Fields 0 to 12 are read in order: id, name, RIF, address, phone, email, debt,
                ' credit, limit, three combo codes, and status. A record with fewer fields throws,
                ' and the Catch then clears the customer.
                esthertValues = Split(result, "|")
                lblidcl.Text = Val(esthertValues(0))
                txtnombrecaja.Text = esthertValues(1)
                txtrifcaja.Text = esthertValues(2)
                txtdircaja.Text = esthertValues(3)
                txttelcaja.Text = esthertValues(4)
                txtemail.Text = esthertValues(5)

                deuda1 = 0
                afavor = 0
                Limite = 0

                ' Debt, credit and limit fall back to 0 when their field is not numeric.
                If IsNumeric(esthertValues(6)) Then
                    deuda1 = CDbl(esthertValues(6))
                End If
                If IsNumeric(esthertValues(7)) Then
                    afavor = CDbl(esthertValues(7))
                End If
                If IsNumeric(esthertValues(8)) Then
                    Limite = CDbl(esthertValues(8))
                End If

                lbldeuda1.Text = deuda1
                lblafavor.Text = afavor

                cmbjuridica.Text = esther.DevJuridicoSTR(Val(esthertValues(9)))
                cmbidentifica.Text = esther.DevIdentificaSTR(Val(esthertValues(10)))
                cmbcontribuye.Text = esther.DevContribuyeSTR(Val(esthertValues(11)))

                ' A positive credit balance enables the balance button. During load,
                ' CargarProfilePagos runs later and overrides this; after an Enter lookup, this
                ' rule stands.
                If CDbl(lblafavor.Text) > 0 Then
                    btnsaldo.Enabled = True
                    lblafavor.Enabled = True
                    lblsaldofav.TextAlign = ContentAlignment.BottomRight
                Else
                    btnsaldo.Enabled = False
                    lblafavor.Enabled = False
                    lblsaldofav.TextAlign = ContentAlignment.MiddleRight
                End If

                ' Available credit is limit minus debt, rounded to decTot places. For example,
                ' limit 500 and debt 120.456 with decTot 2 give 379.54.
                txtlimite.Text = Math.Round(Limite - deuda1, decTot)
                statuslate = Val(esthertValues(12))

                ' False converts to 0, so a status of 0 marks the customer inactive and any other
                ' value marks them active. An inactive customer has invoicing, the menu and
                ' discounts blocked, and Timer1 is started.
                If statuslate = False Then
                    lblstatus.Text = "¡Cliente Inactivo!"
                    MenuStrip1.Enabled = False
                    Button1.Enabled = False
                    btndescuento.Enabled = False
                    Timer1.Enabled = True
                Else
                    lblstatus.Text = ""
                    MenuStrip1.Enabled = True
                    Button1.Enabled = True
                    btndescuento.Enabled = True
                    Timer1.Enabled = False
                    lblstatus.ForeColor = Color.Red
                End If
                FuncionesEspecialesByCountry()
            End If


        Catch ex As Exception
            LimpiarClientes()
        End Try


    End Sub

    ''' <summary>
    ''' Resets the customer fields to blank or 0 but leaves txtrifcaja alone, so the typed key
    ''' survives a failed lookup.
    ''' </summary>
    Private Sub LimpiarClientes()
        lblinforma.Text = ""
        txtnombrecaja.Clear()
        lblidcl.Text = 0
        txtdircaja.Clear()
        txttelcaja.Clear()
        txtemail.Clear()
        lbldeuda1.Text = 0
        lblafavor.Text = 0
        ' A disabled waiter combo holds a name locked at load, so it is only cleared when it can
        ' be edited.
        If cmbvende.Enabled Then
            cmbvende.Text = ""
        End If
        txtlimite.Text = 0

        btnsaldo.Enabled = False
        lblafavor.Enabled = False
        lblsaldofav.TextAlign = ContentAlignment.MiddleRight

        ' Each combo falls back to the text for code 0 only when it is empty, so a choice already
        ' made is kept.
        If cmbjuridica.Text = "" Then
            cmbjuridica.Text = esther.DevJuridicoSTR(0)
        End If

        If cmbidentifica.Text = "" Then
            cmbidentifica.Text = esther.DevIdentificaSTR(0)
        End If

        If cmbcontribuye.Text = "" Then
            cmbcontribuye.Text = esther.DevContribuyeSTR(0)
        End If

    End Sub

    Private Sub Pagos_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        lblpgo.BackColor = MyColorDordaBex
        Label44.BackColor = MyColorDordaBex
        Label4.BackColor = MyColorDordaBex
        Label6.BackColor = MyColorDordaBex
        Label24.BackColor = MyColorDordaBex
        lblinforma.BackColor = MyColorDordaBex
        btndescuento.Text = "Descuentos (%)"
        If YesCupon = True Then
            btndescuento.Text = "Cupon/Descuento (%)"
        End If

        ' Resets payments and parameters before the dates and combos are set up; SumaPagos runs
        ' afterwards.
        ClearPagos()
        ClearParemtros()
        Label18.Text = Mone.ToString

        lblfechae.Text = main.lblfecaja.Text
        lblfechavence.Text = main.lblfecaja.Text
        lblinforma.Text = ""
        lblstatus.Text = ""

        ' A control number can be chosen only when exigecontrolN is on and Pfiscal is off.
        If exigecontrolN = True And Pfiscal = False Then
            cmbcontrol.Enabled = True
        Else
            cmbcontrol.Enabled = False
        End If

        ' With LovenDen off, the waiter combo stays disabled. With ObligaMes on and a name already
        ' on the ventas form, the combo is locked to that name. Otherwise it is filled from the
        ' database.
        If LovenDen = True Then

            If ObligaMes = True Then

                If ventas.lblmesname.Text <> "" Then
                    cmbvende.Enabled = False
                    cmbvende.Text = ventas.lblmesname.Text
                Else
                    cmbvende.Enabled = True
                    llamarvende()
                End If
            Else
                cmbvende.Enabled = True
                llamarvende()
            End If
        Else
            cmbvende.Enabled = False
        End If

        ' The identity and taxpayer combos are rebuilt from scratch on every load, so items from
        ' an earlier load never pile up.
        cmbjuridica.Enabled = True
        cmbjuridica.Items.Clear()
        cmbjuridica.Items.Add("Persona Natural")
        cmbjuridica.Items.Add("Persona Jurídica")
        cmbjuridica.Text = "Persona Natural"
        cmbidentifica.Enabled = False
        cmbidentifica.Items.Clear()
        cmbidentifica.Text = ""
        cmbcontribuye.Enabled = False
        cmbcontribuye.Items.Clear()
        cmbcontribuye.Text = ""

        ' Each country code gets its own lists. The codes 32 and 862 do not touch btnservicio, so
        ' it keeps its designer state.
        If MyCodeCountry = 170 Then
            btnservicio.Enabled = True
            btnservicio.Text = "% Servicio"
            cmbidentifica.Enabled = True
            cmbidentifica.Items.Add("Registro Civil")
            cmbidentifica.Items.Add("Tarjeta de Identidad")
            cmbidentifica.Items.Add("Cédula de Ciudadanía")
            cmbidentifica.Items.Add("Tarjeta de Extranjería")
            cmbidentifica.Items.Add("Cédula de Extranjería")
            cmbidentifica.Items.Add("NIT")
            cmbidentifica.Items.Add("Pasaporte")
            cmbidentifica.Items.Add("Documento de Identificación Extranjero")
            cmbidentifica.Text = "Cédula de Ciudadanía"


            cmbcontribuye.Enabled = True
            cmbcontribuye.Items.Add("Simplificado")
            cmbcontribuye.Items.Add("Común")
            cmbcontribuye.Text = "Simplificado"
            If UsandoDfacture = True Then
                tladjuntar.Enabled = True
            End If

        ElseIf MyCodeCountry = 32 Then
            cmbcontribuye.Enabled = True
            cmbcontribuye.Items.Add("I = Responsable Inscripto")
            cmbcontribuye.Items.Add("N = No Responsable")
            cmbcontribuye.Items.Add("M = Monotributista")
            cmbcontribuye.Items.Add("E = Exento")
            cmbcontribuye.Items.Add("F = Consumidor Final")
            cmbcontribuye.Items.Add("T = Monotributista Social")
            cmbcontribuye.Items.Add("P = Monotributo Trabajador Independiente Promovido")
            cmbcontribuye.Items.Add("U = No Categorizado")
            cmbidentifica.Items.Add(IDpais.ToString)
            cmbidentifica.Text = IDpais.ToString

        ElseIf MyCodeCountry = 862 Then
            cmbidentifica.Enabled = True
            cmbidentifica.Items.Add(IDpais.ToString)
            cmbidentifica.Items.Add("Cédula")
            cmbidentifica.Items.Add("Pasaporte")
            cmbidentifica.Text = IDpais.ToString

        Else
            btnservicio.Enabled = False
            btnservicio.Text = lblrper.Text + " % Servicio"
            cmbidentifica.Enabled = False
            cmbidentifica.Items.Add(IDpais.ToString)
            cmbidentifica.Text = IDpais.ToString
        End If

        SumaPagos()
        ' A non-empty Tag carries a pipe-delimited customer record handed in by the caller;
        ' iCargar loads it.
        If Me.Tag <> "" Then
            iCargar(Me.Tag)
        End If

        ' Reloads the customer by id, with op 0, when lblidcl already holds a positive number.
        If Val(lblidcl.Text) > 0 Then
            PagosClienteAqui(lblidcl.Text, 0)
        End If

        FuncionesEspecialesByCountry()
        RellenarBotonesText()
        ' Runs last, so the payment profile decides which buttons are enabled and overrides the
        ' credit check made during the lookup.
        CargarProfilePagos(LosMediosCobros.ToString)

        If YesVpos > 0 Then
            lblsienlaceVpos.Text = 1
        End If


    End Sub

    ''' <summary>
    ''' Each button's enabled state comes from DevuelveParametroCobroyPago with a fixed index and
    ''' the profile. Indexes 5 and 6 are not asked here, and buttons not listed keep their state.
    ''' </summary>
    Public Sub CargarProfilePagos(ByVal Elperfil As String)
        btncash.Enabled = DevuelveParametroCobroyPago(1, Elperfil)
        btndebit.Enabled = DevuelveParametroCobroyPago(2, Elperfil)
        btnvisa.Enabled = DevuelveParametroCobroyPago(3, Elperfil)
        btnretiroefectivo.Enabled = DevuelveParametroCobroyPago(4, Elperfil)
        btnsaldo.Enabled = DevuelveParametroCobroyPago(7, Elperfil)
        btncheque.Enabled = DevuelveParametroCobroyPago(8, Elperfil)
        btnothers.Enabled = DevuelveParametroCobroyPago(9, Elperfil)
        btnrettax.Enabled = DevuelveParametroCobroyPago(10, Elperfil)
        btnretislr.Enabled = DevuelveParametroCobroyPago(11, Elperfil)
        btnespecial.Enabled = DevuelveParametroCobroyPago(12, Elperfil) 'Especial

    End Sub


    ''' <summary>
    ''' The leading "&amp;" makes each button's first letter its Alt access key. btnretislr gets no
    ''' "&amp;", so it has no access key.
    ''' </summary>
    Public Sub RellenarBotonesText()
        btncash.Text = ("&" & esther.DevMedioPagoSTR(1))
        btndebit.Text = ("&" & esther.DevMedioPagoSTR(2))
        btnvisa.Text = ("&" & esther.DevMedioPagoSTR(3))
        btnothers.Text = ("&" & esther.DevMedioPagoSTR(4))
        btnespecial.Text = ("&" & esther.DevMedioPagoSTR(5))
        btncheque.Text = ("&" & esther.DevMedioPagoSTR(6))
        btnsaldo.Text = ("&" & esther.DevMedioPagoSTR(7))
        btnrettax.Text = ("&" & esther.DevMedioPagoSTR(8))
        btnretislr.Text = (esther.DevMedioPagoSTR(9))
    End Sub

    Private Sub Pagos_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Empties four customer fields whenever the form closes, whether by the menu or by the
        ' window.
        txtrifcaja.Text = Nothing
        txtnombrecaja.Text = Nothing
        txtdircaja.Text = Nothing
        txttelcaja.Text = Nothing
    End Sub

    Private Sub Pagos_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Focus is set in Shown because controls cannot take focus before the form is visible.
        btncash.Focus()
    End Sub

    ''' <summary>
    ''' Tag layout: field 0 is the name, 1 the RIF, 2 the address and 6 the phone. Strings shorter
    ''' than 5 characters are ignored.
    ''' </summary>
    Private Sub iCargar(ByVal lacadena As String)
        If lacadena.Length < 5 Then
            Exit Sub
        End If

        ' Adding seven pipes makes sure indexes 0 to 6 exist. For example, "Ana|V123" gives
        ' cadenas(1) as "V123" and cadenas(2) to cadenas(6) as "".
        Dim cadenas As String() = Split(lacadena & "|||||||", "|")

        LimpiarClientes()

        Try
            txtrifcaja.Text = cadenas(1)

            If cadenas(1) <> "" Then

                lblinforma.Text = "Buscando (" & Microsoft.VisualBasic.Left(txtrifcaja.Text, 10) & " ...)"
                PagosClienteAqui(txtrifcaja.Text, 1)

                ' When the lookup found no customer, the name, address and phone from the Tag are
                ' used instead.
                If txtnombrecaja.Text = "" Then
                    txtnombrecaja.Text = cadenas(0)
                    txtdircaja.Text = cadenas(2)
                    txttelcaja.Text = cadenas(6)
                End If
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub llamarvende()

        ' Returns without changes if the connection fails. It uses the shared myData, myCommand,
        ' myAdapter and CoN objects.
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Exit Sub
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select vid, vnombre from mesoneros;"
        myAdapter.SelectCommand = myCommand

        Try
            myAdapter.Fill(myData)
            If myData.Rows.Count = 0 Then
                CN_Close(CoN)
                cmbvende.Items.Clear()

            Else
                cmbvende.Items.Clear()
                For i As Int32 = 0 To myData.Rows.Count - 1
                    ' Each entry is shown as "vid-vnombre", for example "3-Name".
                    cmbvende.Items.Add(myData.Rows(i)("vid").ToString & "-" & myData.Rows(i)("vnombre").ToString)
                Next
                CN_Close(CoN)
            End If
        Catch ex As Exception
            ' The connection is closed on every path. On a failed fill, the combo keeps its
            ' earlier items.
            CN_Close(CoN)
        End Try

    End Sub

    ''' <summary>
    ''' Button1 runs the invoice menu item, so the invoice logic lives in one handler. When a
    ''' customer is inactive, both the button and the menu are disabled.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        FacturarToolStripMenuItem.PerformClick()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        RegresarAVentasToolStripMenuItem.PerformClick()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        SeleccionarClienteToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Tells listaClientes to add its results to this form, then shows it without waiting.
    ''' </summary>
    Private Sub SeleccionarClienteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SeleccionarClienteToolStripMenuItem.Click
        listaClientes.chkopcion.Text = "Agregar Resultados a Pagos"
        listaClientes.TextBox1.Focus()
        listaClientes.Show()
    End Sub

    Private Sub txtrifcaja_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtrifcaja.KeyPress

        Select Case e.KeyChar()

            ' Keys.D0 to Keys.D9, Back and Enter have the same codes as the characters '0' to '9',
            ' backspace and carriage return, so those keys pass as typed.
            Case Microsoft.VisualBasic.ChrW(Keys.D0) To Microsoft.VisualBasic.ChrW(Keys.D9), _
                    Microsoft.VisualBasic.ChrW(Keys.Back), _
                    Microsoft.VisualBasic.ChrW(Keys.Enter) : Exit Select

            Case Else
                If e.KeyChar() = "-"c Then
                Else
                    ' Dashes and ASCII letters are also allowed. Any other character has its
                    ' KeyChar replaced.
                    If e.KeyChar() = "-"c OrElse
                  (e.KeyChar() >= "a"c AndAlso e.KeyChar() <= "z"c) OrElse (e.KeyChar() >= "A"c AndAlso e.KeyChar() <= "Z"c) Then
                    Else
                        e.KeyChar() = ""
                    End If
                End If

        End Select

        ' Enter on an empty box clears the customer. Otherwise it looks up the typed key with op 1
        ' and moves focus to the name field.
        If e.KeyChar() = Chr(Keys.Enter) Then

            If txtrifcaja.Text = "" Then
                lblinforma.Text = ""
                LimpiarClientes()
            Else
                lblinforma.Text = "Buscando (" & Microsoft.VisualBasic.Left(txtrifcaja.Text, 10) & " ...)"
                PagosClienteAqui(txtrifcaja.Text, 1)
                txtnombrecaja.Focus()
            End If

        End If


    End Sub


    ''' <summary>
    ''' Copies the ventas form's totals into this form, formatting amounts to decTot places with
    ''' My_Formati.
    ''' </summary>
    Public Sub iClonInf()

        lblsub.Text = My_Formati(ventas.lblsub.Text, decTot, 1)
        lblprd.Text = ventas.lblprd.Text
        lbldesc1.Text = ventas.lbldesc1.Text

        lblrper.Text = My_Formati(ventas.lblporser.Text, decTot, 1)
        lblrecar.Text = My_Formati(ventas.lblserv1.Text, decTot, 1)

        ' Customers who are not taxpayers show a VAT rate of 0.
        If IsContribuyente = False Then
            Label2.Text = IVApais.ToString & " Exonerado"
            lblpiva.Text = 0
        Else
            Label2.Text = IVApais.ToString & " %"
            ' A non-numeric tag on ventas.lbldescribeiva is written back as 0 before it is
            ' formatted, so formatting never gets text.
            If Not IsNumeric(ventas.lbldescribeiva.Tag) Then
                ventas.lbldescribeiva.Tag = 0
            End If
            lblpiva.Text = My_Formati(ventas.lbldescribeiva.Tag, decTot, 1)
        End If

        lbliva.Text = My_Formati(ventas.lblIva1.Text, decTot, 1)

        Label8.Text = OtrImpuesto.ToString & " %"
        lblotriva.Text = Format(CDbl(Iva4), "0.00")
        lbliva4.Text = My_Formati(ventas.lblotroimp.Text, decTot, 1)

        lblavanceEf.Text = My_Formati(ventas.lblretiroefec.Text, decTot, 1)

        lblpropina.Text = My_Formati(ventas.lblpropinaV.Text, decTot, 1)
        ' The final amount is the sale total plus the cash advance plus the tip. For example, 100
        ' + 20 + 5 gives 125. The formatted labels are read back with CDbl.
        lblfinal.Text = My_Formati(CDbl(ventas.lbltotalVenta.Text) + CDbl(lblavanceEf.Text) + CDbl(lblpropina.Text), decTot, 1)

    End Sub

    Private Sub FacturarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FacturarToolStripMenuItem.Click
        ' Invoicing is handed to facturarLegal with argument 0.
        facturarLegal(0)
    End Sub

End Class
