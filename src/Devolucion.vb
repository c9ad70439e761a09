Public Class Devolucion

    ''' <summary>
    ''' Returns and credit notes (Ventas › Devoluciones). Lists the invoices (FCT) of a day or the
    ''' one with a number, opens the chosen one with MostrarMyDoducumento (which loads it into
    ''' Emisiones) and shows its lines with the quantity that comes back, all of it to start with.
    ''' Procesar leaves in Emisiones only what comes back, with its amounts, and shows Emisiones,
    ''' where the refund and the motive are chosen and its Procesar issues the credit note
    ''' (NCREDITOLegal, StarInvoiceService(1)) and returns the stock and records VENTAS
    ''' (EmisionesListo).
    ''' </summary>
    Private Sub Devolucion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            dtfecha.Value = CDate(main.lblfecaja.Text)
        Catch ex As Exception
        End Try
        ListarDocumentos("", dtfecha.Value.ToShortDateString)
    End Sub

    ''' <summary>
    ''' Lists the invoices with number ndoc or, when ndoc is empty, those of date fecha.
    ''' </summary>
    Friend Function ListarDocumentos(ByVal ndoc As String, ByVal fecha As String) As Boolean
        db1.Rows.Clear()
        dblineas.Rows.Clear()
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Return False
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.Parameters.Clear()
        If Trim(ndoc) <> "" Then
            myCommand.CommandText = "select fpedid, fnumero, fdate, fhora, fclienten, fclienterif, ftotal, fcondicion, fcheckpos FROM ventas where ftipo = 'FCT' and fnumero = @ndoc order by fdate;"
            myCommand.Parameters.AddWithValue("@ndoc", Trim(ndoc))
        Else
            myCommand.CommandText = "select fpedid, fnumero, fdate, fhora, fclienten, fclienterif, ftotal, fcondicion, fcheckpos FROM ventas where ftipo = 'FCT' and fdate = @fecha order by fhora;"
            myCommand.Parameters.AddWithValue("@fecha", fecha)
        End If
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            myCommand.Parameters.Clear()
            For i As Integer = 0 To myData.Rows.Count - 1
                Dim r As DataRow = myData.Rows(i)
                db1.Rows.Add(r("fnumero").ToString, r("fdate").ToString, r("fhora").ToString, r("fclienten").ToString, r("fclienterif").ToString, _
                             My_Formati(Num(r("ftotal")), decTot, 1), r("fcondicion").ToString, _
                             IIf(Val(r("fcheckpos").ToString) = 1, "Con Nota de Crédito", ""), r("fpedid").ToString)
            Next
            lblinforma.Text = "Facturas (" & db1.Rows.Count & ")"
            CN_Close(CoN)
            Return True
        Catch ex As Exception
            myCommand.Parameters.Clear()
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Loads the invoice of row fila into Emisiones and its lines into dblineas. A document that
    ''' already has a credit note is refused.
    ''' </summary>
    Friend Function AbrirDocumento(ByVal fila As Integer) As Boolean
        dblineas.Rows.Clear()
        If db1.Item(7, fila).Value <> "" Then
            MsgBox("¡Esta factura ya tiene una Nota de Crédito o Anulación aplicada!", MsgBoxStyle.Exclamation, "Devoluciones")
            Return False
        End If
        If Not MostrarMyDoducumento(db1.Item(8, fila).Value, "FCT", db1.Item(1, fila).Value, False) Then
            MsgBox("¡Imposible mostrar la Factura seleccionada!", MsgBoxStyle.Exclamation, "Datos no encontrados")
            Return False
        End If
        For i As Integer = 0 To Emisiones.db1.Rows.Count - 1
            If Emisiones.db1.Rows(i).IsNewRow Then Exit For
            dblineas.Rows.Add(Emisiones.db1.Item(0, i).Value, Emisiones.db1.Item(1, i).Value, Emisiones.db1.Item(2, i).Value, _
                              Emisiones.db1.Item(4, i).Value, Emisiones.db1.Item(0, i).Value)
        Next
        lbldocumento.Text = "Factura # " & Emisiones.ldoc.Text & " - " & Emisiones.lblcliente.Text
        Return True
    End Function

    ''' <summary>
    ''' Leaves in Emisiones.db1 only the quantities that come back, with the line amount and cost
    ''' in proportion, and totals them. Returns False when nothing comes back.
    ''' </summary>
    Friend Function PrepararNota() As Boolean
        If dblineas.Rows.Count = 0 Then Return False
        Dim algo As Boolean = False
        Dim quitar As New List(Of Integer)
        For i As Integer = dblineas.Rows.Count - 1 To 0 Step -1
            Dim vendido As Double = CDbl(dblineas.Item(0, i).Value)
            Dim vuelve As Double = 0
            If IsNumeric(dblineas.Item(4, i).Value) Then vuelve = Math.Min(CDbl(dblineas.Item(4, i).Value), vendido)
            If vuelve <= 0 Or vendido <= 0 Then
                quitar.Add(i)
            Else
                algo = True
                Dim parte As Double = vuelve / vendido
                Emisiones.db1.Item(0, i).Value = vuelve
                Emisiones.db1.Item(4, i).Value = Math.Round(CDbl(Emisiones.db1.Item(4, i).Value) * parte, decRen)
                If IsNumeric(Emisiones.db1.Item(9, i).Value) Then Emisiones.db1.Item(9, i).Value = Math.Round(CDbl(Emisiones.db1.Item(9, i).Value) * parte, decRen)
            End If
        Next
        If Not algo Then Return False
        For Each q As Integer In quitar : Emisiones.db1.Rows.RemoveAt(q) : Next
        Emisiones.autosumaEmisiones()
        Return True
    End Function

    Private Sub btnbuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnbuscar.Click
        ListarDocumentos(txtnumero.Text, dtfecha.Value.ToShortDateString)
    End Sub

    Private Sub txtnumero_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnumero.KeyPress
        If e.KeyChar = ControlChars.Cr Then btnbuscar.PerformClick()
    End Sub

    Private Sub dtfecha_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtfecha.ValueChanged
        If Me.Visible Then txtnumero.Text = "" : ListarDocumentos("", dtfecha.Value.ToShortDateString)
    End Sub

    Private Sub db1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles db1.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        AbrirDocumento(e.RowIndex)
    End Sub

    Private Sub btnabrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnabrir.Click
        If db1.CurrentRow Is Nothing Then Exit Sub
        AbrirDocumento(db1.CurrentRow.Index)
    End Sub

    Private Sub btntodo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btntodo.Click
        For i As Integer = 0 To dblineas.Rows.Count - 1
            dblineas.Item(4, i).Value = dblineas.Item(0, i).Value
        Next
    End Sub

    Private Sub btnprocesar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprocesar.Click
        If dblineas.Rows.Count = 0 Then Exit Sub
        If Not PrepararNota() Then
            MsgBox("¡No se ha indicado nada que devolver!", MsgBoxStyle.Exclamation, "Devoluciones")
            Exit Sub
        End If
        Emisiones.Text = "Nota de Crédito - " & lbldocumento.Text
        Me.Hide()
        Emisiones.ShowDialog()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnsalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsalir.Click
        Me.Close()
        Me.Dispose()
    End Sub
    Private Function Num(ByVal valor As Object) As Double
        If IsDBNull(valor) OrElse Not IsNumeric(valor) Then Return 0
        Return CDbl(valor)
    End Function
End Class
