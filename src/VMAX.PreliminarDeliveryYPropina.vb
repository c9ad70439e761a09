' Prints three kinds of non-fiscal slips through main.EvMax: a pre-bill or account detail built
' from a grid, a home-delivery dispatch slip and a tip receipt. Each function opens the document
' with AbrirDNF, sends one line per TextoDNF call and finishes with CerrarDNF. Each line is
' clipped or padded to isizes characters. If anything throws after opening, VMAX_CancelDNF is
' called and False is returned. The functions read class-level values Mone, Iva1, MyCodeCountry,
' IDpais and mensajePre, and expect Obji to be a DataGridView.
Imports System.Text
Partial Public Class VMAX
    ''' <summary>
    ''' Rows whose column 0 value is zero or negative print only their column 2 text. With PCS True,
    ''' no amounts or totals are printed at all, only the item lines and the footer.
    ''' </summary>
    Friend Function VMAX_Preliminar(ByVal MesOx As String, ByVal Obji As Object, ByVal SubTotal As Double, _
                                    ByVal b1 As Double, ByVal SubEx As Double, _
                                    ByVal i1a As Double, ByVal TTotal As Double, _
                                    ByVal prRec As Double, ByVal Tot_Recargo As Double, _
                                    ByVal TporOtrIva As Double, ByVal Tot_imp4 As Double, _
                                    ByVal FechaEmite As String, ByVal PCS As Boolean, ByVal isizes As Integer) As Boolean
        Dim DtGrid As DataGridView = Obji
        Dim Cadena As New StringBuilder
        Dim b As Boolean
        Dim Rtn1, Rtn2 As String
        Dim i As Integer

        ' Opening happens outside the Try, so a failed open returns False without calling
        ' VMAX_CancelDNF.
        b = main.EvMax.AbrirDNF
        If b = False Then
            Return False
        End If

        Try

            If PCS = False Then
                b = main.EvMax.TextoDNF(Microsoft.VisualBasic.Left("P R E S U P U E S T O", isizes))
            Else
                b = main.EvMax.TextoDNF(Microsoft.VisualBasic.Left("DETALLE DE CUENTA ", isizes))
            End If


            ' Only the header write is checked; results of later TextoDNF calls in this function
            ' are ignored.
            If b = False Then
                Return False
            End If

            main.EvMax.TextoDNF(Microsoft.VisualBasic.Left(MesOx, isizes))

            'aqui va el detalle
            main.EvMax.TextoDNF(Microsoft.VisualBasic.StrDup(isizes, "-"))
            For i = 0 To DtGrid.Rows.Count - 1 Step 1
                ' CDbl throws on a non-numeric cell, which lands in the Catch and cancels the
                ' document.
                If CDbl(DtGrid.Item(0, i).Value) <= 0 Then
                    main.EvMax.TextoDNF(Microsoft.VisualBasic.Left(DtGrid.Item(2, i).Value, isizes))
                Else
                    ' Amount lines are exactly isizes wide: the text is padded and cut to
                    ' isizes-18 characters, then one space, then Mone plus the amount
                    ' right-aligned in 17 characters. With isizes 40 that gives 22 + 1 + 17 = 40.
                    If PCS = False Then
                        '01234567890123456789012345678901234567-123456789012
                        '0         1         2         3         4         5
                        '1-Consome           5.55 Bs
                        main.EvMax.TextoDNF(Microsoft.VisualBasic.Left(DtGrid.Item(0, i).Value & " " & DtGrid.Item(2, i).Value & Microsoft.VisualBasic.Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(17) & Mone.ToString & Format(CDbl(DtGrid.Item(4, i).Value), "#,##0.00"), 17))
                    Else
                        main.EvMax.TextoDNF(Microsoft.VisualBasic.Left(DtGrid.Item(0, i).Value & " " & DtGrid.Item(2, i).Value, isizes))
                    End If

                End If
            Next i

            main.EvMax.TextoDNF(Microsoft.VisualBasic.StrDup(isizes, "-"))
            If PCS = False Then
                ' The subtotal shown is SubTotal plus i1a, so it includes the IVA amount passed
                ' in.
                main.EvMax.TextoDNF(Microsoft.VisualBasic.Left("SUBTTL " & Microsoft.VisualBasic.Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(17) & Mone.ToString & Format(CDbl(SubTotal + i1a), "#,##0.00"), 17))

                'recargo aplicado
                If prRec > 0 Then
                    ' The "00.00" format pads the percentage, so 10 prints as 10.00 and 5 as
                    ' 05.00.
                    Rtn1 = Format(CDbl(prRec), "00.00")
                    main.EvMax.TextoDNF(Microsoft.VisualBasic.Left("SERVICIO " & Rtn1 & " % " & Microsoft.VisualBasic.Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(17) & Mone.ToString & Format(CDbl(Tot_Recargo), "#,##0.00"), 17))
                End If
                'imp otros iva
                If MyCodeCountry = 170 Then
                    ' This tax line is printed only when MyCodeCountry is 170 and the tax amount
                    ' is positive.
                    If Tot_imp4 > 0 Then
                        Rtn2 = Format(CDbl(TporOtrIva), "00.00")
                        main.EvMax.TextoDNF(Microsoft.VisualBasic.Left(" IM NAC CONS " & Rtn2 & " % " & Microsoft.VisualBasic.Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(17) & Mone.ToString & Format(CDbl(Tot_imp4), "#,##0.00"), 17))
                    End If
                End If


                ' The base and IVA lines depend on SubTotal being positive, but they print b1 and
                ' i1a.
                If SubTotal > 0 Then
                    main.EvMax.TextoDNF(Microsoft.VisualBasic.Left("BI G (" & Format(Iva1, "00.00") & "%)" & Microsoft.VisualBasic.Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(17) & Mone.ToString & Format(CDbl(b1), "#,##0.00"), 17))
                    main.EvMax.TextoDNF(Microsoft.VisualBasic.Left("IVA G (" & Format(Iva1, "00.00") & "%)" & Microsoft.VisualBasic.Space(isizes), isizes - 18) & " " & _
                                            Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(17) & Mone.ToString & Format(CDbl(i1a), "#,##0.00"), 17))
                End If

                If SubEx > 0 Then
                    main.EvMax.TextoDNF(Microsoft.VisualBasic.Left("TOTAL EXENTO " & Microsoft.VisualBasic.Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(17) & Mone.ToString & Format(CDbl(SubEx), "#,##0.00"), 17))
                End If
                main.EvMax.TextoDNF(Microsoft.VisualBasic.Left("TOTAL " & Microsoft.VisualBasic.Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(17) & Mone.ToString & Format(CDbl(TTotal), "#,##0.00"), 17))
                '01234567890123456789012345678901234567-123456789012
                '0         1         2         3         4         5
                'SUBTTL ..................       2.00 Bs
                '::BI (12%)...............      1.79 Bs1234567
                'TOTAL .....................     2.00 Bs
                main.EvMax.TextoDNF(Microsoft.VisualBasic.StrDup(isizes, "-"))
            End If
            ' The footer is printed in both modes.
            main.EvMax.TextoDNF(" No valido como factura ")
            ' "Cliente " takes 8 characters and is followed by isizes-9 underscores, so this line
            ' is one character shorter than isizes.
            main.EvMax.TextoDNF("Cliente " & Microsoft.VisualBasic.StrDup(isizes - 9, "_"))
            ' The underscores fill the rest of the width after IDpais and a space. For example, a
            ' 3-character IDpais with isizes 40 gets 36 underscores. A negative count makes StrDup
            ' throw, and the Catch cancels the document.
            main.EvMax.TextoDNF(IDpais.ToString & " " & Microsoft.VisualBasic.StrDup(isizes - (IDpais.Length + 1), "_"))
            ' mensajePre is printed only when it has more than one character.
            If mensajePre.Length > 1 Then
                main.EvMax.TextoDNF(Microsoft.VisualBasic.Left(mensajePre.ToString, isizes))
            End If
            ' The return value reflects only whether closing succeeded, once no exception has
            ' occurred.
            b = main.EvMax.CerrarDNF
            If b = False Then
                Return False
            End If
            Return True
        Catch ex As Exception
            VMAX_CancelDNF()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' detalles is split on "|". Field 0 is printed as the recipient, field 2 as the address and
    ''' field 3 as the dispatcher. Fewer than four fields throws IndexOutOfRange at the first
    ''' missing index, which cancels the document.
    ''' </summary>
    Friend Function VMAX_Delivery(ByVal detalles As String, ByVal Obji As Object, ByVal Totalapagar As Double, _
                               ByVal fechaemite As String, ByVal isizes As Integer) As Boolean
        Dim DtGrid As DataGridView = Obji
        Dim Rtn1() As String
        Dim Rtn2() As String
        Dim Rtn3() As String
        Dim Rtn4() As String
        Dim b As Boolean

        b = main.EvMax.AbrirDNF
        If b = False Then
            Return False
        End If
        Try

            Rtn4 = Split(detalles, "|")

            ' Each write runs only while every earlier write has returned True. After the first
            ' failure, the remaining writes are skipped, but the document is still closed.
            If b = True Then
                b = main.EvMax.TextoDNF(Microsoft.VisualBasic.Left(":: DELIVERY - DESPACHO A DOMICILIO ::", isizes))
            End If
            If b = True Then
                b = main.EvMax.TextoDNF(Microsoft.VisualBasic.StrDup(isizes, "-"))
            End If
            If b = True Then
                b = main.EvMax.TextoDNF(Microsoft.VisualBasic.Left(" " & "Fecha: " & fechaemite, isizes))
            End If
            If b = True Then
                b = main.EvMax.TextoDNF(Microsoft.VisualBasic.Left("  " & "Hora: " & Format(TimeOfDay, "hh:mm tt"), isizes))
            End If

            If b = True Then
                ' "Recibe: " is 8 characters, so isizes-8 characters of the name fit here. A
                ' longer name continues on one more line from character isizes-7 (1-based Mid).
                ' With isizes 40, that is characters 1-32 and then 33-72.
                b = main.EvMax.TextoDNF(Microsoft.VisualBasic.Left("Recibe: " & Rtn4(0), isizes))
            End If
            '01234567890123456789012345678901234567-123456789012
            '0         1         2         3         4         5
            If Rtn4(0).Length > (isizes - 8) Then
                If b = True Then
                    b = main.EvMax.TextoDNF(Microsoft.VisualBasic.Mid(Rtn4(0), (isizes - 7), isizes))
                End If
            End If

            If b = True Then
                ' "Despachar en: " is 14 characters. The address wraps onto at most two more
                ' lines. With isizes 40, that is characters 1-26, then 27-66, then 67-106, and
                ' anything beyond is not printed.
                b = main.EvMax.TextoDNF(Microsoft.VisualBasic.Left("Despachar en: " & Rtn4(2), isizes))
            End If
            '01234567890123456789012345678901234567-123456789012

            If Rtn4(2).Length > (isizes - 14) Then
                If b = True Then
                    b = main.EvMax.TextoDNF(Microsoft.VisualBasic.Mid(Rtn4(2), (isizes - 13), isizes))
                End If
            End If
            If Rtn4(2).Length > ((isizes - 14) + isizes) Then
                If b = True Then
                    b = main.EvMax.TextoDNF(Microsoft.VisualBasic.Mid(Rtn4(2), ((isizes - 14) + isizes + 1), isizes))
                End If
            End If

            If b = True Then
                b = main.EvMax.TextoDNF(Microsoft.VisualBasic.StrDup(isizes, "-"))
            End If

            If b = True Then
                b = main.EvMax.TextoDNF(Microsoft.VisualBasic.Left("[- Productos Despachados en Pedido -]", isizes))
            End If
            If b = True Then
                b = main.EvMax.TextoDNF(Microsoft.VisualBasic.StrDup(isizes, "-"))
            End If
            Dim i As Integer

            For i = 0 To DtGrid.Rows.Count - 1 Step 1
                If b = True Then
                    ' Each item prints column 0, a dash and column 2, padded and then clipped to
                    ' isizes.
                    b = main.EvMax.TextoDNF(Microsoft.VisualBasic.Left(DtGrid.Item(0, i).Value & "-" & DtGrid.Item(2, i).Value & Microsoft.VisualBasic.Space(isizes - 14), isizes))
                End If


                ' Columns 12, 13 and 14 are optional "|"-separated values, and only their second
                ' field is printed, capped at 40 characters rather than isizes. A non-empty value
                ' without a "|" throws on index 1 and cancels the document.
                If DtGrid.Item(12, i).Value <> "" Then
                    Rtn1 = Split(DtGrid.Item(12, i).Value, "|")
                    If b = True Then
                        b = main.EvMax.TextoDNF("*** " & Microsoft.VisualBasic.Left(Rtn1(1), 40))
                    End If

                End If

                If DtGrid.Item(13, i).Value <> "" Then
                    Rtn2 = Split(DtGrid.Item(13, i).Value, "|")

                    If b = True Then
                        b = main.EvMax.TextoDNF("*** " & Microsoft.VisualBasic.Left(Rtn2(1), 40))
                    End If
                End If
                If DtGrid.Item(14, i).Value <> "" Then
                    Rtn3 = Split(DtGrid.Item(14, i).Value, "|")
                    If b = True Then
                        b = main.EvMax.TextoDNF("*** " & Microsoft.VisualBasic.Left(Rtn3(1), 40))
                    End If
                End If

            Next i
            If b = True Then
                b = main.EvMax.TextoDNF(Microsoft.VisualBasic.StrDup(isizes, "-"))
            End If

            If b = True Then
                ' The total is joined using the default Double-to-string conversion, with no fixed
                ' decimals.
                b = main.EvMax.TextoDNF(Microsoft.VisualBasic.Left("Total Pedido " & Mone.ToString & " " & Totalapagar, isizes))
            End If
            If b = True Then
                ' The label plus Mone is followed by isizes-24 underscores and clipped to isizes.
                ' An isizes below 24 makes StrDup throw.
                b = main.EvMax.TextoDNF(Microsoft.VisualBasic.Left("Costo del Despacho " & Mone.ToString & Microsoft.VisualBasic.StrDup(isizes - 24, "_"), isizes))
            End If

            If b = True Then
                b = main.EvMax.TextoDNF(Microsoft.VisualBasic.Left("Despachado por: " & Rtn4(3).ToUpper, isizes))
            End If
            If b = True Then
                b = main.EvMax.TextoDNF("  ")
            End If
            ' This second blank line is sent whatever b holds, and its result does not change b.
            If Not main.EvMax.TextoDNF("  ") Then
                i += 1
            End If

            ' b is replaced by the close result, so failed writes earlier do not change the
            ' returned value.
            b = main.EvMax.CerrarDNF
            If b = False Then
                Return False
            End If
            Return True
        Catch ex As Exception
            VMAX_CancelDNF()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Uses the same open, write, close and cancel sequence with chained b checks. nmeson and ndoc
    ''' are clipped to the width without wrapping.
    ''' </summary>
    Friend Function VMAX_Propina(ByVal nmeson As String, ByVal Totalpropina As Double, ByVal fechaemite As String, _
                              ByVal ndoc As String, ByVal isizes As Integer) As Boolean
        Dim b As Boolean

        b = main.EvMax.AbrirDNF
        If b = False Then
            Return False
        End If
        Try

            If b = True Then
                b = main.EvMax.TextoDNF(Microsoft.VisualBasic.Left(":: RECIBI PROPINA ::", isizes))
            End If
            If b = True Then
                b = main.EvMax.TextoDNF(Microsoft.VisualBasic.StrDup(isizes, "-"))
            End If
            If b = True Then
                b = main.EvMax.TextoDNF(Microsoft.VisualBasic.Left(" " & "Fecha: " & fechaemite, isizes))
            End If
            If b = True Then
                b = main.EvMax.TextoDNF(Microsoft.VisualBasic.Left("  " & "Hora: " & Format(TimeOfDay, "hh:mm tt"), isizes))
            End If
            If b = True Then
                b = main.EvMax.TextoDNF(Microsoft.VisualBasic.Left("Recibe: " & nmeson, isizes))
            End If
            If b = True Then
                b = main.EvMax.TextoDNF(Microsoft.VisualBasic.StrDup(isizes, "-"))
            End If
            If b = True Then
                ' Totalpropina is printed with the default Double-to-string conversion, not a
                ' fixed-decimal format.
                b = main.EvMax.TextoDNF(Microsoft.VisualBasic.Left("Total Propina " & Mone.ToString & " " & Totalpropina, isizes))
            End If
            If b = True Then
                b = main.EvMax.TextoDNF(Microsoft.VisualBasic.Left("Por documento # " & ndoc, isizes))
            End If
            If b = True Then
                b = main.EvMax.TextoDNF("  ")
            End If
            ' Closing runs even if an earlier write failed, and its result alone decides the
            ' return value.
            b = main.EvMax.CerrarDNF
            If b = False Then
                Return False
            End If
            Return True
        Catch ex As Exception
            VMAX_CancelDNF()
            Return False
        End Try
    End Function

End Class
