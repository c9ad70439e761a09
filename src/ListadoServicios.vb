Public Class ListadoServicios

    ''' <summary>
    ''' Service search. lblllamada names the caller: "Productos de Servicio" loads the chosen
    ''' service into iServicios, "Presupuestos" into the quotation's search line, and "General"
    ''' only browses.
    ''' </summary>
    Private Sub ListadoServicios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btnadd.Enabled = lblllamada.Text <> "General"
        BuscarServicios("")
    End Sub

    Private Sub ListadoServicios_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Lists the services whose code, description or department contains the text.
    ''' </summary>
    Friend Function BuscarServicios(ByVal bfind As String) As Boolean
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Return False
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select scode, sdescribe, sdepartamento, sventa1, smoneydif, siva, smedida FROM servicios " & _
                                "where scode like @bfind or sdescribe like @bfind or sdepartamento like @bfind order by sdescribe asc;"
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@bfind", "%" & Trim(bfind) & "%")
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            myCommand.Parameters.Clear()
            db1.Rows.Clear()
            For i As Integer = 0 To myData.Rows.Count - 1
                Dim r As DataRow = myData.Rows(i)
                db1.Rows.Add(r("scode").ToString, r("sdescribe").ToString, r("sdepartamento").ToString, _
                             My_Formati(PriceInDifMoneyUP(Num(r("sventa1")), Val(r("smoneydif").ToString)), decTot, 0), _
                             r("siva").ToString, r("smedida").ToString)
            Next
            lblinforma.Text = "Servicios (" & db1.Rows.Count & ")"
            CN_Close(CoN)
            Return True
        Catch ex As Exception
            myCommand.Parameters.Clear()
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Hands the service of row fila to the caller named in lblllamada.
    ''' </summary>
    Friend Sub EnviarServicio(ByVal fila As Integer)
        Dim code As String = db1.Item(0, fila).Value
        If lblllamada.Text = "Productos de Servicio" Then
            iServicios.txtsearch.Text = code
            iServicios.FindServicio(code)
        ElseIf lblllamada.Text = "Presupuestos" Then
            Presupuestos.txtsearch.Text = code
            If Presupuestos.BuscarPorServicios(code) Then Presupuestos.txtprecio.Focus()
        End If
    End Sub

    Private Sub btnadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnadd.Click
        If db1.Rows.Count = 0 Or db1.CurrentRow Is Nothing Then Exit Sub
        EnviarServicio(db1.CurrentRow.Index)
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnsalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        BuscarServicios(TextBox1.Text)
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If e.KeyChar = ControlChars.Cr And db1.Rows.Count > 0 Then db1.Focus()
    End Sub

    Private Sub db1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles db1.DoubleClick
        If btnadd.Enabled Then BeginInvoke(New MethodInvoker(AddressOf btnadd.PerformClick))
    End Sub

    Private Sub db1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles db1.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            If btnadd.Enabled Then btnadd.PerformClick()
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
