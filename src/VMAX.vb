' Drives a fiscal printer through the object held in main.EvMax: it opens and closes the serial
' port, reads the printer's counters, date and serial, checks the printer date against the
' program's date, and prints a complete fiscal invoice from a DataGridView. State is shared
' through class-level fields. Vmax_Funciones fills Pfdate, pftime, SerialMaquinaN and the next
' document numbers, and VMAX_fechaPrinter then compares Pfdate with the program date, so it must
' run after a successful Vmax_Funciones. VMAX_Legal clears PFNerror at the start and sets it on
' any failure, so callers can read why it returned False.
Imports System.Threading
Partial Public Class VMAX
    'Comunicacion:--------------------------

    Friend Sub VMAX_Inicia()
        ' Closing first lets a reopen start from a known state; VMAX_Closeport swallows
        ' exceptions, so closing a port that is not open does not stop the open, and the Boolean
        ' from VMAX_OpenPort is discarded here.
        VMAX_Closeport()
        VMAX_OpenPort()
    End Sub

    ''' <summary>
    ''' Returns True only when the port opens and LeeDatosFiscales succeeds; any exception becomes
    ''' False.
    ''' </summary>
    Friend Function VMAX_OpenPort() As Boolean
        Dim strPuerto As String
        Dim pp As String = PFpuerto.ToString

        ' Maps "COM1".."COM6" to 1..6; any other name, for example "COM9", falls back to port 1.
        Select Case pp
            Case "COM1"
                strPuerto = 1
            Case "COM2"
                strPuerto = 2
            Case "COM3"
                strPuerto = 3
            Case "COM4"
                strPuerto = 4
            Case "COM5"
                strPuerto = 5
            Case "COM6"
                strPuerto = 6
            Case Else
                strPuerto = 1
        End Select

        Try
            main.EvMax.NPuerto = CInt(strPuerto)
            main.EvMax.AbrirPuerto()
            If main.EvMax.LeeDatosFiscales Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function

    Friend Sub VMAX_Closeport()
        Try
            main.EvMax.CerrarPuerto()
        Catch ex As Exception

        End Try
    End Sub

    Friend Function Vmax_Funciones(ByVal hp22 As Short) As Boolean
        Try
            ' Nothing else is refreshed unless LeeZ succeeds; lAZz becomes the read counter plus
            ' one, so a rNumZ of "41" gives 42.
            If main.EvMax.LeeZ() Then
                lAZz = Val(main.EvMax.rNumZ) + 1
                main.EvMax.LeeDatosFiscales()
                ' Each buffer is cleared before the append so it holds only the newly read value.
                Pfdate.Length = 0
                Pfdate.Append(main.EvMax.FechaMaquinaFiscal)
                pftime.Length = 0
                pftime.Append(main.EvMax.HoraMaquinaFiscal)
                SerialMaquinaN.Length = 0
                SerialMaquinaN.Append(main.EvMax.Serial)

                ' hp22 selects the document type: 0 gives the next invoice number (last opened
                ' plus one, so "123" gives 124), 1 the next credit note, and any other value fixes
                ' the debit number at 1.
                If hp22 = 0 Then
                    NFacturaGeneral = Val(main.EvMax.UltimoCFAbierto) + 1
                    NControlft = NFacturaGeneral
                ElseIf hp22 = 1 Then
                    NCreditoGeneral = Val(main.EvMax.UltimaNCAbierta) + 1
                    NControlft = NCreditoGeneral
                Else
                    NDebitogeneral = 1
                    NControlft = NDebitogeneral
                End If
                Return True
            Else
                ' Clearing the date here makes a later VMAX_fechaPrinter report a communication
                ' error instead of comparing a stale date.
                Pfdate.Length = 0
                pftime.Length = 0
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Friend Function VMAX_fechaPrinter() As Boolean
        Hoyes.Length = 0
        ' Builds the program date as ddMMyyyy so it can be compared character for character with
        ' Pfdate.
        Hoyes.Append(Format(CDate(eformatTime(main.lblfecaja.Text)), "dd") & Format(CDate(eformatTime(main.lblfecaja.Text)), "MM") & Format(CDate(eformatTime(main.lblfecaja.Text)), "yyyy"))
        AhoraEs.Length = 0
        AhoraEs.Append(CStr(TimeOfDay))
        ' Reformats Pfdate as dd/MM/yyyy for the message; when Pfdate is empty every slice is
        ' empty and the result is "//", which the test below treats as no communication.
        Dim alola As String = Left(Pfdate.ToString, 2) & "/" & Mid(Pfdate.ToString, 3, 2) & "/" & Mid(Pfdate.ToString, 5, 4)

        If Pfdate.ToString <> Hoyes.ToString Then
            If Left(alola, 2) = "//" Then
                MsgBox("¡No Existe comunicación Activa con la Impresora Fiscal!" & vbNewLine & "¡Verifique que este encendida y correctamente conectada!", MsgBoxStyle.Critical, "Error de Comunicación")
            Else
                MsgBox("La Fecha de la Impresora fiscal no coincide con la fecha del programa" & vbNewLine & "Impresora fiscal: " & alola & vbNewLine & "Fecha de Programa: " & main.lblfecaja.Text & vbNewLine & "Deben coincidir las fechas para facturar", MsgBoxStyle.Critical, "Error de Fecha")
            End If
            Return False
        Else
            Return True
        End If
    End Function

    Friend Function VMAX_Legal(ByVal det_Pago As String,
                           ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String,
                           ByVal Transporte As String, ByVal CajasBul As String,
                           ByVal OtroLoco As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As String,
                           ByVal nota1 As String,
                           ByVal nota2 As String) As Boolean

        Dim Iiva1 As Double = Nothing
        Dim Iiva2 As Double = Nothing
        Dim Iiva3 As Double = Nothing
        Dim Iexento As Double = Nothing


        Dim DatiFLinea As DataGridView = Obji

        PFNerror = False

        ' Any pending error reported by VMAX_Errores stops the invoice before a document is
        ' opened.
        If VMAX_Errores() Then
            Return False
        End If

        ' A nonzero status cancels the open document first; if that cancel fails, no new invoice
        ' is attempted.
        If VMAX_StatusEstado <> 0 Then
            If Not VMAX_CancelDF() Then
                Return False
            End If
        End If

        Dim ComentCF As Boolean
        Dim AnchoCarro1 As Short
        ' In VB an empty string compares equal to Nothing, so an empty id opens the document
        ' without client data; otherwise the name is cut to 120 characters and the id to 12.
        If cii = Nothing Then
            ComentCF = main.EvMax.AbrirCF
        Else
            ComentCF = main.EvMax.AbrirCF(Left(clinti, 120), Left(cii, 12), "", "", "", "", "")
        End If
        ' The line width comes from the printer when available; a blank or zero width (Val gives
        ' 0) falls back to 40 characters below.
        If main.EvMax.ObtenerCW Then
            AnchoCarro1 = Val(Trim(main.EvMax.s_AnchoCarro))
        End If

        If AnchoCarro1 <= 0 Then
            AnchoCarro1 = 40
        End If
        If Not ComentCF Then
            VMAX_CancelDF()
            PFNerror = True
            Return False
        End If
        ' An address longer than one line prints as two lines, for example 55 characters at width
        ' 40 gives characters 1-40 then 41-55; anything beyond two lines is dropped.
        If diri <> Nothing Then
            main.EvMax.TextoDNF(Left(diri.ToUpper, AnchoCarro1))
            If diri.Length > AnchoCarro1 Then
                main.EvMax.TextoDNF(Mid(diri, AnchoCarro1 + 1, AnchoCarro1))
            End If
        End If
        If tili <> Nothing Then
            main.EvMax.TextoDNF("Telf." & Left(tili.ToUpper, AnchoCarro1))
        End If
        main.EvMax.TextoDNF(Left(mensajeNuevo, AnchoCarro1))

        If Not IsContribuyente Then
            main.EvMax.TextoDNF(ElTipo_Contribuyente(MyContribuyentE, MyCodeCountry))
        End If

        If Cond_pago = True Then
            main.EvMax.TextoDNF(Left("CREDITO, Vence: " & FechaVence, AnchoCarro1))
        Else
            main.EvMax.TextoDNF("VENTA DE CONTADO")
        End If


        main.EvMax.TextoDNF(StrDup(AnchoCarro1, "-"))
        Dim Lcant As String
        Dim LPrec As Double
        Dim Ltota As Double
        Dim LIiva As String

        Try
            ' Grid columns read here: 0 quantity, 2 description, 3 unit price, 5 tax tag; each
            ' line total also adds to one of four tax bases used for the discount.
            For l = 0 To DatiFLinea.Rows.Count - 1
                LPrec = DatiFLinea.Item(3, l).Value
                Ltota = LPrec * CDbl(DatiFLinea.Item(0, l).Value)
                If CDbl(DatiFLinea.Item(0, l).Value) <= 0 Then Ltota = 0
                ' Tax tags map to printer letters: IVA1 G, IVA2 R, IVA3 A, EXENTO E; an unknown
                ' tag is treated as IVA1.
                If DatiFLinea.Item(5, l).Value = "IVA1" Then
                    LIiva = "G"
                    Iiva1 += Ltota
                ElseIf DatiFLinea.Item(5, l).Value = "IVA2" Then
                    LIiva = "R"
                    Iiva2 += Ltota
                ElseIf DatiFLinea.Item(5, l).Value = "IVA3" Then
                    LIiva = "A"
                    Iiva3 += Ltota
                ElseIf DatiFLinea.Item(5, l).Value = "EXENTO" Then
                    LIiva = "E"

                    Iexento += Ltota
                Else
                    LIiva = "G"
                    Iiva1 += Ltota
                End If

                ' A quantity of zero or less prints the description as text only and adds nothing
                ' to a tax base above.
                If CDbl(DatiFLinea.Item(0, l).Value) <= 0 Then
                    main.EvMax.TextoDNF(Left(CStr(DatiFLinea.Item(2, l).Value), 48))
                Else
                    ComentCF = False
                    ' The description is padded with spaces, then cut to exactly 20 characters.
                    Dim Larg As Integer = 20
                    Lcant = Format(CDbl(DatiFLinea.Item(0, l).Value), "0.000")

                    ' Commas are stripped from the formatted numbers, so with a comma decimal
                    ' separator a quantity of 2 is sent as "2000".
                    ComentCF = main.EvMax.Item(
                Left(DatiFLinea.Item(2, l).Value & Space(Larg), Larg),
                                 Replace(Lcant, ",", ""),
                                 Replace(Format(LPrec, "0.00"), ",", ""), LIiva, 1)
                    ' A failed line only raises PFNerror; the loop keeps sending lines and the
                    ' whole document is cancelled after the loop.
                    If Not ComentCF Then
                        PFNerror = True
                    End If



                End If

            Next l
            ' The surcharge is sent as one extra item of quantity 1 with the exempt letter E,
            ' labelled with its percentage.
            If Tot_Recargo > 0 Then

                Dim pRec As String = Format(prRec, "00.00")
                Dim Mont1 As String = Format(1, "0.000")
                ComentCF = False
                ComentCF = main.EvMax.Item(Left("SERVICIO (" & pRec & " %)" & Space(20), 20), Replace(Mont1, ",", ""), Replace(My_Formati(Tot_Recargo, decRen, 0), ",", ""), "E", 1)
                If Not ComentCF Then
                    PFNerror = True
                End If

            End If

            If PFNerror Then
                VMAX_CancelDF()
                ' Exit Function in a Boolean function returns False.
                Exit Function
            End If
            ''-----------------1-Descuento----------------

            If prdes > 0 Then
                Dim Pdesc As String = Format(prdes, "00.00")
                Dim Referbase As String() = New String(4) {}
                ' Each base gets the same percentage, for example a base of 200 at 10 % gives
                ' "20.00"; the printer receives the amounts in the order exempt, G, R, A.
                Referbase(0) = Replace((Format((Iiva1 * prdes) / 100, "0.00")), ",", "")
                Referbase(1) = Replace((Format((Iiva2 * prdes) / 100, "0.00")), ",", "")
                Referbase(2) = Replace(Format((Iiva3 * prdes) / 100, "0.00"), ",", "")
                Referbase(3) = Replace(Format((Iexento * prdes) / 100, "0.00"), ",", "")

                ComentCF = main.EvMax.DescuentoCF("Descuento " & Pdesc & " %", Referbase(3), Referbase(0), Referbase(1), Referbase(2))
                If Not ComentCF Then
                    ComentCF = VMAX_CancelDF()
                    PFNerror = True
                    Return False
                End If
            End If
            ''-----------------2-Subtotal----------------

            ComentCF = main.EvMax.SubTotal

            If Not ComentCF Then
                ComentCF = VMAX_CancelDF()
                PFNerror = True

                Return False
            End If
            If PFNerror Then
                VMAX_CancelDF()
                Exit Function
            End If
            Dim Comment As String = ""
            Try
                Dim llinea1 As String() = New String(14) {}
                ' Fields 10 and 11 of the pipe-separated text form a comment; with fewer than 12
                ' fields the index error is caught and the comment stays empty.
                llinea1 = Split(OtroLoco, "|")
                Comment = Reemp(llinea1(10)) + " " + Reemp(llinea1(11))
            Catch ex As Exception
            End Try


            ' On credit the payment line carries the full amount due, whatever Mipago1 held.
            If Cond_pago = True Then
                Mipago1 = MontoApagar
            End If
            ' A failed payment cancels the document and returns False without setting PFNerror.
            ComentCF = main.EvMax.PagoCF(Left(det_Pago, 20), Replace(My_Formati(Mipago1, decRen, 0), ",", ""), 1)
            If Not ComentCF Then
                VMAX_CancelDF()
                Return False
            End If

            ' Trailer texts print only above a minimum length; FisMsgDynamic can take two lines
            ' and mensajeNuevo, already printed in the header, is printed again.
            If Comment.Length > 5 Then
                ComentCF = main.EvMax.TextoDNF(Left(Comment, AnchoCarro1))
            End If
            If FisMsgDynamic.Length > 2 Then
                main.EvMax.TextoDNF(Left(FisMsgDynamic.ToString, AnchoCarro1))
                If FisMsgDynamic.Length > AnchoCarro1 Then
                    main.EvMax.TextoDNF(Mid(FisMsgDynamic.ToString, AnchoCarro1 + 1, AnchoCarro1))
                End If
            End If

            If mensajeNuevo.Length > 1 Then
                main.EvMax.TextoDNF(Left(mensajeNuevo, AnchoCarro1))
            End If
            ComentCF = main.EvMax.CerrarCF

            Thread.Sleep(100)

            ' A failed close returns False without a cancel call.
            If Not ComentCF Then
                Return False
            End If

            If Not PFNerror Then
                Return True
            Else
                Return False

            End If

        Catch ex As Exception
            ' Any exception while building the document shows a message, cancels the printer
            ' document and flags PFNerror.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            VMAX_CancelDF()
            PFNerror = True
            Return False
        End Try
    End Function

End Class
