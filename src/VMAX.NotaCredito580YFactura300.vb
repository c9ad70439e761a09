' Prints two kinds of fiscal document on the fiscal printer reached through main.EvMax: a credit
' note that cites an earlier invoice, and a sale invoice. Both methods take the same path: check
' for errors and printer state, open the document with the customer's data, print header text,
' send each grid row as an item with a tax category, add any service charge, apply a percentage
' discount split by category, request the subtotal and close. The shared PFNerror flag is set by
' failed steps and read before later ones. A failed open, item, discount, subtotal, payment or
' close step leads to VMAX_CancelDF and a False result. Only the invoice registers a payment
' before closing.
Imports System
Imports System.Threading
Imports System.IO.Ports
Imports System.Data.OleDb
Imports Microsoft.VisualBasic
Imports AxTM_FISCALLib
Imports DordaBex_Class
Imports MySql.Data.MySqlClient

Partial Public Class VMAX
    ''' <summary>
    ''' Returns True only when the close succeeds and PFNerror is still False. The grid is read by
    ''' column index: 0 is the quantity, 2 the description, 3 the unit price and 5 the tax label.
    ''' </summary>
    Friend Function VMAX_LegNotaCR_term(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean
        Dim Objeto As DataGridView = CType(Obji, DataGridView)
        Dim MMONTO_NetoG1 As Double = 0
        Dim MMONTO_NetoR2 As Double = 0
        Dim MMONTO_NetoA3 As Double = 0
        Dim MMONTO_NetoE As Double = 0
        Dim imprimiendoNC As Boolean
        ' PFNerror is class-level and is checked after the item loop and at the end, so it is
        ' cleared first to keep a flag from an earlier document from failing this one.
        PFNerror = False
        VMAX_LegNotaCR_term = False
        ' When VMAX_Errores reports a problem, nothing has been opened yet, so the method returns
        ' False without cancelling.
        If VMAX_Errores() Then
            Exit Function
        End If
        ' A nonzero status is handled by cancelling the current document before opening a new one.
        ' If that cancel fails, the method gives up.
        If VMAX_StatusEstado() <> 0 Then
            If Not VMAX_CancelDF() Then
                VMAX_LegNotaCR_term = False
                Exit Function
            End If
        End If
        ' With no id, the customer fields are sent as "N/A". Otherwise the name is cut to 120
        ' characters and the id to 16. Slashes are removed from nota2 before it is sent, so
        ' "1/2/3" becomes "123".
        If cii = Nothing Then
            imprimiendoNC = main.EvMax.AbrirCF_2("N/A", "N/A", "D", nota1, serialprt1, Replace(nota2, "/", ""))
        Else
            imprimiendoNC = main.EvMax.AbrirCF_2(Left(clinti, 120), Left(cii, 16), "D", nota1, serialprt1, Replace(nota2, "/", ""))
        End If

        ' If the printer refuses to open the note, it is cancelled and the flag is set so the
        ' caller sees the failure.
        If Not imprimiendoNC Then
            VMAX_CancelDF()
            PFNerror = True
            VMAX_LegNotaCR_term = False
            Exit Function
        End If

        Dim AnchoCarro As Int16
        ' The carriage width comes from the printer as text. If the query fails or Val gives 0 or
        ' less, 40 columns is used instead.
        If main.EvMax.ObtenerCW() Then AnchoCarro = Val(Trim(main.EvMax.s_AnchoCarro))
        If AnchoCarro <= 0 Then AnchoCarro = 40
        ' Every header line is cut to the carriage width so that the printer does not receive a
        ' line longer than the paper.
        main.EvMax.TextoDNF(Left("Factura Afectada: " & nota1 & " del " & nota2, AnchoCarro))
        main.EvMax.TextoDNF(Left("Serial de Impresora. " & serialprt1, AnchoCarro))
        ' The address is printed on at most two lines. With a width of 40 and a 95-character
        ' address, line one holds characters 1–40 in upper case, line two holds 41–80 as written,
        ' and 81–95 are not printed.
        If diri <> Nothing Then
            main.EvMax.TextoDNF(Left(diri.ToUpper, AnchoCarro))
            If (diri.Length) > AnchoCarro Then
                main.EvMax.TextoDNF(Mid(diri, AnchoCarro + 1, AnchoCarro))
            End If
        End If
        If tili <> Nothing Then
            ' The "Telf." prefix is added after the phone number is cut to the width, so the text
            ' sent can be up to five characters longer than the width.
            main.EvMax.TextoDNF("Telf." & Left(tili.ToUpper, AnchoCarro))
        End If
        ' mensajeNuevo is printed here in the header and again before the close when it is longer
        ' than one character.
        main.EvMax.TextoDNF(Left(mensajeNuevo, AnchoCarro))

        ' The salesperson line is printed only when the name is longer than two characters.
        If vendedor.Length > 2 Then
            main.EvMax.TextoDNF(Left("Vendedor: " & vendedor, AnchoCarro))
        End If

        '------------------ S T A T U S -----------------
        If Not IsContribuyente Then
            ' The contributor-type line is printed only when IsContribuyente is False.
            main.EvMax.TextoDNF(ElTipo_Contribuyente(MyContribuyentE, MyCodeCountry))
        End If

        ' Credit sales print the due date, and cash sales print a fixed label.
        If Cond_pago Then
            main.EvMax.TextoDNF(Left("CREDITO, Vence: " & FechaVence, AnchoCarro))
        Else
            main.EvMax.TextoDNF("VENTA DE CONTADO")
        End If

        main.EvMax.TextoDNF(StrDup(AnchoCarro, "-"))

        '**************************DETALLE DE LA FACTURA**************************************************
        Dim prix As Double
        Dim CAT As String
        Dim monto As Double
        Try
            Dim i As Int32
            For i = 0 To Objeto.Rows.Count - 1
                ' The line amount is price times quantity. For example, quantity 2 at 10.50 adds
                ' 21.00 to the bucket of that row's category. A cell that CDbl cannot convert
                ' raises an exception, which the Catch below handles.
                prix = CDbl(Objeto.Item(3, i).Value)
                monto = prix * CDbl(Objeto.Item(0, i).Value)
                If CDbl(Objeto.Item(0, i).Value) <= 0 Then monto = 0

                ' The tax label maps to the category letter sent to the printer and picks the
                ' running net bucket. Any label other than the four known ones is treated as "G",
                ' the same as IVA1.
                If Objeto.Item(5, i).Value = "IVA1" Then
                    CAT = "G"
                    MMONTO_NetoG1 = MMONTO_NetoG1 + monto
                ElseIf Objeto.Item(5, i).Value = "IVA2" Then
                    CAT = "R"
                    MMONTO_NetoR2 = MMONTO_NetoR2 + monto
                ElseIf Objeto.Item(5, i).Value = "IVA3" Then
                    CAT = "A"
                    MMONTO_NetoA3 = MMONTO_NetoA3 + monto
                ElseIf Objeto.Item(5, i).Value = "EXENTO" Then
                    CAT = "E"
                    MMONTO_NetoE = MMONTO_NetoE + monto
                Else
                    CAT = "G"
                    MMONTO_NetoG1 = MMONTO_NetoG1 + monto
                End If

                ' Rows with zero or negative quantity print their description as plain text and
                ' are not sent as items. They add nothing to the tax bucket above.
                If CDbl(Objeto.Item(0, i).Value) <= 0 Then
                    ' This text is cut at a fixed 48 characters, not at the carriage width. The
                    ' GoTo skips the item call.
                    main.EvMax.TextoDNF(Left(Objeto.Item(2, i).Value, 48))
                    GoTo qsigue

                End If


                imprimiendoNC = False
                Dim Acortara As Integer = 20
                Dim Obsoleto1 As String = Format(CDbl(Objeto.Item(0, i).Value), "0.000")
                ' The description is padded with spaces and then cut, so it is always exactly 20
                ' characters. The quantity is sent with three decimals and the price with two, for
                ' example "2.000" and "10.50", with commas removed.
                imprimiendoNC = main.EvMax.ItemDev(Left(Objeto.Item(2, i).Value & Space(Acortara), Acortara), Replace(Obsoleto1, ",", ""), Replace((Format(prix, "0.00")), ",", ""), CAT, 1)
                ' A rejected item only sets the flag, so the loop goes on. The cancel happens once
                ' after the loop.
                If Not imprimiendoNC Then
                    PFNerror = True
                End If
qsigue:
            Next i

            If Tot_Recargo > 0 Then
                ' The service charge goes in as one exempt ("E") item with quantity 1.000 and
                ' price Tot_Recargo. A rate of 5 is shown in the label as "05.00".
                Dim serv As String = Format(prRec, "00.00")
                Dim cant As String = Format(1, "0.000")
                imprimiendoNC = False
                imprimiendoNC = main.EvMax.ItemDev(Left("SERVICIO (" & serv & " %)", 20 & Space(20)), Replace(cant, ",", ""), Replace(Format(Tot_Recargo, "0.00"), ",", ""), "E", 1)
                If Not imprimiendoNC Then
                    PFNerror = True
                End If

            End If

            ' Any item or service-charge failure cancels the note here, before the discount and
            ' subtotal are sent.
            If PFNerror Then
                VMAX_CancelDF()
                Exit Function
            End If

            '*****************************************
            If prdes > 0 Then

                imprimiendoNC = False
                Dim des As String = Format(prdes, "00.00")
                ' Each bucket's share of the discount is bucket × prdes / 100. A G bucket of 200
                ' at 10 % gives "20.00". The four amounts are passed exempt first, then G, R and
                ' A.
                Dim MontoDesc1 As String = Replace(Format(((MMONTO_NetoG1 * prdes) / 100), "0.00"), ",", "")
                Dim MontoDesc2 As String = Replace(Format(((MMONTO_NetoR2 * prdes) / 100), "0.00"), ",", "")
                Dim MontoDesc3 As String = Replace(Format(((MMONTO_NetoA3 * prdes) / 100), "0.00"), ",", "")
                Dim MontoDesc4 As String = Replace(Format(((MMONTO_NetoE * prdes) / 100), "0.00"), ",", "")
                imprimiendoNC = main.EvMax.DescuentoCF("Descuento " & des & " %", MontoDesc4, MontoDesc1, MontoDesc2, MontoDesc3)
                If Not imprimiendoNC Then
                    imprimiendoNC = VMAX_CancelDF()
                    PFNerror = True
                    VMAX_LegNotaCR_term = False
                    Exit Function
                End If
            End If

            '*****************************************
            imprimiendoNC = main.EvMax.SubTotal()

            ' If the subtotal is rejected, the note is cancelled, and the close is never
            ' attempted.
            If Not imprimiendoNC Then
                imprimiendoNC = VMAX_CancelDF()
                PFNerror = True
                VMAX_LegNotaCR_term = False
                Exit Function
            End If

            Thread.Sleep(200)

            If PFNerror Then
                VMAX_CancelDF()
                Exit Function
            End If

            ' On the credit note the payment description is printed only as text, and no payment
            ' is registered with the printer.
            main.EvMax.TextoDNF(Left(det_Pago, AnchoCarro))

            If mensajeNuevo.Length > 1 Then
                main.EvMax.TextoDNF(Left(mensajeNuevo, AnchoCarro))
            End If

            ' Closing is the last printer step. If it fails, the note is cancelled and False is
            ' returned even when no earlier step failed.
            imprimiendoNC = main.EvMax.CerrarCF_ConRetorno()
            Thread.Sleep(100)
            If Not imprimiendoNC Then
                VMAX_CancelDF()
                VMAX_LegNotaCR_term = False
                Exit Function
            End If
            If Not PFNerror Then
                VMAX_LegNotaCR_term = True
            Else
                VMAX_LegNotaCR_term = False
            End If
        Catch ex As Exception
            ' Any exception inside the detail section, such as a non-numeric grid cell, shows this
            ' message, cancels the document and returns False.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            VMAX_CancelDF()
            PFNerror = True
            VMAX_LegNotaCR_term = False
        End Try
qsalir:
    End Function

    ''' <summary>
    ''' Prints a sale invoice by the same steps as the credit note. The differences are that items
    ''' are sent with Item, not ItemDev, and that a payment is registered before closing. Extra text
    ''' lines from OtroLoco and FisMsgDynamic are also printed.
    ''' </summary>
    Friend Function VMAX_Legal300(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As String, ByVal nota1 As String, ByVal nota2 As String) As Boolean
        Dim Objeto As DataGridView = CType(Obji, DataGridView)
        Dim MMONTO_NetoG1 As Double = 0
        Dim MMONTO_NetoR2 As Double = 0
        Dim MMONTO_NetoA3 As Double = 0
        Dim MMONTO_NetoE As Double = 0
        PFNerror = False
        VMAX_Legal300 = False
        If VMAX_Errores() Then
            Exit Function
        End If
        If VMAX_StatusEstado() <> 0 Then
            If Not VMAX_CancelDF() Then
                VMAX_Legal300 = False
                Exit Function
            End If
        End If
        Dim imprimiendo22 As Boolean
        If cii = Nothing Then
            ' With no id, the document is opened with no customer data at all. Otherwise the name
            ' is cut to 120 characters and the id to 12, and the reference fields are left empty.
            imprimiendo22 = main.EvMax.AbrirCF_2()
        Else
            imprimiendo22 = main.EvMax.AbrirCF_2(Left(clinti, 120), Left(cii, 12), "", "", "", "")
        End If
        Dim AnchoCarro As Int16
        If main.EvMax.ObtenerCW() Then AnchoCarro = Val(Trim(main.EvMax.s_AnchoCarro))
        If AnchoCarro <= 0 Then AnchoCarro = 40
        ' The open result is checked only after the width query, but a failure still cancels
        ' before any text is sent.
        If Not imprimiendo22 Then
            VMAX_CancelDF()
            PFNerror = True
            VMAX_Legal300 = False
            Exit Function
        End If
        If diri <> Nothing Then
            main.EvMax.TextoDNF(Left(diri.ToUpper, AnchoCarro))
            If (diri.Length) > AnchoCarro Then
                main.EvMax.TextoDNF(Mid(diri, AnchoCarro + 1, AnchoCarro))
            End If
        End If
        If tili <> Nothing Then
            main.EvMax.TextoDNF("Telf." & Left(tili.ToUpper, AnchoCarro))
        End If
        main.EvMax.TextoDNF(Left(mensajeNuevo, AnchoCarro))
        '------------------ S T A T U S -----------------
        If Not IsContribuyente Then
            main.EvMax.TextoDNF(ElTipo_Contribuyente(MyContribuyentE, MyCodeCountry))
        End If

        If Cond_pago Then
            main.EvMax.TextoDNF(Left("CREDITO, Vence: " & FechaVence, AnchoCarro))
        Else
            main.EvMax.TextoDNF("VENTA DE CONTADO")
        End If

        main.EvMax.TextoDNF(StrDup(AnchoCarro, "-"))

        '**************************DETALLE DE LA FACTURA**************************************************
        Dim prix As Double
        Dim CAT As String
        Dim monto As Double
        Try
            Dim i As Int32
            For i = 0 To Objeto.Rows.Count - 1
                prix = CDbl(Objeto.Item(3, i).Value)
                monto = prix * CDbl(Objeto.Item(0, i).Value)
                If CDbl(Objeto.Item(0, i).Value) <= 0 Then monto = 0
                ' The tax-label mapping and buckets work as on the credit note, and unknown labels
                ' go to "G".
                If Objeto.Item(5, i).Value = "IVA1" Then
                    CAT = "G"
                    MMONTO_NetoG1 = MMONTO_NetoG1 + monto
                ElseIf Objeto.Item(5, i).Value = "IVA2" Then
                    CAT = "R"
                    MMONTO_NetoR2 = MMONTO_NetoR2 + monto
                ElseIf Objeto.Item(5, i).Value = "IVA3" Then
                    CAT = "A"
                    MMONTO_NetoA3 = MMONTO_NetoA3 + monto
                ElseIf Objeto.Item(5, i).Value = "EXENTO" Then
                    CAT = "E"
                    MMONTO_NetoE = MMONTO_NetoE + monto
                Else
                    CAT = "G"
                    MMONTO_NetoG1 = MMONTO_NetoG1 + monto
                End If
                If CDbl(Objeto.Item(0, i).Value) <= 0 Then
                    main.EvMax.TextoDNF(Left(Objeto.Item(2, i).Value, 48))
                    GoTo qsgi

                End If
                imprimiendo22 = False
                Dim Acortara As Integer = 20
                Dim Obsoleto1 As String = Format(CDbl(Objeto.Item(0, i).Value), "0.000")
                ' The item is sent in the same 20-character description, three-decimal quantity
                ' and two-decimal price form as on the credit note.
                imprimiendo22 = main.EvMax.Item(Left(Objeto.Item(2, i).Value & Space(Acortara), Acortara), Replace(Obsoleto1, ",", ""), Replace((Format(prix, "0.00")), ",", ""), CAT, 1)
                If Not imprimiendo22 Then
                    PFNerror = True
                End If
qsgi:
            Next i
            If Tot_Recargo > 0 Then
                Dim serv As String = Format(prRec, "00.00")
                Dim cant As String = Format(1, "0.000")
                imprimiendo22 = False
                ' The service-charge amount is formatted by My_Formati with decRen, not by a fixed
                ' "0.00" pattern. The label is padded and then cut to 20 characters.
                imprimiendo22 = main.EvMax.Item(Left("SERVICIO (" & serv & " %)" & Space(20), 20), Replace(cant, ",", ""), Replace(My_Formati(Tot_Recargo, decRen, 0), ",", ""), "E", 1)
                If Not imprimiendo22 Then
                    PFNerror = True
                End If
            End If

            If PFNerror Then
                VMAX_CancelDF()
                Exit Function
            End If
            '*****************************************
            If prdes > 0 Then
                imprimiendo22 = False
                Dim des As String = Format(prdes, "00.00")
                Dim detdes(4) As String
                ' The discount is split the same way as on the credit note: each bucket × prdes /
                ' 100, passed in the order exempt, G, R, A.
                detdes(0) = Replace(Format(((MMONTO_NetoG1 * prdes) / 100), "0.00"), ",", "")
                detdes(1) = Replace(Format(((MMONTO_NetoR2 * prdes) / 100), "0.00"), ",", "")
                detdes(2) = Replace(Format(((MMONTO_NetoA3 * prdes) / 100), "0.00"), ",", "")
                detdes(3) = Replace(Format(((MMONTO_NetoE * prdes) / 100), "0.00"), ",", "")
                imprimiendo22 = main.EvMax.DescuentoCF("Descuento " & des & " %", detdes(3), detdes(0), detdes(1), detdes(2))

                ' As on the credit note, a rejected discount here cancels the invoice.
                If Not imprimiendo22 Then
                    imprimiendo22 = VMAX_CancelDF()
                    PFNerror = True
                    VMAX_Legal300 = False
                    Exit Function
                End If
            End If

            '*****************************************

            imprimiendo22 = main.EvMax.SubTotal()
            ' A rejected subtotal cancels the invoice before any payment is sent.
            If Not imprimiendo22 Then
                imprimiendo22 = VMAX_CancelDF()
                PFNerror = True
                VMAX_Legal300 = False
                Exit Function
            End If

            If PFNerror Then
                VMAX_CancelDF()
                Exit Function
            End If
            Dim CajasBultos As String = ""
            Try
                Dim detNota(14) As String
                ' OtroLoco is split on "|". Fields 10 and 11 are passed through Reemp and joined
                ' with a space. When there are fewer than 12 fields, the exception is swallowed
                ' and CajasBultos stays empty.
                detNota = Split(OtroLoco, "|")
                CajasBultos = Reemp(detNota(10)) & " " & Reemp(detNota(11))
            Catch ex As Exception

            End Try

            ' A credit sale registers the full MontoApagar as the payment, while a cash sale uses
            ' Mipago1 as given. The description is cut to 20 characters.
            If Cond_pago Then
                Mipago1 = MontoApagar
            End If
            imprimiendo22 = main.EvMax.PagoCF(Left(det_Pago, 20), Replace((Format(Mipago1, "0.00")), ",", ""), 1)

            ' If the payment is rejected, the invoice is cancelled. Payment is required before the
            ' closing text and the close.
            If Not imprimiendo22 Then
                VMAX_CancelDF()
                VMAX_Legal300 = False
                Exit Function
            End If
            ' The boxes/packages line is printed only when it is longer than five characters, so a
            ' lone joining space or very short fields print nothing.
            If CajasBultos.Length > 5 Then
                main.EvMax.TextoDNF(Left(CajasBultos, AnchoCarro))
            End If
            ' FisMsgDynamic is printed on up to two lines, the same way as the address.
            If FisMsgDynamic.Length > 2 Then
                main.EvMax.TextoDNF(Left(FisMsgDynamic.ToString, AnchoCarro))
                If FisMsgDynamic.Length > AnchoCarro Then
                    main.EvMax.TextoDNF(Mid(FisMsgDynamic.ToString, AnchoCarro + 1, AnchoCarro))
                End If
            End If

            If mensajeNuevo.Length > 1 Then
                main.EvMax.TextoDNF(Left(mensajeNuevo, AnchoCarro))
            End If

            ' As on the credit note, a failed close cancels and returns False. Otherwise the
            ' result depends only on PFNerror.
            imprimiendo22 = main.EvMax.CerrarCF_ConRetorno()
            Thread.Sleep(100)
            If Not imprimiendo22 Then
                VMAX_CancelDF()
                VMAX_Legal300 = False
                Exit Function
            End If
            If Not PFNerror Then
                VMAX_Legal300 = True
            Else
                VMAX_Legal300 = False
            End If
        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            VMAX_CancelDF()
            PFNerror = True
            VMAX_Legal300 = False
        End Try
qsalir:
    End Function

End Class
