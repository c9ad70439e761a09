Public Class rventas

    ''' <summary>
    ''' Sales report of a day, a month or a range (cmbmoving) for everyone or for one user, station
    ''' or waiter (cmbcriterio, txtcriterio): the documents of VENTAS in db1, what came in by each
    ''' payment medium (le*, etot), the other totals (le8, e1-e7, le14, letot1) and the fiscal
    ''' totals (e8-e15). CargarVentasR fills it; main's day end, the daily e-mail and the reports
    ''' read the labels back.
    ''' </summary>
    Private Sub rventas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A caller that prepared the report (InicioInforme, CargarVentasR) shows it as it left it.
        If cmbmoving.Items.Count > 0 Then Exit Sub
        InicioInforme()
        cmbmoving.Text = "HOY"
        cmbcriterio.Text = "Todos"
        date1.Text = main.lblfecaja.Text
        date2.Text = main.lblfecaja.Text
        date1.Enabled = False
        date2.Enabled = False
        Buscar()
    End Sub

    ''' <summary>
    ''' Empties the report and offers the periods and criteria; the totals show 0.
    ''' </summary>
    Friend Sub InicioInforme()
        cmbmoving.Items.Clear()
        cmbmoving.Items.AddRange(New Object() {"HOY", "AYER", "MES", "POR RANGO"})
        cmbcriterio.Items.Clear()
        cmbcriterio.Items.AddRange(New Object() {"Todos", "Usuarios", "Equipos", MesoneroName.ToString})
        txtcriterio.Text = ""
        txtcriterio.Tag = ""
        db1.Rows.Clear()
        Rotulos()
        For Each l As Label In Casillas()
            l.Text = My_Formati(0, decTot, 1)
        Next
    End Sub

    ''' <summary>
    ''' The total labels in the order of the totals that CargarVentasR adds up, which is also the
    ''' order in which the summary prints: entries by medium, other totals, fiscal totals.
    ''' </summary>
    Private Function Casillas() As Label()
        Return {le1, le2, le3, le4, le5, le6, le7, le9, le10, le11, le12, etot,
                le8, e1, e2, e3, e4, e5, e6, e7, le14, letot1,
                e8, e9, e10, e11, e12, e13, e14, e15}
    End Function

    Private Sub Rotulos()
        Dim ps As New Prod_listados
        tle1.Text = ps.DevMedioPagoSTR(1) : tle2.Text = ps.DevMedioPagoSTR(2) : tle3.Text = ps.DevMedioPagoSTR(3)
        tle6.Text = ps.DevMedioPagoSTR(6) : tle7.Text = ps.DevMedioPagoSTR(4) : tle10.Text = ps.DevMedioPagoSTR(5)
        tle8.Text = ps.DevMedioPagoSTR(7) : tle11.Text = ps.DevMedioPagoSTR(8) : tle12.Text = ps.DevMedioPagoSTR(9)
        te9.Text = "Base Imponible " & Iva1 & " %" : te10.Text = "Base Imponible " & Iva2 & " %" : te11.Text = "Base Imponible " & Iva3 & " %"
        te12.Text = "Total " & IVApais.ToString : te13.Text = IVApais.ToString & " Retenido"
    End Sub

    ''' <summary>
    ''' Loads the documents of the period from VENTAS and their totals; True when they could be
    ''' read, even if there were none. periodo "MES" takes the month of fecha1, "POR RANGO" the
    ''' days fecha1 to fecha2 and any other the day fecha1 (dates as dd/MM/yyyy or dd-MM-yyyy).
    ''' usuario, equipo, mesonero (the waiter's id), soloCredito, cliente (RIF) and tipodoc narrow
    ''' the documents when given; criterio only names the choice. listar False leaves db1 as it is.
    ''' Invoices and debit notes bring in what they were paid with, payments of credits (COB) what
    ''' was collected, and a credit note gives back what it paid out (egresos).
    ''' </summary>
    Friend Function CargarVentasR(ByVal fecha1 As String, ByVal fecha2 As String, ByVal periodo As String, ByVal criterio As String,
                                  ByVal usuario As String, ByVal equipo As String, ByVal mesonero As String, ByVal listar As Boolean,
                                  ByVal soloCredito As Boolean, ByVal cliente As String, ByVal tipodoc As String) As Boolean
        Dim d1, d2 As Date
        Try
            d1 = CDate(Replace(fecha1, "-", "/"))
            d2 = CDate(Replace(fecha2, "-", "/"))
        Catch ex As Exception
            Return False
        End Try
        If periodo = "MES" Then
            d1 = New Date(d1.Year, d1.Month, 1)
            d2 = d1.AddMonths(1).AddDays(-1)
        ElseIf periodo <> "POR RANGO" Then
            d2 = d1
        End If
        Dim fecha As String = FechaSql("fdate")
        Dim t As DataTable = LeerSql("select fdate, ftipo, fpedid, fnumero, fhora, fclienten, fclienterif, ftotal, fcondicion, fuser, fequipo, fcostot, fexento, " &
                                     "fbase1, fbase2, fbase3, fiva1, fiva2, fiva3, fiva4, fefe, ftr1, ftr2, fmaster, fameri, fche, fotr, fcupon, fespec, fretpago1, fretis, " &
                                     "fncd, fpco, facumul, fretiva from ventas where ftipo in ('FCT','NDB','NCD','COB') and " & fecha & " between @p0 and @p1 " &
                                     "and (@p2 = '' or fuser = @p2) and (@p3 = '' or fequipo = @p3) and (@p4 = '' or fidvende = @p4) and (@p5 = 0 or fcondicion = 'CREDITO') " &
                                     "and (@p6 = '' or fclienterif = @p6) and (@p7 = '' or ftipo = @p7) order by " & fecha & ", fpedid;",
                                     d1.ToString("yyyy-MM-dd"), d2.ToString("yyyy-MM-dd"), usuario, equipo, mesonero, IIf(soloCredito, 1, 0), cliente, tipodoc)
        If t Is Nothing Then Return False
        Rotulos()
        If listar Then
            db1.Columns.Clear()
            For Each c As String In {"Fecha", "Tipo", "Pedido", "N. Doc.", "Hora", "Razón Social", IDpais.ToString, "Total " & Mone.ToString, "Condición", "Usuario", "Equipo"}
                db1.Columns.Add(c, c)
            Next
            db1.Columns(5).Width = 220
            db1.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        End If
        ' v follows Casillas(): 0-10 entries by medium, 11 etot, 12 le8, 13-19 e1-e7, 20 le14,
        ' 21 letot1, 22-29 e8-e15.
        Dim v(29) As Double
        For Each r As DataRow In t.Rows
            Dim tipo As String = r("ftipo").ToString
            If listar Then
                db1.Rows.Add(r("fdate").ToString, tipo, r("fpedid").ToString, r("fnumero").ToString, r("fhora").ToString, r("fclienten").ToString,
                             r("fclienterif").ToString, My_Formati(Num(r("ftotal")), decTot, 1), r("fcondicion").ToString, r("fuser").ToString, r("fequipo").ToString)
            End If
            ' The media in the order of le1-le7, le9-le12; the first nine are money.
            Dim pagos() As Double = {Num(r("fefe")), Num(r("ftr1")), Num(r("ftr2")), Num(r("fmaster")), Num(r("fameri")), Num(r("fche")),
                                     Num(r("fotr")), Num(r("fcupon")), Num(r("fespec")), Num(r("fretpago1")), Num(r("fretis"))}
            If tipo = "NCD" Then
                ' The note stores what it paid back as negative amounts.
                For i As Integer = 0 To 8
                    v(17) -= pagos(i)
                Next
                v(19) -= Num(r("ftotal"))
            Else
                For i As Integer = 0 To 10
                    v(i) += pagos(i)
                Next
                v(12) += Num(r("fncd"))
                v(20) += Num(r("facumul"))
            End If
            If tipo = "COB" Then
                v(15) += Num(r("ftotal"))
            Else
                v(13) += Num(r("fcostot"))
                ' A debit note on credit is owed whole; an invoice owes what was left on credit.
                If tipo = "NDB" And r("fcondicion").ToString = "CREDITO" Then v(14) += Num(r("ftotal")) Else v(14) += Num(r("fpco"))
                v(22) += Num(r("fexento")) : v(23) += Num(r("fbase1")) : v(24) += Num(r("fbase2")) : v(25) += Num(r("fbase3"))
                v(26) += Num(r("fiva1")) + Num(r("fiva2")) + Num(r("fiva3")) + Num(r("fiva4"))
                v(27) += Num(r("fretiva")) + Num(r("fretpago1"))
                v(28) += Num(r("fretis"))
                v(29) += Num(r("ftotal"))
            End If
        Next
        For i As Integer = 0 To 10
            v(11) += v(i)
        Next
        v(21) = v(11) + v(20) - v(17)
        Dim l() As Label = Casillas()
        For i As Integer = 0 To 29
            l(i).Text = My_Formati(v(i), decTot, 1)
        Next
        Return True
    End Function

    ''' <summary>
    ''' The stored text date of a column as a date, in the order that the program writes it.
    ''' </summary>
    Private Function FechaSql(ByVal campo As String) As String
        If EF_fechas(main.lblfecaja.Text) Then Return "STR_TO_DATE(" & campo & ", '%m/%d/%Y')"
        Return "STR_TO_DATE(" & campo & ", '%d/%m/%Y')"
    End Function

    ''' <summary>
    ''' Prints through OpcionPrint: formato 0 the documents of db1 with the fiscal total, any other
    ''' the summary of totals. imprime False shows the preview instead of the printer dialog.
    ''' </summary>
    Friend Sub imprimirAqui(ByVal formato As Integer, ByVal imprime As Boolean)
        Dim printr As New OpcionPrint
        If formato = 0 Then
            If db1.Rows.Count = 0 Then Exit Sub
            printr.MadeReportPrinted(imprime, db1, db1.RowCount - 1, Me.Text, lblopcione.Text, 7, 8, True,
                                     {0, 1, 3, 4, 5, 6, 7, 8, 9}, {70, 40, 80, 70, 250, 90, 90, 70, 90}, {10, 70, 40, 80, 70, 250, 90, 90, 70}, {0, 0, 0, 0, 0, 0, 0, 0, 0},
                                     {"Total Fiscal " & Mone.ToString, e15.Text}, {610, 90}, 0, True)
        Else
            Dim g As New DataGridView With {.AllowUserToAddRows = False}
            g.Columns.Add("concepto", "Concepto")
            g.Columns.Add("monto", "Monto " & Mone.ToString)
            For Each l As Label In Casillas()
                g.Rows.Add(Controls.Find("t" & l.Name, True)(0).Text, l.Text)
            Next
            printr.MadeReportPrinted(imprime, g, g.RowCount - 1, Me.Text, lblopcione.Text, 8, 9, False,
                                     {0, 1}, {300, 140}, {30, 300}, {0, 0}, {""}, {0}, 0, False)
        End If
    End Sub

    Private Sub Buscar()
        Dim crit As String = cmbcriterio.Text
        Dim valor As String = txtcriterio.Text
        If Not CargarVentasR(date1.Text, date2.Text, cmbmoving.Text, crit, IIf(crit = "Usuarios", valor, ""), IIf(crit = "Equipos", valor, ""),
                             IIf(crit = MesoneroName.ToString, CStr(txtcriterio.Tag), ""), True, False, "", "") Then
            MsgBox("¡No se pudieron leer las ventas!", MsgBoxStyle.Exclamation, Me.Text)
        End If
        Dim periodo As String = date1.Text
        If cmbmoving.Text = "MES" Then periodo = Dev_Mes(date1.Value.Month) & "-" & date1.Value.Year
        If cmbmoving.Text = "POR RANGO" Then periodo &= " - " & date2.Text
        lblopcione.Text = lblopcione.Tag & " De " & cmbmoving.Text & " (" & periodo & ")" &
                          IIf(valor <> "", " " & crit & ": " & valor, "")
    End Sub

    Private Sub btnbuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnbuscar.Click
        Buscar()
    End Sub

    Private Sub cmbmoving_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbmoving.SelectionChangeCommitted
        Dim periodo As String = CStr(cmbmoving.SelectedItem)
        If periodo = "HOY" Then date1.Text = main.lblfecaja.Text
        If periodo = "AYER" Then date1.Value = CDate(main.lblfecaja.Text).AddDays(-1)
        date1.Enabled = (periodo = "MES" Or periodo = "POR RANGO")
        date2.Enabled = (periodo = "POR RANGO")
        If Not date2.Enabled Then date2.Value = date1.Value
    End Sub

    ''' <summary>
    ''' A criterion other than Todos is chosen from listasimple, which writes it into txtcriterio
    ''' (and the waiter's id into its Tag).
    ''' </summary>
    Private Sub cmbcriterio_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbcriterio.SelectionChangeCommitted
        txtcriterio.Text = ""
        txtcriterio.Tag = ""
        Dim crit As String = CStr(cmbcriterio.SelectedItem)
        Dim hay As Boolean
        If crit = "Usuarios" Then
            hay = listasimple.ListaUsers("Selección de Usuarios")
        ElseIf crit = "Equipos" Then
            hay = listasimple.ListaEquipos("Selección de Equipos")
        ElseIf crit = MesoneroName.ToString Then
            hay = listasimple.Lista_Vendedores("Selección de " & MesoneroName.ToString)
        Else
            Exit Sub
        End If
        If hay Then
            listasimple.ShowDialog()
        Else
            listasimple.Dispose()
            MsgBox("¡No hay " & crit & " para elegir!", MsgBoxStyle.Exclamation, Me.Text)
        End If
    End Sub

    Private Sub mnurep_ventas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnurep_ventas.Click
        imprimirAqui(1, True)
    End Sub

    Private Sub mnudocumentos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnudocumentos.Click
        imprimirAqui(0, True)
    End Sub

    Private Sub mnuseriales_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuseriales.Click
        FindSerial.ShowDialog()
    End Sub

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' A number read from the database; empty or NULL gives 0.
    ''' </summary>
    Private Function Num(ByVal valor As Object) As Double
        If IsDBNull(valor) OrElse Not IsNumeric(valor) Then Return 0
        Return CDbl(valor)
    End Function

    ''' <summary>
    ''' The period pickers take the date text that the callers give, as dd/MM/yyyy or dd-MM-yyyy.
    ''' </summary>
    Friend Class FechaTexto
        Inherits DateTimePicker
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                If value = "" Then MyBase.Text = value Else Me.Value = CDate(value)
            End Set
        End Property
    End Class
End Class
