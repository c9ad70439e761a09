' Two report builders that fill the shared Lreports grid (dbh). Inf_Prod_Ing_Ajus reads a
' tab-separated file line by line, keeps lines matching a type code and an optional date, and adds
' them to the grid before calling SumaProd_aj_Ing. Inf_PreparaGerenAdmin builds a monthly summary
' from other forms. It first runs the rventas sales report and copies totals from its text boxes.
' It then runs the Libros book routines and copies their label totals, closing each form once its
' values are read.
Imports MySql.Data.MySqlClient

Partial Public Class Reportes
    Inherits System.Windows.Forms.Form

    Friend Function Inf_Prod_Ing_Ajus(ByVal nfile As String, ByVal ehow As Short, ByVal efecha As String) As Boolean
        Dim Nfilei1 As String
        ' The file name is RGlobaL, Empfolder, "Data\E_A_I", the nfile suffix and ".Res", joined
        ' in that order.
        Nfilei1 = RGlobaL & Empfolder & "Data\E_A_I" & nfile & ".Res"
        Dim Valors As New System.Text.StringBuilder
        Dim vhora, VFechaPro As String, dechfd, RE As Integer
        Dim tmpPart() As String
        With Lreports
            Try
                .dbh.Columns.Clear()
                .dbh.Rows.Clear()
                .dbh.Columns.Add(0, "Fecha")
                .dbh.Columns.Add(1, "Codigo")
                .dbh.Columns.Add(2, "Producto")
                .dbh.Columns.Add(3, "Cantidad")
                .dbh.Columns.Add(4, "Costo Uni. " & Mone.ToString)
                .dbh.Columns.Add(5, "Precio 1 " & Mone.ToString)
                .dbh.Columns.Add(6, "Hora")
                .dbh.Columns.Add(7, "Detalle")
                .dbh.Columns.Add(8, "Usuario")
                .dbh.Columns.Add(9, "Equipo")

                .dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .dbh.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .dbh.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                ' The fixed file number 1 is released in both Catch and Finally, so a later call
                ' can open it again.
                FileOpen(1, Nfilei1, OpenMode.Input)

                Do Until EOF(1)
                    ReDim tmpPart(22)
                    Valors.Length = 0
                    Valors.Append(LineInput(1))

                    ' The four extra tabs ensure Split yields at least five fields, so tmpPart(4)
                    ' exists for the date filter even on a short line. For example, "1\tA\tB"
                    ' splits into seven fields. A matched line with fewer than eleven fields still
                    ' throws when the row is added, and the function then returns False.
                    tmpPart = Split(Valors.ToString & vbTab & vbTab & vbTab & vbTab, vbTab)

                    vhora = "" : Dim vhora2 As String = "" : VFechaPro = "" : Dim VFechaPro2 As String = ""

                    ' With no efecha, both date values stay empty and the date test passes for
                    ' every line. Otherwise field 4 must equal efecha exactly as text.
                    If efecha <> "" Then VFechaPro = efecha : VFechaPro2 = tmpPart(4)

                    ' Val reads the leading number of field 0, so "2x" matches ehow = 2.
                    If Val(tmpPart(0)) = ehow And vhora = vhora2 And VFechaPro = VFechaPro2 Then
                        ' Field 7 fills the cost column and field 6 fills the price column.
                        ' Non-numeric text in fields 3, 6 or 7 makes CDbl throw, and the function
                        ' returns False.
                        .dbh.Rows.Add(tmpPart(4), tmpPart(1), tmpPart(2), CDbl(tmpPart(3)), Format(CDbl(tmpPart(7)), "#,##0.00"),
                                      Format(CDbl(tmpPart(6)), "#,##0.00"), tmpPart(5), tmpPart(8), tmpPart(9), tmpPart(10))
                        dechfd = dechfd + 1

                    End If
                Loop
                ' This runs after the loop even when no line matched.
                SumaProd_aj_Ing()
                ' The result is True only if at least one row was added.
                If dechfd > 0 Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                FileClose(1)
                Return False
            Finally
                FileClose(1)
            End Try
        End With

    End Function

    Public Function Inf_PreparaGerenAdmin(ByVal idate As String) As Boolean
        ' An unparseable date returns False before the grid is touched.
        If Not IsDate(idate) Then Return False
        Dim dd As Date = CDate(idate)
        Dim vcodsearch As Short = 1, dfirst, dlast As String, Me15 As Double, cmonedas As String

        Lreports.BorrarAqui()
        With Lreports
            .dbh.Columns.Clear()
            .dbh.Rows.Clear()
            .dbh.Columns.Add(0, "Descripción")
            .dbh.Columns.Add(1, "Valor " & Mone.ToString)
            .dbh.Columns.Add(2, "Porcentaje")
            .dbh.Columns(0).Width = 300
            .dbh.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .dbh.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .dbh.Rows.Clear()
            Try
                ' The day is formatted as dd/MM/yyyy, so day 5 of month 3 becomes "05/03/" plus
                ' the year. That same string is passed as both ends of the range.
                dfirst = Format(dd.Day, "00") & "/" & Format(dd.Month, "00") & "/" & dd.Year
                dlast = Format(dd.Day, "00") & "/" & Format(dd.Month, "00") & "/" & dd.Year
                rventas.Text = "Informe de Ventas del mes " & Format(dd.Month, "00") & "-" & dd.Year
                rventas.cmbmoving.Enabled = False
                ' InicioInforme runs before the combo and date texts are set, so the values
                ' assigned afterwards are the ones the load uses.
                rventas.InicioInforme()
                rventas.cmbmoving.Text = "MES"
                rventas.cmbcriterio.Text = "Todos"
                rventas.date1.Text = dfirst
                rventas.date2.Text = dlast
                If rventas.CargarVentasR(dfirst, dlast, rventas.cmbmoving.Text, rventas.cmbcriterio.Text, "", "", "", True, False, "", "") Then
                    Me15 = 0
                    ' Cash sales are total sales (e15) minus credit sales (e2). The value stays 0
                    ' unless both texts are numeric.
                    If IsNumeric(rventas.e15.Text) And IsNumeric(rventas.e2.Text) Then Me15 = CDbl(rventas.e15.Text) - CDbl(rventas.e2.Text)
                    .dbh.Rows.Add("VENTAS ", "", "")
                    .dbh.Rows.Add("Total ventas de CONTADO con " & IVApais.ToString & " " & Mone.ToString, My_Formati(Me15, decTot, 1), "")
                    .dbh.Rows.Add("Total ventas a CREDITO con " & IVApais.ToString & " " & Mone.ToString, rventas.e2.Text, "")
                    .dbh.Rows.Add("Total GENERAL de ventas CONTADO + CREDITO " & Mone.ToString, rventas.e15.Text, "")
                    .dbh.Rows.Add("Total Ingreso por Cobros DEUDAS " & Mone.ToString, rventas.e3.Text, "")
                    .dbh.Rows.Add("Total Ingresos por Abonos APARTADOS " & Mone.ToString, rventas.e4.Text, "")
                    .dbh.Rows.Add("Total Egresos " & Mone.ToString, rventas.e5.Text, "")
                    .dbh.Rows.Add("Total VENTAS + INGRESOS - EGRESOS " & Mone.ToString, rventas.letot1.Text, "")
                    .dbh.Rows.Add("Costo de productos y servicios vendidos " & Mone.ToString, rventas.e1.Text, "")
                    ' Profit is total sales minus tax minus cost, so e15 = 1000, e12 = 160 and e1
                    ' = 500 give 340. Non-numeric text here throws, and the Catch returns False.
                    Me15 = CDbl(rventas.e15.Text) - (CDbl(rventas.e12.Text) + CDbl(rventas.e1.Text))
                    .dbh.Rows.Add("Utilidad obtenida " & Mone.ToString, My_Formati(Me15, decTot, 1), DevPorcent(Me15, CDbl(rventas.e15.Text)))
                    .dbh.Rows.Add("Total Impuesto " & IVApais.ToString & " del periodo " & Mone.ToString, rventas.e12.Text, "")
                    ' rventas is closed and disposed on both branches. If CargarVentasR fails, the
                    ' sales rows are simply omitted and the method still goes on to the book
                    ' section.
                    rventas.Close() : rventas.Dispose()
                Else
                    rventas.Close() : rventas.Dispose()
                End If

                Dim cxxx As Short = 1
                Dim nstrmes As String = ""
                ' Both book routines receive "MM/yyyy" for the start and end, so they cover only
                ' the requested month. Afterwards the sales totals are read from the lblp labels
                ' and the purchase totals from the elblp labels.
                Libros.PreparaLC(Format(dd.Month, "00") & "/" & dd.Year, Format(dd.Month, "00") & "/" & dd.Year, 0)
                Libros.PreparaLV(Format(dd.Month, "00") & "/" & dd.Year, Format(dd.Month, "00") & "/" & dd.Year, 0)
                If cxxx > 0 Then
                    nstrmes = Val(Strings.Left(dd.Month, 2))
                    Libros.lbldondeE.Text = Dev_Mes(dd.Month) & "-" & dd.Year

                    .dbh.Rows.Add("Total Exento " & Mone.ToString, Libros.lblp2.Text, "")
                    .dbh.Rows.Add("Total Base Imp. " & Iva1 & " % " & Mone.ToString, Libros.lblp3.Text, "")
                    .dbh.Rows.Add("Total " & IVApais.ToString & " " & Iva1 & " % " & Mone.ToString, Libros.lblp4.Text, "")
                    .dbh.Rows.Add("Total Base Imp. " & Iva2 & " % " & Mone.ToString, Libros.lblp5.Text, "")
                    .dbh.Rows.Add("Total " & IVApais.ToString & " " & Iva2 & " % " & Mone.ToString, Libros.lblp6.Text, "")
                    .dbh.Rows.Add("Total Base Imp. " & Iva3 & " % " & Mone.ToString, Libros.lblp7.Text, "")
                    .dbh.Rows.Add("Total " & IVApais.ToString & " " & Iva3 & " % " & Mone.ToString, Libros.lblp8.Text, "")
                    .dbh.Rows.Add("Total Facturado mas " & IVApais.ToString & " " & Mone.ToString, Libros.lblp1.Text, "")
                    .dbh.Rows.Add("Total " & IVApais.ToString & " Retenido por el Comprador " & Mone.ToString, Libros.lblp9.Text, "")
                    .dbh.Rows.Add("Total Vendido mas " & IVApais.ToString & " a Clientes Jurídicos " & Mone.ToString, Libros.lblp13.Text, "")
                    .dbh.Rows.Add("Total Vendido mas " & IVApais.ToString & " a Clientes Naturales " & Mone.ToString, Libros.lblp14.Text, "")
                    ' VAT payable is the three sales-VAT labels summed, minus the VAT retained by
                    ' buyers. For example, 100 + 50 + 0 − 30 gives 120.
                    .dbh.Rows.Add("Total " & IVApais.ToString & " por pagar VENTAS " & Mone.ToString, CDbl(Libros.lblp4.Text) + CDbl(Libros.lblp6.Text) + CDbl(Libros.lblp8.Text) - CDbl(Libros.lblp9.Text), "")

                    ' This blank row separates the sales and purchase sections; the third cell is
                    ' left empty.
                    .dbh.Rows.Add("", "")
                    .dbh.Rows.Add("COMPRAS", "")
                    .dbh.Rows.Add("Total Compras mas " & IVApais.ToString & " " & Mone.ToString, Libros.elblp1.Text, "")
                    .dbh.Rows.Add("Total Compras Exentas " & Mone.ToString, Libros.elblp2.Text, "")
                    .dbh.Rows.Add("Total Compras con Base Imp. " & Iva1 & " % " & Mone.ToString, Libros.elblp3.Text, "")
                    .dbh.Rows.Add("Total " & IVApais.ToString & " pagado al " & Iva1 & " % " & Mone.ToString, Libros.elblp4.Text, "")
                    .dbh.Rows.Add("Total Compras con Base Imp. " & Iva2 & " % " & Mone.ToString, Libros.elblp5.Text, "")
                    .dbh.Rows.Add("Total " & IVApais.ToString & " pagado al " & Iva2 & " % " & Mone.ToString, Libros.elblp6.Text, "")
                    .dbh.Rows.Add("Total Compras con Base Imp. " & Iva3 & " % " & Mone.ToString, Libros.elblp7.Text, "")
                    .dbh.Rows.Add("Total " & IVApais.ToString & " pagado al " & Iva3 & " % " & Mone.ToString, Libros.elblp8.Text, "")
                    .dbh.Rows.Add("Total " & IVApais.ToString & " Retenido al Vendedor " & Mone.ToString, Libros.elblp9.Text, "")
                    ' Libros is disposed only after every label it provides has been copied.
                    Libros.Close() : Libros.Dispose()

                End If
                ' The method returns True here whenever no exception occurred, including when the
                ' sales load returned False.
                Return True
            Catch ex As Exception
                ' On any exception, both helper forms are closed and disposed before the method
                ' returns False.
                Libros.Close() : Libros.Dispose()
                rventas.Close() : rventas.Dispose()
                Return False
            End Try
        End With
    End Function


End Class
