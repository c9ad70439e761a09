Partial Public Class ventas
    Inherits System.Windows.Forms.Form

    Private Sub ProcesarUnAutoconsumoPorLaTotalidadToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ProcesarUnAutoconsumoPorLaTotalidadToolStripMenuItem.Click
        If inEdit = True Then Exit Sub
        If Isdelivery = True Then
            MsgBox("¡Ya fue Facturado,  Existe un Bloqueo hasta que se confirme la entrega del despacho!", MsgBoxStyle.Exclamation, "Esperando Confirmación de Entrega") : Exit Sub
        End If
        If lbltotalVenta.Text <= 0 Then
            MsgBox("¡No hay nada que procesar!", MsgBoxStyle.Exclamation, "Factura Vacia")
            Exit Sub
        End If
        If dbcuenta.RowCount = 0 Then
            MsgBox("¡No hay nada que procesar!", MsgBoxStyle.Exclamation, "Factura Vacia")
            Exit Sub
        End If
        Dim rsp As Short = MsgBox("¿Desea ajustar los productos de esta posible venta por ser un Consumo propio?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Consumo Propio - Ajustar los productos de esta venta")
        If rsp = vbNo Then Exit Sub

        HRespA = False
        Seguro(99, "Consumo Propio Ajustado por " & Mone.ToString & " " & lbltotalVenta.Text)
        If HRespA = False Then Exit Sub
        Dim ii As Integer = 0
        Dim r As Integer
        Dim Totaly As Double
        Dim Totals As Double
        For r = 0 To CInt(dbcuenta.RowCount - 1)
            If dbcuenta.Item(8, r).Value = 1 Then
                Select Case pro.Des_ComBO_Comprometer(dbcuenta.Item(1, r).Value, dbcuenta.Item(0, r).Value, 0, False)
                    Case 1
                        Select Case pro.Set_AutoconsumoCombos(dbcuenta.Item(1, r).Value, dbcuenta.Item(0, r).Value, (CDbl(dbcuenta.Item(0, r).Value) * CDbl(dbcuenta.Item(9, r).Value)), "EX", 0)
                            Case 1
                                Modifica_inventarioTodos(main.lblfecaja.Text, 2, dbcuenta.Item(1, r).Value, dbcuenta.Item(2, r).Value, (dbcuenta.Item(0, r).Value), (dbcuenta.Item(3, r).Value), (dbcuenta.Item(9, r).Value), main.lblfecaja.Text, main.lblhora.Text, "Ajuste ", UserOnline, YoSoy, False)
                        End Select
                        ii += 1 : Totaly += CDbl(dbcuenta.Item(0, r).Value) : Totals += CDbl(dbcuenta.Item(4, r).Value)
                        dev_ContorneaRAjustado(dbcuenta, r, dbcuenta.Item(0, r).Value)
                        InforMarDev(dbcuenta, r, dbcuenta.Item(0, r).Value)
                    Case Else : MsgBox("¡Imposible realizar esta operación!", MsgBoxStyle.Exclamation, "Error de Datos") : Exit Sub
                End Select
            ElseIf dbcuenta.Item(8, r).Value = 4 Then
                InforMarDev(dbcuenta, r, dbcuenta.Item(0, r).Value)
            Else
                Select Case pro.Des_Comprometer(dbcuenta.Item(1, r).Value, dbcuenta.Item(0, r).Value, 0)
                    Case 1
                        Select Case pro.Set_AutoconsumoProducts(dbcuenta.Item(1, r).Value, dbcuenta.Item(0, r).Value, (CDbl(dbcuenta.Item(0, r).Value) * CDbl(dbcuenta.Item(9, r).Value)), "EX", 0)
                            Case 1
                                Modifica_inventarioTodos(main.lblfecaja.Text, 2, dbcuenta.Item(1, r).Value, dbcuenta.Item(2, r).Value, (dbcuenta.Item(0, r).Value), (dbcuenta.Item(3, r).Value), (dbcuenta.Item(9, r).Value), main.lblfecaja.Text, main.lblhora.Text, "Ajuste ", UserOnline, YoSoy, False)
                                ii += 1 : Totaly += CDbl(dbcuenta.Item(0, r).Value) : Totals += CDbl(dbcuenta.Item(4, r).Value)
                        End Select
                        dev_ContorneaRAjustado(dbcuenta, r, dbcuenta.Item(0, r).Value)
                        InforMarDev(dbcuenta, r, dbcuenta.Item(0, r).Value)
                    Case Else : MsgBox("¡Imposible realizar esta operación!", MsgBoxStyle.Exclamation, "Error de Datos") : Exit Sub
                End Select
            End If
        Next
        If ii > 0 Then
            Dim northwindDataSet1 As Integer = AumentarNumbers("m"c)
            If GuardaAutoConsumo(northwindDataSet1) = True Then
                If (Module1.CrearVarios("insert into traslado(trasref, tras_fecha, trtipo, trmotivo, trextras, trresponsable, trfirma, trorigen, trdestino, trdpto, trcant, trcosto, trtotal, trcuantos, trestado, trequipo, trvacio) " & _
                                            "values(" & northwindDataSet1 & ", '" & main.lblfecaja.Text & "', 'AUTC', 'Ajuste Consumo Propio en Ventas', 'En Ventas " & lbltipo.Text & "- " & lbltable.Text & "', '" & NombreEmpresa.ToString & "', '" & UserOnline & "', 'Todas exis.', 'Autoconsumo', 'Admin', " & Replace(Totaly, ",", ".") & ", " & Replace(Totals, ",", ".") & ", " & 0 & ", " & 0 & ", 'Libre', '" & YoSoy & "', " & "'DordaBex Soft');")) Then
                    MsgBox("¡Se ha creado un autoconsumo con el # (" & northwindDataSet1 & ")!", MsgBoxStyle.Information, "Autoconsumo")
                End If
            End If
        End If
        dbcuenta.Rows.Clear()
        GuardarDatosMesas(lbltable.Text, (Val(lblcuenta.Text) - 1))
        AutosumaFac()
        DisplayLCD("Total a Pagar ", Mone.ToString & " " & lbltotalVenta.Text)
        If Not visorisopen = 0 Then
            Publicidad.DisplayII(1, lbltipo.Text & " " & lbltable.Text, "Cuenta: " & lblcuenta.Text, lbltotalVenta.Text, "DEVUELTOS TODOS LOS PRODUCTOS", lbltotalarticulos.Text)
        End If
        TlLooks(False)
    End Sub
    Public Function GuardaAutoConsumo(ByVal nfile As String) As Boolean
        Dim strFicheroRestaurante As String = RGlobaL + Empfolder + "Cuentas\Ar" + nfile + ".dat"
        Try
            FileOpen(1, strFicheroRestaurante, OpenMode.Output)
            Dim r As Integer
            For r = 0 To CInt(dbcuenta.Rows.Count - 1)
                If dbcuenta.Item(0, r).Value > 0 And Val(dbcuenta.Item(8, r).Value) <> 4 Then
                    PrintLine(1, dbcuenta.Item(1, r).Value & vbTab & _
                                  dbcuenta.Item(2, r).Value & vbTab & _
                                  CDbl(dbcuenta.Item(9, r).Value) & vbTab & _
                                  (CDbl(dbcuenta.Item(9, r).Value) * CDbl(dbcuenta.Item(0, r).Value)) & vbTab & _
                                  "Existencia Local" & vbTab & _
                                  dbcuenta.Item(0, r).Value & vbTab & _
                                  dbcuenta.Item(6, r).Value & vbTab & _
                                  main.lblfecaja.Text & vbTab & _
                                  dbcuenta.Item(6, r).Value & vbTab & _
                                  "" & vbTab & "" & vbTab & _
                                  "" & vbTab & "" & vbTab & _
                                  "" & vbTab & "" & vbTab & _
                                  dbcuenta.Item(8, r).Value & vbTab & _
                                  0 & vbTab & _
                                  0 & vbTab & _
                                  0 & vbTab & _
                                  0)
                End If
            Next
            Return True
        Catch ex As Exception
            MsgBox("¡No se pudo guardar el archivo del autoconsumo! " & ex.Message, MsgBoxStyle.Exclamation, "Autoconsumo")
            Return False
        Finally
            FileClose(1)
        End Try
    End Function
    Private Sub lbltotalVenta_MouseHover(sender As Object, e As System.EventArgs) Handles lbltotalVenta.MouseHover
        Dim cadena As New Text.StringBuilder()

        cadena.Length = 0
        If Val(lbltotalarticulos.Text) > 0 Then
            cadena.Append("Total Articulos en documento " & Math.Round(CDbl(lbltotalarticulos.Text), decTot) & vbCrLf)
        End If
        cadena.Append("Sub Total " & Mone.ToString & " " & Math.Round(CDbl(lblsub.Text), decTot) & vbCrLf)
        If Val(lblb1.Text) > 0 Then cadena.Append("Base imp. a " & Format(Iva1, "00") & " % " & Mone.ToString & " " & Math.Round(CDbl(lblb1.Text), decTot) & vbCrLf)
        If Val(lblb1.Text) > 0 Then cadena.Append(IVApais.ToString & "  " & Format(Iva1, "00") & " % " & Mone.ToString & " " & Math.Round(CDbl(lbli1.Text), decTot) & vbCrLf)
        If Val(lblb2.Text) > 0 Then cadena.Append("Base imp. a " & Format(Iva2, "00") & " % " & Mone.ToString & " " & Math.Round(CDbl(lblb2.Text), decTot) & vbCrLf)
        If Val(lblb2.Text) > 0 Then cadena.Append(IVApais.ToString & "  " & Format(Iva2, "00") & " % " & Mone.ToString & " " & Math.Round(CDbl(lbli2.Text), decTot) & vbCrLf)
        If Val(lblb3.Text) > 0 Then cadena.Append("Base imp. a " & Format(Iva3, "00") & " % " & Mone.ToString & " " & Math.Round(CDbl(lblb3.Text), decTot) & vbCrLf)
        If Val(lblb3.Text) > 0 Then cadena.Append(IVApais.ToString & "  " & Format(Iva3, "00") & " % " & Mone.ToString & " " & Math.Round(CDbl(lbli3.Text), decTot) & vbCrLf)
        If Val(lblexento.Text) > 0 Then cadena.Append("Exento      " & Mone.ToString & " " & Math.Round(CDbl(lblexento.Text), decTot) & vbCrLf)
        If Val(lblotroimp.Text) > 0 Then cadena.Append(chkotros.Text & Format(CDbl(lbliva4.Text), "00") & " % " & Mone.ToString & " " & Math.Round(CDbl(lblotroimp.Text), decTot) & vbCrLf)
        cadena.Append("Total a Pagar en " & Mone.ToString & " " & lbltotalVenta.Text & vbCrLf)
        If PvpEnOtraMOneda = True Then
            cadena.Append("Total a Pagar en " & Mone1.ToString & " " & My_Formati(PriceInDifMoneyDown((lbltotalVenta.Text), 1), decTot, 1) & vbCrLf)
            cadena.Append("Total a Pagar en " & Mone2.ToString & " " & My_Formati(PriceInDifMoneyDown((lbltotalVenta.Text), 2), decTot, 1) & vbCrLf)
        End If
        tpl1.SetToolTip(lbltotalVenta, cadena.ToString())
        tpl1.ToolTipTitle = "Detalle de Totales y Monedas"
        tpl1.ToolTipIcon = ToolTipIcon.Info

    End Sub

    Private Sub lbltotalVenta_Click(sender As System.Object, e As System.EventArgs) Handles lbltotalVenta.Click


    End Sub

End Class
