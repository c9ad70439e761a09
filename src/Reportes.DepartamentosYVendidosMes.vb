' Fills the report grid Lreports.dbh from tab-separated .Res files in the company Data folder,
' each method preferring the file whose name starts with "f" and otherwise using the same name
' without it. Each method clears the grid's columns and rows, builds headers whose money and tax
' labels come from Mone and IVApais, then reads the file line by line through legacy file number
' 1, which no caller may hold open at the same time. Only rows whose outflow quantity passes a
' numeric test are added, and then a totaling routine runs over the loaded grid. The product
' ranking method first loads the whole filtered list into dbhResult, sorts it, and copies only the
' top rows into dbh. Any exception makes a method return False; success returns True.
Imports System.Drawing.Printing
Imports System.Text


Partial Public Class Reportes
    Inherits Form

    Friend Function Informe25(ByVal nfile As String) As Boolean
        Dim nom As String = RGlobaL & Empfolder & "Data\fDD-SA" & nfile & ".Res"
        ' If neither file exists, FileOpen below throws and the method returns False.
        If Not My.Computer.FileSystem.FileExists(nom) Then nom = RGlobaL & Empfolder & "Data\DD-SA" & nfile & ".Res"
        Dim feed As New StringBuilder
        Try
            Lreports.dbh.Columns.Clear()
            Lreports.dbh.Rows.Clear()
            Lreports.dbh.Columns.Add(0, "ID Proveedor")
            Lreports.dbh.Columns.Add(1, "Proveedor")
            Lreports.dbh.Columns.Add(2, "Salidas")
            Dim FieldTotal As String
            ' yesIva only changes the header text between "C/" and "S/"; the stored amounts are
            ' shown unchanged in both cases.
            If yesIva Then
                FieldTotal = "Total Salidas C/" & IVApais.ToString & " " & Mone.ToString
            Else
                FieldTotal = "Total Salidas S/" & IVApais.ToString & " " & Mone.ToString
            End If
            Lreports.dbh.Columns.Add(3, FieldTotal)
            Lreports.dbh.Columns.Add(4, "Costo Salidas " & Mone.ToString)
            Lreports.dbh.Columns.Add(5, IVApais.ToString)
            Lreports.dbh.Columns.Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.dbh.Columns.Item(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            FileOpen(1, nom, OpenMode.Input)
            While Not EOF(1)
                ' Split replaces this array, so its size sets no minimum: a line with fewer than
                ' six fields fails at campos(4) or campos(5), and the whole report returns False.
                Dim campos(6) As String
                feed.Length = 0
                feed.Append(LineInput(1))
                campos = Split(feed.ToString, vbTab)
                ' Columns 4 and 2 default to 0 so CDbl cannot fail on them; column 3 has no such
                ' default, so a non-numeric value there ends the report with False.
                If Not IsNumeric(campos(4)) Then campos(4) = 0
                If Not IsNumeric(campos(2)) Then campos(2) = 0
                ' Only rows with a positive outflow count are shown; a count of "0" or any
                ' non-numeric text becomes 0 and the row is skipped.
                If CDbl(campos(2)) > 0 Then
                    Lreports.dbh.Rows.Add(campos(0), campos(1), campos(2), Format(CDbl(campos(3)), "#,##0.00"), Format(CDbl(campos(4)), "#,##0.00"), campos(5))
                End If
            End While
            ' Totals are computed from the rows just added, so this call must come after the loop.
            suma_DepMarProv_mensual()
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try
    End Function

    ''' <summary>
    ''' hp1 picks the grouping: 1 brands, 2 suppliers, 3 subdepartments, any other value
    ''' departments; the same value chooses both the file prefix here and the header labels below,
    ''' so the two If chains must be kept in step.
    ''' </summary>
    Friend Function Inf_DepMarProv_diario(ByVal nfile As String, ByVal hp1 As Short) As Boolean
        Dim nom As String

        If hp1 = 1 Then
            nom = RGlobaL & Empfolder & "Data\fMMM-RCX" & nfile & ".Res"
            If Not My.Computer.FileSystem.FileExists(nom) Then nom = RGlobaL & Empfolder & "Data\MMM-RCX" & nfile & ".Res"
        ElseIf hp1 = 2 Then
            nom = RGlobaL & Empfolder & "Data\fPPP-SRX" & nfile & ".Res"
            If Not My.Computer.FileSystem.FileExists(nom) Then nom = RGlobaL & Empfolder & "Data\PPP-SRX" & nfile & ".Res"
        ElseIf hp1 = 3 Then
            nom = RGlobaL & Empfolder & "Data\fDDS-UBX" & nfile & ".Res"
            If Not My.Computer.FileSystem.FileExists(nom) Then nom = RGlobaL & Empfolder & "Data\DDS-UBX" & nfile & ".Res"
        Else
            nom = RGlobaL & Empfolder & "Data\fDDD-SAX" & nfile & ".Res"
            If Not My.Computer.FileSystem.FileExists(nom) Then nom = RGlobaL & Empfolder & "Data\DDD-SAX" & nfile & ".Res"
        End If

        Dim feed As New StringBuilder
        Try
            Lreports.dbh.Columns.Clear()
            Lreports.dbh.Rows.Clear()
            Dim c1 As String
            Dim C2 As String

            If hp1 = 1 Then
                c1 = "ID Marca"
                C2 = "Marcas"
            ElseIf hp1 = 2 Then
                c1 = "ID Provee."
                C2 = "Proveedor"
            ElseIf hp1 = 3 Then
                c1 = "ID Sub Depart."
                C2 = "Sub Departamento"
            Else
                c1 = "ID Depart."
                C2 = "Departamento"
            End If

            Lreports.dbh.Columns.Add(0, c1)
            Lreports.dbh.Columns.Add(1, C2)
            Lreports.dbh.Columns.Add(2, "Salidas")
            ' Unlike Informe25, this header always reads "S/" whatever yesIva holds.
            Dim FieldTotal As String = "Total Salidas S/" & IVApais.ToString & " " & Mone.ToString
            Lreports.dbh.Columns.Add(3, FieldTotal)
            Lreports.dbh.Columns.Add(4, "Costo Salidas " & Mone.ToString)
            Lreports.dbh.Columns.Add(5, "Total " & IVApais.ToString & " " & Mone.ToString)
            Lreports.dbh.Columns.Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.dbh.Columns.Item(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.dbh.Columns.Item(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            FileOpen(1, nom, OpenMode.Input)
            While Not EOF(1)
                Dim campos(8) As String
                feed.Length = 0
                feed.Append(LineInput(1))
                ' The appended tab, 0, tab supplies column 5 when a line has only five fields:
                ' "7<TAB>Bebidas<TAB>12<TAB>350.5<TAB>210" splits into six entries with campos(5)
                ' = "0", so the tax total shows 0. A four-field line leaves campos(5) empty, and
                ' CDbl then fails.
                campos = Split(feed.ToString & vbTab & 0 & vbTab, vbTab)
                If Not IsNumeric(campos(4)) Then campos(4) = 0
                If Not IsNumeric(campos(2)) Then campos(2) = 0
                If CDbl(campos(2)) > 0 Then
                    ' Unlike Informe25, the three amount columns pass through My_Formati with
                    ' decTot instead of a fixed format string.
                    Lreports.dbh.Rows.Add(campos(0), campos(1), campos(2), _
                                          My_Formati(CDbl(campos(3)), decTot, 1), My_Formati(CDbl(campos(4)), decTot, 1), My_Formati(CDbl(campos(5)), decTot, 1))
                End If
            End While
            suma_DepMarProv_mensual()
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try
    End Function

    ''' <summary>
    ''' With condiciona True only products with outflow above 0 are kept; with False only products
    ''' with outflow exactly 0. Lines whose column 11 is not numeric are dropped either way.
    ''' </summary>
    Friend Function Inf_ProductosMostSealedMonth(ByVal nfile As String, ByVal condiciona As Boolean) As Boolean
        Dim nom As String = RGlobaL & Empfolder & "Data\fR-IN" & nfile & ".Res"
        If Not My.Computer.FileSystem.FileExists(nom) Then
            nom = RGlobaL & Empfolder & "Data\R-IN" & nfile & ".Res"
        End If
        Dim feed As New StringBuilder
        ' dbhResult holds the full filtered list used for sorting; dbh later receives only the
        ' displayed subset.
        Lreports.dbhResult.Columns.Clear()
        Lreports.dbhResult.Rows.Clear()

        Lreports.dbhResult.Columns.Add(0, "Codigo")
        Lreports.dbhResult.Columns.Add(1, "Producto")
        Lreports.dbhResult.Columns.Add(2, "ID Depart")
        Lreports.dbhResult.Columns.Add(3, "Departamento")
        Lreports.dbhResult.Columns.Add(4, "ID Provee")
        Lreports.dbhResult.Columns.Add(5, "Proveedor")
        Lreports.dbhResult.Columns.Add(6, IVApais.ToString)
        Lreports.dbhResult.Columns.Add(7, "Inventario Inicial")
        Lreports.dbhResult.Columns.Add(8, "Costo Inicial " & Mone.ToString)
        Lreports.dbhResult.Columns.Add(9, "Costo Promedio " & Mone.ToString)
        Lreports.dbhResult.Columns.Add(10, "Entradas")
        Lreports.dbhResult.Columns.Add(11, "Salidas")
        ' Programmatic sort mode means a header click does not sort column 11 as text; the numeric
        ' sort is applied in code after loading.
        Lreports.dbhResult.Columns.Item(11).SortMode = DataGridViewColumnSortMode.Programmatic
        Lreports.dbhResult.Columns.Add(12, "Ajustado")
        Lreports.dbhResult.Columns.Add(13, "Existencia actual")
        Lreports.dbhResult.Columns.Add(14, "Costo Entradas " & Mone.ToString)
        Lreports.dbhResult.Columns.Add(15, "Total Salidas" & Mone.ToString)
        Lreports.dbhResult.Columns.Add(16, "Costo Salidas" & Mone.ToString)
        Try
            FileOpen(1, nom, OpenMode.Input)
            While Not EOF(1)
                Dim campos(22) As String
                feed.Length = 0
                feed.Append(LineInput(1))
                ' Nine extra tabs make short lines split far enough: a three-field line gives
                ' twelve entries, so campos(11) exists but is empty and fails IsNumeric. A numeric
                ' campos(11) means the line had at least twelve fields, giving at least 21 entries
                ' and a valid campos(16).
                campos = Split(feed.ToString & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab, vbTab)
                If IsNumeric(campos(11)) Then
                    ' Only column 16 gets a default of 0; columns 9 and 15 are later passed to
                    ' CDbl unchanged, so a non-numeric value there makes the second stage return
                    ' False.
                    If Not IsNumeric(campos(16)) Then campos(16) = 0
                    If condiciona Then
                        If CDbl(campos(11)) > 0 Then
                            Lreports.dbhResult.Rows.Add(campos(0), campos(1), campos(2), campos(3), campos(4), campos(5), campos(6), campos(7), campos(8), _
                                                        campos(9), campos(10), campos(11), campos(12), campos(13), campos(14), campos(15), campos(16))
                        End If
                    Else
                        If CDbl(campos(11)) = 0 Then
                            Lreports.dbhResult.Rows.Add(campos(0), campos(1), campos(2), campos(3), campos(4), campos(5), campos(6), campos(7), campos(8), _
                                                        campos(9), campos(10), campos(11), campos(12), campos(13), campos(14), campos(15), campos(16))
                        End If
                    End If

                End If

            End While
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try

        ' When nothing passes the filter, the method returns before touching dbh, so dbh keeps
        ' whatever report it showed before.
        If Lreports.dbhResult.RowCount < 1 Then Return False
        ' The comparer gets descending order on column 11, placing the highest outflow first, so
        ' the copy below takes the top sellers.
        If Lreports.dbhResult.Rows.Count > 0 Then Lreports.dbhResult.Sort(New OrdenarColumnaNumerica(SortOrder.Descending, 11))
        Try
            Lreports.dbh.Columns.Clear()
            Lreports.dbh.Rows.Clear()
            Lreports.dbh.Columns.Add(0, "Codigo")
            Lreports.dbh.Columns.Add(1, "Producto")
            Lreports.dbh.Columns.Add(2, "ID Depart")
            Lreports.dbh.Columns.Add(3, "Departamento")
            Lreports.dbh.Columns.Add(4, "ID Provee")
            Lreports.dbh.Columns.Add(5, "Proveedor")
            Lreports.dbh.Columns.Add(6, IVApais.ToString)
            Lreports.dbh.Columns.Add(7, "Costo Promedio " & Mone.ToString)
            Lreports.dbh.Columns.Add(8, "Salidas")
            Dim FieldTotal As String
            If yesIva Then
                FieldTotal = "Total Salidas C/" & IVApais.ToString & " " & Mone.ToString
            Else
                FieldTotal = "Total Salidas S/" & IVApais.ToString & " " & Mone.ToString
            End If
            Lreports.dbh.Columns.Add(9, FieldTotal)
            Lreports.dbh.Columns.Add(10, "Costo Salidas" & Mone.ToString)
            Lreports.dbh.Columns.Item(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.dbh.Columns.Item(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.dbh.Columns.Item(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' The last index is capped at 80, so at most 81 rows are copied: 200 result rows give
            ' rows 0 to 80, while 30 rows give ij = 29 and all 30 are copied.
            Dim ij As Integer = Lreports.dbhResult.RowCount - 1
            If ij > 80 Then ij = 80
            For i As Integer = 0 To ij
                ' Source columns 9, 11, 15 and 16 (average cost, outflow, total and outflow cost)
                ' fill display columns 7 to 10; the file-level columns such as initial stock and
                ' entries are left out.
                Lreports.dbh.Rows.Add(Lreports.dbhResult.Item(0, i).Value, Lreports.dbhResult.Item(1, i).Value, Lreports.dbhResult.Item(2, i).Value, Lreports.dbhResult.Item(3, i).Value, _
                                        Lreports.dbhResult.Item(4, i).Value, Lreports.dbhResult.Item(5, i).Value, Lreports.dbhResult.Item(6, i).Value, _
                                        Format(CDbl(Lreports.dbhResult.Item(9, i).Value), "#,##0.00"), Lreports.dbhResult.Item(11, i).Value, _
                                        Format(CDbl(Lreports.dbhResult.Item(15, i).Value), "#,##0.00"), Format(CDbl(Lreports.dbhResult.Item(16, i).Value), "#,##0.00"))
            Next
            ' Totals cover only the copied rows, not the full list in dbhResult.
            SumaMostSealed()
            Return True
        Catch ex As Exception
            ' No FileClose is needed here because the Finally above has already closed file 1.
            Return False
        End Try

    End Function

End Class
