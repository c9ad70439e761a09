Imports MySql.Data.MySqlClient

''' <summary>
''' Reporte de Ventas Consolidado por Empresas (Reportes, shown when eLoad.ini lists more than one
''' company; Seguridad(80)). For every [EMP] block of eLoad.ini it reads that company's VENTAS in
''' the date range: invoices and debit notes as sales, credit notes (stored negative) as
''' returns, collections left out. A company whose database does not answer stays listed as
''' "Sin conexión" and adds nothing.
''' </summary>
Public Class RepCempresas

    Private Sub RepCempresas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label3.BackColor = MyColorDordaBex
        For c As Integer = 3 To 5
            db1.Columns(c).HeaderText &= " " & Mone.ToString
        Next
        Try
            dthasta.Value = CDate(eformatTime(main.lblfecaja.Text))
        Catch ex As Exception
        End Try
        dtdesde.Value = New Date(dthasta.Value.Year, dthasta.Value.Month, 1)
    End Sub

    Private Sub RepCempresas_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The companies of eLoad.ini as name, server and database, read by position as leerIni does.
    ''' </summary>
    Friend Function EmpresasDelIni() As List(Of String())
        Dim lista As New List(Of String())
        Dim campos As New System.Text.StringBuilder
        Dim dentro As Boolean = False
        If Not My.Computer.FileSystem.FileExists(RLocaL & Tnfileinfo) Then Return lista
        Try
            FileOpen(1, RLocaL & Tnfileinfo, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            Do While Not EOF(1)
                Dim linea As String = LineInput(1)
                If linea = "[EMP]" Then dentro = True : campos.Length = 0
                If dentro And Microsoft.VisualBasic.Left(linea, 1) = "#" Then campos.Append(Mid(linea, 2) & "|")
                If linea = "[/EMP]" Then
                    dentro = False
                    Dim v() As String = Split(campos.ToString, "|")
                    If v.Length >= 13 Then
                        lista.Add({Replace(v(0), "NAME=", ""), Replace(v(2), "SERVER=", ""), Replace(v(3), "DBASE=", "") & Replace(v(9), "PATH4=", "")})
                    End If
                End If
            Loop
            FileClose(1)
        Catch ex As Exception
            FileClose(1)
        End Try
        Return lista
    End Function

    ''' <summary>
    ''' Fills db1 with one row per company for the range desde..hasta and a total row; returns
    ''' the net total of all companies.
    ''' </summary>
    Friend Function GenerarConsolidado(ByVal desde As Date, ByVal hasta As Date) As Double
        Dim neto As Double = 0, tventas As Double = 0, tdevol As Double = 0, tdocs As Integer = 0
        db1.Rows.Clear()
        For Each emp As String() In EmpresasDelIni()
            Dim cnn As New MySqlConnection("server=" & Trim(UCase(emp(1))) & "; UID=" & User_root & "; PWD=" & Password_root & "; database=" & Trim(emp(2)))
            Try
                cnn.Open()
                Dim cmd As New MySqlCommand("select ftipo, count(*) as docs, sum(ftotal) as total from ventas where ftipo in ('FCT','NDB','NCD') and " &
                                            "concat(substring(fdate,7,4), substring(fdate,4,2), substring(fdate,1,2)) between @desde and @hasta group by ftipo;", cnn)
                cmd.Parameters.AddWithValue("@desde", desde.ToString("yyyyMMdd"))
                cmd.Parameters.AddWithValue("@hasta", hasta.ToString("yyyyMMdd"))
                Dim datos As New DataTable
                Dim adaptador As New MySqlDataAdapter(cmd)
                adaptador.Fill(datos)
                Dim ventas As Double = 0, devol As Double = 0, docs As Integer = 0
                For Each r As DataRow In datos.Rows
                    Dim monto As Double = If(IsDBNull(r.Item("total")), 0, CDbl(r.Item("total")))
                    If r.Item("ftipo").ToString = "NCD" Then
                        devol += monto
                    Else
                        ventas += monto
                        If r.Item("ftipo").ToString = "FCT" Then docs += CInt(r.Item("docs"))
                    End If
                Next
                db1.Rows.Add(emp(0), emp(2), docs, My_Formati(ventas, decTot, 1), My_Formati(devol, decTot, 1), My_Formati(ventas + devol, decTot, 1))
                tventas += ventas : tdevol += devol : tdocs += docs
                neto += ventas + devol
            Catch ex As Exception
                db1.Rows.Add(emp(0), emp(2), "", "Sin conexión", "", "")
            Finally
                CN_Close(cnn)
            End Try
        Next
        db1.Rows.Add("TOTALES", "", tdocs, My_Formati(tventas, decTot, 1), My_Formati(tdevol, decTot, 1), My_Formati(neto, decTot, 1))
        lbltotal.Text = My_Formati(neto, decTot, 1)
        Return neto
    End Function

    Private Sub btngenerar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btngenerar.Click
        If dtdesde.Value.Date > dthasta.Value.Date Then
            MsgBox("¡La fecha inicial es mayor que la final!", MsgBoxStyle.Exclamation, "Fechas")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        GenerarConsolidado(dtdesde.Value.Date, dthasta.Value.Date)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Imprimir(ByVal enImpresora As Boolean)
        If db1.RowCount = 0 Then Exit Sub
        Dim reporte As New OpcionPrint
        Dim columnas() As Integer = {0, 1, 2, 3, 4, 5}
        Dim anchos() As Integer = {200, 120, 70, 100, 100, 100}
        Dim pasos() As Integer = {0, 200, 120, 70, 100, 100}
        Dim alinea() As Integer = {0, 0, 1, 1, 1, 1}
        Dim totales() As String = {"Neto " & Mone.ToString, lbltotal.Text}
        Dim pasostot() As Integer = {490, 220}
        reporte.MadeReportPrinted(enImpresora, db1, db1.RowCount - 1, "Reporte de Ventas Consolidado por Empresas",
                                  "Desde " & dtdesde.Value.ToShortDateString & " Hasta " & dthasta.Value.ToShortDateString, 7, 8, False,
                                  columnas, anchos, pasos, alinea, totales, pasostot, 0, False)
    End Sub

    Private Sub btnimprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnimprimir.Click
        Imprimir(True)
    End Sub

    Private Sub btnvista_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnvista.Click
        Imprimir(False)
    End Sub

    Private Sub btnexportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexportar.Click
        If db1.RowCount = 0 Then Exit Sub
        Dim saveFileDialog1 As New SaveFileDialog()
        saveFileDialog1.Title = "Exportar Informe "
        saveFileDialog1.Filter = "Archivo de Excel (*.xls) |*.xls| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        If saveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If ExportarReporteS(db1, "Reporte de Ventas Consolidado por Empresas, Desde " & dtdesde.Value.ToShortDateString & " Hasta " & dthasta.Value.ToShortDateString,
                                saveFileDialog1.FileName, "") Then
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
