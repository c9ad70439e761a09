Imports System.Drawing.Printing

Partial Public Class AjLista
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Grid, columns and next row of the list being printed by imprimirtodos.
    ''' </summary>
    Dim gridImpreso As DataGridView
    Dim columnasImpresas() As Integer
    Dim filaImpresa As Integer
    Dim paginaImpresa As Integer

    ''' <summary>
    ''' Totals of the list being adjusted (db1): stock before, adjusted and after, committed and in
    ''' production, and the cost before, adjusted and after.
    ''' </summary>
    Private Sub Sumar_AjustesenLinea()
        SumarEnEtiquetas(db1, {17, 18, 19, 14, 16, 22, 23, 24}, 5)
    End Sub

    ''' <summary>
    ''' Totals of the applied adjustments (db2): stock before, entered, adjusted and after, and the
    ''' cost of each; the export of the history writes these eight totals.
    ''' </summary>
    Private Sub Sumar_AjustesHistoricos()
        SumarEnEtiquetas(db2, {8, 9, 10, 11, 12, 13, 14, 15}, 4)
    End Sub

    ''' <summary>
    ''' Writes the header of each column in l1 to l8 and the sum of its numeric cells in e1 to e8.
    ''' Columns from primerCosto on are amounts and keep decTot decimals; the others are quantities.
    ''' </summary>
    Private Sub SumarEnEtiquetas(ByVal dgv As DataGridView, ByVal columnas() As Integer, ByVal primerCosto As Integer)
        Dim titulos() As Label = {l1, l2, l3, l4, l5, l6, l7, l8}
        Dim valores() As Label = {e1, e2, e3, e4, e5, e6, e7, e8}
        For k As Integer = 0 To columnas.Length - 1
            If columnas(k) > dgv.Columns.Count - 1 Then Exit Sub
            Dim total As Double = 0
            For i As Integer = 0 To dgv.Rows.Count - 1
                If IsNumeric(dgv.Item(columnas(k), i).Value) Then total += CDbl(dgv.Item(columnas(k), i).Value)
            Next
            titulos(k).Text = dgv.Columns(columnas(k)).HeaderText
            If k >= primerCosto Then
                valores(k).Text = My_Formati(total, decTot, 1)
            Else
                valores(k).Text = Math.Round(total, 3)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Prints the whole list: 0 the list being adjusted, 1 the applied adjustments. dialogo True
    ''' asks for the printer and prints; False shows the preview.
    ''' </summary>
    Private Sub imprimirtodos(ByVal cual As Integer, ByVal dialogo As Boolean)
        If cual = 0 Then
            gridImpreso = db1
            columnasImpresas = {0, 1, 17, 18, 19, 20, 23, 24}
        Else
            gridImpreso = db2
            columnasImpresas = {0, 1, 8, 9, 10, 11, 14, 15}
        End If
        If gridImpreso.Rows.Count = 0 Then Exit Sub
        filaImpresa = 0
        paginaImpresa = 1
        Dim documento As New PrintDocument
        ControladorImpresion.Usar(documento)
        AddHandler documento.PrintPage, AddressOf Imprime_Ajustes
        Try
            If dialogo Then
                Dim dialogoImpresion As New PrintDialog
                dialogoImpresion.UseEXDialog = True
                dialogoImpresion.Document = documento
                If dialogoImpresion.ShowDialog() = Windows.Forms.DialogResult.OK Then documento.Print()
            Else
                Dim vista As New PrintPreviewDialog
                vista.Document = documento
                vista.ShowDialog()
            End If
        Catch ex As Exception
            MsgBox("No se puede imprimir, Error: " & ex.Message, MsgBoxStyle.Critical, "Error de impresora")
        End Try
    End Sub

    Private Sub Imprime_Ajustes(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Dim titulo As New Font("Arial", 11, FontStyle.Bold)
        Dim letra As New Font("Arial", 7, FontStyle.Regular)
        Dim derecha As New StringFormat() : derecha.Alignment = StringAlignment.Far
        Dim x As Single = ev.MarginBounds.Left
        Dim ancho As Single = ev.MarginBounds.Width
        Dim y As Single = ev.MarginBounds.Top

        ev.Graphics.DrawString(NombreEmpresa.ToString, titulo, Brushes.DarkBlue, x, y)
        ev.Graphics.DrawString("Pagina " & paginaImpresa & "   Fecha " & main.lblfecaja.Text, letra, Brushes.Black, x + ancho, y, derecha)
        y += titulo.GetHeight(ev.Graphics)
        If gridImpreso Is db1 Then
            ev.Graphics.DrawString("Listado de Inventario para Ajustar", titulo, Brushes.Black, x, y)
        Else
            ev.Graphics.DrawString("Listado de Inventario Ajustado", titulo, Brushes.Black, x, y)
        End If
        y += titulo.GetHeight(ev.Graphics) + 5

        ' The description takes the second and third eighths; each other column one eighth.
        Dim pasos() As Single = {0, 1, 3, 4, 5, 6, 7, 8}
        For k As Integer = 0 To columnasImpresas.Length - 1
            Dim encabezado As String = Microsoft.VisualBasic.Left(gridImpreso.Columns(columnasImpresas(k)).HeaderText, 18)
            If k < 2 Then
                ev.Graphics.DrawString(encabezado, letra, Brushes.Black, x + ancho * pasos(k) / 9, y)
            Else
                ev.Graphics.DrawString(encabezado, letra, Brushes.Black, x + ancho * (pasos(k) + 1) / 9, y, derecha)
            End If
        Next
        y += letra.GetHeight(ev.Graphics) + 3

        Do While filaImpresa < gridImpreso.Rows.Count
            For k As Integer = 0 To columnasImpresas.Length - 1
                Dim celda As String = CStr(gridImpreso.Item(columnasImpresas(k), filaImpresa).Value)
                If k < 2 Then
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left(celda, If(k = 0, 14, 40)), letra, Brushes.Black, x + ancho * pasos(k) / 9, y)
                Else
                    ev.Graphics.DrawString(celda, letra, Brushes.Black, x + ancho * (pasos(k) + 1) / 9, y, derecha)
                End If
            Next
            filaImpresa += 1
            y += letra.GetHeight(ev.Graphics) + 1
            If y >= ev.MarginBounds.Bottom Then Exit Do
        Loop

        If filaImpresa < gridImpreso.Rows.Count Then
            paginaImpresa += 1
            ev.HasMorePages = True
        Else
            y += letra.GetHeight(ev.Graphics)
            Dim titulos() As Label = {l1, l2, l3, l4, l5, l6, l7, l8}
            Dim valores() As Label = {e1, e2, e3, e4, e5, e6, e7, e8}
            For k As Integer = 0 To 7
                ev.Graphics.DrawString(titulos(k).Text & ": " & valores(k).Text, letra, Brushes.Black, x + ancho * (k Mod 4) / 4, y + (k \ 4) * (letra.GetHeight(ev.Graphics) + 1))
            Next
            filaImpresa = 0
            ev.HasMorePages = False
        End If
    End Sub

End Class
