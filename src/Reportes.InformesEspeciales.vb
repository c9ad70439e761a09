' Builds a report of currency-exchange operations from a tab-separated data file into the shared
' report grid, then fills summary labels. Inf_EspecialesAll resets the grid columns, reads each
' line, keeps only the lines that pass its operation or date filter, and adds them as rows.
' Suma_Especial then totals the coin and exchanged-value columns and shows a weighted average.
Imports System.Text
Partial Public Class Reportes
    Inherits Form

    Friend Function Inf_EspecialesAll(ByVal nfile As String, ByVal intlo As String, Optional ByVal fechaexacta As String = "") As Boolean
        Dim File As String = RGlobaL & Empfolder & "Servicios\SpDifMoney" & nfile & ".dat"
        Dim b As New StringBuilder
        Dim Partir() As String
        Try
            Lreports.BorrarAqui()
            Lreports.dbh.Columns.Clear()
            Lreports.dbh.Rows.Clear()
            Lreports.dbh.Columns.Add(0, "Fecha")
            Lreports.dbh.Columns.Add(1, "Moneda")
            Lreports.dbh.Columns.Add(2, "Valor Moneda")
            Lreports.dbh.Columns.Add(3, "Valor Cambio " & Mone.ToString)
            Lreports.dbh.Columns.Add(4, "Valor Total " & Mone.ToString)
            Lreports.dbh.Columns.Add(5, "Operación")
            Lreports.dbh.Columns.Add(6, "Concepto")
            Lreports.dbh.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.dbh.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            FileOpen(1, File, OpenMode.Input)
            Do While Not EOF(1)
                Dim Ok(8) As String
                b.Length = 0
                b.Append(LineInput(1))
                ' The first character of each line is dropped before splitting. Fields are then
                ' read as: 0 date, 1 operation, 2 currency, 3–5 amounts, 6 concept.
                Partir = Split(Mid(b.ToString, 2), vbTab)
                Ok = Partir
                Dim Inter As Boolean = False
                If intlo = Ok(1) Then Inter = True
                ' A non-empty fechaexacta overrides the operation match, so only the date decides.
                ' For example, with intlo "Compra" and a matching date, a "Venta" line is still
                ' kept.
                If Not fechaexacta = "" Then
                    If fechaexacta = Ok(0) Then
                        Inter = True
                    Else
                        Inter = False
                    End If
                End If
                If Inter = True Then
                    ' A line with fewer than seven fields or a non-numeric amount throws, and the
                    ' function returns False.
                    Lreports.dbh.Rows.Add(Ok(0), Ok(2), My_Formati(CDbl(Ok(3)), decTot), My_Formati(CDbl(Ok(4)), decTot), My_Formati(CDbl(Ok(5)), decTot), Ok(1), Ok(6))
                End If
            Loop
            FileClose(1)
            Suma_Especial()

            ' Returns True only when at least one line passed the filter.
            Return Lreports.dbh.RowCount > 0
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try
    End Function
    Private Sub Suma_Especial()
        If Lreports.dbh.RowCount = 0 Then Exit Sub
        Dim VR(5) As Double
        Dim ntalos As Integer
        Lreports.BorrarAqui()
        For ntalos = 0 To Lreports.dbh.Rows.Count - 1
            If IsNumeric(Lreports.dbh.Item(2, ntalos).Value) Then VR(0) += CDbl(Lreports.dbh.Item(2, ntalos).Value)
            If IsNumeric(Lreports.dbh.Item(4, ntalos).Value) Then VR(1) += CDbl(Lreports.dbh.Item(4, ntalos).Value)
        Next
        Lreports.lbl1.Text = "Operaciones"
        Lreports.lbl3.Text = "Total Monedas "
        Lreports.lbl4.Text = "Total al Cambio " & Mone.ToString
        Lreports.lbl5.Text = "T. Valor Promedio " & Mone.ToString
        ' After the For loop, ntalos equals the row count. Three rows run 0 to 2, and ntalos exits
        ' as 3.
        Lreports.lblp1.Text = ntalos
        Lreports.lblp3.Text = My_Formati(VR(0), decTot)
        Lreports.lblp4.Text = My_Formati(VR(1), decTot)

        ' The average is the exchanged total divided by the coin total, for example 300 / 150 = 2.
        Dim Entero As Double = VR(1) / VR(0)
        Lreports.lblp5.Text = My_Formati(Entero, decTot)
    End Sub
End Class
