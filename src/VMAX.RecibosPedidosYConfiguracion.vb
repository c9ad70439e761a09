' Drives a fiscal printer through main.EvMax. It reads status flags, opens the cash drawer, writes
' to the customer display, reprints audit memory, and sets the printer clock, header lines and
' footer lines. It also prints non-fiscal documents: operator reports, payment receipts and order
' slips. Every printout follows one order of calls: AbrirDNF opens the document, TextoDNF sends
' one line at a time, and CerrarDNF closes it; an exception partway through calls VMAX_CancelDNF
' instead. Failures come back as False rather than being thrown, and values such as Mone, IDpais,
' YoSoy and decTot are read rather than passed in.
Partial Public Class VMAX

    ''' <summary>
    ''' Returns True when the memory flag, the date flag or both are set, and shows a message box
    ''' for each one; error_a counts them, so both messages can appear in one call. Any error sets
    ''' PFNerror to True, and nothing in this method clears it again.
    ''' </summary>
    Private Function VMAX_Errores() As Boolean
        Dim result As Boolean = main.EvMax.LeeEstatus
        Dim error_a As Integer = 0

        If main.EvMax.ErrorMemoriaFiscal = True Then
            MsgBox("¡Error en memoria fiscal!", MsgBoxStyle.Exclamation, "Memoria Fiscal")
            error_a = error_a + 1
        End If

        If main.EvMax.ErrorFecha = True Then
            MsgBox("¡Error en fecha de la Impresora!", MsgBoxStyle.Exclamation, "Fecha de Impresora")
            error_a = error_a + 1
        End If

        If error_a = 0 Then
            Return False
        Else
            PFNerror = True
            Return True
        End If

    End Function

    Public Function VMAX_RJ11() As Boolean
        ' The printer's Boolean answer to the drawer request is returned directly, with 0 as the
        ' argument.
        Return main.EvMax.AbrirGavetaDinero(CShort(0))
    End Function

    ''' <summary>
    ''' isizes is the printed line width in characters: separators are isizes dashes and
    ''' single-column lines are cut to isizes.
    ''' </summary>
    Friend Function VMAX_OPERADOR(ByVal isizes As Short) As Boolean

        Dim resultado As Boolean = False
        resultado = main.EvMax.AbrirDNF()

        ' If the document cannot be opened, nothing has been printed, so the method returns
        ' without cancelling.
        If resultado = False Then
            Return False
        End If

        Try

            main.EvMax.TextoDNF(NombreEmpresa.ToString)
            main.EvMax.TextoDNF(IDpais.ToString & " " & RifEmpresa.ToString)
            main.EvMax.TextoDNF(DirEmpresa.ToString)
            main.EvMax.TextoDNF(TelEmpresa.ToString)
            main.EvMax.TextoDNF("Fecha: " & main.lblfecaja.Text)
            main.EvMax.TextoDNF(StrDup(isizes, "-"))
            main.EvMax.TextoDNF(Left("INFORME OPERADOR " & UsuarioDiario, isizes))
            main.EvMax.TextoDNF(StrDup(isizes, "-"))
            main.EvMax.TextoDNF("Hora de Inicio " & info.Label2.Text)
            main.EvMax.TextoDNF("Hora de Cierre " & main.lblhora.Text)
            main.EvMax.TextoDNF("Fecha de Inicio " & info.Label4.Text)
            main.EvMax.TextoDNF("Fecha de cierre " & main.lblfecaja.Text)
            main.EvMax.TextoDNF("Equipo " & YoSoy)
            main.EvMax.TextoDNF(StrDup(isizes, "-"))
            ' Two-column layout: the description is padded and cut to isizes-18 characters, then
            ' one space, then the text right-aligned in 17 characters; with isizes 40 that gives
            ' 22+1+17 = 40 characters.
            main.EvMax.TextoDNF(Left("Descripción" & Space(isizes), isizes - 18) & " " & Right(Space(17) & "Monto", 17))
            main.EvMax.TextoDNF(StrDup(isizes, "-"))

            ' One line per grid row: column 0 is the description and column 1 the amount. A cell
            ' that CDbl cannot convert throws, which reaches the Catch and cancels the document.
            For p As Integer = 0 To info.db1.RowCount - 1
                main.EvMax.TextoDNF(Left(info.db1(0, p).Value & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(CDbl(info.db1(1, p).Value), "#,##0.00"), 17))
            Next

            ' Both totals are parsed from label and textbox text, so a non-numeric value there
            ' also ends in the Catch.
            main.EvMax.TextoDNF(Left("Totales " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(CDbl(CStr(info.lbltotalventa.Text)), "#,##0.00"), 17))
            main.EvMax.TextoDNF(Left("Totales en Caja " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(CDbl(CStr(info.txtcaja.Text)), "#,##0.00"), 17))

            ' A failed close returns False without calling VMAX_CancelDNF.
            resultado = main.EvMax.CerrarDNF
            If resultado = False Then Return False

            Return True

        Catch ex As Exception
            VMAX_CancelDNF()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' detmon is a tab-separated record read by position: 0 concept, 1 ID, 2 name, 3 identifier, 4
    ''' document number, 5 initial debt, 6 date, 7 and 8 amounts, 9 payment method. A record with
    ''' fewer than ten fields fails on indexing and goes to the Catch.
    ''' </summary>
    Friend Function VMAX_ReciboPago(ByVal detmon As String, ByVal isizes As Short) As Boolean
        Dim resultado As Boolean = False
        resultado = main.EvMax.AbrirDNF()

        If resultado = False Then Return False

        Try

            Dim icor(12) As String
            ' In VB a string compared with Nothing also matches "", so an empty record cancels the
            ' already-open document and returns False.
            If detmon = Nothing Then VMAX_CancelDNF() : Return False

            ' Split returns a new array sized to the record, replacing the 13-element array
            ' declared above.
            icor = Split(detmon, vbTab)

            main.EvMax.TextoDNF("RECIBO")
            main.EvMax.TextoDNF(StrDup(isizes, "-"))
            main.EvMax.TextoDNF("   Hemos recibido de:")

            main.EvMax.TextoDNF(Left(icor(2).ToUpper, isizes))
            main.EvMax.TextoDNF(Left(IDpais.ToString & ": " & icor(3).ToUpper & "  ID " & icor(1), isizes))
            main.EvMax.TextoDNF(Left("Por concepto de: " & icor(0).ToUpper, isizes))
            main.EvMax.TextoDNF(Left("Documento #: " & icor(4).ToUpper & " Por " & Mone.ToString & icor(8), isizes))
            main.EvMax.TextoDNF(Left("Deuda Inicial " & Mone.ToString & icor(5).ToUpper & ", Del: " & icor(6), isizes))

            Dim deubang As Double
            Dim deudac As Double

            ' The current-debt line is printed only when field 7 is numeric; a non-numeric field 8
            ' counts as 0. Example: "150" and "40" print 110, rounded to decTot decimals.
            If IsNumeric(icor(7)) Then
                deubang = CDbl(icor(7))

                If IsNumeric(icor(8)) Then
                    deudac = CDbl(icor(8))
                Else
                    deudac = 0
                End If
                'Actualizar Deuda antes de impresion
                main.EvMax.TextoDNF(Left("Deuda Actual " & Mone.ToString & Math.Round(deubang - deudac, decTot), isizes))
            End If

            main.EvMax.TextoDNF("                       ")
            main.EvMax.TextoDNF(Left("Forma de Pago: " & icor(9).ToUpper, isizes))
            main.EvMax.TextoDNF("     ")
            main.EvMax.TextoDNF("Firma")
            main.EvMax.TextoDNF("Sello")

            resultado = main.EvMax.CerrarDNF
            If resultado = False Then Return False

            Return True

        Catch ex As Exception
            VMAX_CancelDNF()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints the same receipt layout as VMAX_ReciboPago, with the same field positions, debt
    ''' calculation and error handling.
    ''' </summary>
    Friend Function VMAX_ReciboPos(ByVal detmon As String, ByVal isizes As Short) As Boolean
        Dim resultado As Boolean = False
        resultado = main.EvMax.AbrirDNF()

        If resultado = False Then Return False

        Try

            Dim icor(12) As String
            If detmon = Nothing Then VMAX_CancelDNF() : Return False

            icor = Split(detmon, vbTab)

            main.EvMax.TextoDNF("RECIBO")
            main.EvMax.TextoDNF(StrDup(isizes, "-"))
            main.EvMax.TextoDNF("   Hemos recibido de:")

            main.EvMax.TextoDNF(Left(icor(2).ToUpper, isizes))
            main.EvMax.TextoDNF(Left(IDpais.ToString & ": " & icor(3).ToUpper & "  ID " & icor(1), isizes))
            main.EvMax.TextoDNF(Left("Por concepto de: " & icor(0).ToUpper, isizes))
            main.EvMax.TextoDNF(Left("Documento #: " & icor(4).ToUpper & " Por " & Mone.ToString & icor(8), isizes))
            main.EvMax.TextoDNF(Left("Deuda Inicial " & Mone.ToString & icor(5).ToUpper & ", Del: " & icor(6), isizes))

            Dim deubang As Double
            Dim deudac As Double

            If IsNumeric(icor(7)) Then
                deubang = CDbl(icor(7))

                If IsNumeric(icor(8)) Then
                    deudac = CDbl(icor(8))
                Else
                    deudac = 0
                End If
                'Actualizar Deuda antes de impresion
                main.EvMax.TextoDNF(Left("Deuda Actual " & Mone.ToString & Math.Round(deubang - deudac, decTot), isizes))
            End If

            main.EvMax.TextoDNF("                       ")
            main.EvMax.TextoDNF(Left("Forma de Pago: " & icor(9).ToUpper, isizes))
            main.EvMax.TextoDNF("     ")
            main.EvMax.TextoDNF("Firma")
            main.EvMax.TextoDNF("Sello")

            resultado = main.EvMax.CerrarDNF
            If resultado = False Then Return False

            Return True

        Catch ex As Exception
            VMAX_CancelDNF()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints an order slip; only npedido, n1, n2, n3 and isizes appear on it.
    ''' </summary>
    Friend Function VMAX_Pedidos(ByVal npedido As String, ByVal n1 As String, ByVal n2 As String,
                                ByVal n3 As String, ByVal n4 As String, ByVal n5 As String,
                                ByVal n6 As String, ByVal isizes As Short) As Boolean

        Dim resultado As Boolean = False
        resultado = main.EvMax.AbrirDNF()

        If resultado = False Then Return False

        Try

            main.EvMax.TextoDNF("PEDIDO #: " & npedido)
            main.EvMax.TextoDNF(StrDup(isizes, "-"))

            ' A non-numeric n1 is replaced by "0", so the CDbl below cannot throw on it.
            If Not IsNumeric(n1) Then n1 = CStr(0)
            main.EvMax.TextoDNF(Left("TOTAL: " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(CDbl(n1), "#,##0.00"), 17))

            main.EvMax.TextoDNF(Left(IDpais.ToString & ": " & n2, isizes))
            main.EvMax.TextoDNF(Left("CLIENTE: " & n3, isizes))
            main.EvMax.TextoDNF("EQUIPO: " & YoSoy)

            resultado = main.EvMax.CerrarDNF()
            ' On a failed close, VMAX_StatusEstado is called before returning False, which the
            ' receipt and report methods do not do.
            If resultado = False Then VMAX_StatusEstado() : Return False
            Return True

        Catch ex As Exception
            VMAX_CancelDNF()
            Return False
        End Try
    End Function

    Public Function VMAX_Visor(ByVal linea1str As String, ByVal Linea2str As String, Optional ByVal opt As Integer = 4) As Boolean
        ' The display takes one 40-character string: the first line is padded to exactly 20
        ' characters so the second always starts at character 21. Example: "ab" and "cd" send
        ' "ab", 18 spaces, then "cd".
        Dim newLine As String = Left(linea1str & Space(20), 20)
        Dim secondLine As String = Left(Linea2str, 20)

        Try
            ' The display text is sent with "2" as the second argument, and the printer's answer
            ' is returned.
            If main.EvMax.TextoVisor(newLine & secondLine, CStr(2)) = True Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function

    Friend Function VMAX_Auditoria(ByVal desde As String, ByVal hasta As String, ByVal eltipo As Short) As Boolean
        Dim resultado As Boolean
        Dim TipoCierre As Short
        ' eltipo values 1 to 4 pass through unchanged; any other value becomes 0.
        If eltipo = 1 Then
            TipoCierre = 1
        ElseIf eltipo = 2 Then
            TipoCierre = 2
        ElseIf eltipo = 3 Then
            TipoCierre = 3
        ElseIf eltipo = 4 Then
            TipoCierre = 4
        Else
            TipoCierre = 0
        End If

        ' Only desde is sent to ReimpresionMA, with 0 as its middle argument; an empty desde
        ' returns False without contacting the printer.
        If desde <> "" Then
            resultado = main.EvMax.ReimpresionMA(TipoCierre, CShort(0), desde)
            Return resultado
        Else
            Return False
        End If

    End Function

    Friend Function VMAX_CambiarFecha(ByVal cfecha As String, ByVal chora As String) As Boolean
        Dim Respuesta As Boolean

        Try

            ' Slashes are removed, then the first four and the last four characters are kept, so
            ' an eight-digit day-month-year date keeps all its digits, while a longer string loses
            ' its middle characters.
            cfecha = Replace(cfecha, "/", "")
            cfecha = Left(cfecha, 4) & Right(cfecha, 4)

            ' Colons are removed and only the first four digits are kept, so hours, minutes and
            ' seconds become hours and minutes.
            chora = Replace(chora, ":", "")
            chora = Left(chora, 4)

            Respuesta = main.EvMax.EstableceFechaHora(cfecha, chora)
            ' The calling thread waits 700 ms after every attempt, whatever the printer answered.
            Threading.Thread.Sleep(700)

            If Respuesta = True Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' Any exception shows the same generic message and returns False.
            MsgBox("Ha ocurrido un error", MsgBoxStyle.Information, "Respuesta de Impresora")
            Return False
        End Try
    End Function

    Friend Function VMAX_CambiarEncabezados(ByVal t1 As String, ByVal t2 As String, ByVal t3 As String, ByVal t4 As String,
                                           ByVal t5 As String, ByVal t6 As String, ByVal t7 As String, ByVal t8 As String, ByVal isizes As Short) As Boolean
        Dim resultado As Boolean

        ' Header slot 1 is written first; if that write fails, no other slot is written.
        resultado = main.EvMax.GrabarEncabezado(CShort(1), Left(t1, isizes))

        If resultado = True Then

            ' Slots 2 to 6 are each attempted. And does not short-circuit and the call is on its
            ' left, so a failed slot makes the result False but later slots are still written.
            ' Each text is cut to isizes characters.
            resultado = main.EvMax.GrabarEncabezado(CShort(2), Left(t2, isizes)) And resultado
            resultado = main.EvMax.GrabarEncabezado(CShort(3), Left(t3, isizes)) And resultado
            resultado = main.EvMax.GrabarEncabezado(CShort(4), Left(t4, isizes)) And resultado
            resultado = main.EvMax.GrabarEncabezado(CShort(5), Left(t5, isizes)) And resultado
            resultado = main.EvMax.GrabarEncabezado(CShort(6), Left(t6, isizes)) And resultado

            Return resultado
        Else
            Return False
        End If
    End Function

    'PIE DE PAGINA
    Friend Function VMAX_CambiarPiedePagina(ByVal t1 As String, ByVal t2 As String, ByVal t3 As String, ByVal t4 As String,
                                            ByVal t5 As String, ByVal t6 As String, ByVal t7 As String, ByVal t8 As String, ByVal isizes As Short) As Boolean
        Dim resultado As Boolean

        ' Footer slots 1 to 4 follow the same rule: if slot 1 fails nothing else is written,
        ' otherwise every later slot is attempted and any failure makes the result False.
        resultado = main.EvMax.GrabarCola(CShort(1), Left(t1, isizes))

        If resultado = True Then

            resultado = main.EvMax.GrabarCola(CShort(2), Left(t2, isizes)) And resultado
            resultado = main.EvMax.GrabarCola(CShort(3), Left(t3, isizes)) And resultado
            resultado = main.EvMax.GrabarCola(CShort(4), Left(t4, isizes)) And resultado

            Return resultado
        Else
            Return False
        End If
    End Function

End Class
