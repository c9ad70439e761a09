' Shows how a payment was made, with one summary row per payment method and indented detail rows
' beneath it, and lets the user print the list, export it, or print a card receipt from a detail
' row. The caller fills the grid through PrepararEspacio before showing the form. The total label,
' the printed report and the export all read from that grid. Key and mouse handlers store the
' selected row in slrow and refresh the receipt command, which reads the hidden fourth column of
' that row.
Imports System.Drawing.Printing
Public Class RepFPagos
    ''' <summary>
    ''' Grid row last chosen by keyboard or mouse. It stays 0 until the user selects a row, and the
    ''' receipt command reads it.
    ''' </summary>
    Dim slrow As Integer
    ''' <summary>
    ''' Page counter passed to the report heading. It is reset to 1 before each print job.
    ''' </summary>
    Dim page1 As Integer = 1

    Private Sub RepFPagos_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Disposes the form as it closes, so this instance cannot be shown again.
        Me.Dispose()
    End Sub

    Private Sub RepFPagos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        tlmone.Text = Mone.ToString
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from ndatas, ten amounts indexed by method (0 credit sale, 1 cash, 2 debit
    ''' cards, 3 credit cards, 4 other payments, 5 other currencies, 6 cheques, 7 balance in favour,
    ''' 8 and 9 withholdings). Entries 2 to 6 of ndetalles hold the detail records for the matching
    ''' method. Returns False on any missing index, keeping the rows already added.
    ''' </summary>
    Friend Function PrepararEspacio(ByVal ititul As String, ByVal ndatas() As Double, ByVal ndetalles() As String) As Boolean
        Text = ititul
        db1.Columns.Clear()
        db1.Columns.Add(0, "ID")
        db1.Columns.Add(1, "Medio")
        db1.Columns.Add(2, "Monto " & Mone.ToString)
        ' Hidden column that holds the receipt data of card detail rows. validartr and the receipt
        ' command read it.
        db1.Columns.Add(3, "Extra ")
        db1.Columns(0).Width = 25
        db1.Columns(1).Width = 250
        db1.Columns(2).Width = 100
        db1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(3).Visible = False

        db1.Rows.Clear()
        Try
            Dim bn As Integer = UBound(ndatas)

            ' A credit sale is shown alone: when index 0 is positive no other method is listed,
            ' although the total below still adds all ten amounts.
            If ndatas(0) > 0 Then '----CREDITO
                db1.Rows.Add(0, "Venta a Crédito", My_Formati(ndatas(0), decTot, 1))
            Else
                If ndatas(1) > 0 Then '----EFECTIVO
                    db1.Rows.Add(1, "Efectivo", My_Formati(ndatas(1), decTot, 1))
                End If

                If ndatas(2) > 0 Then '----DEBITO
                    db1.Rows.Add(2, "Tarjetas Débito", My_Formati(ndatas(2), decTot, 1))
                    ' Method header rows are painted blue. Their detail rows carry an empty ID.
                    db1.Item(1, db1.RowCount - 1).Style.ForeColor = Color.Blue
                    ' Records are separated by '|' and fields by '*'. The loop stops one short of
                    ' the last piece, so each record must end with '|': 'A*50*R1*B*C|' splits into
                    ' two pieces and only the first is read.
                    Dim ddatos() As String = Split(ndetalles(2), "|")
                    For o As Integer = 0 To UBound(ddatos) - 1
                        Dim ddato() As String = Split(ddatos(o), "*")
                        Dim ddmonto As Double = 0
                        ' A non-numeric amount shows as 0. A record with fewer than five fields
                        ' raises an error instead and makes the function return False.
                        If IsNumeric(ddato(1)) Then ddmonto = ddato(1)

                        ' Card records use field 1 as the amount and fields 0, 2 and 3 as the
                        ' text. Field 4 goes to the hidden column for the receipt.
                        db1.Rows.Add("", ddato(0) & " Ref: " & ddato(2) & " " & ddato(3), My_Formati(ddmonto, decTot, 1), ddato(4))
                    Next
                End If

                If ndatas(3) > 0 Then '----CREDITO
                    db1.Rows.Add(3, "Tarjetas Crédito", My_Formati(ndatas(3), decTot, 1))
                    db1.Item(1, db1.RowCount - 1).Style.ForeColor = Color.Blue
                    Dim ddatos() As String = Split(ndetalles(3), "|")
                    For o As Integer = 0 To UBound(ddatos) - 1
                        Dim ddato() As String = Split(ddatos(o), "*")
                        Dim ddmonto As Double = 0
                        If IsNumeric(ddato(1)) Then ddmonto = ddato(1)

                        db1.Rows.Add("", ddato(0) & " Ref: " & ddato(2) & " " & ddato(3), My_Formati(ddmonto, decTot, 1), ddato(4))
                    Next
                End If

                If ndatas(4) > 0 Then '----OTROS
                    db1.Rows.Add(4, "Otros Pagos", My_Formati(ndatas(4), decTot, 1))
                    db1.Item(1, db1.RowCount - 1).Style.ForeColor = Color.Blue
                    Dim ddatos() As String = Split(ndetalles(4), "|")
                    For o As Integer = 0 To UBound(ddatos) - 1
                        Dim ddato() As String = Split(ddatos(o), "*")
                        Dim ddmonto As Double = 0
                        ' Other payments use their own layout: the amount is field 4 and the text
                        ' joins fields 5, 3, 1 and 0, so each record needs six fields. Their
                        ' hidden cell is empty, so they have no receipt.
                        If IsNumeric(ddato(4)) Then ddmonto = ddato(4)

                        db1.Rows.Add("", ddato(5) & " " & ddato(3) & "- Ref: " & ddato(1) & " Del " & ddato(0), My_Formati(ddmonto, decTot, 1), "")
                    Next
                End If
                If ndatas(5) > 0 Then '----OTRAS DIVISAS
                    db1.Rows.Add(5, "Otras Monedas", My_Formati(ndatas(5), decTot, 1))
                    db1.Item(1, db1.RowCount - 1).Style.ForeColor = Color.Blue

                    Dim ddatos() As String = Split(ndetalles(5), "|")
                    For o As Integer = 0 To UBound(ddatos) - 1
                        Dim ddato() As String = Split(ddatos(o), "*")
                        Dim ddmonto As Double = 0
                        ' Currency records take the amount from field 3. Fields 1, 0 and the rate
                        ' in field 2 form the label, followed by the local currency name.
                        If IsNumeric(ddato(3)) Then ddmonto = ddato(3)

                        db1.Rows.Add("", "(" & ddato(1) & " " & ddato(0) & " x tasa " & ddato(2) & Mone.ToString & ")", My_Formati(ddmonto, decTot, 1), "")
                    Next
                End If

                If ndatas(6) > 0 Then '----CHEQUES
                    db1.Rows.Add(6, "Cheques", My_Formati(ndatas(6), decTot, 1))
                    db1.Item(1, db1.RowCount - 1).Style.ForeColor = Color.Blue
                    Dim ddatos() As String = Split(ndetalles(6), "|")
                    For o As Integer = 0 To UBound(ddatos) - 1
                        Dim ddato() As String = Split(ddatos(o), "*")
                        Dim ddmonto As Double = 0
                        ' Cheque records take the amount from field 2 and the reference text from
                        ' fields 0 and 1.
                        If IsNumeric(ddato(2)) Then ddmonto = ddato(2)

                        db1.Rows.Add("", "Cheque - Ref: " & ddato(0) & " - " & ddato(1), My_Formati(ddmonto, decTot, 1), "")
                    Next
                End If

                If ndatas(7) > 0 Then '----SALDO A FAVOR
                    db1.Rows.Add(7, "Saldo a Favor", My_Formati(ndatas(7), decTot, 1))
                End If

                If ndatas(8) > 0 Then '----RETENCIONES IVA
                    db1.Rows.Add(8, "Retenciones " & IVApais.ToString, My_Formati(ndatas(8), decTot, 1))
                End If
                If ndatas(9) > 0 Then '----RETENCIONES ISLR
                    db1.Rows.Add(9, "Retenciones ISLR", My_Formati(ndatas(9), decTot, 1))
                End If
            End If


            ' Sums all ten amounts whichever branch was shown; for example, cash 100 plus debit 50
            ' gives 150. Because ndatas is Double the IsNumeric test always passes, and an array
            ' shorter than ten fails into the Catch.
            Dim i As Double = 0
            For x As Integer = 0 To 9
                If IsNumeric(ndatas(x)) Then i += ndatas(x)
            Next

            tltotal.Text = My_Formati(i, decTot, 1)

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Me.Close()
    End Sub

    Private Sub RepFPagos_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        db1.Focus()
    End Sub

    Private Sub db1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles db1.KeyUp
        If db1.RowCount = 0 Then Exit Sub
        slrow = db1.CurrentRow.Index
        validartr()
    End Sub

    Private Sub db1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles db1.MouseUp
        If db1.RowCount = 0 Then Exit Sub
        slrow = db1.CurrentRow.Index
        validartr()
    End Sub

    Private Sub ReciboDeTransacciónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlrecibptrans.Click
        If db1.Rows.Count = 0 Then Exit Sub
        ' Header rows leave the hidden cell unset, which VB compares equal to an empty string, so
        ' only rows carrying receipt text pass.
        If db1(3, slrow).Value = "" Then
            MsgBox("¡No existen datos del recibo para imprimir!", 48, "No hay Datos del Recibo")
            Exit Sub
        Else
            ' Wraps the data with four leading '*' and a trailing '|', giving ReciboAllPos one
            ' '|'-terminated record.
            ReciboAllPos("****" & db1(3, slrow).Value & "|")
        End If
    End Sub

    Public Sub validartr()
        tlrecibptrans.Enabled = False
        ' Enables the receipt command only when the selected row's hidden cell holds text.
        If db1(3, slrow).Value <> "" Then tlrecibptrans.Enabled = True
    End Sub

    Private Sub ListadoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListadoToolStripMenuItem.Click
        If db1.Rows.Count = 0 Then Exit Sub

        imprimirAqui(0, True)
    End Sub

    Private Sub tlexport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlexport.Click
        If db1.Rows.Count = 0 Then Exit Sub

        Dim saveFile As New SaveFileDialog
        saveFile.Title = "Exportar Detalles de Pagos / Cobros "
        saveFile.Filter = "Archivo de Excel (*.xls) |*.xls| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"

        If saveFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Writes the grid under the form title and appends a totals line, with the on-screen
            ' total after a tab.
            If ExportarReporteS(db1, Text, saveFile.FileName, vbCrLf & "TOTALES " & Mone.ToString & vbTab & tltotal.Text) Then
                MsgBox("¡Exportado satisfactoriamente!", 64, "Exportar")
            Else
                MsgBox("Imposible Exportar archivo", 48, "No Encontrado")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only i = 0 produces output. With iNorma True the user picks a printer and printing runs only
    ''' on OK; with False a preview opens instead. The document and dialogs are disposed in Finally,
    ''' also on cancel.
    ''' </summary>
    Sub imprimirAqui(ByVal i As Int16, ByVal iNorma As Boolean)
        Dim ppage As New PageSettings
        Dim ppreview = New PrintPreviewDialog
        Dim pdi As New PrintDialog
        Dim pdx = New PrintDocument
        ControladorImpresion.Usar(pdx)
        pdi.UseEXDialog = True
        Dim reslt As DialogResult

        Try
            pdx.DefaultPageSettings = ppage
            pdi.Document = pdx

            page1 = 1

            If i = 0 Then
                pdx.DefaultPageSettings.Landscape = False
                If iNorma Then
                    reslt = pdi.ShowDialog
                    If reslt = Windows.Forms.DialogResult.OK Then
                        AddHandler pdx.PrintPage, AddressOf InformeMedioPago
                        pdx.Print()
                    End If
                Else
                    AddHandler pdx.PrintPage, AddressOf InformeMedioPago
                    ppreview.Document = pdx
                    ppreview.ShowDialog()
                End If
            End If

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        Finally
            pdx.Dispose()
            pdi.Dispose()
            ppreview.Dispose()
        End Try

    End Sub

    Private Sub InformeMedioPago(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim f8st As New Font("Arial", 12, FontStyle.Bold)
        Dim f4t As Font = New Font("Arial", 8, FontStyle.Bold)
        Dim nf As Rectangle

        ' ymax is the running vertical position and ymin is the left x of the text. The heading
        ' starts 70 units above the top margin, and TituloReportes returns the y where it ended.
        Dim ymax As Single = ev.MarginBounds.Top - 70
        Dim ymin As Single = 20
        Dim rightJustify As New StringFormat()
        Dim formatoI As New StringFormat(StringFormatFlags.NoClip)
        Dim formatoT As New StringFormat(StringFormatFlags.NoClip)

        formatoI.Alignment = StringAlignment.Center
        formatoT.Alignment = StringAlignment.Near
        rightJustify.Alignment = StringAlignment.Far

        Dim frm As New Facturacion
        ymax = frm.TituloReportes(ev, ymax, ymin, page1) + 10

        ' The title and the amount column reach 160 units past the margin width.
        nf = New Rectangle(CInt(ymin), CInt(ymax), CInt(ev.MarginBounds.Width + 160), 20)
        ev.Graphics.DrawString("Informe de Medios de Pago " & Text, f8st, Brushes.Blue, nf, formatoI)
        ymax += f8st.GetHeight(ev.Graphics) + 10

        For a As Integer = 0 To db1.Rows.Count - 1
            Dim xtot As Integer = 50
            ' Disposes the previous row's font before building the next one.
            f4t.Dispose()
            ' Rows with a positive ID are method headers, drawn bold 11 pt at x 50 with 5 extra
            ' units above. All other rows are regular 9 pt at x 60, including the credit-sale row,
            ' whose ID 0 gives Val 0.
            If Val(db1.Item(0, a).Value) > 0 Then
                ymin = 50
                f4t = New Font("Arial", 11, FontStyle.Bold)
                xtot = CInt(ev.MarginBounds.Width + 160)
                ymax += 5
            Else
                ymin = 60
                f4t = New Font("Arial", 9, FontStyle.Regular)
                xtot = CInt(ev.MarginBounds.Width + 100)
            End If
            nf = New Rectangle(CInt(ymin), CInt(ymax), 400, CInt(f4t.GetHeight + 1))
            ev.Graphics.DrawString(db1.Item(1, a).Value, f4t, Brushes.Black, nf)
            ' Amounts are right-aligned, so every row's amount ends at the same x.
            ev.Graphics.DrawString(db1.Item(2, a).Value, f4t, Brushes.Black, CInt(ev.MarginBounds.Width + 160), ymax, rightJustify)
            ymax += f4t.GetHeight + 1
        Next
        ev.Graphics.DrawLine(Pens.Gray, 20, ymax, CInt(ev.MarginBounds.Width + 160), ymax)
        ymax += f4t.GetHeight + 10
        f4t.Dispose()

        ' The report ends after this single page.
        ev.HasMorePages = False
    End Sub
End Class
