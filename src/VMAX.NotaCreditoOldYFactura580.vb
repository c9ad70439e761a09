' Drives the fiscal printer object main.EvMax through one complete document per call:
' VMAX_LegNotaCR_Old issues a return document tied to an earlier invoice and printer serial, and
' VMAX_Legal_term issues a sale document. Both follow the same order: check errors and status,
' open the document, print header text cut to the carriage width, send one item per grid row while
' summing amounts into four tax buckets, add any service charge, apply a percentage discount split
' across those buckets, subtotal, pay and close. The shared PFNerror flag is reset at entry and
' raised by failed steps; item failures are only acted on after the loop, when the open document
' is cancelled. Each function returns True only when the close call succeeds and PFNerror is still
' False.
Imports System.Math
Imports System.Threading

Partial Public Class VMAX

    '''''''''''''''''''''''''''  FACTURA DE CREDITO   ''''''''''''''''''''''''''''''''''''''
    Friend Function VMAX_LegNotaCR_Old(ByVal det_Pago As String, ByVal Obji As Object, _
           ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, _
           ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, _
           ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, serialprt1 As String) As Boolean

        ' The grid is read by column index: 0 is quantity, 2 is description, 3 is unit price and 5
        ' is the tax label.
        Dim myCtas As DataGridView = Obji
        Dim Mterm(), LinThir() As String
        Dim T1_msj, T2_msj As String
        Dim Exento, Exento1, Grabable1, IVA1, IVA1_K, Grabable2, IVA2, IVA2_K, _
        tasaex1, tasa1, Des_Ex, Des_Gr1, Des_IV1, Des_Gr2, Des_IV2 As Double
        Dim cant, prec, Precio_T, Monto As Double
        Dim i, j, x, contli, Espacios As Integer
        Dim Velem, CodBarra, PMon, Ptasa As String
        Dim NumLong As Short

        ' PFNerror is state shared beyond this method, so it is cleared first to keep a failure
        ' from an earlier document from aborting this one.
        PFNerror = False

        Dim Mostrar_Punitario = True
        Dim retVal = False

        ' An error reported before opening aborts at once; a nonzero status first tries
        ' VMAX_CancelDF, and only a failed cancel aborts.
        If VMAX_Errores() Then VMAX_LegNotaCR_Old = False : Exit Function
        If VMAX_StatusEstado() <> 0 Then
            If VMAX_CancelDF() = False Then VMAX_LegNotaCR_Old = False : Exit Function
        End If

        ' With no ID the document opens with "N/A" for name and ID; otherwise the name is cut to
        ' 40 characters and the ID to 12. The affected invoice (nota1, nota2) and the printer
        ' serial are passed in both cases.
        If cii = "" Then
            retVal = main.EvMax.AbrirCF("N/A", "N/A", "D", nota1, serialprt1, nota2, "12:00")
        Else
            retVal = main.EvMax.AbrirCF(Left(clinti, 40), Left(cii, 12), "D", nota1, serialprt1, nota2, "12:00")
        End If

        If retVal = False Then
            VMAX_CancelDF()
            PFNerror = True
            VMAX_LegNotaCR_Old = False
            Exit Function
        End If

        ' NumLong stays 0 unless ObtenerCW succeeds with a positive width, so any failed or empty
        ' read falls back to 40 columns.
        If main.EvMax.ObtenerCW Then NumLong = CShort(Val(Trim(main.EvMax.s_AnchoCarro)))
        If NumLong <= 0 Then NumLong = 40

        main.EvMax.TextoDNF(Left("Factura Afectada: " & nota1 & " del " & nota2, NumLong))
        main.EvMax.TextoDNF(Left("Serial de Impresora. " & serialprt1, NumLong))

        ' The address takes at most two lines: with NumLong 40 and a 95-character address, line
        ' one is characters 1 to 40 upper-cased, line two is 41 to 80 as typed, and the rest is
        ' dropped.
        If diri <> vbNullString Then
            main.EvMax.TextoDNF(Left(diri.ToUpper, NumLong))
            If diri.Length > NumLong Then main.EvMax.TextoDNF(Mid(diri, NumLong + 1, NumLong))
        End If

        If tili <> vbNullString Then
            main.EvMax.TextoDNF("Telf." & Left(tili.ToUpper, NumLong))
        End If

        main.EvMax.TextoDNF(Left(mensajeNuevo, NumLong))

        ' Seller names of two characters or fewer are not printed.
        If vendedor.Length > 2 Then main.EvMax.TextoDNF(Left("Vendedor: " & vendedor, NumLong))

        If IsContribuyente = False Then main.EvMax.TextoDNF(ElTipo_Contribuyente(MyContribuyentE, MyCodeCountry))

        If Cond_pago = True Then
            main.EvMax.TextoDNF(Left("CREDITO, Vence: " & FechaVence, NumLong))
        Else
            main.EvMax.TextoDNF("VENTA DE CONTADO")
        End If

        main.EvMax.TextoDNF(StrDup(CInt(NumLong), "-"))

        Try
            For i = 0 To myCtas.Rows.Count - 1

                ' Line amount is price times quantity: quantity 2 at 15.50 adds 31.00 to the row's
                ' tax bucket.
                Precio_T = CDbl(myCtas.Item(3, i).Value)
                Monto = Precio_T * CDbl(myCtas.Item(0, i).Value)
                If CDbl(myCtas.Item(0, i).Value) <= 0 Then Monto = 0

                ' Tax labels map to the printer code and a running base: IVA1 and any unrecognised
                ' label give G into Grabable1, IVA2 gives R into Grabable2, IVA3 gives A into the
                ' IVA1 total, EXENTO gives E into Exento.
                If myCtas.Item(5, i).Value = "IVA1" Then
                    Velem = "G"
                    Grabable1 += CDbl(Monto)
                ElseIf myCtas.Item(5, i).Value = "IVA2" Then
                    Velem = "R"
                    Grabable2 += CDbl(Monto)
                ElseIf myCtas.Item(5, i).Value = "IVA3" Then
                    Velem = "A"
                    IVA1 += CDbl(Monto)
                ElseIf myCtas.Item(5, i).Value = "EXENTO" Then
                    Velem = "E"
                    Exento += CDbl(Monto)
                Else
                    Velem = "G"
                    Grabable1 += CDbl(Monto)
                End If

                ' Rows with zero or negative quantity print as plain text cut to 48 characters,
                ' not to NumLong. They add nothing to the tax base above.
                If CDbl(myCtas.Item(0, i).Value) <= 0 Then
                    main.EvMax.TextoDNF(Left(myCtas.Item(2, i).Value, 48))
                Else

                    retVal = False

                    contli = 20
                    PMon = Format(CDbl(myCtas.Item(0, i).Value), "0.000")

                    ' Padding with spaces before cutting makes the description exactly 20
                    ' characters, so "CAFE" is sent with 16 trailing spaces. Quantity goes with
                    ' three decimals, price with two, both with commas removed. A failed item only
                    ' raises PFNerror so the loop continues.
                    retVal = main.EvMax.ItemDev(Left(myCtas.Item(2, i).Value & Space(contli), contli), Replace(PMon, ",", ""), Replace(Format(CDbl(Precio_T), "0.00"), ",", ""), Velem, 1)
                    If retVal = False Then PFNerror = True
                End If

            Next

            'RECARGO por servicio
            If Tot_Recargo > 0 Then
                PMon = Format(CDbl(prRec), "00.00")
                Ptasa = Format(1, "0.000")
                retVal = False
                ' The service charge is sent as an exempt item of quantity 1 priced at
                ' Tot_Recargo; prRec 10 gives the label "SERVICIO (10.00 %)", 18 characters padded
                ' to 20.
                retVal = main.EvMax.ItemDev(Left("SERVICIO" & " (" & PMon & " %)" & Space(20), 20), Replace(Ptasa, ",", ""), Replace(My_Formati(Tot_Recargo, decRen, 0), ",", ""), "E", 1)
                If retVal = False Then PFNerror = True
            End If

            ' Leaving here without assigning the result returns the Boolean default False after
            ' the document is cancelled.
            If PFNerror Then
                VMAX_CancelDF()
                Exit Function
            End If

            If prdes > 0 Then
                Dim dest() As String
                Dim PorDes As String

                PorDes = Format(CDbl(prdes), "00.00")
                ReDim dest(4)

                ' Each bucket's discount is its base times prdes over 100: Grabable1 250.00 at
                ' prdes 10 gives "25.00". dest(4) is never filled.
                dest(0) = Replace(Format((Grabable1 * prdes) / 100, "0.00"), ",", "")
                dest(1) = Replace(Format((Grabable2 * prdes) / 100, "0.00"), ",", "")
                dest(2) = Replace(Format((IVA1 * prdes) / 100, "0.00"), ",", "")
                dest(3) = Replace(Format((Exento * prdes) / 100, "0.00"), ",", "")

                ' The printer receives the amounts in the order exempt, G base, R base, A base. A
                ' failure here only raises PFNerror and is handled after the subtotal.
                retVal = main.EvMax.DescuentoCF("Descuento " & PorDes & " %", dest(3), dest(0), dest(1), dest(2))
                If retVal = False Then PFNerror = True
            End If

            'FINISHcuenta
            retVal = main.EvMax.SubTotal()

            ' A failed subtotal cancels through CancelaCF directly rather than VMAX_CancelDF.
            If retVal = False Then
                retVal = main.EvMax.CancelaCF()
                PFNerror = True
                VMAX_LegNotaCR_Old = False
                Exit Function
            End If

            ' Waits 200 ms after the subtotal before checking PFNerror and sending the payment.
            Thread.Sleep(200)

            If PFNerror Then
                main.EvMax.CancelaCF()
                Exit Function
            End If

            'PROCESA EL PAGO
            retVal = main.EvMax.PagoCF(det_Pago, Replace(Format(CDbl(Mipago1), "0.00"), ",", ""), 0)

            If mensajeNuevo.Length > 1 Then main.EvMax.TextoDNF(Left(mensajeNuevo, NumLong))

            'FACTURA FINAL
            retVal = main.EvMax.CerrarCF()

            Thread.Sleep(100)

            ' A failed close cancels and returns False; a successful close returns True only if no
            ' earlier step raised PFNerror, otherwise execution falls through to False.
            If retVal = False Then
                main.EvMax.CancelaCF()
                VMAX_LegNotaCR_Old = False
                Exit Function
            Else
                If PFNerror = False Then VMAX_LegNotaCR_Old = True : Exit Function
            End If

            VMAX_LegNotaCR_Old = False

        Catch ex As Exception
            ' Any exception inside the block, for example CDbl on a non-numeric cell, shows this
            ' message, cancels the document and raises PFNerror.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            VMAX_CancelDF()
            PFNerror = True
            VMAX_LegNotaCR_Old = False
        End Try

    End Function

    ''' <summary>
    ''' Takes the same inputs as VMAX_LegNotaCR_Old apart from the printer serial, and PedNum
    ''' arrives here as a String.
    ''' </summary>
    Friend Function VMAX_Legal_term(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, _
        ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, _
        ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, _
        ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As String, ByVal nota1 As String, ByVal nota2 As String) As Boolean

        Dim myCtas As DataGridView = Obji
        Dim T1_msj, T2_msj As String
        Dim Exento, Exento1, Grabable1, IVA1, IVA1_K, Grabable2, IVA2, IVA2_K, tasaex1, tasa1, Des_Ex, Des_Gr1, Des_IV1, Des_Gr2, Des_IV2 As Double
        Dim cant, prec, Precio_T, Monto As Double
        Dim i, j, x, contli, Espacios, verError As Integer
        Dim Velem, CodBarra, PMon, Ptasa, Desc, mens1, iHab, Mpm As String
        Dim NumLong As Short
        Dim LinThir() As String
        Dim Mterm() As String
        Dim rtrr, GCDbl, FactLinea As String

        PFNerror = False
        Dim Mostrar_Punitario = True

        If VMAX_Errores() Then
            VMAX_Legal_term = False
            Exit Function
        End If

        If VMAX_StatusEstado() <> 0 Then
            If VMAX_CancelDF() = False Then VMAX_Legal_term = False : Exit Function
        End If

        Dim retVal As Boolean = False

        ' With no ID the document opens with no arguments; otherwise the name may run to 120
        ' characters and the ID to 12.
        If cii = vbNullString Then
            retVal = main.EvMax.AbrirCF_2()
        Else
            retVal = main.EvMax.AbrirCF_2(Left(clinti, 120), Left(cii, 12), "", "", "", "")
        End If

        ' The carriage width is read before the open result is checked, so it is set even when the
        ' open failed and the method aborts.
        If main.EvMax.ObtenerCW Then NumLong = CShort(Val(Trim(main.EvMax.s_AnchoCarro)))
        If NumLong <= 0 Then NumLong = 40

        If retVal = False Then
            VMAX_CancelDF()
            PFNerror = True
            VMAX_Legal_term = False
            Exit Function
        End If

        If diri <> vbNullString Then
            main.EvMax.TextoDNF(Left(diri.ToUpper, NumLong))
            If diri.Length > NumLong Then main.EvMax.TextoDNF(Mid(diri, NumLong + 1, NumLong))
        End If

        If tili <> vbNullString Then
            main.EvMax.TextoDNF("Telf." & Left(tili.ToUpper, NumLong))
        End If

        main.EvMax.TextoDNF(Left(mensajeNuevo, NumLong))

        If IsContribuyente = False Then main.EvMax.TextoDNF(ElTipo_Contribuyente(MyContribuyentE, MyCodeCountry))

        If Cond_pago = True Then
            main.EvMax.TextoDNF(Left("CREDITO, Vence: " & FechaVence, NumLong))
        Else
            main.EvMax.TextoDNF("VENTA DE CONTADO")
        End If

        main.EvMax.TextoDNF(StrDup(CInt(NumLong), "-"))

        Try
            For i = 0 To myCtas.Rows.Count - 1

                Precio_T = CDbl(myCtas.Item(3, i).Value)
                Monto = Precio_T * CDbl(myCtas.Item(0, i).Value)
                If CDbl(myCtas.Item(0, i).Value) <= 0 Then Monto = 0

                If myCtas.Item(5, i).Value = "IVA1" Then
                    Velem = "G"
                    Grabable1 += CDbl(Monto)
                ElseIf myCtas.Item(5, i).Value = "IVA2" Then
                    Velem = "R"
                    Grabable2 += CDbl(Monto)
                ElseIf myCtas.Item(5, i).Value = "IVA3" Then
                    Velem = "A"
                    IVA1 += CDbl(Monto)
                ElseIf myCtas.Item(5, i).Value = "EXENTO" Then
                    Velem = "E"
                    Exento += CDbl(Monto)
                Else
                    Velem = "G"
                    Grabable1 += CDbl(Monto)
                End If

                If CDbl(myCtas.Item(0, i).Value) <= 0 Then

                    main.EvMax.TextoDNF(Left(myCtas.Item(2, i).Value, 48))

                Else

                    retVal = False

                    contli = 20
                    PMon = Format(CDbl(myCtas.Item(0, i).Value), "0.000")

                    ' Same 20-character padding and number formatting as the return document, but
                    ' each row is sent through Item instead of ItemDev.
                    retVal = main.EvMax.Item(Left(myCtas.Item(2, i).Value & Space(contli), contli), Replace(PMon, ",", ""), Replace(Format(CDbl(Precio_T), "0.00"), ",", ""), Velem, 1)

                    If retVal = False Then PFNerror = True
                End If

            Next

            'RECARGO
            If Tot_Recargo > 0 Then
                Mpm = Format(CDbl(prRec), "00.00")
                Ptasa = Format(1, "0.000")
                retVal = False
                ' The service charge is labelled from Mpm here, giving the same "SERVICIO (10.00
                ' %)" text for prRec 10.
                retVal = main.EvMax.Item(Left("SERVICIO" & " (" & Mpm & " %)" & Space(20), 20), Replace(Ptasa, ",", ""), Replace(My_Formati(Tot_Recargo, decRen, 0), ",", ""), "E", 1)
                If retVal = False Then PFNerror = True
            End If

            If PFNerror Then
                VMAX_CancelDF()
                Exit Function
            End If

            If prdes > 0 Then

                Dim dest() As String
                Dim PorDes As String

                PorDes = Format(CDbl(prdes), "00.00")
                ReDim dest(4)

                dest(0) = Replace(Format((Grabable1 * prdes) / 100, "0.00"), ",", "")
                dest(1) = Replace(Format((Grabable2 * prdes) / 100, "0.00"), ",", "")
                dest(2) = Replace(Format((IVA1 * prdes) / 100, "0.00"), ",", "")
                dest(3) = Replace(Format((Exento * prdes) / 100, "0.00"), ",", "")

                retVal = main.EvMax.DescuentoCF("Descuento " & PorDes & " %", dest(3), dest(0), dest(1), dest(2))

                ' Unlike the return document, a failed discount cancels and returns False
                ' immediately instead of waiting for the subtotal.
                If retVal = False Then
                    retVal = VMAX_CancelDF()
                    PFNerror = True
                    VMAX_Legal_term = False
                    Exit Function
                End If

            End If

            'FINISHcuenta
            retVal = main.EvMax.SubTotal()

            If retVal = False Then
                retVal = VMAX_CancelDF()
                PFNerror = True
                VMAX_Legal_term = False
                Exit Function
            End If

            If PFNerror Then
                VMAX_CancelDF()
                Exit Function
            End If

            Dim pea As String = ""

            ' OtroLoco is a pipe-separated list whose fields at index 10 and 11 are joined with a
            ' space. Fewer than 12 fields raise an exception that is swallowed, leaving pea empty.
            Try
                ReDim Mterm(14)
                Mterm = Split((OtroLoco), "|")
                pea = Reemp(Mterm(10)) & " " & Reemp(Mterm(11))
            Catch ex As Exception

            End Try

            ' On credit the payment amount is replaced by MontoApagar, so Mipago1 only counts for
            ' cash sales.
            If Cond_pago Then
                Mipago1 = MontoApagar
            End If

            ' The payment description is cut to 20 characters, and a failed payment cancels the
            ' document and returns False.
            retVal = main.EvMax.PagoCF(Left(det_Pago, 20), Replace(Format(CDbl(Mipago1), "0.00"), ",", ""), 1)

            If retVal = False Then
                VMAX_CancelDF()
                VMAX_Legal_term = False
                Exit Function
            End If

            'IMPRESION DE CAJA Y BULTOS EN LA PARTE INFERIOR DE LA FACTURA
            If pea.Length > 5 Then main.EvMax.TextoDNF(Left(pea, NumLong))

            ' The dynamic message follows the same two-line rule as the address, but neither line
            ' is upper-cased.
            If FisMsgDynamic.Length > 2 Then
                main.EvMax.TextoDNF(Left(FisMsgDynamic.ToString, NumLong))
                If FisMsgDynamic.Length > NumLong Then main.EvMax.TextoDNF(Mid(FisMsgDynamic.ToString, NumLong + 1, NumLong))
            End If

            If mensajeNuevo.Length > 1 Then main.EvMax.TextoDNF(Left(mensajeNuevo, NumLong))

            'FACTURA FINAL
            retVal = main.EvMax.CerrarCF_ConRetorno()

            Thread.Sleep(100)

            ' Closing goes through CerrarCF_ConRetorno; the result follows the same rule as the
            ' return document: True only when the close succeeds and PFNerror is clear.
            If retVal = False Then
                VMAX_CancelDF()
                VMAX_Legal_term = False
                Exit Function
            Else
                If PFNerror = False Then VMAX_Legal_term = True : Exit Function
            End If

            VMAX_Legal_term = False

        Catch ex As Exception
            ' Exceptions from the outer block, including data conversion errors in the grid loop,
            ' end here with a cancel and a False result.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            VMAX_CancelDF()
            PFNerror = True
            VMAX_Legal_term = False
        End Try
    End Function


End Class
