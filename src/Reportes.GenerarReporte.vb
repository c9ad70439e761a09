' Builds and opens one report chosen by a numeric key, using a start date and, for some reports,
' an end date. aMake_Process first refuses privileged requests when running as a branch or as the
' remote company. It then maps the key to an Inf_* loader and passes the date in the format that
' loader expects. Some keys first fill a temporary source with a Reporte* call and pass its name,
' such as "temp_day", to the loader instead of a date; the loader runs only after that fill
' returns True. On success the shared Lreports form gets its title from lbltitulo and a code in
' Label1 before Show, while the sales-range keys configure and load rventas instead.
Imports MySql.Data.MySqlClient
Partial Public Class Reportes
    Inherits System.Windows.Forms.Form

#Region "Funciones"
    ''' <summary>
    ''' Has no As clause, so the result is an Object holding a Boolean. It is True once a report
    ''' form is shown or printed, and False when the request is blocked, when a fill or loader
    ''' returns anything but True, or when key1 has no branch. fecha2 is read only by the range keys
    ''' 8, 10 and 33 to 35. Keys 21 and 22 overwrite this ByVal copy, which leaves the caller's
    ''' value alone. All other keys ignore fecha2.
    ''' </summary>
    Private Function aMake_Process(ByVal key1 As Integer, ByVal priv As Int16, ByVal fecha1 As Date, ByVal fecha2 As Date)
        ' The privilege checks run before any form is touched, so a blocked request changes
        ' nothing on screen. With priv other than 1 both guards are skipped. And does not
        ' short-circuit, so soy_sucursal is read even when priv is not 1.
        If priv = 1 And soy_sucursal = True Then
            MsgBox("¡Función deshabilitada en sucursales!", MsgBoxStyle.Critical, "Función Deshabilitada en Sucrusales")
            Return False
        End If
        ' Same rule for WhereIam, and the message title names Ser_localHost. When both flags are
        ' set, only the branch message appears, because the first guard has already returned.
        If priv = 1 And WhereIam = True Then
            MsgBox("¡Función deshabilitada para Empresa Remota!", MsgBoxStyle.Critical, "No permitido para: " & Ser_localHost)
            Return False
        End If
        ' Cleared for every key that passes the guards, including keys that end up on rventas or
        ' Libros, so text from a previous run is gone before the next report.
        Lreports.lblmor.Text = ""
        '#-----------------------------------------------INFORMES DE VENTAS
        If key1 = 1 Then
            'Productos Vendidos Por Dia 
            If Inf_ProdVendidosporDia(Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" & fecha1.Year, 0) = True Then
                ' Daily keys pass the date as "dd-MM-yyyy", so 5 March 2024 becomes "05-03-2024".
                ' The trailing integer picks the loader's variant: keys 1, 2, 4, 6 and 12 send 0,
                ' 1, 2, 4 and 3. The title and code are written only after the loader returns
                ' True, so a failed load never shows Lreports.
                Lreports.lbltitulor.Text = lbltitulo.Text
                ' Label1 receives a short code string before Show. Each loader family reuses one
                ' code: "01" for the product-per-day keys, and also for sellers and for returned
                ' products and services.
                Lreports.Label1.Text = "01"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        End If

        If key1 = 2 Then
            ' Same loader and date format as key 1, with variant 1.
            If Inf_ProdVendidosporDia(Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" & fecha1.Year, 1) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "01"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        End If

        If key1 = 3 Then
            ' Key 3 calls the daily department loader with variant 0, and key 5 calls it with 2.
            ' Both use code "16", which the monthly department keys 16, 18, 44 and 45 and the
            ' temp-table key 19 share.
            If Inf_DepMarProv_diario(Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" & fecha1.Year, 0) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "16"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        End If

        If key1 = 4 Then
            ' Same loader as key 1, with variant 2.
            If Inf_ProdVendidosporDia(Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" & fecha1.Year, 2) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "01"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        End If

        If key1 = 5 Then
            If Inf_DepMarProv_diario(Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" & fecha1.Year, 2) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "16"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        End If

        If key1 = 6 Then
            ' Same loader as key 1, with variant 4. Key 15 is the temp-table counterpart.
            If Inf_ProdVendidosporDia(Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" & fecha1.Year, 4) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "01"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        End If

        If key1 = 7 Then
            ' Key 7 passes a daily date with 0 to Inf_RemovidosVenta. Key 20 passes the same
            ' loader a "MM-yyyy" month with 2, so the integer comes paired with a different date
            ' shape.
            If Inf_RemovidosVenta(Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" & fecha1.Year, 0) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "27"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        End If

        If key1 = 8 Then
            ' Both range ends are built as "dd-MM-yyyy" from fecha1 and fecha2. Nothing here
            ' checks their order, so a start later than the end is passed on as given.
            Dim fecha11 As String = Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" & fecha1.Year
            Dim fecha22 As String = Format(fecha2.Day, "00") + "-" + Format(fecha2.Month, "00") + "-" & fecha2.Year
            ' The title, both enabled date pickers and the locked cmbmoving are set before
            ' InicioInforme. The combo and date texts are written after it, so whatever
            ' InicioInforme leaves there is replaced by the range values.
            rventas.Text = "Informe de Ventas del día " & fecha11
            rventas.date1.Enabled = True
            rventas.date2.Enabled = True
            rventas.cmbmoving.Enabled = False '---22/04/2014
            rventas.InicioInforme()

            rventas.cmbmoving.Text = "POR RANGO"
            rventas.cmbcriterio.Text = "Todos"
            rventas.date1.Text = fecha11
            rventas.date2.Text = fecha22
            If rventas.CargarVentasR(fecha11, fecha22, rventas.cmbmoving.Text, rventas.cmbcriterio.Text, "", "", "", True, False, "", "") = True Then
                ' Key 8 shows rventas as soon as the load returns True, even with no rows. Only
                ' keys 10 and 22 check the row count.
                rventas.Show()
                Return True
            Else
                Return False
            End If
        End If

        '#------------------------------------------------------------------------------------------------
        If key1 = 9 Then
            ' This date has no separators, so 5 March 2024 becomes "05032024".
            If Inf_VendedoresDiario(Format(fecha1.Day, "00") + Format(fecha1.Month, "00") & fecha1.Year) = True Then
                ' Shares code "01" with the product-per-day reports.
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "01"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        End If

        If key1 = 10 Then
            Dim fecha11 As String = Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" & fecha1.Year
            Dim fecha22 As String = Format(fecha2.Day, "00") + "-" + Format(fecha2.Month, "00") + "-" & fecha2.Year
            rventas.Text = "Informe de Ventas del día " & fecha11
            rventas.date1.Enabled = True
            rventas.date2.Enabled = True
            rventas.InicioInforme()
            rventas.cmbmoving.Enabled = False '---22/04/2014
            rventas.cmbmoving.Text = "POR RANGO"
            rventas.cmbcriterio.Text = "Todos"
            rventas.date1.Text = fecha11
            rventas.date2.Text = fecha22

            If rventas.CargarVentasR(fecha11, fecha22, rventas.cmbmoving.Text, rventas.cmbcriterio.Text, "", "", "", True, False, "", "") = True Then
                ' Key 10 prints instead of leaving a form open. It requires at least one row in
                ' db1, shows rventas, calls imprimirAqui(0, False), then closes and disposes the
                ' form. With zero rows nothing is printed and False is returned, even though
                ' CargarVentasR returned True.
                If rventas.db1.Rows.Count > 0 Then
                    rventas.Show()
                    rventas.imprimirAqui(0, False)
                    rventas.Close()
                    rventas.Dispose()
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        End If

        If key1 = 11 Then
            ' The returned-products loader takes only the date and no variant. Key 30 is its
            ' temp-table counterpart.
            If Inf_ProdDevueltosporDia(Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" & fecha1.Year) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "01"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        End If

        If key1 = 12 Then
            ' Same loader as key 1, with variant 3.
            If Inf_ProdVendidosporDia(Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" & fecha1.Year, 3) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "01"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        End If
        '#-----------------------------------------------INFORMES DE INVENTARIOS
        If key1 = 13 Then
            ' Monthly keys pass "MM-yyyy", so March 2024 becomes "03-2024". Keys 13 and 14 select
            ' variant 0 or 1 and share code "10" with inventory keys 26, 27 and 49.
            If Inf_InvMensual(Format(fecha1.Month, "00") + "-" & fecha1.Year, 0) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "10"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        End If

        If key1 = 14 Then
            If Inf_InvMensual(Format(fecha1.Month, "00") + "-" & fecha1.Year, 1) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "10"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        End If
        '#-----------------------------------------------INFORMES DE DEPARTAMENTOS
        If key1 = 15 Then
            ' Key 15 ignores both dates. ReportedeProductosVendidosDiario fills "temp_day", and
            ' only if that returns True does the same name go to Inf_ProdVendidosporDia with
            ' variant 4. Keys 17, 28, 29 and 31 follow this pattern with variants 3, 0, 1 and 2,
            ' mirroring dated keys 12, 1, 2 and 4.
            If ReportedeProductosVendidosDiario("temp_day") = True Then
                If Inf_ProdVendidosporDia("temp_day", 4) = True Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.Label1.Text = "01"
                    Lreports.Show()
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        End If

        If key1 = 16 Then
            ' Key 16 sends the monthly department loader variant 0, and key 18 sends it variant 2,
            ' both with a "MM-yyyy" month.
            If Inf_DepMarProv_mensual(Format(fecha1.Month, "00") + "-" & fecha1.Year, 0) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "16"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        End If

        If key1 = 17 Then
            If ReportedeProductosVendidosDiario("temp_day") = True Then
                ' Temp-table counterpart of key 12, using variant 3.
                If Inf_ProdVendidosporDia("temp_day", 3) = True Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.Label1.Text = "01"
                    Lreports.Show()
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        End If

        If key1 = 18 Then
            If Inf_DepMarProv_mensual(Format(fecha1.Month, "00") + "-" & fecha1.Year, 2) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "16"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        End If
        '#-----------------------------------------------INFORMES DE VENTA DIARIO POR DEPARTAMENTOS, CATEGORIAS Y FAMILIAS
        If key1 = 19 Then
            'creando temporal diario x departa
            If ReportePorDepartDiario("temp_day", 0) = True Then
                ' The daily department loader receives the name "temp_day", filled just before by
                ' ReportePorDepartDiario with variant 0, where key 3 passes a date string.
                If Inf_DepMarProv_diario("temp_day", 0) = True Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.Label1.Text = "16"
                    Lreports.Show()
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        End If
        'fin key 19

        If key1 = 20 Then
            ' Month-level counterpart of key 7, with variant 2 and the same code "27".
            If Inf_RemovidosVenta(Format(fecha1.Month, "00") + "-" & fecha1.Year, 2) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "27"
                Lreports.Show()
                Return True
            Else
                Return False
            End If

        End If


        If key1 = 21 Then
            Dim fecha11 As String = Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" & fecha1.Year
            rventas.Text = "Informe de Ventas del día " & fecha11
            rventas.date1.Enabled = True
            rventas.date2.Enabled = True
            rventas.InicioInforme()
            rventas.cmbmoving.Enabled = False '---22/04/2014
            rventas.cmbmoving.Text = "POR RANGO"
            rventas.cmbcriterio.Text = "Todos"
            rventas.date1.Text = fecha11
            Dim fech22 As Date
            ' The range end is one month after fecha1 minus one day. From 1 March 2024 that gives
            ' 1 April, then 31 March 2024, a whole month. From 15 March 2024 it gives 14 April
            ' 2024. The incoming fecha2 is discarded.
            fech22 = DateAdd(DateInterval.Month, 1, fecha1)
            ' Each intermediate Date is turned into a string and then back into the Date parameter
            ' by Visual Basic's implicit conversion under the current culture.
            fecha2 = fech22.ToString
            fech22 = DateAdd(DateInterval.Day, -1, fecha2)
            fecha2 = fech22.ToString
            Dim fecha22 As String = Format(fecha2.Day, "00") + "-" + Format(fecha2.Month, "00") + "-" & fecha2.Year
            rventas.date2.Text = fecha22
            ' Like key 8, key 21 shows rventas without checking whether any rows were loaded.
            If rventas.CargarVentasR(fecha11, fecha22, rventas.cmbmoving.Text, rventas.cmbcriterio.Text, "", "", "", True, False, "", "") = True Then
                rventas.Show()
                Return True
            Else
                Return False
            End If

        End If

        If key1 = 22 Then
            Dim fecha11 As String = Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" & fecha1.Year
            rventas.Text = "Informe de Ventas del día " & fecha11
            rventas.date1.Enabled = True
            rventas.date2.Enabled = True
            rventas.InicioInforme()
            rventas.cmbmoving.Enabled = False '---22/04/2014
            rventas.cmbmoving.Text = "POR RANGO"
            rventas.cmbcriterio.Text = "Todos"
            rventas.date1.Text = fecha11
            Dim fech22 As Date
            fech22 = DateAdd(DateInterval.Month, 1, fecha1)
            fecha2 = fech22.ToString
            fech22 = DateAdd(DateInterval.Day, -1, fecha2)
            fecha2 = fech22.ToString

            Dim fecha22 As String = Format(fecha2.Day, "00") + "-" + Format(fecha2.Month, "00") + "-" & fecha2.Year
            rventas.date2.Text = fecha22

            If rventas.CargarVentasR(fecha11, fecha22, rventas.cmbmoving.Text, rventas.cmbcriterio.Text, "", "", "", True, False, "", "") = True Then
                ' Key 22 is the printing form of key 21, with the same zero-row rule as key 10: no
                ' rows means no print and a False result.
                If rventas.db1.Rows.Count > 0 Then
                    rventas.Show()
                    rventas.imprimirAqui(0, False)
                    rventas.Close()
                    rventas.Dispose()
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        End If
        '---------------------------------------------------------------------------REPORTE DE PRODUCTOS MAS VENDIDOS
        If key1 = 23 Then
            ' Key 23 sends the monthly most-sold loader True, and key 32 sends it False. Both use
            ' code "29", which key 50 shares for a single day.
            If Inf_ProductosMostSealedMonth(Format(fecha1.Month, "00") + "-" & fecha1.Year, True) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "29"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        End If

        If key1 = 24 Then
            ' Key 24 always returns True. It assigns fecha1 to date1.Text through implicit
            ' Date-to-String conversion, sets cmbmoving to "Mes" and shows Libros without loading
            ' anything here.
            Libros.date1.Text = fecha1
            Libros.cmbmoving.Text = "Mes"
            Libros.Show()
            Return True
        End If

        If key1 = 25 Then
            ' Month and year are joined without a separator, so March 2024 becomes "032024". Key
            ' 57 passes the same month plus a day such as "05/03/2024" in place of the empty
            ' string.
            If Inf_Seguridad(Format(fecha1.Month, "00") & fecha1.Year, "") = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "11"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        End If

        If key1 = 26 Then
            ' The fill and the loader must receive the same name. Keys 26 and 27 use "temp1" and
            ' "temp2" with variants 0 and 1.
            If ReportedeInventarios("temp1") = True Then
                If Inf_InvMensual("temp1", 0) = True Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.Label1.Text = "10"
                    Lreports.Show()
                    Return True
                Else
                    Return False
                End If

            Else
                Return False
            End If
        End If

        If key1 = 27 Then
            If ReportedeInventarios("temp2") = True Then
                If Inf_InvMensual("temp2", 1) = True Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.Label1.Text = "10"
                    Lreports.Show()
                    Return True
                Else
                    Return False
                End If

            Else
                Return False
            End If
        End If
        '---------------------------------------------------------------------------------reporte para recetas
        If key1 = 28 Then
            If ReportedeProductosVendidosDiario("temp_day") = True Then
                ' Temp-table counterpart of key 1, using variant 0.
                If Inf_ProdVendidosporDia("temp_day", 0) = True Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.Label1.Text = "01"
                    Lreports.Show()
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        End If

        If key1 = 29 Then
            If ReportedeProductosVendidosDiario("temp_day") = True Then
                ' Temp-table counterpart of key 2, using variant 1.
                If Inf_ProdVendidosporDia("temp_day", 1) = True Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.Label1.Text = "01"
                    Lreports.Show()
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        End If

        If key1 = 30 Then
            ' ReporteDevueltos_ProductosVendidosDiario fills "temp_day" for the returned-products
            ' loader, mirroring the dated key 11.
            If ReporteDevueltos_ProductosVendidosDiario("temp_day") = True Then
                If Inf_ProdDevueltosporDia("temp_day") = True Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.Label1.Text = "01"
                    Lreports.Show()
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        End If

        If key1 = 31 Then
            If ReportedeProductosVendidosDiario("temp_day") = True Then
                ' Temp-table counterpart of key 4, using variant 2.
                If Inf_ProdVendidosporDia("temp_day", 2) = True Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.Label1.Text = "01"
                    Lreports.Show()
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        End If
        '---------------------------------------------------------------------------------REPORTE DE PRODUCTOS MAS VENDIDOS
        If key1 = 32 Then
            ' Keys 1 to 31 are separate If blocks that each return in every branch, so none of
            ' them reaches this code. From key 32 on, one If/ElseIf chain handles the rest, and
            ' its final Else catches any other key.
            If Inf_ProductosMostSealedMonth(Format(fecha1.Month, "00") + "-" & fecha1.Year, False) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "29"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 33 Then
            ' Keys 33 to 35 are the only Lreports keys that use fecha2. Both ends go as
            ' "dd-MM-yyyy", two empty strings follow, and the final 0, 1 or 2 picks the variant
            ' under code "03".
            If Inf_EPrepareRango(Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" & fecha1.Year, Format(fecha2.Day, "00") + "-" + Format(fecha2.Month, "00") + "-" & fecha2.Year, "", "", 0) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "03"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 34 Then
            If Inf_EPrepareRango(Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" & fecha1.Year, Format(fecha2.Day, "00") + "-" + Format(fecha2.Month, "00") + "-" & fecha2.Year, "", "", 1) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "03"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 35 Then
            If Inf_EPrepareRango(Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" & fecha1.Year, Format(fecha2.Day, "00") + "-" + Format(fecha2.Month, "00") + "-" & fecha2.Year, "", "", 2) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "03"
                Lreports.Show()
                Return True
            Else
                Return False
            End If

#Region "Informes de Ingreso/Egreso en liquidos"
        ElseIf key1 = 36 Then
            ' Keys 36 to 39 pass "MMyyyy" with variants 3, 1, 0 and 2, in that key order, and an
            ' empty third argument. Keys 40 to 43 repeat those variants with the day as
            ' "dd/MM/yyyy", such as "05/03/2024", using slashes rather than dashes.
            If Inf_Prod_Ing_Ajus(Format(fecha1.Month, "00") & fecha1.Year, 3, "") = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "04"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 37 Then
            If Inf_Prod_Ing_Ajus(Format(fecha1.Month, "00") & fecha1.Year, 1, "") = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "04"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 38 Then
            If Inf_Prod_Ing_Ajus(Format(fecha1.Month, "00") & fecha1.Year, 0, "") = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "04"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 39 Then
            If Inf_Prod_Ing_Ajus(Format(fecha1.Month, "00") & fecha1.Year, 2, "") = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "04"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
#End Region

        ElseIf key1 = 40 Then
            If Inf_Prod_Ing_Ajus(Format(fecha1.Month, "00") & fecha1.Year, 3, Format(fecha1.Day, "00") + "/" + Format(fecha1.Month, "00") + "/" & fecha1.Year) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "04"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 41 Then
            If Inf_Prod_Ing_Ajus(Format(fecha1.Month, "00") & fecha1.Year, 1, Format(fecha1.Day, "00") + "/" + Format(fecha1.Month, "00") + "/" & fecha1.Year) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "04"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 42 Then
            If Inf_Prod_Ing_Ajus(Format(fecha1.Month, "00") & fecha1.Year, 0, Format(fecha1.Day, "00") + "/" + Format(fecha1.Month, "00") + "/" & fecha1.Year) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "04"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 43 Then
            If Inf_Prod_Ing_Ajus(Format(fecha1.Month, "00") & fecha1.Year, 2, Format(fecha1.Day, "00") + "/" + Format(fecha1.Month, "00") + "/" & fecha1.Year) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "04"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
            '-------------------------informes por departamento de los item de despensa
        ElseIf key1 = 44 Then
            ' The same variant, 0 or 2, goes to both ReportePorDepartamento and the monthly
            ' department loader, which then reads "temp_day" instead of a month.
            If ReportePorDepartamento("temp_day", 0) = True Then
                If Inf_DepMarProv_mensual("temp_day", 0) = True Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.Label1.Text = "16"
                    Lreports.Show()
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        ElseIf key1 = 45 Then
            If ReportePorDepartamento("temp_day", 2) = True Then
                If Inf_DepMarProv_mensual("temp_day", 2) = True Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.Label1.Text = "16"
                    Lreports.Show()
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
#Region "reporte de la preparacion"
        ElseIf key1 = 46 Then
            ' Key 46 passes a "dd-MM-yyyy" day and uses code "05". Keys 47 and 48 pass a "MM-yyyy"
            ' month to Inf_ChequesInt with 0 or 1 under code "06".
            If Inf_PreparaGerenAdmin(Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" & fecha1.Year) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "05"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 47 Then
            If Inf_ChequesInt(Format(fecha1.Month, "00") + "-" & fecha1.Year, 0) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "06"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 48 Then
            If Inf_ChequesInt(Format(fecha1.Month, "00") + "-" & fecha1.Year, 1) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "06"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
#End Region
#Region "Reporte General de Inventarios y Productos mas vendidos de la fecha Especifica Indicada"
        ElseIf key1 = 49 Then
            ' The name is "Dai-imag" followed by the "dd-MM-yyyy" date, such as
            ' "Dai-imag05-03-2024". The identical string goes to ReportedeInventarios and to
            ' Inf_InvMensual, so both expressions must change together.
            If ReportedeInventarios("Dai-imag" + Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" & fecha1.Year) = True Then
                If Inf_InvMensual("Dai-imag" + Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" & fecha1.Year, 0) = True Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.Label1.Text = "10"
                    Lreports.Show()
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        ElseIf key1 = 50 Then
            ' Daily counterpart of key 23, passing True with a "dd-MM-yyyy" date under code "29".
            If Inf_ProductosMostSealedDay(Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" & fecha1.Year, True) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "29"
                Lreports.Show()
                Return True
            Else
                Return False
            End If

#End Region
        ElseIf key1 = 51 Then
            If ReportedeProduccionInventarios("temp1") = True Then
                ' Key 51 reuses the "temp1" name from key 26 but fills it through
                ' ReportedeProduccionInventarios. Key 52 passes a "MM-yyyy" month to the same
                ' production loader, and both set Label1 to "8".
                If Inf_InvProduccMensual("temp1", 0) = True Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.Label1.Text = "8"
                    Lreports.Show()
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        ElseIf key1 = 52 Then
            If Inf_InvProduccMensual(Format(fecha1.Month, "00") + "-" & fecha1.Year, 0) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "8"
                Lreports.Show()
                Return True
            Else
                Return False
            End If

        ElseIf key1 = 53 Then
            ' Keys 53 to 56 cover services. Keys 53 and 55 fill "temp_day" first, while 54 and 56
            ' pass the date directly. Sold services use code "18", and returned services use "01".
            If ReportedeServiciosVendidosDiario("temp_day") = True Then
                If Inf_ServiciosVendidosporDia("temp_day") = True Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.Label1.Text = "18"
                    Lreports.Show()
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        ElseIf key1 = 54 Then
            If Inf_ServiciosVendidosporDia(Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" & fecha1.Year) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "18"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 55 Then
            If ReporteDevueltos_ServiciosVendidosDiario("temp_day") = True Then
                If Inf_ServiciosDevueltosporDia("temp_day") = True Then
                    Lreports.lbltitulor.Text = lbltitulo.Text
                    Lreports.Label1.Text = "01"
                    Lreports.Show()
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        ElseIf key1 = 56 Then
            If Inf_ServiciosDevueltosporDia(Format(fecha1.Day, "00") + "-" + Format(fecha1.Month, "00") + "-" & fecha1.Year) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "01"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 57 Then
            If Inf_Seguridad(Format(fecha1.Month, "00") & fecha1.Year, Format(fecha1.Day, "00") + "/" + Format(fecha1.Month, "00") + "/" & fecha1.Year) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "11"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 58 Then
            ' Keys 58 to 61 pass a "MM-yyyy" month and a sign, "+" for 58 and 60 or "-" for 59 and
            ' 61. The third argument is "" for 58 and 59 or a "dd/MM/yyyy" day for 60 and 61, and
            ' all use code "12".
            If Inf_EspecialesAll(Format(fecha1.Month, "00") + "-" & fecha1.Year, "+", "") = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "12"
                Lreports.Show()
                Return True
            Else
                Return False
            End If

        ElseIf key1 = 59 Then
            If Inf_EspecialesAll(Format(fecha1.Month, "00") + "-" & fecha1.Year, "-", "") = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "12"
                Lreports.Show()
                Return True
            Else
                Return False
            End If

        ElseIf key1 = 60 Then
            If Inf_EspecialesAll(Format(fecha1.Month, "00") + "-" & fecha1.Year, "+", Format(fecha1.Day, "00") + "/" + Format(fecha1.Month, "00") + "/" & fecha1.Year) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "12"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        ElseIf key1 = 61 Then
            If Inf_EspecialesAll(Format(fecha1.Month, "00") + "-" & fecha1.Year, "-", Format(fecha1.Day, "00") + "/" + Format(fecha1.Month, "00") + "/" & fecha1.Year) = True Then
                Lreports.lbltitulor.Text = lbltitulo.Text
                Lreports.Label1.Text = "12"
                Lreports.Show()
                Return True
            Else
                Return False
            End If
        Else
            ' Reached by 0, negative keys and keys above 61, which return False after lblmor has
            ' already been cleared.
            Return False
        End If
    End Function
#End Region

End Class
