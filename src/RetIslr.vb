Public Class RetIslr

    ''' <summary>
    ''' Income-tax (ISLR) retentions that customers made on sales: the sales document is found by
    ''' type, number, date and fiscal serial (btnprop), and the amount retained is kept in its
    ''' fretis, where the sales report and the daily e-mail add it up; a credit note keeps it
    ''' negative. The list shows the retentions of the month of the document date.
    ''' </summary>
    Private Sub RetIslr_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' retener fills the document keys before showing the form; otherwise it starts empty.
        If txtnro.Text = "" Then
            datefecha1.Value = CDate(main.lblfecaja.Text)
            cmbtipo.SelectedIndex = 0
        End If
        ListarMes()
    End Sub

    ''' <summary>
    ''' The fpedid of the document found, 0 while there is none.
    ''' </summary>
    Private Pedido As Integer

    Private Function TipoDoc() As String
        Select Case Strings.Left(cmbtipo.Text, 2)
            Case "02" : Return "NDB"
            Case "03" : Return "NCD"
        End Select
        Return "FCT"
    End Function

    Private Function FechaSql(ByVal campo As String) As String
        If EF_fechas(main.lblfecaja.Text) Then Return "STR_TO_DATE(" & campo & ", '%m/%d/%Y')"
        Return "STR_TO_DATE(" & campo & ", '%d/%m/%Y')"
    End Function

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Pedido = 0
        txtnro.Text = ""
        txtserial.Text = ""
        txtretenido.Text = ""
        lblcliente.Text = "" : lblrif.Text = ""
        lbltotal.Text = "0" : lblbase.Text = "0"
        GroupBox2.Enabled = False
    End Sub

    Private Sub btnprop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprop.Click
        txtnro.Text = Trim(txtnro.Text)
        If txtnro.Text = "" Then
            MsgBox("¡Escriba el Número de Documento!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtnro.Focus()
            Exit Sub
        End If
        Dim t As DataTable = LeerSql("select fpedid, fclienten, fclienterif, ftotal, fbase1, fbase2, fbase3, fretis from ventas where ftipo = @p0 and fnumero = @p1 and " &
                                     FechaSql("fdate") & " = @p2 and (@p3 = '' or replace(ffctcontrol, ' ', '') = @p3);",
                                     TipoDoc(), txtnro.Text, datefecha1.Value.ToString("yyyy-MM-dd"), Trim(txtserial.Text).Replace(" ", ""))
        If t Is Nothing OrElse t.Rows.Count = 0 Then
            Pedido = 0
            GroupBox2.Enabled = False
            MsgBox("¡" & Mid(cmbtipo.Text, 4) & " (" & txtnro.Text & ") No Encontrada!", MsgBoxStyle.Exclamation, "Buscar documentos")
            Exit Sub
        End If
        Dim f As DataRow = t.Rows(0)
        Pedido = CInt(f("fpedid"))
        lblcliente.Text = f("fclienten").ToString
        lblrif.Text = f("fclienterif").ToString
        lbltotal.Text = My_Formati(Math.Abs(Num(f("ftotal"))), decTot, 1)
        lblbase.Text = My_Formati(Math.Abs(Num(f("fbase1")) + Num(f("fbase2")) + Num(f("fbase3"))), decTot, 1)
        txtretenido.Text = IIf(Num(f("fretis")) = 0, "", My_Formati(Math.Abs(Num(f("fretis"))), decTot, 0))
        GroupBox2.Enabled = True
        ListarMes()
        txtretenido.Focus()
    End Sub

    Private Sub btnaplicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaplicar.Click
        If Pedido = 0 Then Exit Sub
        If Not IsNumeric(txtretenido.Text) OrElse CDbl(txtretenido.Text) <= 0 Then
            MsgBox("¡Escriba el monto retenido!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtretenido.Focus()
            Exit Sub
        End If
        If CDbl(txtretenido.Text) > CDbl(lbltotal.Text) Then
            MsgBox("¡No puede Retener un monto mayor al total del documento!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txtretenido.Focus()
            Exit Sub
        End If
        Dim monto As Double = CDbl(txtretenido.Text)
        If TipoDoc() = "NCD" Then monto = -monto
        If Guardar(monto) Then MsgBox("¡Retención Aplicada Satisfactoriamente!", MsgBoxStyle.Information, "Retención Aplicada")
    End Sub

    Private Sub btneliminar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btneliminar.Click
        If Pedido = 0 Then Exit Sub
        HRespA = False
        Seguro(93, "Retención de ISLR de " & TipoDoc() & " " & txtnro.Text)
        If HRespA = False Then Exit Sub
        If Guardar(0) Then
            txtretenido.Text = ""
            MsgBox("¡Retención Eliminada Satisfactoriamente!", MsgBoxStyle.Information, "Retención Eliminada")
        End If
    End Sub

    Private Function Guardar(ByVal monto As Double) As Boolean
        If EjecutarSql("update ventas set fretis = @p0 where ftipo = @p1 and fpedid = @p2 and fnumero = @p3;", monto, TipoDoc(), Pedido, txtnro.Text) < 0 Then
            MsgBox("¡Imposible Aplicar Retención!", MsgBoxStyle.Exclamation, "Retención No Aplicada")
            Return False
        End If
        ListarMes()
        Return True
    End Function

    ''' <summary>
    ''' The sales documents of the month of datefecha1 that carry an ISLR retention.
    ''' </summary>
    Private Sub ListarMes()
        Dim d1 As New Date(datefecha1.Value.Year, datefecha1.Value.Month, 1)
        db1.Columns.Clear()
        For Each c As String In {"Fecha", "Tipo", "Número", "Cliente", IDpais.ToString, "Total", "ISLR Retenido"}
            db1.Columns.Add(c, c)
        Next
        db1.Columns(3).Width = 220
        db1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dim total As Double = 0
        Dim t As DataTable = LeerSql("select fdate, ftipo, fnumero, fclienten, fclienterif, ftotal, fretis from ventas where ftipo in ('FCT','NDB','NCD') and fretis <> 0 and " &
                                     FechaSql("fdate") & " between @p0 and @p1 order by " & FechaSql("fdate") & ", fpedid;",
                                     d1.ToString("yyyy-MM-dd"), d1.AddMonths(1).AddDays(-1).ToString("yyyy-MM-dd"))
        If t IsNot Nothing Then
            For Each f As DataRow In t.Rows
                total += Num(f("fretis"))
                db1.Rows.Add(f("fdate").ToString, f("ftipo").ToString, f("fnumero").ToString, f("fclienten").ToString, f("fclienterif").ToString,
                             My_Formati(Num(f("ftotal")), decTot, 1), My_Formati(Num(f("fretis")), decTot, 1))
            Next
        End If
        lbltotalret.Text = "ISLR Retenido en " & Dev_Mes(d1.Month) & ": " & Mone.ToString & " " & My_Formati(total, decTot, 1)
    End Sub

    Private Sub txtretenido_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtretenido.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", ChrW(Keys.Back), ",", "."
            Case ChrW(Keys.Enter) : btnaplicar.Focus()
            Case Else : e.KeyChar = ""
        End Select
    End Sub

    Private Sub txtnro_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnro.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then btnprop.PerformClick()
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
