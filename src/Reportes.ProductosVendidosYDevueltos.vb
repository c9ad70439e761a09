#Region "Imports"

Imports JalvaFen.modMaster
Imports System.IO
Imports System.Text
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient


#End Region

Partial Public Class Reportes
    Inherits Form

#Region "Inventario"

    '************************************************************
    'PARA PRODUCTOS VENDIDOS POR DIA - EL PARAMETRO NFILE ES EL DIA A INDICAR EJ: 01-05-11
    Friend Function Inf_ProdVendidosporDia(ByVal nfile As String, ByVal opciontipo As Int16) As Boolean
        Dim iva As Boolean
        ' The fP-IN file is tried first, and its amounts are shown as stored, with no tax
        ' adjustment.
        Dim file As String = RGlobaL + Empfolder + "Data\fP-IN" + nfile + ".Res"

        If Not My.Computer.FileSystem.FileExists(file) Then
            ' Falling back to the P-IN file sets iva, which later enables removing tax from column
            ' 8 when yesIva is on.
            file = RGlobaL + Empfolder + "Data\P-IN" + nfile + ".Res"
            iva = True

            If Not My.Computer.FileSystem.FileExists(file) Then
                ' When neither file exists, False is returned before the grid is touched, so the
                ' previous report stays on screen.
                Return False
            End If
        End If

        Dim strBuilder As New StringBuilder
        Dim strin As String
        Dim filtro As String
        Dim addfiltro As Boolean
        Dim OpTIPO() As String
        Dim impuesto As Double

        Try
            ' Columns are cleared along with rows because both functions rebuild this same grid
            ' with their own headers.
            Lreports.dbh.Columns.Clear()
            Lreports.dbh.Rows.Clear()

            Lreports.dbh.Columns.Add("0", "Codigo")
            Lreports.dbh.Columns.Add("1", "Producto")
            Lreports.dbh.Columns.Add("2", "ID Depart")
            Lreports.dbh.Columns.Add("3", "Departamento")
            Lreports.dbh.Columns.Add("4", "ID Provee")
            Lreports.dbh.Columns.Add("5", "Proveedor")
            Lreports.dbh.Columns.Add("6", IVApais.ToString)
            Lreports.dbh.Columns.Add("7", "Salidas")
            Lreports.dbh.Columns.Add("8", "Total Salidas S/" + IVApais.ToString + " " + Mone.ToString)
            Lreports.dbh.Columns.Add("9", "Total Costo " + Mone.ToString)
            Lreports.dbh.Columns.Add("10", "Tipo Producto")
            Lreports.dbh.Columns.Add("11", "Existencia Actual")
            Lreports.dbh.Columns.Add("12", "Total " + IVApais.ToString + " " + Mone.ToString)

            'Alineando montos a la derecha
            Lreports.dbh.Columns.Item(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.dbh.Columns.Item(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.dbh.Columns.Item(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.dbh.Columns.Item(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            ' Finally closes file number 1 on every path, including after the Catch has already
            ' closed it.
            FileOpen(1, file, OpenMode.Input)

            Do Until EOF(1)
                ReDim OpTIPO(22)
                strBuilder.Length = 0
                strBuilder.Append(LineInput(1))
                ' Five tabs are appended before splitting so that missing trailing fields still
                ' get array slots. A line still needs at least eight tab-separated fields for
                ' index 12 to exist; otherwise the exception ends the report with False. The ReDim
                ' above is replaced by the array Split returns.
                OpTIPO = Split(strBuilder.ToString & vbTab & vbTab & vbTab & vbTab & vbTab, vbTab)

                ' Field 10 holds the raw type code. It is overwritten with a label whose first
                ' character is that code, and the filter below compares that character.
                strin = OpTIPO(10)

                Select Case strin

                    ' Composite and undefined rows get their current stock (field 11) and cost
                    ' (field 9) forced to zero.
                    Case "1" 'Compuesto
                        OpTIPO(10) = "1 - Compuesto"
                        OpTIPO(11) = "0"
                        OpTIPO(9) = "0"

                    Case "0" 'Producto
                        OpTIPO(10) = "0 - Producto"

                    Case "2"
                        OpTIPO(10) = "2 - Materia Prima"

                    Case "3"
                        OpTIPO(10) = "3 - Contorno"

                    Case Else
                        OpTIPO(10) = "No definido"
                        OpTIPO(11) = "0"
                        OpTIPO(9) = "0"
                End Select

                'Filtramos por tipo de producto
                If opciontipo = 1 Then
                    ' opciontipo 1 to 4 selects type codes 0 to 3, and any other value shows every
                    ' row. Rows labelled No definido start with N, so they appear only when no
                    ' filter is applied.
                    addfiltro = True
                    filtro = "0"
                ElseIf opciontipo = 2 Then
                    addfiltro = True
                    filtro = "1"
                ElseIf opciontipo = 3 Then
                    addfiltro = True
                    filtro = "2"
                ElseIf opciontipo = 4 Then
                    addfiltro = True
                    filtro = "3"
                Else : addfiltro = False
                    filtro = ""
                End If

                If Not addfiltro Or (addfiltro And filtro = Strings.Left(OpTIPO(10), 1)) Then
                    If iva Then
                        If yesIva = True Then

                            ' The tax code in field 6 picks one of the four configured rates. An
                            ' unknown code gives rate 0, which leaves the amount unchanged and the
                            ' tax at 0.
                            Select Case OpTIPO(6)
                                Case "IVA1"
                                    impuesto = Iva1
                                Case "IVA2"
                                    impuesto = Iva2
                                Case "IVA3"
                                    impuesto = Iva3
                                Case "IVA4"
                                    impuesto = Iva4
                                Case Else
                                    impuesto = 0
                            End Select


                            ' The rate is turned into a divisor: 12 gives 1.12. Then
                            ' 112.00 / 1.12 = 100.00. A rate of 8 gives 1.08, and 12.5 gives
                            ' 1.125.
                            OpTIPO(8) = Math.Round(CDbl(OpTIPO(8)) / (1 + impuesto / 100), decRen)
                            ' Tax is the net amount times the rate: a net of 100.00 at rate 12
                            ' gives 12.00, rounded to decRen decimals. When this branch is
                            ' skipped, column 12 shows the file's own field 12.
                            OpTIPO(12) = Math.Round(CDbl(OpTIPO(8) * Format(impuesto, "00.00")) / 100, decRen)

                        End If
                    End If

                    ' Fields 8, 9 and 12 must parse as numbers. An empty padded field makes CDbl
                    ' throw, and the whole report then returns False.
                    Lreports.dbh.Rows.Add(OpTIPO(0), OpTIPO(1), OpTIPO(2), OpTIPO(3), OpTIPO(4), OpTIPO(5), OpTIPO(6), OpTIPO(7), Format(CDbl(OpTIPO(8)), "#,##0.00"), Format(CDbl(OpTIPO(9)), "#,##0.00"), OpTIPO(10), OpTIPO(11), Format(CDbl(OpTIPO(12)), "#,##0.00"))

                End If

            Loop

            ' Runs only after every row has been added to the grid.
            SumaProductosvendidos()

            ' An empty result, for example when the filter excludes every line, is reported as
            ' False.
            If Not Lreports.dbh.RowCount > 0 Then
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            FileClose(1)
            Return False
        Finally : FileClose(1)
        End Try
    End Function

    ''' <summary>
    ''' Builds the same grid layout from the fP-EN file, with no type filter and no fallback file. A
    ''' missing file makes FileOpen throw, which returns False.
    ''' </summary>
    Friend Function Inf_ProdDevueltosporDia(ByVal nfile As String) As Boolean
        Dim iva As Boolean
        Dim file As String = RGlobaL + Empfolder + "Data\fP-EN" + nfile + ".Res"

        Dim strBuilder As New StringBuilder
        Dim strin As String
        Dim OpTIPO() As String
        Dim impuesto As Double

        Try
            Lreports.dbh.Columns.Clear()
            Lreports.dbh.Rows.Clear()

            Lreports.dbh.Columns.Add("0", "Codigo")
            Lreports.dbh.Columns.Add("1", "Producto")
            Lreports.dbh.Columns.Add("2", "ID Depart")
            Lreports.dbh.Columns.Add("3", "Departamento")
            Lreports.dbh.Columns.Add("4", "ID Provee")
            Lreports.dbh.Columns.Add("5", "Proveedor")
            Lreports.dbh.Columns.Add("6", IVApais.ToString)
            ' Column 7 is headed Entrada here, in place of Salidas.
            Lreports.dbh.Columns.Add("7", "Entrada")
            Lreports.dbh.Columns.Add("8", "Total Entrada S/" + IVApais.ToString + " " + Mone.ToString)
            Lreports.dbh.Columns.Add("9", "Total Costo " + Mone.ToString)
            Lreports.dbh.Columns.Add("10", "Tipo Producto")
            Lreports.dbh.Columns.Add("11", "Existencia Actual")
            Lreports.dbh.Columns.Add("12", "Total " + IVApais.ToString + " " + Mone.ToString)

            'Alineando montos a la derecha
            Lreports.dbh.Columns.Item(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.dbh.Columns.Item(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.dbh.Columns.Item(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.dbh.Columns.Item(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            FileOpen(1, file, OpenMode.Input)

            Do Until EOF(1)

                ReDim OpTIPO(22)
                strBuilder.Length = 0
                strBuilder.Append(LineInput(1))
                OpTIPO = Split(strBuilder.ToString & vbTab & vbTab & vbTab & vbTab & vbTab, vbTab)

                ' The same relabelling as the outgoing report: composite and undefined types have
                ' fields 9 and 11 zeroed.
                strin = OpTIPO(10)

                Select Case strin
                    Case "1"
                        OpTIPO(10) = "1 - Compuesto"
                        OpTIPO(11) = "0"
                        OpTIPO(9) = "0"
                    Case "0"
                        OpTIPO(10) = "0 - Producto"
                    Case "2"
                        OpTIPO(10) = "2 - Materia Prima"
                    Case "3"
                        OpTIPO(10) = "3 - Contorno"
                    Case Else
                        OpTIPO(10) = "No definido"
                        OpTIPO(11) = "0"
                        OpTIPO(9) = "0"
                End Select

                If iva Then
                    If yesIva = True Then

                        Select Case OpTIPO(6)
                            Case "IVA1"
                                impuesto = Iva1
                            Case "IVA2"
                                impuesto = Iva2
                            Case "IVA3"
                                impuesto = Iva3
                            Case "IVA4"
                                impuesto = Iva4
                            Case Else
                                impuesto = 0
                        End Select


                        OpTIPO(8) = Math.Round(CDbl(OpTIPO(8)) / Val("1" & "." & Replace(Format(impuesto, "00.00"), ",", "")), decRen)
                        OpTIPO(12) = Math.Round(CDbl(OpTIPO(8) * Format(impuesto, "00.00")) / 100, decRen)

                    End If
                End If

                ' As in the outgoing report, a non-numeric amount in field 8, 9 or 12 aborts the
                ' whole report with False.
                Lreports.dbh.Rows.Add(OpTIPO(0), OpTIPO(1), OpTIPO(2), OpTIPO(3), OpTIPO(4), OpTIPO(5), OpTIPO(6), OpTIPO(7), Format(CDbl(OpTIPO(8)), "#,##0.00"), Format(CDbl(OpTIPO(9)), "#,##0.00"), OpTIPO(10), OpTIPO(11), Format(CDbl(OpTIPO(12)), "#,##0.00"))

            Loop

            SumaProductosvendidos()

            ' Unlike the outgoing report, True is returned even when the file had no lines.
            Return True

        Catch ex As Exception
            FileClose(1)
            Return False
        Finally : FileClose(1)
        End Try
    End Function
#End Region

End Class
