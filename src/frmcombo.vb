Public Class frmcombo
    ''' <summary>
    ''' Cost percentages (direct and other costs) and profit margins of the combo, as invent holds
    ''' them when IniciarCombos is called.
    ''' </summary>
    Dim porcosto1, porcosto2, margen1, margen2 As Double
    Dim monedaCombo As Short

    ''' <summary>
    ''' Composition of a combo (compound) product, kept in comboss: one row per component with
    ''' ccode1 = combo, ccode2 = component, cporc1 = quantity, ccosto = unit cost, cventa1 = line
    ''' cost and pdepaid = the component's kind (4 = service, which holds no stock). modo 0 loads
    ''' the combo for editing; modo 3 refreshes the component costs from productos and servicios and
    ''' stores the new combo cost without showing anything. Saving writes the combo's invoice cost
    ''' (pcostoreal), full cost (pcosto, adding the two cost percentages) and, for each positive
    ''' margin, its net price, the way invent's price update stores them. Both callers pass 0 for
    ''' adic1 and adic2, which are not used.
    ''' </summary>
    Friend Function IniciarCombos(ByVal ecode As String, ByVal edescribe As String, ByVal modo As Integer, _
                                  ByVal costo1 As Double, ByVal costo2 As Double, ByVal pr1 As Double, ByVal pr2 As Double, _
                                  ByVal adic1 As Double, ByVal adic2 As Double) As Boolean
        lblcode.Text = ecode
        lbldescribe.Text = edescribe
        porcosto1 = costo1
        porcosto2 = costo2
        margen1 = pr1
        margen2 = pr2
        If Not CargarComponentes(ecode) Then Return False
        If modo = 3 Then
            ' Combos without components are left as they are.
            If db1.Rows.Count = 0 Then Return False
            ActualizarCostos()
            Return GuardarCombo()
        End If
        SumarCombo()
        Return True
    End Function

    Private Function CargarComponentes(ByVal ecode As String) As Boolean
        db1.Rows.Clear()
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Return False
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select cdescribe, ccode2, pdepaid, cdepartamento, ccosto, cporc1 FROM comboss where ccode1 = @combo order by ccode2 asc;"
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@combo", ecode)
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            myCommand.Parameters.Clear()
            For i As Integer = 0 To myData.Rows.Count - 1
                Dim r As DataRow = myData.Rows(i)
                db1.Rows.Add(Num(r("cporc1")), r("ccode2").ToString, r("cdescribe").ToString, _
                             Num(r("ccosto")), 0, Val(r("pdepaid").ToString), r("cdepartamento").ToString)
            Next
            myData = New DataTable
            myCommand.CommandText = "select pmoneydif FROM productos where pcode = @combo;"
            myCommand.Parameters.AddWithValue("@combo", ecode)
            myAdapter.Fill(myData)
            myCommand.Parameters.Clear()
            If myData.Rows.Count > 0 Then monedaCombo = Val(myData.Rows(0)("pmoneydif").ToString)
            CN_Close(CoN)
            Return True
        Catch ex As Exception
            myCommand.Parameters.Clear()
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Lists in dbbusca the products (compound ones and the combo itself left out) and services
    ''' whose code or description contains the text.
    ''' </summary>
    Friend Function BuscarComponentes(ByVal bfind As String) As Boolean
        dbbusca.Rows.Clear()
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Return False
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select pcode as codigo, pdescribe as descr, pden as tipo, pdepartamento as depa, pcosto as costo FROM productos " & _
                                "where (pcode like @bfind or pdescribe like @bfind) and pden <> 1 and pcode <> @combo " & _
                                "union all select scode, sdescribe, 4, sdepartamento, scosto FROM servicios where scode like @bfind or sdescribe like @bfind order by descr asc;"
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@bfind", "%" & Trim(bfind) & "%")
        myCommand.Parameters.AddWithValue("@combo", lblcode.Text)
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            myCommand.Parameters.Clear()
            For i As Integer = 0 To myData.Rows.Count - 1
                Dim r As DataRow = myData.Rows(i)
                dbbusca.Rows.Add(r("codigo").ToString, r("descr").ToString, DevTipoProdSTR(Val(r("tipo").ToString)), _
                                 Num(r("costo")), Val(r("tipo").ToString), r("depa").ToString)
            Next
            CN_Close(CoN)
            Return True
        Catch ex As Exception
            myCommand.Parameters.Clear()
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Adds the component in row fila of dbbusca with the quantity cuantos, or adds the quantity to
    ''' that component when it is already in the combo.
    ''' </summary>
    Friend Sub AgregarComponente(ByVal fila As Integer, ByVal cuantos As Double)
        If cuantos <= 0 Then Exit Sub
        For f As Integer = 0 To db1.Rows.Count - 1
            If db1.Item(1, f).Value = dbbusca.Item(0, fila).Value Then
                db1.Item(0, f).Value = CDbl(db1.Item(0, f).Value) + cuantos
                SumarCombo()
                Exit Sub
            End If
        Next
        db1.Rows.Add(cuantos, dbbusca.Item(0, fila).Value, dbbusca.Item(1, fila).Value, dbbusca.Item(3, fila).Value, 0, _
                     dbbusca.Item(4, fila).Value, dbbusca.Item(5, fila).Value)
        SumarCombo()
    End Sub

    ''' <summary>
    ''' Line costs, invoice cost (their sum), full cost (plus the two percentages of the invoice
    ''' cost) and the net prices the margins give. Returns the full cost.
    ''' </summary>
    Friend Function SumarCombo() As Double
        Dim fact As Double = 0
        For f As Integer = 0 To db1.Rows.Count - 1
            Dim linea As Double = Math.Round(Num(db1.Item(0, f).Value) * Num(db1.Item(3, f).Value), decRen)
            db1.Item(4, f).Value = linea
            fact += linea
        Next
        fact = Math.Round(fact, decRen)
        Dim full As Double = Math.Round(fact + fact * porcosto1 / 100 + fact * porcosto2 / 100, decRen)
        lblcostofact.Text = My_Formati(fact, decTot, 1)
        lblcostofull.Text = My_Formati(full, decTot, 1)
        lblprecio1.Text = My_Formati(DevPrecioVal(full, margen1), decTot, 1)
        lblprecio2.Text = My_Formati(DevPrecioVal(full, margen2), decTot, 1)
        Return full
    End Function

    ''' <summary>
    ''' Takes each component's current cost from productos (pcosto) or servicios (scosto).
    ''' </summary>
    Private Sub ActualizarCostos()
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Exit Sub
        myCommand.Connection = CoN
        Try
            For f As Integer = 0 To db1.Rows.Count - 1
                myData = New DataTable
                If Val(db1.Item(5, f).Value) = 4 Then
                    myCommand.CommandText = "select scosto as costo FROM servicios where scode = @code;"
                Else
                    myCommand.CommandText = "select pcosto as costo FROM productos where pcode = @code;"
                End If
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@code", db1.Item(1, f).Value)
                myAdapter.SelectCommand = myCommand
                myAdapter.Fill(myData)
                If myData.Rows.Count > 0 Then db1.Item(3, f).Value = Num(myData.Rows(0)("costo"))
            Next
        Catch ex As Exception
        Finally
            myCommand.Parameters.Clear()
            CN_Close(CoN)
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites the combo's rows in comboss and its costs and prices in productos.
    ''' </summary>
    Friend Function GuardarCombo() As Boolean
        Dim full As Double = SumarCombo()
        Dim fact As Double = CDbl(lblcostofact.Text)
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Return False
        myCommand.Connection = CoN
        Try
            myCommand.Parameters.Clear()
            myCommand.CommandText = "DELETE FROM comboss WHERE ccode1 = @combo;"
            myCommand.Parameters.AddWithValue("@combo", lblcode.Text)
            myCommand.ExecuteNonQuery()
            myCommand.CommandText = "INSERT INTO comboss (cdescribe, ccode1, ccode2, pdepaid, cdepartamento, ccosto, cventa1, cporc1, cventa2, cfechav) " & _
                                    "VALUES (@describe, @combo, @code, @tipo, @depa, @costo, @linea, @cant, 0, @fecha);"
            For f As Integer = 0 To db1.Rows.Count - 1
                myCommand.Parameters.Clear()
                myCommand.Parameters.AddWithValue("@describe", CStr(db1.Item(2, f).Value))
                myCommand.Parameters.AddWithValue("@combo", lblcode.Text)
                myCommand.Parameters.AddWithValue("@code", CStr(db1.Item(1, f).Value))
                myCommand.Parameters.AddWithValue("@tipo", CInt(Val(db1.Item(5, f).Value)))
                myCommand.Parameters.AddWithValue("@depa", CStr(db1.Item(6, f).Value))
                myCommand.Parameters.AddWithValue("@costo", CDbl(db1.Item(3, f).Value))
                myCommand.Parameters.AddWithValue("@linea", CDbl(db1.Item(4, f).Value))
                myCommand.Parameters.AddWithValue("@cant", CDbl(db1.Item(0, f).Value))
                myCommand.Parameters.AddWithValue("@fecha", main.lblfecaja.Text)
                myCommand.ExecuteNonQuery()
            Next
            myCommand.Parameters.Clear()
            Dim SqL As String = "UPDATE productos SET pcostoreal = @fact, pgastos = @pc1, pdesc1 = @pc2, pcosto = @full"
            If margen1 > 0 Then SqL &= ", pventa1 = @v1, pporc1 = @m1"
            If margen2 > 0 Then SqL &= ", pventa2 = @v2, pporc2 = @m2"
            myCommand.CommandText = SqL & " WHERE pcode = @combo;"
            myCommand.Parameters.AddWithValue("@fact", fact)
            myCommand.Parameters.AddWithValue("@pc1", porcosto1)
            myCommand.Parameters.AddWithValue("@pc2", porcosto2)
            myCommand.Parameters.AddWithValue("@full", full)
            myCommand.Parameters.AddWithValue("@v1", PriceInDifMoneyDown(DevPrecioVal(full, margen1), monedaCombo))
            myCommand.Parameters.AddWithValue("@m1", margen1)
            myCommand.Parameters.AddWithValue("@v2", PriceInDifMoneyDown(DevPrecioVal(full, margen2), monedaCombo))
            myCommand.Parameters.AddWithValue("@m2", margen2)
            myCommand.Parameters.AddWithValue("@combo", lblcode.Text)
            myCommand.ExecuteNonQuery()
            myCommand.Parameters.Clear()
            CN_Close(CoN)
            Return True
        Catch ex As Exception
            myCommand.Parameters.Clear()
            CN_Close(CoN)
            Errores_locales(Err.Number, ex.Message, "Guardando Combo " & lblcode.Text)
            Return False
        End Try
    End Function

    Private Sub btnsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsearch.Click
        BuscarComponentes(txtbuscar.Text)
        If dbbusca.Rows.Count > 0 Then dbbusca.Focus() Else txtbuscar.Focus()
    End Sub

    Private Sub txtbuscar_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbuscar.KeyPress
        If e.KeyChar = ControlChars.Cr Then btnsearch.PerformClick()
    End Sub

    Private Sub btnagregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnagregar.Click
        If dbbusca.CurrentRow Is Nothing Then Exit Sub
        AgregarComponente(dbbusca.CurrentRow.Index, nucant.Value)
    End Sub

    Private Sub dbbusca_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dbbusca.DoubleClick
        btnagregar.PerformClick()
    End Sub

    Private Sub btnquitar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnquitar.Click
        If db1.CurrentRow Is Nothing Then Exit Sub
        db1.Rows.RemoveAt(db1.CurrentRow.Index)
        SumarCombo()
    End Sub

    Private Sub db1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles db1.CellEndEdit
        ' Only the quantity column is editable.
        If Not IsNumeric(db1.Item(0, e.RowIndex).Value) OrElse CDbl(db1.Item(0, e.RowIndex).Value) <= 0 Then db1.Item(0, e.RowIndex).Value = 1
        SumarCombo()
    End Sub

    Private Sub btnguardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnguardar.Click
        If db1.Rows.Count = 0 Then
            MsgBox("¡El producto compuesto no tiene componentes!", MsgBoxStyle.Exclamation, "Productos Compuestos")
            Exit Sub
        End If
        If GuardarCombo() Then
            MsgBox("¡Composición almacenada satisfactoriamente!", MsgBoxStyle.Information, "Productos Compuestos")
            invent.FindProduct(lblcode.Text)
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    Private Sub btnsalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsalir.Click
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' A number read from the database or typed in the local format; empty or NULL gives 0.
    ''' </summary>
    Private Function Num(ByVal valor As Object) As Double
        If IsDBNull(valor) OrElse Not IsNumeric(valor) Then Return 0
        Return CDbl(valor)
    End Function
End Class
