' Writes three tab-separated daily report files (service sales, returned products, returned
' services) from the productos and servicios tables, and resets day and period counters in
' productos, servicios, servifull and mesoneros. Each report connects through ConectaLe and fills
' the module-level myData with myCommand and myAdapter on CoN. It then writes one line per row to
' file number 1, so no two of these reports can run at the same time. The reports select only rows
' whose daily counters are above zero, so they must run before IniciarProductosHoy zeroes those
' counters. Otherwise they find no rows and return False.
Imports System.Text
Imports TfhkaNet
Imports System.Drawing.Printing
Imports TfhkaNet.IF.VE
Imports System.Drawing
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.ServiceModel.Channels

Imports System.Data.SqlClient
Imports System.Data.SqlClient.SqlException


Imports MySql.Data.MySqlClient

Partial Module modMaster

#Region "Reportes v2"

    ''' <summary>
    ''' Writes file fSP-IN&lt;nfile&gt;.Res for services with shoy &gt; 0. It returns True only when
    ''' at least one row was written, and False when there are no rows or an error occurs.
    ''' </summary>
    Function ReportedeServiciosVendidosDiario(ByVal nfile As String) As Boolean
        Dim fic As String = RGlobaL & Empfolder & "Data\fSP-IN" & nfile & ".Res"
        Dim DisplayOut As New StringBuilder()
        Dim ivavenden As Double
        Dim devol As Double

        ' Exit Function without a Return yields the Boolean default False, so a failed connection
        ' looks the same to callers as an empty report.
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then
            Exit Function
        End If

        myData = New DataTable
        myCommand.Connection = CoN
        ' stotalsalidas and stotalsalidas2 are fetched but never written to the line.
        myCommand.CommandText = "select scode, sdescribe, sdepartamento, scosto, stotalhoy, shoy, stotalsalidas, stotalsalidas2, siva FROM servicios where shoy > 0 order by sdescribe ASC"
        myAdapter.SelectCommand = myCommand
        Try
            myAdapter.Fill(myData)

            If myData.Rows.Count > 0 Then
                ' OpenMode.Output truncates any existing file of the same name, so rerunning with
                ' the same nfile replaces the earlier report.
                FileOpen(1, fic, OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
                For i As Integer = 0 To myData.Rows.Count() - 1
                    ' The builder is reused across rows, so it must be emptied before each line.
                    DisplayOut.Length = 0
                    ' Columns so far are code, description, a literal 0, department, then (next
                    ' line) a 0, an empty field and the tax code. Services carry no ids or
                    ' provider here, so fixed placeholders fill those positions.
                    DisplayOut.Append(myData.Rows.Item(i).Item("scode").ToString + Chr(9) + myData.Rows.Item(i).Item("sdescribe").ToString + Chr(9) & 0 & Chr(9) + myData.Rows.Item(i).Item("sdepartamento").ToString + Chr(9))
                    DisplayOut.Append(0 & Chr(9) & Chr(9) & myData.Rows.Item(i).Item("siva").ToString + Chr(9))
                    ' Tax code IVA1 to IVA4 selects the matching module rate. Any other value,
                    ' including an empty or NULL column, gives a rate of 0, so no tax is reported
                    ' for that row.
                    If myData.Rows.Item(i).Item("siva").ToString = "IVA1" Then
                        ivavenden = Iva1
                    Else
                        If myData.Rows.Item(i).Item("siva").ToString = "IVA2" Then
                            ivavenden = Iva2
                        Else
                            If myData.Rows.Item(i).Item("siva").ToString = "IVA3" Then
                                ivavenden = Iva3
                            Else
                                If myData.Rows.Item(i).Item("siva").ToString = "IVA4" Then
                                    ivavenden = Iva4
                                Else
                                    ivavenden = 0
                                End If
                            End If
                        End If

                    End If
                    ' Tax = round(total, decTot) × rate / 100, rounded again to decTot.
                    ' Format(ivavenden, "00.00") is a string that is converted back implicitly, so
                    ' the rate is first cut to two decimals. Example: total 116.50, rate 16,
                    ' decTot 2 gives 18.64.
                    devol = Math.Round(Math.Round(0.0 + Reemplazardecimales(myData.Rows.Item(i).Item("stotalhoy").ToString), decTot) * Format(ivavenden, "00.00") / 100, decTot)
                    ' Appends quantity (3 decimals), day total, cost as quantity × scosto, two
                    ' literal zeros, five empty fields and the tax amount as the last field.
                    DisplayOut.Append(Math.Round(0.0 + Reemplazardecimales(myData.Rows.Item(i).Item("shoy").ToString), 3) & Chr(9) & Math.Round(0.0 + Reemplazardecimales(myData.Rows.Item(i).Item("stotalhoy").ToString), decTot) & Chr(9) & Math.Round(Reemplazardecimales(myData.Rows.Item(i).Item("shoy").ToString) * Reemplazardecimales(myData.Rows.Item(i).Item("scosto").ToString), decTot) & Chr(9) & 0 & Chr(9) & 0 & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Math.Round(devol, decTot))
                    PrintLine(1, DisplayOut.ToString)
                Next
                ' The Finally block closes the connection and file again on every path, including
                ' this one.
                CN_Close(CoN)
                FileClose(1)
                Return True
            Else
                FileClose(1)
                CN_Close(CoN)
                Return False
            End If
        Catch ex As Exception
            CN_Close(CoN)
            FileClose(1)
            ' The error is logged with a context text, and False is returned after Finally has
            ' closed everything.
            Errores_locales(Err.Number, ex.Message, "Generando reporte de servicios de vendido hoy")
            Return False
        Finally
            CN_Close(CoN)
            FileClose(1)
        End Try
    End Function

    ''' <summary>
    ''' Writes file fP-EN&lt;nfile&gt;.Res for products with pehoy &gt; 0, using the same
    ''' connection, file handle and return rules as the service report above.
    ''' </summary>
    Function ReporteDevueltos_ProductosVendidosDiario(ByVal nfile As String) As Boolean
        Dim fic As String = RGlobaL & Empfolder & "Data\fP-EN" & nfile & ".Res"
        Dim DisplayOut As New StringBuilder()
        Dim ivavenden As Double
        Dim devol As Double
        Dim costo As Double
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then
            Exit Function
        End If

        myData = New DataTable
        myCommand.Connection = CoN
        ' pcomprometido and pproduce are selected but not used in the output line.
        myCommand.CommandText = "select pcode, pdescribe, pdepaid, pdepartamento, pproid, pproveedor, pcosto, pexiste, pdeposito1, pdeposito2, pdeposito3, pcomprometido, pproduce, pehoy, piva, petotalhoy, pden FROM productos where pehoy > 0 order by pdescribe ASC"
        myAdapter.SelectCommand = myCommand
        Try
            myAdapter.Fill(myData)
            If myData.Rows.Count > 0 Then
                FileOpen(1, fic, OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
                For i As Integer = 0 To myData.Rows.Count() - 1
                    DisplayOut.Length = 0
                    ' The first seven columns are code, description, department id, department,
                    ' provider id, provider and tax code.
                    DisplayOut.Append(myData.Rows.Item(i).Item("pcode").ToString + Chr(9) + myData.Rows.Item(i).Item("pdescribe").ToString + Chr(9) + myData.Rows.Item(i).Item("pdepaid").ToString + Chr(9) + myData.Rows.Item(i).Item("pdepartamento").ToString + Chr(9))
                    DisplayOut.Append(myData.Rows.Item(i).Item("pproid").ToString & Chr(9) & myData.Rows.Item(i).Item("pproveedor").ToString + Chr(9) & myData.Rows.Item(i).Item("piva").ToString & Chr(9))
                    ' Same tax-code mapping as the service reports: unknown codes give a rate of
                    ' 0.
                    If myData.Rows.Item(i).Item("piva").ToString = "IVA1" Then
                        ivavenden = Iva1
                    Else
                        If myData.Rows.Item(i).Item("piva").ToString = "IVA2" Then
                            ivavenden = Iva2
                        Else
                            If myData.Rows.Item(i).Item("piva").ToString = "IVA3" Then
                                ivavenden = Iva3
                            Else
                                If myData.Rows.Item(i).Item("piva").ToString = "IVA4" Then
                                    ivavenden = Iva4
                                Else
                                    ivavenden = 0
                                End If
                            End If
                        End If

                    End If
                    ' Tax on the returned total, computed exactly as for services but from
                    ' petotalhoy.
                    devol = Math.Round(Math.Round(0.0 + Reemplazardecimales(myData.Rows.Item(i).Item("petotalhoy").ToString), decTot) * Format(ivavenden, "00.00") / 100, decTot)
                    ' The cost is parsed once and used only for the cost column.
                    costo = Reemplazardecimales(myData.Rows.Item(i).Item("pcosto").ToString)
                    ' The stock column adds pexiste and the three deposits, leaving out
                    ' pcomprometido and pproduce, unlike the stock total in IniciarInventario.
                    ' Example: 5 + 2 + 0 + 1.5 gives 8.5.
                    DisplayOut.Append(Math.Round(0.0 + Reemplazardecimales(myData.Rows.Item(i).Item("pehoy").ToString), 3) & Chr(9) & Math.Round(0.0 + Reemplazardecimales(myData.Rows.Item(i).Item("petotalhoy").ToString), decTot) & Chr(9) & Math.Round(Reemplazardecimales(myData.Rows.Item(i).Item("pehoy").ToString) * costo, decTot) & Chr(9) & myData.Rows.Item(i).Item("pden").ToString & Chr(9) & Math.Round(0.0 + Reemplazardecimales(myData.Rows.Item(i).Item("pexiste").ToString) + Reemplazardecimales(myData.Rows.Item(i).Item("pdeposito1").ToString) + Reemplazardecimales(myData.Rows.Item(i).Item("pdeposito2").ToString) + Reemplazardecimales(myData.Rows.Item(i).Item("pdeposito3").ToString), 3) & Chr(9) & Math.Round(devol, decTot))
                    PrintLine(1, DisplayOut.ToString)
                Next
                CN_Close(CoN)
                FileClose(1)
                Return True
            Else
                ' No file is opened on this path, and the Finally block still calls FileClose(1).
                CN_Close(CoN)
                Return False
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Errores_locales(Err.Number, ex.Message, "Generando reporte de inventario devueltos hoy")
            Return False
        Finally
            CN_Close(CoN)
            FileClose(1)
        End Try
    End Function

    ''' <summary>
    ''' Writes file fSP-EN&lt;nfile&gt;.Res for services with sehoy &gt; 0, using the sehoy and
    ''' setotalhoy columns. The line layout is the same as the service sales report.
    ''' </summary>
    Function ReporteDevueltos_ServiciosVendidosDiario(ByVal nfile As String) As Boolean
        Dim fic As String = RGlobaL & Empfolder & "Data\fSP-EN" & nfile & ".Res"
        Dim DisplayOut As New StringBuilder()
        Dim ivavenden As Double
        Dim devol As Double

        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then
            Exit Function
        End If

        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select scode, sdescribe, sdepartamento, scosto, setotalhoy, sehoy, stotalsalidas, stotalsalidas2, siva FROM servicios where sehoy > 0 order by sdescribe ASC"
        myAdapter.SelectCommand = myCommand
        Try
            myAdapter.Fill(myData)

            If myData.Rows.Count > 0 Then
                FileOpen(1, fic, OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
                For i As Integer = 0 To myData.Rows.Count() - 1
                    DisplayOut.Length = 0
                    DisplayOut.Append(myData.Rows.Item(i).Item("scode").ToString + Chr(9) + myData.Rows.Item(i).Item("sdescribe").ToString + Chr(9) & 0 & Chr(9) + myData.Rows.Item(i).Item("sdepartamento").ToString + Chr(9))
                    DisplayOut.Append(0 & Chr(9) & Chr(9) & myData.Rows.Item(i).Item("siva").ToString + Chr(9))
                    If myData.Rows.Item(i).Item("siva").ToString = "IVA1" Then
                        ivavenden = Iva1
                    Else
                        If myData.Rows.Item(i).Item("siva").ToString = "IVA2" Then
                            ivavenden = Iva2
                        Else
                            If myData.Rows.Item(i).Item("siva").ToString = "IVA3" Then
                                ivavenden = Iva3
                            Else
                                If myData.Rows.Item(i).Item("siva").ToString = "IVA4" Then
                                    ivavenden = Iva4
                                Else
                                    ivavenden = 0
                                End If
                            End If
                        End If

                    End If
                    ' Tax on the returned service total, computed with the same two-decimal rate
                    ' rounding as above.
                    devol = Math.Round(Math.Round(0.0 + Reemplazardecimales(myData.Rows.Item(i).Item("setotalhoy").ToString), decTot) * Format(ivavenden, "00.00") / 100, decTot)
                    DisplayOut.Append(Math.Round(0.0 + Reemplazardecimales(myData.Rows.Item(i).Item("sehoy").ToString), 3) & Chr(9) & Math.Round(0.0 + Reemplazardecimales(myData.Rows.Item(i).Item("setotalhoy").ToString), decTot) & Chr(9) & Math.Round(Reemplazardecimales(myData.Rows.Item(i).Item("sehoy").ToString) * Reemplazardecimales(myData.Rows.Item(i).Item("scosto").ToString), decTot) & Chr(9) & 0 & Chr(9) & 0 & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Math.Round(devol, decTot))
                    PrintLine(1, DisplayOut.ToString)
                Next
                CN_Close(CoN)
                FileClose(1)
                Return True
            Else
                FileClose(1)
                CN_Close(CoN)
                Return False
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Errores_locales(Err.Number, ex.Message, "Generando reporte de servicios de vendido hoy")
            Return False
        Finally
            CN_Close(CoN)
            FileClose(1)
        End Try
    End Function

#End Region

#Region "Funciones y procedimientos"
    ''' <summary>
    ''' Zeroes the day's sold and returned quantities and totals in both tables. The result depends
    ''' only on the productos update, because the servicios update's outcome is ignored.
    ''' </summary>
    Function IniciarProductosHoy() As Boolean
        If CrearVarios("UPDATE productos SET phoy=0, ptotalhoy=0, pehoy=0, petotalhoy=0;", 1) = True Then
            CrearVarios("UPDATE servicios SET shoy=0, stotalhoy=0, sehoy=0, setotalhoy=0;", 1)
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Starts a new inventory period. The unit cost is saved as the starting cost, and stock
    ''' including committed and in-production units becomes the initial quantity. Initial value is
    ''' that quantity × pcosto, and every movement counter is set to 0. Example: stock 10, deposits
    ''' 2, 0, 0, committed 1, produce 0 gives 13 units; at cost 4, the value is 52.
    ''' </summary>
    Public Function IniciarInventario() As Boolean
        If CrearVarios("UPDATE productos SET pcostoxuniini=pcosto, pinventarioinicial=(pexiste + pdeposito1 + pdeposito2 + pdeposito3 + pcomprometido + pproduce),pcostoinventi=(pexiste + pdeposito1 + pdeposito2 + pdeposito3 + pcomprometido + pproduce) * pcosto,pentradasx=0, ptotalentradas=0, pcostosalen=pcosto,psalidasx=0, ptotalsalidas=0, pajustadox=0, ptotalajustado=0, ptrasladoenviado=0, ptrasladorecibido=0,pproducido=0,ptotalproducido=0,pinproduce=0, ptotinproduce=0;", 1) = True Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Zeroes the service output counters and returns whether the update succeeded.
    ''' </summary>
    Public Function IniciarServicios() As Boolean
        If CrearVarios("UPDATE servicios SET ssalidasx=0, stotalsalidas=0, stotalsalidas2=0 ;") = True Then

            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Moves current counters into held columns before zeroing them. The SET lists copy first and
    ''' zero last; in an engine that evaluates assignments left to right, as MySQL does, reordering
    ''' them would copy zeros. If the first update fails, control reaches the empty Else and returns
    ''' the Boolean default False.
    ''' </summary>
    Public Function IniciarVendedores() As Boolean
        If CrearVarios("UPDATE servifull SET hcuenta1 = cuenta1, hcuenta2 = cuenta2, cuenta1 = 0, cuenta2 = 0;", 1) = True Then
            ' vcom2 is computed from vdoce before vdoce is cleared. The label text is embedded as
            ' a literal with backslashes and single quotes doubled, so a ' in it becomes ''.
            If CrearVarios("UPDATE mesoneros SET vcom2 = vdoce * vporcent / 100, vfecha2 = '" & Replace(Replace(main.lblfecaja.Text, "\", "\\"), "'", "''") & "', vtrece = vonce, vcatorce = vdoce, vonce = 0, vdoce = 0 ;", 1) = True Then
                Return True
            Else
                Return False
            End If
        Else

        End If
    End Function
#End Region


End Module
