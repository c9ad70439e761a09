' Prints a credit note on a fiscal printer through the JalvaFen.main.EvMax driver object, using
' the customer, referenced invoice and item rows from a grid. VMAX_LegNotaCR300 first checks the
' printer state and opens the document. It then prints header text trimmed to the carriage width
' and sends each grid row as a returned item. After the items come an optional surcharge, a
' discount split by tax rate, the subtotal and footer lines, and finally the close. A failed
' driver call sets the shared PFNerror flag and cancels the open document through VMAX_CancelDF.
' The function returns True only when the close succeeds and PFNerror is still False.
Partial Public Class VMAX

    Friend Function VMAX_LegNotaCR300(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean
        '
        Dim dgwDetalles As System.Windows.Forms.DataGridView
        ' Obji must hold a DataGridView; this cast sits outside the Try, so any other object
        ' throws straight to the caller.
        dgwDetalles = CType(Obji, System.Windows.Forms.DataGridView)
        '
        Dim i As Integer
        Dim tasaIVA As String
        Dim lgTotal As Integer
        Dim PRECIO As Double
        Dim result_printstatus As Boolean 'variable para guardad estado de impreora fiscal
        Dim result_error1 As Boolean
        Dim PorcIva As String
        '
        PFNerror = False
        '
        If Me.VMAX_Errores = True Then
            VMAX_LegNotaCR300 = False
            Exit Function
        End If

        ' A non-zero printer status aborts unless cancelling the pending document succeeds, which
        ' clears the way for a new one.
        If Me.VMAX_StatusEstado <> 0 Then
            If Me.VMAX_CancelDF = False Then
                VMAX_LegNotaCR300 = False
                Exit Function
            End If
        End If
        '
        Dim sumaTotG, sumaTotR, sumaTotA, sumaTotE As Double
        sumaTotG = 0
        sumaTotR = 0
        sumaTotA = 0
        sumaTotE = 0
        '
        If cii = vbNullString Then
            result_printstatus = JalvaFen.main.EvMax.AbrirCF_2("N/A", "N/A", "D", nota1, serialprt1, Replace(nota2, "/", ""))
        Else
            ' The name is cut to 120 characters and the ID to 16 before opening the document.
            result_printstatus = JalvaFen.main.EvMax.AbrirCF_2(Microsoft.VisualBasic.Left(clinti, 120), Microsoft.VisualBasic.Left(cii, 16), "D", nota1, serialprt1, Replace(nota2, "/", ""))
        End If

        If result_printstatus = False Then
            Me.VMAX_CancelDF()
            PFNerror = True
            VMAX_LegNotaCR300 = False
            Exit Function
        End If
        '
        Dim anch_cacarro As Short
        If JalvaFen.main.EvMax.ObtenerCW() Then
            ' Val returns 0 for a blank or non-numeric width, so the fallback below also covers a
            ' bad reading, not only a failed ObtenerCW call.
            anch_cacarro = Val(Trim(JalvaFen.main.EvMax.s_AnchoCarro))
        End If
        '
        If anch_cacarro <= 0 Then
            anch_cacarro = 40
        End If

        JalvaFen.main.EvMax.TextoDNF(Microsoft.VisualBasic.Left("Factura Afectada: " & nota1 & " del " & nota2, anch_cacarro))
        JalvaFen.main.EvMax.TextoDNF(Microsoft.VisualBasic.Left("Serial de Impresora. " & serialprt1, anch_cacarro))

        If diri <> vbNullString Then
            JalvaFen.main.EvMax.TextoDNF(Microsoft.VisualBasic.Left(diri.ToUpper(), anch_cacarro))
            ' An overlong address gets one continuation line; with width 40 and 95 characters,
            ' characters 1-40 print uppercased, 41-80 print as given, and 81-95 are not printed.
            If diri.Length > anch_cacarro Then
                JalvaFen.main.EvMax.TextoDNF(Mid(diri, anch_cacarro + 1, anch_cacarro))
            End If
        End If
        If tili <> vbNullString Then
            JalvaFen.main.EvMax.TextoDNF("Telf." & Microsoft.VisualBasic.Left(tili.ToUpper(), anch_cacarro))
        End If
        '
        JalvaFen.main.EvMax.TextoDNF(Microsoft.VisualBasic.Left(mensajeNuevo, anch_cacarro))
        '
        If vendedor.Length > 2 Then
            JalvaFen.main.EvMax.TextoDNF(Microsoft.VisualBasic.Left("Vendedor: " & vendedor, anch_cacarro))
        End If
        '
        If IsContribuyente = False Then
            ' Only customers not flagged as contributors get a line describing their taxpayer
            ' type.
            JalvaFen.main.EvMax.TextoDNF(ElTipo_Contribuyente(MyContribuyentE, MyCodeCountry))
        End If

        If Cond_pago = True Then
            JalvaFen.main.EvMax.TextoDNF(Microsoft.VisualBasic.Left("CREDITO, Vence: " & FechaVence, anch_cacarro))
        Else
            JalvaFen.main.EvMax.TextoDNF("VENTA DE CONTADO")
        End If
        '
        JalvaFen.main.EvMax.TextoDNF(StrDup(CInt(anch_cacarro), "-"))
        '
        Dim precioUnit As Double
        Dim cantidadIs As String
        Dim linea As String
        Dim porcDsc As String
        Dim ccColleccion() As String
        '
        Try
            '
            For i = 0 To dgwDetalles.Rows.Count - 1
                precioUnit = CDbl(dgwDetalles.Item(3, i).Value)
                PRECIO = precioUnit * CDbl(dgwDetalles.Item(0, i).Value)
                If CDbl(dgwDetalles.Item(0, i).Value) <= 0 Then PRECIO = 0
                ' Tax codes map IVA1 to G, IVA2 to R, IVA3 to A and EXENTO to E; any other code is
                ' treated as G.
                If dgwDetalles.Item(5, i).Value = "IVA1" Then
                    tasaIVA = "G"
                    sumaTotG = sumaTotG + PRECIO
                ElseIf dgwDetalles.Item(5, i).Value = "IVA2" Then
                    tasaIVA = "R"
                    sumaTotR = sumaTotR + PRECIO
                ElseIf dgwDetalles.Item(5, i).Value = "IVA3" Then
                    tasaIVA = "A"
                    sumaTotA = sumaTotA + PRECIO 'ojo que llegue plata
                ElseIf dgwDetalles.Item(5, i).Value = "EXENTO" Then
                    tasaIVA = "E"
                    sumaTotE = sumaTotE + PRECIO
                Else
                    tasaIVA = "G"
                    sumaTotG = sumaTotG + PRECIO
                End If

                If CDbl(dgwDetalles.Item(0, i).Value) <= 0 Then
                    ' Rows with no positive quantity print only as free text, cut to 48
                    ' characters, and are not sent as items.
                    JalvaFen.main.EvMax.TextoDNF(Microsoft.VisualBasic.Left(dgwDetalles.Item(2, i).Value, 48))
                Else
                    result_error1 = False
                    lgTotal = 60
                    ' The quantity goes out with three decimals and the price with two, both with
                    ' commas removed; the description is padded with spaces to exactly 60
                    ' characters.
                    linea = Format(CDbl(dgwDetalles.Item(0, i).Value), "0.000")
                    result_error1 = JalvaFen.main.EvMax.ItemDev_ConRetornoCarroAncho(Microsoft.VisualBasic.Left(CStr(dgwDetalles.Item(2, i).Value & Space(lgTotal)), lgTotal), Replace(linea, ",", ""), Replace(Format(precioUnit, "0.00"), ",", ""), tasaIVA, 1)
                    If result_error1 = False Then
                        PFNerror = True
                    End If
                End If
            Next
            '
            If Tot_Recargo > 0 Then
                PorcIva = Format(prRec, "00.00")
                cantidadIs = Format(1, "0.000")
                result_error1 = False

                result_error1 = JalvaFen.main.EvMax.ItemDev(Microsoft.VisualBasic.Left("SERVICIO (" & PorcIva & " %)", 20 & Space(20)), Replace(cantidadIs, ",", ""), Replace(Format(Tot_Recargo, "0.00"), ",", ""), "E", 1)
                If result_error1 = False Then
                    PFNerror = True
                End If
            End If
            '
            If PFNerror = True Then
                Me.VMAX_CancelDF()
                Exit Function
            End If
            '
            If prdes > 0 Then
                'Descuento en la factura
                porcDsc = Format(prdes, "00.00")
                ReDim ccColleccion(4)
                ' The discount is split per rate from the accumulated totals; for example,
                ' sumaTotG 200 with prdes 10 gives "20.00". DescuentoCF takes the exempt amount
                ' first, then G, R and A.
                ccColleccion(0) = Replace(Format((sumaTotG * prdes / 100), "0.00"), ",", "")
                ccColleccion(1) = Replace(Format((sumaTotR * prdes / 100), "0.00"), ",", "")
                ccColleccion(2) = Replace(Format((sumaTotA * prdes / 100), "0.00"), ",", "")
                ccColleccion(3) = Replace(Format((sumaTotE * prdes / 100), "0.00"), ",", "")
                result_error1 = JalvaFen.main.EvMax.DescuentoCF("Descuento " & porcDsc & " %", ccColleccion(3), ccColleccion(0), ccColleccion(1), ccColleccion(2))
                If result_error1 = False Then
                    PFNerror = True
                End If
            End If
            '
            result_error1 = JalvaFen.main.EvMax.SubTotal()

            If result_error1 = False Then
                result_printstatus = Me.VMAX_CancelDF
                PFNerror = True
                VMAX_LegNotaCR300 = False
                Exit Function
            End If
            System.Threading.Thread.Sleep(200)
            ' A discount failure is only checked here, after the subtotal has already been sent.
            If PFNerror = True Then
                Me.VMAX_CancelDF()
                Exit Function
            End If
            '
            JalvaFen.main.EvMax.TextoDNF(Microsoft.VisualBasic.Left(det_Pago, anch_cacarro))
            ' The message printed in the header is repeated in the footer only when it is longer
            ' than one character.
            If mensajeNuevo.Length > 1 Then
                JalvaFen.main.EvMax.TextoDNF(Microsoft.VisualBasic.Left(mensajeNuevo, anch_cacarro))
            End If
            ' Closing is the last driver call; if it fails, the document is cancelled and the
            ' function returns False.
            result_error1 = JalvaFen.main.EvMax.CerrarCF_ConRetorno()
            System.Threading.Thread.Sleep(100)
            '
            If result_error1 = False Then
                Me.VMAX_CancelDF()
                VMAX_LegNotaCR300 = False
                Exit Function
            End If
            If PFNerror = False Then
                VMAX_LegNotaCR300 = True
            Else
                VMAX_LegNotaCR300 = False
                Exit Function
            End If
            '
        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            Me.VMAX_CancelDF()
            PFNerror = True
            VMAX_LegNotaCR300 = False
        End Try

    End Function

End Class
