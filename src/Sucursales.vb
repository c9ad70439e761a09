''' <summary>
''' Branch servers of table sucursal (Avanzados › Sucursales). Listar (Seguridad(49)) adds,
''' changes, tests and deletes branches (Seguro(50)); Conectar (Seguridad(54)) checks the branch
''' that is double-clicked and makes it the working branch (Suc_localHost, Suc_Global);
''' Traslados opens it as "Seleccionar Sucursal" to take the destination of a transfer.
''' </summary>
Public Class Sucursales

    Private Sub Sucursales_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label3.BackColor = MyColorDordaBex
        Label3.Text = Me.Text
        LimpiarSucursal()
        ListarSucursales()
    End Sub

    Private Sub Sucursales_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    Friend Sub ListarSucursales()
        db1.Rows.Clear()
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Exit Sub
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.Parameters.Clear()
        myCommand.CommandText = "select idsuc, suc_name, suc_equipo, suc_folder from sucursal order by idsuc asc;"
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            For i As Integer = 0 To myData.Rows.Count - 1
                db1.Rows.Add(myData.Rows(i).Item("idsuc").ToString, myData.Rows(i).Item("suc_name").ToString,
                             myData.Rows(i).Item("suc_equipo").ToString, myData.Rows(i).Item("suc_folder").ToString)
            Next
            lblcuenta.Text = "Sucursales Listadas (" & db1.RowCount & ")"
            CN_Close(CoN)
        Catch ex As Exception
            lblcuenta.Text = "Error en Listados"
            CN_Close(CoN)
        End Try
    End Sub

    Private Function EjecutarSucursal(ByVal sql As String, ByVal ParamArray valores() As Object) As Boolean
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Return False
        Try
            myCommand.Connection = CoN
            myCommand.CommandText = sql
            myCommand.Parameters.Clear()
            For n As Integer = 0 To valores.Length - 1
                myCommand.Parameters.AddWithValue("@p" & n, valores(n))
            Next
            myCommand.ExecuteNonQuery()
            myCommand.Parameters.Clear()
            CN_Close(CoN)
            Return True
        Catch ex As Exception
            myCommand.Parameters.Clear()
            CN_Close(CoN)
            Errores_locales(Err.Number, ex.Message, "Guardando Sucursal")
            Return False
        End Try
    End Function

    Private Sub LimpiarSucursal()
        lblid.Text = "0"
        txtnombre.Text = ""
        txtequipo.Text = ""
        txtfolder.Text = ""
    End Sub

    Private Sub db1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles db1.CellClick
        If db1.RowCount = 0 Or e.RowIndex < 0 Then Exit Sub
        lblid.Text = db1.Item(0, e.RowIndex).Value
        txtnombre.Text = db1.Item(1, e.RowIndex).Value
        txtequipo.Text = db1.Item(2, e.RowIndex).Value
        txtfolder.Text = db1.Item(3, e.RowIndex).Value
    End Sub

    Private Sub db1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles db1.CellDoubleClick
        If db1.RowCount = 0 Or e.RowIndex < 0 Then Exit Sub
        If Me.Text = "Seleccionar Sucursal" Then
            SeleccionarSucursal(e.RowIndex)
            Me.Close()
        ElseIf Me.Text = "Conectar a Sucursal" Then
            Dim empresa As String = ConectarSucursal(e.RowIndex)
            If empresa Is Nothing Then
                MsgBox("¡No hay comunicación con la Sucursal!" & vbNewLine & db1.Item(2, e.RowIndex).Value & " - " & db1.Item(3, e.RowIndex).Value, vbExclamation, "Sucursal  - Sin Conexión")
            Else
                MsgBox("¡Conectado con la Sucursal " & db1.Item(1, e.RowIndex).Value & "!" & vbNewLine & empresa, MsgBoxStyle.Information, "Conectar a Sucursal")
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hands the branch of row fila to Traslados as the destination of the transfer.
    ''' </summary>
    Friend Sub SeleccionarSucursal(ByVal fila As Integer)
        Traslados.n1.Text = db1.Item(0, fila).Value
        Traslados.nx1.Text = db1.Item(1, fila).Value
        Traslados.nx2.Text = db1.Item(2, fila).Value
        Traslados.nx3.Text = db1.Item(3, fila).Value
    End Sub

    ''' <summary>
    ''' Checks the branch of row fila and, when its database answers, makes it the working branch.
    ''' Returns the company name that the branch holds, or Nothing when it cannot be reached.
    ''' </summary>
    Friend Function ConectarSucursal(ByVal fila As Integer) As String
        Dim empresa As String = Module1.VerificarSucursal(db1.Item(2, fila).Value, User_root, Password_root, db1.Item(3, fila).Value)
        If empresa Is Nothing Then Return Nothing
        Suc_localHost.Length = 0 : Suc_localHost.Append(CStr(db1.Item(2, fila).Value).ToUpper)
        Suc_Global.Length = 0 : Suc_Global.Append(Trim(CStr(db1.Item(3, fila).Value).ToLower))
        Return empresa
    End Function

    ''' <summary>
    ''' Inserts the branch in the fields (lblid 0) or updates the one with that id.
    ''' </summary>
    Friend Function GuardarSucursal() As Boolean
        If Val(lblid.Text) = 0 Then
            Return EjecutarSucursal("INSERT INTO sucursal(suc_name, suc_equipo, suc_folder) VALUES(@p0, @p1, @p2);",
                                    Trim(txtnombre.Text), Trim(txtequipo.Text), Trim(txtfolder.Text))
        End If
        Return EjecutarSucursal("UPDATE sucursal SET suc_name = @p0, suc_equipo = @p1, suc_folder = @p2 where idsuc = @p3;",
                                Trim(txtnombre.Text), Trim(txtequipo.Text), Trim(txtfolder.Text), CInt(Val(lblid.Text)))
    End Function

    Private Sub btnnuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnuevo.Click
        LimpiarSucursal()
        txtnombre.Focus()
    End Sub

    Private Sub btnguardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnguardar.Click
        If Trim(txtnombre.Text) = "" Then txtnombre.Focus() : Exit Sub
        If Trim(txtequipo.Text) = "" Then txtequipo.Focus() : Exit Sub
        If Trim(txtfolder.Text) = "" Then txtfolder.Focus() : Exit Sub
        If GuardarSucursal() Then
            MsgBox("¡Sucursal almacenada satisfactoriamente!", MsgBoxStyle.Information, "Sucursales")
            LimpiarSucursal()
            ListarSucursales()
        End If
    End Sub

    Private Sub btneliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btneliminar.Click
        If Val(lblid.Text) = 0 Then Exit Sub
        Dim resp As Short = MsgBox("¿Desea eliminar la Sucursal " & txtnombre.Text & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Eliminar Sucursal")
        If resp = vbNo Then Exit Sub
        HRespA = False
        Seguro(50, "Sucursal (" & lblid.Text & ") " & txtnombre.Text)
        If HRespA = False Then Exit Sub
        If EjecutarSucursal("DELETE FROM sucursal where idsuc = @p0;", CInt(Val(lblid.Text))) Then
            MsgBox("¡Sucursal eliminada satisfactoriamente!", MsgBoxStyle.Information, "Sucursales")
            LimpiarSucursal()
            ListarSucursales()
        End If
    End Sub

    Private Sub btnprobar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprobar.Click
        If Trim(txtequipo.Text) = "" Then Exit Sub
        Dim empresa As String = Module1.VerificarSucursal(Trim(txtequipo.Text), User_root, Password_root, Trim(txtfolder.Text))
        If empresa Is Nothing Then
            MsgBox("¡No hay comunicación con la Sucursal!", vbExclamation, "Sucursal  - Sin Conexión")
        Else
            MsgBox("¡Comunicación satisfactoria con la Sucursal!" & vbNewLine & empresa, MsgBoxStyle.Information, "Probar Conexión")
        End If
    End Sub

    Private Sub btnsalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class
