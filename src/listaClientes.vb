Public Class listaClientes

    ''' <summary>
    ''' Customer search. The caller names itself in chkopcion.Text; with the box ticked, Aceptar
    ''' (or Enter / double-click on a row) hands the chosen customer to that caller the way it reads
    ''' one. main opens it with btnok disabled, to browse only.
    ''' </summary>
    Private Sub listaClientes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Listar("")
    End Sub

    Private Sub listaClientes_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Lists the customers whose name or tax ID (without dots and dashes) contains the text. An
    ''' empty text lists all of them.
    ''' </summary>
    Friend Function Listar(ByVal bfind As String) As Boolean
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Return False
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select cid, crif, cnombre, cdireccion, ctelefono, ccorreo, cdeuda FROM clientes " & _
                                "where cnombre like @bnom or replace(replace(crif,'-',''),'.','') like @brif order by cnombre asc;"
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@bnom", "%" & Trim(bfind) & "%")
        myCommand.Parameters.AddWithValue("@brif", "%" & Replace(Replace(Trim(bfind), "-", ""), ".", "") & "%")
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            myCommand.Parameters.Clear()
            db1.Rows.Clear()
            For i As Integer = 0 To myData.Rows.Count - 1
                db1.Rows.Add(myData.Rows(i)("cid").ToString, myData.Rows(i)("crif").ToString, myData.Rows(i)("cnombre").ToString, _
                             myData.Rows(i)("cdireccion").ToString, myData.Rows(i)("ctelefono").ToString, myData.Rows(i)("ccorreo").ToString, _
                             My_Formati(Num(myData.Rows(i)("cdeuda")), decTot, 1))
            Next
            lblinforma.Text = "Clientes (" & db1.Rows.Count & ")"
            CN_Close(CoN)
            Return True
        Catch ex As Exception
            myCommand.Parameters.Clear()
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Hands the customer of row fila to the form named in chkopcion.Text.
    ''' </summary>
    Friend Sub EnviarCliente(ByVal fila As Integer)
        Dim idcl As String = db1.Item(0, fila).Value
        Dim rif As String = db1.Item(1, fila).Value
        Select Case chkopcion.Text
            Case "Agregar Resultados a Clientes"
                Clientes.FindClientes(idcl, 0)
            Case "Agregar Resultados a Delivery"
                Delivery.txtrif.Text = rif
                Delivery.txtcliente.Text = db1.Item(2, fila).Value
                Delivery.txtdir.Text = db1.Item(3, fila).Value
                Delivery.txttel.Text = db1.Item(4, fila).Value
            Case "Agregar Resultados a Pagos"
                Pagos.txtrifcaja.Text = rif
                Pagos.PagosClienteAqui(rif, 1)
            Case "Agregar Resultados a Presupuestos"
                Presupuestos.LOcalClientes(idcl, False)
        End Select
    End Sub

    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        If db1.Rows.Count = 0 Or db1.CurrentRow Is Nothing Then Exit Sub
        If chkopcion.Checked Then EnviarCliente(db1.CurrentRow.Index)
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnsalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        Listar(TextBox1.Text)
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If e.KeyChar = ControlChars.Cr And db1.Rows.Count > 0 Then db1.Focus()
    End Sub

    Private Sub db1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles db1.DoubleClick
        If btnok.Enabled Then BeginInvoke(New MethodInvoker(AddressOf btnok.PerformClick))
    End Sub

    Private Sub db1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles db1.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            If btnok.Enabled Then btnok.PerformClick()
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
