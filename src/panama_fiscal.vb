' Drives a fiscal printer through the tfhkt object: it opens the port, reads the printer's date
' and counters, builds fiscal invoices and credit or debit notes as command files, and prints
' other documents one line at a time with SendCmd. The fiscal documents check the shared PFNerror
' flag, which the port and status methods set. Pam_BIO_ReadStatus and Pam_BIO_StatusErroR turn
' printer error codes into messages, and Pam_BIO_CancelTR abandons a transaction.
' Pam_BIO_funciones fills Pfdate, SerialMaquinaN and the next document numbers.
' Pam_BIO_fechaPrinter and the report file names then read them, so the expected order is OpenPort
' (or Inicia), then funciones, then fechaPrinter, then the documents.
Imports System.Text
Public Class panama_fiscal
    ''' <summary>
    ''' Closes first and then opens the port named by PFpuerto. PFNerror is reset to False and
    ''' becomes True only when OpenFpctrl reports failure. A True flag then blocks the three fiscal
    ''' document methods until something clears it.
    ''' </summary>
    Public Sub Pam_BIO_OpenPort()
        PFNerror = False
        tfhkt.CloseFpctrl()
        Dim RTA_1 As Boolean = tfhkt.OpenFpctrl(PFpuerto.ToString)
        If RTA_1 = False Then
            If RTA_1 = False Then
                PFNerror = True
            End If
        End If
    End Sub

    Public Sub Pam_BIO_Closeport()
        tfhkt.CloseFpctrl()
    End Sub

    ''' <summary>
    ''' Sends one raw command. Success clears PFNerror. A failed send leaves the flag as it was, so
    ''' a failure here does not by itself mark an error.
    ''' </summary>
    Public Sub Pam_BIO_Enviar(ByVal loct As String)
        Dim RTA_1 As Boolean = tfhkt.SendCmd(loct)
        If RTA_1 = True Then
            PFNerror = False
        End If
    End Sub

    ''' <summary>
    ''' Fills shared values from one printer status fetch: Pfdate (date digits), pftime,
    ''' SerialMaquinaN, lAZz (closure counter plus one) and the next number for the document kind in
    ''' hp22. hp22 0 means invoice, 1 credit note and any other value debit note. Each next number
    ''' is the printer's last counter plus one. When CheckFprinter fails nothing is updated, and a
    ''' message appears only if PFNerror was already True.
    ''' </summary>
    Public Sub Pam_BIO_funciones(ByVal hp22 As Short)
        Dim Hoy As String
        Dim BtRta As Boolean
        Dim doce As Integer
        BtRta = tfhkt.CheckFprinter()
        If BtRta = True Then
            ' getS1PrinterData refreshes S1Estado1, so every value read below comes from this
            ' single status fetch.
            Call tfhkt.getS1PrinterData()
            ' The shape of the printer date string depends on the culture. The check on the fourth
            ' character of these five decides whether 10 or 8 characters are kept before the
            ' slashes are removed.
            Hoy = Right(Left(tfhkt.S1Estado1.getCurrentPrinterDateTime.ToString, 10), 5)
            ' Example: "05/03/2024 14:30:00" gives "/2024", whose fourth character is "2", so 10
            ' characters are kept and Pfdate becomes "05032024". "05/03/24 14:30:00" gives "/24
            ' 1", whose fourth character is a space, so 8 characters are kept and Pfdate becomes
            ' "050324". Pam_BIO_fechaPrinter depends on these 8- or 6-digit results.
            If Not Mid(Hoy, 4, 1) = " " Then
                ' Setting Length to 0 empties the shared builder, so the new date replaces an
                ' earlier one instead of being appended to it.
                Pfdate.Length = 0
                Pfdate.Append(Replace(Trim(Left(tfhkt.S1Estado1.getCurrentPrinterDateTime.ToString, 10)), "/", ""))
            Else
                Pfdate.Length = 0
                Pfdate.Append(Replace(Trim(Left(tfhkt.S1Estado1.getCurrentPrinterDateTime.ToString, 8)), "/", ""))
            End If
            pftime.Length = 0
            pftime.Append(Trim(tfhkt.S1Estado1.getCurrentPrinterDateTime.TimeOfDay.ToString))
            SerialMaquinaN.Length = 0
            SerialMaquinaN.Append(tfhkt.S1Estado1.getRegisteredMachineNumber.ToString)
            doce = tfhkt.S1Estado1.getDailyClosureCounter
            ' Example: a closure counter of 41 stores 42 in lAZz.
            lAZz = Val(doce.ToString) + 1
            If hp22 = 0 Then
                doce = tfhkt.S1Estado1.getLastInvoiceNumber
                NFacturaGeneral = Val(doce.ToString) + 1
                ' NControlft always receives the same number as the counter chosen by hp22, so
                ' callers can read one value whatever the document kind.
                NControlft = NFacturaGeneral
            ElseIf hp22 = 1 Then
                doce = tfhkt.S1Estado1.getLastNCNumber
                NCreditoGeneral = Val(doce.ToString) + 1
                NControlft = NCreditoGeneral
            Else
                doce = tfhkt.S1Estado1.getLastNDNumber
                NDebitogeneral = Val(doce.ToString) + 1
                NControlft = NDebitogeneral
            End If
        Else
            If PFNerror = True Then
                MsgBox("No hay comunicación con la impresora Fiscal", MsgBoxStyle.Critical, "Error de comunicación")
                PFNerror = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Compares Pfdate with the program date in main.lblfecaja after "/" and "-" are stripped, so
    ''' Pam_BIO_funciones must have filled Pfdate first. Returns True only on an exact digit match.
    ''' Otherwise it shows a message and ends with the Boolean default, False. Both dates must use
    ''' the same field order and year length to match.
    ''' </summary>
    Friend Function Pam_BIO_fechaPrinter() As Boolean
        Dim Miopcion As String
        Hoyes.Length = 0
        Hoyes.Append(Replace(Replace(main.lblfecaja.Text, "/", ""), "-", ""))
        AhoraEs.Length = 0
        ' AhoraEs is refreshed with the current time of day; the comparison below does not read
        ' it.
        AhoraEs.Append(CStr(TimeOfDay))
        ' Only for the message. Six digits become "05/03/24" from "050324", and longer values take
        ' a 4-character year, so "05032024" becomes "05/03/2024".
        If Pfdate.Length = 6 Then
            Miopcion = Left(Pfdate.ToString, 2) & "/" & Mid(Pfdate.ToString, 3, 2) & "/" & Mid(Pfdate.ToString, 5, 2)
        Else
            Miopcion = Left(Pfdate.ToString, 2) & "/" & Mid(Pfdate.ToString, 3, 2) & "/" & Mid(Pfdate.ToString, 5, 4)
        End If
        If Not Pfdate.ToString = Hoyes.ToString Then
            ' An empty Pfdate yields "//" here, because Left and Mid of empty text give empty
            ' text. That case is reported as lost communication, not as a date mismatch.
            If Left(Miopcion, 2) = "//" Then
                MsgBox("¡No Existe comunicación con la Impresora Fiscal!" & vbNewLine & "¡Verifique que este encendida y Correctamente conectada!", MsgBoxStyle.Critical, "Error de Comunicación " & Pfdate.ToString)
            Else
                MsgBox("La Fecha de la Impresora fiscal no coincide con la fecha del programa" & vbNewLine & "Impresora fiscal: " & Miopcion & vbNewLine & "Fecha de Programa: " & main.lblfecaja.Text & vbNewLine & "Deben coincidir las fechas para facturar", MsgBoxStyle.Critical, "Error de Fecha " & Pfdate.ToString)
            End If
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Builds a fiscal invoice as printer commands, one per line, writes them to
    ''' Others\tosteack.dat under RLocaL and hands the file to SendFileCmd. The order is: customer
    ''' header, message and seller line, payment terms, one line per grid row, optional service
    ''' charge, the "3" line, percentage discount and surcharge, then payment lines. Returns True
    ''' only when the file is accepted. Errors route through Pam_BIO_CancelTR.
    ''' </summary>
    Friend Function Pam_BIO_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, _
                      ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, _
                        ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, _
                        ByVal cii As String, ByVal diri As String, ByVal tili As String, _
                        ByVal FechaEmite As String, ByVal FechaVence As String, _
                        ByVal vendedor As String, ByVal Transporte As String, _
                        ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, _
                        ByVal mensajeNuevo As String, ByVal PedNum As String, ByVal nota1 As String, ByVal nota2 As String) As Boolean

        Dim Milinea As String
        Dim MidgvL As DataGridView = Obji
        Dim MiH4r As New System.Text.StringBuilder
        Dim Reimp1 As Long
        Dim intentos As Integer
        Dim SubTot As Double
        Dim Subtot2 As Double
        Dim veceLe As Short
        Dim BtRta As Boolean
        ' Pam_BIO_ReadStatus returns True when the printer reports a nonzero error code, so True
        ' here marks a failure.
        BtRta = Pam_BIO_ReadStatus()
        If BtRta = True Then
            PFNerror = True
        End If
        Threading.Thread.Sleep(400)
        ' This also stops on a PFNerror left True by an earlier call, such as a failed port open.
        ' The cancel sent here clears the flag only if that send succeeds.
        If PFNerror = True Then
            Call Pam_BIO_CancelTR()
            Return False
        End If
        'Rutina de Impresión de Factura
        Try


            ' In Visual Basic a Nothing string compares equal to "", so an absent name and an
            ' empty one both take the blank-header branch. The id goes on a "jR" line cut to 20
            ' characters and the name on a "jS" line cut to 40.
            If clinti <> Nothing Then
                MiH4r.Append("jR" & Left(UCase(cii), 20) & vbNewLine)
                MiH4r.Append("jS" & Left(UCase(clinti), 40) & vbNewLine)
                ' veceLe starts at 0, so the first extra numbered line is "j1". Example: a
                ' 55-character name sends 40 characters on "jS" and the remaining 15 on "j1".
                If clinti.Length > 40 Then
                    veceLe = veceLe + 1
                    MiH4r.Append("j" & veceLe & Mid(UCase(LTrim(clinti)), 41, 40) & vbNewLine)
                End If
                'VERIFICA SI HAY DIRECCION para imprimir
                If Not diri = Nothing Then
                    ' The address follows its label and is cut to 40 characters. Characters 41 to
                    ' 80 go on the next numbered line, and each line takes the next veceLe value.
                    veceLe = veceLe + 1
                    MiH4r.Append("j" & veceLe & "Direccion: " & Left(diri, _
                                                                       40) & vbNewLine)
                    If diri.Length > 40 Then
                        veceLe = veceLe + 1
                        MiH4r.Append("j" & veceLe & Mid(diri, 41, 40) & vbNewLine)
                    End If
                End If
                'VERIFICA SI HAY TELEFONO para imprimir
                If Not tili = Nothing Then
                    veceLe = veceLe + 1
                    ' The label counts toward the 40-character cut, so the phone itself keeps at
                    ' most 30 characters.
                    MiH4r.Append("j" & veceLe & Left("Telefono: " & tili, 40) & vbNewLine)
                End If
            Else
                ' With no client, blank id and name lines are still sent so the header keeps the
                ' same shape.
                MiH4r.Append("jR" & Left(UCase("        "), 20) & vbNewLine)
                MiH4r.Append("jS" & Left(UCase("        "), 40) & vbNewLine)
                If Len(clinti) > 40 Then
                    veceLe = veceLe + 1
                    MiH4r.Append("j" & veceLe & Mid(UCase(LTrim(clinti)), 41, 40) & vbNewLine)
                End If
            End If

            Dim VariaoDos As String = ""
            ' The message keeps its first 17 characters plus a space. The seller part is added
            ' only when vendedor is longer than 2 characters, and it is cut to 14 characters
            ' including "Vend: ". vendedor must not be Nothing: reading its Length would throw
            ' into the Catch, which cancels the document.
            VariaoDos = Left(mensajeNuevo, 17) & " "
            If Not vendedor.Length <= 2 Then
                VariaoDos = VariaoDos & Left("Vend: " & vendedor, 14)
            End If
            veceLe = veceLe + 1
            ' Only this line formats veceLe with two digits. Example: with no extra header lines
            ' it is "j01"; after one address line the address is "j1" and this line is "j02".
            MiH4r.Append("j" & Format(veceLe, "00") & VariaoDos & vbNewLine)
            'FORMA DE PAGO: CONTADO
            If Cond_pago = True Then
                veceLe = veceLe + 1
                MiH4r.Append("j" & veceLe & Left("VENTA A CREDITO, VENCE EL: " & _
                                    FechaVence, 38) & vbNewLine)
            Else
                veceLe = veceLe + 1
                MiH4r.Append("j" & veceLe & Left("FORMA DE PAGO: CONTADO", 38) & vbNewLine)
            End If

            ' Each grid row becomes one line. Column 5 picks the tax prefix: "EXENTO" and unknown
            ' classes give a space, "IVA1" gives "!", "IVA2" a double quote and "IVA3" "#". Column
            ' 0 holds the quantity, 3 the unit price, 2 the description, and 1 a code that is
            ' prefixed when fis1 is set.
            For lerDB = 0 To MidgvL.Rows.Count - 1
                If MidgvL(5, lerDB).Value = "EXENTO" Then
                    Milinea = " "
                ElseIf MidgvL(5, lerDB).Value = "IVA1" Then
                    Milinea = "!"
                ElseIf MidgvL(5, lerDB).Value = "IVA2" Then
                    Milinea = Chr(34)
                ElseIf MidgvL(5, lerDB).Value = "IVA3" Then
                    Milinea = "#"
                Else
                    Milinea = " "
                End If
                SubTot = CDbl(MidgvL(3, lerDB).Value)
                Subtot2 = SubTot * CDbl(MidgvL(0, lerDB).Value)
                ' Rows with zero or negative quantity are sent only as their description, cut to
                ' 38 characters, on an "@" line.
                If CDbl(MidgvL(0, lerDB).Value) <= 0 Then
                    MiH4r.Append("@" & Left(MidgvL(2, lerDB).Value, 38) & vbNewLine)
                Else
                    ' Example: price 12.5 formats to "00000012.50" and quantity 2 to "00002.000".
                    ' Without separators these become "0000001250" and "00002000". The line is
                    ' therefore prefix, 10 price digits with 2 implied decimals, 8 quantity digits
                    ' with 3 implied decimals, then text cut to 110. Both "," and "." are removed
                    ' because the decimal separator follows the culture.
                    Dim vcp As String = Format(SubTot, "00000000.00")
                    Dim vczc As String = Format(CDbl(MidgvL(0, lerDB).Value), "00000.000")
                    If fis1 = True Then
                        MiH4r.Append(Milinea & (Replace(Replace(vcp, ",", ""), ".", "")) & (Replace(Replace(vczc, ",", ""), ".", "")) & Left(MidgvL(1, lerDB).Value.ToString & " - " & MidgvL(2, lerDB).Value.ToString.ToUpper, 110) & vbNewLine)
                    Else
                        MiH4r.Append(Milinea & (Replace(Replace(vcp, ",", ""), ".", "")) & (Replace(Replace(vczc, ",", ""), ".", "")) & Left(MidgvL(2, lerDB).Value.ToString.ToUpper, 110) & vbNewLine)
                    End If
                    'garantiaReporte
                    If fis2 = True And MidgvL(7, lerDB).Value <> Nothing Then
                        MiH4r.Append("@ Garantia: " & Left(MidgvL(7, lerDB).Value, 35) & vbNewLine)
                    End If
                End If
            Next
            ' The service charge is sent as one more item, with the blank tax prefix and quantity
            ' 1 ("00001000"). Example: Tot_Recargo 25.5 with prRec 10 gives "
            ' 000000255000001000SERVICIO (10.00 %)". rec3 keeps its decimal point because it is
            ' printed as text.
            If Tot_Recargo > 0.0 Then
                Dim rec3 As String = Format(CDbl(prRec), "00.00")
                Dim rec2 As String = Format(Tot_Recargo, "00000000.00")
                Dim rec1 As String = Format(1, "00000.000")
                MiH4r.Append(" " & Replace(Replace(rec2, ",", ""), ".", "") & Replace(Replace(rec1, ",", ""), ".", "") & "SERVICIO (" & rec3 & " %)" & vbNewLine)
            End If
            ' The "3" line sits after every item and the service line, and before the "p"
            ' percentage lines.
            MiH4r.Append("3" & vbNewLine)
            ' Percentages carry 2 implied decimals. Example: prdes 5 becomes "05.00", then "0500",
            ' giving "p-0500"; a surcharge of 12.5 gives "p+1250". Values of 100 or more give five
            ' digits, because Format does not cut.
            If prdes > 0.0 Then
                Dim rec3 As String = Format(CDbl(prdes), "00.00")
                MiH4r.Append("p" & "-" & Replace(Replace(rec3, ",", ""), ".", "") & vbNewLine)
            End If
            If prRec > 0.0 Then
                Dim rec3 As String = Format(CDbl(prRec), "00.00")
                MiH4r.Append("p" & "+" & Replace(Replace(rec3, ",", ""), ".", "") & vbNewLine)
            End If
            'MEDIOS DE PAGO
            If Cond_pago = True Then
                MiH4r.Append("109")
            Else
                ' MontoApagar is the amount due and Mipago1 the amount paid. Their relation picks
                ' the payment form in Pam_BIO_MediosdePagosFacturas.
                MiH4r.Append(Pam_BIO_MediosdePagosFacturas(det_Pago, OtroLoco, Mipago1, MontoApagar).ToString)
            End If

            ' All three fiscal document methods use file number 1 and the same file name. The file
            ' is overwritten on each call, so one document is built at a time. Number 1 is closed
            ' here, in the Catch and in Finally.
            FileOpen(1, RLocaL & "Others\tosteack.dat", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
            ' PrintLine adds a line break after the last command.
            PrintLine(1, MiH4r.ToString)
            MiH4r.Length = 0
            FileClose(1)
            'fin de ciclo
            PFNerror = False
            ' Reimp1 is still 0 here, so the loop always runs. It makes up to 6 SendFileCmd
            ' attempts 200 ms apart and stops at the first result above 0, waiting at most about
            ' 1.2 seconds.
            If Reimp1 = 0 Then
                Do While Not (Reimp1 > 0 Or intentos = 6)
                    Threading.Thread.Sleep(200)
                    Reimp1 = tfhkt.SendFileCmd(RLocaL & "Others\tosteack.dat")
                    intentos += 1
                Loop
            End If
            ' If all six attempts returned 0, the flag is set and the transaction is cancelled.
            If intentos = 6 And Reimp1 = 0 Then
                PFNerror = True
                Call Pam_BIO_CancelTR()
            End If
            If Not PFNerror Then
                ' Pam_BIO_RJ11 gets its default argument 0 here, for which it sends no command.
                ' Its result is not used.
                Call Pam_BIO_RJ11()
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' Any exception, such as a grid cell that CDbl cannot convert, shows this message and
            ' cancels. PFNerror is set after Pam_BIO_CancelTR, so the flag stays True even when
            ' the cancel succeeds.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            Call Pam_BIO_CancelTR()
            FileClose(1)
            PFNerror = True
            Return False
        Finally
            FileClose(1)
        End Try

    End Function

    ''' <summary>
    ''' Credit note, using the same file-based flow as Pam_BIO_Legal with these differences. The
    ''' header always carries a "jF" line (nota1 cut to 22) and a numbered date line for nota2. An
    ''' empty id or name becomes "No Aplica". Item lines start with "d" and comment lines with "A".
    ''' Payment is always one amount line from Pam_BIO_MediosdePagosNCD, even for credit.
    ''' Pam_BIO_RJ11 is not called on success.
    ''' </summary>
    Friend Function Pam_BIO_LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, _
                             ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, _
                        ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, _
                        ByVal cii As String, ByVal diri As String, ByVal tili As String, _
                        ByVal FechaEmite As String, ByVal FechaVence As String, _
                        ByVal vendedor As String, ByVal Transporte As String, _
                        ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, _
                        ByVal mensajeNuevo As String, ByVal PedNum As String, ByVal nota1 As String, _
                        ByVal nota2 As String, ByVal serialprt1 As String) As Boolean

        Dim Milinea As String
        Dim MidgvL As DataGridView = Obji
        Dim MiH4r As New System.Text.StringBuilder
        Dim Reimp1 As Long
        Dim intentos As Integer
        Dim SubTot As Double
        Dim Subtot2 As Double
        Dim veceLe As Short
        Dim BtRta As Boolean
        BtRta = Pam_BIO_ReadStatus()
        If BtRta = True Then
            PFNerror = True
        End If
        Threading.Thread.Sleep(400)
        If PFNerror = True Then
            Call Pam_BIO_CancelTR()
            Return False
        End If
        'Rutina de Impresión de Factura
        Try

            If clinti <> Nothing Then
                MiH4r.Append("jR" & Left(UCase(cii), 20) & vbNewLine)
                MiH4r.Append("jS" & Left(UCase(clinti), 40) & vbNewLine)
                If clinti.Length > 40 Then
                    veceLe = veceLe + 1
                    MiH4r.Append("j" & veceLe & Mid(UCase(LTrim(clinti)), 41, 40) & vbNewLine)
                End If
                'notasAfect
                MiH4r.Append("jF" & Left(nota1, 22) & vbNewLine)
                veceLe = veceLe + 1
                MiH4r.Append("j" & veceLe & Left("De Fecha:  " & nota2, 30) & vbNewLine)
                'VERIFICA SI HAY DIRECCION para imprimir
                If Not diri = Nothing Then
                    veceLe = veceLe + 1
                    MiH4r.Append("j" & veceLe & "Direccion: " & Left(diri, _
                                                                       40) & vbNewLine)
                    If diri.Length > 40 Then
                        veceLe = veceLe + 1
                        MiH4r.Append("j" & veceLe & Mid(diri, 41, 40) & vbNewLine)
                    End If
                End If
                'VERIFICA SI HAY TELEFONO para imprimir
                If Not tili = Nothing Then
                    veceLe = veceLe + 1
                    MiH4r.Append("j" & veceLe & Left("Telefono: " & tili, 40) & vbNewLine)
                End If
            Else
                ' Here a Nothing or empty name or id is replaced before sending, so the header
                ' prints "No Aplica" instead of blanks.
                If clinti = "" Then clinti = "No Aplica"
                If cii = "" Then cii = "No Aplica"
                MiH4r.Append("jR" & Left(UCase(cii), 20) & vbNewLine)
                MiH4r.Append("jS" & Left(UCase(clinti), 40) & vbNewLine)
                If clinti.Length > 40 Then
                    veceLe = veceLe + 1
                    MiH4r.Append("j" & veceLe & Mid(UCase(LTrim(clinti)), 41, 40) & vbNewLine)
                End If
                'notasAfect
                MiH4r.Append("jF" & Left(nota1, 22) & vbNewLine)
                veceLe = veceLe + 1
                MiH4r.Append("j" & veceLe & Left("De Fecha:  " & nota2, 30) & vbNewLine)
            End If


            Dim VariaoDos As String = ""
            VariaoDos = Left(mensajeNuevo, 17) & " "
            If Not vendedor.Length <= 2 Then
                VariaoDos = VariaoDos & Left("Vend: " & vendedor, 14)
            End If
            veceLe = veceLe + 1
            MiH4r.Append("j" & Format(veceLe, "00") & VariaoDos & vbNewLine)
            'FORMA DE PAGO: CONTADO
            If Cond_pago = True Then
                veceLe = veceLe + 1
                MiH4r.Append("j" & veceLe & Left("VENTA A CREDITO, VENCE EL: " & _
                                    FechaVence, 38) & vbNewLine)
            Else
                veceLe = veceLe + 1
                MiH4r.Append("j" & veceLe & Left("FORMA DE PAGO: CONTADO", 38) & vbNewLine)
            End If

            For lerDB = 0 To MidgvL.Rows.Count - 1
                ' Same column and tax mapping as the invoice, with "d" placed before the tax
                ' character on each item line.
                If MidgvL(5, lerDB).Value = "EXENTO" Then
                    Milinea = " "
                ElseIf MidgvL(5, lerDB).Value = "IVA1" Then
                    Milinea = "!"
                ElseIf MidgvL(5, lerDB).Value = "IVA2" Then
                    Milinea = Chr(34)
                ElseIf MidgvL(5, lerDB).Value = "IVA3" Then
                    Milinea = "#"
                Else
                    Milinea = " "
                End If
                SubTot = CDbl(MidgvL(3, lerDB).Value)
                Subtot2 = SubTot * CDbl(MidgvL(0, lerDB).Value)
                If CDbl(MidgvL(0, lerDB).Value) <= 0 Then
                    ' Rows with zero or negative quantity go out as "A" text lines cut to 38
                    ' characters.
                    MiH4r.Append("A" & Left(MidgvL(2, lerDB).Value, 38) & vbNewLine)
                Else
                    Dim vcp As String = Format(SubTot, "00000000.00")
                    Dim vczc As String = Format(CDbl(MidgvL(0, lerDB).Value), "00000.000")
                    If fis1 = True Then
                        MiH4r.Append("d" & Milinea & (Replace(Replace(vcp, ",", ""), ".", "")) & (Replace(Replace(vczc, ",", ""), ".", "")) & Left(MidgvL(1, lerDB).Value.ToString & " - " & MidgvL(2, lerDB).Value.ToString.ToUpper, 110) & vbNewLine)
                    Else
                        MiH4r.Append("d" & Milinea & (Replace(Replace(vcp, ",", ""), ".", "")) & (Replace(Replace(vczc, ",", ""), ".", "")) & Left(MidgvL(2, lerDB).Value.ToString.ToUpper, 110) & vbNewLine)

                    End If
                    'garantiaReporte
                    If fis2 = True And MidgvL(7, lerDB).Value <> Nothing Then
                        MiH4r.Append("A Garantia: " & Left(MidgvL(7, lerDB).Value, 35) & vbNewLine)
                    End If
                End If
            Next
            If Tot_Recargo > 0.0 Then
                Dim rec3 As String = Format(CDbl(prRec), "00.00")
                Dim rec2 As String = Format(Tot_Recargo, "00000000.00")
                Dim rec1 As String = Format(1, "00000.000")
                ' The service line also starts with "d" and uses the blank tax character, matching
                ' the item lines.
                MiH4r.Append("d " & Replace(Replace(rec2, ",", ""), ".", "") & Replace(Replace(rec1, ",", ""), ".", "") & "SERVICIO (" & rec3 & " %)" & vbNewLine)
            End If
            MiH4r.Append("3" & vbNewLine)
            If prdes > 0.0 Then
                Dim rec3 As String = Format(CDbl(prdes), "00.00")
                MiH4r.Append("p" & "-" & Replace(Replace(rec3, ",", ""), ".", "") & vbNewLine)
            End If
            If prRec > 0.0 Then
                Dim rec3 As String = Format(CDbl(prRec), "00.00")
                MiH4r.Append("p" & "+" & Replace(Replace(rec3, ",", ""), ".", "") & vbNewLine)
            End If
            'MEDIOS DE PAGO
            MiH4r.Append(Pam_BIO_MediosdePagosNCD(det_Pago, Mipago1))

            FileOpen(1, RLocaL & "Others\tosteack.dat", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
            PrintLine(1, MiH4r.ToString)
            MiH4r.Length = 0
            FileClose(1)
            'fin de ciclo
            PFNerror = False
            If Reimp1 = 0 Then
                Do While Not (Reimp1 > 0 Or intentos = 6)
                    Threading.Thread.Sleep(200)
                    Reimp1 = tfhkt.SendFileCmd(RLocaL & "Others\tosteack.dat")
                    intentos += 1
                Loop
            End If
            If intentos = 6 And Reimp1 = 0 Then
                PFNerror = True
                Call Pam_BIO_CancelTR()
            End If
            If Not PFNerror Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            Call Pam_BIO_CancelTR()
            FileClose(1)
            PFNerror = True
            Return False
        Finally
            FileClose(1)
        End Try

    End Function

    ''' <summary>
    ''' Debit note, using the same flow as the credit note with these differences. Item lines start
    ''' with "`" and comment lines with "b". The message line also includes PedNum. When no client
    ''' name is given, the header has only the "No Aplica" id and name lines, without the note
    ''' reference lines.
    ''' </summary>
    Friend Function Pam_BIO_Nota_debito(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, _
                             ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, _
                        ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, _
                        ByVal cii As String, ByVal diri As String, ByVal tili As String, _
                                         ByVal FechaEmite As String, ByVal FechaVence As String, _
                                         ByVal vendedor As String, ByVal Transporte As String, _
                                         ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, _
                                         ByVal mensajeNuevo As String, ByVal PedNum As String, ByVal nota1 As String, ByVal nota2 As String, ByVal Serialprt1 As String) As Boolean

        Dim Milinea As String
        Dim MidgvL As DataGridView = Obji
        Dim MiH4r As New System.Text.StringBuilder
        Dim Reimp1 As Long
        Dim intentos As Integer
        Dim SubTot As Double
        Dim Subtot2 As Double
        Dim veceLe As Short
        Dim BtRta As Boolean
        BtRta = Pam_BIO_ReadStatus()
        If BtRta = True Then
            PFNerror = True
        End If
        Threading.Thread.Sleep(400)
        If PFNerror = True Then
            Call Pam_BIO_CancelTR()
            Return False
        End If
        'Rutina de Impresión de Factura
        Try

            If clinti <> Nothing Then
                MiH4r.Append("jR" & Left(UCase(cii), 20) & vbNewLine)
                MiH4r.Append("jS" & Left(UCase(clinti), 40) & vbNewLine)
                If clinti.Length > 40 Then
                    veceLe = veceLe + 1
                    MiH4r.Append("j" & veceLe & Mid(UCase(LTrim(clinti)), 41, 40) & vbNewLine)
                End If
                'notasAfect
                MiH4r.Append("jF" & Left(nota1, 22) & vbNewLine)
                veceLe = veceLe + 1
                MiH4r.Append("j" & veceLe & Left("De Fecha:  " & nota2, 30) & vbNewLine)
                'VERIFICA SI HAY DIRECCION para imprimir
                If Not diri = Nothing Then
                    veceLe = veceLe + 1
                    MiH4r.Append("j" & veceLe & "Direccion: " & Left(diri, _
                                                                       40) & vbNewLine)
                    If diri.Length > 40 Then
                        veceLe = veceLe + 1
                        MiH4r.Append("j" & veceLe & Mid(diri, 41, 40) & vbNewLine)
                    End If
                End If
                'VERIFICA SI HAY TELEFONO para imprimir
                If Not tili = Nothing Then
                    veceLe = veceLe + 1
                    MiH4r.Append("j" & veceLe & Left("Telefono: " & tili, 40) & vbNewLine)
                End If
            Else
                If clinti = "" Then clinti = "No Aplica"
                If cii = "" Then cii = "No Aplica"
                MiH4r.Append("jR" & Left(UCase(cii), 20) & vbNewLine)
                MiH4r.Append("jS" & Left(UCase(clinti), 40) & vbNewLine)
            End If


            Dim VariaoDos As String = ""
            ' Example: mensajeNuevo "PEDIDO" and PedNum "123" give "PEDIDO 123" plus a space.
            ' Longer combinations are cut at 17 characters before that space is added.
            VariaoDos = Left(mensajeNuevo & " " & PedNum, 17) & " "
            If Not vendedor.Length <= 2 Then
                VariaoDos = VariaoDos & Left("Vend: " & vendedor, 14)
            End If
            veceLe = veceLe + 1
            MiH4r.Append("j" & Format(veceLe, "00") & VariaoDos & vbNewLine)
            'FORMA DE PAGO: CONTADO
            If Cond_pago = True Then
                veceLe = veceLe + 1
                MiH4r.Append("j" & veceLe & Left("VENTA A CREDITO, VENCE EL: " & _
                                    FechaVence, 38) & vbNewLine)
            Else
                veceLe = veceLe + 1
                MiH4r.Append("j" & veceLe & Left("FORMA DE PAGO: CONTADO", 38) & vbNewLine)
            End If

            For lerDB = 0 To MidgvL.Rows.Count - 1
                If MidgvL(5, lerDB).Value = "EXENTO" Then
                    Milinea = " "
                ElseIf MidgvL(5, lerDB).Value = "IVA1" Then
                    Milinea = "!"
                ElseIf MidgvL(5, lerDB).Value = "IVA2" Then
                    Milinea = Chr(34)
                ElseIf MidgvL(5, lerDB).Value = "IVA3" Then
                    Milinea = "#"
                Else
                    Milinea = " "
                End If
                SubTot = CDbl(MidgvL(3, lerDB).Value)
                Subtot2 = SubTot * CDbl(MidgvL(0, lerDB).Value)
                If CDbl(MidgvL(0, lerDB).Value) <= 0 Then
                    ' Zero or negative quantities print their description on a "b" line.
                    MiH4r.Append("b" & Left(MidgvL(2, lerDB).Value, 38) & vbNewLine)
                Else
                    Dim vcp As String = Format(SubTot, "00000000.00")
                    Dim vczc As String = Format(CDbl(MidgvL(0, lerDB).Value), "00000.000")
                    If fis1 = True Then
                        ' Item lines here start with "`" before the tax character; the field
                        ' layout matches the invoice.
                        MiH4r.Append("`" & Milinea & (Replace(Replace(vcp, ",", ""), ".", "")) & (Replace(Replace(vczc, ",", ""), ".", "")) & Left(MidgvL(1, lerDB).Value.ToString & " - " & MidgvL(2, lerDB).Value.ToString.ToUpper, 110) & vbNewLine)
                    Else
                        MiH4r.Append("`" & Milinea & (Replace(Replace(vcp, ",", ""), ".", "")) & (Replace(Replace(vczc, ",", ""), ".", "")) & Left(MidgvL(2, lerDB).Value.ToString.ToUpper, 110) & vbNewLine)

                    End If
                    'garantiaReporte
                    If fis2 = True And MidgvL(7, lerDB).Value <> Nothing Then
                        MiH4r.Append("b Garantia: " & Left(MidgvL(7, lerDB).Value, 35) & vbNewLine)
                    End If
                End If
            Next
            If Tot_Recargo > 0.0 Then
                Dim rec3 As String = Format(CDbl(prRec), "00.00")
                Dim rec2 As String = Format(Tot_Recargo, "00000000.00")
                Dim rec1 As String = Format(1, "00000.000")
                MiH4r.Append("` " & Replace(Replace(rec2, ",", ""), ".", "") & Replace(Replace(rec1, ",", ""), ".", "") & "SERVICIO (" & rec3 & " %)" & vbNewLine)
            End If
            MiH4r.Append("3" & vbNewLine)
            If prdes > 0.0 Then
                Dim rec3 As String = Format(CDbl(prdes), "00.00")
                MiH4r.Append("p" & "-" & Replace(Replace(rec3, ",", ""), ".", "") & vbNewLine)
            End If
            If prRec > 0.0 Then
                Dim rec3 As String = Format(CDbl(prRec), "00.00")
                MiH4r.Append("p" & "+" & Replace(Replace(rec3, ",", ""), ".", "") & vbNewLine)
            End If
            'MEDIOS DE PAGO
            MiH4r.Append(Pam_BIO_MediosdePagosNCD(det_Pago, Mipago1))

            FileOpen(1, RLocaL & "Others\tosteack.dat", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
            PrintLine(1, MiH4r.ToString)
            MiH4r.Length = 0
            FileClose(1)
            'fin de ciclo
            PFNerror = False
            If Reimp1 = 0 Then
                Do While Not (Reimp1 > 0 Or intentos = 6)
                    Threading.Thread.Sleep(200)
                    Reimp1 = tfhkt.SendFileCmd(RLocaL & "Others\tosteack.dat")
                    intentos += 1
                Loop
            End If
            If intentos = 6 And Reimp1 = 0 Then
                PFNerror = True
                Call Pam_BIO_CancelTR()
            End If
            If Not PFNerror Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            Call Pam_BIO_CancelTR()
            FileClose(1)
            PFNerror = True
            Return False
        Finally
            FileClose(1)
        End Try

    End Function

    ''' <summary>
    ''' Prints a non-fiscal copy of an invoice (itipo 0), credit note (1) or debit note (any other
    ''' value), one line per SendCmd with a "800" prefix. isizes is the line width and sets every
    ''' cut; widths above 77 switch to one-line item rows. Totals, bases and taxes arrive
    ''' precomputed and are printed, not recalculated. Only the first and the final send decide the
    ''' result.
    ''' </summary>
    Friend Function Pam_BIO_CopiaFull(ByVal nrft As Integer, ByVal det_Pago As String, ByVal Obji As Object, _
                                      ByVal SubTotal As Double, ByVal MontoApagar As Double, _
                              ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, _
                        ByVal Tot_Recargo As Double, ByVal TporOtrIva As Double, ByVal Tot_imp4 As Double, _
                        ByVal Cond_pago As Boolean, ByVal clinti As String, _
                        ByVal cii As String, ByVal diri As String, ByVal tili As String, _
                        ByVal FechaEmite As String, ByVal FechaVence As String, _
                        ByVal vendedor As String, ByVal Transporte As String, _
                        ByVal CajasBul As String, ByVal OtroLoco As String, _
                        ByVal Mipago As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, _
                                      ByVal b1 As Double, ByVal b2 As Double, ByVal b3 As Double, ByVal be As Double, _
                                      ByVal i1 As Double, ByVal i2 As Double, ByVal i3 As Double, ByVal isizes As Short, _
                                      ByVal itipo As Short, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean

        Dim Milinea As String
        Dim MidgvL As DataGridView = Obji
        Dim SubTot As Double
        Dim Subtot2 As Double
        Dim BtRta As Boolean = False

        Try
            ' If this opening send fails, nothing else is sent and False is returned.
            BtRta = tfhkt.SendCmd("800COPIA")
            If BtRta = False Then
                Return False
            End If
            If Not clinti = Nothing Then
                ' "CLIENTE: " takes 9 characters, so the name keeps isizes - 9. The overflow
                ' starts right after that point and is uppercased. Example: with isizes 40,
                ' characters 1 to 31 go on the first line and characters 32 onward, up to 40 of
                ' them, on the second.
                tfhkt.SendCmd("800CLIENTE: " & Left(clinti, isizes - 9))
            End If
            If Not clinti = Nothing AndAlso clinti.Length > isizes - 9 Then
                tfhkt.SendCmd("800" & Mid(UCase(clinti), isizes - 9 + 1, isizes))
            End If
            'VERIFICA SI HAY RIF O CEDULA para imprimir
            If Not cii = Nothing Then
                tfhkt.SendCmd("800" & Left(IDpais.ToString & ": " & cii, isizes))
            End If
            'VERIFICA SI HAY DIRECCION para imprimir
            If Not diri = Nothing Then
                tfhkt.SendCmd("800" & Left(diri, isizes))
            End If
            If Not diri = Nothing AndAlso diri.Length > isizes Then
                ' The address continuation starts at isizes + 1; anything past twice isizes is not
                ' printed.
                tfhkt.SendCmd("800" & Mid(diri, isizes + 1, isizes))
            End If
            'VERIFICA SI HAY TELEFONO para imprimir
            If Not tili = Nothing Then
                tfhkt.SendCmd("800" & Left("Tlf: " & tili, isizes))
            End If
            Dim VariaoDos As String = ""
            ' PedNum is an Integer here and is appended as plain digits. The seller part is cut to
            ' isizes - 21 characters including its "Vend: " label.
            VariaoDos = mensajeNuevo & " " & PedNum & "  "
            If Not vendedor.Length <= 2 Then
                VariaoDos = VariaoDos & Left("Vend: " & vendedor, isizes - 21)
            End If
            tfhkt.SendCmd("800" & VariaoDos)
            If Cond_pago = True Then
                tfhkt.SendCmd("800" & Left("VENTA A CREDITO, Vence: " & _
                                FechaVence, isizes))
            Else
                tfhkt.SendCmd("800VENTA DE CONTADO")
            End If
            'NRO DE FACTURA
            If itipo = 0 Then
                ' The spaces make the line exactly isizes wide: "FACTURA: " (9), then isizes - 17
                ' spaces, then an 8-digit number. Example: isizes 40 and nrft 125 give 23 spaces
                ' and "00000125". Widths below 17, or below 24 for the notes, make Space throw
                ' into the Catch.
                tfhkt.SendCmd("800FACTURA: " & Space(isizes - 17) & (Format(nrft, "00000000")))
                tfhkt.SendCmd("800FECHA: " & FechaEmite)
            ElseIf itipo = 1 Then
                tfhkt.SendCmd("800NOTA DE CREDITO " & Space(isizes - 24) & (Format(nrft, "00000000")))
                tfhkt.SendCmd("800FECHA: " & FechaEmite)
                ' Above 77 columns the affected document, its date and the printer serial share
                ' one line. Narrower paper prints them on three lines, each cut to isizes.
                If isizes > 77 Then
                    tfhkt.SendCmd("800" & Left("FACT. AFECT: " & nota1 & " DE FECHA: " & nota2 & " SERIAL IMPR: " & serialprt1, isizes))
                Else
                    tfhkt.SendCmd("800" & Left("FACTURA AFECTADA: " & nota1, isizes))
                    tfhkt.SendCmd("800" & Left("DE FECHA: " & nota2, isizes))
                    tfhkt.SendCmd("800" & Left("SERIAL IMPRESORA: " & serialprt1, isizes))
                End If
            Else
                tfhkt.SendCmd("800NOTA DE DEBITO: " & Space(isizes - 24) & (Format(nrft, "00000000")))
                tfhkt.SendCmd("800FECHA: " & FechaEmite)
                If isizes > 77 Then
                    tfhkt.SendCmd("800" & Left("FACT. AFECT: " & nota1 & " DE FECHA: " & nota2 & " SERIAL IMPR: " & serialprt1, isizes))
                Else
                    tfhkt.SendCmd("800" & Left("FACTURA AFECTADA: " & nota1, isizes))
                    tfhkt.SendCmd("800" & Left("DE FECHA: " & nota2, isizes))
                    tfhkt.SendCmd("800" & Left("SERIAL IMPRESORA: " & serialprt1, isizes))
                End If
            End If
            'END NRO DE FACTURA

            tfhkt.SendCmd("800" & StrDup(isizes, "-"))

            For lerDB = 0 To MidgvL.Rows.Count - 1
                'MONTOS SIN DESCUENTOS
                If MidgvL(5, lerDB).Value = "EXENTO" Then
                    Milinea = "(E)"
                ElseIf MidgvL(5, lerDB).Value = "IVA1" Then
                    Milinea = CStr(Iva1) & "%"
                ElseIf MidgvL(5, lerDB).Value = "IVA2" Then
                    Milinea = CStr(Iva2) & "%"
                ElseIf MidgvL(5, lerDB).Value = "IVA3" Then
                    Milinea = CStr(Iva3) & "%"
                Else
                    Milinea = "(E)"
                End If
                SubTot = CDbl(MidgvL(3, lerDB).Value)
                ' Subtot2, quantity times unit price, is printed only in the wide layout.
                Subtot2 = SubTot * CDbl(MidgvL(0, lerDB).Value)
                Dim Vardescri As String = MidgvL(2, lerDB).Value
                If fis1 = True Then
                    Vardescri = MidgvL(1, lerDB).Value.ToString & "-" & MidgvL(2, lerDB).Value
                End If
                Dim monedaLocal As String = "(G)"
                If Milinea = "(E)" Then monedaLocal = "(E)"
                If CDbl(MidgvL(0, lerDB).Value) <= 0 Then
                    tfhkt.SendCmd("800" & Left(Vardescri, isizes))
                Else
                    If isizes > 77 Then
                        ' Wide layout: quantity right-aligned in 9, description padded or cut to
                        ' 38, the tag, then unit price and line total each right-aligned in 13.
                        ' The line is 80 characters whatever isizes is above 77.
                        tfhkt.SendCmd("800" & Right(Space(9) & (Math.Round(CDbl(MidgvL(0, lerDB).Value), 3)), 9) & " " & Left(Vardescri.ToUpper & Space(38), 38) & " " & monedaLocal & " " & Right(Space(13) & Format(SubTot, "#,##0.00"), 13) & " " & Right(Space(13) & Format(Subtot2, "#,##0.00"), 13))
                    Else
                        ' Narrow layout. A quantity of exactly 1 prints one line with column 4's
                        ' amount right-aligned in 17 after the tag. Any other quantity prints "qty
                        ' x price" and then the description with the tag on a second line.
                        If CDbl(MidgvL(0, lerDB).Value) = 1 Then
                            tfhkt.SendCmd("800" & Left(Vardescri & Space(isizes), isizes - 23) & " " & monedaLocal & " " & Right(Space(17) & Mone.ToString & Format(CDbl(MidgvL(4, lerDB).Value), "#,##0.00"), 17))
                        Else
                            tfhkt.SendCmd("800" & (Math.Round(CDbl(MidgvL(0, lerDB).Value), 3)) & " x " & Mone.ToString & Format(SubTot, "#,##0.00"))
                            tfhkt.SendCmd("800" & Left(Vardescri, isizes - 4) & " " & monedaLocal)
                        End If
                    End If
                End If
            Next

            tfhkt.SendCmd("800" & StrDup(isizes, "-"))
            ' Label-and-amount lines share one pattern: the label padded and cut to isizes - 18, a
            ' space, then the currency sign and amount right-aligned in 17. Example: isizes 40
            ' gives 22 + 1 + 17 = 40.
            tfhkt.SendCmd("800" & Left("SUBTTL " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(SubTotal, "#,##0.00"), 17))
            tfhkt.SendCmd("800" & StrDup(isizes, "-"))
            'DESCUENTOS PORCENTUALES
            If prdes > 0.0 Then
                Dim rec3 As String = Format(CDbl(prdes), "00.00")
                tfhkt.SendCmd("800" & Left("DESCUENTO " & rec3 & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(Tot_Desc, "#,##0.00"), 17))
            End If
            If prRec > 0.0 Then
                Dim rec3 As String = Format(CDbl(prRec), "00.00")
                tfhkt.SendCmd("800" & Left("SERVICIO " & rec3 & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(Tot_Recargo, "#,##0.00"), 17))
            End If
            If be > 0.0 Then
                tfhkt.SendCmd("800" & Left("TOTAL EXENTO " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(CDbl(be), "#,##0.00"), 17))
            End If
            If b1 > 0.0 Then
                tfhkt.SendCmd("800" & Left("BI G (" & Format(CDbl(Iva1), "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(CDbl(b1), "#,##0.00"), 17))
                ' Tax amounts pass through My_Formati with the same mask used for the bases.
                tfhkt.SendCmd("800" & Left("IVA G (" & Format(CDbl(Iva1), "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & My_Formati(i1, "#,##0.00", 0), 17))
            End If
            If b2 > 0.0 Then
                tfhkt.SendCmd("800" & Left("BI G (" & Format(CDbl(Iva2), "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(CDbl(b2), "#,##0.00"), 17))
                tfhkt.SendCmd("800" & Left("IVA G (" & Format(CDbl(Iva2), "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & My_Formati(i2, "#,##0.00", 0), 17))
            End If
            If b3 > 0.0 Then
                tfhkt.SendCmd("800" & Left("BI G (" & Format(CDbl(Iva3), "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(CDbl(b3), "#,##0.00"), 17))
                tfhkt.SendCmd("800" & Left("IVA G (" & Format(CDbl(Iva3), "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & My_Formati(i3, "#,##0.00", 0), 17))
            End If
            tfhkt.SendCmd("800" & StrDup(isizes, "-"))
            tfhkt.SendCmd("800" & Left("TOTAL " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(CDbl(MontoApagar), "#,##0.00"), 17))

            tfhkt.SendCmd("800" & StrDup(isizes, "-"))
            ' The last detail line names the payment: "VENTA CREDITO" for credit, otherwise
            ' det_Pago in capitals. Its result is overwritten by the next send.
            If Cond_pago = True Then
                BtRta = tfhkt.SendCmd("800VENTA CREDITO")
            Else
                BtRta = tfhkt.SendCmd("800" & det_Pago.ToUpper)
            End If
            ' Only this final send's result is returned. On failure, Pam_BIO_ReadStatus shows the
            ' printer's error message.
            BtRta = tfhkt.SendCmd("810   ")
            If Not BtRta = True Then
                Pam_BIO_ReadStatus()
                Return False
            Else

                Return True

            End If

        Catch ex As Exception
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical, "Error al imprimir")
            Pam_BIO_CancelTR()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' opt 1 sends "a", 2 sends "PI" with up to 50 characters of linea1str, and 3 sends "b". opt 4,
    ''' the default, sends two 20-character lines with "cU" and "cL", the second only if the first
    ''' succeeded. Any other opt leaves the command empty and sends that empty string. An exception
    ''' gives False.
    ''' </summary>
    Public Function Pam_BIO_Visor(ByVal linea1str As String, ByVal Linea2str As String, Optional ByVal opt As Integer = 4) As Boolean
        Dim cMD As String = ""
        Dim cMD2 As String = ""
        If opt = 1 Then
            'cls
            cMD = "a"
        ElseIf opt = 2 Then
            cMD = "PI" & Left(linea1str, 50)
        ElseIf opt = 3 Then
            'status
            cMD = "b"
        ElseIf opt = 4 Then
            cMD = "cU" & Left(linea1str, 20)
            cMD2 = "cL" & Left(Linea2str, 20)
        End If
        Try
            Dim hgt5 As Boolean
            hgt5 = tfhkt.SendCmd(cMD)
            If hgt5 = True And Not cMD2 = "" Then
                hgt5 = tfhkt.SendCmd(cMD2)
            End If
            Return hgt5
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' The report goes through UploadReportCmd into Others\Z_Report plus SerialMaquinaN plus ".ASC"
    ''' under RGlobaL, so Pam_BIO_funciones should have filled the serial first. Example: zeta1 "12"
    ''' and zeta2 "15" append "000012000015" to cmdoRDEN. Non-numeric text reads as 0 through Val
    ''' and gives "0000".
    ''' </summary>
    Public Function Pam_BIO_Report_NuZeta(ByVal zeta1 As String, ByVal zeta2 As String, ByVal cmdoRDEN As String) As Boolean
        Dim Miros As String
        Dim RtaRep As Boolean
        zeta1 = Format(Val(zeta1), "0000")
        zeta2 = Format(Val(zeta2), "0000")
        Miros = cmdoRDEN & "00" & zeta1 & "00" & zeta2
        RtaRep = tfhkt.UploadReportCmd(Miros, RGlobaL & "Others\Z_Report" & SerialMaquinaN.ToString & ".ASC")
        If RtaRep Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Slashes are removed and the two characters at index 4 are dropped. Example: "01/02/2024"
    ''' becomes "01022024" and then "010224". Each date needs at least 6 characters after the
    ''' slashes go; otherwise Remove throws, and that exception is not caught here.
    ''' </summary>
    Public Function Pam_BIO_Report_fECHas(ByVal lFEcHA1 As String, ByVal lFEcHA2 As String, ByVal cmdoRDEN As String) As Boolean
        lFEcHA1 = Trim(Replace(lFEcHA1, "/", ""))
        lFEcHA2 = Trim(Replace(lFEcHA2, "/", ""))
        lFEcHA1 = lFEcHA1.Remove(4, 2)
        lFEcHA2 = lFEcHA2.Remove(4, 2)
        Dim miros As String = cmdoRDEN & lFEcHA1 & lFEcHA2
        If tfhkt.UploadReportCmd(miros, RGlobaL & "Others\Z_Report" & SerialMaquinaN.ToString & ".ASC") Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Sends "7"; the document methods call this on their error paths. PFNerror is cleared only
    ''' when this send succeeds.
    ''' </summary>
    Public Sub Pam_BIO_CancelTR()
        Dim hgt5 As Boolean
        Dim rtax As String = "7"
        hgt5 = tfhkt.SendCmd(rtax)
        If hgt5 = True Then
            PFNerror = False
        End If
    End Sub

    ''' <summary>
    ''' On failure the message is shown and the status is read for details, but PFNerror is left
    ''' unchanged. Pam_BIO_CierreX sets the flag in that case. Both clear it on success.
    ''' </summary>
    Friend Function Pam_BIO_CierreZ() As Boolean
        Dim hgt5 As Boolean
        Dim rtax As String = "I0Z"
        hgt5 = tfhkt.SendCmd(rtax)
        If hgt5 = False Then
            MsgBox("Ocurrio un Error al realizar el cierre diario Z ", MsgBoxStyle.Critical, "Impresora Fiscal")
            Pam_BIO_ReadStatus()
            Return False
        Else
            PFNerror = False
            Return True
        End If
    End Function

    Friend Function Pam_BIO_CierreX() As Boolean
        Dim hgt5 As Boolean
        Dim rtax As String = "I0X"
        hgt5 = tfhkt.SendCmd(rtax)
        If hgt5 = False Then
            MsgBox("Ocurrio un Error al intentar realizar el cierre X", MsgBoxStyle.Critical, "Impresora Fiscal")
            Pam_BIO_ReadStatus()
            PFNerror = True
            Return False
        Else
            PFNerror = False
            Return True
        End If
    End Function

    ''' <summary>
    ''' True when the printer reports error code 0. This is the reverse sense of Pam_BIO_ReadStatus,
    ''' which returns True when there is an error.
    ''' </summary>
    Friend Function Pam_BIO_CheckPrinter() As Boolean
        Dim Rta1 As TFHKADIR.PrinterStatus
        Rta1 = tfhkt.getPrinterStatus()
        If Rta1.PrinterErrorCode = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Close then open, so PFNerror reflects this new open attempt.
    ''' </summary>
    Public Sub Pam_BIO_Inicia()
        Pam_BIO_Closeport()
        Pam_BIO_OpenPort()
    End Sub

    ''' <summary>
    ''' Returns True when a listed error code was reported, after its message has been shown by
    ''' Pam_BIO_StatusErroR.
    ''' </summary>
    Public Function Pam_BIO_ReadStatus() As Boolean
        Dim Rta1 As TFHKADIR.PrinterStatus
        Rta1 = tfhkt.getPrinterStatus
        Return Pam_BIO_StatusErroR(Rta1.PrinterErrorCode)
    End Function

    ''' <summary>
    ''' The code is turned into hexadecimal text and compared with the listed codes. "0" gives
    ''' False. Each listed code with a message shows it and returns True. "58", "60" and unlisted
    ''' codes reach the end without a Return and yield False with no message. Example: decimal 92
    ''' becomes "5C", the invalid-command message.
    ''' </summary>
    Public Function Pam_BIO_StatusErroR(ByVal nError As Object) As Boolean
        Dim nError2 As String = Hex(nError)
        If nError2 = "0" Then
            Return False
        End If

        'mensajes de errores.

        If nError2 = "1" Then
            MsgBox("Error de Papel / Sensores de Papel en Error", MsgBoxStyle.Exclamation, "Chequear Papel")
            Return True
        ElseIf nError2 = "2" Then
            MsgBox("Tapa de Impresora Abierta o Error de Sensores Mecanicos", MsgBoxStyle.Exclamation, "Revisar Tapa o Sensores")
            Return True
        ElseIf nError2 = "3" Then
            MsgBox("No hay papel en la impresora, Corriga Falla para continuar", MsgBoxStyle.Exclamation, "Error de Papel")
            Return True
        ElseIf nError2 = "42" Then
            MsgBox("Error mecanico de la Impresora / Papel de Impresora en error", MsgBoxStyle.Exclamation, "Revisar Impresora / Papel")
            Return True
        ElseIf nError2 = "43" Then
            MsgBox("Error Mecanico de la Impresora, Fin de papel", MsgBoxStyle.Exclamation, "Revisar Papel o Falla Impresora")
            Return True
        ElseIf nError2 = "48" Then
            MsgBox("La memoria fiscal está llena, debe ponerse en contacto son servicio técnico", MsgBoxStyle.Exclamation, "Memoria Fiscal llena (48)")
            Return True
        ElseIf nError2 = "50" Then
            MsgBox("Existe un valor numerico no valido en uno de los campos", MsgBoxStyle.Exclamation, "Impresora sin Energia Electrica")
            Return True
        ElseIf nError2 = "54" Then
            MsgBox("No hay papel, O ha ocurrido un Error Interno en la Impresora", MsgBoxStyle.Exclamation, "Falla de Papel")
            Return True
        ElseIf nError2 = "58" Then
        ElseIf nError2 = "5C" Then
            MsgBox("Uno de los comandos recibidos no es valido", MsgBoxStyle.Exclamation, "Error de Comando (5C)")
            Return True
        ElseIf nError2 = "60" Then
        ElseIf nError2 = "64" Then
            MsgBox("Existe un Error al comprobar la memoria fiscal", MsgBoxStyle.Exclamation, "Error de memoria Fiscal (64)")
            Return True
        ElseIf nError2 = "6C" Then
            MsgBox("La memoria fiscal está llena, debe ponerse en contacto son servicio técnico", MsgBoxStyle.Exclamation, "Memoria Fiscal llena (6C)")
            Return True
        ElseIf nError2 = "70" Then
            ' Code "70" also runs Pam_BIO_CierreX after the message, which can change PFNerror.
            MsgBox("¡El Buffer de la impresora esta lleno! ", MsgBoxStyle.Exclamation, "Buffer lleno (70)")
            Call Pam_BIO_CierreX()
            Return True
        ElseIf nError2 = "80" Then
            MsgBox("Posibles Fallas" & vbNewLine & "1. Comando Invalido" & vbNewLine & "2. Cantidad de Items Supera el Maximo Permitdo" & vbNewLine & "3. Error de Comunicación", MsgBoxStyle.Exclamation, "No hay respuesta Error(80)")
            ' Code "80" also reopens the port, so PFNerror ends as the new open sets it.
            Call Pam_BIO_Closeport()
            Call Pam_BIO_OpenPort()
            Return True
        ElseIf nError2 = "89" Then
            MsgBox("¡Impresora Apagada, o Cable de Datos desconectado!" & vbNewLine & "Apague y prenda el equipo, Verifique conexiones de Datos", MsgBoxStyle.Exclamation, "No hay respuesta del Equipo")
            Return True
        ElseIf nError2 = "90" Then
            MsgBox("¡Error en LRC (Desconocido)!Apague la impresora y enciendala nuevamente", MsgBoxStyle.Exclamation, "No hay respuesta (90)")
            Return True
        ElseIf nError2 = "91" Then
            MsgBox("¡Error en la Libreria!", MsgBoxStyle.Exclamation, "lerror # 91")
            Return True
        ElseIf nError2 = "99" Then
            MsgBox("¡Error en archivo de comando!", MsgBoxStyle.Exclamation, "lerror # 99")
            Return True
        End If

    End Function

    ''' <summary>
    ''' With elcmd 0, the default, nothing is sent and False is returned. 1 sends "0", and any other
    ''' value sends "w".
    ''' </summary>
    Public Function Pam_BIO_RJ11(Optional ByVal elcmd As Single = 0) As Boolean
        If elcmd = 0 Then
            Return False
        Else
            Dim rb As Boolean
            Dim elcmd2 As String = "w"
            If elcmd = 1 Then
                elcmd2 = "0"
            End If
            rb = tfhkt.SendCmd(elcmd2)
            Return rb
        End If

    End Function

    Public Sub Pam_BIO_ReCibosPP(ByVal nombreaRecibir As String, ByVal monto_recibe As Double, ByVal concepto As String, ByVal comproBB As String)

    End Sub

    Public Sub Pam_BIO_Hojaseriales(ByVal nameC As String, ByVal cirif As String, ByVal factNu As String, ByVal fecholo As Date, ByVal dcmto As String, ByVal Obji As Object)
    End Sub

    ''' <summary>
    ''' Loads payment names PE01 to PE14. Only PE01's result is checked; later results are
    ''' overwritten, and True is returned once PE01 succeeded. The numbers match the codes built in
    ''' Pam_BIO_MediosdePagosFacturas and Pam_BIO_MediosdePagosNCD: PE03 goes with "103" and "203",
    ''' and PE09 with the "109" credit line. PE10 uses IVApais so it matches the "Retencion " &amp;
    ''' IVApais case there.
    ''' </summary>
    Public Function Pam_BIO_AsignarMediosDePago() As Boolean
        Dim Respuest As Boolean = tfhkt.SendCmd("PE01EFECTIVO")
        If Respuest = True Then
            Respuest = tfhkt.SendCmd("PE02DEBITO")
            Respuest = tfhkt.SendCmd("PE03VISA")
            Respuest = tfhkt.SendCmd("PE04MASTER CARD")
            Respuest = tfhkt.SendCmd("PE05AMERCIAN EXPR")
            Respuest = tfhkt.SendCmd("PE06CHEQUE")
            ' A 200 ms pause follows the 6th, 9th and 12th commands.
            Threading.Thread.Sleep(200)
            Respuest = tfhkt.SendCmd("PE07OTROS PAGOS")
            Respuest = tfhkt.SendCmd("PE08SALDO A FAVOR")
            Respuest = tfhkt.SendCmd("PE09VENTA CREDITO")
            Threading.Thread.Sleep(200)
            Respuest = tfhkt.SendCmd("PE10RETENCION " & IVApais.ToString)
            Respuest = tfhkt.SendCmd("PE11RETENCION ISLR")
            Respuest = tfhkt.SendCmd("PE12TICKETS CUPON")
            Threading.Thread.Sleep(200)
            Respuest = tfhkt.SendCmd("PE13PAGO ESPECIAL")
            Respuest = tfhkt.SendCmd("PE14OTROS MEDIOS")
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Prints a non-fiscal quote 38 characters wide, each command text ending in a line break.
    ''' Items come from grid columns 0 (quantity), 2 (description) and 4 (amount). Only the first
    ''' send and the final "810   " send decide the result. Exceptions return False with no message
    ''' and no cancel.
    ''' </summary>
    Friend Function Pam_BIO_Preliminar(ByVal MesOx As String, ByVal Obji As Object, ByVal SubTotal As Double, _
                                       ByVal b1 As Double, ByVal SubEx As Double, ByVal i1a As Double, _
                                       ByVal TTotal As Double, ByVal prRec As Double, _
                        ByVal Tot_Recargo As Double, ByVal FechaEmite As String, _
                                       Optional ByVal PCS As Boolean = False) As Boolean
        Dim mientado As New System.Text.StringBuilder
        Dim MidgvL As DataGridView = Obji

        Dim BtRta As Boolean = False
        Try
            If tfhkt.SendCmd("800" & Left(MesOx, 38) & vbNewLine) = True Then
                tfhkt.SendCmd("800" & StrDup(38, "-") & vbNewLine)
                tfhkt.SendCmd("80$" & Left("    *   P R E S U P U E S T O   *", 38) & vbNewLine)
                tfhkt.SendCmd("800" & StrDup(38, "-") & vbNewLine)
                For lerDB = 0 To MidgvL.Rows.Count - 1
                    ' Quantity and description are padded and cut to 25, then a space, then column
                    ' 4 right-aligned in 12, all cut to 38.
                    tfhkt.SendCmd("800" & Left(Left(MidgvL(0, lerDB).Value & " " & MidgvL(2, lerDB).Value & Space(25), 25) & Space(1) & Right(Space(10) & MidgvL(4, lerDB).Value, 12), 38) & vbNewLine)
                Next
                tfhkt.SendCmd("800" & StrDup(38, "-") & vbNewLine)
                tfhkt.SendCmd("800    SUB TOTAL  " & Right(Space(24) & Format(SubTotal, "#,##0.00"), 24) & vbNewLine)
                tfhkt.SendCmd("800    SERVICIO    " & Right(Space(4) & prRec, 4) & " %  " & Right(Space(13) & Format(Tot_Recargo, "#,##0.00"), 15) & vbNewLine)
                ' The base and tax lines use Iva1 only and print when SubTotal is above 0. The
                ' exempt line prints when SubEx is above 0.
                If SubTotal > 0.0 Then
                    tfhkt.SendCmd("800    BASE IMP.   " & Right(Space(4) & Iva1, 4) & " %  " & Right(Space(13) & Format(b1, "#,##0.00"), 15) & vbNewLine)
                    tfhkt.SendCmd("800    " & IVApais.ToString & "   " & Right(Space(4) & Iva1, 4) & " %  " & Right(Space(21) & My_Formati(i1a, "#,##0.00", 0), 21) & vbNewLine)
                End If
                If SubEx > 0.0 Then
                    tfhkt.SendCmd("80    TOTAL EXENTO       " & Right(Space(16) & Format(SubEx, "#,##0.00"), 16) & vbNewLine)
                End If
                tfhkt.SendCmd("80>    TOTAL    " & Right(Space(26) & Format(TTotal, "#,##0.00"), 26) & vbNewLine)
                tfhkt.SendCmd("800" & StrDup(38, "-") & vbNewLine)
                ' mensajePre prints only when it holds more than one character.
                If mensajePre.Length > 1 Then
                    tfhkt.SendCmd("80>" & Left(mensajePre.ToString, 38))
                End If
                'PIE DE LA FACTURA y final de la misma
                tfhkt.SendCmd("800 No valido como factura " & vbNewLine)
                tfhkt.SendCmd("800Cliente ______________________________" & vbNewLine)
                ' The underline fills the rest of a 38-character line. Example: with a 3-character
                ' IDpais, 40 - 3 - 3 = 34 underscores follow the label and a space, and 3 + 1 + 34
                ' = 38.
                tfhkt.SendCmd("800" & IDpais.ToString & " " & StrDup(40 - IDpais.Length - 3, "_") & vbNewLine)
                tfhkt.SendCmd("800  " & vbNewLine)
                BtRta = tfhkt.SendCmd("810   ")
                If BtRta = True Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints a delivery slip. detalles is split on "|": field 0 is the receiver, 2 the address and
    ''' 3 the dispatcher. At least four fields are needed; otherwise the index error ends in the
    ''' Catch, which cancels. Each grid row prints columns 0 and 2 joined by "-".
    ''' </summary>
    Friend Function Pam_BIO_Delivery(ByVal detalles As String, ByVal Obji As Object, ByVal Totalapagar As Double, ByVal fechaemite As String, ByVal isizes As Integer) As Boolean

        Dim miDgv As DataGridView = Obji
        Dim mifordel As New System.Text.StringBuilder
        Dim BtRta As Boolean = False
        Try
            Dim Vcon As String() = Split(detalles, "|")
            'Titulo del Pedido
            BtRta = tfhkt.SendCmd("80$" & Left(":: DELIVERY - DESPACHO A DOMICILIO ::", isizes))
            If BtRta = False Then Return False
            tfhkt.SendCmd("800" & StrDup(isizes, "-"))
            tfhkt.SendCmd("800" & Left(" Fecha: " & fechaemite.ToString, isizes))
            tfhkt.SendCmd("800" & Left("  Hora: " & Format(TimeOfDay, "hh:mm tt"), isizes))
            tfhkt.SendCmd("800" & Left("Recibe: " & Vcon(0), isizes))
            ' "Recibe: " takes 8 characters, so the first line holds isizes - 8 of the name and
            ' the continuation starts at isizes - 7. Example: isizes 40 prints characters 1 to 32,
            ' then 33 onward.
            If Vcon(0).Length > isizes - 8 Then
                tfhkt.SendCmd("800" & Mid(Vcon(0), isizes - 7, isizes))
            End If
            tfhkt.SendCmd("800" & Left("Despachar en: " & Vcon(2), isizes))
            ' The address label takes 14 characters, and the address can use up to three lines.
            ' Example: isizes 40 prints characters 1 to 26, 27 to 66 and 67 to 106; anything
            ' beyond is not printed.
            If Vcon(2).Length > isizes - 14 Then
                tfhkt.SendCmd("800" & Mid(Vcon(2), isizes - 13, isizes))
            End If
            If Vcon(2).Length > isizes - 14 + isizes Then
                tfhkt.SendCmd("800" & Mid(Vcon(2), isizes - 14 + isizes + 1, isizes))
            End If
            tfhkt.SendCmd("800" & StrDup(isizes, "-"))
            tfhkt.SendCmd("800" & Left("[- Productos Despachados en Pedido -]", isizes))
            tfhkt.SendCmd("800" & StrDup(isizes, "-"))
            For lerDB = 0 To miDgv.Rows.Count - 1
                tfhkt.SendCmd("800" & Left(miDgv(0, lerDB).Value & "-" & miDgv(2, lerDB).Value & Space(isizes - 14), isizes))
                ' A non-empty cell in columns 12 to 14 must hold at least two "|"-separated
                ' fields. The second field is printed after "*** ", cut to 40.
                If miDgv(12, lerDB).Value <> "" Then
                    Dim vq As String() = Split(miDgv(12, lerDB).Value, "|")
                    tfhkt.SendCmd("800*** " & Left(vq(1), 40))
                End If
                If miDgv(13, lerDB).Value <> "" Then
                    Dim vq As String() = Split(miDgv(13, lerDB).Value, "|")
                    tfhkt.SendCmd("800*** " & Left(vq(1), 40))
                End If
                If miDgv(14, lerDB).Value <> "" Then
                    Dim vq As String() = Split(miDgv(14, lerDB).Value, "|")
                    tfhkt.SendCmd("800*** " & Left(vq(1), 40))
                End If
            Next
            tfhkt.SendCmd("800" & StrDup(isizes, "-"))
            ' Totalapagar goes through CStr, so it has no grouping or fixed decimals, unlike the
            ' amounts on the other documents.
            tfhkt.SendCmd("800" & Left("Total Pedido " & Mone.ToString & " " & CStr(Totalapagar), isizes))
            tfhkt.SendCmd("800" & Left("Costo del Despacho " & Mone.ToString & StrDup(isizes - 24, "_"), isizes))
            tfhkt.SendCmd("800" & Left("Despachado por: " & Vcon(3).ToUpper, isizes))
            tfhkt.SendCmd("800  ")
            BtRta = tfhkt.SendCmd("810   ")
            If Not BtRta = True Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Call Pam_BIO_CancelTR()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds a cashier report from open forms. Dates and times come from labels on main and info,
    ''' and YoSoy names the equipment. Each row of info.db1 prints column 0 as text and column 1 as
    ''' an amount, then the totals from info.lbltotalventa and info.txtcaja follow. Text that CDbl
    ''' cannot read ends in the Catch, which shows a message and cancels.
    ''' </summary>
    Friend Function Pam_BIO_Operador(ByVal isizes As Short) As Boolean
        Dim BtRta As Boolean = False

        Try
            BtRta = tfhkt.SendCmd("80¡INFORME DE OPERADOR DE CAJA")
            If Not BtRta = True Then
                Return False
            End If
            tfhkt.SendCmd("800FECHA: " & main.lblfecaja.Text)
            tfhkt.SendCmd("800" & StrDup(isizes, "-"))
            tfhkt.SendCmd("800Operador ")
            tfhkt.SendCmd("800Hora de Inicio " & info.Label2.Text)
            tfhkt.SendCmd("800Hora de Cierre " & main.lblhora.Text)
            tfhkt.SendCmd("800Fecha de Inicio " & info.Label4.Text)
            tfhkt.SendCmd("800Fecha de cierre " & main.lblfecaja.Text)
            tfhkt.SendCmd("800Equipo " & YoSoy)
            tfhkt.SendCmd("800" & StrDup(isizes, "-"))
            tfhkt.SendCmd("800" & Left("Descripción" & Space(isizes), isizes - 18) & " " & Right(Space(17) & "Monto", 17))
            tfhkt.SendCmd("800" & StrDup(isizes, "-"))
            For lerDB = 0 To info.db1.RowCount - 1
                ' Same label-and-amount pattern as the other documents: label cut to isizes - 18,
                ' a space, amount right-aligned in 17.
                tfhkt.SendCmd("800" & Left(info.db1(0, lerDB).Value & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(CDbl(info.db1(1, lerDB).Value), "#,##0.00"), 17))
            Next
            tfhkt.SendCmd("80*" & Left("Totales " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(CDbl(info.lbltotalventa.Text), "#,##0.00"), 17))
            tfhkt.SendCmd("800" & Left("Totales en Caja " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(CDbl(info.txtcaja.Text), "#,##0.00"), 17))
            BtRta = tfhkt.SendCmd("810   ")
            If Not BtRta = True Then
                Pam_BIO_ReadStatus()
                Return False
            Else

                Return True
            End If
        Catch ex As Exception
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical, "Error al imprimir")
            Pam_BIO_CancelTR()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' eltipo 1 uses class "C", 2 uses "D", and any other value "F". With rutc empty, desde and
    ''' hasta become 7-digit numbers, and a reversed range returns False without sending. Example:
    ''' eltipo 1, desde "15" and hasta "20" send "RC00000150000020". A non-empty rutc sends "RK"
    ''' with rutc padded or cut to 20 and ignores the range.
    ''' </summary>
    Friend Function Pam_BIO_auditoria(ByVal desde As String, ByVal hasta As String, ByVal eltipo As Short, ByVal rutc As String) As Boolean
        Dim clases As String
        If eltipo = 1 Then
            'VENTAS
            clases = "C"
        ElseIf eltipo = 2 Then
            'vendedores
            clases = "D"
        Else
            'cLIENTES
            clases = "F"
        End If
        If rutc = "" Then
            If Not Val(desde) > Val(hasta) Then
                Return tfhkt.SendCmd("R" & clases & Format((Val(desde)), "0000000") & Format((Val(hasta)), "0000000"))
            Else
                Return False
            End If
        Else
            Return tfhkt.SendCmd("RK" & Left(rutc & Space(20), 20))
        End If
    End Function

    ''' <summary>
    ''' Prints a payment receipt from tab-separated fields: 0 concept, 2 payer, 3 after the IDpais
    ''' label, 1 after "ID", 4 document number, 5 and 6 initial debt text and date, 7 initial debt,
    ''' 8 payment, 9 payment form. At least 10 fields are needed, or the index error ends in the
    ''' Catch. An empty or Nothing detmon returns Nothing, which becomes False.
    ''' </summary>
    Friend Function Pam_BIO_ReciboPago(ByVal detmon As String, ByVal isizes As Short) As Boolean
        Dim BtRta As Boolean = False
        Dim elque As New System.Text.StringBuilder
        Dim Miseriales(12) As String

        Try
            If detmon = Nothing Then
                Return Nothing
            Else
                Miseriales = Split(detmon, vbTab)
                elque.Length = 0

                BtRta = tfhkt.SendCmd("80$RECIBO")
                If Not BtRta = True Then
                    Return False
                Else
                    tfhkt.SendCmd("800" & StrDup(isizes, "-"))
                    tfhkt.SendCmd("800                       ")
                    tfhkt.SendCmd("800   Hemos recibido de:")
                    tfhkt.SendCmd("80*" & Left(Miseriales(2).ToUpper, isizes))
                    tfhkt.SendCmd("800" & Left(IDpais.ToString & ": " & Miseriales(3).ToUpper & "  ID " & Miseriales(1), isizes))
                    tfhkt.SendCmd("800                      ")
                    tfhkt.SendCmd("800" & Left("Por concepto de: " & Miseriales(0).ToUpper, isizes))
                    tfhkt.SendCmd("800" & Left("Documento #: " & Miseriales(4).ToUpper & " Por " & Mone.ToString & Miseriales(8), isizes))

                    tfhkt.SendCmd("800" & Left("Deuda Inicial " & Mone.ToString & Miseriales(5).ToUpper & ", Del: " & Miseriales(6), isizes))
                    ' Current debt is field 7 minus field 8, rounded to decTot places, and a
                    ' non-numeric payment counts as 0. Example: 500 and 120.5 give 379.5. When
                    ' field 7 is not numeric the line is left out.
                    If IsNumeric(Miseriales(7)) Then
                        Dim DeudaInicial As Double = CDbl(Miseriales(7))
                        Dim pagoActual As Double
                        If IsNumeric(Miseriales(8)) Then
                            pagoActual = CDbl(Miseriales(8))
                        Else
                            pagoActual = 0.0
                        End If

                        tfhkt.SendCmd("80*" & Left("Deuda Actual " & Mone.ToString & Math.Round((DeudaInicial - pagoActual), decTot), isizes))
                    End If
                    tfhkt.SendCmd("800                       ")
                    tfhkt.SendCmd("800" & Left("Forma de Pago: " & Miseriales(9).ToUpper, isizes))
                    tfhkt.SendCmd("800     ")
                    tfhkt.SendCmd("800Firma")
                    tfhkt.SendCmd("800Sello")
                    BtRta = tfhkt.SendCmd("810   ")
                    If Not BtRta = True Then
                        Pam_BIO_ReadStatus()
                        Return False
                    Else

                        Return True

                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("Ocurrió un Error en documento", MsgBoxStyle.Critical, "Error al imprimir")
            Pam_BIO_CancelTR()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same fields, layout and results as Pam_BIO_ReciboPago.
    ''' </summary>
    Friend Function Pam_BIO_ReciboPos(ByVal detmon As String, ByVal isizes As Short) As Boolean
        Dim BtRta As Boolean = False
        Dim elque As New System.Text.StringBuilder
        Dim Miseriales(12) As String

        Try
            If detmon = Nothing Then
                Return Nothing
            Else
                Miseriales = Split(detmon, vbTab)
                elque.Length = 0

                BtRta = tfhkt.SendCmd("80$RECIBO")
                If Not BtRta = True Then
                    Return False
                Else
                    tfhkt.SendCmd("800" & StrDup(isizes, "-"))
                    tfhkt.SendCmd("800                       ")
                    tfhkt.SendCmd("800   Hemos recibido de:")
                    tfhkt.SendCmd("80*" & Left(Miseriales(2).ToUpper, isizes))
                    tfhkt.SendCmd("800" & Left(IDpais.ToString & ": " & Miseriales(3).ToUpper & "  ID " & Miseriales(1), isizes))
                    tfhkt.SendCmd("800                      ")
                    tfhkt.SendCmd("800" & Left("Por concepto de: " & Miseriales(0).ToUpper, isizes))
                    tfhkt.SendCmd("800" & Left("Documento #: " & Miseriales(4).ToUpper & " Por " & Mone.ToString & Miseriales(8), isizes))

                    tfhkt.SendCmd("800" & Left("Deuda Inicial " & Mone.ToString & Miseriales(5).ToUpper & ", Del: " & Miseriales(6), isizes))
                    If IsNumeric(Miseriales(7)) Then
                        Dim DeudaInicial As Double = CDbl(Miseriales(7))
                        Dim pagoActual As Double
                        If IsNumeric(Miseriales(8)) Then
                            pagoActual = CDbl(Miseriales(8))
                        Else
                            pagoActual = 0.0
                        End If

                        tfhkt.SendCmd("80*" & Left("Deuda Actual " & Mone.ToString & Math.Round((DeudaInicial - pagoActual), decTot), isizes))
                    End If
                    tfhkt.SendCmd("800                       ")
                    tfhkt.SendCmd("800" & Left("Forma de Pago: " & Miseriales(9).ToUpper, isizes))
                    tfhkt.SendCmd("800     ")
                    tfhkt.SendCmd("800Firma")
                    tfhkt.SendCmd("800Sello")
                    BtRta = tfhkt.SendCmd("810   ")
                    If Not BtRta = True Then
                        Pam_BIO_ReadStatus()
                        Return False
                    Else
                        Return True

                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("Ocurrió un Error en documento", MsgBoxStyle.Critical, "Error al imprimir")
            Pam_BIO_CancelTR()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints an order with a line discount per row from column 16. The totals, bases and taxes
    ''' arrive precomputed. Only the first send and the final "810   " send are checked; the sends
    ''' between them are not.
    ''' </summary>
    Friend Function Pam_BIO_Pedidos(ByVal npedido As String, ByVal Obji As Object, ByVal n2 As String, _
                                    ByVal n3 As String, ByVal n4 As String, ByVal n5 As String, ByVal n6 As String, _
                             ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, _
                        ByVal Tot_Recargo As Double, ByVal SubTotal As Double, ByVal TotalDoc As Double, _
                                   ByVal b1 As Double, ByVal b2 As Double, ByVal b3 As Double, ByVal be As Double, _
                                      ByVal i1 As Double, ByVal i2 As Double, ByVal i3 As Double, ByVal isizes As Short) As Boolean
        Dim BtRta As Boolean = False
        Dim MidgvL As DataGridView = Obji
        Dim SubTot As Double
        Dim Subtot2 As Double

        Try
            BtRta = tfhkt.SendCmd("80$PEDIDO #: " & npedido)
            If Not BtRta = True Then
                Return False
            Else
                tfhkt.SendCmd("800" & StrDup(isizes, "-"))
                tfhkt.SendCmd("800" & Left(IDpais.ToString & ": " & n2, isizes))
                tfhkt.SendCmd("800" & Left("CLIENTE: " & n3, isizes))
                tfhkt.SendCmd("800EQUIPO: " & YoSoy)
                tfhkt.SendCmd("800" & StrDup(isizes, "-"))
                ' "Descrip..." sits on the left and "Precio" is right-aligned in the remaining
                ' isizes - 10 characters.
                tfhkt.SendCmd("800" & Left("Descrip...", 10) & Right(Space(isizes - 10) & "Precio", isizes - 10))

                Dim Milinea As String
                'MONTOS SIN DESCUENTOS
                Dim vlDes As Double
                For lerDB = 0 To MidgvL.Rows.Count - 1
                    If MidgvL(5, lerDB).Value = "EXENTO" Then
                        Milinea = "(E)"
                    ElseIf MidgvL(5, lerDB).Value = "IVA1" Then
                        Milinea = CStr(Iva1) & "%"
                    ElseIf MidgvL(5, lerDB).Value = "IVA2" Then
                        Milinea = CStr(Iva2) & "%"
                    ElseIf MidgvL(5, lerDB).Value = "IVA3" Then
                        Milinea = CStr(Iva3) & "%"
                    Else
                        Milinea = "(E)"
                    End If
                    vlDes = 0.0
                    If IsNumeric(MidgvL(16, lerDB).Value) Then
                        vlDes = CDbl(MidgvL(16, lerDB).Value)
                    End If
                    ' Example: price 200 with 10 in column 16 gives 180, and quantity 3 gives 540.
                    ' An empty or non-numeric column 16 counts as 0.
                    SubTot = CDbl(MidgvL(3, lerDB).Value) - (CDbl(MidgvL(3, lerDB).Value) * vlDes / 100)
                    Subtot2 = SubTot * CDbl(MidgvL(0, lerDB).Value)
                    Dim Vardescri As String = MidgvL(2, lerDB).Value
                    If fis1 = True Then
                        Vardescri = MidgvL(1, lerDB).Value.ToString & "-" & MidgvL(2, lerDB).Value
                    End If
                    Dim monedaLocal As String = "(G)"
                    If Milinea = "(E)" Then monedaLocal = "(E)"
                    If CDbl(MidgvL(0, lerDB).Value) <= 0 Then
                        tfhkt.SendCmd("800" & Left(Vardescri, isizes))
                    Else
                        If isizes > 77 Then
                            ' Wide layout: 9 + 1 + (isizes - 44) + 1 + 3 + 1 + 14 + 1 + 14 equals
                            ' isizes. Unlike the copy in Pam_BIO_CopiaFull, the description column
                            ' widens with isizes.
                            tfhkt.SendCmd("800" & Right(Space(9) & (Math.Round(CDbl(MidgvL(0, lerDB).Value), 3)), 9) & " " & Left(Vardescri.ToUpper & Space(isizes - 44), isizes - 44) & " " & monedaLocal & " " & Right(Space(14) & Format(SubTot, "#,##0.00"), 14) & " " & Right(Space(14) & Format(Subtot2, "#,##0.00"), 14))
                        Else
                            ' Narrow layout. A quantity of 1 prints the description cut to isizes
                            ' - 22, the tag and the discounted price in 17. Other quantities print
                            ' "qty x price" first and then the description with the line total.
                            If CDbl(MidgvL(0, lerDB).Value) = 1 Then
                                tfhkt.SendCmd("800" & Left(Vardescri & Space(isizes), isizes - 22) & " " & monedaLocal & " " & Right(Space(17) & Mone.ToString & Format(SubTot, "#,##0.00"), 17))
                            Else
                                tfhkt.SendCmd("800" & (Math.Round(CDbl(MidgvL(0, lerDB).Value), 3)) & " x " & Mone.ToString & Format(SubTot, "#,##0.00"))
                                tfhkt.SendCmd("800" & Left(Vardescri & Space(isizes), isizes - 22) & " " & monedaLocal & " " & Right(Space(17) & Mone.ToString & Format(Subtot2, "#,##0.00"), 17))
                            End If
                        End If
                    End If
                    'DESCUENTOS AL PRODUCTO
                    If vlDes > 0 Then
                        ' A discounted row gets an extra line with its percentage after the item.
                        tfhkt.SendCmd("800Descuento en Producto " & CStr(vlDes) & "% ")
                    End If
                Next
                tfhkt.SendCmd("800" & StrDup(isizes, "-"))
                tfhkt.SendCmd("800" & Left("SUBTTL " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(SubTotal, "#,##0.00"), 17))
                tfhkt.SendCmd("800" & StrDup(isizes, "-"))
                'DESCUENTOS PORCENTUALES
                If prdes > 0.0 Then
                    Dim rec3 As String = Format(CDbl(prdes), "00.00")
                    tfhkt.SendCmd("800" & Left("DESCUENTO " & rec3 & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(Tot_Desc, "#,##0.00"), 17))
                End If
                If prRec > 0.0 Then
                    Dim rec3 As String = Format(CDbl(prRec), "00.00")
                    tfhkt.SendCmd("800" & Left("RECARGO " & rec3 & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(Tot_Recargo, "#,##0.00"), 17))
                End If
                If be > 0.0 Then
                    tfhkt.SendCmd("800" & Left("TOTAL EXENTO " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(CDbl(be), "#,##0.00"), 17))
                End If
                If b1 > 0.0 Then
                    tfhkt.SendCmd("800" & Left("BI G (" & Format(CDbl(Iva1), "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(CDbl(b1), "#,##0.00"), 17))
                    tfhkt.SendCmd("800" & Left("IVA G (" & Format(CDbl(Iva1), "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & My_Formati(i1, "#,##0.00", 0), 17))
                End If
                If b2 > 0.0 Then
                    tfhkt.SendCmd("800" & Left("BI G (" & Format(CDbl(Iva2), "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(CDbl(b2), "#,##0.00"), 17))
                    tfhkt.SendCmd("800" & Left("IVA G (" & Format(CDbl(Iva2), "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & My_Formati(i2, "#,##0.00", 0), 17))
                End If
                If b3 > 0.0 Then
                    tfhkt.SendCmd("800" & Left("BI G (" & Format(CDbl(Iva3), "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(CDbl(b3), "#,##0.00"), 17))
                    tfhkt.SendCmd("800" & Left("IVA G (" & Format(CDbl(Iva3), "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & My_Formati(i3, "#,##0.00", 0), 17))
                End If
                tfhkt.SendCmd("800" & StrDup(isizes, "-"))
                Dim rCMDD As String = "800"
                ' The total line cuts the label to isizes - 19 and uses two spaces before the
                ' amount, so it is still isizes wide.
                tfhkt.SendCmd(rCMDD & Left("TOTAL " & Space(isizes), isizes - 19) & "  " & Right(Space(17) & Mone.ToString & Format(CDbl(TotalDoc), "#,##0.00"), 17))
                tfhkt.SendCmd("800" & StrDup(isizes, "-"))

                BtRta = tfhkt.SendCmd("810   ")
                If Not BtRta = True Then

                    Pam_BIO_ReadStatus()
                    Return False
                Else
                    Return True
                End If
            End If
        Catch ex As Exception
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical, "Error al imprimir")
            Pam_BIO_CancelTR()
            Return False
        End Try
    End Function
    'cambiar tasas de iva
    Friend Function Pam_BIO_CambiarTasasIva(ByVal t1 As Double, ByVal t2 As Double, ByVal t3 As Double) As Boolean

        ' Each rate is formatted to two decimals and then its decimal separator is removed. The
        ' command puts a 0 before each of the three rates.
        Dim strt1 As String = Replace(Replace(Format(t1, "00.00"), ",", ""), ".", "")
        Dim strt2 As String = Replace(Replace(Format(t2, "00.00"), ",", ""), ".", "")
        Dim strt3 As String = Replace(Replace(Format(t3, "00.00"), ",", ""), ".", "")

        ' Example: rates 7, 10 and 15 give "0700", "1000" and "1500", so the command is
        ' "PT007000100001500". A rate of 100 or more gives five digits.
        Dim PFNrcion As Boolean = tfhkt.SendCmd("PT" & 0 & strt1 & 0 & strt2 & 0 & strt3)
        If PFNrcion = True Then
            Return True
        Else
            Return False
        End If

    End Function

    Friend Function Pam_BIO_CambiarFechaHora(ByVal cfecha As String, ByVal chora As String) As Boolean
        ' Example: "25/12/2024" becomes "25122024" and then "251224", and "14:30:15" becomes
        ' "143015". The time is sent only after the date is accepted. The result is then True
        ' whatever the time command returns.
        cfecha = Replace(cfecha, "/", "")
        cfecha = Left(cfecha, 4) & Right(cfecha, 2)
        chora = Replace(chora, ":", "")
        chora = Left(chora, 6)
        Dim PFNrcion As Boolean = tfhkt.SendCmd("PG" & cfecha)
        If PFNrcion = True Then
            PFNrcion = tfhkt.SendCmd("PF" & chora)
            Return True
        Else
            Return False
        End If
    End Function
    'cambiar los renglones del encabezado
    Friend Function Pam_BIO_CambiarEncabezados(ByVal t1 As String, ByVal t2 As String, ByVal t3 As String, ByVal t4 As String, ByVal t5 As String, ByVal t6 As String, ByVal t7 As String, ByVal t8 As String) As Boolean
        ' Header lines PH01 to PH08 take 40 characters each. Only the first command's result
        ' decides whether the others are sent, and any failure makes the result False.
        Dim PFNrcion As Boolean = tfhkt.SendCmd("PH01" & Left(t1, 40))
        If PFNrcion = True Then

            ' SendCmd is evaluated before And, so every later line is still sent after a failure;
            ' only the returned result reflects it.
            PFNrcion = tfhkt.SendCmd("PH02" & Left(t2, 40)) And PFNrcion
            PFNrcion = tfhkt.SendCmd("PH03" & Left(t3, 40)) And PFNrcion
            PFNrcion = tfhkt.SendCmd("PH04" & Left(t4, 40)) And PFNrcion
            PFNrcion = tfhkt.SendCmd("PH05" & Left(t5, 40)) And PFNrcion
            PFNrcion = tfhkt.SendCmd("PH06" & Left(t6, 40)) And PFNrcion
            PFNrcion = tfhkt.SendCmd("PH07" & Left(t7, 40)) And PFNrcion
            PFNrcion = tfhkt.SendCmd("PH08" & Left(t8, 40)) And PFNrcion
            Return PFNrcion
        Else
            Return False
        End If
    End Function
    'cambiar los renglones del piede de pagina
    Friend Function Pam_BIO_CambiarPiedePagina(ByVal t1 As String, ByVal t2 As String, ByVal t3 As String, ByVal t4 As String, ByVal t5 As String, ByVal t6 As String, ByVal t7 As String, ByVal t8 As String) As Boolean
        ' Footer lines use PH91 to PH98 with the same 40-character cut and the same result.
        Dim PFNrcion As Boolean = tfhkt.SendCmd("PH91" & Left(t1, 40))
        If PFNrcion = True Then

            PFNrcion = tfhkt.SendCmd("PH92" & Left(t2, 40)) And PFNrcion
            PFNrcion = tfhkt.SendCmd("PH93" & Left(t3, 40)) And PFNrcion
            PFNrcion = tfhkt.SendCmd("PH94" & Left(t4, 40)) And PFNrcion
            PFNrcion = tfhkt.SendCmd("PH95" & Left(t5, 40)) And PFNrcion
            PFNrcion = tfhkt.SendCmd("PH96" & Left(t6, 40)) And PFNrcion
            PFNrcion = tfhkt.SendCmd("PH97" & Left(t7, 40)) And PFNrcion
            PFNrcion = tfhkt.SendCmd("PH98" & Left(t8, 40)) And PFNrcion
            Return PFNrcion
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' FormadePago is split on "|". Fields 10 and 12 are read before any branch, so it needs at
    ''' least 13 fields even for one method, and the multi-payment path reads even fields 0 to 22. A
    ''' single method paying exactly the total gives a bare code. A single method paying more gives
    ''' the code plus the amount. "Pago Multiple", or a single method paying less, uses the
    ''' per-method amounts.
    ''' </summary>
    Private Function Pam_BIO_MediosdePagosFacturas(ByVal MedioP As String, ByVal FormadePago As String, ByVal Mipago As Double, ByVal MontoPagado As Double) As String
        Dim Miseriales(24) As String
        Dim respuesta As String
        Dim micadena As New System.Text.StringBuilder
        Dim miconculco As Double
        Dim miconculco2 As Double
        Miseriales = Split(FormadePago, "|")
        Dim haba As String = Reemp(Miseriales(10))
        Dim haba2 As String = Reemp(Miseriales(12))
        ' Bare codes "101" to "108" and "110" to "113" follow the order of the methods. "109" is
        ' kept for credit sales in Pam_BIO_Legal, and unknown names fall back to "101".
        If Not MedioP = "Pago Multiple" And Mipago = MontoPagado Then
            Select Case MedioP
                Case "Efectivo"
                    respuesta = "101"
                Case "Debito"
                    respuesta = "102"
                Case "Visa"
                    respuesta = "103"
                Case "Master Card"
                    respuesta = "104"
                Case "American Express"
                    respuesta = "105"
                Case "Cheque"
                    respuesta = "106"
                Case "Otros Pagos"
                    respuesta = "107"
                Case "Saldo a Favor"
                    respuesta = "108"
                Case "Retencion " & IVApais.ToString
                    respuesta = "110"
                Case "Retencion ISLR"
                    respuesta = "111"
                Case "Tickets/Cup"
                    respuesta = "112"
                Case "Pago Especial"
                    respuesta = "113"
                Case Else
                    respuesta = "101"
            End Select
            micadena.Append(respuesta)
            Return micadena.ToString
        ElseIf Not MedioP = "Pago Multiple" And Mipago > MontoPagado Then
            Select Case MedioP
                Case "Efectivo"
                    ' Example: Mipago 150.75 formats to "0000000150.75". "," is removed here and
                    ' "." at the Return, giving "201000000015075": the code, then 12 digits with 2
                    ' implied decimals.
                    respuesta = "201" & Replace(Format(Mipago, "0000000000.00"), ",", "")
                Case "Debito"
                    respuesta = "202" & Replace(Format(Mipago, "0000000000.00"), ",", "")
                Case "Visa"
                    respuesta = "203" & Replace(Format(Mipago, "0000000000.00"), ",", "")
                Case "Master Card"
                    respuesta = "204" & Replace(Format(Mipago, "0000000000.00"), ",", "")
                Case "American Express"
                    respuesta = "205" & Replace(Format(Mipago, "0000000000.00"), ",", "")
                Case "Cheque"
                    respuesta = "206" & Replace(Format(Mipago, "0000000000.00"), ",", "")
                Case "Otros Pagos"
                    respuesta = "207" & Replace(Format(Mipago, "0000000000.00"), ",", "")
                Case "Saldo a Favor"
                    respuesta = "208" & Replace(Format(Mipago, "0000000000.00"), ",", "")
                Case "Retencion " & IVApais.ToString
                    respuesta = "210" & Replace(Format(Mipago, "0000000000.00"), ",", "")
                Case "Retencion ISLR"
                    respuesta = "211" & Replace(Format(Mipago, "0000000000.00"), ",", "")
                Case "Tickets/Cup"
                    respuesta = "212" & Replace(Format(Mipago, "0000000000.00"), ",", "")
                Case "Pago Especial"
                    respuesta = "213" & Replace(Format(Mipago, "0000000000.00"), ",", "")
                Case Else
                    respuesta = "201" & Replace(Format(Mipago, "0000000000.00"), ",", "")
            End Select
            micadena.Append(respuesta)
            Return Replace(micadena.ToString, ".", "")
        Else
            ' Example: field 0 holds 50, field 4 holds 30 and MontoPagado is 100. The sum is 80,
            ' so 20 is added to field 0. The result is "201000000007000" and "203000000003000",
            ' each on its own line. A shortfall always goes to field 0; an overpayment is left as
            ' given.
            miconculco2 = Math.Round((CDbl(Miseriales(0)) + CDbl(Miseriales(2)) + CDbl(Miseriales(4)) + CDbl(Miseriales(6)) + _
                       CDbl(Miseriales(8)) + CDbl(Miseriales(10)) + _
                        CDbl(Miseriales(12)) + CDbl(Miseriales(14)) + _
                        CDbl(Miseriales(16)) + CDbl(Miseriales(18)) + _
                        CDbl(Miseriales(20)) + CDbl(Miseriales(22))), 2)
            If miconculco2 < MontoPagado Then
                miconculco = MontoPagado - miconculco2
                Miseriales(0) = CDbl(Miseriales(0)) + miconculco

            End If
            ' Only methods with an amount above 0 get a line. The codes follow the 2xx order of
            ' the single-method case, skipping "209".
            If CDbl(Miseriales(0)) > 0.0 Then
                respuesta = "201" & Replace(Format((CDbl(Miseriales(0))), "0000000000.00"), ",", "") & vbNewLine
                micadena.Append(respuesta)
            End If
            If CDbl(Miseriales(2)) > 0.0 Then
                respuesta = "202" & Replace(Format((CDbl(Miseriales(2))), "0000000000.00"), ",", "") & vbNewLine
                micadena.Append(respuesta)
            End If
            If CDbl(Miseriales(4)) > 0.0 Then
                respuesta = "203" & Replace(Format((CDbl(Miseriales(4))), "0000000000.00"), ",", "") & vbNewLine
                micadena.Append(respuesta)
            End If
            If CDbl(Miseriales(6)) > 0.0 Then
                respuesta = "204" & Replace(Format((CDbl(Miseriales(6))), "0000000000.00"), ",", "") & vbNewLine
                micadena.Append(respuesta)
            End If
            If CDbl(Miseriales(8)) > 0.0 Then
                respuesta = "205" & Replace(Format((CDbl(Miseriales(8))), "0000000000.00"), ",", "") & vbNewLine
                micadena.Append(respuesta)
            End If
            If CDbl(Miseriales(10)) > 0.0 Then
                respuesta = "206" & Replace(Format((CDbl(Miseriales(10))), "0000000000.00"), ",", "") & vbNewLine
                micadena.Append(respuesta)
            End If
            If CDbl(Miseriales(12)) > 0.0 Then
                respuesta = "207" & Replace(Format((CDbl(Miseriales(12))), "0000000000.00"), ",", "") & vbNewLine
                micadena.Append(respuesta)
            End If
            If CDbl(Miseriales(14)) > 0.0 Then
                respuesta = "208" & Replace(Format((CDbl(Miseriales(14))), "0000000000.00"), ",", "") & vbNewLine
                micadena.Append(respuesta)
            End If
            If CDbl(Miseriales(16)) > 0.0 Then
                respuesta = "210" & Replace(Format((CDbl(Miseriales(16))), "0000000000.00"), ",", "") & vbNewLine
                micadena.Append(respuesta)
            End If
            If CDbl(Miseriales(18)) > 0.0 Then
                respuesta = "211" & Replace(Format((CDbl(Miseriales(18))), "0000000000.00"), ",", "") & vbNewLine
                micadena.Append(respuesta)
            End If
            If CDbl(Miseriales(20)) > 0.0 Then
                respuesta = "212" & Replace(Format((CDbl(Miseriales(20))), "0000000000.00"), ",", "") & vbNewLine
                micadena.Append(respuesta)
            End If
            If CDbl(Miseriales(22)) > 0.0 Then
                respuesta = "213" & Replace(Format((CDbl(Miseriales(22))), "0000000000.00"), ",", "") & vbNewLine
                micadena.Append(respuesta)
            End If

            Return Replace(micadena.ToString, ".", "")
        End If
    End Function

    ''' <summary>
    ''' Notes always send the amount: the 1xx code for det_Pago followed by 12 digits with 2 implied
    ''' decimals. Example: "Visa" with 80 gives "103000000008000". Unknown names use "101".
    ''' </summary>
    Private Function Pam_BIO_MediosdePagosNCD(ByVal MedioP As String, ByVal Mipago As Double) As String
        Dim respuesta As String
        Select Case MedioP
            Case "Efectivo"
                respuesta = "101" & Replace(Format(Mipago, "0000000000.00"), ",", "")
            Case "Debito"
                respuesta = "102" & Replace(Format(Mipago, "0000000000.00"), ",", "")
            Case "Visa"
                respuesta = "103" & Replace(Format(Mipago, "0000000000.00"), ",", "")
            Case "Master Card"
                respuesta = "104" & Replace(Format(Mipago, "0000000000.00"), ",", "")
            Case "American Express"
                respuesta = "105" & Replace(Format(Mipago, "0000000000.00"), ",", "")
            Case "Cheque"
                respuesta = "106" & Replace(Format(Mipago, "0000000000.00"), ",", "")
            Case "Otros Pagos"
                respuesta = "107" & Replace(Format(Mipago, "0000000000.00"), ",", "")
            Case "Saldo a Favor"
                respuesta = "108" & Replace(Format(Mipago, "0000000000.00"), ",", "")
            Case "Retencion " & IVApais.ToString
                respuesta = "110" & Replace(Format(Mipago, "0000000000.00"), ",", "")
            Case "Retencion ISLR"
                respuesta = "111" & Replace(Format(Mipago, "0000000000.00"), ",", "")
            Case "Tickets/Cup"
                respuesta = "112" & Replace(Format(Mipago, "0000000000.00"), ",", "")
            Case "Pago Especial"
                respuesta = "113" & Replace(Format(Mipago, "0000000000.00"), ",", "")
            Case Else
                respuesta = "101" & Replace(Format(Mipago, "0000000000.00"), ",", "")
        End Select
        Return Replace(respuesta, ".", "")
    End Function

    ''' <summary>
    ''' Prints a tip receipt: heading, date, time, receiver, total and document number. Only the
    ''' first and the final sends are checked. On failure of the final send the status is read, and
    ''' an exception shows a message and cancels.
    ''' </summary>
    Friend Function Pam_BIO_Propina(ByVal nmeson As String, ByVal Totalpropina As Double, ByVal fechaemite As String, ByVal ndoc As String, ByVal isizes As Integer) As Boolean

        Dim BtRta As Boolean = False
        Try

            BtRta = tfhkt.SendCmd("80$" & Left(":: RECIBI PROPINA ::", isizes))
            If Not BtRta = True Then
                Return False
            Else
                tfhkt.SendCmd("800" & StrDup(isizes, "-"))
                tfhkt.SendCmd("800" & Left(" Fecha: " & fechaemite, isizes))
                tfhkt.SendCmd("800" & Left("  Hora: " & Format(TimeOfDay, "hh:mm tt"), isizes))
                tfhkt.SendCmd("800" & Left("Recibe: " & nmeson, isizes))
                tfhkt.SendCmd("800" & StrDup(isizes, "-"))
                ' Totalpropina goes through CStr, so it prints without grouping or fixed decimals.
                tfhkt.SendCmd("800" & Left("Total Propina " & Mone.ToString & " " & CStr(Totalpropina), isizes))
                tfhkt.SendCmd("800" & Left("Por documento # " & ndoc, isizes))
                tfhkt.SendCmd("800  ")
                BtRta = tfhkt.SendCmd("810   ")
                If Not BtRta = True Then
                    Pam_BIO_ReadStatus()
                    Return False
                Else

                    Return True

                End If
            End If
        Catch ex As Exception
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical, "Error al imprimir")
            Call Pam_BIO_CancelTR()
            Return False
        End Try
    End Function
End Class
