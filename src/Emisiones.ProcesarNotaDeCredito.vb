Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Imaging

Partial Public Class Emisiones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Procesamiento de la Nota de Credito Legal: 
    ''' </summary>
    ''' <param name="objA">Grilla Origen</param>
    ''' <param name="condicion1">condicion del pago (Contado o Credito)</param>
    ''' <param name="Vencimiento1">fecha de vencimiento del pago si es credito</param>
    ''' <param name="Vendeid1">Id del vendedor</param>
    ''' <param name="detalle1">Detalle del Documento</param>
    ''' <param name="detalle2">Detalle 2 del documento</param>
    ''' <remarks>Paso 1: Entrada de Inventario
    ''' Paso 2: Grabar Factura
    ''' Paso 3: Updates de los valores de caja
    ''' Paso 4: impresion del documento
    ''' </remarks>
    Friend Sub EmisionesListo(ByVal objA As DataGridView, ByVal condicion1 As String, ByVal Vencimiento1 As String, ByVal Vendeid1 As String, ByVal detalle1 As String, ByVal detalle2 As Short)
        ' Paso 1: Entrada de Inventario
        CostoContornos = 0
        Dim Cuentalr As Integer = 0
        Dim idfac As Integer
        Dim costot As Double
        Dim razons As Integer
        Dim prd As New stock
        Dim prec As Double
        prec = CDbl(lblprd.Text)
        Dim Cuentalr1 As Integer = 0
        For i = Cuentalr To objA.Rows.Count - 1
            Dim UPCOSt As Double = objA.Item(4, i).Value - ((objA.Item(4, i).Value * prec) / 100)
            Dim descuento As Double = 0
            If IsNumeric(objA.Item(9, i).Value) = True Then descuento = Math.Round(CDbl(objA.Item(9, i).Value), decRen)

            Dim cuenlr As Integer = 0
            If Val(objA.Item(8, i).Value) = 1 Then 'Contorno
                cuenlr = prd.Des_Combo_Vender(objA.Item(1, i).Value, objA.Item(0, i).Value, Math.Round(UPCOSt, decRen), descuento, "Devolución (Nota de Crédito)", NCreditoGeneral)
                If cuenlr = 1 Then
                    Call DesVende_ContorneaR(objA, i, "Devolución (Nota de Crédito)", NCreditoGeneral)
                Else
                    Cuentalr1 += 1
                End If
            Else
                cuenlr = prd.Des_Vender(objA.Item(1, i).Value, objA.Item(0, i).Value, Math.Round(UPCOSt, decRen), descuento, 0, "Devolución (Nota de Crédito)", NCreditoGeneral)
                If cuenlr = 1 Then
                    Call DesVende_ContorneaR(objA, i, "Devolución (Nota de Crédito)", NCreditoGeneral)
                Else
                    Cuentalr1 += 1
                End If
            End If
            If Cuentalr1 > 0 Then Errores_locales(0, "No se proceso la salida de inventario", "En " & objA.Item(1, i).Value & "-" & objA.Item(0, i).Value & "-" & Math.Round(UPCOSt, decRen) & "-" & descuento)
        Next

        ''aumentamos el # de Emision 
        idfac = AumentarNumbers("i"c)

        If Not GuardModfactV(objA, idfac, "NCD", Strings.Right(main.lblfecaja.Text, 4) & "\") Then MsgBox("¡Ha ocurrido un error grave al guardar la Nota de Crédito!", MsgBoxStyle.Critical, "Error de archivo")

        ' Paso 4: Verificacion de Creditos
        If lcondicion.Text = "CREDITO" Then
            'Paso 4.5.1 : Ajuste de Credito
            If Val(lblidcliente.Text) > 0 Then
                Call ChkDeudaClienteI(lblidcliente.Text, ltipo.Text, ldoc.Text, lfecha.Text)
                Dim saldoFav As Double = 0
                'le restamos a la deuda.. y si es negativa se hace positiva y va p/ el saldo a favor del cliente

                If CDbl(lbltotal.Text) > 0 Then
                    totalfact = Math.Round(totalfact - CDbl(lbltotal.Text), decTot)

                    If totalpag > totalfact Then
                        saldoFav = Math.Round(totalpag - totalfact, decTot)
                        Call CrearVarios("delete from lugarprod where ljid =" & Val(lblidcliente.Text) & " and ljdoc ='" & ldoc.Text & "' and ljclave ='" & ltipo.Text & "';")

                    Else 'totalfact >= totalpag
                        If totalfact = 0 Then
                            Call CrearVarios("delete from lugarprod where ljid =" & Val(lblidcliente.Text) & " and ljdoc ='" & ldoc.Text & "' and ljclave ='" & ltipo.Text & "';")
                        Else
                            Call CrearVarios("Update lugarprod Set ljtotal = " & Strings.Replace(totalfact, ",", ".") & _
                                             ", ljrec = " & Strings.Replace(totalpag, ",", ".") & _
                                             ", ljdebe = ljtotal - " & Strings.Replace(totalpag, ",", ".") & _
                                                    "  where ljid =" & Val(lblidcliente.Text) & " and ljdoc ='" & ldoc.Text & "' and ljclave ='" & ltipo.Text & "';")
                        End If
                    End If

                Else
                    Call CrearVarios("delete from lugarprod where ljid =" & Val(lblidcliente.Text) & " and ljdoc ='" & ldoc.Text & "' and ljclave ='" & ltipo.Text & "' ;")

                    If totalpag > 0 Then saldoFav = totalpag
                End If

                'Paso 4.5.2 El Saldo a Favor si lo hubiera
                If saldoFav > 0 Then
                    If Not Saldo_Clientes(lblrif.Text, saldoFav, "+"c, 0) Then MsgBox("¡No se pudo registrar el Saldo a Favor!", MsgBoxStyle.Exclamation, "Imposible registrar")
                End If

                'Paso 4.5.3 Actualizamos el estado del Cliente
                If CrearVarios("Update clientes Set cdeuda = cdeuda - " & Strings.Replace((CDbl(lbltotal.Text) - saldoFav), ",", ".") & ", ccompras = ccompras - " & Strings.Replace(CDbl(lbltotal.Text), ",", ".") & " where cid ='" & Val(lblidcliente.Text) & "' ;") Then MsgBox("Reporte de Credito almacenado Satisfactoriamente", MsgBoxStyle.Information, "Creditos")
            End If
        Else
            'Actualizamos el estado del Cliente y su saldo
            If lblpgoNC.Text = "Saldo a Favor" Then
                If Not Saldo_Clientes(lblrif.Text, CDbl(lbltotal.Text), "+"c, 0) Then MsgBox("¡No se pudo registrar el Saldo a Favor!", MsgBoxStyle.Exclamation, "Imposible registrar")
            End If

            If Val(lblidcliente.Text) > 0 Then Call CrearVarios("Update clientes Set ccompras = ccompras - " & Strings.Replace(CDbl(lbltotal.Text), ",", ".") & " where cid='" & Val(lblidcliente.Text) & "';")


            MsgBox("Reporte almacenado Satisfactoriamente", MsgBoxStyle.Information, "Notas de credito")
        End If

        ' Paso 5: Comisiones de Vendedores
        If Not lbltable.Text = "" And LovenDen Then
            Call ComisionVende(lblvendedor.Text, -lblserv1.Text, -(lblsub.Text - lbldesc1.Text))
        End If

        'paso 5.5: Pagamos si existe el pago en efectivo
        costot = CDbl(lblcosto.Text) + CostoContornos
        If Inst_int_Vent(idfac, NCreditoGeneral, NControlft, ldoc.Text, main.lblfecaja.Text, "NCD", Strings.Left(main.lblhora.Text, 10), Val(lblidcliente.Text), lblcliente.Text.ToUpper, lblrif.Text.ToUpper, lbldiri.Text, lbltele.Text, lbltipo.Text & "-" & lbltable.Text, -costot, -CDbl(lbltotal.Text), CDbl(lblprd.Text), CDbl(lblporser.Text), -CDbl(lblb1.Text), -CDbl(lblb2.Text), -CDbl(lblb3.Text), 0, -CDbl(lblexento.Text), -CDbl(lbli1.Text), -CDbl(lbli2.Text), -CDbl(lbli3.Text), 0, Iva1, Iva2, Iva3, Iva4, -CDbl(lblotroimp.Text), -CDbl(lbldesc1.Text), -CDbl(lblserv1.Text), -CDbl(lblcashNC.Text), -CDbl(lbltdebitNC.Text), -CDbl(lbltcreditNC.Text), 0, 0, -CDbl(lblchequeNC.Text), -CDbl(lblotrosNC.Text), -CDbl(lblsaldofavNC.Text), 0, -CDbl(lblretenivaNC.Text), -CDbl(lblretenislrNC.Text), 0, -CDbl(lblespecialNC.Text), 0, condicion1, Vencimiento1, lbltipo.Text, Val(lbltable.Text), Vendeid1, lblidentifica.Text, "", Trim(SerialMaquinaN.ToString), 0, 0, 0, 0, detalle1, Val(detalle2), 0, "ncdsucessfull", 0) Then

            'Actualizamos el registro de Venta Procesada.
            Call CrearVarios("UPDATE VENTAS set fcheckpos=1 where Fpedid='" & lblpedido.Text & "' and fnumero='" & ldoc.Text & "' and ftipo='" & ltipo.Text & "';")

            Dim pagprot, clave As String
            clave = " Devolución (" & NCreditoGeneral & ") Cliente: " & lblrif.Text & "-" & Strings.Left(lblcliente.Text, 7) & "..."

            If CDbl(lblcashNC.Text) > 0 Then Call ADD_CashReport("Efectivo", "-", CDbl(lblcashNC.Text), clave, 0)
            If Strings.Len(lbldet_otrospagosNC.Text) > 5 And CDbl(lblotrosNC.Text) > 0 Then Call ADD_RemoBanks(lbldet_otrospagosNC.Text, "-", clave)
            If Strings.Len(lbldet_chequesNC.Text) > 5 And CDbl(lblchequeNC.Text) > 0 Then
                Call ADD_RemCheq(lbldet_chequesNC.Text, 2, clave, Val(lblpedido.Text), main.lblfecaja.Text)
                Call ADD_CashReport("Cheques", "-", CDbl(lblchequeNC.Text), clave, 0)
            End If
            Dim impitem As Double
            If Strings.Len(lbldet_tdebitNC.Text) > 5 And CDbl(lbltdebitNC.Text) > 0 Then
                impitem = CDbl(My_Formati(CDbl(lbltdebitNC.Text), decTot, 0))
                Call ADD_CashReport(lbldet_tdebitNC.Text, "-", impitem, clave, 2)
            End If

            If Strings.Len(lbldet_tcreditNC.Text) > 5 And CDbl(lbltcreditNC.Text) > 0 Then
                impitem = CDbl(My_Formati(CDbl(lbltcreditNC.Text), decTot, 0))
                Call ADD_CashReport(lbldet_tcreditNC.Text, "-", impitem, clave, 2)
            End If
            If Strings.Len(lbldet_especialNC.Text) > 5 And CDbl(lblespecialNC.Text) > 0 Then Call ADD_CashReport(lbldet_especialNC.Text, "-", CDbl(lblespecialNC.Text), clave, 1)
            Dim MontLR As Double() = {0, CDbl(lblcashNC.Text), CDbl(lbltdebitNC.Text), CDbl(lbltcreditNC.Text), CDbl(lblotrosNC.Text), CDbl(lblespecialNC.Text), CDbl(lblchequeNC.Text), CDbl(lblsaldofavNC.Text), CDbl(lblretenivaNC.Text), CDbl(lblretenislrNC.Text)}
            Dim Dtall() As String = {"", "", lbldet_tdebitNC.Text, lbldet_tcreditNC.Text, lbldet_otrospagosNC.Text, lbldet_especialNC.Text, lbldet_chequesNC.Text, "", "", ""}
            Call PayProtocolDetails_save(0, MontLR, Dtall, idfac, "NCD", Strings.Right(main.lblfecaja.Text, 4) & "\")
        End If
        'Paso Final : Limpiamos datos y ejecutamos la suma para actualizar todos los datos
        objA.Rows.Clear()

        autosumaEmisiones()


    End Sub

    Private Function DesVende_ContorneaR(ByVal objtt As DataGridView, ByVal loc As Integer, ByVal tipo1 As String, ByVal ndoc1 As String) As Boolean
        Dim prodi() As String
        Dim codigo, cod1, cod2 As String
        Dim CrearfaltantesD As Integer

        If objtt.Item(12, loc).Value = "" And objtt.Item(13, loc).Value = "" And objtt.Item(14, loc).Value = "" Then
            Return False
        Else
            codigo = "" : cod1 = "" : cod2 = ""
            If objtt.Item(12, loc).Value <> "" Then
                Dim prod1 As String() = New String(5) {}
                prodi = Strings.Split(objtt.Item(12, loc).Value, "|")
                If Not prodi(0) = "" Then
                    Dim prod11 As New stock
                    Dim cate As Integer = 0
                    cate = prod11.Des_Vender(prodi(0), objtt.Item(0, loc).Value, 0, 0, 0, tipo1, ndoc1)
                    If cate = 1 Then
                        CostoContornos += prod11.Get_PcostoProducto(prodi(0)) * CDbl(objtt.Item(0, loc).Value)
                    Else
                        CrearfaltantesD += 1
                    End If
                End If
            End If
            If objtt.Item(13, loc).Value <> "" Then
                Dim prod2 As String() = New String(5) {}
                prodi = Strings.Split(objtt.Item(13, loc).Value, "|")
                If Not prodi(0) = "" Then
                    Dim prod12 As New stock
                    Dim cate1 As Integer = 0
                    cate1 = prod12.Des_Vender(prodi(0), objtt.Item(0, loc).Value, 0, 0, 0, tipo1, ndoc1)
                    If cate1 = 1 Then
                        CostoContornos += prod12.Get_PcostoProducto(prodi(0)) * CDbl(objtt.Item(0, loc).Value)
                    Else
                        CrearfaltantesD += 1
                    End If
                End If
            End If
            If objtt.Item(14, loc).Value <> "" Then
                Dim prod3 As String() = New String(5) {}
                prodi = Strings.Split(objtt.Item(14, loc).Value, "|")
                If Not prodi(0) = "" Then
                    Dim prod13 As New stock
                    Dim cate2 As Integer = 0
                    cate2 = prod13.Des_Vender(prodi(0), objtt.Item(0, loc).Value, 0, 0, 0, tipo1, ndoc1)
                    If cate2 = 1 Then
                        CostoContornos += prod13.Get_PcostoProducto(prodi(0)) * CDbl(objtt.Item(0, loc).Value)
                    Else
                        CrearfaltantesD += 1
                    End If
                End If
            End If
            If CrearfaltantesD = 0 Then
                Return True
            Else
                Return False
            End If
        End If

    End Function

End Class
