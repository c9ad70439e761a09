Public Class Cuenta

    ''' <summary>
    ''' Accounts lists opened from main's Cuentas menu; the caption picks the list: what customers
    ''' owe (lugarprod documents with a balance), what is owed to customers (their credit balance)
    ''' or what is owed to suppliers (purchases and expenses not fully paid).
    ''' </summary>
    Private Sub Cuenta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CargarCuentas()
    End Sub

    Friend Function CargarCuentas() As Boolean
        db1.Columns.Clear()
        db1.Rows.Clear()
        lbltotal.Text = ""
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Return False
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.Parameters.Clear()
        Dim total As Double = 0
        Try
            If Me.Text = "Cuentas por cobrar a clientes" Then
                For Each h As String In {"ID", "Cliente", "Documento", "Tipo", "Fecha", "Vence", "Total", "Pagado", "Saldo", "Estado"}
                    db1.Columns.Add(h, h)
                Next
                myCommand.CommandText = "select ljid, ljncliente, ljdoc, ljclave, ljfecha, ljfechavence, ljtotal, ljrec, ljdebe FROM lugarprod where ljdebe > 0 order by ljncliente, ljfecha;"
                myAdapter.SelectCommand = myCommand
                myAdapter.Fill(myData)
                For i As Integer = 0 To myData.Rows.Count - 1
                    Dim r As DataRow = myData.Rows(i)
                    Dim saldo As Double = Num(r("ljdebe"))
                    Dim estado As String = "A Tiempo"
                    Try
                        If CDate(main.lblfecaja.Text) > CDate(r("ljfechavence").ToString) Then estado = "Vencida"
                    Catch ex As Exception
                    End Try
                    db1.Rows.Add(r("ljid").ToString, r("ljncliente").ToString, r("ljdoc").ToString, r("ljclave").ToString, r("ljfecha").ToString, r("ljfechavence").ToString, _
                                 My_Formati(Num(r("ljtotal")), decTot, 1), My_Formati(Num(r("ljrec")), decTot, 1), _
                                 My_Formati(saldo, decTot, 1), estado)
                    If estado = "Vencida" Then db1.Rows(db1.RowCount - 1).DefaultCellStyle.ForeColor = Color.Red
                    total += saldo
                Next
                lbltotal.Text = "Total por cobrar " & Mone.ToString & " " & My_Formati(total, decTot, 1)
            ElseIf Me.Text = "Cuentas por pagar a clientes" Then
                For Each h As String In {"ID", "RIF / CI", "Cliente", "Teléfono", "Saldo a Favor"}
                    db1.Columns.Add(h, h)
                Next
                myCommand.CommandText = "select cid, crif, cnombre, ctelefono, ciafavor FROM clientes where ciafavor > 0 order by cnombre;"
                myAdapter.SelectCommand = myCommand
                myAdapter.Fill(myData)
                For i As Integer = 0 To myData.Rows.Count - 1
                    Dim r As DataRow = myData.Rows(i)
                    Dim saldo As Double = Num(r("ciafavor"))
                    db1.Rows.Add(r("cid").ToString, r("crif").ToString, r("cnombre").ToString, r("ctelefono").ToString, My_Formati(saldo, decTot, 1))
                    total += saldo
                Next
                lbltotal.Text = "Total por pagar " & Mone.ToString & " " & My_Formati(total, decTot, 1)
            Else
                For Each h As String In {"Proveedor", "Documento", "Origen", "Fecha", "Vence", "Total", "Pagado", "Saldo"}
                    db1.Columns.Add(h, h)
                Next
                myCommand.CommandText = "select p.snombre as nombre, c.buy_numerof as ndoc, 'Compra' as origen, c.buy_fecha as fecha, c.buy_fechavence as vence, c.Buy_total as total, c.buy_pagado as pagado " & _
                                        "FROM lista_compras c left join proveedores p on p.sproid = c.buy_idprov where c.buy_pagado < c.Buy_total and c.Buy_conforma = 'Aplicada' and c.buy_doc = '1' " & _
                                        "union all select p.snombre, g.gnumerof, 'Gasto', g.gfecha, g.gfechavence, g.gbtotal, g.gpagado " & _
                                        "FROM lista_gastos g left join proveedores p on p.sproid = g.gidprov where g.gpagado < g.gbtotal and g.gnota <> '1' order by nombre, fecha;"
                myAdapter.SelectCommand = myCommand
                myAdapter.Fill(myData)
                For i As Integer = 0 To myData.Rows.Count - 1
                    Dim r As DataRow = myData.Rows(i)
                    Dim monto As Double = Num(r("total"))
                    Dim pagado As Double = Num(r("pagado"))
                    db1.Rows.Add(r("nombre").ToString, r("ndoc").ToString, r("origen").ToString, r("fecha").ToString, r("vence").ToString, _
                                 My_Formati(monto, decTot, 1), My_Formati(pagado, decTot, 1), My_Formati(monto - pagado, decTot, 1))
                    total += monto - pagado
                Next
                lbltotal.Text = "Total por pagar " & Mone.ToString & " " & My_Formati(total, decTot, 1)
            End If
            db1.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
            lblregistros.Text = "Registros (" & db1.Rows.Count & ")"
            CN_Close(CoN)
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    Private Sub Cuenta_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        ' main changes the caption of the open list to show another one.
        If Me.Visible Then CargarCuentas()
    End Sub

    Private Sub btnactualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnactualizar.Click
        CargarCuentas()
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
