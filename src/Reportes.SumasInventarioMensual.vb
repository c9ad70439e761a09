' Totals the rows of the grid Lreports.dbh into label pairs on Lreports, where each lblN gets a
' caption and the matching lblpN gets a summed value. It also loads a tab-separated .low file from
' the Ventas folder into a caller's DataGridView. Both summing routines skip cells that are not
' numeric, so blanks and text count as zero, and they exit before touching any label when the grid
' has no rows. Captions and values depend on the shared settings Mone, IVApais, SucurRed and
' decTot.
Imports System.Math
Imports System.Threading.Thread
Imports MySql.Data.MySqlClient
Imports System.IO
Imports Microsoft.VisualBasic
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Partial Public Class Reportes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sums columns 7 to 18 into totsum(0) to totsum(11) by offset, branch columns 19 and 20 into
    ''' totsum(12) and totsum(13), and column 22 into totsum(14). A slot whose condition is false
    ''' stays 0, so with SucurRed off lblp15 shows 0 and lblp16 shows 0.00.
    ''' </summary>
    Private Sub Suma_Inf_InvMensual()
        If Lreports.dbh.RowCount = 0 Then Exit Sub
        Dim totsum(18) As Double
        Dim i As Integer
        Lreports.BorrarAqui()
        For i = 0 To Lreports.dbh.Rows.Count - 1
            ' IsNumeric guards each addition, so an empty or text cell adds nothing instead of
            ' throwing.
            If IsNumeric(Lreports.dbh.Item(7, i).Value) Then totsum(0) += Lreports.dbh.Item(7, i).Value
            If IsNumeric(Lreports.dbh.Item(8, i).Value) Then totsum(1) += Lreports.dbh.Item(8, i).Value
            If IsNumeric(Lreports.dbh.Item(9, i).Value) Then totsum(2) += Lreports.dbh.Item(9, i).Value
            If IsNumeric(Lreports.dbh.Item(10, i).Value) Then totsum(3) += Lreports.dbh.Item(10, i).Value
            If IsNumeric(Lreports.dbh.Item(11, i).Value) Then totsum(4) += Lreports.dbh.Item(11, i).Value
            If IsNumeric(Lreports.dbh.Item(12, i).Value) Then totsum(5) += Lreports.dbh.Item(12, i).Value
            If IsNumeric(Lreports.dbh.Item(13, i).Value) Then totsum(6) += Lreports.dbh.Item(13, i).Value
            If IsNumeric(Lreports.dbh.Item(14, i).Value) Then totsum(7) += Lreports.dbh.Item(14, i).Value
            If IsNumeric(Lreports.dbh.Item(15, i).Value) Then totsum(8) += Lreports.dbh.Item(15, i).Value
            If IsNumeric(Lreports.dbh.Item(16, i).Value) Then totsum(9) += Lreports.dbh.Item(16, i).Value
            If IsNumeric(Lreports.dbh.Item(17, i).Value) Then totsum(10) += Lreports.dbh.Item(17, i).Value
            If IsNumeric(Lreports.dbh.Item(18, i).Value) Then totsum(11) += Lreports.dbh.Item(18, i).Value
            ' Columns 19 and 20 are read only when SucurRed is set, so a grid without those
            ' columns works when it is off.
            If SucurRed Then
                If IsNumeric(Lreports.dbh.Item(19, i).Value) Then totsum(12) += Lreports.dbh.Item(19, i).Value
                If IsNumeric(Lreports.dbh.Item(20, i).Value) Then totsum(13) += Lreports.dbh.Item(20, i).Value
            End If
            ' The tax column is read only when the grid is wider than 22 columns. Otherwise both
            ' tax labels show the untaxed figures, with tax as 0.
            If Lreports.dbh.ColumnCount > 22 Then
                If IsNumeric(Lreports.dbh.Item(22, i).Value) Then totsum(14) += Lreports.dbh.Item(22, i).Value
            End If
        Next

        Lreports.lbl1.Text = "Inv. Inicial Uni"
        Lreports.lbl2.Text = "Costo Inicial " & Mone.ToString
        Lreports.lbl4.Text = "Entradas Uni"
        Lreports.lbl5.Text = "Salidas Uni"
        Lreports.lbl6.Text = "Ajustado Uni"
        Lreports.lbl7.Text = "Exis. Actual Uni"
        Lreports.lbl8.Text = "Costo Entradas " & Mone.ToString
        Lreports.lbl9.Text = "Total Salidas " & Mone.ToString
        Lreports.lbl10.Text = "Costo Salidas " & Mone.ToString
        Lreports.lbl11.Text = "Costo Autocons " & Mone.ToString
        Lreports.lbl12.Text = "Costo Actual " & Mone.ToString
        Lreports.lbl13.Text = "Total " & IVApais.ToString & " " & Mone.ToString
        Lreports.lbl14.Text = "Total Salidas + " & IVApais.ToString & " " & Mone.ToString
        Lreports.lbl15.Text = "Enviado a Suc. "
        Lreports.lbl16.Text = "Total Enviado " & Mone.ToString

        ' Unit totals are rounded to three places and converted to text implicitly, so 12.34567
        ' shows as 12.346 and 5.0 shows as 5.
        Lreports.lblp1.Text = Math.Round(totsum(0), 3)
        ' The #,##0.00 pattern follows the current culture; under comma grouping, 1234.5 becomes
        ' 1,234.50.
        Lreports.lblp2.Text = Format(totsum(1), "#,##0.00")
        Lreports.lblp4.Text = Math.Round(totsum(3), 3)
        Lreports.lblp5.Text = Math.Round(totsum(4), 3)
        Lreports.lblp6.Text = Math.Round(totsum(5), 3)
        Lreports.lblp7.Text = Math.Round(totsum(6), 3)
        Lreports.lblp8.Text = Format(totsum(7), "#,##0.00")
        Lreports.lblp9.Text = Format(totsum(8), "#,##0.00")
        Lreports.lblp10.Text = Format(totsum(9), "#,##0.00")
        Lreports.lblp11.Text = Format(totsum(10), "#,##0.00")
        Lreports.lblp12.Text = Format(totsum(11), "#,##0.00")
        Lreports.lblp13.Text = Format(CType(totsum(14), Double), "#,##0.00")
        ' Adds the column 15 total to the tax total: 1500.50 plus 240.08 shows 1,740.58. Without
        ' the tax column this equals lblp9.
        Lreports.lblp14.Text = Format(totsum(8) + totsum(14), "#,##0.00")
        Lreports.lblp15.Text = Math.Round(totsum(12), 3)
        Lreports.lblp16.Text = Format(totsum(13), "#,##0.00")
    End Sub

    ''' <summary>
    ''' Uses the same summing scheme over columns 7, 8 and 10 to 24, into totsum(0), totsum(1) and
    ''' totsum(3) to totsum(17); column 9 is not read. Every column is read without a width check,
    ''' so the grid needs at least 25 columns, or Item throws on the first row.
    ''' </summary>
    Private Sub Suma_Inf_ProduccInvMensual()
        If Lreports.dbh.RowCount = 0 Then Exit Sub
        Dim totsum(20) As Double
        Dim i As Integer
        Lreports.BorrarAqui()
        For i = 0 To Lreports.dbh.Rows.Count - 1
            If IsNumeric(Lreports.dbh.Item(7, i).Value) Then totsum(0) += Lreports.dbh.Item(7, i).Value
            If IsNumeric(Lreports.dbh.Item(8, i).Value) Then totsum(1) += Lreports.dbh.Item(8, i).Value
            If IsNumeric(Lreports.dbh.Item(10, i).Value) Then totsum(3) += Lreports.dbh.Item(10, i).Value
            If IsNumeric(Lreports.dbh.Item(11, i).Value) Then totsum(4) += Lreports.dbh.Item(11, i).Value
            If IsNumeric(Lreports.dbh.Item(12, i).Value) Then totsum(5) += Lreports.dbh.Item(12, i).Value
            If IsNumeric(Lreports.dbh.Item(13, i).Value) Then totsum(6) += Lreports.dbh.Item(13, i).Value
            If IsNumeric(Lreports.dbh.Item(14, i).Value) Then totsum(7) += Lreports.dbh.Item(14, i).Value
            If IsNumeric(Lreports.dbh.Item(15, i).Value) Then totsum(8) += Lreports.dbh.Item(15, i).Value
            If IsNumeric(Lreports.dbh.Item(16, i).Value) Then totsum(9) += Lreports.dbh.Item(16, i).Value
            If IsNumeric(Lreports.dbh.Item(17, i).Value) Then totsum(10) += Lreports.dbh.Item(17, i).Value
            If IsNumeric(Lreports.dbh.Item(18, i).Value) Then totsum(11) += Lreports.dbh.Item(18, i).Value
            If IsNumeric(Lreports.dbh.Item(19, i).Value) Then totsum(12) += Lreports.dbh.Item(19, i).Value
            If IsNumeric(Lreports.dbh.Item(20, i).Value) Then totsum(13) += Lreports.dbh.Item(20, i).Value
            If IsNumeric(Lreports.dbh.Item(21, i).Value) Then totsum(14) += Lreports.dbh.Item(21, i).Value
            If IsNumeric(Lreports.dbh.Item(22, i).Value) Then totsum(15) += Lreports.dbh.Item(22, i).Value
            If IsNumeric(Lreports.dbh.Item(23, i).Value) Then totsum(16) += Lreports.dbh.Item(23, i).Value
            If IsNumeric(Lreports.dbh.Item(24, i).Value) Then totsum(17) += Lreports.dbh.Item(24, i).Value
        Next

        ' Captions mostly alternate a unit count and its money total; lbl13 is a money line with
        ' no quantity caption before it.
        Lreports.lbl1.Text = "Inv. Inicial"
        Lreports.lbl2.Text = "Costo Inicial " & Mone.ToString
        Lreports.lbl3.Text = "En Proceso"
        Lreports.lbl4.Text = "T. En Proceso " & Mone.ToString
        Lreports.lbl5.Text = "Producido"
        Lreports.lbl6.Text = "T. Producido " & Mone.ToString
        Lreports.lbl7.Text = "Terminado"
        Lreports.lbl8.Text = "T. Terminado " & Mone.ToString
        Lreports.lbl9.Text = "Entradas"
        Lreports.lbl10.Text = "T. Entradas " & Mone.ToString
        Lreports.lbl11.Text = "Salidas ventas"
        Lreports.lbl12.Text = "T. Costo salidas " & Mone.ToString
        Lreports.lbl13.Text = "T. salidas PVP " & Mone.ToString
        Lreports.lbl14.Text = "Ajustado"
        Lreports.lbl15.Text = "T. Ajustado " & Mone.ToString
        Lreports.lbl16.Text = "Exis. Actual"
        Lreports.lbl17.Text = "T. Exis. Actual " & Mone.ToString

        ' From lblp3 on, lblpN shows totsum(N), which is column N+7. Odd labels up to lblp11, plus
        ' lblp14 and lblp16, are unit counts; the rest go through My_Formati with decTot.
        Lreports.lblp1.Text = Math.Round(totsum(0), 3)
        Lreports.lblp2.Text = My_Formati(totsum(1), decTot, 1)
        Lreports.lblp3.Text = Math.Round(totsum(3), 3)
        Lreports.lblp4.Text = My_Formati(totsum(4), decTot, 1)
        Lreports.lblp5.Text = Math.Round(totsum(5), 3)
        Lreports.lblp6.Text = My_Formati(totsum(6), decTot, 1)
        Lreports.lblp7.Text = Math.Round(totsum(7), 3)
        Lreports.lblp8.Text = My_Formati(totsum(8), decTot, 1)
        Lreports.lblp9.Text = Math.Round(totsum(9), 3)
        Lreports.lblp10.Text = My_Formati(totsum(10), decTot, 1)
        Lreports.lblp11.Text = Math.Round(totsum(11), 3)
        Lreports.lblp12.Text = My_Formati(totsum(12), decTot, 1)

        Lreports.lblp13.Text = My_Formati(totsum(13), decTot, 1)
        Lreports.lblp14.Text = Math.Round(totsum(14), 3)
        Lreports.lblp15.Text = My_Formati(totsum(15), decTot, 1)
        Lreports.lblp16.Text = Math.Round(totsum(16), 3)
        Lreports.lblp17.Text = My_Formati(totsum(17), decTot, 1)
    End Sub

    ''' <summary>
    ''' Fills dgv1 from the file and returns True only when at least one line was read. Any ante
    ''' other than FCT returns False without reading, but only after the dated folder has been
    ''' created.
    ''' </summary>
    Private Function Inf_EncontrarItemsHere(ByVal nfile As String, ByVal ante As String, ByVal ndate As String, ByVal obju As Object) As Boolean
        Dim dgv1 = CType(obju, DataGridView)
        If Not My.Computer.FileSystem.DirectoryExists(RGlobaL & Empfolder & "Ventas\" & ndate) Then My.Computer.FileSystem.CreateDirectory(RGlobaL & Empfolder & "Ventas\" & ndate)
        ' ndate, ante and nfile are joined with no separator after ndate, so any backslash must
        ' come from ndate. If this file is absent, the path falls back to Ventas itself.
        Dim lcomp As String = RGlobaL & Empfolder & "Ventas\" & ndate & ante & nfile & ".low"
        If Not My.Computer.FileSystem.FileExists(lcomp) Then
            lcomp = RGlobaL & Empfolder & "Ventas\" & ante & nfile & ".low"
        End If
        Dim cref As String = ""
        If ante = "FCT" Then
            cref = ""
        Else
            Return False
        End If
        Try
            ' The file number is fixed at 1, so no other code may hold number 1 open during this
            ' call. If neither path exists, FileOpen throws before the grid is cleared, and the
            ' previous rows are left in the grid.
            FileOpen(1, lcomp, OpenMode.Input)
            dgv1.Rows.Clear()
            Dim Fila As New Correo
            Dim i As Integer = 0
            Do While Not (EOF(1))
                ' The declared size does not matter because Split returns a new array.
                Dim Fila_Actual(23) As String
                Dim aqui2 As String = Fila.DesEncriptarCadena(LineInput(1))
                ' Eight tabs are appended so that short lines still reach index 13. A line with k
                ' fields splits into k+8 parts, so it needs at least 6 fields. A shorter line, or
                ' a non-numeric value at index 3, 4 or 9 for CDbl, throws; the rows already added
                ' stay in the grid and the result is False.
                Fila_Actual = Split(aqui2 & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9), vbTab)
                dgv1.Rows.Add(Fila_Actual(0), Fila_Actual(1), Fila_Actual(2), Format(CDbl(Fila_Actual(3)), "#,##0.00"), Format(CDbl(Fila_Actual(4)), "#,##0.00"), Fila_Actual(5), Fila_Actual(6), Fila_Actual(7), Fila_Actual(8), Format(CDbl(Fila_Actual(9)), "#,##0.00"), Fila_Actual(10), Fila_Actual(11), Fila_Actual(12), Fila_Actual(13))
                i = i + 1
            Loop
            FileClose(1)

            If i > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            ' Finally runs even after the Return statements, so the file number is released on
            ' every exit from the Try.
            FileClose(1)
        End Try
    End Function

End Class
