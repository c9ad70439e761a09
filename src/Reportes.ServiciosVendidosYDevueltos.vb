' Two functions load a tab-separated result file into the grid Lreports.dbh: one for items sold
' and one for items voided. Each rebuilds the same twenty columns, then reads the file line by
' line. For each line it pads the fields, turns the type code into a label, works out a commission
' amount and adds one grid row. It then calls SumaProductosvendidos. Both share file number 1 and
' the grid, so their columns must be added before any row and the file is closed in Finally.
Partial Public Class Reportes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads RGlobaL &amp; Empfolder &amp; "Data\fSP-IN" &amp; nfile &amp; ".Res". Returns True
    ''' only after every line is loaded and SumaProductosvendidos has run. Any exception returns
    ''' False, such as a missing file or a field CDbl cannot convert, and rows added before it stay
    ''' in the grid.
    ''' </summary>
    Friend Function Inf_ServiciosVendidosporDia(ByVal nfile As String) As Boolean
        Dim filenameR As String = RGlobaL & Empfolder & "Data\fSP-IN" & nfile & ".Res"
        Dim SB As New System.Text.StringBuilder
        Dim TS2() As String
        Dim NPV As Double
        Try
            ' Columns and rows are cleared first so no layout from an earlier report stays behind;
            ' the integer first argument becomes the column name as text, so columns are named "0"
            ' to "19".
            Lreports.dbh.Columns.Clear()
            Lreports.dbh.Rows.Clear()
            Lreports.dbh.Columns.Add(0, "Codigo")
            Lreports.dbh.Columns.Add(1, "Producto")
            Lreports.dbh.Columns.Add(2, "ID Depart")
            Lreports.dbh.Columns.Add(3, "Departamento")
            Lreports.dbh.Columns.Add(4, "ID Provee")
            Lreports.dbh.Columns.Add(5, "Proveedor")
            Lreports.dbh.Columns.Add(6, IVApais.ToString)
            Lreports.dbh.Columns.Add(7, "Salidas")
            Lreports.dbh.Columns.Add(8, "Total Salidas S/" & IVApais.ToString & " " & Mone.ToString)
            Lreports.dbh.Columns.Add(9, "Total Costo " & Mone.ToString)

            Lreports.dbh.Columns.Add(10, "Tipo Producto")
            Lreports.dbh.Columns.Add(11, "Existencia Actual")

            Lreports.dbh.Columns.Add(12, "Id Line")
            Lreports.dbh.Columns.Add(13, "Linea")
            Lreports.dbh.Columns.Add(14, "Id Marca")
            Lreports.dbh.Columns.Add(15, "Marca")
            Lreports.dbh.Columns.Add(16, "Referencia")
            Lreports.dbh.Columns.Add(17, "Comisión %")
            Lreports.dbh.Columns.Add(18, "Total Comision " & Mone.ToString)
            Lreports.dbh.Columns.Add(19, "Total " & IVApais.ToString & " " & Mone.ToString)

            ' These indices rely on the Add order above; inserting a column shifts which ones get
            ' right alignment.
            Lreports.dbh.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.dbh.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.dbh.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.dbh.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.dbh.Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            ' File number 1 is fixed, so this must not run while another reader holds number 1
            ' open.
            FileOpen(1, filenameR, OpenMode.Input)
            Do While Not EOF(1) ' Leer una línea del archivo
                ReDim TS2(22)
                SB.Length = 0
                SB.Append(LineInput(1))
                ' Ten extra tabs pad short lines: a line of k fields yields k+9 items, so at least
                ' 10 fields are needed to reach index 18, and missing trailing fields become empty
                ' strings.
                TS2 = Split(SB.ToString & vbTab & vbTab & vbTab & vbTab _
                            & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab, vbTab)
                ' Field 10 is the type code; code "1" and unknown codes zero both stock (11) and
                ' cost (9), while "0" and "2" keep them.
                Select Case TS2(10)
                    Case "1"
                        TS2(10) = "1 - Compuesto"
                        TS2(11) = "0"
                        TS2(9) = "0"
                    Case "0"
                        TS2(10) = "0 - Producto"
                    Case "2"
                        TS2(10) = "2 - Materia Prima"
                    Case Else
                        TS2(10) = "No definido"
                        TS2(11) = "0"
                        TS2(9) = "0"
                End Select
                ' The commission is field 17 times field 8, rounded to decRen places, and only
                ' when both are numbers above zero; for example 5 and 200.50 give 1002.5,
                ' otherwise it stays 0.
                NPV = 0
                If IsNumeric(TS2(17)) And IsNumeric(TS2(8)) Then
                    If CDbl(TS2(17)) > 0 And CDbl(TS2(8)) > 0 Then
                        NPV = Math.Round(CDbl(TS2(17)) * CDbl(TS2(8)), decRen)
                    End If
                End If
                ' Fields 8, 9 and 18 are formatted as "#,##0.00", so an empty or non-numeric value
                ' in them throws and ends the load with False. Fields after 18 are ignored.
                Lreports.dbh.Rows.Add(TS2(0), TS2(1), TS2(2), TS2(3), TS2(4), TS2(5), TS2(6), TS2(7), _
                Format(CDbl(TS2(8)), "#,##0.00"), Format(CDbl(TS2(9)), "#,##0.00"), TS2(10), TS2(11), _
                TS2(12), TS2(13), TS2(14), TS2(15), TS2(16), TS2(17), NPV, Format(CDbl(TS2(18)), "#,##0.00"))
            Loop
            ' Runs only after the whole file is in the grid; an exception inside the loop skips
            ' it.
            SumaProductosvendidos()
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try
    End Function
    ''' <summary>
    ''' Same parsing as the sold report, but it reads fSP-EN files and labels columns 7 and 8 as
    ''' voided quantities. A change to the field layout must be made in both functions.
    ''' </summary>
    Friend Function Inf_ServiciosDevueltosporDia(ByVal nfile As String) As Boolean
        Dim filenameR As String = RGlobaL & Empfolder & "Data\fSP-EN" & nfile & ".Res"
        Dim SB As New System.Text.StringBuilder
        Dim TS2() As String
        Dim NPV As Double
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
            Lreports.dbh.Columns.Add(7, "Anulados")
            Lreports.dbh.Columns.Add(8, "Total Anulado S/" & IVApais.ToString & " " & Mone.ToString)
            Lreports.dbh.Columns.Add(9, "Total Costo " & Mone.ToString)
            Lreports.dbh.Columns.Add(10, "Tipo Producto")
            Lreports.dbh.Columns.Add(11, "Existencia Actual")

            Lreports.dbh.Columns.Add(12, "Id Line")
            Lreports.dbh.Columns.Add(13, "Linea")
            Lreports.dbh.Columns.Add(14, "Id Marca")
            Lreports.dbh.Columns.Add(15, "Marca")
            Lreports.dbh.Columns.Add(16, "Referencia")
            Lreports.dbh.Columns.Add(17, "Comisión %")
            Lreports.dbh.Columns.Add(18, "Total Comision " & Mone.ToString)
            Lreports.dbh.Columns.Add(19, "Total " & IVApais.ToString & " " & Mone.ToString)

            Lreports.dbh.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.dbh.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.dbh.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.dbh.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.dbh.Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            ' Shares file number 1 with the sold report, closed again in Finally.
            FileOpen(1, filenameR, OpenMode.Input)
            Do While Not EOF(1) ' Leer una línea del archivo
                ReDim TS2(22)
                SB.Length = 0
                SB.Append(LineInput(1))
                ' The same padding applies: lines with fewer than 10 fields leave field 18 empty
                ' and fail at CDbl.
                TS2 = Split(SB.ToString & vbTab & vbTab & vbTab & vbTab _
                            & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab, vbTab)
                Select Case TS2(10)
                    Case "1"
                        TS2(10) = "1 - Compuesto"
                        TS2(11) = "0"
                        TS2(9) = "0"
                    Case "0"
                        TS2(10) = "0 - Producto"
                    Case "2"
                        TS2(10) = "2 - Materia Prima"
                    Case Else
                        TS2(10) = "No definido"
                        TS2(11) = "0"
                        TS2(9) = "0"
                End Select
                ' The commission rule is the same as in the sold report: both fields must be
                ' positive numbers.
                NPV = 0
                If IsNumeric(TS2(17)) And IsNumeric(TS2(8)) Then
                    If CDbl(TS2(17)) > 0 And CDbl(TS2(8)) > 0 Then
                        NPV = Math.Round(CDbl(TS2(17)) * CDbl(TS2(8)), decRen)
                    End If
                End If
                Lreports.dbh.Rows.Add(TS2(0), TS2(1), TS2(2), TS2(3), TS2(4), TS2(5), TS2(6), TS2(7), _
                Format(CDbl(TS2(8)), "#,##0.00"), Format(CDbl(TS2(9)), "#,##0.00"), TS2(10), TS2(11), _
                TS2(12), TS2(13), TS2(14), TS2(15), TS2(16), TS2(17), NPV, Format(CDbl(TS2(18)), "#,##0.00"))
            Loop
            ' The same totalling routine runs for voided items once all rows are loaded.
            SumaProductosvendidos()
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try

    End Function
End Class
