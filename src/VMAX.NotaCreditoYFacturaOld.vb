' Prints two kinds of document through main.EvMax, driven by the rows of a DataGridView.
' VMAX_LegNotaCR sends returned items with ItemDev and cites a prior invoice number, date and
' printer serial. VMAX_Legal_OLD sends sale items with Item and records a payment with PagoCF
' before closing. Both use the same call order: clear pending errors and any open document,
' AbrirCF, header lines via TextoDNF, one item call per grid row, an optional surcharge item, an
' optional percentage discount split across four tax buckets, SubTotal, trailing text, then
' CerrarCF. Failed item, discount, subtotal, payment or close calls set the shared PFNerror flag
' and end, sometimes after a retry, in VMAX_CancelDF and a False result.
Imports TFHKADIR
Partial Public Class VMAX

    ''' <summary>
    ''' Obji must be a DataGridView whose column 0 holds quantity, 2 the description, 3 the unit
    ''' price and 5 a tax label. nota1, nota2 and serialprt1 go both into AbrirCF and into printed
    ''' header lines. Returns True only when CerrarCF succeeds and no step set PFNerror.
    ''' </summary>
    Friend Function VMAX_LegNotaCR(ByVal det_Pago As String, _
                                ByVal Obji As Object, _
                                ByVal MontoApagar As Double, _
                                ByVal prdes As Double, ByVal Tot_Desc As Double, _
                                ByVal prRec As Double, ByVal Tot_Recargo As Double, _
                                ByVal Cond_pago As Boolean, _
                                ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, _
                                ByVal FechaEmite As String, ByVal FechaVence As String, _
                                ByVal vendedor As String, ByVal Transporte As String, _
                                ByVal CajasBul As String, ByVal OtroLoco As String, _
                                ByVal Mipago1 As Double, ByVal mensajeNuevo As String, _
                                ByVal PedNum As Integer, _
                                ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean
        ' Per-bucket sums of price times quantity (G, R, A, E), used only to split the general
        ' discount by tax type.
        Dim _ValDescDBDR As Double
        Dim _ValDescDBDG As Double
        Dim _ValDescDBDA As Double
        Dim _ValDescDBDE As Double
        Dim Respuesta As Boolean
        Dim Grid As DataGridView
        Dim TipoDebito As String
        Grid = Obji
        ' PFNerror is shared state and is reset here so a failure from an earlier call does not
        ' fail this one.
        PFNerror = False
        If VMAX_Errores() Then Return False
        ' A nonzero status is treated as a document still open, which must be cancelled before a
        ' new one can be opened.
        If VMAX_StatusEstado() <> 0 Then
            If Not VMAX_CancelDF() Then Return False
        End If
        ' In VB a string compared with "" is also equal when it is Nothing, so a missing ID prints
        ' "N/A" for both the name and the ID.
        If cii = "" Then
            Respuesta = main.EvMax.AbrirCF("N/A", "N/A", "D", nota1, serialprt1, nota2, "12:00")
        Else
            Respuesta = main.EvMax.AbrirCF(Left(clinti, 40), Left(cii, 12), "D", nota1, serialprt1, nota2, "12:00")
        End If
        If Not Respuesta Then
            VMAX_CancelDF()
            PFNerror = True
            Return False
        End If
        ' Val returns 0 for non-numeric text, so a failed ObtenerCW or an unreadable width falls
        ' back to 40 columns.
        Dim AnchoCarro As Int16
        If main.EvMax.ObtenerCW = True Then
            AnchoCarro = Val(Trim(main.EvMax.s_AnchoCarro))
        End If
        If AnchoCarro <= 0 Then
            AnchoCarro = 40
        End If
        main.EvMax.TextoDNF(Left("Factura Afectada: " & nota1 & " del " & nota2, AnchoCarro))
        main.EvMax.TextoDNF(Left("Serial de Impresora. " & serialprt1, AnchoCarro))
        ' A long address wraps onto one extra line: with width 40, a 55-character address prints
        ' characters 1–40 in upper case, then 41–55 as given. Anything past 80 characters is
        ' dropped.
        If diri <> Nothing Then
            main.EvMax.TextoDNF(Left(diri.ToUpper, AnchoCarro))
            If diri.Length > AnchoCarro Then
                main.EvMax.TextoDNF(Mid(diri, AnchoCarro + 1, AnchoCarro))
            End If
        End If
        If tili <> Nothing Then
            main.EvMax.TextoDNF("Telf." & Left(tili.ToUpper, AnchoCarro))
        End If
        main.EvMax.TextoDNF(Left(mensajeNuevo, AnchoCarro))
        ' A seller name is printed only if it has three or more characters.
        If vendedor.Length > 2 Then
            main.EvMax.TextoDNF(Left("Vendedor: " & vendedor, AnchoCarro))
        End If
        If Not IsContribuyente Then
            main.EvMax.TextoDNF(ElTipo_Contribuyente(MyContribuyentE, MyCodeCountry))
        End If
        If Cond_pago = True Then
            main.EvMax.TextoDNF(Left("CREDITO, Vence: " & FechaVence, AnchoCarro))
        Else
            main.EvMax.TextoDNF("VENTA DE CONTADO")
        End If
        main.EvMax.TextoDNF(StrDup(AnchoCarro, "-"))
        Try
            Dim i As Integer
            Dim Desc1 As Double
            Dim precio As Double
            Dim INdique As Integer
            Dim nada As String
            Dim EnWord As String
            Dim sDescuento As String
            For i = 0 To Grid.Rows.Count - 1
                ' Late-bound reads: a non-numeric quantity or price cell throws, and the Catch
                ' below then cancels the document.
                precio = Grid.Item(3, i).Value
                Desc1 = precio * CDbl(Grid.Item(0, i).Value)
                If CDbl(Grid.Item(0, i).Value) <= 0 Then Desc1 = 0
                ' Bucket totals are summed before the quantity test. A row with zero or negative
                ' quantity adds nothing to its bucket.
                If Grid.Item(5, i).Value = "IVA1" Then
                    TipoDebito = "G"
                    _ValDescDBDG += Desc1
                ElseIf Grid.Item(5, i).Value = "IVA2" Then
                    TipoDebito = "R"
                    _ValDescDBDR += Desc1
                ElseIf Grid.Item(5, i).Value = "IVA3" Then
                    TipoDebito = "A"
                    _ValDescDBDA += Desc1
                ElseIf Grid.Item(5, i).Value = "EXENTO" Then
                    TipoDebito = "E"
                    _ValDescDBDE += Desc1
                Else
                    ' Any other label, including an empty one, is sent as tax type G and summed
                    ' into the G bucket, the same as IVA1.
                    TipoDebito = "G"
                    _ValDescDBDG += Desc1
                End If
                ' Rows with zero or negative quantity become plain text lines of up to 48
                ' characters, with no item call.
                If CDbl(Grid.Item(0, i).Value) <= 0 Then
                    main.EvMax.TextoDNF(Left(Grid.Item(2, i).Value, 48))
                Else
                    Respuesta = False
                    INdique = 20
                    ' The quantity goes out with three decimals and the price with two, and commas
                    ' are removed. For example 2.5 becomes "2.500", or "2500" under a
                    ' comma-decimal culture.
                    nada = Format(CDbl(Grid.Item(0, i).Value), "0.000")
                    EnWord = Replace(nada, ",", "")
                    sDescuento = Replace(Format(precio, "0.00"), ",", "")
                    ' Pads, then cuts the description to exactly 20 characters, so "PAN" is sent
                    ' followed by 17 spaces.
                    Respuesta = main.EvMax.ItemDev(Left(Grid.Item(2, i).Value & Space(INdique), INdique), EnWord, sDescuento, TipoDebito, 1)
                    ' Failure is only recorded here, so every row is still attempted before the
                    ' check further down.
                    If Not Respuesta Then PFNerror = True
                End If
            Next

            ' The surcharge is sent as one exempt unit. With prRec 5 the label is "SERVICIO (05.00
            ' %)", 18 characters padded to 20, and the amount is Tot_Recargo formatted with
            ' decRen.
            If Tot_Recargo > 0 Then
                Dim dazo As String
                Dim disass As String
                disass = Format(prRec, "00.00")
                dazo = Format(1, "0.000")
                Respuesta = False
                EnWord = Replace(dazo, ",", "")
                sDescuento = Replace(My_Formati(Tot_Recargo, decRen, 0), ",", "")
                Respuesta = main.EvMax.ItemDev(Left("SERVICIO (" & disass & " %)" & Space(20), 20), EnWord, sDescuento, "E", 1)
                If Not Respuesta Then PFNerror = True
            End If

            ' Exit Function leaves the Boolean result at its default, so this returns False.
            If PFNerror Then VMAX_CancelDF() : Exit Function

            ' Each bucket gets prdes percent of its sum. For example, G = 200 and prdes = 10 give
            ' "20.00", and an empty bucket gives "0.00".
            If prdes > 0 Then 'Descuento General
                Dim Elporciento As String
                Elporciento = Format(prdes, "00.00")
                Dim SUBsDESCUENTOS(4) As String
                SUBsDESCUENTOS(0) = Replace(Format(((_ValDescDBDG * prdes) / 100), "0.00"), ",", "")
                SUBsDESCUENTOS(1) = Replace(Format(((_ValDescDBDR * prdes) / 100), "0.00"), ",", "")
                SUBsDESCUENTOS(2) = Replace(Format(((_ValDescDBDA * prdes) / 100), "0.00"), ",", "")
                SUBsDESCUENTOS(3) = Replace(Format(((_ValDescDBDE * prdes) / 100), "0.00"), ",", "")
                ' The exempt share is passed first, then G, R and A.
                Respuesta = main.EvMax.DescuentoCF("Descuento " & Elporciento & " %", SUBsDESCUENTOS(3), SUBsDESCUENTOS(0), SUBsDESCUENTOS(1), SUBsDESCUENTOS(2))
                If Not Respuesta Then PFNerror = True
            End If
            ' A SubTotal failure cancels at once. A failed discount is caught by the PFNerror
            ' check after it.
            Respuesta = main.EvMax.SubTotal()
            System.Threading.Thread.Sleep(150)
            If Not Respuesta Then
                Respuesta = VMAX_CancelDF()
                PFNerror = True
                Return False
            End If
            If PFNerror Then VMAX_CancelDF() : Exit Function
            ' mensajeNuevo is printed again as a trailer when it has two or more characters.
            If mensajeNuevo.Length > 1 Then
                main.EvMax.TextoDNF(Left(mensajeNuevo, AnchoCarro))
            End If
            Respuesta = main.EvMax.CerrarCF()
            System.Threading.Thread.Sleep(100)
            If Not Respuesta Then VMAX_CancelDF() : Return False

            ' Reaching this point means CerrarCF succeeded, so the result depends only on
            ' PFNerror.
            If Not PFNerror Then Return True Else Return False
        Catch ex As Exception
            ' Only failures from the grid loop onward land here. Errors thrown while opening or
            ' printing the header propagate to the caller.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            VMAX_CancelDF()
            PFNerror = True
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same flow as VMAX_LegNotaCR but for a sale. It uses Item instead of ItemDev, records a
    ''' payment before closing and retries a failed close once. It prints no affected-invoice or
    ''' serial lines.
    ''' </summary>
    Friend Function VMAX_Legal_OLD(ByVal det_Pago As String, _
                               ByVal Obji As Object, _
                               ByVal MontoApagar As Double, _
                               ByVal prdes As Double, ByVal Tot_Desc As Double, _
                               ByVal prRec As Double, ByVal Tot_Recargo As Double, _
                               ByVal Cond_pago As Boolean, _
                               ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, _
                               ByVal FechaEmite As String, ByVal FechaVence As String, _
                               ByVal vendedor As String, ByVal Transporte As String, _
                               ByVal CajasBul As String, ByVal OtroLoco As String, _
                               ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As String, _
                               ByVal nota1 As String, ByVal nota2 As String) As Boolean
        Dim _ValDescDBDR As Double
        Dim _ValDescDBDG As Double
        Dim _ValDescDBDA As Double
        Dim _ValDescDBDE As Double
        Dim Respuesta As Boolean
        Dim Grid As DataGridView
        Dim TipoDebito As String
        ' Starts empty so the length test before printing still works when OtroLoco cannot be
        ' split into enough fields.
        Dim responsable As String = ""
        Grid = Obji
        PFNerror = False
        If VMAX_Errores() Then Return False
        If VMAX_StatusEstado() <> 0 Then
            If Not VMAX_CancelDF() Then Return False
        End If
        ' True for both Nothing and "", in which case the parameterless AbrirCF is used. Otherwise
        ' the name is cut to 120 characters, not 40.
        If cii = Nothing Then
            Respuesta = main.EvMax.AbrirCF()
        Else
            Respuesta = main.EvMax.AbrirCF(Left(clinti, 120), Left(cii, 12), "", "", "", "", "")
        End If
        Dim AnchoCarro As Int16
        If main.EvMax.ObtenerCW = True Then
            AnchoCarro = Val(Trim(main.EvMax.s_AnchoCarro))
        End If
        If AnchoCarro <= 0 Then
            AnchoCarro = 40
        End If
        If Respuesta = False Then
            VMAX_CancelDF()
            PFNerror = True
            Return False
        End If
        If diri <> Nothing Then
            main.EvMax.TextoDNF(Left(diri.ToUpper, AnchoCarro))
            If diri.Length > AnchoCarro Then
                main.EvMax.TextoDNF(Mid(diri, AnchoCarro + 1, AnchoCarro))
            End If
        End If
        If tili <> Nothing Then
            main.EvMax.TextoDNF("Telf." & Left(tili.ToUpper, AnchoCarro))
        End If
        main.EvMax.TextoDNF(Left(mensajeNuevo, AnchoCarro))
        If Not IsContribuyente Then
            main.EvMax.TextoDNF(ElTipo_Contribuyente(MyContribuyentE, MyCodeCountry))
        End If
        If Cond_pago = True Then
            main.EvMax.TextoDNF(Left("CREDITO, Vence: " & FechaVence, AnchoCarro))
        Else
            main.EvMax.TextoDNF("VENTA DE CONTADO")
        End If
        main.EvMax.TextoDNF(StrDup(AnchoCarro, "-"))

        Try
            Dim i As Integer
            Dim Desc1 As Double
            Dim precio As Double
            Dim INdique As Integer
            Dim nada As String
            Dim EnWord As String
            Dim sDescuento As String

            For i = 0 To Grid.Rows.Count - 1
                precio = Grid.Item(3, i).Value
                Desc1 = precio * CDbl(Grid.Item(0, i).Value)
                If CDbl(Grid.Item(0, i).Value) <= 0 Then Desc1 = 0
                If Grid.Item(5, i).Value = "IVA1" Then
                    TipoDebito = "G"
                    _ValDescDBDG += Desc1
                ElseIf Grid.Item(5, i).Value = "IVA2" Then
                    TipoDebito = "R"
                    _ValDescDBDR += Desc1
                ElseIf Grid.Item(5, i).Value = "IVA3" Then
                    TipoDebito = "A"
                    _ValDescDBDA += Desc1
                ElseIf Grid.Item(5, i).Value = "EXENTO" Then
                    TipoDebito = "E"
                    _ValDescDBDE += Desc1
                Else
                    TipoDebito = "G"
                    _ValDescDBDG += Desc1
                End If
                If CDbl(Grid.Item(0, i).Value) <= 0 Then
                    main.EvMax.TextoDNF(Left(Grid.Item(2, i).Value, 48))
                Else
                    Respuesta = False
                    INdique = 20
                    nada = Format(CDbl(Grid.Item(0, i).Value), "0.000")
                    EnWord = Replace(nada, ",", "")
                    sDescuento = Replace(Format(precio, "0.00"), ",", "")
                    Respuesta = main.EvMax.Item(Left(Grid.Item(2, i).Value & Space(INdique), INdique), EnWord, sDescuento, TipoDebito, 1)
                    If Not Respuesta Then PFNerror = True
                End If
            Next

            If Tot_Recargo > 0 Then
                Dim dazo As String
                Dim disass As String
                disass = Format(prRec, "00.00")
                dazo = Format(1, "0.000")
                Respuesta = False
                EnWord = Replace(dazo, ",", "")
                sDescuento = Replace(My_Formati(Tot_Recargo, decRen, 0), ",", "")
                Respuesta = main.EvMax.Item(Left("SERVICIO (" & disass & " %)" & Space(20), 20), EnWord, sDescuento, "E", 1)
                If Not Respuesta Then PFNerror = True
            End If

            If PFNerror Then VMAX_CancelDF() : Exit Function

            If prdes > 0 Then 'Descuento General
                Dim Elporciento As String
                Elporciento = Format(prdes, "00.00")
                Dim SUBsDESCUENTOS(4) As String
                SUBsDESCUENTOS(0) = Replace(Format(((_ValDescDBDG * prdes) / 100), "0.00"), ",", "")
                SUBsDESCUENTOS(1) = Replace(Format(((_ValDescDBDR * prdes) / 100), "0.00"), ",", "")
                SUBsDESCUENTOS(2) = Replace(Format(((_ValDescDBDA * prdes) / 100), "0.00"), ",", "")
                SUBsDESCUENTOS(3) = Replace(Format(((_ValDescDBDE * prdes) / 100), "0.00"), ",", "")
                Respuesta = main.EvMax.DescuentoCF("Descuento " & Elporciento & " %", SUBsDESCUENTOS(3), SUBsDESCUENTOS(0), SUBsDESCUENTOS(1), SUBsDESCUENTOS(2))

                ' Unlike VMAX_LegNotaCR, a failed discount cancels immediately instead of waiting
                ' for the PFNerror check.
                If Not Respuesta Then
                    Respuesta = VMAX_CancelDF()
                    PFNerror = True
                    Return False
                End If
            End If

            Respuesta = main.EvMax.SubTotal()               'NO HACER NADA ELIMINA ESTA LINEA SALE EL ERROR 204
            If Not Respuesta Then
                Respuesta = VMAX_CancelDF()
                PFNerror = True
                Return False
            End If

            If PFNerror Then VMAX_CancelDF() : Exit Function
            Try
                ' Split replaces this array, so its size places no limit on the number of fields.
                ' With fewer than 12 fields, index 11 throws, the empty Catch swallows it and
                ' responsable stays "".
                Dim RiF() As String = New String(14) {}
                RiF = Split(OtroLoco, "|")
                responsable = Reemp(RiF(10)) & " " & Reemp(RiF(11))
            Catch ex As Exception
            End Try

            ' For a credit sale, the payment recorded is the full MontoApagar, whatever Mipago1
            ' held.
            If Cond_pago Then Mipago1 = MontoApagar

            ' The payment description is cut to 20 characters, and the amount is formatted with
            ' decRen with commas removed.
            Respuesta = main.EvMax.PagoCF(Left(det_Pago, 20), Replace(My_Formati(Mipago1, decRen, 0), ",", ""), 1)
            If Not Respuesta Then VMAX_CancelDF() : Return False

            ' The responsable line is printed only when it has more than 5 characters, for example
            ' when fields 10 and 11 are not both blank.
            If responsable.Length > 5 Then
                Respuesta = main.EvMax.TextoDNF(Left(responsable, AnchoCarro)) 'Nombre del Cliente(usar OtroLoco)
            End If
            ' FisMsgDynamic wraps like the address: at most two lines of AnchoCarro characters.
            If FisMsgDynamic.Length > 2 Then
                main.EvMax.TextoDNF(Left(FisMsgDynamic.ToString, AnchoCarro))
                If FisMsgDynamic.Length > AnchoCarro Then
                    main.EvMax.TextoDNF(Mid(FisMsgDynamic.ToString, AnchoCarro + 1, AnchoCarro))
                End If
            End If
            If mensajeNuevo.Length > 1 Then
                main.EvMax.TextoDNF(Left(mensajeNuevo, AnchoCarro))
            End If
            Respuesta = main.EvMax.CerrarCF()
            System.Threading.Thread.Sleep(100)
            ' If closing fails, a further payment of 1 labelled "Completar pago" is added and
            ' CerrarCF is tried once more. The document is cancelled only if that also fails.
            If Not Respuesta Then
                Respuesta = main.EvMax.PagoCF(Left("Completar pago", 20), Replace(My_Formati(1, decRen, 0), ",", ""), 1)
                If Respuesta Then Respuesta = main.EvMax.CerrarCF()
                If Not Respuesta Then VMAX_CancelDF() : Return False
            End If

            If Not PFNerror Then Return True Else Return False
        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            VMAX_CancelDF()
            PFNerror = True
            Return False
        End Try
    End Function
End Class
