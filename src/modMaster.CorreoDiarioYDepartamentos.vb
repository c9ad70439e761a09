' Builds two daily outputs from the cash-drawer date and the database: an HTML summary that is
' emailed, and a tab-separated sales file grouped by supplier or by line. PrepararCorreo calls
' rventas.CargarVentasR, reads the Text of its controls into an HTML string and hands that string
' to Correo.Enviar_correo. ReportePorDepartamento first loads the list of groups, then queries
' products once per group, adds up quantity, sales, cost and tax, and writes one line per group to
' a .Res file. The module-level CoN, myCommand, myAdapter and myData are shared by both query
' phases, and the connection is opened and closed around each phase. ImageFlashInventoryToday only
' forwards to ReportedeInventarios.
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.Text
Imports System.Drawing.Text
Imports TfhkaNET

Partial Module modMaster


    ''' <summary>
    ''' Sends a one-day report by email and returns nothing, so callers get no sign of whether the
    ''' mail went out.
    ''' </summary>
    Friend Sub PrepararCorreo()
        Dim Texto As StringBuilder
        Dim Correo As Correo

        Texto = New StringBuilder


        Texto.Length = 0
        ' The date shown in main.lblfecaja is used three times: as the heading, as both ends of
        ' the range given to CargarVentasR, and in the mail subject.
        Texto.Append("<h1>INFORME DE MOVIMIENTOS DIARIOS " & main.lblfecaja.Text & "</h1>")
        Texto.Append("<h2>" & NombreEmpresa.ToString & "</h2>")
        Texto.Append("<p>" & IDpais.ToString & ": <strong>" & RifEmpresa.ToString & "</strong> <br>")
        Texto.Append("Drección: <strong>" & DirEmpresa.ToString & "</strong> <br>")

        Texto.Append("Fecha:<strong>" & main.lblfecaja.Text & "</strong> <br>")

        ' Forces the main form to repaint before the report load that follows.
        main.Refresh()

        ' Start and end get the same date, so the range covers one day. This call comes before the
        ' first read of any rventas control below.
        rventas.CargarVentasR(main.lblfecaja.Text, main.lblfecaja.Text, "HOY", "Todos", "", "", "", False, False, "", "")


        Texto.Append("EQUIPOS: <strong>Todos</strong> <br>")
        Texto.Append("USUARIOS: <strong>Todos</strong> <br>")
        Texto.Append("Hora: <strong>" & main.lblhora.Text & "</strong> <br></strong> </p>")

        Texto.Append("<h2> Detalle de Entradas </h2>")
        Texto.Append("<p>Efectivo: <strong>" & rventas.le1.Text & "</strong> <br>")
        Texto.Append("Debito: <strong>" & rventas.le2.Text & "</strong> <br>")
        Texto.Append("Visa: <strong>" & rventas.le3.Text & "</strong> <br>")
        Texto.Append("Master Card: <strong>" & rventas.le4.Text & "</strong> <br>")
        Texto.Append("American Express: <strong>" & rventas.le5.Text & "</strong> <br>")
        Texto.Append("Cheques: <strong>" & rventas.le6.Text & "</strong> <br>")
        Texto.Append("Otros Pagos: <strong>" & rventas.le7.Text & "</strong> <br>")
        Texto.Append("Cupones / Tickets: <strong>" & rventas.le9.Text & "</strong> <br>")
        Texto.Append("Pago Especial: <strong>" & rventas.le10.Text & "</strong> <br>")
        Texto.Append("Retenciones de " & IVApais.ToString & ": <strong>" & rventas.le11.Text & "</strong> <br>")
        Texto.Append("Retenciones de ISLR: <strong>" & rventas.le12.Text & "</strong> <br>")
        Texto.Append("Total ENTRADAS <strong>" & Mone.ToString & " " & rventas.etot.Text & "</strong> </p>")

        Texto.Append("<h2> Retiros de Saldo a Favor de Clientes </h2>")
        Texto.Append("<p>Saldo a Favor: <strong>" & rventas.le8.Text & "</strong> <br>")

        Texto.Append("<h2> Otros Totales </h2>")
        Texto.Append("<p>Costos en Ventas: <strong>" & rventas.e1.Text & "</strong> <br>")
        Texto.Append("Por Cobrar: <strong>" & rventas.e2.Text & "</strong> <br>")
        Texto.Append("Cobros por ventas a Credito: <strong>" & rventas.e3.Text & "</strong> <br>")
        Texto.Append("Abonos por Apartados: <strong>" & rventas.e4.Text & "</strong> <br>")
        Texto.Append("Egresos o Salidas de dinero: <strong>" & rventas.e5.Text & "</strong> <br>")
        Texto.Append("* Facturas que No Aplican: <strong>" & rventas.e6.Text & "</strong> <br>")
        Texto.Append("Devoluciones por Facturas: <strong>" & rventas.e7.Text & "</strong> <br>")
        Texto.Append("Propinas: <strong>" & rventas.le14.Text & "</strong> <br>")
        Texto.Append("<strong> Total General OTROS -------> " & Mone.ToString & rventas.letot1.Text & "</strong> </p>")

        Texto.Append("<h2> Detalles de Totales Fiscales </h2> ")
        Texto.Append("<p>Total Exento: <strong>" & rventas.e8.Text & "</strong> <br>")
        ' The Format pattern pads the rate to two integer and two decimal digits, so 16 prints as
        ' "16.00" and 8 as "08.00".
        Texto.Append("Base Imponible al " & Format(Iva1, "00.00") & " % <strong>" & rventas.e9.Text & "</strong> <br>")
        Texto.Append("Base Imponible al " & Format(Iva2, "00.00") & " % <strong>" & rventas.e10.Text & "</strong> <br>")
        Texto.Append("Base Imponible al " & Format(Iva3, "00.00") & " % <strong>" & rventas.e11.Text & "</strong> <br>")
        Texto.Append("Total " & IVApais.ToString & " Todas Tasas: <strong>" & rventas.e12.Text & "</strong> <br>")

        Texto.Append("Total " & IVApais.ToString & " Retenido: <strong>" & rventas.e13.Text & "</strong> <br>")
        Texto.Append("Total ISLR Retenido: <strong>" & rventas.e14.Text & "</strong> <br>")
        Texto.Append("<strong>Total General FISCAL ------> " & Mone.ToString & " " & rventas.e15.Text & "</strong> </p>")

        Texto.Append("<h2> IMPORTANTE: </h2>")
        Texto.Append("<p> (*) Facturas Impresas que No ingresaron al reporte de Ventas como entradas porque se derivan de la cancelación de un Apartado. Sin embargo al facturar si se cuenta en el periodo Fiscal. <br>")
        Texto.Append("¡Las Notas de Creditos realizadas sobre facturas, No descuentan del total Entradas hasta que se realice un pago al cliente. Entonces alli ingresa el asiento en el reporte en Egreso o Salidas (descontado el monto del pago). <br>")


        ' Today.Date is converted with CStr, so the date's layout follows the current culture.
        Texto.Append("Sistemas DordaBex - Restaurant 1.0.49 - 23MR20, Informe Preparado el día " & CStr(Today.Date) & "</strong> </p><br>")


        ' The subject reads "Informe <date> (<company name> - <YoSoy>)". Empty strings are passed
        ' for the first, fourth and fifth arguments.
        Correo = New Correo
        Correo.Enviar_correo("", "Informe " & main.lblfecaja.Text & " (" & NombreEmpresa.ToString & " - " & YoSoy & ")", Texto.ToString, "", "")

    End Sub


    ''' <summary>
    ''' HP1 = 2 groups by supplier and any other value groups by line. HP1 = 0 also adds a group
    ''' with id 0 and a Servicios line. Returns False if a connection fails, no groups are found or
    ''' an error reaches the outer handler; otherwise True.
    ''' </summary>
    Friend Function ReportePorDepartamento(nfile As String, HP1 As Int16) As Boolean
        Dim col, col0 As String
        Dim m(,) As String
        Dim clin As Integer
        Dim zgg As String
        Dim infp As Double
        Dim prcadepa As Double
        Dim tivadepa As Double
        Dim totcostodepa As Double
        Dim cosal As Double
        Dim X As Integer
        Dim s As System.Text.StringBuilder
        Dim i As Integer
        Dim eitot1 As Double
        Dim coliv, prcaserv As Double
        Dim tsal2 As Double
        Dim almeca As Integer

        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then
            Return False
        End If
        myData = New DataTable

        myCommand.Connection = CoN
        ' The query and the two column names chosen here must agree, because the loop below reads
        ' the columns by these names.
        If HP1 = 2 Then
            myCommand.CommandText = "select sproid, snombre from proveedores order by snombre ASC;"
            col0 = "sproid"
            col = "snombre"
        Else
            myCommand.CommandText = "select llinid, llinea from linea order by llinea ASC;"
            col0 = "llinid"
            col = "llinea"
        End If
        ' Gives m one row before the query runs, so the array exists even when the query returns
        ' nothing.
        ReDim m(0, 2)
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            If myData.Rows.Count > 0 Then
                almeca = CInt(Val(myData.Rows.Count))
                ' Sizes m so that indexes run from 0 to almeca, one row more than the data. With 5
                ' groups, rows 0 to 4 are filled and row 5 is left spare.
                ReDim m(almeca, 2)
                For i = 0 To myData.Rows.Count - 1
                    m(i, 0) = myData.Rows(i).Item(col0).ToString
                    m(i, 1) = myData.Rows(i).Item(col).ToString
                Next
                ' Because the loop below runs 0 To clin, the spare row is visited too. For HP1 = 0
                ' it gets id "0", so products with department 0 form their own group.
                clin = almeca
                If HP1 = 0 Then
                    m(clin, 0) = "0"
                End If
            End If
            CN_Close(CoN)
            ' clin is only set when rows came back, so an empty group list ends the function here
            ' with False.
            If clin = 0 Then
                Return False
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
        ' The name depends on HP1 and nfile. For example, nfile "X" with HP1 = 0 gives RGlobaL +
        ' Empfolder + "Data\fDD-SA" + "X" + ".Res".
        If HP1 = 2 Then
            zgg = RGlobaL + Empfolder + "Data\" + "fPP-SR" + nfile + ".Res"
        Else
            zgg = RGlobaL + Empfolder + "Data\" + "fDD-SA" + nfile + ".Res"
        End If
        s = New System.Text.StringBuilder
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then
            Return False
        End If
        myData = New DataTable

        myCommand.Connection = CoN

        Try
            ' Output mode creates the file or empties an existing one. File number 1 must be free
            ' here, because FileOpen raises an error on a number already in use, and that error
            ' goes to the outer Catch.
            FileOpen(1, zgg, OpenMode.Output)
            For X = 0 To clin
                If HP1 = 2 Then
                    ' The id goes into the SQL through Val, so only its numeric value reaches the
                    ' query. Only products with psalidasx above zero are read.
                    myCommand.CommandText = "select pproid, pproveedor, psalidasx, ptotalsalidas, pcosto, piva, pden FROM productos where pproid=" _
                & Val(m(X, 0)) & " and psalidasx > 0 ;"
                Else
                    myCommand.CommandText = "select pdepaid, pdepartamento, psalidasx, ptotalsalidas, pcosto, piva, pden FROM productos where pdepaid=" _
                & Val(m(X, 0)) & " and psalidasx > 0 ;"
                End If
                myAdapter.SelectCommand = myCommand
                Try
                    ' Fill adds rows to whatever myData already holds. For that reason the rows
                    ' are cleared after each group, so one group's rows never count toward the
                    ' next.
                    myAdapter.Fill(myData)
                    If myData.Rows.Count > 0 Then
                        For i = 0 To myData.Rows.Count - 1
                            ' A quantity that is not numeric is skipped rather than counted as
                            ' zero, and the row's sales and cost are still added.
                            If IsNumeric(myData.Rows(i).Item("psalidasx").ToString) Then
                                infp += Reemplazardecimales(myData.Rows(i).Item("psalidasx").ToString)
                            End If
                            ' Sales and cost are reset for each product, while infp, eitot1, cosal
                            ' and coliv keep adding up across all products of the current group.
                            prcadepa = 0 : totcostodepa = 0
                            If IsNumeric(myData.Rows(i).Item("ptotalsalidas").ToString) Then
                                prcadepa = CDbl(Reemplazardecimales(myData.Rows(i).Item("ptotalsalidas").ToString))
                            End If
                            If IsNumeric(myData.Rows(i).Item("pcosto").ToString) Then
                                ' Cost is quantity times unit cost, rounded to decTot decimals.
                                ' For example, 3 × 2.50 gives 7.50.
                                totcostodepa = Math.Round(Reemplazardecimales(myData.Rows(i).Item("psalidasx").ToString) * Reemplazardecimales(myData.Rows(i).Item("pcosto").ToString), decTot)
                            End If
                            ' When pden equals 1, the cost worked out just above is overwritten
                            ' with zero.
                            If Val(myData.Rows(i).Item("pden").ToString) = 1 Then 'enteros
                                totcostodepa = CDbl(0)
                            End If
                            ' Maps the product's tax code to one of the four module rates. Any
                            ' other code, empty included, gives a rate of 0.
                            If myData.Rows(i).Item("piva").ToString = "IVA1" Then
                                tivadepa = Iva1
                            ElseIf myData.Rows(i).Item("piva").ToString = "IVA2" Then
                                tivadepa = Iva2
                            ElseIf myData.Rows(i).Item("piva").ToString = "IVA3" Then
                                tivadepa = Iva3
                            ElseIf myData.Rows(i).Item("piva").ToString = "IVA4" Then
                                tivadepa = Iva4
                            Else
                                tivadepa = 0
                            End If
                            eitot1 += prcadepa 'ventas netas
                            cosal += totcostodepa ' costo ventas
                            ' The rate goes through Format and is converted back to a number. For
                            ' example, sales of 100 at 16 add 16.00 to coliv.
                            coliv += Math.Round(prcadepa * Format(tivadepa, "00.00") / 100, decTot) ' iva cobrado
                        Next



                        myData.Rows.Clear()
                        s.Length = 0
                        ' Columns are: id, name, quantity rounded to 3 decimals, then sales, cost
                        ' and tax, each formatted by My_Formati, separated by tabs.
                        s.Append(m(X, 0) & vbTab & m(X, 1) & vbTab & Math.Round(infp, 3) & vbTab & My_Formati(eitot1, decTot, 1) & vbTab & My_Formati(cosal, decTot, 1) & vbTab & My_Formati(coliv, decTot, 1))
                        PrintLine(1, s.ToString)
                        ' Resets the totals so the next group starts from zero. A group with no
                        ' matching products writes no line at all.
                        infp = 0 : eitot1 = 0 : cosal = 0 : coliv = 0
                    End If
                Catch ex As Exception
                    ' If one group fails, that group is dropped and the loop goes on with the
                    ' next, so a single bad query does not stop the file.
                    myData.Rows.Clear()
                    infp = 0 : eitot1 = 0 : cosal = 0 : coliv = 0
                End Try

            Next

            CN_Close(CoN)

            ' Services are added only for HP1 = 0. If the connection fails, this step is skipped
            ' without notice and the function still returns True.
            If HP1 = 0 Then ' agregando departamento de servicios
                If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then
                    myData = New DataTable
                    myCommand.Connection = CoN

                    ' All services with sales above zero are taken together as a single group,
                    ' with no filter by id.
                    myCommand.CommandText = "select ssalidasx, stotalsalidas, stotalsalidas2, siva FROM servicios where ssalidasx > 0"
                    myAdapter.SelectCommand = myCommand
                    infp = 0 : eitot1 = 0 : cosal = 0 : coliv = 0
                    Try
                        myAdapter.Fill(myData)
                        If myData.Rows.Count > 0 Then
                            For i = 0 To myData.Rows.Count - 1
                                If IsNumeric(myData.Rows(i).Item("ssalidasx").ToString) Then
                                    infp += Reemplazardecimales(myData.Rows(i).Item("ssalidasx").ToString)
                                End If
                                ' stotalsalidas goes into the sales column and stotalsalidas2 into
                                ' the cost column. Tax uses the same code mapping as for products.
                                prcaserv = 0 : tsal2 = 0
                                If IsNumeric(myData.Rows(i).Item("stotalsalidas").ToString) Then
                                    prcaserv = CDbl(Reemplazardecimales(myData.Rows(i).Item("stotalsalidas").ToString))
                                End If
                                If IsNumeric(myData.Rows(i).Item("stotalsalidas2").ToString) Then
                                    tsal2 = CDbl(Reemplazardecimales(myData.Rows(i).Item("stotalsalidas2").ToString))
                                End If

                                If myData.Rows(i).Item("siva").ToString = "IVA1" Then
                                    tivadepa = Iva1
                                ElseIf myData.Rows(i).Item("siva").ToString = "IVA2" Then
                                    tivadepa = Iva2
                                ElseIf myData.Rows(i).Item("siva").ToString = "IVA3" Then
                                    tivadepa = Iva3
                                ElseIf myData.Rows(i).Item("siva").ToString = "IVA4" Then
                                    tivadepa = Iva4
                                Else
                                    tivadepa = 0
                                End If
                                eitot1 += prcaserv 'ventas netas
                                cosal += tsal2 ' costo ventas
                                coliv += Math.Round(prcaserv * Format(tivadepa, "00.00") / 100, decTot) ' iva cobrado
                            Next


                            myData.Rows.Clear()
                            s.Length = 0
                            ' Written with the fixed id 0, so under HP1 = 0 the file can hold two
                            ' lines with id 0: the spare department group and this one.
                            s.Append(0 & vbTab & "Servicios" & vbTab & Math.Round(infp, 3) & vbTab & My_Formati(eitot1, decTot, 1) & vbTab & My_Formati(cosal, decTot, 1) & vbTab & My_Formati(coliv, decTot, 1))
                            PrintLine(1, s.ToString)
                            infp = 0 : eitot1 = 0 : cosal = 0
                        End If
                        CN_Close(CoN)
                    Catch ex As Exception
                        CN_Close(CoN)
                    End Try
                End If
            End If
            ' The file is closed and True is returned even if the services step failed inside its
            ' own handler.
            FileClose(1)
            Return True
        Catch ex As Exception
            ' Closes both the file and the connection, logs through Errores_locales and returns
            ' False, so a failed run can leave a partly written file.
            FileClose(1)
            CN_Close(CoN)
            Errores_locales(CStr(Err.Number), ex.Message, "Generando reporte por departamentos")
            Return False
        End Try

    End Function



    ''' <summary>
    ''' Returns whatever ReportedeInventarios returns for the name "Dai-imag" followed by nfile.
    ''' </summary>
    Friend Function ImageFlashInventoryToday(nfile As String) As Boolean
        ImageFlashInventoryToday = ReportedeInventarios("Dai-imag" + nfile)
    End Function


End Module
