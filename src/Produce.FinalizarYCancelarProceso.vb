' Handles the lifecycle of a production run on this form: a stock check and the start of the run
' driven by the formula grid dbformulal, and then finishing or cancelling it. Starting deducts
' each component and records it against the production id in lblidproduce; these records later
' appear in dbcomproduce. Finishing consumes the dbcomproduce rows first. It then adds the
' finished quantity and the new costs to the product, marks the production_list row as status 4,
' writes history and saves a tab-separated report that Open_Rep_ProducFinaliza reloads into
' dbfinalpr. Cancelling resets the row to status 1. The loops share the progress bar pb1.
Imports TfhkaNet.IF


Partial Public Class Produce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The handler does nothing while cmdsalvar is enabled or no production id is loaded. It only
    ''' proceeds when the status label holds exactly the in-process text.
    ''' </summary>
    Private Sub btnfinalizaproceso_Click(sender As System.Object, e As System.EventArgs) Handles btnfinalizaproceso.Click
        If cmdsalvar.Enabled = True Then
            Exit Sub
        End If
        If Val(lblidproduce.Text) = 0 Then
            Exit Sub
        End If
        If lblstatusprod.Text <> "Iniciada la producción" Then
            MsgBox("¡No puede finalizar una producción que no está en proceso!", MsgBoxStyle.Exclamation, lblstatusprod.Text)
            Exit Sub
        Else
            Dim Resp As Integer
            Resp = MsgBox("¿Desea finalizar el proceso de Producción de (" & lblproduceqtyfinal.Text & ") " & Microsoft.VisualBasic.Left(lbldescribefinal.Text, 30) & "... ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Finalizar producción")
            If Resp = vbNo Then
                Exit Sub
            End If
            ' Components are consumed from the start location before the finished product is
            ' touched. If any component row fails, the finished stock, costs and status are left
            ' unchanged.
            If Not SET_FinishProduceNew(cmbubicaini.Text) Then
                MsgBox("¡No se pudo finalizar el proceso de producción!", MsgBoxStyle.Exclamation, "Incosistencia en el proceso")
                Exit Sub
            End If


            'Actualizo las medidas y el costo y el existente en inventario del producto terminado
            Dim Busqueda As String = "pexiste=pexiste"
            ' Busqueda starts as a self-assignment such as "pdeposito2=pdeposito2" so that
            ' appending "+qty" in the UPDATE gives "pdeposito2=pdeposito2+qty". Any location other
            ' than 1 to 3 credits pexiste.
            Select Case DevUbicaInt(cmbubicafin.Text)
                Case 1
                    Busqueda = "pdeposito1=pdeposito1"
                Case 2
                    Busqueda = "pdeposito2=pdeposito2"
                Case 3
                    Busqueda = "pdeposito3=pdeposito3"
                Case Else
                    Busqueda = "pexiste=pexiste"
            End Select
            'Actuales costo, qty, etc
            Dim costoAc, ot1, ot2, totAc As Double
            ' Unit cost is the total current cost divided by the final quantity. For example, 150
            ' / 10 gives 15.
            costoAc = Math.Round(lblcostosactuales.Text / lblproduceqtyfinal.Text, decTot)
            If CDbl(lblotr1.Text) > 0 Then 'Tiene costo adicional
                ' lblotr1 and lblotr2 are percentage surcharges on the unit cost. With 10% and 5%,
                ' ot1 = 15*10/100 = 1.5 and ot2 = 0.75, so totAc = 17.25. The UPDATE stores 15 as
                ' pcostoreal and 17.25 as pcosto.
                ot1 = Math.Round(costoAc * Format(CDbl(lblotr1.Text), "00.00") / 100, decRen)
            Else
                ot1 = 0
            End If

            If CDbl(lblotr2.Text) > 0 Then 'Tiene costo adicional
                ot2 = Math.Round(costoAc * Format(CDbl(lblotr2.Text), "00.00") / 100, decRen)
            Else
                ot2 = 0
            End If
            ' In the following UPDATE, commas in the numbers are replaced with dots so that
            ' locale-formatted decimals are valid SQL. Quotes and backslashes in the product code
            ' are escaped.
            totAc = Math.Round(costoAc + ot1 + ot2, decTot)
            'Aqui guardamos el historial y movimiento del producto terminado
            If CrearVarios("UPDATE productos SET " & Busqueda & "+" & Replace(CDbl(lblproduceqtyfinal.Text), ",", ".") & ",pentradasx=pentradasx+" & Replace(CDbl(lblproduceqtyfinal.Text), ",", ".") & ",ptotalentradas=ptotalentradas+" & Replace(Math.Round(0.0 + lblcostosactuales.Text, decTot), ",", ".") & ",pinproduce=pinproduce+" & Replace(Math.Round(0.0 + lblproduceqtyfinal.Text, decTot), ",", ".") & ",ptotinproduce=ptotinproduce+" & Replace(Math.Round(0.0 + lblcostosactuales.Text, decTot), ",", ".") & ",pcostoreal=" & Replace(costoAc, ",", ".") & _
                            ",pcosto=" & Replace(totAc, ",", ".") & " WHERE pcode='" & Replace(Replace(lblcodprodfinal.Text, "\", "\\"), "'", "''") & "';") Then
                'Actualizo los tags
                If Not IsNumeric(lblmedidas.Tag) Then lblmedidas.Tag = 0

                ' This only runs after the product row was updated. It stores the final quantity,
                ' status 4, the cash date as finish date, the total cost, and the quantity used
                ' from lblmedidas.Tag, which defaults to 0 when not numeric.
                If CrearVarios("Update produce_list set plfinalqty=" & Replace(CDbl(lblproduceqtyfinal.Text), ",", ".") & ",plstatus=4,pldatefin='" & main.lblfecaja.Text & "',plcostoinicia=" & Replace(CDbl(lblcostosactuales.Text), ",", ".") & ",pltotqtyused=" & Replace(CDbl(lblmedidas.Tag), ",", ".") & " where plid=" & Val(lblidproduce.Text) & ";") Then
                    'Guardamos el historial de compra
                    Hist_comprasSave(main.lblfecaja.Text, "", "Ingreso por Producción Nro. " & lblidproduce.Text & " Lote # " & txtlote.Text,
                                     CDbl(lblproduceqtyfinal.Text), Math.Round(0.0 + lblcostosactuales.Text, decTot), 0, 0, lblcodprodfinal.Text)
                    ' Movement type 0 records the finished quantity entering inventory, described
                    ' with the production number and lot.
                    Modifica_inventarioTodos(main.lblfecaja.Text, 0,
                                             lblcodprodfinal.Text, lbldescribefinal.Text, CDbl(lblproduceqtyfinal.Text), 0, Math.Round(0.0 + lblcostosactuales.Text, decTot),
                                             main.lblfecaja.Text, main.lblhora.Text, "Ingreso por Producción Nro. " & lblidproduce.Text & " Lote # " & txtlote.Text, UserOnline, YoSoy, False)


                    ' The report is written from dbcomproduce before ListarProductsInProcess
                    ' reloads that grid. A failed write only warns, because the production is
                    ' already finished by this point.
                    If Not Rep_ProducFinalizado(Val(lblidproduce.Text)) Then
                        MsgBox("¡No se pudo guardar el reporte de la producción finalizada!", MsgBoxStyle.Exclamation, "Reporte de producción")
                    End If
                    ' This refreshes dbcomproduce after SET_FinishProduceNew removed the consumed
                    ' components.
                    ListarProductsInProcess(Val(lblidproduce.Text))

                    MsgBox("¡Producción finalizada Satisfactoriamente!", vbInformation, "Producción finalizada")
                    limpiarAqui()
                    ListarProduccionesActivas()
                    ' Once the form is cleared and the active list reloaded, the third tab (index
                    ' 2) is selected.
                    TabControl1.SelectTab(2)
                Else
                    Exit Sub
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The cancel handler uses the same guards as finishing: no pending save, a loaded id and the
    ''' in-process status text.
    ''' </summary>
    Private Sub btncancelaproceso_Click(sender As System.Object, e As System.EventArgs) Handles btncancelaproceso.Click
        If cmdsalvar.Enabled = True Then
            Exit Sub
        End If
        If Val(lblidproduce.Text) = 0 Then
            Exit Sub
        End If
        If lblstatusprod.Text <> "Iniciada la producción" Then
            MsgBox("¡No puede cancelar ni anular una producción que no está en proceso!", MsgBoxStyle.Exclamation, lblstatusprod.Text)
            Exit Sub
        Else
            Dim Resp As Integer
            Resp = MsgBox("¿Desea cancelar el proceso de Producción de (" & lblproduceqtyfinal.Text & ") " & Microsoft.VisualBasic.Left(lbldescribefinal.Text, 30) & "... ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Finalizar producción")
            If Resp = vbNo Then
                Exit Sub
            End If
            ' The start location is passed so that the cancellation works against the same place
            ' the components were taken from.
            If Not SET_CancelaProduceNew(cmbubicaini.Text) Then
                MsgBox("¡No se pudo iniciar el proceso de producción, hay errores en los componentes de la formula!", MsgBoxStyle.Exclamation, "Incosistencia en el proceso")
                Exit Sub
            End If


            ' Status returns to 1 and the start cost and used quantity are zeroed. The production
            ' is then reloaded with FindProduceNow so the form shows the reset state.
            If CrearVarios("Update produce_list set plstatus=1,plcostoinicia=0,pltotqtyused=0 where plid=" & Val(lblidproduce.Text) & ";") Then
                MsgBox("¡Producción Cancelada Satisfactoriamente!", vbInformation, "Producción Cancelada")
            Else
                Exit Sub
            End If
            FindProduceNow(Val(lblidproduce.Text))
            ListarProduccionesActivas()

        End If
    End Sub

    ''' <summary>
    ''' This is a read-only stock check over the formula rows. Column 0 is the code and column 2 the
    ''' quantity per unit, so 0.5 per unit for 20 units requires 10. Column 4 equal to 0 means a
    ''' stockable item, and column 5 equal to 1 marks a combo. Every row is checked even after a
    ''' failure, and the function returns True only if each row gave 1.
    ''' </summary>
    Public Function RevisarProductsAIncluir(qtyprep As Double, ubica As String) As Boolean
        If dbformulal.RowCount = 0 Then Return False
        Dim nprods As stock = New stock
        Dim errores As Integer = 0
        pb1.Value = 0
        pb1.Maximum = dbformulal.RowCount
        ' The location name is mapped to a branch code; any unrecognised name checks general stock
        ' "EX".
        Dim suc As String = "EX" 'En que sucursal se revisa
        If ubica = "Deposito 1" Then suc = "D1"
        If ubica = "Deposito 2" Then suc = "D2"
        If ubica = "Deposito 3" Then suc = "D3"
        Dim res As Short
        Dim qtyrequ As Double
        For x = 0 To dbformulal.RowCount - 1
            'Primero consultamos sus existencias si es simple
            qtyrequ = CDbl(dbformulal.Item(2, x).Value) * qtyprep
            res = 0
            If Val(dbformulal.Item(4, x).Value) = 0 Then 'Revisamos si es combo
                If Val(dbformulal.Item(5, x).Value) = 1 Then 'Es un combo
                    res = nprods.Get_ExisteCombos(dbformulal.Item(0, x).Value, qtyrequ, suc)
                Else
                    res = nprods.Get_ExisteProducts(dbformulal.Item(0, x).Value, qtyrequ, suc)
                End If
            Else
                res = nprods.Get_ExisteServicios(dbformulal.Item(0, x).Value)
            End If
            If res <> 1 Then errores += 1
            ' pb1 goes from 0 to RowCount-1 inside the loop and is set to Maximum afterwards, so
            ' it never exceeds its range.
            pb1.Value = x
            Me.Refresh()
        Next
        pb1.Value = pb1.Maximum
        If errores > 0 Then Return False
        Return True
    End Function

    ''' <summary>
    ''' This deducts each formula component from the given location and records it against the
    ''' current production. The rows are classified the same way as in RevisarProductsAIncluir.
    ''' </summary>
    Public Function SET_IniciaProduceNew(qtyprep As Double, ubica As String) As Boolean
        If dbformulal.RowCount = 0 Then Return False
        Dim nprods As stock = New stock
        Dim errores As Integer = 0
        pb1.Value = 0
        pb1.Maximum = dbformulal.RowCount
        Dim res As Short
        Dim qtyrequ As Double
        Dim costoprod, tcostoprod As Double
        For x = 0 To dbformulal.RowCount - 1
            'Primero consultamos sus existencias y los descontamos
            'Luego agregamos el componente a la producción

            qtyrequ = CDbl(dbformulal.Item(2, x).Value) * qtyprep
            res = 0

            If Val(dbformulal.Item(4, x).Value) = 0 Then 'Revisamos si es combo
                If Val(dbformulal.Item(5, x).Value) = 1 Then 'Es un combo
                    res = nprods.Set_ComBO_ProducirINI(dbformulal.Item(0, x).Value, qtyrequ, DevUbicaInt(ubica), False) 'False para que no genere saldo negativo
                Else
                    res = nprods.Set_ProducirINI(dbformulal.Item(0, x).Value, qtyrequ, DevUbicaInt(ubica), False) 'False para que no genere saldo negativo
                End If
            Else
                ' Rows with a non-zero column 4 are not deducted and always count as successful.
                res = 1 'No descontamos, porque es un servicio
            End If

            If res = 1 Then
                'Se guarda en hist_componentes
                If Val(dbformulal.Item(5, x).Value) = 4 Then 'Es servicio
                    costoprod = nprods.Get_PcostoServicio(dbformulal.Item(0, x).Value)
                Else
                    costoprod = nprods.Get_PcostoProducto(dbformulal.Item(0, x).Value)
                End If
                ' The line cost is the unit cost times the required quantity, formatted to decTot
                ' decimals. For example, 2.5 * 10 gives 25.
                tcostoprod = My_Formati(costoprod * qtyrequ, decTot, 0)
                AddProductInProd(Val(lblidproduce.Text), dbformulal.Item(0, x).Value, dbformulal.Item(1, x).Value, qtyrequ, Val(dbformulal.Item(3, x).Value), costoprod, tcostoprod, Val(dbformulal.Item(4, x).Value), Val(dbformulal.Item(5, x).Value))

            Else
                errores += 1
            End If
            pb1.Value = x
            Me.Refresh()
        Next
        pb1.Value = pb1.Maximum
        ' On any failure, the components already recorded are listed into dbcomproduce and each is
        ' passed to RemoveProductsInProd. The message appears only if at least one removal
        ' succeeded, and False is returned either way.
        If errores > 0 Then
            Dim contax As Integer = 0
            ListarProductsInProcess(Val(lblidproduce.Text))
            Dim rex As Boolean
            For x = 0 To dbcomproduce.RowCount - 1
                rex = RemoveProductsInProd(Val(lblidproduce.Text), dbcomproduce.Item(0, x).Value, dbcomproduce.Item(2, x).Value, DevTipoProdINT(dbcomproduce.Item(7, x).Value))
                If rex Then
                    contax += 1
                End If
            Next
            If contax > 0 Then
                MsgBox("¡No se pudo iniciar el proceso de producción, se anularon los componentes!", MsgBoxStyle.Exclamation, "Productos sin integridad anulados")
            End If
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' This consumes every in-process component from dbcomproduce. Column 2 is the quantity, column
    ''' 4 the cost, column 6 "Producto" versus other types, and column 7 the kind text such as
    ''' "Compuesto" or "Servicio". The reference text combines the production id and lot.
    ''' </summary>
    Public Function SET_FinishProduceNew(ubica As String) As Boolean
        If dbcomproduce.RowCount = 0 Then Return False
        Dim nprods As stock = New stock
        Dim errores As Integer = 0
        pb1.Value = 0
        pb1.Maximum = dbcomproduce.RowCount
        Dim res As Short
        Dim qtyrequ As Double
        For x = 0 To dbcomproduce.RowCount - 1
            'Ahora reducimos la cantidad del componente para cada producto
            qtyrequ = dbcomproduce.Item(2, x).Value
            res = 0
            If dbcomproduce.Item(6, x).Value = "Producto" Then 'Es un producto normal
                If dbcomproduce.Item(7, x).Value = "Compuesto" Then 'Es compuesto
                    res = nprods.Set_ComBO_ProducirFIN(dbcomproduce.Item(0, x).Value, qtyrequ, lblidproduce.Text & " Lote " & txtlote.Text)
                Else
                    res = nprods.Set_ProducirFIN(dbcomproduce.Item(0, x).Value, qtyrequ, dbcomproduce.Item(4, x).Value, lblidproduce.Text & " Lote " & txtlote.Text)
                End If
            Else
                res = 1 'No descontamos inventario de un servicio
            End If

            If res = 1 Then
                ' A successful row is removed from the in-process list. Movement type 5 records
                ' its outflow, except for services.
                RemoveProductsInProd(Val(lblidproduce.Text), dbcomproduce.Item(0, x).Value, qtyrequ, DevTipoProdINT(dbcomproduce.Item(7, x).Value))
                If dbcomproduce.Item(7, x).Value <> "Servicio" Then
                    'Guardamos el historial de inventario
                    Modifica_inventarioTodos(main.lblfecaja.Text, 5,
                                             dbcomproduce.Item(0, x).Value, dbcomproduce.Item(1, x).Value, dbcomproduce.Item(2, x).Value, 0, dbcomproduce.Item(4, x).Value,
                                             main.lblfecaja.Text, main.lblhora.Text, "Salida por producción # " & lblidproduce.Text, UserOnline, YoSoy, False)

                End If
            Else
                errores += 1
            End If
            pb1.Value = x
            Me.Refresh()
        Next
        pb1.Value = pb1.Maximum
        ' Errors are counted across all rows, so the message title shows how many failed. Rows
        ' that succeeded stay consumed.
        If errores > 0 Then
            MsgBox("¡Surgieron algunos errores al finalizar la producción!", MsgBoxStyle.Exclamation, "Producción finalizada con " & errores & " Errores")
            Return False
        End If
        Return True
    End Function



    ''' <summary>
    ''' Each dbcomproduce row becomes one line of tab-separated cells, with a trailing tab, in a
    ''' .Res file named after the production id. File number 1 is fixed and is closed on both
    ''' success and failure.
    ''' </summary>
    Public Function Rep_ProducFinalizado(ByVal nfile As String) As Boolean
        Dim nfileC As String = RGlobaL & Empfolder & "Data\prod_sucI61" & nfile & ".Res"
        Try
            FileOpen(1, nfileC, OpenMode.Output)
            Dim linea As String
            'escribe el contenido en el fichero
            For i As Integer = 0 To dbcomproduce.RowCount - 1
                linea = ""
                'Por cada fila recorre todas las columnas
                For j As Integer = 0 To dbcomproduce.ColumnCount - 1
                    linea &= dbcomproduce.Item(j, i).Value & vbTab
                Next
                PrintLine(1, linea)
            Next

            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' This returns False without touching the grid when the report file does not exist.
    ''' </summary>
    Public Function Open_Rep_ProducFinaliza(ByVal nfile As String) As Boolean
        Dim nfileC As String = RGlobaL & Empfolder & "Data\prod_sucI61" & nfile & ".Res"
        If Not My.Computer.FileSystem.FileExists(nfileC) Then Return False
        Try
            FileOpen(1, nfileC, OpenMode.Input)
            'Escribe el contenido del fichero
            Dim linea() As String
            ' The grid gets nine columns, but only the first eight fields of each line are loaded,
            ' so "Producción" stays empty.
            dbfinalpr.Columns.Clear()
            dbfinalpr.Columns.Add(0, "Código")
            dbfinalpr.Columns.Add(1, "Producto")
            dbfinalpr.Columns.Add(2, "Cantidad")
            dbfinalpr.Columns.Add(3, "Medida")
            dbfinalpr.Columns.Add(4, "Costo " & Mone.ToString)
            dbfinalpr.Columns.Add(5, "T. Costo " & Mone.ToString)
            dbfinalpr.Columns.Add(6, "Tipo")
            dbfinalpr.Columns.Add(7, "Check")
            dbfinalpr.Columns.Add(8, "Producción")
            dbfinalpr.Rows.Clear()

            While Not EOF(1)
                ReDim linea(17)
                'Separamos las columnas por tabulaciones(\t)
                linea = Split(LineInput(1), vbTab)
                dbfinalpr.Rows.Add(linea(0), linea(1), linea(2), linea(3), linea(4), linea(5), linea(6), linea(7))
            End While
            'cierra el fichero
            FileClose(1)
            ' The result is True only when at least one row was loaded.
            If dbfinalpr.Rows.Count > 0 Then Return True Else Return False
        Catch ex As Exception
            FileClose(1)
            Return False

        End Try
    End Function


End Class
