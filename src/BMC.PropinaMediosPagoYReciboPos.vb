' Builds and sends printer command strings for a tip receipt and a payment receipt, and turns
' payment method names into coded payment strings for invoices and for credit or debit notes. Each
' receipt function sends a series of SendCmd calls sharing lerror and fus: a header with its own
' prefix, lines prefixed "800" and clipped to the width, and a final "810" command whose result
' becomes the return value. The two payment functions only build strings, matching the method name
' against Prod_listados.DevMedioPagoSTR entries to pick a three-character code.
Imports JalvaFen.NFiscal
Partial Public Class BMC

    ''' <summary>
    ''' Prints a tip receipt with the recipient nmeson, the date, the current time and the document
    ''' number. Only the header send and the final "810" send are checked; results of the lines
    ''' between them are overwritten in BMCresult and do not stop printing.
    ''' </summary>
    Friend Function BMC_Propina(ByVal nmeson As String, ByVal Totalpropina As Double, ByVal fechaemite As String, ByVal ndoc As String, ByVal isizes As Integer) As Boolean
        Dim BMCresult As Boolean = False
        Dim nerror As Long = 0
        Dim lerror As Long = 0
        Dim fus As Long = 0

        Try

            ' If the header is rejected, nothing else is sent.
            BMCresult = SendCmd(lerror, fus, "80¡" & Left(":: RECIBI PROPINA ::", isizes))
            If BMCresult = False Then
                Return False
            End If
            BMCresult = SendCmd(lerror, fus, "800" & StrDup(isizes, "-"))
            BMCresult = SendCmd(lerror, fus, "800" & Left(" Fecha: " & fechaemite, isizes))
            ' The time comes from the system clock at print time, in 12-hour form with an AM/PM
            ' designator, not from fechaemite.
            BMCresult = SendCmd(lerror, fus, "800" & Left("  Hora: " & Format(TimeOfDay, "hh:mm tt"), isizes))
            BMCresult = SendCmd(lerror, fus, "800" & Left("Recibe: " & nmeson, isizes))
            BMCresult = SendCmd(lerror, fus, "800" & StrDup(isizes, "-"))
            ' Totalpropina uses the default Double-to-string conversion, so 12.5 prints as 12.5
            ' rather than 12.50, and Left can cut off a long total.
            BMCresult = SendCmd(lerror, fus, "800" & Left("Total Propina " & Mone.ToString & " " & Totalpropina, isizes))
            BMCresult = SendCmd(lerror, fus, "800" & Left("Por documento # " & ndoc, isizes))

            BMCresult = SendCmd(lerror, fus, "800" & "  ")

            BMCresult = SendCmd(lerror, fus, "810" & "   ")
            If BMCresult = False Then
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            ' An exception during the sequence cancels the pending printer transaction before
            ' returning False.
            BMC_CancelTR()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the payment code string for an invoice. FormadePago is a "|"-separated list whose
    ''' even positions 0 to 22 hold amounts. Every call reads positions 10 and 12, and the last
    ''' branch reads up to 22. With too few fields the indexing throws, and nothing here catches it.
    ''' </summary>
    Private Function BMC_MediosdePagosFacturas(ByVal MedioP As String, ByVal FormadePago As String, ByVal Mipago As Double, ByVal MontoPagado As Double) As String
        Dim comando As New Text.StringBuilder
        Dim pagosalida() As String = New String(24) {}
        pagosalida = Split(FormadePago, "|")
        Dim detalleP As String = Reemp(pagosalida(10))
        Dim detalleNC As String = Reemp(pagosalida(12))

        Dim mediodepago As New Prod_listados
        Dim Status As String
        ' Exact payment with a method other than entry 10 returns only the code: "111" for entry
        ' 0, "101" to "109" for entries 1 to 9, and "101" for an unknown name.
        If MedioP <> mediodepago.DevMedioPagoSTR(10) And Mipago = MontoPagado Then

            Select Case MedioP
                Case mediodepago.DevMedioPagoSTR(0)
                    Status = "111"
                Case mediodepago.DevMedioPagoSTR(1)
                    Status = "101"
                Case mediodepago.DevMedioPagoSTR(2)
                    Status = "102"
                Case mediodepago.DevMedioPagoSTR(3)
                    Status = "103"
                Case mediodepago.DevMedioPagoSTR(4)
                    Status = "104"
                Case mediodepago.DevMedioPagoSTR(5)
                    Status = "105"
                Case mediodepago.DevMedioPagoSTR(6)
                    Status = "106"
                Case mediodepago.DevMedioPagoSTR(7)
                    Status = "107"
                Case mediodepago.DevMedioPagoSTR(8)
                    Status = "108"
                Case mediodepago.DevMedioPagoSTR(9)
                    Status = "109"
                Case mediodepago.DevMedioPagoSTR(10)
                    Status = "110"
                Case Else
                    Status = "101"
            End Select
            comando.Append(Status)
            Return comando.ToString
        ElseIf MedioP <> mediodepago.DevMedioPagoSTR(10) And Mipago > MontoPagado Then

            Select Case MedioP
                Case mediodepago.DevMedioPagoSTR(0)
                    Status = "211" & Replace(Format(Mipago, "0000000000.00"), ",", "")
                Case mediodepago.DevMedioPagoSTR(1)
                    Status = "201" & Replace(Format(Mipago, "0000000000.00"), ",", "")
                Case mediodepago.DevMedioPagoSTR(2)
                    Status = "202" & Replace(Format(Mipago, "0000000000.00"), ",", "")
                Case mediodepago.DevMedioPagoSTR(3)
                    Status = "203" & Replace(Format(Mipago, "0000000000.00"), ",", "")
                Case mediodepago.DevMedioPagoSTR(4)
                    Status = "204" & Replace(Format(Mipago, "0000000000.00"), ",", "")
                Case mediodepago.DevMedioPagoSTR(5)
                    Status = "205" & Replace(Format(Mipago, "0000000000.00"), ",", "")
                Case mediodepago.DevMedioPagoSTR(6)
                    Status = "206" & Replace(Format(Mipago, "0000000000.00"), ",", "")
                Case mediodepago.DevMedioPagoSTR(7)
                    Status = "207" & Replace(Format(Mipago, "0000000000.00"), ",", "")
                Case mediodepago.DevMedioPagoSTR(8)
                    Status = "208" & Replace(Format(Mipago, "0000000000.00"), ",", "")
                Case mediodepago.DevMedioPagoSTR(9)
                    Status = "209" & Replace(Format(Mipago, "0000000000.00"), ",", "")
                Case mediodepago.DevMedioPagoSTR(10)
                    Status = "210" & Replace(Format(Mipago, "0000000000.00"), ",", "")
                Case Else
                    Status = "201" & Replace(Format(Mipago, "0000000000.00"), ",", "")
            End Select
            comando.Append(Status)
            Return comando.ToString
        Else
            ' This branch runs for entry 10 or when Mipago is below MontoPagado. It sums the even
            ' positions except 6 and rounds to two decimals. CDbl parses with the current culture
            ' and throws on an empty or non-numeric field.
            Dim acumulado As Double = Math.Round(CDbl(pagosalida(0)) + CDbl(pagosalida(2)) + CDbl(pagosalida(4)) + 0 + CDbl(pagosalida(8)) + CDbl(pagosalida(10)) + _
                                                 CDbl(pagosalida(12)) + CDbl(pagosalida(14)) + CDbl(pagosalida(16)) + CDbl(pagosalida(18)) + CDbl(pagosalida(20)) + CDbl(pagosalida(22)), 2)
            Dim Sobrante As Double

            ' Any shortfall is added to position 0. For example, fields 0 = 50 and 2 = 30, the
            ' rest 0, and MontoPagado 100 give acumulado 80 and Sobrante 20. Position 0 becomes
            ' 70, and the output is a 201 line for 70 and a 202 line for 30.
            If acumulado < MontoPagado Then
                Sobrante = MontoPagado - acumulado
                ' String plus Double is numeric addition here, so the field text is parsed,
                ' increased and stored back as text.
                pagosalida(0) += Sobrante
            End If

            ' One line is written per positive amount, each ending in a newline, in the order 0,
            ' 2, 4, 12, 22, 10, 14, 16, 18 with codes 201 to 209. Positions 8 and 20 count toward
            ' acumulado but get no line. If every amount is zero or less, an empty string is
            ' returned.
            If pagosalida(0) > 0 Then
                Status = "201" & Replace(Format(CDbl(pagosalida(0)), "0000000000.00"), ",", "") & vbNewLine
                comando.Append(Status)
            End If
            If pagosalida(2) > 0 Then
                Status = "202" & Replace(Format(CDbl(pagosalida(2)), "0000000000.00"), ",", "") & vbNewLine
                comando.Append(Status)
            End If
            If pagosalida(4) > 0 Then
                Status = "203" & Replace(Format(CDbl(pagosalida(4)), "0000000000.00"), ",", "") & vbNewLine
                comando.Append(Status)
            End If
            If pagosalida(12) > 0 Then
                Status = "204" & Replace(Format(CDbl(pagosalida(12)), "0000000000.00"), ",", "") & vbNewLine
                comando.Append(Status)
            End If
            If pagosalida(22) > 0 Then
                Status = "205" & Replace(Format(CDbl(pagosalida(22)), "0000000000.00"), ",", "") & vbNewLine
                comando.Append(Status)
            End If
            If pagosalida(10) > 0 Then
                Status = "206" & Replace(Format(CDbl(pagosalida(10)), "0000000000.00"), ",", "") & vbNewLine
                comando.Append(Status)
            End If
            If pagosalida(14) > 0 Then
                Status = "207" & Replace(Format(CDbl(pagosalida(14)), "0000000000.00"), ",", "") & vbNewLine
                comando.Append(Status)
            End If
            If pagosalida(16) > 0 Then
                Status = "208" & Replace(Format(CDbl(pagosalida(16)), "0000000000.00"), ",", "") & vbNewLine
                comando.Append(Status)
            End If
            If pagosalida(18) > 0 Then
                Status = "209" & Replace(Format(CDbl(pagosalida(18)), "0000000000.00"), ",", "") & vbNewLine
                comando.Append(Status)
            End If
            Return comando.ToString
        End If

    End Function

    ''' <summary>
    ''' Returns the credit or debit note code. It is "f" plus the same two digits as the invoice
    ''' codes (11 for entry 0, 01 to 10 for entries 1 to 10, 01 otherwise), followed by Mipago
    ''' formatted as 0000000000.00 with commas removed. No comparison with a paid total is made.
    ''' </summary>
    Private Function BMC_MediosdePagosNCD(ByVal MedioP As String, ByVal Mipago As Double) As String
        Dim mediodepago As New Prod_listados
        Dim Status As String
        Select Case MedioP
            Case mediodepago.DevMedioPagoSTR(0)
                Status = "f11" & Replace(Format(Mipago, "0000000000.00"), ",", "")
            Case mediodepago.DevMedioPagoSTR(1)
                Status = "f01" & Replace(Format(Mipago, "0000000000.00"), ",", "")
            Case mediodepago.DevMedioPagoSTR(2)
                Status = "f02" & Replace(Format(Mipago, "0000000000.00"), ",", "")
            Case mediodepago.DevMedioPagoSTR(3)
                Status = "f03" & Replace(Format(Mipago, "0000000000.00"), ",", "")
            Case mediodepago.DevMedioPagoSTR(4)
                Status = "f04" & Replace(Format(Mipago, "0000000000.00"), ",", "")
            Case mediodepago.DevMedioPagoSTR(5)
                Status = "f05" & Replace(Format(Mipago, "0000000000.00"), ",", "")
            Case mediodepago.DevMedioPagoSTR(6)
                Status = "f06" & Replace(Format(Mipago, "0000000000.00"), ",", "")
            Case mediodepago.DevMedioPagoSTR(7)
                Status = "f07" & Replace(Format(Mipago, "0000000000.00"), ",", "")
            Case mediodepago.DevMedioPagoSTR(8)
                Status = "f08" & Replace(Format(Mipago, "0000000000.00"), ",", "")
            Case mediodepago.DevMedioPagoSTR(9)
                Status = "f09" & Replace(Format(Mipago, "0000000000.00"), ",", "")
            Case mediodepago.DevMedioPagoSTR(10)
                Status = "f10" & Replace(Format(Mipago, "0000000000.00"), ",", "")
            Case Else
                Status = "f01" & Replace(Format(Mipago, "0000000000.00"), ",", "")
        End Select
        Return Status
    End Function

    ''' <summary>
    ''' Prints a payment receipt from detmon, a tab-separated record of at least ten fields. Field 2
    ''' is the payer, 1 and 3 identify them, 0 is the concept, 4 the document, and 5 and 6 the
    ''' initial debt and the value after "Del:". Field 8 is printed with the document and subtracted
    ''' from 7, and 9 is the payment method.
    ''' </summary>
    Friend Function BMC_ReciboPos(ByVal detmon As String, ByVal isizes As Short) As Boolean
        Dim BMCresult As Boolean = False
        Dim lerror As Long = 0
        Dim fus As Long = 0
        ' Split replaces this 13-slot array with one sized to the actual field count.
        Dim detped(0 To 12) As String
        Try

            Dim NetAm, Amorti As Double

            ' Comparing a String with Nothing using = also matches the empty string, so both exit
            ' without printing and return the default False.
            If detmon = Nothing Then
                Exit Function
            Else
                detped = Split(detmon, vbTab)

                BMCresult = SendCmd(lerror, fus, "80$" & "RECIBO")
                If BMCresult = False Then
                    Return False
                End If
                SendCmd(lerror, fus, "800" & StrDup(isizes, "-"))

                SendCmd(lerror, fus, "800" & "   Hemos recibido de:")

                SendCmd(lerror, fus, "80*" & Left(detped(2).ToUpper, isizes))
                SendCmd(lerror, fus, "800" & Left(IDpais.ToString & ": " & detped(3).ToUpper & "  ID " & detped(1), isizes))
                SendCmd(lerror, fus, "800" & Left("Por concepto de: " & detped(0).ToUpper, isizes))
                SendCmd(lerror, fus, "800" & Left("Documento #: " & detped(4).ToUpper & " Por " & Mone.ToString & detped(8), isizes))
                SendCmd(lerror, fus, "800" & Left("Deuda Inicial " & Mone.ToString & detped(5).ToUpper & ", Del: " & detped(6), isizes))
                ' The current debt line prints only when field 7 is numeric, and a non-numeric
                ' field 8 counts as zero. For example, 500 and 120 print 380, rounded to decTot
                ' decimals.
                If IsNumeric(detped(7)) Then
                    NetAm = CDbl(detped(7))
                    If IsNumeric(detped(8)) Then
                        Amorti = CDbl(detped(8))
                    Else
                        Amorti = 0
                    End If
                    SendCmd(lerror, fus, "80*" & Left("Deuda Actual " & Mone.ToString & Math.Round(NetAm - Amorti, decTot), isizes))
                End If
                SendCmd(lerror, fus, "800" & "                       ")
                SendCmd(lerror, fus, "800" & Left("Forma de Pago: " & detped(9).ToUpper, isizes))
                SendCmd(lerror, fus, "800" & "     ")
                SendCmd(lerror, fus, "800" & "Firma")
                SendCmd(lerror, fus, "800" & "Sello")

                'Bajar todo el papel 
                BMCresult = SendCmd(lerror, fus, "810" & "   ")
                ' On a failed final send, the printer status is read before returning False.
                If BMCresult = False Then
                    BMC_ReadStatus()
                    Return False
                Else
                    Return True
                End If
            End If


        Catch ex As Exception
            ' Too few fields or any other exception shows a message box, cancels the printer
            ' transaction and returns False.
            MsgBox("Ocurrió un Error en documento", MsgBoxStyle.Critical, "Error al imprimir")
            BMC_CancelTR()
            Return False
        End Try
    End Function

End Class
