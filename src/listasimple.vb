''' <summary>
''' Fills one grid with a pick list from one of four sources: the mesoneros table, the usuarios
''' table, the "*.ini" files in a Data folder, or the lines of a mail list file. Each loader sets
''' the window caption from its argument. Clicks and key presses record the chosen row in slrow1,
''' and proceder compares the caption with fixed strings to decide which other form's fields receive
''' the value. A selection is delivered only when the caption passed to the loader is one of those
''' exact strings.
''' </summary>
Public Class listasimple
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Clears the grid and builds the id and name columns before connecting, so a failed connection
    ''' leaves an empty grid and returns False. The connection is closed on both the success path
    ''' and the error path.
    ''' </summary>
    Friend Function Lista_Vendedores(ByVal decir As String) As Boolean
        Text = decir
        db1.Columns.Clear()
        db1.Rows.Clear()
        db1.Columns.Add(0, "ID")
        db1.Columns.Add(1, "Nombre de " & MesoneroName.ToString)
        db1.Columns(0).Width = 100
        ' The name column takes the grid width minus 150 pixels, so a 600-pixel grid gives it 450.
        db1.Columns(1).Width = (db1.Width - 150)

        db1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft
        db1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft

        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then
            Return False
        End If
        Try

            myData = New DataTable
            myCommand.Connection = CoN
            myCommand.CommandText = "select vid,vnombre from mesoneros order by vnombre asc;"
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)

            db1.Rows.Clear()
            ' A query with zero rows still returns True and leaves the grid empty.
            For i = 0 To myData.Rows.Count - 1
                db1.Rows.Add(myData.Rows(i)("vid").ToString, myData.Rows(i)("vnombre").ToString)
            Next

            CN_Close(CoN)
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Follows the same load, fill and close pattern as Lista_Vendedores, but with a single
    ''' user-name column.
    ''' </summary>
    Friend Function ListaUsers(ByVal decir As String) As Boolean
        Me.Text = decir
        db1.Columns.Clear()
        db1.Rows.Clear()
        db1.Columns.Add(0, "Nombre de Usuarios")
        db1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft
        db1.Columns(0).Width = (db1.Width - 50)
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then
            Return False
        End If
        Try
            myData = New DataTable
            myCommand.Connection = CoN
            myCommand.CommandText = "select user from usuarios order by user asc;"
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)

            db1.Rows.Clear()
            For i = 0 To myData.Rows.Count - 1
                db1.Rows.Add(myData.Rows(i)("user").ToString)
            Next

            CN_Close(CoN)
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    Friend Function ListaEquipos(ByVal decir As String) As Boolean

        Text = decir
        db1.Columns.Clear()
        db1.Rows.Clear()
        db1.Columns.Add(0, "Nombre de Equipos")
        db1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft
        db1.Columns(0).Width = (db1.Width - 50)

        Dim myDir As String = RGlobaL & Empfolder & "Data\"
        Try
            db1.Rows.Clear()
            ' Only the top level of the Data folder is searched; subfolders are ignored.
            For Each f As String In My.Computer.FileSystem.GetFiles(myDir, FileIO.SearchOption.SearchTopLevelOnly, "*.ini")
                Dim MyFile As New IO.FileInfo(f)
                Dim srize As String = MyFile.Name
                ' Upper-cases the file name and then removes "_CON.INI", so "caja1_con.ini" shows
                ' as "CAJA1". Other ini names keep their ".INI" extension.
                db1.Rows.Add(Replace(srize.ToUpper, "_CON.INI", ""))
            Next

            ' An empty folder counts as failure, unlike the database loaders, which return True on
            ' zero rows.
            If db1.RowCount > 0 Then Return True Else Return False
        Catch ex As Exception
            Return False
        End Try
    End Function
    Friend Function Abrir_Correos(ByVal decir As String) As Boolean
        Me.Text = decir
        Me.Width = 321
        db1.Columns.Clear()
        db1.Rows.Clear()
        db1.Columns.Add(0, "Direcciones de Correo")
        db1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft
        db1.Columns(0).Width = (db1.Width - 50)

        Dim NumeroCta As String = RGlobaL & Empfolder & "Clientes\" & "Lsend_Mail.dat"
        Try
            ' Reads through file number 1, which the Finally block closes whatever the outcome.
            FileOpen(1, NumeroCta, OpenMode.Input)
            While EOF(1) <> True
                With db1.Rows
                    ' Mid from position 2 drops the first character of each line, so "Xabc" is
                    ' listed as "abc".
                    .Add(Mid(LineInput(1), 2))
                End With
            End While
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try

    End Function

    Private Sub db1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles db1.Click
        If db1.Rows.Count < 1 Then Exit Sub
        ' proceder reads slrow1 rather than CurrentRow, so the row it acts on is the one last
        ' recorded here or in KeyDown.
        slrow1 = db1.CurrentRow.Index
    End Sub
    Private Sub db1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles db1.DoubleClick
        If db1.Rows.Count < 1 Then Exit Sub
        ' BeginInvoke runs proceder after the double-click handler returns, so the form is not
        ' closed and disposed while the grid is still inside its own event.
        BeginInvoke(New MethodInvoker(AddressOf proceder))

    End Sub
    Private Sub db1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles db1.KeyDown
        If db1.Rows.Count < 1 Then Exit Sub
        slrow1 = db1.CurrentRow.Index
    End Sub
    Private Sub db1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles db1.KeyPress
        If db1.Rows.Count < 1 Then Exit Sub
        ' Enter calls proceder directly, using the row stored in slrow1.
        If e.KeyChar = ChrW(Keys.Enter) Then proceder()
    End Sub
    Dim slrow1 As Integer

    Private Sub proceder()
        If db1.Rows.Count < 1 Then Exit Sub
        ' Tag is cleared on every pick; only the mesonero branch sets it again with the id.
        rventas.txtcriterio.Tag = ""
        If Text = "Selección de Usuarios" Then
            rventas.txtcriterio.Text = db1.Item(0, slrow1).Value
            Me.Close()
            Me.Dispose()
        ElseIf Text = "Selección de Equipos" Then
            rventas.txtcriterio.Text = db1.Item(0, slrow1).Value
            Me.Close()
            Me.Dispose()
        ElseIf Text = "Selección de " & MesoneroName.ToString Then
            rventas.txtcriterio.Tag = db1.Item(0, slrow1).Value
            rventas.txtcriterio.Text = db1.Item(1, slrow1).Value
            Me.Close()
            Me.Dispose()
        ElseIf Text = "Selección de Vendedores para Clientes" Then
            Clientes.txtidvende.Text = db1.Item(0, slrow1).Value
            Clientes.txtvenden.Text = db1.Item(1, slrow1).Value
            Me.Close()
            Me.Dispose()
        ElseIf Text = "Lista de Correos" Then
            If enviarcorreo.txtrecip.Text = "" Then
                enviarcorreo.txtrecip.Text = db1.Item(0, slrow1).Value
            Else
                ' A separator is added only when needed: "a@x" followed by "b@y" becomes
                ' "a@x;b@y", while "a@x," becomes "a@x,b@y".
                If Strings.Right(Trim(enviarcorreo.txtrecip.Text), 1) = "," Or Strings.Right(Trim(enviarcorreo.txtrecip.Text), 1) = ";" Then
                    enviarcorreo.txtrecip.Text += db1.Item(0, slrow1).Value
                Else
                    enviarcorreo.txtrecip.Text += ";" & db1.Item(0, slrow1).Value
                End If
            End If

        End If
    End Sub

End Class
