' Totals the rows of the report grid on the Lreports form into its summary labels, and keeps the
' date range and the report list in step. Each summing routine follows the same order: it stops on
' an empty grid, calls Lreports.BorrarAqui, adds chosen grid columns into a local array, then
' writes captions to lbl1 and the following labels and figures to lblp1 and the following labels.
' Captions use the IVApais and Mone values. Changing either date picker by the user reruns
' Seleccionar and then aReportes_List with the report number held in lblavise. Load seeds both
' pickers from main.lblfecaja.
Partial Public Class Reportes
    Inherits System.Windows.Forms.Form

    Private Sub SumaProductosvendidos()
        ' An empty grid leaves the current labels untouched, because BorrarAqui is never reached.
        If Lreports.dbh.RowCount = 0 Then Exit Sub

        Lreports.BorrarAqui()

        Dim vec(18) As Double
        ' Cells that fail IsNumeric, such as blanks, add nothing rather than raising a conversion
        ' error.
        For nre As Integer = 0 To Lreports.dbh.Rows.Count - 1
            If IsNumeric(Lreports.dbh.Item(7, nre).Value) Then vec(0) = vec(0) + CDbl(Lreports.dbh.Item(7, nre).Value)     'Total Cantidades
            If IsNumeric(Lreports.dbh.Item(8, nre).Value) Then vec(1) = vec(1) + CDbl(Lreports.dbh.Item(8, nre).Value)     'Total cortesias
            If IsNumeric(Lreports.dbh.Item(9, nre).Value) Then vec(2) = vec(2) + CDbl(Lreports.dbh.Item(9, nre).Value)     'Total Ventas
            If IsNumeric(Lreports.dbh.Item(12, nre).Value) Then vec(4) = vec(4) + CDbl(Lreports.dbh.Item(12, nre).Value)   'Total Cargos
        Next

        Lreports.lbl1.Text = "Salidas Todas"
        Lreports.lbl2.Text = ""
        Lreports.lbl3.Text = "Total Costo " & Mone.ToString
        Lreports.lbl4.Text = "Total Salidas S/" & IVApais.ToString & " " & Mone.ToString
        Lreports.lbl5.Text = "Total " & IVApais.ToString & " " & Mone.ToString
        Lreports.lbl6.Text = "Total Salidas + " & IVApais.ToString & " " & Mone.ToString

        ' The rounded Double is converted to text implicitly, with no grouping or fixed decimals,
        ' so 12.34567 shows as 12.346.
        Lreports.lblp1.Text = Math.Round(vec(0), 3)
        Lreports.lblp2.Text = ""
        ' The figure shown under the "Total Costo" caption is the column 9 sum.
        Lreports.lblp3.Text = Format(vec(2), "#,##0.00")
        Lreports.lblp4.Text = Format(vec(1), "#,##0.00")
        Lreports.lblp5.Text = Format(CDbl(vec(4)), "#,##0.00")
        ' The last figure adds column 8 and column 12, e.g. 100 + 16 gives "116.00".
        Lreports.lblp6.Text = Format(vec(1) + vec(4), "#,##0.00")
    End Sub

    Private Sub suma_DepMarProv_mensual()
        If Lreports.dbh.RowCount = 0 Then Exit Sub
        Dim vec(18) As Double

        Lreports.BorrarAqui()

        For nre As Integer = 0 To Lreports.dbh.Rows.Count - 1
            ' Columns 2 to 5 are summed here, a different layout from SumaProductosvendidos.
            If IsNumeric(Lreports.dbh.Item(2, nre).Value) Then vec(0) += CDbl(Lreports.dbh.Item(2, nre).Value)   'Total vendido
            If IsNumeric(Lreports.dbh.Item(3, nre).Value) Then vec(1) += CDbl(Lreports.dbh.Item(3, nre).Value)
            If IsNumeric(Lreports.dbh.Item(4, nre).Value) Then vec(2) += CDbl(Lreports.dbh.Item(4, nre).Value)   'Total Ventas 
            If IsNumeric(Lreports.dbh.Item(5, nre).Value) Then vec(3) += CDbl(Lreports.dbh.Item(5, nre).Value)
        Next

        Lreports.lbl1.Text = "Salidas"
        Lreports.lbl2.Text = "Total Salidas S/" & IVApais.ToString & Mone.ToString
        Lreports.lbl3.Text = "Total Costo " & Mone.ToString
        Lreports.lbl4.Text = "Total " & IVApais.ToString & " " & Mone.ToString
        Lreports.lbl5.Text = "Total Salidas + " & IVApais.ToString & " " & Mone.ToString

        Lreports.lblp1.Text = Math.Round(vec(0), 3)
        ' These totals go through My_Formati with decTot, while the quantity on lblp1 is only
        ' rounded to three places.
        Lreports.lblp2.Text = My_Formati(vec(1), decTot, 1)
        Lreports.lblp3.Text = My_Formati(vec(2), decTot, 1)
        Lreports.lblp4.Text = My_Formati(vec(3), decTot, 1)
        ' The final figure adds columns 3 and 5, matching the "Total Salidas +" caption.
        Lreports.lblp5.Text = My_Formati(vec(1) + vec(3), decTot, 1)
    End Sub


    Private Sub SumaMostSealed()

        If Lreports.dbh.RowCount = 0 Then Exit Sub

        ' Only three of the five slots are filled, from columns 8 to 10.
        Dim vec(4) As Double

        Lreports.BorrarAqui()

        For nre As Integer = 0 To Lreports.dbh.Rows.Count - 1
            If IsNumeric(Lreports.dbh.Item(8, nre).Value) Then vec(0) += CDbl(Lreports.dbh.Item(8, nre).Value)    'Cantidades
            If IsNumeric(Lreports.dbh.Item(9, nre).Value) Then vec(1) += CDbl(Lreports.dbh.Item(9, nre).Value)    'total salidas
            If IsNumeric(Lreports.dbh.Item(10, nre).Value) Then vec(2) += CDbl(Lreports.dbh.Item(10, nre).Value)  'costo
        Next

        Lreports.lbl1.Text = "T. Salidas"
        Lreports.lbl2.Text = "Total Salidas " & Mone.ToString
        Lreports.lbl3.Text = "Total Costo Sal. " & Mone.ToString

        Lreports.lblp1.Text = Math.Round(vec(0), 3)
        Lreports.lblp2.Text = Format(vec(1), "#,##0.00")
        Lreports.lblp3.Text = Format(vec(2), "#,##0.00")

    End Sub

    Private Sub sumaInformeServicios()
        If Lreports.dbh.RowCount = 0 Then Exit Sub

        Lreports.BorrarAqui()
        Dim vec(18) As Double

        For nre As Integer = 0 To Lreports.dbh.Rows.Count - 1

            ' Columns 4 to 6 are converted without an IsNumeric check, so each of those cells is
            ' expected to hold a number. Only column 7 is guarded.
            vec(0) += CDbl(Lreports.dbh.Item(4, nre).Value)    'Cantidades
            vec(1) += CDbl(Lreports.dbh.Item(5, nre).Value)    'total salidas
            vec(2) += CDbl(Lreports.dbh.Item(6, nre).Value)    'costo
            If IsNumeric(Lreports.dbh.Item(7, nre).Value) Then vec(3) += CDbl(Lreports.dbh.Item(7, nre).Value) ' salidas con uso interno

        Next

        Lreports.lbl1.Text = "Salidas Uni."
        Lreports.lbl2.Text = "Costo Salidas Sin/" & IVApais.ToString & Mone.ToString
        Lreports.lbl3.Text = "Total Salidas " & Mone.ToString
        Lreports.lbl4.Text = "Total " & IVApais.ToString & " " & Mone.ToString
        Lreports.lbl5.Text = "Total Salidas + " & IVApais.ToString & " " & Mone.ToString


        Lreports.lblp1.Text = Math.Round(vec(0), 3)
        Lreports.lblp2.Text = Format(vec(1), "#,##0.00")
        Lreports.lblp3.Text = Format(vec(2), "#,##0.00")
        Lreports.lblp4.Text = Format(CDbl(vec(3)), "#,##0.00")
        ' The combined total adds column 6 and column 7, e.g. 200 + 32 gives "232.00".
        Lreports.lblp5.Text = Format(vec(2) + vec(3), "#,##0.00")

    End Sub
    Private Sub SumaInformeRemovidosVenta()
        If Lreports.dbh.RowCount = 0 Then Exit Sub

        Dim vec(18) As Double
        Lreports.BorrarAqui()

        For nre As Integer = 0 To Lreports.dbh.Rows.Count - 1

            ' Only quantity (column 2) and amount (column 6) are totalled. Columns 3 to 5 are
            ' ignored.
            If IsNumeric(Lreports.dbh.Item(2, nre).Value) Then vec(0) += CDbl(Lreports.dbh.Item(2, nre).Value)    'Total vendido
            If IsNumeric(Lreports.dbh.Item(6, nre).Value) Then vec(1) += CDbl(Lreports.dbh.Item(6, nre).Value)    'Total Ventas Mostrador
        Next

        Lreports.lbl1.Text = "Cantidades"
        Lreports.lbl2.Text = "Total " & Mone.ToString


        Lreports.lblp1.Text = Math.Round(vec(0), 3)
        Lreports.lblp2.Text = Format(vec(1), "#,##0.00")

    End Sub
    Private Sub SumaVendedoresDiario()
        If Lreports.dbh.RowCount = 0 Then Exit Sub

        Dim vec(18) As Double

        Lreports.BorrarAqui()

        For nre As Integer = 0 To Lreports.dbh.Rows.Count - 1
            If IsNumeric(Lreports.dbh.Item(1, nre).Value) Then vec(0) += CDbl(Lreports.dbh.Item(1, nre).Value)    'Total vendido
            If IsNumeric(Lreports.dbh.Item(2, nre).Value) Then vec(1) += CDbl(Lreports.dbh.Item(2, nre).Value)    'Total Ventas 
        Next

        ' The "Total vendido" caption sits over lblp1, which shows the column 1 sum. "Total
        ' Piezas" sits over lblp2, which shows the column 2 sum.
        Lreports.lbl1.Text = "Total vendido " & Mone.ToString
        Lreports.lbl2.Text = "Total Piezas "

        ' The sum is assigned unrounded and unformatted, so its text is the default Double
        ' conversion.
        Lreports.lblp1.Text = vec(0)
        Lreports.lblp2.Text = Format(vec(1), "#,##0.00")

    End Sub


    Private Sub Suma_Inf_ProdVendidosEnRango()
        If Lreports.dbh.RowCount = 0 Then Exit Sub

        Lreports.BorrarAqui()

        Dim vec(4) As Double
        For nre As Integer = 0 To Lreports.dbh.Rows.Count - 1
            ' Columns 5 to 8 are summed. Then lblp2 takes column 7 and lblp3 takes column 6, so
            ' the output order differs from the column order.
            If IsNumeric(Lreports.dbh.Item(5, nre).Value) Then vec(0) += CDbl(Lreports.dbh.Item(5, nre).Value)     'Total Cantidades
            If IsNumeric(Lreports.dbh.Item(6, nre).Value) Then vec(1) += CDbl(Lreports.dbh.Item(6, nre).Value)
            If IsNumeric(Lreports.dbh.Item(7, nre).Value) Then vec(2) += CDbl(Lreports.dbh.Item(7, nre).Value)     'Total Ventas
            If IsNumeric(Lreports.dbh.Item(8, nre).Value) Then vec(3) += CDbl(Lreports.dbh.Item(8, nre).Value)
        Next

        Lreports.lbl1.Text = "Salidas Prd."
        Lreports.lbl2.Text = "Total Costo " & Mone.ToString
        Lreports.lbl3.Text = "Total Salidas S/" & IVApais.ToString & " " & Mone.ToString
        Lreports.lbl4.Text = "Total " & IVApais.ToString & " " & Mone.ToString
        Lreports.lbl5.Text = "Total Salidas + " & IVApais.ToString & " " & Mone.ToString

        Lreports.lblp1.Text = Math.Round(vec(0), 3)
        Lreports.lblp2.Text = Format(vec(2), "#,##0.00")
        Lreports.lblp3.Text = Format(vec(1), "#,##0.00")
        Lreports.lblp4.Text = Format(vec(3), "#,##0.00")
        ' The last figure adds columns 8 and 6, e.g. 40 + 250 gives "290.00".
        Lreports.lblp5.Text = Format(vec(3) + vec(1), "#,##0.00")

    End Sub
    Private Sub SumaProd_aj_Ing()

        If Lreports.dbh.RowCount = 0 Then Exit Sub

        Dim vec(18) As Double

        Lreports.BorrarAqui()


        For nre As Integer = 0 To Lreports.dbh.Rows.Count - 1

            If IsNumeric(Lreports.dbh.Item(3, nre).Value) Then vec(0) += CDbl(Lreports.dbh.Item(3, nre).Value)  'Total Cantidades
            ' The cost total is weighted per row: column 4 times the column 3 quantity, e.g. 2.5 ×
            ' 5 adds 12.5. Only column 4 is tested with IsNumeric, so column 3 must also be
            ' numeric whenever column 4 is.
            If IsNumeric(Lreports.dbh.Item(4, nre).Value) Then vec(1) += CDbl(Lreports.dbh.Item(4, nre).Value) * CDbl(Lreports.dbh.Item(3, nre).Value)   'Total 

        Next

        Lreports.lbl1.Text = "Cantidades."
        Lreports.lbl2.Text = "Total Costo " & Mone.ToString

        Lreports.lblp1.Text = Math.Round(vec(0), 3)
        Lreports.lblp2.Text = Format(vec(1), "#,##0.00")


    End Sub

    Private Sub date1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles date1.ValueChanged
        ' The Focused guard limits the reload to changes the user makes. Values set from code,
        ' such as in Reportes_Load, do not rebuild the report.
        If Not date1.Focused Then Exit Sub

        ' Seleccionar runs before the list is rebuilt. Val turns the report number in lblavise
        ' into a number and yields 0 when the label text is not numeric.
        Seleccionar()
        aReportes_List(Val(lblavise.Text))

    End Sub

    Private Sub date2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles date2.ValueChanged
        ' Same guard and the same reload sequence as date1, so either end of the range refreshes
        ' the current report.
        If Not date2.Focused Then Exit Sub

        Seleccionar()
        aReportes_List(Val(lblavise.Text))

    End Sub

    Private Sub Reportes_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Focus is given to the form itself once it is visible.
        Me.Focus()
    End Sub

    Private Sub Reportes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lbltitulo.BackColor = MyColorDordaBex
        lbltitulo.Text = "Selección de Reportes Historicos"
        ' The report list starts empty on every load.
        LvReportes.Items.Clear()

        ' Both ends of the range start on the same day taken from main.lblfecaja. The handlers'
        ' Focused checks keep this from triggering a reload.
        date1.Text = main.lblfecaja.Text
        date2.Text = main.lblfecaja.Text

    End Sub
End Class
