Public Class PagoCtrl

    ''' <summary>
    ''' Payment of an account, filled by modMaster.PreparaCtrlPagoCobro: LBLTIPO names the
    ''' transaction, lblfinal the most that may be paid (0 = no limit), lbllocalid the customer,
    ''' supplier or employee, lblcodigoclass and txtndoc the documents paid. Each payment button
    ''' fills its amount label through checkpaid or a tpay_* dialog; Procesar records the payment on
    ''' the documents and the balance of whoever pays or is paid, the cash report and, for
    ''' customers, a COB row in VENTAS that the customer's payment history lists.
    ''' </summary>
    Private Sub PagoCtrl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The payment profile decides which buttons are offered; btnsaldo also needs the caller's
        ' consent, given before the form is shown.
        btncash.Enabled = DevuelveParametroCobroyPago(1, lblpagoperfil.Text)
        btndebit.Enabled = DevuelveParametroCobroyPago(2, lblpagoperfil.Text)
        btnvisa.Enabled = DevuelveParametroCobroyPago(3, lblpagoperfil.Text)
        btnsaldo.Enabled = btnsaldo.Enabled And DevuelveParametroCobroyPago(7, lblpagoperfil.Text)
        btncheque.Enabled = DevuelveParametroCobroyPago(8, lblpagoperfil.Text)
        btnothers.Enabled = DevuelveParametroCobroyPago(9, lblpagoperfil.Text)
        btnrettax.Enabled = DevuelveParametroCobroyPago(10, lblpagoperfil.Text)
        btnretislr.Enabled = DevuelveParametroCobroyPago(11, lblpagoperfil.Text)
        btnespecial.Enabled = DevuelveParametroCobroyPago(12, lblpagoperfil.Text)
        btnrettax.Text = "Ret. " & IVApais.ToString
        SumarPagos()
    End Sub

    ''' <summary>
    ''' Money leaves the company in these transactions, as tpay_others also reckons them.
    ''' </summary>
    Friend Function EsEgreso() As Boolean
        Select Case LBLTIPO.Text
            Case "EGRESO", "EGRESO PA", "INGRESO SALDO PROVEEDOR", "PAGO FACTURA", "PRESTAMO A EMPLEADO", "DEVOLUCIONES - NOTA DE CREDITO"
                Return True
        End Select
        Return False
    End Function

    Private Function Monto(ByVal lbl As Label) As Double
        If IsNumeric(lbl.Text) Then Return CDbl(lbl.Text)
        Return 0
    End Function

    ''' <summary>
    ''' Adds up the payment labels into lblpagado and shows what is still missing.
    ''' </summary>
    Friend Function SumarPagos() As Double
        Dim total As Double = Monto(lblcash) + Monto(lbltdebit) + Monto(lbltcredit) + Monto(lblcheque) + Monto(lblotros) + _
                              Monto(lblespecial) + Monto(lblsaldofav) + Monto(lblreteniva) + Monto(lblretenislr)
        total = Math.Round(total, decTot)
        lblpagado.Text = My_Formati(total, decTot, 1)
        If Monto(lblfinal) > 0 Then
            lblresta.Text = My_Formati(Monto(lblfinal) - total, decTot, 1)
        Else
            lblresta.Text = My_Formati(0, decTot, 1)
        End If
        Return total
    End Function

    ''' <summary>
    ''' Amount a payment dialog proposes: what is still missing plus what that medium already holds.
    ''' </summary>
    Private Function Faltante(ByVal actual As Label) As Double
        If Monto(lblfinal) = 0 Then Return Monto(actual)
        Return Math.Max(Math.Round(Monto(lblfinal) - SumarPagos() + Monto(actual), decTot), 0)
    End Function

    Private Function Llave() As Short
        ' tpay_cards, tpay_cheque and tpay_moneydif answer PagoCtrl for keys 1 (payments) and 2.
        If EsEgreso() Then Return 1
        Return 2
    End Function

    Private Sub PedirMonto(ByVal cual As Short, ByVal lbl As Label, ByVal titulo As String)
        checkpaid.GetInfoPaid(cual, 1, False, CStr(lbl.Tag), Faltante(lbl), titulo)
        checkpaid.ShowDialog()
        SumarPagos()
    End Sub

    Private Sub btncash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncash.Click
        PedirMonto(0, lblcash, btncash.Text)
    End Sub

    Private Sub btnsaldo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsaldo.Click
        PedirMonto(6, lblsaldofav, btnsaldo.Text)
    End Sub

    Private Sub btnrettax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrettax.Click
        PedirMonto(9, lblreteniva, btnrettax.Text)
    End Sub

    Private Sub btnretislr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnretislr.Click
        PedirMonto(10, lblretenislr, btnretislr.Text)
    End Sub

    Private Sub btndebit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndebit.Click
        tpay_cards.SerieAccionesLocales(0, Llave(), 0, Monto(lblfinal), SumarPagos() - Monto(lbltdebit), lbldet_tdebit.Text, IIf(EsEgreso(), 1, 0), Val(lblsienlaceVpos.Text))
        tpay_cards.ShowDialog()
        SumarPagos()
    End Sub

    Private Sub btnvisa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnvisa.Click
        tpay_cards.SerieAccionesLocales(1, Llave(), 0, Monto(lblfinal), SumarPagos() - Monto(lbltcredit), lbldet_tcredit.Text, IIf(EsEgreso(), 1, 0), Val(lblsienlaceVpos.Text))
        tpay_cards.ShowDialog()
        SumarPagos()
    End Sub

    Private Sub btncheque_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncheque.Click
        tpay_cheque.SerieAccionesLocales(Llave(), 0, Monto(lblfinal), SumarPagos() - Monto(lblcheque), lbldet_cheques.Text)
        tpay_cheque.ShowDialog()
        SumarPagos()
    End Sub

    Private Sub btnothers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnothers.Click
        tpay_others.SerieAcciLocalDepTrans("PagoCtrl", 0, Monto(lblfinal), SumarPagos() - Monto(lblotros), lbldet_otrospagos.Text, LBLTIPO.Text)
        tpay_others.ShowDialog()
        SumarPagos()
    End Sub

    Private Sub btnespecial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnespecial.Click
        tpay_moneydif.SerieAcciLocalDepTrans(Llave(), 0, Monto(lblfinal), SumarPagos() - Monto(lblespecial), lbldet_especial.Text)
        tpay_moneydif.ShowDialog()
        SumarPagos()
    End Sub

    Private Sub btnlimpiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlimpiar.Click
        For Each l As Label In {lblcash, lbltdebit, lbltcredit, lblcheque, lblotros, lblespecial, lblsaldofav, lblreteniva, lblretenislr}
            l.Text = My_Formati(0, decTot, 1)
            l.Tag = ""
        Next
        For Each l As Label In {lbldet_tdebit, lbldet_tcredit, lbldet_cheques, lbldet_otrospagos, lbldet_especial}
            l.Text = ""
        Next
        SumarPagos()
    End Sub

    Private Sub btnsalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnprocesar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprocesar.Click
        If ProcesarPago() Then
            MsgBox("¡Pago registrado satisfactoriamente!", MsgBoxStyle.Information, Me.Text)
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Short text of the media used, such as "Efectivo 100,00/ Cheque 50,00/".
    ''' </summary>
    Friend Function DetallePagos() As String
        Dim d As String = ""
        Dim botones() As Button = {btncash, btndebit, btnvisa, btncheque, btnothers, btnespecial, btnsaldo, btnrettax, btnretislr}
        Dim montos() As Label = {lblcash, lbltdebit, lbltcredit, lblcheque, lblotros, lblespecial, lblsaldofav, lblreteniva, lblretenislr}
        For i As Integer = 0 To botones.Length - 1
            If Monto(montos(i)) > 0 Then d &= Replace(botones(i).Text, "&", "") & " " & My_Formati(Monto(montos(i)), decTot, 1) & "/ "
        Next
        Return d
    End Function

    ''' <summary>
    ''' Medium code of Devolver_MediosdePago for the payment: the single medium used, or 7 (Pago
    ''' Multiple) when there are several.
    ''' </summary>
    Private Function CodigoMedio() As Integer
        Dim codigos() As Integer = {1, 2, 3, 4, 5, 12, 6, 9, 10}
        Dim montos() As Label = {lblcash, lbltdebit, lbltcredit, lblcheque, lblotros, lblespecial, lblsaldofav, lblreteniva, lblretenislr}
        Dim cual As Integer = 0, cuantos As Integer = 0
        For i As Integer = 0 To montos.Length - 1
            If Monto(montos(i)) > 0 Then cual = codigos(i) : cuantos += 1
        Next
        If cuantos > 1 Then Return 7
        Return cual
    End Function

    Private Function EscribirSql(ByVal sql As String, ByVal ParamArray valores() As Object) As Boolean
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Return False
        myCommand.Connection = CoN
        myCommand.CommandText = sql
        myCommand.Parameters.Clear()
        For i As Integer = 0 To valores.Length - 1
            myCommand.Parameters.AddWithValue("@p" & i, valores(i))
        Next
        Try
            Return myCommand.ExecuteNonQuery() > 0
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, Me.Text)
            Return False
        Finally
            myCommand.Parameters.Clear()
            CN_Close(CoN)
        End Try
    End Function

    Private Function LeerSql(ByVal sql As String, ByVal ParamArray valores() As Object) As DataTable
        Dim tabla As New DataTable
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Return tabla
        myCommand.Connection = CoN
        myCommand.CommandText = sql
        myCommand.Parameters.Clear()
        For i As Integer = 0 To valores.Length - 1
            myCommand.Parameters.AddWithValue("@p" & i, valores(i))
        Next
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(tabla)
        Catch ex As Exception
        Finally
            myCommand.Parameters.Clear()
            CN_Close(CoN)
        End Try
        Return tabla
    End Function

    ''' <summary>
    ''' Records the payment. Returns False, with a message, when nothing is paid or the amount
    ''' passes the limit; on True the caller's screen shows the new balances.
    ''' </summary>
    Friend Function ProcesarPago() As Boolean
        Dim pagado As Double = SumarPagos()
        If pagado <= 0 Then
            MsgBox("¡No se ha indicado ningún monto!", MsgBoxStyle.Exclamation, Me.Text)
            Return False
        End If
        If Monto(lblfinal) > 0 And Math.Round(pagado - Monto(lblfinal), decTot) > 0 Then
            MsgBox("¡El monto " & My_Formati(pagado, decTot, 1) & " supera el máximo de " & lblfinal.Text & "!", MsgBoxStyle.Exclamation, Me.Text)
            Return False
        End If
        If Monto(lblsaldofav) > 0 And Math.Round(Monto(lblsaldofav) - Num(lblafavor.Text), decTot) > 0 Then
            MsgBox("¡El monto en saldo a favor supera el saldo disponible!", MsgBoxStyle.Exclamation, Me.Text)
            Return False
        End If
        Dim id As String = lbllocalid.Text
        Dim clave As String = Me.Text & " # " & txtndoc.Text
        Dim ok As Boolean
        Select Case LBLTIPO.Text
            Case "INGRESO"
                ok = PagarDocumentosCliente(pagado)
                If ok And Monto(lblsaldofav) > 0 Then Saldo_Clientes(id, Monto(lblsaldofav), "-"c, 1)
            Case "INGRESO SALDO CLIENTE"
                ok = Saldo_Clientes(id, pagado, "+"c, 1)
                If ok Then RegistrarCobro(id, "Saldo a Favor", "Saldo a Favor", pagado, pagado)
            Case "EGRESO"
                ok = Saldo_Clientes(id, pagado, "-"c, 1)
            Case "PAGO FACTURA"
                ok = PagarDocumentosProveedor(pagado)
                If ok And Monto(lblsaldofav) > 0 Then Saldo_Proveedores(id, Monto(lblsaldofav), "-"c, 1)
            Case "INGRESO SALDO PROVEEDOR"
                ok = Saldo_Proveedores(id, pagado, "+"c, 1)
                If ok Then Reportar_Pagos_Proveedores(id, txtfecha.Text, DetallePagos(), pagado, "Anticipo", txtfecha.Text, "Procesado", "", "ADEL")
            Case "REINTEGRO SALDO PROVEEDOR"
                ok = Saldo_Proveedores(id, pagado, "-"c, 1)
            Case "PRESTAMO A EMPLEADO"
                ok = EscribirSql("UPDATE employes SET emdeudaactual = emdeudaactual + @p0 WHERE emrif = @p1;", pagado, empleados.txtrif.Text)
            Case "ABONO A DEUDA EMPLEADO"
                ok = EscribirSql("UPDATE employes SET emdeudaactual = emdeudaactual - @p0 WHERE emrif = @p1;", pagado, empleados.txtrif.Text)
            Case Else
                MsgBox("¡Operación no disponible!", MsgBoxStyle.Exclamation, Me.Text)
                Return False
        End Select
        If Not ok Then
            MsgBox("¡No se pudo registrar el pago!", MsgBoxStyle.Critical, Me.Text)
            Return False
        End If
        RegistrarCaja(IIf(EsEgreso(), "-", "+"), clave)
        If chkrecibo.Enabled And chkrecibo.CheckState = CheckState.Checked Then
            RecibosTodos(Me.Text & vbTab & "" & vbTab & NombreDe(id) & vbTab & RifDe(id) & vbTab & txtndoc.Text & vbTab & lblfinal.Text & vbTab & _
                         txtfecha.Text & vbTab & "" & vbTab & My_Formati(pagado, decTot, 1) & vbTab & DetallePagos())
        End If
        Refrescar(id)
        Return True
    End Function

    Private Function DatosCliente(ByVal id As String) As String()
        Return Split(ObtenerClienteDatos(id, 0) & "||||||||||||", "|")
    End Function

    Private Function NombreDe(ByVal id As String) As String
        If LBLTIPO.Text Like "*EMPLEADO*" Then Return empleados.txtnombre.Text
        If LBLTIPO.Text Like "*PROVEEDOR*" Or LBLTIPO.Text = "PAGO FACTURA" Then Return proveedor.txtdescribe.Text
        Return DatosCliente(id)(1)
    End Function

    Private Function RifDe(ByVal id As String) As String
        If LBLTIPO.Text Like "*EMPLEADO*" Then Return empleados.txtrif.Text
        If LBLTIPO.Text Like "*PROVEEDOR*" Or LBLTIPO.Text = "PAGO FACTURA" Then Return proveedor.txtrif.Text
        Return DatosCliente(id)(2)
    End Function

    ''' <summary>
    ''' Applies the payment to the customer's documents in the order given, each up to its
    ''' balance. The documents are the lugarprod rows of the customer with the keys (lyo) in
    ''' lblcodigoclass, or the document txtndoc when one document is paid.
    ''' </summary>
    Private Function PagarDocumentosCliente(ByVal pagado As Double) As Boolean
        Dim id As String = lbllocalid.Text
        Dim resto As Double = pagado
        Dim aplicado As Double = 0
        Dim docs As DataTable
        If Val(txtndoc.Tag) <= 1 Then
            docs = LeerSql("select ljdoc, ljdebe, lyo FROM lugarprod where ljid = @p0 and ljdoc = @p1;", id, txtndoc.Text)
        Else
            docs = New DataTable
            For Each k As String In Split(lblcodigoclass.Text, "~")
                If k <> "" Then docs.Merge(LeerSql("select ljdoc, ljdebe, lyo FROM lugarprod where ljid = @p0 and lyo = @p1;", id, k))
            Next
        End If
        For i As Integer = 0 To docs.Rows.Count - 1
            Dim debe As Double = Num(docs.Rows(i)("ljdebe"))
            Dim x As Double = Math.Round(Math.Min(resto, debe), decTot)
            If x <= 0 Then Continue For
            Dim ndoc As String = docs.Rows(i)("ljdoc").ToString
            If Not EscribirSql("UPDATE lugarprod SET ljrec = ljrec + @p0, ljdebe = ljdebe - @p0 WHERE ljid = @p1 and ljdoc = @p2 and lyo = @p3;", _
                               x, id, ndoc, docs.Rows(i)("lyo").ToString) Then Exit For
            RegistrarCobro(id, ndoc, docs.Rows(i)("lyo").ToString, x, pagado)
            resto = Math.Round(resto - x, decTot)
            aplicado += x
        Next
        If aplicado = 0 Then Return False
        Return EscribirSql("UPDATE clientes SET cdeuda = cdeuda - @p0, cfechapago = @p1 WHERE cid = @p2;", aplicado, txtfecha.Text, id)
    End Function

    ''' <summary>
    ''' Writes one COB row to VENTAS for an amount x of the payment applied to document ndoc, with
    ''' each medium in its share of the payment.
    ''' </summary>
    Private Sub RegistrarCobro(ByVal id As String, ByVal ndoc As String, ByVal clave As String, ByVal x As Double, ByVal pagado As Double)
        Dim c() As String = DatosCliente(id)
        Dim p As Double = x / pagado
        Inst_int_Vent(Val(clave), ndoc, "", ndoc, main.lblfecaja.Text, "COB", Strings.Left(main.lblhora.Text, 10), Val(id), c(1), c(2), c(3), c(4), Me.Text, _
                      0, x, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, Iva1, Iva2, Iva3, Iva4, 0, 0, 0, _
                      Math.Round(Monto(lblcash) * p, decTot), Math.Round(Monto(lbltdebit) * p, decTot), Math.Round(Monto(lbltcredit) * p, decTot), 0, 0, _
                      Math.Round(Monto(lblcheque) * p, decTot), Math.Round(Monto(lblotros) * p, decTot), Math.Round(Monto(lblsaldofav) * p, decTot), 0, _
                      Math.Round(Monto(lblreteniva) * p, decTot), Math.Round(Monto(lblretenislr) * p, decTot), 0, Math.Round(Monto(lblespecial) * p, decTot), 0, _
                      "CONTADO", main.lblfecaja.Text, "", 0, "", "", "", Trim(SerialMaquinaN.ToString), 0, 0, 0, 0, DetallePagos(), CodigoMedio(), 0, "", 0)
    End Sub

    ''' <summary>
    ''' Applies the payment to the supplier's purchases and expenses listed in lblcodigoclass as
    ''' "code***Compra|Gasto***pending" (several joined by "~"), each up to what it still owes, and
    ''' adds the payment to the supplier's payment file, where it can be annulled.
    ''' </summary>
    Private Function PagarDocumentosProveedor(ByVal pagado As Double) As Boolean
        Dim resto As Double = pagado
        Dim detalle As String = ""
        Dim varios As Boolean = InStr(lblcodigoclass.Text, "~") > 0
        For Each d As String In Split(lblcodigoclass.Text, "~")
            Dim t() As String = Split(d & "******", "***")
            If t(0) = "" Then Continue For
            Dim x As Double = Math.Round(Math.Min(resto, Num(t(2))), decTot)
            If x <= 0 Then Continue For
            Dim ok As Boolean
            If t(1) = "Gasto" Then
                ok = EscribirSql("UPDATE lista_gastos SET gpagado = gpagado + @p0 WHERE gref = @p1;", x, t(0))
            Else
                ok = EscribirSql("UPDATE lista_compras SET buy_pagado = buy_pagado + @p0 WHERE buy_codigo = @p1;", x, t(0))
            End If
            If Not ok Then Exit For
            detalle &= t(0) & "***" & t(1) & "***" & x & IIf(varios, "~", "")
            resto = Math.Round(resto - x, decTot)
        Next
        If detalle = "" Then Return False
        Return Reportar_Pagos_Proveedores(lbllocalid.Text, txtfecha.Text, DetallePagos(), Math.Round(pagado - resto, decTot), txtndoc.Text, txtfecha.Text, "Procesado", detalle, lblambito.Text) > 0
    End Function

    ''' <summary>
    ''' Cash report entries for the media used, as a credit note does with the opposite sign.
    ''' </summary>
    Private Sub RegistrarCaja(ByVal signo As String, ByVal clave As String)
        If Monto(lblcash) > 0 Then ADD_CashReport("Efectivo", signo, Monto(lblcash), clave, 0)
        If Len(lbldet_otrospagos.Text) > 5 And Monto(lblotros) > 0 Then ADD_RemoBanks(lbldet_otrospagos.Text, signo, clave)
        If Len(lbldet_cheques.Text) > 5 And Monto(lblcheque) > 0 Then
            ADD_RemCheq(lbldet_cheques.Text, IIf(signo = "-", 2, 1), clave, 0, main.lblfecaja.Text)
            ADD_CashReport("Cheques", signo, Monto(lblcheque), clave, 0)
        End If
        If Len(lbldet_tdebit.Text) > 5 And Monto(lbltdebit) > 0 Then ADD_CashReport(lbldet_tdebit.Text, signo, Monto(lbltdebit), clave, 2)
        If Len(lbldet_tcredit.Text) > 5 And Monto(lbltcredit) > 0 Then ADD_CashReport(lbldet_tcredit.Text, signo, Monto(lbltcredit), clave, 2)
        If Len(lbldet_especial.Text) > 5 And Monto(lblespecial) > 0 Then ADD_CashReport(lbldet_especial.Text, signo, Monto(lblespecial), clave, 1)
    End Sub

    ''' <summary>
    ''' Reloads the caller's screen, when it is open, so that it shows the new balances.
    ''' </summary>
    Private Sub Refrescar(ByVal id As String)
        If LBLTIPO.Text Like "*EMPLEADO*" Then
            If ifXFormIsOpen("empleados") Then empleados.FindEmploy(empleados.txtrif.Text)
        ElseIf LBLTIPO.Text Like "*PROVEEDOR*" Or LBLTIPO.Text = "PAGO FACTURA" Then
            If ifXFormIsOpen("proveedor") Then proveedor.FindProvee(id, 0)
        Else
            If ifXFormIsOpen("Clientes") Then Clientes.FindClientes(id, 0)
        End If
    End Sub
    ''' <summary>
    ''' A number read from the database or typed in the local format; empty or NULL gives 0.
    ''' </summary>
    Private Function Num(ByVal valor As Object) As Double
        If IsDBNull(valor) OrElse Not IsNumeric(valor) Then Return 0
        Return CDbl(valor)
    End Function
End Class
