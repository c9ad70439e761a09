Public Class produceformula

    ''' <summary>
    ''' Production formulas. formula_list keeps the name and the final product's code as
    ''' "name|code" in flnombre, the estimated time (fltime, 1 the same day to 6 sixty days, as
    ''' Produce.DevFechaEstime reads it) and the quantity of final product that one production
    ''' gives (flfinalqty); formula_prd keeps what one production takes: code, name, quantity, unit
    ''' (Produce.GetUniCodeStr code), product or service (fptipoprod 0 or 1) and kind (fpcheck, the
    ''' product's pden, 4 for a service). With lblaccion "ProcesosIN" a production chooses its
    ''' formula here: its id, name and final product go to Produce.
    ''' </summary>
    Private Sub produceformula_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ListarFormulas()
        Nueva()
    End Sub

    Private Sub lblaccion_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblaccion.TextChanged
        btnselect.Visible = (lblaccion.Text = "ProcesosIN")
        ' A production may ask for its formula while the list is open on its own.
        If Visible And btnselect.Visible Then Hide()
    End Sub

    ''' <summary>
    ''' flid of the formula shown, 0 for a new one.
    ''' </summary>
    Private IdFormula As Integer

    Private Sub ListarFormulas()
        dbformulas.Columns.Clear()
        For Each c As String In {"ID", "Fórmula", "Producto Final", "Cantidad"}
            dbformulas.Columns.Add(c, c)
        Next
        dbformulas.Columns(0).Width = 40
        dbformulas.Columns(1).Width = 150
        Dim t As DataTable = LeerSql("select flid, flnombre, flfinalqty from formula_list order by flnombre;")
        If t Is Nothing Then Exit Sub
        For Each f As DataRow In t.Rows
            Dim partes() As String = Split(f("flnombre").ToString & "|", "|")
            dbformulas.Rows.Add(f("flid").ToString, partes(0), partes(1), Num(f("flfinalqty")))
        Next
    End Sub

    Private Sub PrepararComponentes()
        dbcomponentes.Columns.Clear()
        For Each c As String In {"Código", "Producto", "Cantidad", "Medida", "Tipo", "Unidad", "TipoProd", "Check"}
            dbcomponentes.Columns.Add(c, c)
        Next
        dbcomponentes.Columns(1).Width = 180
        dbcomponentes.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        For i As Integer = 5 To 7
            dbcomponentes.Columns(i).Visible = False
        Next
    End Sub

    Private Sub Nueva()
        IdFormula = 0
        For Each t As TextBox In {txtnombre, txtcodfinal, txtqtyfinal, txtcodigo, txtcant}
            t.Text = ""
        Next
        lbldescfinal.Text = ""
        lblmedida.Text = ""
        cmbtiempo.SelectedIndex = 0
        PrepararComponentes()
    End Sub

    Private Sub Cargar(ByVal id As Integer)
        Dim t As DataTable = LeerSql("select flnombre, fltime, flfinalqty from formula_list where flid = @p0;", id)
        If t Is Nothing OrElse t.Rows.Count = 0 Then Exit Sub
        Nueva()
        IdFormula = id
        Dim partes() As String = Split(t.Rows(0)("flnombre").ToString & "|", "|")
        txtnombre.Text = partes(0)
        txtcodfinal.Text = partes(1)
        BuscarFinal()
        txtqtyfinal.Text = Num(t.Rows(0)("flfinalqty"))
        cmbtiempo.SelectedIndex = Math.Max(0, Math.Min(5, CInt(Num(t.Rows(0)("fltime"))) - 1))
        t = LeerSql("select fpcode, fpproducto, fpqty, fpunidad, fptipoprod, fpcheck from formula_prd where fpidlist = @p0 order by fpproducto;", id)
        If t Is Nothing Then Exit Sub
        For Each f As DataRow In t.Rows
            Dim unidad As Integer = CInt(Num(f("fpunidad")))
            dbcomponentes.Rows.Add(f("fpcode").ToString, f("fpproducto").ToString, Num(f("fpqty")), Produce.GetUniCodeStr(unidad),
                                   DevTipoProdSTR(CInt(Num(f("fpcheck")))), unidad, CInt(Num(f("fptipoprod"))), CInt(Num(f("fpcheck"))))
        Next
    End Sub

    ''' <summary>
    ''' Shows the final product of txtcodfinal; False when it is not in productos.
    ''' </summary>
    Private Function BuscarFinal() As Boolean
        lbldescfinal.Text = ""
        lblmedida.Text = ""
        Dim t As DataTable = LeerSql("select pdescribe, pmedida from productos where pcode = @p0;", Trim(txtcodfinal.Text))
        If t Is Nothing OrElse t.Rows.Count = 0 Then Return False
        lbldescfinal.Text = t.Rows(0)("pdescribe").ToString
        lblmedida.Text = t.Rows(0)("pmedida").ToString
        Return True
    End Function

    Private Sub txtcodfinal_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcodfinal.Leave
        BuscarFinal()
    End Sub

    Private Sub btnagregar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnagregar.Click
        Dim codigo As String = Trim(txtcodigo.Text)
        If codigo = "" Then Exit Sub
        If Not IsNumeric(txtcant.Text) OrElse CDbl(txtcant.Text) <= 0 Then
            MsgBox("¡Cantidad incorrecta!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtcant.Focus()
            Exit Sub
        End If
        For Each r As DataGridViewRow In dbcomponentes.Rows
            If CStr(r.Cells(0).Value) = codigo Then
                MsgBox("¡Ya existe este componente en la fórmula!", MsgBoxStyle.Exclamation, "Componente existente")
                Exit Sub
            End If
        Next
        Dim t As DataTable = LeerSql("select pdescribe, pmedida, pden from productos where pcode = @p0;", codigo)
        If t IsNot Nothing AndAlso t.Rows.Count > 0 Then
            Dim unidad As Integer = 0
            For u As Integer = 1 To 6
                If Produce.GetUniCodeStr(u) = t.Rows(0)("pmedida").ToString.ToUpper Then unidad = u
            Next
            Dim clase As Integer = CInt(Num(t.Rows(0)("pden")))
            dbcomponentes.Rows.Add(codigo, t.Rows(0)("pdescribe").ToString, CDbl(txtcant.Text), Produce.GetUniCodeStr(unidad), DevTipoProdSTR(clase), unidad, 0, clase)
        Else
            t = LeerSql("select sdescribe from servicios where scode = @p0;", codigo)
            If t Is Nothing OrElse t.Rows.Count = 0 Then
                MsgBox("¡No existe el producto o servicio " & codigo & "!", MsgBoxStyle.Exclamation, "No encontrado")
                txtcodigo.Focus()
                Exit Sub
            End If
            dbcomponentes.Rows.Add(codigo, t.Rows(0)("sdescribe").ToString, CDbl(txtcant.Text), Produce.GetUniCodeStr(0), DevTipoProdSTR(4), 0, 1, 4)
        End If
        txtcodigo.Text = ""
        txtcant.Text = ""
        txtcodigo.Focus()
    End Sub

    Private Sub btnquitar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnquitar.Click
        If dbcomponentes.CurrentRow IsNot Nothing Then dbcomponentes.Rows.Remove(dbcomponentes.CurrentRow)
    End Sub

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        If Trim(txtnombre.Text) = "" Then
            MsgBox("¡Escriba el nombre de la fórmula!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtnombre.Focus()
            Exit Sub
        End If
        If Not BuscarFinal() Then
            MsgBox("¡No existe el producto final a producir!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtcodfinal.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtqtyfinal.Text) OrElse CDbl(txtqtyfinal.Text) <= 0 Then
            MsgBox("¡Cantidad final incorrecta!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtqtyfinal.Focus()
            Exit Sub
        End If
        If dbcomponentes.RowCount = 0 Then
            MsgBox("¡La fórmula no tiene componentes!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtcodigo.Focus()
            Exit Sub
        End If
        Dim nombre As String = Trim(txtnombre.Text).Replace("|", " ") & "|" & Trim(txtcodfinal.Text)
        If IdFormula = 0 Then
            If EjecutarSql("insert into formula_list (flnombre, fltime, flfinalqty) values (@p0, @p1, @p2);", nombre, cmbtiempo.SelectedIndex + 1, CDbl(txtqtyfinal.Text)) < 0 Then Exit Sub
            IdFormula = CInt(Num(LeerSql("select max(flid) as id from formula_list;").Rows(0)("id")))
        Else
            If EjecutarSql("update formula_list set flnombre = @p0, fltime = @p1, flfinalqty = @p2 where flid = @p3;", nombre, cmbtiempo.SelectedIndex + 1, CDbl(txtqtyfinal.Text), IdFormula) < 0 Then Exit Sub
        End If
        EjecutarSql("delete from formula_prd where fpidlist = @p0;", IdFormula)
        For Each r As DataGridViewRow In dbcomponentes.Rows
            EjecutarSql("insert into formula_prd (fpcode, fpcheck, fpidlist, fpproducto, fpqty, fptipoprod, fpunidad) values (@p0, @p1, @p2, @p3, @p4, @p5, @p6);",
                        r.Cells(0).Value, r.Cells(7).Value, IdFormula, r.Cells(1).Value, r.Cells(2).Value, r.Cells(6).Value, r.Cells(5).Value)
        Next
        ListarFormulas()
        MsgBox("¡Fórmula guardada satisfactoriamente!", MsgBoxStyle.Information, Me.Text)
    End Sub

    Private Sub btnkill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnkill.Click
        If IdFormula = 0 Then Exit Sub
        If MsgBox("¿Desea Eliminar la fórmula " & txtnombre.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Fórmula") = MsgBoxResult.No Then Exit Sub
        If EjecutarSql("delete from formula_list where flid = @p0;", IdFormula) < 0 Then Exit Sub
        EjecutarSql("delete from formula_prd where fpidlist = @p0;", IdFormula)
        ListarFormulas()
        Nueva()
    End Sub

    Private Sub btnnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnew.Click
        Nueva()
        txtnombre.Focus()
    End Sub

    Private Sub dbformulas_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dbformulas.CellClick
        If e.RowIndex >= 0 Then Cargar(CInt(dbformulas(0, e.RowIndex).Value))
    End Sub

    Private Sub dbformulas_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dbformulas.CellDoubleClick
        If e.RowIndex >= 0 And btnselect.Visible Then btnselect.PerformClick()
    End Sub

    ''' <summary>
    ''' Hands the formula chosen in the list to the production being written.
    ''' </summary>
    Private Sub btnselect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnselect.Click
        If dbformulas.CurrentRow IsNot Nothing Then Cargar(CInt(dbformulas.CurrentRow.Cells(0).Value))
        If IdFormula = 0 Then Exit Sub
        Produce.lblidreceta.Text = IdFormula
        Produce.GetNameReceta(IdFormula)
        Produce.lblcodprodfinal.Text = Trim(txtcodfinal.Text)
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
