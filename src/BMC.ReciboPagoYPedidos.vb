' Prints two non-fiscal documents on the fiscal printer through SendCmd: a payment receipt built
' from one tab-separated string, and an order listing built from a DataGridView plus totals passed
' in as parameters. Each document opens with an "80$" command, sends its body lines with the "800"
' prefix (a few with "80*"), and ends with "810". If the opening command fails nothing else is
' sent. If the closing command fails, BMC_ReadStatus is called. Any exception shows a message box
' and calls BMC_CancelTR. Both methods read the shared members IDpais, Mone and isizes-based
' widths, and the order listing also reads Iva1–Iva3, fis1 and YoSoy.
Imports System.IO.Ports
Imports Tfhka = TfhkaNet.IF

Partial Public Class BMC

#Region "Recibo-Pago"
    ''' <summary>
    ''' Imprime un Recibo de Pago
    ''' </summary>
    Friend Function BMC_ReciboPago(ByVal detmon As String, ByVal isizes As Short) As Boolean
        ' Only the results of the opening and closing commands decide the return value; the
        ' results of body lines are ignored.
        Dim res As Boolean = False
        Try
            Dim vc(12) As String, glo As Long, st As Long
            Dim otdbe, odet As Double
            ' In Visual Basic an empty string also equals Nothing, so empty or missing data leaves
            ' with the default False and prints nothing.
            If detmon = Nothing Then
                Exit Function
            Else
                ' Split replaces the 13-slot array, so vc has as many elements as there are
                ' fields. Indexes 0 to 9 are read below, so fewer than ten fields raises an
                ' exception that the Catch turns into a cancelled document.
                vc = Split(detmon, Chr(9))

            End If

            ' A failed opening returns at once, before any body line is sent.
            res = SendCmd(st, glo, "80$" + "RECIBO")
            If Not res Then
                Return False
            End If
            Dim BLANK As String = "800" + StrDup(isizes, "-")
            SendCmd(st, glo, BLANK)
            SendCmd(st, glo, "800" + "   Hemos recibido de:")
            SendCmd(st, glo, "80*" + Left(vc(2).ToString.ToUpper, isizes))
            SendCmd(st, glo, "800" + Left(IDpais.ToString + ": " + vc(3).ToString.ToUpper + "  ID " + vc(1), isizes))
            SendCmd(st, glo, "800" + Left("Por concepto de: " + vc(0).ToString.ToUpper, isizes))
            SendCmd(st, glo, "800" + Left("Documento #: " + vc(4).ToUpper + " Por " + Mone.ToString + vc(8), isizes))
            SendCmd(st, glo, "800" + Left("Deuda Inicial " & Mone.ToString & vc(5).ToString.ToUpper + ", Del: " + vc(6), isizes))
            ' The current debt line appears only when field 7 is numeric. A non-numeric field 8
            ' counts as zero. Example: "100" and "30" print 70, rounded to decTot decimals.
            If IsNumeric(vc(7)) = True Then
                otdbe = CDbl(vc(7))
                If IsNumeric(vc(8)) = True Then
                    odet = CDbl(vc(8))
                Else
                    odet = 0
                End If
                SendCmd(st, glo, "80*" + Left("Deuda Actual " + Mone.ToString + CStr(Math.Round(otdbe - odet, decTot)), isizes))
            End If
            SendCmd(st, glo, "800" + "                       ")
            SendCmd(st, glo, "800" + Left("Forma de Pago: " + vc(9).ToString.ToUpper, isizes))
            SendCmd(st, glo, "800" + "     ")
            SendCmd(st, glo, "800" + "Firma")
            SendCmd(st, glo, "800" + "Sello")
            ' Ends the document; on failure the printer status is read before returning False.
            res = SendCmd(st, glo, "810   ")
            If Not res Then
                BMC_ReadStatus()
                Return False
            End If
            Return True
        Catch ex As Exception
            MsgBox("Ocurrió un Error en documento", MsgBoxStyle.Critical, "Error al imprimir")
            BMC_CancelTR()
            Return False
        End Try
    End Function

#End Region

#Region "Pedidos-Proformas"
    ''' <summary>
    ''' Impresión de Pedidos
    ''' </summary>
    Friend Function BMC_Pedidos(ByVal npedido As String, ByVal Obji As Object, ByVal n2 As String, ByVal n3 As String, ByVal n4 As String, ByVal n5 As String, ByVal n6 As String, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal SubTotal As Double, ByVal TotalDoc As Double, ByVal b1 As Double, ByVal b2 As Double, ByVal b3 As Double, ByVal be As Double, ByVal i1 As Double, ByVal i2 As Double, ByVal i3 As Double, ByVal isizes As Short) As Boolean
        Dim res As Boolean = False
        ' The conversion to DataGridView happens before the Try, so a wrong object type reaches
        ' the caller without BMC_CancelTR.
        Dim gb As DataGridView = Obji
        Try
            Dim codigo, desc, monpos, iv As String
            Dim op, preu, tot As Double
            Dim glo, st As Long
            res = SendCmd(st, glo, "80$" + "PEDIDO #: " + npedido)
            If Not res Then
                Return False
            End If
            SendCmd(st, glo, "800" + StrDup(isizes, "-"))
            SendCmd(st, glo, "800" + Left(IDpais.ToString + ": " + n2, isizes))
            SendCmd(st, glo, "800" + Left("CLIENTE: " + n3, isizes))
            SendCmd(st, glo, "800" + "EQUIPO: " + YoSoy)
            SendCmd(st, glo, "800" + StrDup(isizes, "-"))
            ' Puts "Descrip..." in the first 10 columns and right-aligns "Precio" in the remaining
            ' isizes-10 columns.
            SendCmd(st, glo, "800" + Left("Descrip...", 10) + Right(Space(isizes - 10) + "Precio", isizes - 10))
            ' Grid columns read per row: 0 quantity, 1 code, 2 description, 3 unit price, 5 tax
            ' kind, 16 discount percent.
            For mlp As Integer = 0 To gb.Rows.Count - 1
                ' Any tax kind other than IVA1, IVA2 or IVA3 is printed as exempt.
                If gb.Item(5, mlp).Value = "EXENTO" Then
                    iv = "(E)"
                ElseIf gb.Item(5, mlp).Value = "IVA1" Then
                    iv = CStr(Iva1) & "%"
                ElseIf gb.Item(5, mlp).Value = "IVA2" Then
                    iv = CStr(Iva2) & "%"
                ElseIf gb.Item(5, mlp).Value = "IVA3" Then
                    iv = CStr(Iva3) & "%"
                Else
                    iv = "(E)"
                End If

                If IsNumeric(gb.Item(16, mlp).Value) Then
                    op = CDbl(gb.Item(16, mlp).Value)
                Else
                    op = 0
                End If

                ' Applies the row discount to the unit price. Example: price 200 with 10 gives
                ' 180, and quantity 3 gives a line total of 540.
                preu = CDbl(gb.Item(3, mlp).Value) - (CDbl(gb.Item(3, mlp).Value) * op / 100)
                tot = preu * CDbl(gb.Item(0, mlp).Value)

                desc = gb.Item(2, mlp).Value
                ' When fis1 is set, the code in column 1 is put before the description.
                If fis1 = True Then
                    desc = gb.Item(1, mlp).Value.ToString + "-" & gb.Item(2, mlp).Value
                End If
                codigo = "(G)"
                If iv = "(E)" Then
                    codigo = "(E)"
                End If
                ' Rows with zero or negative quantity print only their description, with no price.
                If CDbl(gb.Item(0, mlp).Value) <= 0 Then
                    SendCmd(st, glo, "800" + Left(desc, isizes))
                Else
                    ' The wide layout fills exactly isizes columns: a 9-column quantity, a
                    ' description of isizes-44 columns, the code, and a 14-column price and total,
                    ' all without the currency sign.
                    If isizes > 77 Then
                        SendCmd(st, glo, "800" + Right(Space(9) + CStr(Math.Round(CDbl(gb.Item(0, mlp).Value), 3)), 9) + " " + Left(desc.ToUpper + Space(isizes - 44), isizes - 44) + " " + codigo + " " + Right(Space(14) + Format(preu, "#,##0.00"), 14) + " " + Right(Space(14) + Format(tot, "#,##0.00"), 14))
                    ElseIf CDbl(gb.Item(0, mlp).Value) = 1 Then
                        ' A quantity of exactly 1 uses one line: a description of isizes-22
                        ' columns, the code, and the price right-aligned in 17 columns with the
                        ' currency sign.
                        SendCmd(st, glo, "800" + Left(desc + Space(isizes), isizes - 22) + " " + codigo + " " + Right(Space(17) + Mone.ToString + Format(preu, "#,##0.00"), 17))
                    Else
                        ' Other quantities print a "quantity x price" line, then the description
                        ' line carrying the line total instead of the price.
                        SendCmd(st, glo, "800" + CStr(Math.Round(CDbl(gb.Item(0, mlp).Value), 3)) + " x " + Mone.ToString + Format(preu, "#,##0.00"))
                        SendCmd(st, glo, "800" + Left(desc + Space(isizes), isizes - 22) + " " + codigo + " " + Right(Space(17) + Mone.ToString + Format(tot, "#,##0.00"), 17))
                    End If
                End If
                'Imprimiendo Descuento en Producto
                If op > 0 Then
                    ' Printed after the item it belongs to, only when that row has a discount.
                    SendCmd(st, glo, "800" + "Descuento en Producto " + CStr(op) + "% ")
                End If
            Next
            SendCmd(st, glo, "800" + StrDup(isizes, "-"))
            ' Total lines use a label of isizes-18 columns plus a space and a 17-column amount,
            ' which gives a full isizes width.
            SendCmd(st, glo, "800" + Left("SUBTTL " + Space(isizes), isizes - 18) + " " + Right(Space(17) + Mone.ToString + Format(SubTotal, "#,##0.00"), 17))
            SendCmd(st, glo, "800" + StrDup(isizes, "-"))
            ' Discount, surcharge, exempt total and each tax rate block are printed only when
            ' their value is above zero.
            If prdes > 0 Then
                Dim proce As String = Format(CDbl(prdes), "00.00")
                SendCmd(st, glo, "800" + Left("DESCUENTO " + proce + Space(isizes), isizes - 18) + " " + Right(Space(17) + Mone.ToString + Format(Tot_Desc, "#,##0.00"), 17))
            End If
            If prRec > 0 Then
                Dim proce As String = Format(CDbl(prRec), "00.00")
                SendCmd(st, glo, "800" + Left("RECARGO " + proce + Space(isizes), isizes - 18) + " " + Right(Space(17) + Mone.ToString + Format(Tot_Recargo, "#,##0.00"), 17))
            End If
            If be > 0 Then
                SendCmd(st, glo, "800" + Left("TOTAL EXENTO " + Space(isizes), isizes - 18) + " " + Right(Space(17) + Mone.ToString + Format(be, "#,##0.00"), 17))
            End If
            If b1 > 0 Then
                ' Each active rate prints its taxable base and then its tax amount.
                SendCmd(st, glo, "800" + Left("BI G (" + Format(Iva1, "00.00") + "%)" + Space(isizes), isizes - 18) + " " + Right(Space(17) + Mone.ToString + Format(b1, "#,##0.00"), 17))
                SendCmd(st, glo, "800" + Left("IVA G (" + Format(Iva1, "00.00") + "%)" + Space(isizes), isizes - 18) + " " + Right(Space(17) + Mone.ToString + Format(i1, "#,##0.00"), 17))
            End If
            If b2 > 0 Then
                SendCmd(st, glo, "800" + Left("BI G (" + Format(Iva2, "00.00") + "%)" + Space(isizes), isizes - 18) + " " + Right(Space(17) + Mone.ToString + Format(b2, "#,##0.00"), 17))
                SendCmd(st, glo, "800" + Left("IVA G (" + Format(Iva2, "00.00") + "%)" + Space(isizes), isizes - 18) + " " + Right(Space(17) + Mone.ToString + Format(i2, "#,##0.00"), 17))
            End If
            If b3 > 0 Then
                SendCmd(st, glo, "800" + Left("BI G (" + Format(Iva3, "00.00") + "%)" + Space(isizes), isizes - 18) + " " + Right(Space(17) + Mone.ToString + Format(b3, "#,##0.00"), 17))
                SendCmd(st, glo, "800" + Left("IVA G (" + Format(Iva3, "00.00") + "%)" + Space(isizes), isizes - 18) + " " + Right(Space(17) + Mone.ToString + Format(i3, "#,##0.00"), 17))
            End If
            SendCmd(st, glo, "800" + StrDup(isizes, "-"))
            monpos = "800"
            ' The label is one column shorter and is followed by two spaces, which keeps the same
            ' total width.
            SendCmd(st, glo, monpos + Left("TOTAL " + Space(isizes), isizes - 19) + "  " + Right(Space(17) + Mone.ToString + Format(TotalDoc, "#,##0.00"), 17))
            SendCmd(st, glo, "800" + StrDup(isizes, "-"))
            ' Ends the document; on failure the printer status is read before returning False.
            res = SendCmd(st, glo, "810   ")
            If Not res Then
                BMC_ReadStatus()
                Return False
            End If
            Return True
        Catch ex As Exception
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical, "Error al imprimir")
            BMC_CancelTR()
            Return False
        End Try
    End Function

#End Region

End Class
