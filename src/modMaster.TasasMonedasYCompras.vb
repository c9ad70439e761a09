' Collects shared helpers for tax rates, currencies, clients, branch dialogs and supplier credit
' notes, all working on module-wide state such as the connection CoN, the shared myCommand,
' myAdapter and myData objects, the rates Iva1 to Iva4 and the currency factors vmone1 and vmone2.
' Each database helper opens its own connection with ConectaLe, fills myData through myAdapter and
' closes with CN_Close before showing dialogs or running CrearVarios updates. Credit notes take
' one path: BuscarFacturaCompraOriginal looks in lista_compras, falls back to
' BuscarEnGastosTambien for lista_gastos, and both log the payment through
' Reportar_Pagos_Proveedores. EtiquetasGuarda and Reportar_Pagos_Proveedores both write through
' file number 1, so their calls must not overlap.
Partial Module modMaster

    ''' <summary>
    ''' Scans keys "000" to "888" from CountryListCode and returns field Leretono of the first
    ''' pipe-separated entry whose field whatyuwant matches licode, ignoring case; with no match the
    ''' result stays "CO". For example, with whatyuwant 0 and licode "ve", the first entry whose
    ''' field 0 reads "VE" supplies the answer.
    ''' </summary>
    Private Function DevDatosCountry(licode As String, whatyuwant As Integer, Leretono As Integer) As String
        DevDatosCountry = "CO"
        Dim Arrayi As Integer = 0
        Dim elData As String
        Dim Pipe As Boolean


        For Arrayi = 0 To 888
            elData = CountryListCode(Format(Arrayi, "000"))

            ' Empty entries are skipped, so gaps in the key range cost nothing but a lookup.
            Pipe = (elData <> "")
            If Pipe = True Then
                Dim mArray As String() = Split(elData, "|")
                ' A column above 3 falls back to column 0; the parameter is overwritten, so the
                ' fallback holds for the rest of the scan.
                Pipe = (whatyuwant > 3)
                If Pipe = True Then whatyuwant = 0
                Pipe = mArray(whatyuwant).ToUpper.Equals(licode.ToUpper)

                If Pipe = True Then
                    DevDatosCountry = mArray(Leretono)
                    Exit For

                End If

            End If

        Next

    End Function

    ''' <summary>
    ''' Turns a tax label into its rate: IVA1 to IVA4 read the current module rates, EXENTO and (E)
    ''' give 0, a numeric string is converted as is (so "16" gives 16), and any other text gives 0.
    ''' </summary>
    Friend Function GetTaxNowDbl(icla As String) As Double

        If icla = "IVA1" Then
            GetTaxNowDbl = Iva1
        ElseIf icla = "IVA2" Then
            GetTaxNowDbl = Iva2
        ElseIf icla = "IVA3" Then
            GetTaxNowDbl = Iva3
        ElseIf icla = "IVA4" Then
            GetTaxNowDbl = Iva4
        ElseIf icla = "EXENTO" Then
            GetTaxNowDbl = 0
        ElseIf icla = "(E)" Then
            GetTaxNowDbl = 0
        ElseIf IsNumeric(icla) Then
            GetTaxNowDbl = icla
        Else
            GetTaxNowDbl = 0
        End If

    End Function
    ''' <summary>
    ''' Reverse of GetTaxNowDbl: a positive numeric rate is matched against Iva1 to Iva4 in that
    ''' order, so if two rates are equal the lower label wins. A positive rate matching none gives
    ''' IVANOREG, zero or negative gives EXENTO, and non-numeric text such as "IVA2" is returned
    ''' unchanged.
    ''' </summary>
    Friend Function GetTaxSTR(icla As String) As String

        If IsNumeric(icla) Then
            Dim eltax As Double = CDbl(icla)

            If eltax > 0 Then

                If eltax = Iva1 Then
                    GetTaxSTR = "IVA1"
                ElseIf eltax = Iva2 Then
                    GetTaxSTR = "IVA2"
                ElseIf eltax = Iva3 Then
                    GetTaxSTR = "IVA3"
                ElseIf eltax = Iva4 Then
                    GetTaxSTR = "IVA4"
                Else
                    GetTaxSTR = "IVANOREG"
                End If

            Else
                GetTaxSTR = "EXENTO"
            End If
        Else
            GetTaxSTR = icla
        End If

    End Function


    ''' <summary>
    ''' Opens the tax dialog only when a sale in month nfile still has no fvaliv1; otherwise it does
    ''' nothing, save a message when the look-up fails.
    ''' </summary>
    Friend Sub UpdateTasasIva(nfile As String)
        ' Holds first the connection result, then whether any unset sale was found.
        Dim ins As Boolean
        Dim subsql As String

        ins = ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal)
        If ins = False Then Exit Sub

        ' The date check picks which layout of fdate to cut into a month key. With the first
        ' layout, characters 1-2 and 7-10 are joined around a slash; with the second, everything
        ' from character 4 on is used. Either way the key must have the same form as nfile, month
        ' then slash then four-digit year.
        If EF_fechas("28/01/2013") = True Then
            subsql = "CONCAT(substring(fdate,1,2), '/', substring(fdate,7,4)) = @nfile"
        Else
            subsql = "substring(fdate,4,11)=@nfile"
        End If

        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@nfile", nfile)
        myCommand.CommandText = "select fpedid from ventas where " & subsql & " and fvaliv1 is null;"
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            ' The connection is closed on every branch before the modal dialog opens, so AjustIva
            ' runs without holding CoN.
            ins = (myData.Rows.Count > 0)
            If ins = True Then
                CN_Close(CoN)
                AjustIva.lblmonth.Text = nfile
                AjustIva.Label1.Text = "Defina el valor del " & IVApais.ToString & " del mes " & nfile
                AjustIva.ShowDialog()
            Else
                CN_Close(CoN)
            End If

        Catch ex As Exception
            CN_Close(CoN)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        End Try

    End Sub
    ''' <summary>
    ''' Appends queTeguardo as one line to a .prc file under Servicios\cde, creating the folder
    ''' first when needed. Returns False when there is nothing to save or the write fails. Because
    ''' VB compares strings against Nothing as if it were "", an empty queTeguardo also returns
    ''' False and an empty pltos also gets the default name.
    ''' </summary>
    Friend Function EtiquetasGuarda(Whoruta As String, queTeguardo As String, pltos As String) As Boolean
        'REGISTRO ESPECIAL
        If queTeguardo = Nothing Then Return False
        Dim Pipe As Boolean

        Pipe = My.Computer.FileSystem.DirectoryExists(RGlobaL & Empfolder & "Servicios\cde\")
        If Pipe = False Then
            My.Computer.FileSystem.CreateDirectory(RGlobaL & Empfolder & "Servicios\cde\")
        End If

        If pltos = Nothing Then
            ' With Whoruta "12/05" the default name becomes "Etiqueta CB 12-05"; slashes are
            ' replaced again below because a caller-given pltos may contain them too.
            pltos = "Etiqueta CB " & Replace(Whoruta, "/", "-")
        End If

        Try
            FileOpen(1, RGlobaL & Empfolder & "Servicios\cde\" & Replace(pltos, "/", "-") & ".prc", OpenMode.Append)

            PrintLine(1, queTeguardo)
            Return True
        Catch ex As Exception
            Return False
        Finally
            ' Closes file number 1 on success and failure alike, so the number is free for
            ' Reportar_Pagos_Proveedores.
            FileClose(1)
        End Try

    End Function
    ''' <summary>
    ''' Returns the last day of the month of Fecha: it moves one month ahead, snaps to day 1, then
    ''' steps back one day, so a February input in a leap year gives the 29th. Text that IsDate
    ''' rejects returns the default Date value, and parsing follows the current culture's date
    ''' order.
    ''' </summary>
    Friend Function fin_del_Mes(ByVal Fecha As String) As Date
        Dim fdate As Date
        If IsDate(Fecha) Then
            fdate = DateAdd("m", 1, Fecha)
            fdate = DateSerial(Year(fdate), Month(fdate), 1)
            fdate = DateAdd("d", -1, fdate)
        End If
        Return fdate
    End Function
    ''' <summary>
    ''' Reads one flag digit from a settings string: position ilo is 1-based, so donde "1021" with
    ''' ilo 3 gives 2. An empty donde gives 1; a position past the end or a non-digit character
    ''' gives 0 through Val. Mid throws when ilo is below 1.
    ''' </summary>
    Friend Function DevuelveParametroCobroyPago(ilo As Integer, donde As String) As Integer

        Dim iux1 As String = 1
        If donde = "" Then
            Return iux1
        End If
        iux1 = Mid(donde, ilo, 1)
        Return Val(iux1)

    End Function
    ''' <summary>
    ''' Refills the ComboBox passed as oblo with one currency entry per country from Prod_listados,
    ''' skipping countries whose field 7 is empty. With jmone 0 only field 6 is listed; otherwise
    ''' the entry is field 7, a space, then field 6. Every country record must have at least eight
    ''' pipe-separated fields, or indexing field 7 throws.
    ''' </summary>
    Friend Sub ListarMonedas(oblo As Object, jmone As Integer)
        Dim MiMon As New ComboBox
        Dim Pts As New Prod_listados
        Pts.Country_list_integred(MiMon)

        Dim lCb As New ComboBox
        ' The cast replaces the ComboBox created on the line above; oblo must really be a ComboBox
        ' or DirectCast throws.
        lCb = DirectCast(oblo, ComboBox)
        lCb.Items.Clear()
        For M As Integer = 0 To MiMon.Items.Count - 1

            Dim wildar As String() = Split(Pts.Dev_Data_Integrated_Country(MiMon.Items(M).ToString), "|")
            If wildar(7) <> "" Then
                Dim yuwant As String = ""

                If jmone = 0 Then
                    yuwant = wildar(6)
                Else
                    yuwant = wildar(7) & " " & wildar(6)
                End If
                lCb.Items.Add(yuwant)
            End If
        Next

    End Sub
    ''' <summary>
    ''' Passes the branch context to the TrabajaSucursal form through its labels, converting the
    ''' numbers to text, then shows it modally. The form reads those labels, so they must be set
    ''' before ShowDialog.
    ''' </summary>
    Friend Sub EntornoSucursalPrepara(keylo As Integer, Parametras As String, sentencia As String, IdSucursal As Integer, Nomostrar As Boolean)
        TrabajaSucursal.lblaqui.Text = keylo
        TrabajaSucursal.lblparametros.Text = Parametras
        TrabajaSucursal.lblsentencias.Text = sentencia
        TrabajaSucursal.lblall.Text = IdSucursal

        TrabajaSucursal.ShowDialog()
    End Sub
    ''' <summary>
    ''' Converts a stored base-currency price into currency 1 or 2 by multiplying by vmone1 or
    ''' vmone2 and rounding with My_Formati to decRen places; price 100 with vmone1 0.5 gives 50.
    ''' Any other inmon, or the feature turned off, returns the price unchanged.
    ''' </summary>
    Friend Function PriceInDifMoneyUP(ByVal elprecio As Double, inmon As Short) As Double
        'dentro de la BASE DE DATOS LOS PRECIOS SOLO ESTAN EMPLEADOS EN MONEDA INICIAL
        'pe 60.000 =========== convertir en moneda 1 que arroja 30 y 2 que es 40

        If PvpEnOtraMOneda = False Then inmon = 0

        If inmon = 1 Then
            Dim nprecio As Double = elprecio * vmone1
            Return My_Formati(nprecio, decRen, 0)

        ElseIf inmon = 2 Then
            Dim nprecio As Double = elprecio * vmone2
            Return My_Formati(nprecio, decRen, 0)
        Else
            Return elprecio
        End If

    End Function
    ''' <summary>
    ''' Inverse of PriceInDifMoneyUP: divides by the rate, so 50 in currency 1 with vmone1 0.5 comes
    ''' back as 100. The rate must be nonzero for a finite result.
    ''' </summary>
    Friend Function PriceInDifMoneyDown(ByVal elprecio As Double, inmon As Short) As Double
        If PvpEnOtraMOneda = False Then inmon = 0
        'dentro de la BASE DE DATOS LOS PRECIOS SOLO ESTAN EMPLEADOS EN MONEDA INICIAL
        'pe 60
        If inmon = 1 Then
            Dim nprecio As Double = elprecio / vmone1
            Return My_Formati(nprecio, decRen, 0)

        ElseIf inmon = 2 Then
            Dim nprecio As Double = elprecio / vmone2
            Return My_Formati(nprecio, decRen, 0)

        Else
            Return elprecio
        End If

    End Function

    ''' <summary>
    ''' Finds one client and returns a pipe-joined record: id, upper-case name, trimmed upper-case
    ''' RIF, address, phone, email, debt, credit and paid amounts rounded to decTot, then the
    ''' cjuridic, cidentifica and ccontribuy numbers and the status. Returns "" on empty input, no
    ''' connection, no row or any error; with several matches only the first row is used.
    ''' </summary>
    Friend Function ObtenerClienteDatos(Bfind As String, op As Integer) As String
        If Bfind = "" Then Return ""

        ' Dots and dashes are removed so "J-123.456" and "J123456" search the same; op 1 applies
        ' the same stripping to crif inside the SQL.
        Bfind = Replace(Trim(Bfind), ".", "")
        Bfind = Replace(Bfind, "-", "")

        Dim Pipe As Boolean = ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal)
        If Pipe = False Then Return ""

        Dim campo As String
        myData = New DataTable
        myCommand.Connection = CoN
        ' By default the search is on the numeric id; Val turns non-numeric input into 0.
        campo = " where cid=" & Val(Bfind) & ""

        If op = 1 Then
            'buscarlo por el RIF
            campo = " where replace(replace(crif,'-',''),'.','') =@bfind"
        End If
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@bfind", Bfind)
        myCommand.CommandText = "select cid, crif, cnombre, cdireccion, ccorreo, ctelefono, cdeuda, ciafavor, cidvende,cvende1, cestado, civendefijo, cpagado,ccontribuy,cidentifica,cjuridic from clientes" & campo & ";"
        myAdapter.SelectCommand = myCommand
        Try
            myAdapter.Fill(myData)
            Dim elDevol As String = ""
            Pipe = (myData.Rows.Count > 0)
            If Pipe = True Then
                elDevol = myData.Rows(0).Item("Cid").ToString & "|" & _
                myData.Rows(0).Item("cnombre").ToString.ToUpper & "|" & Trim(myData.Rows(0).Item("crif").ToString.ToUpper) & "|" & _
                myData.Rows(0).Item("cdireccion").ToString & "|" & myData.Rows(0).Item("ctelefono").ToString & "|" & _
                myData.Rows(0).Item("ccorreo").ToString & "|" & Math.Round(0.0 + Reemplazardecimales(myData.Rows(0).Item("cdeuda").ToString), decTot) & "|" & _
                Math.Round(0.0 + Reemplazardecimales(myData.Rows(0).Item("ciafavor").ToString), decTot) & "|" & _
                Math.Round(0.0 + Reemplazardecimales(myData.Rows(0).Item("cpagado").ToString), decTot) & "|" & _
                Val(myData.Rows(0).Item("cjuridic").ToString) & "|" & Val(myData.Rows(0).Item("cidentifica").ToString) & "|" & Val(myData.Rows(0).Item("ccontribuy").ToString) & "|" & _
                myData.Rows(0).Item("cestado").ToString

            End If
            CN_Close(CoN)
            Return elDevol

        Catch ex As Exception
            CN_Close(CoN)
            Return ""
        End Try

    End Function
    ''' <summary>
    ''' Applies a supplier credit note of totalnota to applied purchase invoice bfind of supplier
    ''' idpr. The open debt is total minus paid, never below 0. A note up to the debt is added to
    ''' Buy_pagado. A larger note pays off the debt, and the rest goes to the supplier's ssaldoa; if
    ''' there was no debt at all, the whole note goes there. Example: total 1000, paid 700, note 500
    ''' gives Buy_pagado +300 and ssaldoa +200. Returns 200 when the invoice was found, 0 on
    ''' connection or read failure, otherwise the result of the expense search.
    ''' </summary>
    Friend Function BuscarFacturaCompraOriginal(bfind As String, idpr As Integer, totalnota As Double, NroFactura As String) As Short
        Dim Pipe As Boolean = ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal)
        If Pipe = False Then Return 0

        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@bfind", bfind)
        ' Only documents of type 1 in state Aplicada are matched, and only the first row found is
        ' used.
        myCommand.CommandText = "select buy_codigo, buy_fecha, buy_fechaa, Buy_total, Buy_pagado from lista_compras where buy_numerof =@bfind and Buy_conforma ='Aplicada' and buy_idprov ='" & idpr & "' and buy_doc ='1' ;"
        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            Pipe = (myData.Rows.Count > 0)
            If Pipe = True Then


                Dim codigo As String = myData.Rows(0).Item("buy_codigo").ToString
                Dim buyfecha As String = myData.Rows(0).Item("buy_fecha").ToString
                Dim buytotal As Double
                Dim buypagado As Double
                Dim deudaactual As Double

                ' Non-numeric total or paid values count as 0, so such an invoice is treated as
                ' having no debt.
                Pipe = IsNumeric((Reemplazardecimales(myData.Rows(0).Item("Buy_total").ToString)))
                If Pipe = True Then
                    buytotal = Reemplazardecimales(myData.Rows(0).Item("Buy_total").ToString)
                Else
                    buytotal = 0
                End If
                Pipe = IsNumeric((Reemplazardecimales(myData.Rows(0).Item("Buy_pagado").ToString)))
                If Pipe = True Then
                    buypagado = Reemplazardecimales(myData.Rows(0).Item("Buy_pagado").ToString)
                Else
                    buypagado = 0
                End If

                ' The read connection is closed before CrearVarios runs the updates.
                CN_Close(CoN)
                ''Deudas,  o abonos futuros,  no sumar los futuros

                Pipe = (buypagado >= buytotal)
                If Pipe = True Then
                    deudaactual = 0
                Else
                    deudaactual = buytotal - buypagado
                End If
                ''SI EL MONTO EN BOLIVARES ES MENOR O IGUAL QUE LA DEUDA,  entonces
                Pipe = (totalnota <= deudaactual)
                If Pipe = True Then
                    'si es menor o igual,  el facturado siempre esta expresado en pesos colombianos.  o chilenos,  etc
                    Pipe = CrearVarios("UPDATE lista_compras SET Buy_pagado = Buy_pagado + " & Replace(totalnota, ",", ".") & " where buy_codigo='" & codigo & "';")
                    If Pipe = True Then

                        Reportar_Pagos_Proveedores(idpr, main.lblfecaja.Text, "Pagado en: Nota de Credito # " & NroFactura, totalnota, bfind, buyfecha, "Procesado", "", "Documento Unico")
                        MsgBox("¡Nota de Credito Descontada de la Deuda Actual!", MsgBoxStyle.Information, "Documento Ajustado")

                    End If
                Else
                    'es mayor,  va a quedar como deuda cero,  y el restante como un saldo a favor que tiene empresa sobre el cliente
                    'pobrecito :(
                    'SI DEUDA ERA MENOR A CERO,  ENTONCES LA DEUDA ACTUAL QUEDA EN CERO : 0
                    'Y EL RESTO SE SUMA LUEGO AL FONDO DE VALE DEL CLIENTE
                    '-----si nada que ver no tiene deuda, entonces 
                    If deudaactual = 0 Then
                        ' In this branch the note only raises the supplier balance, and no payment
                        ' line is written to the supplier file.
                        Pipe = CrearVarios("UPDATE proveedores SET ssaldoa=ssaldoa+" & Replace(totalnota, ",", ".") & " where sproid ='" & idpr & "';")
                        If Pipe = True Then MsgBox("¡Se ha creado un saldo a Favor sobre el Proveedor actual!", MsgBoxStyle.Information, "Documento Ajustado")
                    Else
                        'simula que es una devolucion :P si es que tiene,  osea la nota me la quedo a favor
                        Pipe = CrearVarios("UPDATE lista_compras SET Buy_pagado = Buy_pagado + " & Replace(deudaactual, ",", ".") & " where buy_codigo='" & codigo & "';")

                        If Pipe = True Then
                            Pipe = CrearVarios("UPDATE proveedores SET ssaldoa=ssaldoa+" & Replace(totalnota - deudaactual, ",", ".") & " where sproid ='" & idpr & "';")
                            If Pipe = True Then
                                Reportar_Pagos_Proveedores(idpr, main.lblfecaja.Text, "Pagado en: Nota de Credito # " & NroFactura, totalnota, bfind, buyfecha, "Procesado", "", "Documento Unico")
                                MsgBox("¡Nota de Credito Rebajada de la Deuda Actual!", MsgBoxStyle.Information, "Documento Ajustado")
                            End If
                        End If


                    End If

                End If

                ' 200 is returned once the invoice is found, whether or not the updates succeeded.
                Return 200
            Else

                CN_Close(CoN)
                ' When no purchase matches, the note is tried against the supplier's expenses, and
                ' that result is returned unchanged.
                Return BuscarEnGastosTambien(bfind, idpr, totalnota, NroFactura)

            End If


        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Same settlement as BuscarFacturaCompraOriginal, applied to the expense in lista_gastos with
    ''' number bfind for supplier idpr, with gbtotal and gpagado as total and paid. Returns 200 when
    ''' the expense is found, 1 when none matches, and 0 on connection or read failure.
    ''' </summary>
    Friend Function BuscarEnGastosTambien(bfind As String, idpr As Integer, totalnota As Double, NroFactura As String) As Short
        Dim Pipe As Boolean = ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal)
        If Pipe = False Then Return 0

        myData = New DataTable
        myCommand.Connection = CoN
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@bfind", bfind)
        myCommand.CommandText = "select gref, gfecha, gfechavence, gbtotal, gpagado from lista_gastos where gnumerof=@bfind and gidprov='" & idpr & "';"

        Try
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            Pipe = (myData.Rows.Count > 0)
            If Pipe = True Then

                Dim codigo As String = myData.Rows(0).Item("gref").ToString
                Dim buyfecha As String = myData.Rows(0).Item("gfecha").ToString
                Dim buytotal As Double
                Dim buypagado As Double
                Dim deudaactual As Double

                Pipe = IsNumeric((Reemplazardecimales(myData.Rows(0).Item("gbtotal").ToString)))
                If Pipe = True Then
                    buytotal = Reemplazardecimales(myData.Rows(0).Item("gbtotal").ToString)
                Else
                    buytotal = 0
                End If
                Pipe = IsNumeric((Reemplazardecimales(myData.Rows(0).Item("gpagado").ToString)))
                If Pipe = True Then
                    buypagado = Reemplazardecimales(myData.Rows(0).Item("gpagado").ToString)
                Else
                    buypagado = 0
                End If

                ' Closes the read before the updates, as in the purchase path.
                CN_Close(CoN)
                ''Deudas,  o abonos futuros,  no sumar los futuros

                Pipe = (buypagado >= buytotal)
                If Pipe = True Then
                    deudaactual = 0
                Else
                    deudaactual = buytotal - buypagado
                End If
                ''SI EL MONTO EN BOLIVARES ES MENOR O IGUAL QUE LA DEUDA,  entonces
                Pipe = (totalnota <= deudaactual)
                If Pipe = True Then
                    'si es menor o igual,  el facturado siempre esta expresado en pesos colombianos.  o chilenos,  etc
                    Pipe = CrearVarios("UPDATE lista_gastos SET gpagado= gpagado+ " & Replace(totalnota, ",", ".") & " where gref='" & codigo & "';")
                    If Pipe = True Then

                        Reportar_Pagos_Proveedores(idpr, main.lblfecaja.Text, "Pagado en: Nota de Credito # " & NroFactura, totalnota, bfind, buyfecha, "Procesado", "", "Documento Unico")
                        MsgBox("¡Nota de Credito Descontada de la Deuda Actual!", MsgBoxStyle.Information, "Documento Ajustado")

                    End If
                Else
                    'es mayor,  va a quedar como deuda cero,  y el restante como un saldo a favor que tiene empresa sobre el cliente
                    'pobrecito :(
                    'SI DEUDA ERA MENOR A CERO,  ENTONCES LA DEUDA ACTUAL QUEDA EN CERO : 0
                    'Y EL RESTO SE SUMA LUEGO AL FONDO DE VALE DEL CLIENTE
                    '-----si nada que ver no tiene deuda, entonces 
                    If deudaactual = 0 Then
                        Pipe = CrearVarios("UPDATE proveedores SET ssaldoa=ssaldoa+" & Replace(totalnota, ",", ".") & " where sproid ='" & idpr & "';")
                        If Pipe = True Then MsgBox("¡Se ha creado un saldo a Favor sobre el Proveedor actual!", MsgBoxStyle.Information, "Documento Ajustado")
                    Else
                        'simula que es una devolucion :P si es que tiene,  osea la nota me la quedo a favor
                        Pipe = CrearVarios("UPDATE lista_gastos SET gpagado= gpagado+ " & Replace(deudaactual, ",", ".") & " where gref='" & codigo & "';")

                        If Pipe = True Then
                            Pipe = CrearVarios("UPDATE proveedores SET ssaldoa=ssaldoa+" & Replace(totalnota - deudaactual, ",", ".") & " where sproid ='" & idpr & "';")
                            If Pipe = True Then
                                Reportar_Pagos_Proveedores(idpr, main.lblfecaja.Text, "Pagado en: Nota de Credito # " & NroFactura, totalnota, bfind, buyfecha, "Procesado", "", "Documento Unico")
                                MsgBox("¡Nota de Credito Rebajada de la Deuda Actual!", MsgBoxStyle.Information, "Documento Ajustado")
                            End If
                        End If


                    End If

                End If
                ' As with purchases, 200 only means the expense was found.
                Return 200
            Else
                CN_Close(CoN)
                'si nada que ver no tiene deuda, entonces 
                Return 1
            End If


        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try

    End Function
    ''' <summary>
    ''' Appends one tab-separated payment line to the supplier's file Cuentas\pr_&lt;nido&gt;v.shc:
    ''' date, payment form, amount, document, due date, status, document loop, a sequence number
    ''' from AumentarNumbers("j"c), and the scope. Returns that sequence number, or 0 when opening
    ''' or writing fails.
    ''' </summary>
    Friend Function Reportar_Pagos_Proveedores(nido As String, tfecha As String, tformapago As String, totalpagado As Double, tndoc As String, fechavenceDoc As String, tstatus As String, tBucleDocumentos As String, tambito As String) As Integer
        'el ambito es para saber que tipo de documento fue
        'NORMAL si se pago a la nota de cobro o factura original
        'Documento Unico
        'ADEL pagar facturas futuras o pagarlas de golpe
        Dim archivo As String = RGlobaL & Empfolder & "Cuentas\pr_" & nido & "v.shc"

        Try
            FileOpen(1, archivo, OpenMode.Append)
            ' The sequence number is drawn only after the file opens, so a failed open uses no
            ' number.
            Dim nIntuk As Integer = AumentarNumbers("j"c)
            Dim nlinea As String = tfecha & vbTab & tformapago & vbTab & totalpagado & vbTab & tndoc & vbTab & fechavenceDoc & vbTab & tstatus & vbTab & tBucleDocumentos & vbTab & nIntuk & vbTab & tambito

            PrintLine(1, nlinea)
            FileClose(1)
            Return nIntuk
        Catch ex As Exception
            Return 0

        Finally
            ' Frees file number 1 even when the write throws, keeping it free for EtiquetasGuarda.
            FileClose(1)

        End Try

    End Function
End Module
