' Prints an order ticket and requests audit reports on the printer reached through
' Impr_thfka.SendCmd, using text commands built here. BIO_Pedidos reads each row of the order grid
' and lays each printed line out to exactly isizes columns. It then prints subtotal, discount,
' surcharge, exempt and per-rate tax lines, and ends with the "810" command. Both functions read
' class state not set here (Iva1 to Iva3, Mone, fis1, IDpais, YoSoy). BIO_Auditoria sends one "R"
' command built from a report letter and two numeric bounds.
Partial Public Class Bixolon

    Friend Function BIO_Pedidos(ByVal npedido As String, ByVal Obji As Object, ByVal n2 As String, ByVal n3 As String, ByVal n4 As String, ByVal n5 As String, ByVal n6 As String, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal SubTotal As Double, ByVal TotalDoc As Double, ByVal b1 As Double, ByVal b2 As Double, ByVal b3 As Double, ByVal be As Double, ByVal i1 As Double, ByVal i2 As Double, ByVal i3 As Double, ByVal isizes As Short) As Boolean
        Dim b As Boolean = False
        ' Or is not short-circuit, so both status calls always run. If either returns True, any
        ' pending transaction is cancelled before printing starts.
        Dim ImpOK As Boolean = BIO_GetReadStatus() Or BIO_StatusEstado()
        Dim dpord As Double, prmie As Double, prbas As Double
        If ImpOK Then BIO_CancelTR()
        Dim ite As Integer
        Dim detalleloso, prepago, m2, Dato2, kot As String
        Dim m4 As String
        Dim Opedido As System.Windows.Forms.DataGridView = DirectCast(Obji, DataGridView)

        Try
            ' Only this first send is checked before continuing. The later sends overwrite b, so
            ' the final "810" send alone decides the return value.
            b = Impr_thfka.SendCmd("80$PEDIDO #: " & npedido)

            If b = False Then
                BIO_Pedidos = False
                Exit Function
            End If
            b = Impr_thfka.SendCmd("800" & StrDup(isizes, "-"))
            b = Impr_thfka.SendCmd("800" & Left(IDpais.ToString & ": " & n2, isizes))
            b = Impr_thfka.SendCmd("800" & Left("CLIENTE: " & n3, isizes))
            b = Impr_thfka.SendCmd("800EQUIPO: " & YoSoy)
            b = Impr_thfka.SendCmd("800" & StrDup(isizes, "-"))
            ' "Descrip..." is exactly 10 characters, and "Precio" is right-aligned in the
            ' remaining isizes - 10 columns. With isizes = 40, that gives 10 + 30 = 40 columns.
            Dim Dp3 As String = Left("Descrip...", 10) & Right(Space(isizes - 10) & "Precio", isizes - 10)
            b = Impr_thfka.SendCmd("800" & Dp3)
            For ite = 0 To Opedido.Rows.Count - 1


                ' Column 5 holds the tax category. Any unrecognised value prints as exempt "(E)",
                ' the same as "EXENTO".
                If Opedido.Item(5, ite).Value = "EXENTO" Then
                    m4 = "(E)"
                ElseIf Opedido.Item(5, ite).Value = "IVA1" Then
                    m4 = Iva1 & "%"
                ElseIf Opedido.Item(5, ite).Value = "IVA2" Then
                    m4 = Iva2 & "%"
                ElseIf Opedido.Item(5, ite).Value = "IVA3" Then
                    m4 = Iva3 & "%"
                Else
                    m4 = "(E)"
                End If


                ' Column 16 is the item's discount percent, treated as 0 when it is not numeric.
                If IsNumeric(Opedido.Item(16, ite).Value) Then dpord = CDbl(Opedido.Item(16, ite).Value) Else dpord = 0
                ' For example, a unit price of 100 in column 3 with dpord 10 gives prmie 90. A
                ' quantity of 2 in column 0 then gives prbas 180.
                prmie = CDbl(Opedido.Item(3, ite).Value) - (CDbl(Opedido.Item(3, ite).Value) * dpord / 100)
                prbas = CDbl(prmie * CDbl(Opedido.Item(0, ite).Value))
                detalleloso = CStr(Opedido.Item(2, ite).Value)
                ' When fis1 is set, the description is prefixed with the value in column 1 and a
                ' hyphen.
                If fis1 Then detalleloso = CStr(Opedido.Item(1, ite).Value.ToString & "-" & Opedido.Item(2, ite).Value)
                m2 = "(G)"
                If m4 = "(E)" Then m2 = "(E)"


                ' Rows with a zero or negative quantity print only their description, truncated to
                ' the line width.
                If CDbl(Opedido.Item(0, ite).Value) <= 0 Then
                    b = Impr_thfka.SendCmd("800" & Left(detalleloso, isizes))
                Else
                    If isizes > 77 Then
                        ' Wide layout with fixed parts 9+1+1+3+1+14+1+14 = 44 columns. The
                        ' description gets isizes - 44 columns, so the line totals isizes.
                        b = Impr_thfka.SendCmd("800" & Right(Space(9) & Math.Round(CDbl(Opedido.Item(0, ite).Value), 3), 9) & " " & Left(detalleloso.ToUpper & Space(isizes - 44), isizes - 44) & " " & m2 & " " & Right(Space(14) & Format(prmie, "#,##0.00"), 14) & " " & Right(Space(14) & Format(prbas, "#,##0.00"), 14))
                    Else
                        ' Narrow layout: the description takes isizes - 22 columns and is followed
                        ' by " ", a 3-character tag, " " and a 17-column amount, totalling isizes.
                        If CDbl(Opedido.Item(0, ite).Value) = 1 Then
                            b = Impr_thfka.SendCmd("800" & Left(detalleloso & Space(isizes), isizes - 22) & " " & m2 & " " & Right(Space(17) & Mone.ToString & Format(prmie, "#,##0.00"), 17))
                        Else
                            ' For quantities other than 1, a "quantity x unit price" line comes
                            ' first. The line with the description then shows the line total.
                            b = Impr_thfka.SendCmd("800" & Math.Round(CDbl(Opedido.Item(0, ite).Value), 3) & " x " & Mone.ToString & Format(prmie, "#,##0.00"))
                            b = Impr_thfka.SendCmd("800" & Left(detalleloso & Space(isizes), isizes - 22) & " " & m2 & " " & Right(Space(17) & Mone.ToString & Format(prbas, "#,##0.00"), 17))
                        End If
                    End If
                End If
                If dpord > 0 Then
                    b = Impr_thfka.SendCmd("800Descuento en Producto " & dpord & "% ")
                End If

            Next ite

            b = Impr_thfka.SendCmd("800" & StrDup(isizes, "-"))
            ' Summary lines use isizes - 18 columns for the label, one space and a 17-column
            ' amount.
            b = Impr_thfka.SendCmd("800" & Left("SUBTTL " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(SubTotal, "#,##0.00"), 17))
            b = Impr_thfka.SendCmd("800" & StrDup(isizes, "-"))
            If prdes > 0 Then
                ' The percent is printed as "00.00", so 5 becomes "05.00".
                prepago = CStr(Format(CDbl(prdes), "00.00"))
                b = Impr_thfka.SendCmd("800" & Left("DESCUENTO " & prepago & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(CDbl(Tot_Desc), "#,##0.00"), 17))

            End If
            If prRec > 0 Then
                prepago = CStr(Format(CDbl(prRec), "00.00"))
                b = Impr_thfka.SendCmd("800" & Left("RECARGO " & prepago & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(CDbl(Tot_Recargo), "#,##0.00"), 17))
            End If
            If be > 0 Then
                b = Impr_thfka.SendCmd("800" & Left("TOTAL EXENTO " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(be, "#,##0.00"), 17))
            End If
            ' Each tax rate prints its base and tax lines only when the base is positive.
            If b1 > 0 Then
                b = Impr_thfka.SendCmd("800" & Left("BI G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format((b1), "#,##0.00"), 17))
                b = Impr_thfka.SendCmd("800" & Left("IVA G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(i1, "#,##0.00"), 17))
            End If
            If b2 > 0 Then
                b = Impr_thfka.SendCmd("800" & Left("BI G (" & Format(Iva2, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format((b2), "#,##0.00"), 17))
                b = Impr_thfka.SendCmd("800" & Left("IVA G (" & Format(Iva2, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(i2, "#,##0.00"), 17))
            End If
            If b3 > 0 Then
                b = Impr_thfka.SendCmd("800" & Left("BI G (" & Format(Iva3, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format((b3), "#,##0.00"), 17))
                b = Impr_thfka.SendCmd("800" & Left("IVA G (" & Format(Iva3, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(i3, "#,##0.00"), 17))
            End If
            b = Impr_thfka.SendCmd("800" & StrDup(isizes, "-"))
            Dato2 = "800"
            ' The TOTAL line uses isizes - 19 label columns and two spaces, so its amount aligns
            ' with the other 17-column amounts.
            b = Impr_thfka.SendCmd(Dato2 & Left("TOTAL " & Space(isizes), isizes - 19) & "  " & Right(Space(17) & Mone.ToString & Format(TotalDoc, "#,##0.00"), 17))
            b = Impr_thfka.SendCmd("800" & StrDup(isizes, "-"))
            b = Impr_thfka.SendCmd("810   ")
            ' On failure, the status is read into kot and the function returns False.
            If Not (b) Then
                kot = BIO_GetReadStatus()
                BIO_Pedidos = False
                Exit Function
            Else
                BIO_Pedidos = True
            End If

        Catch ex As Exception
            ' Any exception shows a message, cancels the printer transaction and returns False.
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical, "Error al imprimir")
            BIO_CancelTR()
            BIO_Pedidos = False
        End Try
    End Function

    ''' <summary>
    ''' eltipo 1 selects "C", 2 selects "D" and any other value selects "F". For example, eltipo 2
    ''' with "5" and "12" sends "RD00000050000012", and the result is whatever SendCmd returns. When
    ''' desde is numerically greater than hasta, nothing is sent and the function returns False.
    ''' </summary>
    Friend Function BIO_Auditoria(ByVal desde As String, ByVal hasta As String, ByVal eltipo As Short) As Boolean
        Dim cad As Char
        If eltipo = 1 Then
            cad = "C"c
        ElseIf eltipo = 2 Then
            cad = "D"c
        Else
            cad = "F"c
        End If
        ' The range check compares the numeric values of the two texts. Each bound is sent as 7
        ' zero-padded digits, so "123" becomes "0000123".
        If Val(desde) <= Val(hasta) Then BIO_Auditoria = Impr_thfka.SendCmd("R" & cad & Format(Val(desde), "0000000") & Format(Val(hasta), "0000000")) Else BIO_Auditoria = False
    End Function

End Class
