Public Class contornosI

    ''' <summary>
    ''' Side-dish chooser. Tag "0", "1" or "2" comes from invent and fills that fixed side-dish slot
    ''' (txtacc, txtacc1, txtacc2 and their pictures); Tag "4" comes from ventas while a dish is
    ''' sold and leaves the chosen code in ventas.lblcontorno, which stays empty with "Sin
    ''' Contorno".
    ''' </summary>
    Private Sub contornosI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If CStr(Me.Tag) <> "4" Then btnsin.Text = "Cancelar"
        ListarContornos("")
    End Sub

    Private Sub contornosI_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        TextBox1.Focus()
    End Sub

    Friend Function ListarContornos(ByVal bfind As String) As Boolean
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Return False
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select pcode, pdescribe, pdepartamento, pexiste FROM productos where pcode like @bfind or pdescribe like @bfind order by pdescribe asc;"
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@bfind", "%" & Trim(bfind) & "%")
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            myCommand.Parameters.Clear()
            db1.Rows.Clear()
            For i As Integer = 0 To myData.Rows.Count - 1
                db1.Rows.Add(myData.Rows(i)("pcode").ToString, myData.Rows(i)("pdescribe").ToString, myData.Rows(i)("pdepartamento").ToString, _
                             Math.Round(Num(myData.Rows(i)("pexiste")), 3))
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
    ''' Puts the side dish of row fila where the caller named by Tag reads it.
    ''' </summary>
    Friend Sub ElegirContorno(ByVal fila As Integer)
        Dim code As String = db1.Item(0, fila).Value
        Select Case CStr(Me.Tag)
            Case "0"
                invent.txtacc.Text = code
                invent.pbc.Image = Returnimage(code, RGlobaL & Empfolder & "Data\", ".jpg")
            Case "1"
                invent.txtacc1.Text = code
                invent.pbc1.Image = Returnimage(code, RGlobaL & Empfolder & "Data\", ".jpg")
            Case "2"
                invent.txtacc2.Text = code
                invent.pbc2.Image = Returnimage(code, RGlobaL & Empfolder & "Data\", ".jpg")
            Case "4"
                ventas.lblcontorno.Text = code
        End Select
    End Sub

    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        If db1.Rows.Count = 0 Or db1.CurrentRow Is Nothing Then Exit Sub
        ElegirContorno(db1.CurrentRow.Index)
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnsin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsin.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ListarContornos(TextBox1.Text)
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If e.KeyChar = ControlChars.Cr And db1.Rows.Count > 0 Then db1.Focus()
    End Sub

    Private Sub db1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles db1.DoubleClick
        BeginInvoke(New MethodInvoker(AddressOf btnok.PerformClick))
    End Sub

    Private Sub db1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles db1.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            btnok.PerformClick()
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
