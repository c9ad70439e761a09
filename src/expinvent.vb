''' <summary>
''' Imprimir o Exportar Inventario (invent › Imprimir): lists the products of one department, or
''' of all, with stock, cost and prices; prints the list with OpcionPrint or exports it as a
''' tab-delimited file with ExportarReporteS. Exporting the prices asks for Seguro(30).
''' </summary>
Public Class expinvent
    Private totalcosto As Double

    Private Sub expinvent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label3.BackColor = MyColorDordaBex
        db1.Columns(4).HeaderText = "Costo " & Mone.ToString
        db1.Columns(5).HeaderText = "Precio 1 " & Mone.ToString
        db1.Columns(6).HeaderText = "Precio 2 " & Mone.ToString
        db1.Columns(7).HeaderText = "Total Costo " & Mone.ToString
        cmbdepa.Items.Clear()
        cmbdepa.Items.Add("Todos")
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then
            myData = New DataTable
            myCommand.Connection = CoN
            myCommand.Parameters.Clear()
            myCommand.CommandText = "select llinea, llinid  from linea order by llinea asc;"
            Try
                myAdapter.SelectCommand = myCommand
                myAdapter.Fill(myData)
                For i As Integer = 0 To myData.Rows.Count - 1
                    cmbdepa.Items.Add(myData.Rows(i).Item("llinea").ToString)
                Next
            Catch ex As Exception
            End Try
            CN_Close(CoN)
        End If
        cmbdepa.SelectedIndex = 0
        ListarInventario()
    End Sub

    Private Sub expinvent_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Fills db1 with the products of the department in cmbdepa ("Todos" lists every one); with
    ''' chkexiste checked only those with stock.
    ''' </summary>
    Friend Sub ListarInventario()
        db1.Rows.Clear()
        totalcosto = 0
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Exit Sub
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.Parameters.Clear()
        Dim condicion As String = ""
        If cmbdepa.Text <> "Todos" And cmbdepa.Text <> "" Then
            condicion = " where pdepartamento = @depa"
            myCommand.Parameters.AddWithValue("@depa", cmbdepa.Text)
        End If
        If chkexiste.Checked Then condicion &= If(condicion = "", " where", " and") & " pexiste > 0"
        myCommand.CommandText = "select pcode, pdescribe, pdepartamento, pexiste, pcosto, pventa1, pventa2, pmedida from productos" & condicion & " order by pdepartamento, pdescribe asc;"
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            myCommand.Parameters.Clear()
            For i As Integer = 0 To myData.Rows.Count - 1
                Dim r As DataRow = myData.Rows(i)
                Dim existe As Double = Valor(r.Item("pexiste"))
                Dim costo As Double = Valor(r.Item("pcosto"))
                totalcosto += existe * costo
                db1.Rows.Add(r.Item("pcode").ToString, r.Item("pdescribe").ToString, r.Item("pdepartamento").ToString,
                             My_Formati(existe, decRen, 1) & " " & r.Item("pmedida").ToString, My_Formati(costo, decTot, 1),
                             My_Formati(Valor(r.Item("pventa1")), decTot, 1), My_Formati(Valor(r.Item("pventa2")), decTot, 1),
                             My_Formati(existe * costo, decTot, 1))
            Next
            lblitems.Text = "Productos: " & db1.RowCount
            lbltotal.Text = My_Formati(totalcosto, decTot, 1)
            CN_Close(CoN)
        Catch ex As Exception
            myCommand.Parameters.Clear()
            CN_Close(CoN)
            lblitems.Text = "Error en Listados"
        End Try
    End Sub

    Private Function Valor(ByVal campo As Object) As Double
        If IsDBNull(campo) Then Return 0
        Return CDbl(campo)
    End Function

    ''' <summary>
    ''' Writes the list to nfile as ExportarReporteS does for the report viewer.
    ''' </summary>
    Friend Function ExportarInventario(ByVal nfile As String) As Boolean
        Return ExportarReporteS(db1, "Inventario de Productos (" & cmbdepa.Text & ") al " & main.lblfecaja.Text, nfile,
                                vbCrLf & "TOTAL COSTO " & Mone.ToString & vbTab & lbltotal.Text & vbTab & lblitems.Text)
    End Function

    Private Sub Imprimir(ByVal enImpresora As Boolean)
        If db1.RowCount = 0 Then Exit Sub
        Dim reporte As New OpcionPrint
        Dim columnas() As Integer = {0, 1, 2, 3, 4, 5, 6, 7}
        Dim anchos() As Integer = {80, 200, 110, 70, 70, 70, 70, 80}
        Dim pasos() As Integer = {0, 80, 200, 110, 70, 70, 70, 70}
        Dim alinea() As Integer = {0, 0, 0, 1, 1, 1, 1, 1}
        Dim totales() As String = {"Total Costo " & Mone.ToString, lbltotal.Text}
        Dim pasostot() As Integer = {450, 300}
        reporte.MadeReportPrinted(enImpresora, db1, db1.RowCount - 1, "Inventario de Productos", cmbdepa.Text & " - " & main.lblfecaja.Text, 7, 8, True, columnas, anchos, pasos, alinea, totales, pasostot, 0, True)
    End Sub

    Private Sub btnlistar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlistar.Click
        ListarInventario()
    End Sub

    Private Sub btnimprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnimprimir.Click
        Imprimir(True)
    End Sub

    Private Sub btnvista_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnvista.Click
        Imprimir(False)
    End Sub

    Private Sub btnexportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexportar.Click
        If db1.RowCount = 0 Then Exit Sub
        HRespA = False
        Seguro(30, "Exportar Inventario (" & cmbdepa.Text & ")")
        If HRespA = False Then Exit Sub
        Dim saveFileDialog1 As New SaveFileDialog()
        saveFileDialog1.Title = "Exportar Inventario"
        saveFileDialog1.Filter = "Archivo de Excel (*.xls) |*.xls| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        If saveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If ExportarInventario(saveFileDialog1.FileName) Then
                MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
            Else
                MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, "Exportar")
            End If
        End If
    End Sub

    Private Sub btnsalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class
