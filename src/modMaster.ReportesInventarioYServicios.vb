' Builds three tab-separated report files: a full product inventory, a production-only product
' report, and a services report. Each function connects with ConectaLe and refills the shared
' myData table through the shared myCommand and myAdapter on connection CoN. It then writes one
' line per row to a .Res file under the Data folder, opened as file number 1. Numeric columns pass
' through Reemplazardecimales before CDbl, and any exception aborts the whole file. These
' functions share module state and a fixed file number, so calls must not overlap with each other
' or with other code that uses file 1.
Imports System.IO.File
Imports System.IO.Directory
Imports System.Text
Imports Interop.EpsonFPHostControlX
Imports TFHKANet.clsFiscalTM.tm_cnstfiscal

Imports System.Data.OleDb
Imports System.Data.Odbc

Imports System.ServiceModel.Description
Imports System.ServiceModel


Partial Module modMaster

    ''' <summary>
    ''' Writes every product to "fR-IN" &amp; nfile &amp; ".Res". It returns False if the connection
    ''' fails or any row raises an exception, and True otherwise, even when the table is empty.
    ''' </summary>
    Friend Function ReportedeInventarios(ByVal nfile As String) As Boolean

        ' No separator is inserted between RGlobaL and Empfolder, so the path is correct only if
        ' those values already carry their separators.
        Dim sFile As String = RGlobaL & Empfolder & "Data\" & "fR-IN" & nfile & ".Res" 'Ruta del archivo 

        Dim sb As New StringBuilder()
        ' Total and Ctotal live at function level and are overwritten for each row; Total is reset
        ' to 0 before its guarded read.
        Dim Total As Double
        Dim Ctotal As Double

        ' Returning here happens before FileOpen, so a failed connection leaves any previous
        ' report file untouched.
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Return False
        ' A fresh table is needed because Fill appends to whatever rows the shared myData already
        ' holds.
        myData = New DataTable
        myCommand.Connection = CoN
        ' Rows come sorted by description, so output lines follow pdescribe order. The field order
        ' written below differs from the select order.
        myCommand.CommandText = "select pcode, pdescribe, pdepaid, pdepartamento, pden, pproid, pproveedor, piva, pcosto, pexiste, pdeposito1, pdeposito2, pdeposito3, pcomprometido, pproduce, pcostoxuniini, pinventarioinicial, pcostoinventi, pentradasx, ptotalentradas, psalidasx, ptotalsalidas, pajustadox, ptotalajustado, pcostosalen, ptrasladoenviado, ptrasladorecibido, pproducido, ptotalproducido,pinproduce, ptotinproduce,pventa1,pmoneydif FROM productos order by pdescribe ASC"
        myAdapter.SelectCommand = myCommand

        ' Reassigned in every branch of the rate selection, so no rate carries over from a
        ' previous row.
        Dim IvaPorce As Double

        Try
            myAdapter.Fill(myData)
            ' OpenMode.Output truncates an existing file, so zero rows still produce an empty file
            ' and a True result.
            FileOpen(1, sFile, OpenMode.Output)
            If myData.Rows.Count > 0 Then
                For i As Integer = 0 To myData.Rows.Count - 1
                    ' Clearing the shared builder makes each row's line start empty.
                    sb.Length = 0
                    sb.Append(myData.Rows(i).Item("pcode").ToString & vbTab _
                              & myData.Rows(i).Item("pdescribe").ToString & vbTab _
                              & myData.Rows(i).Item("pdepaid").ToString & vbTab _
                              & myData.Rows(i).Item("pdepartamento").ToString & vbTab _
                    )
                    sb.Append(myData.Rows(i).Item("pproid").ToString & vbTab _
                              & myData.Rows(i).Item("pproveedor").ToString & vbTab _
                              & myData.Rows(i).Item("piva").ToString & vbTab _
                    )

                    Dim CuInicial As Double = 0
                    Dim TInicial As Double = 0

                    ' The initial unit cost is pcostoinventi / pinventarioinicial, for example 150
                    ' / 12 = 12.5 at decTot decimals. A zero or negative quantity skips the
                    ' division and writes 0.
                    If CDbl(Reemplazardecimales(myData.Rows(i).Item("pinventarioinicial").ToString())) > 0 Then
                        CuInicial = Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("pcostoinventi").ToString())) / CDbl(Reemplazardecimales(myData.Rows(i).Item("pinventarioinicial").ToString())), decTot)
                    Else
                        CuInicial = 0.0
                    End If

                    ' The initial quantity is written as the raw converted string, unrounded,
                    ' while the initial cost is rounded to decTot.
                    sb.Append(Reemplazardecimales(myData.Rows(i).Item("pinventarioinicial").ToString()) & vbTab _
                              & Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("pcostoinventi").ToString())), decTot) & vbTab _
                              & CuInicial & vbTab _
                              )
                    Dim exis As Double = 0.0
                    ' Total stock adds the main stock, three deposits, committed and in-production
                    ' quantities, for example 10+2+0+0+1+3 = 16.
                    exis = CDbl(Reemplazardecimales(myData.Rows(i).Item("pexiste").ToString())) + _
                                 CDbl(Reemplazardecimales(myData.Rows(i).Item("pdeposito1").ToString())) + _
                                 CDbl(Reemplazardecimales(myData.Rows(i).Item("pdeposito2").ToString())) + _
                                 CDbl(Reemplazardecimales(myData.Rows(i).Item("pdeposito3").ToString())) + _
                                 CDbl(Reemplazardecimales(myData.Rows(i).Item("pcomprometido").ToString())) + _
                                 CDbl(Reemplazardecimales(myData.Rows(i).Item("pproduce").ToString()))

                    sb.Append(Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("pentradasx").ToString())), 3) & vbTab _
                              & Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("psalidasx").ToString())), 3) & vbTab _
                              & Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("pajustadox").ToString())), 3) & vbTab _
                              & exis & vbTab _
                              )
                    '-Total Existencias
                    Dim CuCosto As Double = 0
                    Dim TCosto As Double = 0
                    ' Values all stock at the current unit cost, for example 4.5 × 16 = 72.
                    CuCosto = CDbl(Reemplazardecimales(myData.Rows(i).Item("pcosto").ToString())) * exis
                    '-Total Salidas
                    Total = 0
                    ' Only this column is checked with IsNumeric. A non-numeric value leaves Total
                    ' at 0, while CDbl on any other non-numeric column throws and ends the report
                    ' in Catch.
                    If IsNumeric(myData.Rows(i).Item("ptotalsalidas").ToString()) Then
                        Total = Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("ptotalsalidas").ToString())), decTot)
                    End If

                    'Calcula monto de iva
                    Dim TSalida As Double = CDbl(Reemplazardecimales(myData.Rows(i).Item("psalidasx").ToString())) * CDbl(Reemplazardecimales(myData.Rows(i).Item("pcosto").ToString()))

                    ' Tax codes IVA1 to IVA4 map to the module rates Iva1 to Iva4; any other code,
                    ' including an empty one, gives a rate of 0.
                    If myData.Rows(i).Item("piva").ToString = "IVA1" Then
                        IvaPorce = Iva1
                    ElseIf myData.Rows(i).Item("piva").ToString = "IVA2" Then
                        IvaPorce = Iva2
                    ElseIf myData.Rows(i).Item("piva").ToString = "IVA3" Then
                        IvaPorce = Iva3
                    ElseIf myData.Rows(i).Item("piva").ToString = "IVA4" Then
                        IvaPorce = Iva4
                    Else
                        IvaPorce = 0.00
                    End If

                    ' Tax on the stored output total. Format turns the rate into a string that is
                    ' converted back to a number in the multiplication: Total 200 at rate 16 gives
                    ' 200 × 16 / 100 = 32.
                    Ctotal = Math.Round((Total * Format(IvaPorce, "00.00")) / 100, decTot)

                    ' Val reads pden and pmoneydif, giving 0 for non-numeric text instead of
                    ' throwing. pmoneydif is the last field, so the line has no trailing tab.
                    sb.Append(Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("ptotalentradas").ToString())), decTot) & vbTab _
                             & Total & vbTab _
                             & Math.Round(TSalida, decTot) & vbTab _
                             & Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("ptotalajustado").ToString())), decTot) & vbTab _
                             & Math.Round(CuCosto, decTot) & vbTab _
                             & Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("ptrasladoenviado").ToString())), decTot) & vbTab _
                             & Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("ptrasladorecibido").ToString())), decTot) & vbTab _
                             & Val(myData.Rows(i).Item("pden").ToString) & vbTab _
                             & Ctotal & vbTab _
                             & CDbl(Reemplazardecimales(myData.Rows(i).Item("pproducido").ToString())) & vbTab _
                             & CDbl(Reemplazardecimales(myData.Rows(i).Item("ptotalproducido").ToString())) & vbTab _
                             & CDbl(Reemplazardecimales(myData.Rows(i).Item("pinproduce").ToString())) & vbTab _
                             & CDbl(Reemplazardecimales(myData.Rows(i).Item("ptotinproduce").ToString())) & vbTab _
                             & Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("pventa1").ToString())), decTot) & vbTab _
                             & Val(myData.Rows(i).Item("pmoneydif").ToString) _
                             )
                    ' PrintLine writes the buffered line plus a line terminator to file 1.
                    PrintLine(1, sb.ToString())

                Next
            End If
            ' The Finally block also runs after this Return and repeats both closes.
            CN_Close(CoN)
            FileClose(1)
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            ' Logs the error with a report label; the file keeps whatever lines were written
            ' before the failure.
            Errores_locales(Err.Number, ex.Message, "Generando reporte de inventario")
            Return False
        Finally
            CN_Close(CoN)
            FileClose(1)
        End Try

    End Function


    ''' <summary>
    ''' Writes "fPRDcc-IN" &amp; nfile &amp; ".Res" only for products with a positive pproduce,
    ''' pproducido or pinproduce. Each pair of fields is a quantity followed by its cost formatted
    ''' by My_Formati.
    ''' </summary>
    Friend Function ReportedeProduccionInventarios(ByVal nfile As String) As Boolean

        ' The connection is attempted before the path is built; on failure no file is opened.
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Return False

        Dim sFile As String = RGlobaL & Empfolder & "Data\" & "fPRDcc-IN" & nfile & ".Res" 'Ruta del archivo 

        Dim sb As New StringBuilder()

        Dim Total As Double
        Dim Ctotal As Double
        ' Refreshed for the same reason as in the inventory report, since Fill appends to the
        ' shared table.
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select pcode,pdescribe,pdepaid,pdepartamento,pproid,pproveedor,piva,pden,pcosto,pexiste,pdeposito1,pdeposito2,pdeposito3,pcomprometido,pproduce,pcostoxuniini,pinventarioinicial,pcostoinventi,pentradasx,ptotalentradas,psalidasx,ptotalsalidas,pajustadox,ptotalajustado,pcostosalen,pproducido,ptotalproducido,pinproduce,ptotinproduce FROM productos where pproduce >0 or pproducido >0 or pinproduce >0 order by pdescribe ASC"
        myAdapter.SelectCommand = myCommand


        Try
            myAdapter.Fill(myData)
            FileOpen(1, sFile, OpenMode.Output)

            If myData.Rows.Count > 0 Then
                For i As Integer = 0 To myData.Rows.Count - 1
                    sb.Length = 0
                    sb.Append(myData.Rows(i).Item("pcode").ToString & vbTab _
                               & myData.Rows(i).Item("pdescribe").ToString & vbTab _
                               & myData.Rows(i).Item("pdepaid").ToString & vbTab _
                               & myData.Rows(i).Item("pdepartamento").ToString & vbTab _
                     )
                    sb.Append(myData.Rows(i).Item("pproid").ToString & vbTab _
                              & myData.Rows(i).Item("pproveedor").ToString & vbTab _
                              & myData.Rows(i).Item("piva").ToString & vbTab _
                    )

                    ' Same initial-cost rule as the inventory report: a division only when the
                    ' initial quantity is positive.
                    Dim CuInicial As Double = 0
                    Dim TInicial As Double = 0

                    If CDbl(Reemplazardecimales(myData.Rows(i).Item("pinventarioinicial").ToString())) > 0 Then
                        CuInicial = Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("pcostoinventi").ToString())) / CDbl(Reemplazardecimales(myData.Rows(i).Item("pinventarioinicial").ToString())), decTot)
                    Else
                        CuInicial = 0.0
                    End If

                    sb.Append(Reemplazardecimales(myData.Rows(i).Item("pinventarioinicial").ToString()) & vbTab _
                              & Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("pcostoinventi").ToString())), decTot) & vbTab _
                              & CuInicial & vbTab _
                              )

                    Dim exis As Double = 0.0
                    Dim costo As Double = 0.0
                    ' The in-production quantity is valued at the current unit cost, unlike the
                    ' next two pairs, which use stored totals.
                    exis = Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("pproduce").ToString())), 3)
                    costo = CDbl(Reemplazardecimales(myData.Rows(i).Item("pcosto").ToString())) * exis
                    sb.Append(exis & vbTab & My_Formati(costo, decTot, 0) & vbTab)
                    exis = Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("pproducido").ToString())), 3)
                    ' The produced cost comes straight from ptotalproducido rather than quantity ×
                    ' cost.
                    costo = CDbl(Reemplazardecimales(myData.Rows(i).Item("ptotalproducido").ToString()))
                    sb.Append(exis & vbTab & My_Formati(costo, decTot, 0) & vbTab)
                    exis = Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("pinproduce").ToString())), 3)
                    ' The production-input cost comes from the stored ptotinproduce.
                    costo = CDbl(Reemplazardecimales(myData.Rows(i).Item("ptotinproduce").ToString()))
                    sb.Append(exis & vbTab & My_Formati(costo, decTot, 0) & vbTab)
                    '-Entradas
                    exis = Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("pentradasx").ToString())) -
                                      CDbl(Reemplazardecimales(myData.Rows(i).Item("pinproduce").ToString())), 3)
                    ' Entries exclude production inputs in both quantity (pentradasx − pinproduce)
                    ' and cost (ptotalentradas − ptotinproduce), for example 20 − 5 = 15.
                    costo = CDbl(Reemplazardecimales(myData.Rows(i).Item("ptotalentradas").ToString())) - _
                            CDbl(Reemplazardecimales(myData.Rows(i).Item("ptotinproduce").ToString()))
                    ' A negative difference is clamped to zero, for example 3 − 5 = −2 is written
                    ' as 0; cost is clamped independently below.
                    If exis < 0.0 Then
                        exis = 0.0
                    End If
                    If costo < 0.0 Then
                        costo = 0.0
                    End If
                    sb.Append(exis & vbTab & My_Formati(costo, decTot, 0) & vbTab)
                    ' Math.Round without a digit count rounds to a whole number with banker's
                    ' rounding, so 2.5 becomes 2, unlike the 3-decimal quantities above.
                    exis = Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("psalidasx").ToString())))
                    costo = CDbl(Reemplazardecimales(myData.Rows(i).Item("psalidasx").ToString())) * CDbl(Reemplazardecimales(myData.Rows(i).Item("pcosto").ToString()))
                    ' The computed cost psalidasx × pcosto is followed by the stored
                    ' ptotalsalidas, which is written without rounding.
                    sb.Append(exis & vbTab & My_Formati(costo, decTot, 0) & vbTab & _
                              CDbl(Reemplazardecimales(myData.Rows(i).Item("ptotalsalidas").ToString())) & vbTab)
                    ' The adjustment quantity is also rounded to a whole number; its cost is the
                    ' stored ptotalajustado.
                    exis = Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("pajustadox").ToString())))
                    costo = CDbl(Reemplazardecimales(myData.Rows(i).Item("ptotalajustado").ToString()))
                    sb.Append(exis & vbTab & My_Formati(costo, decTot, 0) & vbTab)
                    ' Total stock uses the same six-column sum as the inventory report, valued at
                    ' pcosto on the next line.
                    exis = CDbl(Reemplazardecimales(myData.Rows(i).Item("pexiste").ToString())) + CDbl(Reemplazardecimales(myData.Rows(i).Item("pdeposito1").ToString())) + CDbl(Reemplazardecimales(myData.Rows(i).Item("pdeposito2").ToString())) + CDbl(Reemplazardecimales(myData.Rows(i).Item("pdeposito3").ToString())) + CDbl(Reemplazardecimales(myData.Rows(i).Item("pcomprometido").ToString())) + CDbl(Reemplazardecimales(myData.Rows(i).Item("pproduce").ToString()))
                    costo = CDbl(Reemplazardecimales(myData.Rows(i).Item("pcosto").ToString())) * exis
                    ' pden closes the line through Val, with no trailing tab.
                    sb.Append(exis & vbTab & My_Formati(costo, decTot, 0) & vbTab & _
                              Val(myData.Rows(i).Item("pden").ToString))
                    PrintLine(1, sb.ToString())
                Next
            End If
            CN_Close(CoN)
            FileClose(1)
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            Errores_locales(Err.Number, ex.Message, "Generando reporte de inventario")
            Return False
        Finally
            CN_Close(CoN)
            FileClose(1)
        End Try

    End Function

    ''' <summary>
    ''' Writes every service to "fS-IN" &amp; nfile &amp; ".Res", one line per row sorted by
    ''' sdescribe.
    ''' </summary>
    Friend Function ReportedeServicios(ByVal nfile As String) As Boolean

        Dim sFile As String = RGlobaL & Empfolder & "Data\" & "fS-IN" & nfile & ".Res" 'Ruta del archivo 
        Dim sb As New StringBuilder()

        ' Exit Function returns the Boolean default False, matching the other reports' failure
        ' result.
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Exit Function
        ' A fresh table is needed so Fill does not append to rows left by an earlier report.
        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.CommandText = "select scode, sdescribe, scosto, ssalidasx, stotalsalidas, stotalsalidas2, siva FROM servicios order by sdescribe ASC"
        myAdapter.SelectCommand = myCommand

        Try
            myAdapter.Fill(myData)
            FileOpen(1, sFile, OpenMode.Output)
            If myData.Rows.Count > 0 Then
                For i As Integer = 0 To myData.Rows.Count - 1
                    sb.Length = 0
                    Dim Total As Double
                    ' Total is the stored output total rounded to decTot; a non-numeric value
                    ' throws and ends the report.
                    Total = Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("stotalsalidas").ToString())), decTot)
                    Dim IvaPorce As Double
                    ' Same mapping from tax code to rate as for products, with 0 for unknown
                    ' codes.
                    If myData.Rows(i).Item("siva").ToString = "IVA1" Then
                        IvaPorce = Iva1
                    ElseIf myData.Rows(i).Item("siva").ToString = "IVA2" Then
                        IvaPorce = Iva2
                    ElseIf myData.Rows(i).Item("siva").ToString = "IVA3" Then
                        IvaPorce = Iva3
                    ElseIf myData.Rows(i).Item("siva").ToString = "IVA4" Then
                        IvaPorce = Iva4
                    Else
                        IvaPorce = 0.00
                    End If
                    'Calcula monto de iva
                    Dim Ctotal As Double
                    ' Tax on Total, for example 50 at rate 12 gives 6.
                    Ctotal = Math.Round((Total * Format(IvaPorce, "00.00")) / 100, decTot)

                    ' Fields are code, description, cost, quantity (3 decimals), cost × quantity
                    ' (for example 10 × 3 = 30), stored Total, then tax.
                    sb.Append(myData.Rows(i).Item("scode").ToString & vbTab _
                              & myData.Rows(i).Item("sdescribe").ToString & vbTab _
                              & Math.Round((CDbl(Reemplazardecimales(myData.Rows(i).Item("scosto").ToString()))), decTot) & vbTab _
                              & Math.Round((CDbl(Reemplazardecimales(myData.Rows(i).Item("ssalidasx").ToString()))), 3) & vbTab _
                              & Math.Round(((CDbl(Reemplazardecimales(myData.Rows(i).Item("scosto").ToString())) * CDbl(Reemplazardecimales(myData.Rows(i).Item("ssalidasx").ToString())))), decTot) & vbTab _
                              & Total & vbTab _
                              & Ctotal _
                             )
                    ' Each service produces exactly one line in file 1.
                    PrintLine(1, sb.ToString())
                Next
            End If
            CN_Close(CoN)
            FileClose(1)
            Return True

        Catch ex As Exception
            CN_Close(CoN)
            ' Errors are logged under a services label, and False is returned after the Finally
            ' block closes file and connection.
            Errores_locales(Err.Number, ex.Message, "Generando reporte de Servicios")
            Return False
        Finally
            CN_Close(CoN)
            FileClose(1)
        End Try

    End Function

End Module
