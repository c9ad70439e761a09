' Loads a monthly inventory report from a tab-separated results file into the Lreports grid and
' tells the caller whether any rows were shown. Inf_InvMensual picks the primary file or a
' fallback, rebuilds the 29 grid columns, then reads the file line by line. For each line it can
' recompute cost columns from a weighted average, take tax out of fallback values, and keep or
' drop the line by the type code in field 21. When rows were added it hands off to
' Suma_Inf_InvMensual, and any conversion or file error ends in the Catch with False.
Imports MySql.Data.MySqlClient
Imports System.Text
Partial Public Class Reportes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' chupe picks rows by type field 21: 0 keeps types other than 1, 1 keeps only type 1, and any
    ''' other value keeps none, so the result is then False.
    ''' </summary>
    Friend Function Inf_InvMensual(ByVal nfile As String, Optional ByVal chupe As Single = 0) As Boolean
        ' Respaldo marks that the fallback R-IN file is being read, which later triggers the tax
        ' split.
        Dim Respaldo As Boolean

        Dim sfile As String = RGlobaL & Empfolder & "Data\fR-IN" & nfile & ".Res"
        If My.Computer.FileSystem.FileExists(sfile) = False Then
            ' The fallback's existence is not checked; if it is missing, FileOpen throws and the
            ' Catch returns False.
            sfile = RGlobaL & Empfolder & "Data\R-IN" & nfile & ".Res"
            Respaldo = True
        End If

        Dim fila As StringBuilder = New StringBuilder()
        Dim Car() As String

        Try
            With Lreports
                ' Clearing first keeps a repeated call from stacking columns or rows from the
                ' previous report.
                .dbh.Columns.Clear()
                .dbh.Rows.Clear()

                .dbh.Columns.Add(0, "Codigo")
                .dbh.Columns.Add(1, "Producto")
                .dbh.Columns.Add(2, "ID Depart")
                .dbh.Columns.Add(3, "Departamento")
                .dbh.Columns.Add(4, "ID Provee")
                .dbh.Columns.Add(5, "Proveedor")
                .dbh.Columns.Add(6, IVApais.ToString)
                .dbh.Columns.Add(7, "Inventario Inicial")
                .dbh.Columns.Add(8, "Costo Inicial " & Mone.ToString)
                .dbh.Columns.Add(9, "Costo Promedio " & Mone.ToString)
                .dbh.Columns.Add(10, "Entradas")
                .dbh.Columns.Add(11, "Salidas")
                .dbh.Columns.Add(12, "Ajustado")
                .dbh.Columns.Add(13, "Existencia actual")
                .dbh.Columns.Add(14, "Costo Entradas " & Mone.ToString)
                .dbh.Columns.Add(15, "Total Salidas S/" & IVApais.ToString & " " & Mone.ToString)
                .dbh.Columns.Add(16, "Costo Salidas " & Mone.ToString)
                .dbh.Columns.Add(17, "Costo Autoconsumo " & Mone.ToString)
                .dbh.Columns.Add(18, "Costo Actual " & Mone.ToString)
                .dbh.Columns.Add(19, "Enviado a Sucursal")
                .dbh.Columns.Add(20, "Total Enviado " & Mone.ToString)
                .dbh.Columns.Add(21, "Tipo")
                .dbh.Columns.Add(22, "Total " & IVApais.ToString & " " & Mone.ToString)
                .dbh.Columns.Add(23, "Ex. Producida")
                .dbh.Columns.Add(24, "Total Producido " & Mone.ToString)
                .dbh.Columns.Add(25, "Ex. en Producción")
                .dbh.Columns.Add(26, "Total en Producción " & Mone.ToString)
                .dbh.Columns.Add(27, "Precio 1 " & Mone.ToString)
                .dbh.Columns.Add(28, "Moneda Tipo")

                ' Only money columns are right-aligned; quantity columns keep the default
                ' alignment.
                .dbh.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .dbh.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .dbh.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .dbh.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .dbh.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .dbh.Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .dbh.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .dbh.Columns(20).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .dbh.Columns(22).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .dbh.Columns(24).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .dbh.Columns(26).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .dbh.Columns(27).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            FileOpen(1, sfile, OpenMode.Input)
            Dim iva As Double
            Dim AutoC As Boolean
            While Not EOF(1)
                ReDim Car(40)
                ' One builder is reused for every line, emptied by setting Length to 0.
                fila.Length = 0
                fila.Append(LineInput(1))

                ' Eighteen tabs are appended before splitting so short lines still get empty
                ' entries at higher indexes; a line with 11 fields reaches index 28. Split's array
                ' replaces the one from ReDim.
                Car = Split(fila.ToString & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab, vbTab, -1, CompareMethod.Binary)

                ' With the menu item checked, cost columns 16 to 18 are recomputed instead of
                ' taken from the file.
                If RealizarComprobaciónEnInformeToolStripMenuItem.Checked = True Then
                    ' Non-numeric fields needed by the average become 0; fields 11 and 12 are not
                    ' cleaned and still go through CDbl.
                    If IsNumeric(Car(8)) = False Then Car(8) = 0
                    If IsNumeric(Car(14)) = False Then Car(14) = 0
                    If IsNumeric(Car(10)) = False Then Car(10) = 0
                    If IsNumeric(Car(7)) = False Then Car(7) = 0

                    If IsNumeric(Car(13)) = False Then Car(13) = 0

                    ' With both quantities at zero the average would divide by zero, so the file's
                    ' costs are kept.
                    If CDbl(Car(10)) > 0 Or CDbl(Car(7)) > 0 Then

                        ' Weighted average over initial stock plus entries: 10 units costing 100
                        ' plus 5 units costing 80 give 180 / 15 = 12.
                        Dim PromedioP As Double = (CDbl(Car(8)) + CDbl(Car(14))) / (CDbl(Car(10)) + CDbl(Car(7)))

                        ' Each cost is the average times its quantity, rounded to decRen decimals;
                        ' with 12 and a stock of 4, field 18 becomes 48.
                        Car(18) = Math.Round(PromedioP * CDbl(Car(13)), decRen)
                        Car(17) = Math.Round(PromedioP * CDbl(Car(12)), decRen)
                        Car(16) = Math.Round(PromedioP * CDbl(Car(11)), decRen)
                    End If
                End If

                ' Only the backup file goes through this step. Column 15 has its rate taken out of
                ' the gross value, and column 22 is then taken from that net value. With 116 at 16%,
                ' column 15 becomes 100 and column 22 becomes 16. Format rounds the rate to two
                ' decimals first.
                If Respaldo = True Then
                    If yesIva = True Then
                        ' Field 6 names one of four rates; any other code gives rate 0, leaving
                        ' field 15 unchanged and field 22 at 0.
                        If Car(6) = "IVA1" Then
                            iva = Iva1
                        ElseIf Car(6) = "IVA2" Then
                            iva = Iva2
                        ElseIf Car(6) = "IVA3" Then
                            iva = Iva3
                        ElseIf Car(6) = "IVA4" Then
                            iva = Iva4
                        Else : iva = 0
                        End If
                        Car(15) = Math.Round(CDbl(Car(15)) / (1 + CDbl(Format(iva, "00.00")) / 100), decRen)
                        ' Uses the already-reduced field 15, so fields 15 and 22 add back to the
                        ' gross value, give or take rounding.
                        Car(22) = Math.Round((CDbl(Car(15)) * CDbl(Format(iva, "00.00")) / 100), decRen)
                    End If
                End If

                Dim CantProdu As Double = 0
                Dim CosProdu As Double = 0
                Dim CantProc As Double = 0
                Dim CosProc As Double = 0
                Dim Pre1 As Double = 0
                Dim MonTipo As Integer = 0

                ' All four production fields must be numeric; otherwise the production, price and
                ' currency columns show 0, even if field 27 alone is numeric.
                If IsNumeric(Car(23)) = True And IsNumeric(Car(24)) = True And IsNumeric(Car(25)) = True And IsNumeric(Car(26)) = True Then
                    CantProdu = CDbl(Car(23))
                    CosProdu = CDbl(Car(24))

                    CantProc = CDbl(Car(25))
                    CosProc = CDbl(Car(26))

                    If IsNumeric(Car(27)) = True Then Pre1 = CDbl(Car(27))

                    ' Val yields 0 for text that does not start with a number.
                    MonTipo = CInt(Val(Car(28)))
                End If

                ' AutoC is reset for each line and decides whether it becomes a grid row.
                AutoC = False

                If chupe = 0 Then
                    If Not Val(Car(21)) = 1 Then
                        AutoC = True
                    End If
                ElseIf chupe = 1 Then
                    If Val(Car(21)) = 1 Then
                        AutoC = True
                    End If
                End If


                If AutoC = True Then
                    With Lreports

                        ' The money fields go through CDbl, so an empty or non-numeric value
                        ' throws and the report returns False, leaving rows added so far in the
                        ' grid.
                        .dbh.Rows.Add(Car(0), Car(1), Car(2), Car(3), Car(4), Car(5), Car(6),
                                      Car(7), Format(CDbl(Car(8)), "#,##0.00"), Format(CDbl(Car(9)), "#,##0.00"),
                                      Car(10), Car(11), Car(12), Car(13), Format(CDbl(Car(14)), "#,##0.00"),
                                      Format(CDbl(Car(15)), "#,##0.00"), Format(CDbl(Car(16)), "#,##0.00"),
                                      Format(CDbl(Car(17)), "#,##0.00"), Format(CDbl(Car(18)), "#,##0.00"), Car(19),
                                      Format(CDbl(Car(20)), "#,##0.00"),
                                      Val(Car(21)),
                                      Format(CDbl(Car(22)), "#,##0.00"),
                                      My_Formati(CantProdu, 3, 0),
                                      My_Formati(CosProdu, decTot, 1),
                                      My_Formati(CantProc, 3, 0),
                                      My_Formati(CosProc, decTot, 1),
                                      My_Formati(Pre1, decTot, 1), MonTipo)
                    End With
                End If
            End While

            ' Totals run only once the whole file is read and only when rows exist.
            If Lreports.dbh.RowCount > 0 Then
                Suma_Inf_InvMensual()
                Return True
            End If
            Return False

        Catch ex As Exception
            ' The file is closed here and again in Finally, which also covers the normal returns.
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try
    End Function

End Class
