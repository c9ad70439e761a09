' Writes daily sales summaries as tab-separated text files under RGlobaL + Empfolder + "Data\",
' and reads the mesoneros table into a grid. Every function connects through ConectaLe and then
' works through the module-level CoN, myCommand, myAdapter and myData, and file number 1. Because
' that state is shared, calls must not overlap. ReportePorDepartDiario loads its grouping keys on
' one connection, closes it, then reconnects to total the products for each key. When hp1 = 0 it
' also appends a services line. Both file reports map the piva/siva tags IVA1 to IVA4 onto the
' globals Iva1 to Iva4, and any other tag gets a rate of 0.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Text
Imports TfhkaNet.IF
Imports System.IO.Ports


Partial Module modMaster



    'Variables globales de la empresa

    'Variable para saber la cantidad de decimales a mostrar

    'Variables globales para guardar los iva


    'Generacion de todos los reportes
#Region "GENERACION DE REPORTES"


    ''' <summary>
    ''' Loads every mesoneros row ordered by name and adds one grid row per seller, with the second
    ''' column repeating nfile on every row. Returns True when at least one row was read without an
    ''' exception. Returns False when ConectaLe fails, the table is empty or the fill throws. Every
    ''' path after connecting closes CoN.
    ''' </summary>
    Friend Function ReportedeVendedores(ByVal nfile As String) As Boolean
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Return False


        ' A new table is required because Fill appends to whatever rows the table already holds.
        myData = New DataTable

        myCommand.Connection = CoN
        myCommand.CommandText = "select vid, vnombre, vrif, varea, vregistro, vfecha1, vfecha2, vcom1, vcom2, vporcent from mesoneros order by vnombre asc;"
        myAdapter.SelectCommand = myCommand
        Try
            myAdapter.Fill(myData)

            ' An empty seller table ends the call here, before any grid is built.
            If myData.Rows.Count = 0 Then
                CN_Close(CoN)
                ReportedeVendedores = False
                Exit Function
            End If

            Dim grid As New DataGridView

            grid.Columns.Clear()
            grid.Rows.Clear()
            grid.Columns.Add(0, "#")
            grid.Columns.Add(1, "Mes")
            grid.Columns.Add(2, "Nombre")
            grid.Columns.Add(3, IDpais.ToString())
            grid.Columns.Add(4, "Porcentaje")
            grid.Columns.Add(5, "Comision " + Mone.ToString())


            myCommand.CommandText = "select vid, vnombre, vrif, varea, vregistro, vfecha1, vfecha2, vcom1, vcom2, vporcent from mesoneros order by vnombre asc;"
            For i As Integer = 0 To myData.Rows.Count - 1
                ' Row numbers start at 1. The percentage and commission are stored as the strings
                ' returned by Reemplazardecimales.
                grid.Rows.Add(i + 1, nfile, myData.Rows(i)("vnombre").ToString(), myData.Rows(i)("vrif").ToString(), Reemplazardecimales(myData.Rows(i)("vporcent").ToString()), Reemplazardecimales(myData.Rows(i)("vcom1").ToString()))
            Next
            CN_Close(CoN)

            grid.Dispose()
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try


    End Function

    ''' <summary>
    ''' With hp1 = 2, suppliers (proveedores.sproid matched against productos.pproid) become the
    ''' groups, written to fPPP-SRX&lt;nfile&gt;.Res. Any other hp1 groups by linea (llinid matched
    ''' against productos.pdepaid), written to fDDD-SAX&lt;nfile&gt;.Res. Only hp1 = 0 fills the
    ''' extra key slot with "0" and adds the services line. The file is opened with OpenMode.Output,
    ''' so an existing report is overwritten.
    ''' </summary>
    Friend Function ReportePorDepartDiario(ByVal nfile As String, ByVal hp1 As Short) As Boolean
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Return False


        myData = New DataTable

        myCommand.Connection = CoN
        Dim te1, te2 As String
        If hp1 = 2 Then
            myCommand.CommandText = "select sproid, snombre from proveedores order by snombre ASC;"
            te1 = "sproid"
            te2 = "snombre"
        Else
            myCommand.CommandText = "select llinid, llinea from linea order by llinea ASC;"
            te1 = "llinid"
            te2 = "llinea"
        End If


        Dim dices(0, 2) As String
        Dim ncant As Integer
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            If myData.Rows.Count > 0 Then
                ncant = Val(myData.Rows.Count)

                ' ReDim to ncant gives ncant + 1 key rows, one more than were read. For example, 3
                ' lines make rows 0..3, where 0..2 hold ids and names and row 3 is the extra slot.
                ReDim dices(ncant, 2)
                For i As Integer = 0 To myData.Rows.Count - 1
                    dices(i, 0) = myData.Rows(i).Item(te1).ToString()

                    dices(i, 1) = myData.Rows(i).Item(te2).ToString()
                Next
                ' For hp1 = 0 the extra slot gets id "0", so products whose department id is 0 are
                ' totalled too. For other hp1 values the slot stays Nothing.
                If hp1 = 0 Then
                    dices(ncant, 0) = "0"
                End If
            End If

            CN_Close(CoN)
            ' When no keys were read, no file is created and the call reports failure.
            If ncant = 0 Then Return False
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try


        Dim Mypath As String
        If hp1 = 2 Then
            Mypath = RGlobaL + Empfolder + "Data\fPPP-SRX" + nfile + ".Res"
        Else
            Mypath = RGlobaL + Empfolder + "Data\fDDD-SAX" + nfile + ".Res"
        End If

        Dim datecha1 As New System.Text.StringBuilder
        'AQUI COMENZAREMOS AH LEER PUES
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Return False


        myData = New DataTable

        myCommand.Connection = CoN


        Dim elhoy, eltoth, eltotc, eltotr, elcosto, eltots As Double
        Dim eltotiva, elcativa As Double
        Try
            FileOpen(1, Mypath, OpenMode.Output)
            ' The upper bound is inclusive, so the loop also queries the extra slot.
            For zz As Integer = 0 To ncant
                ' The same command object is reused for every key, so the previous @id parameter
                ' must be removed before a new one is added.
                myCommand.Parameters.Clear()
                Dim prmId As System.Data.IDbDataParameter = myCommand.CreateParameter()
                prmId.ParameterName = "@id"
                ' An empty slot (Nothing) is sent as "". That only happens for the extra slot when
                ' hp1 is not 0.
                prmId.Value = If(dices(zz, 0), "")
                myCommand.Parameters.Add(prmId)
                If hp1 = 2 Then
                    myCommand.CommandText = "select phoy, ptotalhoy, pcosto, piva, pden FROM productos where pproid = @id and phoy > 0;"
                Else
                    myCommand.CommandText = "select phoy, ptotalhoy, pcosto, piva, pden FROM productos where pdepaid = @id and phoy > 0 order by pdescribe ;"
                End If
                myAdapter.SelectCommand = myCommand
                Try
                    myAdapter.Fill(myData)

                    If myData.Rows.Count > 0 Then
                        Dim nellip As String = ""
                        For i As Integer = 0 To myData.Rows.Count - 1
                            ' A non-numeric phoy adds nothing to the quantity total. A non-numeric
                            ' ptotalhoy counts as 0 sales for that row.
                            If IsNumeric(myData.Rows(i).Item("phoy").ToString()) Then
                                elhoy = elhoy + My_Formati(CDbl(Reemplazardecimales(myData.Rows(i).Item("phoy").ToString())), decTot, 0)
                            End If
                            If IsNumeric(myData.Rows(i).Item("ptotalhoy").ToString()) Then
                                eltotr = Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("ptotalhoy").ToString())), decTot)
                            Else
                                eltotr = 0
                            End If

                            If IsNumeric(myData.Rows(i).Item("pcosto").ToString()) Then
                                ' Cost is quantity times unit cost, rounded to decTot places. For
                                ' example, phoy 3 and pcosto 2.5 give 7.5.
                                elcosto = Math.Round(Reemplazardecimales(myData.Rows(i).Item("phoy").ToString()) * Reemplazardecimales(myData.Rows(i).Item("pcosto").ToString()), decTot)
                            Else
                                elcosto = 0
                            End If

                            ' A product whose pden equals 1 contributes no cost to the group.
                            If Val(myData.Rows(i).Item("pden").ToString()) = 1 Then elcosto = 0
                            If myData.Rows(i)("piva").ToString() = "IVA1" Then
                                elcativa = Iva1

                            ElseIf myData.Rows(i)("piva").ToString() = "IVA2" Then
                                elcativa = Iva2
                            ElseIf myData.Rows(i)("piva").ToString() = "IVA3" Then
                                elcativa = Iva3
                            ElseIf myData.Rows(i)("piva").ToString() = "IVA4" Then
                                elcativa = Iva4

                            Else
                                elcativa = 0
                            End If

                            eltoth += eltotr
                            eltotc += elcosto
                            ' Tax is each row's sale times its rate, rounded and then summed. For
                            ' example, a sale of 200 with Iva2 = 8 adds 200 * 8 / 100 = 16.
                            eltotiva += Math.Round(eltotr * Format(elcativa, "00.00") / 100, decTot)
                        Next
                        ' Fill appends, so the rows are cleared here. Otherwise the next key's
                        ' totals would also include this group's products.
                        myData.Rows.Clear()
                        datecha1.Length = 0
                        ' Output line: id, name, quantity rounded to 3 places, then sales, cost
                        ' and tax formatted by My_Formati. Keys with no matching products write no
                        ' line.
                        datecha1.Append(dices(zz, 0) & vbTab & dices(zz, 1) & vbTab & Math.Round(elhoy, 3) & vbTab & My_Formati(eltoth, decTot, 1) & vbTab & My_Formati(eltotc, decTot, 1) & vbTab & My_Formati(eltotiva, decTot, 1))
                        PrintLine(1, datecha1.ToString())
                        ' The totals are zeroed so each group's line holds only its own products.
                        elhoy = 0
                        eltoth = 0
                        eltotc = 0
                        eltotiva = 0
                    End If
                Catch ex As Exception
                    ' A failing group is skipped. Its partial sums are discarded and the loop
                    ' moves on to the next key.
                    myData.Rows.Clear()
                    elhoy = 0
                    eltoth = 0
                    eltotc = 0
                    eltotiva = 0
                End Try

            Next
            myCommand.Parameters.Clear()

            CN_Close(CoN)
            elhoy = 0
            eltoth = 0
            eltotc = 0
            ' Only department grouping (hp1 = 0) gets the services line, read on a fresh
            ' connection after the product connection is closed.
            If hp1 = 0 Then
                If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then


                    myData = New DataTable

                    myCommand.Connection = CoN
                    myCommand.CommandText = "select shoy, stotalhoy, scosto, siva FROM servicios where shoy > 0 ;"
                    myAdapter.SelectCommand = myCommand
                    Try
                        myAdapter.Fill(myData)

                        If myData.Rows.Count > 0 Then


                            For i As Integer = 0 To myData.Rows.Count - 1
                                If IsNumeric(myData.Rows(i).Item("shoy").ToString()) Then
                                    elhoy = elhoy + Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("shoy").ToString())), decTot)
                                End If
                                If IsNumeric(myData.Rows(i).Item("stotalhoy").ToString()) Then
                                    eltots = Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("stotalhoy").ToString())), decTot)
                                Else
                                    eltots = 0
                                End If
                                eltoth += eltots
                                If IsNumeric(myData.Rows(i).Item("scosto").ToString()) Then
                                    ' Service cost is added only when scosto is numeric. No pden
                                    ' check applies to services.
                                    eltotc += Math.Round(Reemplazardecimales(myData.Rows(i).Item("shoy").ToString()) * Reemplazardecimales(myData.Rows(i).Item("scosto").ToString()), decTot)
                                End If

                                If myData.Rows(i)("siva").ToString() = "IVA1" Then
                                    elcativa = Iva1

                                ElseIf myData.Rows(i)("siva").ToString() = "IVA2" Then
                                    elcativa = Iva2
                                ElseIf myData.Rows(i)("siva").ToString() = "IVA3" Then
                                    elcativa = Iva3
                                ElseIf myData.Rows(i)("siva").ToString() = "IVA4" Then
                                    elcativa = Iva4

                                Else
                                    elcativa = 0
                                End If
                                eltotiva += Math.Round(eltots * (Format(elcativa, "00.00")) / 100, decTot)
                            Next
                            myData.Rows.Clear()
                            datecha1.Length = 0
                            ' The services line uses id 0 and the label "Servicios" in place of a
                            ' key from the grouping table.
                            datecha1.Append(0 & vbTab & "Servicios" & vbTab & Math.Round(elhoy, 3) & vbTab & My_Formati(eltoth, decTot, 1) & vbTab & My_Formati(eltotc, decTot, 1) & vbTab & My_Formati(eltotiva, decTot, 1))
                            PrintLine(1, datecha1.ToString())
                            elhoy = 0
                            eltoth = 0
                            eltotc = 0
                        End If
                        CN_Close(CoN)

                    Catch ex As Exception
                        ' A failure while reading services is swallowed. The file is still closed
                        ' and the call still returns True.
                        CN_Close(CoN)
                    End Try
                End If
            End If

            FileClose(1)
            Return True
        Catch ex As Exception
            ' An error outside the per-group handling, such as opening the file, closes both
            ' resources and is reported through Errores_locales.
            FileClose(1)
            CN_Close(CoN)
            Errores_locales(Err.Number, ex.Message, "Generando reporte por departamentos diarios")
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Writes one tab-separated line per product with phoy &gt; 0, ordered by description, to
    ''' fP-IN&lt;nfile&gt;.Res. Returns False when ConectaLe fails, no products sold or an exception
    ''' occurs. The Finally block closes CoN and file 1 on every path after connecting.
    ''' </summary>
    Friend Function ReportedeProductosVendidosDiario(ByVal nfile As String) As Boolean
        Dim Mypath As String = RGlobaL + Empfolder + "Data\fP-IN" + nfile + ".Res"
        Dim datecha1 As New System.Text.StringBuilder
        Dim eltotr, elcativa, eltotiva As Double

        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Return False


        myData = New DataTable

        myCommand.Connection = CoN
        myCommand.CommandText = "select pcode, pdescribe, pdepaid, pdepartamento, pproid, pproveedor, pcosto, pexiste, pdeposito1, pdeposito2, pdeposito3, phoy, piva, ptotalhoy, pden FROM productos where phoy > 0 order by pdescribe ASC"
        myAdapter.SelectCommand = myCommand
        Try
            myAdapter.Fill(myData)

            If myData.Rows.Count > 0 Then
                ' The file is opened only once rows exist, so an empty result leaves no new file
                ' behind.
                FileOpen(1, Mypath, OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
                For i As Integer = 0 To myData.Rows.Count - 1

                    datecha1.Length = 0
                    ' The first seven fields are copied as text: code, description, department id
                    ' and name, supplier id and name, and the IVA tag.
                    datecha1.Append(myData.Rows(i)("pcode").ToString() + vbTab + myData.Rows(i)("pdescribe").ToString() + vbTab + myData.Rows(i)("pdepaid").ToString() + vbTab + myData.Rows(i)("pdepartamento").ToString() + vbTab)
                    datecha1.Append(myData.Rows(i)("pproid").ToString() + vbTab + myData.Rows(i)("pproveedor").ToString() + vbTab + myData.Rows(i)("piva").ToString() + vbTab)
                    If myData.Rows(i)("piva").ToString() = "IVA1" Then
                        elcativa = Iva1

                    ElseIf myData.Rows(i)("piva").ToString() = "IVA2" Then
                        elcativa = Iva2
                    ElseIf myData.Rows(i)("piva").ToString() = "IVA3" Then
                        elcativa = Iva3
                    ElseIf myData.Rows(i)("piva").ToString() = "IVA4" Then
                        elcativa = Iva4

                    Else
                        elcativa = 0
                    End If
                    ' The tax amount uses the sale total already rounded to decTot places. For
                    ' example, 99.996 rounded to 2 places is 100.00, and at a rate of 16 that
                    ' gives 16.
                    eltotiva = Math.Round(Math.Round(CDbl(Reemplazardecimales(myData.Rows(i)("ptotalhoy").ToString())), decTot) * (Format(elcativa, "00.00")) / 100, decTot)

                    eltotr = Reemplazardecimales(myData.Rows(i).Item("pcosto").ToString())
                    ' The remaining fields are: quantity to 3 places, sale total, cost (quantity
                    ' times pcosto), pden as stored, total stock (pexiste plus the three deposits,
                    ' to 3 places) and the tax amount.
                    datecha1.Append(Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("phoy").ToString())), 3) _
                                    & vbTab & Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("ptotalhoy").ToString())), decTot) _
                                    & vbTab & Math.Round(Reemplazardecimales(myData.Rows(i).Item("phoy").ToString()) * eltotr, decTot) _
                                    & vbTab & myData.Rows(i)("pden").ToString() _
                                    & vbTab & Math.Round(CDbl(Reemplazardecimales(myData.Rows(i).Item("pexiste").ToString())) _
                                    + CDbl(Reemplazardecimales(myData.Rows(i).Item("pdeposito1").ToString())) _
                                    + CDbl(Reemplazardecimales(myData.Rows(i).Item("pdeposito2").ToString())) _
                                    + CDbl(Reemplazardecimales(myData.Rows(i).Item("pdeposito3").ToString())), 3) _
                                    & vbTab & Math.Round(eltotiva, decTot))


                    PrintLine(1, datecha1.ToString())

                Next
                CN_Close(CoN)
                FileClose(1)
                Return True
            Else
                FileClose(1)
                CN_Close(CoN)
                ' No sold products means the report is treated as not generated.
                Return False
            End If

        Catch ex As Exception
            FileClose(1)
            CN_Close(CoN)
            Errores_locales(Err.Number, ex.Message, "Generando reporte de inventario de vendido hoy")
            Return False
        Finally
            CN_Close(CoN)
            FileClose(1)
        End Try
    End Function

#End Region


End Module
