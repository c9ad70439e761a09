Public Class mesoneros

    ''' <summary>
    ''' Waiters (table mesoneros) and their commissions. Invoicing adds each sale to vdoce and the
    ''' service charge to vonce (ComisionVende); the day close moves them to vcatorce and vtrece and
    ''' stores the commission vdoce * vporcent / 100 in vcom2. The PIN (vcode) is what a waiter types
    ''' at a table; mb1-mb2 and mb3-mb4 bound the tables and bars he may take, and vcom1 = 1 lets him
    ''' take any.
    ''' </summary>
    Private Sub mesoneros_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = MesoneroName.ToString & " y Comisiones"
        CargarMesoneros()
        Limpiar()
    End Sub

    Friend Sub CargarMesoneros()
        db1.Rows.Clear()
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Exit Sub
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select vid, vnombre, vrif, varea, vregistro, vfecha1, vfecha2, vcom1, vcom2, vporcent, mb1, mb2, mb3, mb4, vtrece, vcatorce, vonce, vdoce, vcode FROM mesoneros order by vnombre asc;"
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            Dim totcom As Double = 0
            For i As Integer = 0 To myData.Rows.Count - 1
                Dim r As DataRow = myData.Rows(i)
                Dim ventasper As Double = Num(r("vdoce"))
                Dim comision As Double = Math.Round(ventasper * Num(r("vporcent")) / 100, decTot)
                totcom += comision
                db1.Rows.Add(r("vid").ToString, r("vnombre").ToString, r("vrif").ToString, r("varea").ToString, Num(r("vporcent")), _
                             My_Formati(ventasper, decTot, 1), My_Formati(Num(r("vonce")), decTot, 1), My_Formati(comision, decTot, 1), _
                             My_Formati(Num(r("vcom2")), decTot, 1), r("vfecha2").ToString, r("vfecha1").ToString, _
                             Val(r("vcom1").ToString), Val(r("mb1").ToString), Val(r("mb2").ToString), Val(r("mb3").ToString), Val(r("mb4").ToString), _
                             r("vcode").ToString, r("vregistro").ToString)
            Next
            lbltotal.Text = "Comisiones del período " & Mone.ToString & " " & My_Formati(totcom, decTot, 1)
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub

    Private Function EscribirSql(ByVal sql As String, ByVal ParamArray valores() As Object) As Boolean
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Return False
        myCommand.Connection = CoN
        myCommand.CommandText = sql
        myCommand.Parameters.Clear()
        For i As Integer = 0 To valores.Length - 1
            myCommand.Parameters.AddWithValue("@p" & i, valores(i))
        Next
        Try
            myCommand.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Mesoneros")
            Return False
        Finally
            myCommand.Parameters.Clear()
            CN_Close(CoN)
        End Try
    End Function

    ''' <summary>
    ''' Stores the waiter in the edit boxes: a new row when txtid is empty, else an update of that
    ''' id. A PIN already used by another waiter is refused.
    ''' </summary>
    Friend Function GuardarMesonero() As Boolean
        If Trim(txtnombre.Text) = "" Then
            MsgBox("¡Debe escribir el nombre!", MsgBoxStyle.Exclamation, Me.Text)
            Return False
        End If
        If Not IsNumeric(txtporcent.Text) Then txtporcent.Text = 0
        If Trim(txtcode.Text) <> "" Then
            For f As Integer = 0 To db1.Rows.Count - 1
                If db1.Item(16, f).Value = Trim(txtcode.Text) And db1.Item(0, f).Value <> txtid.Text Then
                    MsgBox("¡La clave ya pertenece a " & db1.Item(1, f).Value & "!", MsgBoxStyle.Exclamation, Me.Text)
                    Return False
                End If
            Next
        End If
        Dim nombre As String = Trim(txtnombre.Text).ToUpper, rif As String = Trim(txtrif.Text).ToUpper
        Dim ok As Boolean
        If Val(txtid.Text) = 0 Then
            ok = EscribirSql("INSERT INTO mesoneros (vnombre, vrif, varea, vporcent, vcom1, mb1, mb2, mb3, mb4, vcode, vregistro, vfecha1, vfecha2) " & _
                             "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, '', '');", nombre, rif, Trim(txtarea.Text), CDbl(txtporcent.Text), _
                             CInt(chkcualquiera.CheckState), CInt(nu1.Value), CInt(nu2.Value), CInt(nu3.Value), CInt(nu4.Value), Trim(txtcode.Text), main.lblfecaja.Text)
        Else
            ok = EscribirSql("UPDATE mesoneros SET vnombre = @p0, vrif = @p1, varea = @p2, vporcent = @p3, vcom1 = @p4, mb1 = @p5, mb2 = @p6, mb3 = @p7, mb4 = @p8, vcode = @p9 WHERE vid = @p10;", _
                             nombre, rif, Trim(txtarea.Text), CDbl(txtporcent.Text), CInt(chkcualquiera.CheckState), CInt(nu1.Value), CInt(nu2.Value), _
                             CInt(nu3.Value), CInt(nu4.Value), Trim(txtcode.Text), CInt(Val(txtid.Text)))
        End If
        If ok Then
            CargarMesoneros()
            Limpiar()
        End If
        Return ok
    End Function

    Friend Function EliminarMesonero(ByVal idv As Integer) As Boolean
        If EscribirSql("DELETE FROM mesoneros WHERE vid = @p0;", idv) Then
            CargarMesoneros()
            Limpiar()
            Return True
        End If
        Return False
    End Function

    Private Sub Limpiar()
        txtid.Text = ""
        txtnombre.Text = ""
        txtrif.Text = ""
        txtarea.Text = ""
        txtporcent.Text = 0
        txtcode.Text = ""
        chkcualquiera.CheckState = CheckState.Unchecked
        nu1.Value = 0 : nu2.Value = 0 : nu3.Value = 0 : nu4.Value = 0
    End Sub

    Private Sub db1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles db1.CellClick
        If e.RowIndex < 0 Then Exit Sub
        Dim f As Integer = e.RowIndex
        txtid.Text = db1.Item(0, f).Value
        txtnombre.Text = db1.Item(1, f).Value
        txtrif.Text = db1.Item(2, f).Value
        txtarea.Text = db1.Item(3, f).Value
        txtporcent.Text = db1.Item(4, f).Value
        chkcualquiera.CheckState = IIf(Val(db1.Item(11, f).Value) = 1, CheckState.Checked, CheckState.Unchecked)
        nu1.Value = db1.Item(12, f).Value : nu2.Value = db1.Item(13, f).Value
        nu3.Value = db1.Item(14, f).Value : nu4.Value = db1.Item(15, f).Value
        txtcode.Text = db1.Item(16, f).Value
    End Sub

    Private Sub btnnuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnuevo.Click
        Limpiar()
        txtnombre.Focus()
    End Sub

    Private Sub btnguardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnguardar.Click
        GuardarMesonero()
    End Sub

    Private Sub btneliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btneliminar.Click
        If Val(txtid.Text) = 0 Then Exit Sub
        If MsgBox("¿Desea eliminar a " & txtnombre.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.No Then Exit Sub
        EliminarMesonero(Val(txtid.Text))
    End Sub

    Private Sub btnsalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub txtporcent_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtporcent.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", ChrW(Keys.Back), ",", "."
            Case Else : e.KeyChar = Nothing
        End Select
    End Sub

    Private Sub txtcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcode.KeyPress
        ' The PIN is typed on the table keypad, so it holds digits only.
        Select Case e.KeyChar
            Case "0" To "9", ChrW(Keys.Back)
            Case Else : e.KeyChar = Nothing
        End Select
    End Sub
    ''' <summary>
    ''' A number read from the database or typed in the local format; empty or NULL gives 0.
    ''' </summary>
    Private Function Num(ByVal valor As Object) As Double
        If IsDBNull(valor) OrElse Not IsNumeric(valor) Then Return 0
        Return CDbl(valor)
    End Function
End Class
