Public Class grupos

    ''' <summary>
    ''' Customer groups. A customer's group is the number in clientes.cigrupo; the names live in
    ''' Clientes\grupos.dat under the company folder, one "id TAB name" line each. Opened as
    ''' "Seleccionar grupo de clientes" from Clientes, Seleccionar puts the chosen group into
    ''' Clientes.txtidgrupo and txtgrupo, which Clientes stores with the customer.
    ''' </summary>
    Private Sub grupos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btnok.Enabled = Me.Text = "Seleccionar grupo de clientes"
        CargarGrupos()
    End Sub

    Private Sub grupos_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        txtnombre.Focus()
    End Sub

    Private Function ArchivoGrupos() As String
        Return RGlobaL & Empfolder & "Clientes\grupos.dat"
    End Function

    ''' <summary>
    ''' Fills db1 with every group and how many customers belong to it.
    ''' </summary>
    Friend Sub CargarGrupos()
        db1.Rows.Clear()
        If Not My.Computer.FileSystem.FileExists(ArchivoGrupos()) Then Exit Sub
        Try
            FileOpen(1, ArchivoGrupos(), OpenMode.Input)
            Do While Not EOF(1)
                Dim linea() As String = Split(LineInput(1) & vbTab, vbTab)
                If Val(linea(0)) > 0 Then db1.Rows.Add(Val(linea(0)), linea(1), 0)
            Loop
        Catch ex As Exception
        Finally
            FileClose(1)
        End Try
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Exit Sub
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select cigrupo, count(*) as cuantos FROM clientes group by cigrupo;"
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            For i As Integer = 0 To myData.Rows.Count - 1
                For f As Integer = 0 To db1.Rows.Count - 1
                    If Val(db1.Item(0, f).Value) = Val(myData.Rows(i)("cigrupo").ToString) Then db1.Item(2, f).Value = myData.Rows(i)("cuantos").ToString
                Next
            Next
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub

    Private Function EscribirGrupos() As Boolean
        Try
            FileOpen(1, ArchivoGrupos(), OpenMode.Output)
            For f As Integer = 0 To db1.Rows.Count - 1
                PrintLine(1, db1.Item(0, f).Value & vbTab & db1.Item(1, f).Value)
            Next
            Return True
        Catch ex As Exception
            Return False
        Finally
            FileClose(1)
        End Try
    End Function

    ''' <summary>
    ''' Renames group idgrupo, or adds a new group when idgrupo is 0. Returns the group's id, or 0
    ''' when the name is empty or the file cannot be written.
    ''' </summary>
    Friend Function GuardarGrupo(ByVal nombre As String, ByVal idgrupo As Integer) As Integer
        nombre = Trim(Replace(nombre, vbTab, " ")).ToUpper
        If nombre = "" Then Return 0
        Dim f As Integer
        If idgrupo = 0 Then
            For f = 0 To db1.Rows.Count - 1
                If Val(db1.Item(0, f).Value) > idgrupo Then idgrupo = Val(db1.Item(0, f).Value)
            Next
            idgrupo += 1
            db1.Rows.Add(idgrupo, nombre, 0)
        Else
            For f = 0 To db1.Rows.Count - 1
                If Val(db1.Item(0, f).Value) = idgrupo Then db1.Item(1, f).Value = nombre
            Next
        End If
        If Not EscribirGrupos() Then Return 0
        Return idgrupo
    End Function

    ''' <summary>
    ''' Deletes group idgrupo; its customers are left without a group (cigrupo 0).
    ''' </summary>
    Friend Function EliminarGrupo(ByVal idgrupo As Integer) As Boolean
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Return False
        myCommand.Connection = CoN
        myCommand.CommandText = "UPDATE clientes SET cigrupo = 0 WHERE cigrupo = @grupo;"
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@grupo", idgrupo)
        Try
            myCommand.ExecuteNonQuery()
            myCommand.Parameters.Clear()
            CN_Close(CoN)
        Catch ex As Exception
            myCommand.Parameters.Clear()
            CN_Close(CoN)
            Return False
        End Try
        For f As Integer = db1.Rows.Count - 1 To 0 Step -1
            If Val(db1.Item(0, f).Value) = idgrupo Then db1.Rows.RemoveAt(f)
        Next
        Return EscribirGrupos()
    End Function

    ''' <summary>
    ''' Lists in db2 the customers of group idgrupo.
    ''' </summary>
    Friend Sub Miembros(ByVal idgrupo As Integer)
        db2.Rows.Clear()
        If idgrupo = 0 Then Exit Sub
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Exit Sub
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select cid, crif, cnombre FROM clientes where cigrupo = @grupo order by cnombre asc;"
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@grupo", idgrupo)
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            myCommand.Parameters.Clear()
            For i As Integer = 0 To myData.Rows.Count - 1
                db2.Rows.Add(myData.Rows(i)("cid").ToString, myData.Rows(i)("crif").ToString, myData.Rows(i)("cnombre").ToString)
            Next
            CN_Close(CoN)
        Catch ex As Exception
            myCommand.Parameters.Clear()
            CN_Close(CoN)
        End Try
    End Sub

    Private Sub db1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles db1.SelectionChanged
        If db1.CurrentRow Is Nothing Then Exit Sub
        txtid.Text = db1.Item(0, db1.CurrentRow.Index).Value
        txtnombre.Text = db1.Item(1, db1.CurrentRow.Index).Value
        Miembros(Val(txtid.Text))
    End Sub

    Private Sub btnnuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnuevo.Click
        txtid.Text = ""
        txtnombre.Text = ""
        db2.Rows.Clear()
        txtnombre.Focus()
    End Sub

    Private Sub btnguardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnguardar.Click
        If Trim(txtnombre.Text) = "" Then txtnombre.Focus() : Exit Sub
        Dim idg As Integer = GuardarGrupo(txtnombre.Text, Val(txtid.Text))
        If idg = 0 Then
            MsgBox("¡No se pudo guardar el grupo!", MsgBoxStyle.Exclamation, "Grupo de clientes")
            Exit Sub
        End If
        CargarGrupos()
        For f As Integer = 0 To db1.Rows.Count - 1
            If Val(db1.Item(0, f).Value) = idg Then db1.CurrentCell = db1.Item(1, f)
        Next
    End Sub

    Private Sub btneliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btneliminar.Click
        If Val(txtid.Text) = 0 Then Exit Sub
        If MsgBox("¿Desea eliminar el grupo " & txtnombre.Text & "?" & vbNewLine & "Sus clientes quedarán sin grupo.", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar grupo") = MsgBoxResult.No Then Exit Sub
        If EliminarGrupo(Val(txtid.Text)) Then
            txtid.Text = ""
            txtnombre.Text = ""
            CargarGrupos()
        End If
    End Sub

    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        If Val(txtid.Text) = 0 Then Exit Sub
        Clientes.txtidgrupo.Text = txtid.Text
        Clientes.txtgrupo.Text = txtnombre.Text
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnsalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub db1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles db1.DoubleClick
        If btnok.Enabled Then BeginInvoke(New MethodInvoker(AddressOf btnok.PerformClick))
    End Sub
End Class
