' Loads monthly inventory and production, security log, and department, supplier and brand sales
' reports from tab-separated text files under RGlobaL & Empfolder into the grid Lreports.dbh. Each
' method clears the grid, builds headers whose currency and tax labels come from Mone and IVApais,
' reads the file through VB file number 1 line by line, replaces non-numeric amount fields with 0,
' adds rows and, in three of the four methods, calls a totals routine. All four methods share file
' number 1 and the same grid, so their calls must not overlap, and each successful call replaces
' whatever report was shown before.
Imports System
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Drawing.Imaging
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports System.Text

Partial Public Class Reportes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the grid with the 27-column monthly production and inventory report for period nfile.
    ''' Returns True only when at least one row was loaded and the totals routine ran, and False
    ''' when the file is missing, empty or fails to parse.
    ''' </summary>
    Friend Function Inf_InvProduccMensual(ByVal nfile As String, Optional ByVal chupe As Single = 0) As Boolean
        Dim prfile_route As String = RGlobaL & Empfolder & "Data\" & "fPRDcc-IN" & nfile & ".Res"

        ' The check runs before the grid is cleared, so a missing file leaves the previous report
        ' on screen.
        If Not My.Computer.FileSystem.FileExists(prfile_route) Then
            Inf_InvProduccMensual = False
            Exit Function
        End If

        Dim Linea As New StringBuilder

        Try

            With Lreports.dbh
                ' Columns are cleared as well as rows because each report method defines its own
                ' column layout.
                .Columns.Clear()
                .Rows.Clear()
                .Columns.Add(CStr(0), "Codigo")
                .Columns.Add(CStr(1), "Producto")
                .Columns.Add(CStr(2), "ID Depart")
                .Columns.Add(CStr(3), "Departamento")
                .Columns.Add(CStr(4), "ID Provee")
                .Columns.Add(CStr(5), "Proveedor")
                ' The header of this column is the tax label itself, not a fixed caption.
                .Columns.Add(CStr(6), IVApais.ToString)
                .Columns.Add(CStr(7), "Inventario Inicial")
                .Columns.Add(CStr(8), "Costo Inicial " & Mone.ToString)
                .Columns.Add(CStr(9), "Costo Promedio " & Mone.ToString)
                .Columns.Add(CStr(10), "En Proceso")
                .Columns.Add(CStr(11), "Costo Proceso " & Mone.ToString)
                .Columns.Add(CStr(12), "Producidos")
                .Columns.Add(CStr(13), "Costo Producido " & Mone.ToString)
                .Columns.Add(CStr(14), "Entrada Terminados")
                .Columns.Add(CStr(15), "Costo Entrada Terminados " & Mone.ToString)
                .Columns.Add(CStr(16), "Entrada Compras")
                .Columns.Add(CStr(17), "Costo Entrada Compras " & Mone.ToString)
                .Columns.Add(CStr(18), "Salidas ventas")
                .Columns.Add(CStr(19), "Costo salida ventas " & Mone.ToString)
                .Columns.Add(CStr(20), "Total Salidas S/" & IVApais.ToString & " " & Mone.ToString)
                .Columns.Add(CStr(21), "Ajustado")
                .Columns.Add(CStr(22), "Costo Ajustes " & Mone.ToString)
                .Columns.Add(CStr(23), "Exis. Actual")
                .Columns.Add(CStr(24), "Costo Exis. Actual " & Mone.ToString)
                .Columns.Add(CStr(25), "Tipo")
                .Columns.Add(CStr(26), "Total " & IVApais.ToString & " " & Mone.ToString)

                ' Only the money columns are right-aligned; quantity columns keep the default
                ' alignment.
                .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(20).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(22).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(24).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(26).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            End With

            ' File number 1 stays open until FileClose runs in the Catch or Finally block, so no
            ' other method may use number 1 during this loop.
            FileOpen(1, prfile_route, OpenMode.Input)

            While Not EOF(1)
                Dim prodrow(33) As String
                Linea.Length = 0
                Linea.Append(LineInput(1))
                ' Twelve extra tabs make Split return at least twelve more elements than the line
                ' has fields, so trailing fields missing from a short line read as empty strings.
                ' Split replaces the array declared on the previous line.
                prodrow = Split(Linea.ToString & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab, vbTab)
                ' An empty or non-numeric amount becomes 0 so that the CDbl calls in the row below
                ' do not throw; for example, an empty field 8 is shown as a formatted zero.
                If Not IsNumeric(prodrow(8)) Then
                    prodrow(8) = 0
                End If
                If Not IsNumeric(prodrow(9)) Then
                    prodrow(9) = 0
                End If
                If Not IsNumeric(prodrow(11)) Then
                    prodrow(11) = 0
                End If
                If Not IsNumeric(prodrow(13)) Then
                    prodrow(13) = 0
                End If
                If Not IsNumeric(prodrow(15)) Then
                    prodrow(15) = 0
                End If
                If Not IsNumeric(prodrow(17)) Then
                    prodrow(17) = 0
                End If
                If Not IsNumeric(prodrow(19)) Then
                    prodrow(19) = 0
                End If
                If Not IsNumeric(prodrow(20)) Then
                    prodrow(20) = 0
                End If
                If Not IsNumeric(prodrow(22)) Then
                    prodrow(22) = 0
                End If
                If Not IsNumeric(prodrow(24)) Then
                    prodrow(24) = 0
                End If
                If Not IsNumeric(prodrow(26)) Then
                    prodrow(26) = 0
                End If
                With Lreports.dbh.Rows
                    ' Amounts go through My_Formati with decTot, while codes, names and quantity
                    ' fields are added exactly as read from the file.
                    .Add(prodrow(0), prodrow(1), prodrow(2), prodrow(3), prodrow(4), prodrow(5), prodrow(6), prodrow(7), My_Formati(CDbl(prodrow(8)), decTot, 1), My_Formati(CDbl(prodrow(9)), decTot, 1), prodrow(10), My_Formati(CDbl(prodrow(11)), decTot, 1), prodrow(12), My_Formati(CDbl(prodrow(13)), decTot, 1), prodrow(14), My_Formati(CDbl(prodrow(15)), decTot, 1), prodrow(16), My_Formati(CDbl(prodrow(17)), decTot, 1), prodrow(18), My_Formati(CDbl(prodrow(19)), decTot, 1), My_Formati(CDbl(prodrow(20)), decTot, 1), prodrow(21), My_Formati(CDbl(prodrow(22)), decTot, 1), prodrow(23), My_Formati(CDbl(prodrow(24)), decTot, 1), prodrow(25), My_Formati(CDbl(prodrow(26)), decTot, 1))
                End With
            End While
            FileClose(1)

            ' When the file exists but yields no rows, the totals routine is skipped and the
            ' method reports False.
            If Lreports.dbh.RowCount > 0 Then
                Suma_Inf_ProduccInvMensual()
                Inf_InvProduccMensual = True
            Else
                Inf_InvProduccMensual = False
            End If

        Catch ex As Exception
            ' Any read or conversion error closes the file and returns False, leaving any rows
            ' already added in the grid.
            FileClose(1)
            Inf_InvProduccMensual = False
        Finally
            FileClose(1)
        End Try

    End Function

    ''' <summary>
    ''' Loads the security log for nfile. When fechaexacta is non-empty, only lines whose first
    ''' field matches it exactly as a string are kept.
    ''' </summary>
    Friend Function Inf_Seguridad(ByVal nfile As String, Optional ByVal fechaexacta As String = "") As Boolean

        ' No existence check is made here; a missing log makes FileOpen throw, and the Catch
        ' returns False.
        Dim prfile_route As String = RGlobaL & Empfolder & "Cuentas\" & "Log" & nfile & ".log"
        Dim Linea As New StringBuilder

        Try

            With Lreports.dbh
                .Columns.Clear()
                .Rows.Clear()
                .Columns.Add(CStr(0), "Fecha")
                .Columns.Add(CStr(1), "Hora")
                .Columns.Add(CStr(2), "Usuario")
                .Columns.Add(CStr(3), "Usuario Diario")
                .Columns.Add(CStr(4), "Equipo")
                .Columns.Add(CStr(5), "Descripción")
            End With

            FileOpen(1, prfile_route, OpenMode.Input)

            Dim chekf As Boolean

            While Not EOF(1)
                Dim prodrow(6) As String
                Linea.Length = 0
                Linea.Append(LineInput(1))
                ' Lines are not padded, so each line needs at least six tab-separated fields; a
                ' shorter line raises an error that ends the load with False.
                prodrow = Split(Linea.ToString, vbTab)
                chekf = True
                ' An empty fechaexacta leaves chekf True, so every line is listed.
                If fechaexacta <> "" Then
                    If fechaexacta = prodrow(0) Then
                        chekf = True
                    Else
                        chekf = False
                    End If
                End If
                If chekf = True Then
                    With Lreports.dbh.Rows
                        .Add(prodrow(0), prodrow(1), prodrow(2), prodrow(3), prodrow(4), prodrow(5))
                    End With
                End If
            End While

            Lreports.BorrarAqui()

            ' The method returns True even when no line matched the date filter.
            Inf_Seguridad = True

        Catch ex As Exception
            FileClose(1)
            Inf_Seguridad = False
        Finally
            FileClose(1)
        End Try

    End Function

    ''' <summary>
    ''' Loads monthly sales grouped by supplier when hp1 is 2 and by department for any other value.
    ''' Only rows with positive Salidas are shown, and the method finishes with the shared totals
    ''' routine.
    ''' </summary>
    Friend Function Inf_DepMarProv_mensual(ByVal nfile As String, ByVal hp1 As Short) As Boolean
        Dim prfile_route As String

        ' The file name with the leading "f" is preferred; when it does not exist, the name
        ' without it is used instead.
        If hp1 = 2 Then
            prfile_route = RGlobaL & Empfolder & "Data\" & "fPP-SR" & nfile & ".Res"

            If Not My.Computer.FileSystem.FileExists(prfile_route) Then
                prfile_route = RGlobaL & Empfolder & "Data\" & "PP-SR" & nfile & ".Res"
                ' This early True is always overwritten, by True on success or False in the Catch.
                Inf_DepMarProv_mensual = True
            End If
        Else
            prfile_route = RGlobaL & Empfolder & "Data\" & "fDD-SA" & nfile & ".Res"

            If Not My.Computer.FileSystem.FileExists(prfile_route) Then
                prfile_route = RGlobaL & Empfolder & "Data\" & "DD-SA" & nfile & ".Res"
                Inf_DepMarProv_mensual = True
            End If
        End If

        Dim Linea As New StringBuilder

        Try

            Dim Prime1 As String
            Dim Prime2 As String
            With Lreports.dbh
                .Columns.Clear()
                .Rows.Clear()
                ' Prime2 is also used later in the loop to build the label for rows with no name.
                If hp1 = 2 Then
                    Prime1 = "ID Provee."
                    Prime2 = "Proveedor"
                Else
                    Prime1 = "ID Depart."
                    Prime2 = "Departamento"
                End If
                .Columns.Add(CStr(0), Prime1)
                .Columns.Add(CStr(1), Prime2)
                .Columns.Add(CStr(2), "Salidas")
                Dim col_tot1 As String = "Total Salidas S/" & IVApais.ToString & " " & Mone.ToString
                .Columns.Add(CStr(3), col_tot1)
                .Columns.Add(CStr(4), "Costo Salidas " & Mone.ToString)
                .Columns.Add(CStr(5), "Total " & IVApais.ToString & " " & Mone.ToString)

                .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            FileOpen(1, prfile_route, OpenMode.Input)

            While Not EOF(1)
                Dim prodrow(6) As String
                Linea.Length = 0
                Linea.Append(LineInput(1))
                ' One padding tab yields an extra empty element, so a line whose last field is
                ' missing still reads it as empty, which then becomes 0.
                prodrow = Split(Linea.ToString & vbTab, vbTab)
                If Not IsNumeric(prodrow(4)) Then
                    prodrow(4) = 0
                End If
                If Not IsNumeric(prodrow(2)) Then
                    prodrow(2) = 0
                End If
                If Not IsNumeric(prodrow(3)) Then
                    prodrow(3) = 0
                End If
                If Not IsNumeric(prodrow(5)) Then
                    prodrow(5) = 0
                End If
                ' A blank name is shown as "SIN PROVEEDOR" or "SIN DEPARTAMENTO", depending on
                ' hp1.
                If prodrow(1) = "" Then
                    prodrow(1) = "SIN " & Prime2.ToUpper
                End If
                ' Rows with zero or negative Salidas, including those whose Salidas was
                ' non-numeric and set to 0, are left out of the grid.
                If CDbl(prodrow(2)) > 0 Then
                    With Lreports.dbh.Rows
                        .Add(prodrow(0), prodrow(1), prodrow(2), My_Formati(CDbl(prodrow(3)), decTot, 1), My_Formati(CDbl(prodrow(4)), decTot, 1), My_Formati(CDbl(prodrow(5)), decTot, 1))
                    End With
                End If
            End While

            suma_DepMarProv_mensual()

            Inf_DepMarProv_mensual = True

        Catch ex As Exception
            FileClose(1)
            Inf_DepMarProv_mensual = False
        Finally
            FileClose(1)
        End Try

    End Function
    ''' <summary>
    ''' Loads monthly sales per brand using the same file-fallback rule as the supplier and
    ''' department report, and the same totals routine.
    ''' </summary>
    Friend Function Informe24(ByVal nfile As String) As Boolean
        Dim prfile_route As String = RGlobaL & Empfolder & "Data\" & "fMM-RC" & nfile & ".Res"

        If Not My.Computer.FileSystem.FileExists(prfile_route) Then
            prfile_route = RGlobaL & Empfolder & "Data\" & "MM-RC" & nfile & ".Res"
            Informe24 = True
        End If

        Dim Linea As New StringBuilder

        Try

            With Lreports.dbh
                .Columns.Clear()
                .Rows.Clear()
                .Columns.Add(CStr(0), "ID Marcas")
                .Columns.Add(CStr(1), "Marcas")
                .Columns.Add(CStr(2), "Salidas")
                Dim col_tot1 As String = "Total Salidas S/" & IVApais.ToString & " " & Mone.ToString
                .Columns.Add(CStr(3), col_tot1)
                .Columns.Add(CStr(4), "Costo Salidas " & Mone.ToString)
                ' The tax column is neither right-aligned nor formatted; field 5 is shown as read.
                .Columns.Add(CStr(5), IVApais.ToString)

                .Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With

            FileOpen(1, prfile_route, OpenMode.Input)

            While Not EOF(1)
                Dim prodrow(6) As String
                Linea.Length = 0
                Linea.Append(LineInput(1))
                prodrow = Split(Linea.ToString, vbTab)
                ' Only fields 4 and 2 are defaulted to 0, so field 3 must be numeric, or CDbl
                ' throws and the method returns False.
                If Not IsNumeric(prodrow(4)) Then
                    prodrow(4) = 0
                End If
                If Not IsNumeric(prodrow(2)) Then
                    prodrow(2) = 0
                End If
                If CDbl(prodrow(2)) > 0 Then
                    With Lreports.dbh.Rows
                        ' Amounts use the fixed pattern "#,##0.00" instead of decTot; for example,
                        ' 1234.5 becomes 1,234.50 when the separators are comma and point.
                        .Add(prodrow(0), prodrow(1), prodrow(2), Format(CDbl(prodrow(3)), "#,##0.00"), Format(CDbl(prodrow(4)), "#,##0.00"), prodrow(5))
                    End With
                End If
            End While

            ' The department and supplier totals routine is reused here for the brand grid.
            suma_DepMarProv_mensual()

            Informe24 = True

        Catch ex As Exception
            FileClose(1)
            Informe24 = False
        Finally
            FileClose(1)
        End Try

    End Function

End Class
