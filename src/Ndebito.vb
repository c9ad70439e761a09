Public Class Ndebito
    ''' <summary>
    ''' Builds the prefix names of the customer's kind, tax ID type and taxpayer kind.
    ''' </summary>
    Dim esther As New Prod_listados
    Dim b1, b2, b3, bexento, i1, i2, i3, subtotal, total As Double

    ''' <summary>
    ''' Debit note to the customer that Clientes puts in lblidcl, txtnombre and txtrif: concept
    ''' lines with amount and tax, issued through StarInvoiceService(2) (fiscal printer
    ''' Set_NotaDebitoPF, or Facturacion.NDBMake in the configured format). The note is stored
    ''' like the other documents: its lines in the Ventas file, a NDB row in VENTAS, a credit
    ''' document in lugarprod and the amount added to the customer's debt.
    ''' </summary>
    Private Sub Ndebito_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        eLocal_inicia(db1)
        cmbiva.Items.Clear()
        cmbiva.Items.AddRange(New Object() {"IVA1", "IVA2", "IVA3", "EXENTO"})
        cmbiva.Text = IIf(IsContribuyente, "IVA1", "EXENTO")
        cmbiva.Enabled = IsContribuyente
        lblfecha.Text = main.lblfecaja.Text
        Try
            dtvence.Value = CDate(main.lblfecaja.Text).AddDays(30)
        Catch ex As Exception
        End Try
        SumarNota()
    End Sub

    Private Sub Ndebito_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        txtconcepto.Focus()
    End Sub

    ''' <summary>
    ''' Adds one concept line: amount before tax and its tax code.
    ''' </summary>
    Friend Function AgregarLinea(ByVal concepto As String, ByVal monto As Double, ByVal iva As String) As Boolean
        If Trim(concepto) = "" Or monto <= 0 Then Return False
        If Not IsContribuyente Then iva = "EXENTO"
        eLocal_inicia(db1)
        monto = Math.Round(monto, decTot)
        db1.Rows.Add(1, "NDB", Strings.Left(Trim(concepto).ToUpper, 150), monto, monto, iva, "UNI", "", 0, 0, 0, "", "", "", "", "", "")
        SumarNota()
        Return True
    End Function

    ''' <summary>
    ''' Bases and taxes by rate, sub total and total of the lines.
    ''' </summary>
    Friend Function SumarNota() As Double
        b1 = 0 : b2 = 0 : b3 = 0 : bexento = 0
        For f As Integer = 0 To db1.Rows.Count - 1
            Dim monto As Double = CDbl(db1.Item(4, f).Value)
            Select Case db1.Item(5, f).Value
                Case "IVA1" : b1 += monto
                Case "IVA2" : b2 += monto
                Case "IVA3" : b3 += monto
                Case Else : bexento += monto
            End Select
        Next
        i1 = Math.Round(b1 * Iva1 / 100, decTot)
        i2 = Math.Round(b2 * Iva2 / 100, decTot)
        i3 = Math.Round(b3 * Iva3 / 100, decTot)
        subtotal = Math.Round(b1 + b2 + b3 + bexento, decTot)
        total = Math.Round(subtotal + i1 + i2 + i3, decTot)
        lblsubtotal.Text = My_Formati(subtotal, decTot, 1)
        lbliva.Text = My_Formati(i1 + i2 + i3, decTot, 1)
        lbltotal.Text = My_Formati(total, decTot, 1)
        Return total
    End Function

    ''' <summary>
    ''' Issues the note and records it. Returns False, leaving nothing written, when the printer
    ''' or invoicing is not available or the document could not be issued.
    ''' </summary>
    Friend Function EmitirNota() As Boolean
        If db1.Rows.Count = 0 Then
            MsgBox("¡La nota de débito no tiene ningún concepto!", MsgBoxStyle.Exclamation, "Nota de Débito")
            Return False
        End If
        If prohibirfact = False Then
            MsgBox("¡La Facturación desde este equipo esta Deshabilitada!", MsgBoxStyle.Exclamation, "Configuración de Seguridad al facturar")
            Return False
        End If
        If ImpFact.ToString = Nothing Then
            CONF_LOCAL_open()
            If ImpFact.ToString = Nothing Then
                MsgBox("¡No se ha detectado impresora para facturar!", MsgBoxStyle.Critical, "Facturación")
                Return False
            End If
        End If
        SumarNota()
        Dim c() As String = Split(ObtenerClienteDatos(lblidcl.Text, 0) & "||||||||||||", "|")
        Dim nombre As String = txtnombre.Text.ToUpper.Trim, rif As String = txtrif.Text.ToUpper.Trim
        Dim fecha As String = main.lblfecaja.Text, vence As String = dtvence.Value.ToShortDateString
        Dim hora As String = Strings.Left(main.lblhora.Text, 10)
        ' Twelve amount|reference pairs, all zero: the note is left on credit.
        Dim gstr As String = ""
        For k As Integer = 1 To 12
            gstr &= "0|" & IIf(k < 12, "|", "")
        Next
        If Not StarInvoiceService(2, False, ImpFact.ToString, 0, tipoFact.ToString, "Crédito", db1, subtotal, total, 0, 0, 0, 0, False, _
                                  nombre, rif, c(3).ToUpper.Trim, c(4).ToUpper.Trim, c(5).ToLower.Trim, esther.DevContribuyeSTR(Val(c(11))), _
                                  esther.DevJuridicoSTR(Val(c(9))), esther.DevIdentificaSTR(Val(c(10))), fecha, vence, hora, "", "", "", gstr, 0, _
                                  Strings.Left(db1.Item(2, 0).Value, 100), 0, b1, b2, b3, 0, bexento, i1, i2, i3, 0, Mone.ToString, 0, 0, "", "", "", _
                                  txtdocafecta.Text, IIf(txtdocafecta.Text = "", "", fecha), "", "1", False) Then
            MsgBox("¡Ocurrio un error al emitir la nota de débito!", MsgBoxStyle.Critical, "Nota de Débito")
            Return False
        End If
        Dim idfac As Integer = AumentarNumbers("i"c)
        If Not GuardModfactV(db1, idfac, "NDB", Strings.Right(fecha, 4) & "\") Then MsgBox("¡Ha ocurrido un error grave al guardar la Nota de Débito!", MsgBoxStyle.Critical, "Error de archivo")
        Inst_int_Vent(idfac, NDebitogeneral, NControlft, txtdocafecta.Text, fecha, "NDB", hora, Val(lblidcl.Text), nombre, rif, c(3), c(4), _
                      Strings.Left(db1.Item(2, 0).Value, 100), 0, total, 0, 0, b1, b2, b3, 0, bexento, i1, i2, i3, 0, Iva1, Iva2, Iva3, Iva4, 0, 0, 0, _
                      0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, "CREDITO", vence, "", 0, "", "", "", Trim(SerialMaquinaN.ToString), _
                      0, 0, 0, 0, "", 8, 0, "", 0)
        ' The note is owed like a credit sale: a document in lugarprod (key lyo = the emission
        ' number, which PagoCtrl pays by) and the customer's debt.
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then
            myCommand.Connection = CoN
            Try
                myCommand.Parameters.Clear()
                myCommand.CommandText = "INSERT INTO lugarprod (ljid, ljdoc, ljfecha, ljfechavence, ljclave, ljtotal, ljafavor, ljequipo, ljstatus, ljvendeid, ljncliente, ljrec, ljdebe, ljotros, ljbool, lyo) " & _
                                        "VALUES (@id, @doc, @fecha, @vence, 'NDB', @total, 0, @equipo, 'Pendiente', '', @nombre, 0, @total, @concepto, 0, @lyo);"
                myCommand.Parameters.AddWithValue("@id", CInt(Val(lblidcl.Text)))
                myCommand.Parameters.AddWithValue("@doc", NDebitogeneral)
                myCommand.Parameters.AddWithValue("@fecha", fecha)
                myCommand.Parameters.AddWithValue("@vence", vence)
                myCommand.Parameters.AddWithValue("@total", total)
                myCommand.Parameters.AddWithValue("@equipo", Strings.Left(YoSoy & "", 50))
                myCommand.Parameters.AddWithValue("@nombre", Strings.Left(nombre, 140))
                myCommand.Parameters.AddWithValue("@concepto", Strings.Left(db1.Item(2, 0).Value, 100))
                myCommand.Parameters.AddWithValue("@lyo", CStr(idfac))
                myCommand.ExecuteNonQuery()
                myCommand.Parameters.Clear()
                myCommand.CommandText = "UPDATE clientes SET cdeuda = cdeuda + @total, ccompras = ccompras + @total WHERE cid = @id;"
                myCommand.Parameters.AddWithValue("@total", total)
                myCommand.Parameters.AddWithValue("@id", CInt(Val(lblidcl.Text)))
                myCommand.ExecuteNonQuery()
            Catch ex As Exception
                Errores_locales(Err.Number, ex.Message, "Guardando Nota de Débito " & NDebitogeneral)
            Finally
                myCommand.Parameters.Clear()
                CN_Close(CoN)
            End Try
        End If
        If ifXFormIsOpen("Clientes") Then Clientes.FindClientes(lblidcl.Text, 0)
        Return True
    End Function

    Private Sub btnagregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnagregar.Click
        If Not IsNumeric(txtmonto.Text) Then txtmonto.Focus() : Exit Sub
        If AgregarLinea(txtconcepto.Text, CDbl(txtmonto.Text), cmbiva.Text) Then
            txtconcepto.Text = ""
            txtmonto.Text = ""
            txtconcepto.Focus()
        End If
    End Sub

    Private Sub btnquitar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnquitar.Click
        If db1.CurrentRow Is Nothing Then Exit Sub
        db1.Rows.RemoveAt(db1.CurrentRow.Index)
        SumarNota()
    End Sub

    Private Sub btnemitir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnemitir.Click
        If MsgBox("¿Emitir la nota de débito por " & Mone.ToString & " " & lbltotal.Text & " a " & txtnombre.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Nota de Débito") = MsgBoxResult.No Then Exit Sub
        If EmitirNota() Then
            MsgBox("¡Nota de Débito # " & NDebitogeneral & " emitida satisfactoriamente!", MsgBoxStyle.Information, "Nota de Débito")
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    Private Sub btnsalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub txtconcepto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtconcepto.KeyPress
        If e.KeyChar = ControlChars.Cr Then txtmonto.Focus()
    End Sub

    Private Sub txtmonto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmonto.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", ChrW(Keys.Back), ",", "."
            Case ChrW(Keys.Enter) : btnagregar.PerformClick()
            Case Else : e.KeyChar = Nothing
        End Select
    End Sub
End Class
