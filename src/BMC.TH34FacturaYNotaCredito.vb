' Builds fiscal-printer documents (invoices and credit notes) from the sale lines in a
' DataGridView and sends them as one command file. Each document method first checks printer
' status and cancels if the shared PFNerror flag is set. It then buffers item, surcharge, total,
' discount and payment commands in a StringBuilder. Next it rewrites RLocaL &
' "Others\tosteack.dat" on file number 1 with numbered "i" header lines followed by the buffer,
' counts the commands, sends the file and compares the count. Both methods share that file, file
' number 1 and PFNerror, so calls must not overlap; two helpers also program payment-method names
' and a message text.
Imports System.Text
Imports System.Threading
Imports TfhkaNet
Imports VB = Microsoft.VisualBasic

Partial Public Class BMC

#Region "FUNCION PARA IMPRIMIR TEXTO EN LA IMPRESORA   ImprimirFP   "

    ''' <summary>
    ''' Prints a sales invoice and returns True only when the number of commands reported by
    ''' SendFileCmd equals the number counted in the file. Obji must be a DataGridView whose columns
    ''' are read as: 0 quantity, 1 code, 2 description, 3 unit price, 5 tax class, 7 warranty text.
    ''' </summary>
    Friend Function BMC_TH34_Legal(ByVal det_Pago As String, _
                            ByVal Obji As Object, _
                            ByVal MontoApagar As Double, _
                            ByVal prdes As Double, _
                            ByVal Tot_Desc As Double, _
                            ByVal prRec As Double, _
                            ByVal Tot_Recargo As Double, _
                            ByVal Cond_pago As Boolean, _
                            ByVal clinti As String, _
                            ByVal cii As String, _
                            ByVal diri As String, _
                            ByVal tili As String, _
                            ByVal FechaEmite As String, _
                            ByVal FechaVence As String, _
                            ByVal vendedor As String, _
                            ByVal Transporte As String, _
                            ByVal CajasBul As String, _
                            ByVal OtroLoco As String, _
                            ByVal Mipago1 As Double, _
                            ByVal mensajeNuevo As String, _
                            ByVal PedNum As Integer, _
                            ByVal nota1 As String, _
                            ByVal nota2 As String) As Boolean

        ' A direct assignment from Object, so anything other than a DataGridView fails here,
        ' before the Try block.
        Dim dgvDetalles As DataGridView = Obji

        'Separamos los renglones del detalle. Añadimos los datos a un stringBuilder
        'Aquí debe preparase el comando con Todo el contenido de la Factura.

        Dim resultado As New StringBuilder

        ' A single printer character per line selects the tax rate: space for exempt, "!", the
        ' double quote (ChrW(34)) and "#" for IVA1 to IVA3.
        Dim codTasaGrabable As Char
        Dim PrecioUnitLinea As Double
        Dim SubTotal As Double
        Dim NumCmd As Long
        ' Numbers the "i" header lines from 01 in the order they are written; skipped fields leave
        ' no gaps.
        Dim indiceCmd As Short
        Dim DescRecPorc As String
        Dim DescRecMont As String
        Dim AIVA As String
        Dim ContCmd As Integer

        ' BMC_ReadStatus returning True is treated as an error here.
        If BMC_ReadStatus() = True Then
            PFNerror = True
        End If
        Thread.Sleep(400)

        ' PFNerror is not reset at the start of this method, so a True value left by an earlier
        ' call also cancels this invoice, even when the status read succeeds.
        If PFNerror = True Then
            BMC_CancelTR()
            Return False
        End If
        Try
            ' One or two buffered commands are produced per grid row, in grid order.
            For linea = 0 To dgvDetalles.Rows.Count - 1

                ' Any tax text other than the three IVA classes, including an empty cell, falls
                ' back to the exempt code.
                If dgvDetalles.Item(5, linea).Value = "EXENTO" Then
                    codTasaGrabable = " "
                ElseIf dgvDetalles.Item(5, linea).Value = "IVA1" Then
                    codTasaGrabable = "!"
                ElseIf dgvDetalles.Item(5, linea).Value = "IVA2" Then
                    codTasaGrabable = ChrW(34)
                ElseIf dgvDetalles.Item(5, linea).Value = "IVA3" Then
                    codTasaGrabable = "#"
                Else
                    codTasaGrabable = " "
                End If

                PrecioUnitLinea = (dgvDetalles.Item(3, linea).Value)
                SubTotal = PrecioUnitLinea * CDbl(dgvDetalles.Item(0, linea).Value)
                ' Rows with zero or negative quantity are not sold: they become "@" comment lines
                ' carrying the first 20 description characters.
                If CDbl(dgvDetalles.Item(0, linea).Value) <= 0 Then
                    resultado.Append("@" _
                                       & VB.Left(CStr(dgvDetalles.Item(2, linea).Value), 20) _
                                       & vbNewLine)
                    ' With fis3 set, characters 21 to 52 of a long description go on a second
                    ' comment line.
                    If fis3 Then
                        If dgvDetalles.Item(2, linea).Value.Length > 20 Then
                            resultado.Append("@" _
                                             & VB.Mid(CStr(dgvDetalles.Item(2, linea).Value), 21, 32) _
                                             & vbNewLine)
                        End If
                    End If
                Else
                    ' For example, a price of 12.5 formats as "00000012.50" and a quantity of 2 as
                    ' "00002.000". Where the format yields a comma as decimal separator, Replace
                    ' drops it, giving the fixed-width fields "0000001250" and "00002000".
                    DescRecMont = VB.Format(PrecioUnitLinea, "00000000.00") 'Hasta 8 digitos enteros y dos decimales
                    DescRecPorc = VB.Format(CDbl(dgvDetalles.Item(0, linea).Value), "00000.000") 'Hasta 5 digitos enteros y tres decimales (8 CARACTERES)

                    ' With fis1 the 18-character text field holds the code, " - " and the
                    ' upper-cased description, so less of the description fits.
                    If fis1 Then
                        resultado.Append(codTasaGrabable _
                                    & Replace(DescRecMont, ",", "") _
                                    & Replace(DescRecPorc, ",", "") _
                                    & VB.Left(dgvDetalles.Item(1, linea).Value.ToString() + " - " + dgvDetalles.Item(2, linea).Value.ToString().ToUpper, 18) _
                                    & vbNewLine)

                        If fis3 Then
                            ' The continuation starts right after the description characters
                            ' already printed: with a 4-character code, "CODE - " uses 7 of the 18
                            ' places, so 11 description characters were shown and Mid starts at 16
                            ' - 4 = 12. Math.Max keeps the start at 1 or more for codes longer
                            ' than 15 characters.
                            If CStr(dgvDetalles.Item(1, linea).Value.ToString() + " - " & dgvDetalles.Item(2, linea).Value).Length > 18 Then
                                resultado.Append("@" _
                                                 & VB.Mid(CStr(dgvDetalles.Item(2, linea).Value), Math.Max(1, 16 - dgvDetalles.Item(1, linea).Value.ToString().Length), 32) _
                                                 & vbNewLine)
                            End If
                        End If
                    Else
                        resultado.Append(codTasaGrabable _
                                    & Replace(DescRecMont, ",", "") _
                                    & Replace(DescRecPorc, ",", "") _
                                    & VB.Left(dgvDetalles.Item(2, linea).Value.ToString().ToUpper, 18) _
                                    & vbNewLine)
                        ' Without a code prefix all 18 places hold description, so the
                        ' continuation starts at character 19 and carries up to 32 more.
                        If fis3 Then
                            If CStr(dgvDetalles.Item(2, linea).Value).Length > 18 Then
                                resultado.Append("@" _
                                                 & VB.Mid(CStr(dgvDetalles.Item(2, linea).Value), 19, 32) _
                                                 & vbNewLine)
                            End If
                        End If
                    End If
                    ' The warranty line is added only when fis2 is set and column 7 holds a value;
                    ' an empty string compares equal to Nothing here and is also skipped.
                    If (fis2 And dgvDetalles.Item(7, linea).Value <> Nothing) Then
                        resultado.Append("@ Gtia: " & VB.Left(CStr(dgvDetalles.Item(7, linea).Value), 20) & vbNewLine)
                    End If
                End If
            Next
            ' A surcharge is sent as one extra exempt item with quantity 1 and price Tot_Recargo,
            ' with the percentage only as text, e.g. "SERVICIO (10.00 %)".
            If Tot_Recargo > 0 Then
                AIVA = VB.Format(prRec, "00.00") 'Hasta 99.99 (5 CARACTERES)
                DescRecMont = VB.Format(Tot_Recargo, "00000000.00") 'Hasta 8 digitos enteros y dos decimales
                DescRecPorc = VB.Format(1, "00000.000") 'Hasta 5 digitos enteros y tres decimales (8 CARACTERES)
                resultado.Append(" " _
                            & Replace(DescRecMont, ",", "") _
                            & Replace(DescRecPorc, ",", "") _
                            & "SERVICIO" _
                            & " (" & AIVA & " %)" & vbNewLine)
            End If

            'Totalizamos
            resultado.Append("3" & vbNewLine)
            ' The discount is sent as a percentage command after the "3" line: prdes = 5 becomes
            ' "05.00", then "p-0500" once a comma separator is removed.
            If prdes > 0 Then
                AIVA = VB.Format(prdes, "00.00") 'Hasta 99.99 (5 CARACTERES)
                resultado.Append("p" & "-" & Replace(AIVA, ",", "") & vbNewLine)
            End If
            ' A credit sale appends the fixed "109" payment command with no line break; otherwise
            ' the payment lines come from BMC_MediosdePagosFacturas using the amount to pay and
            ' the tendered amount.
            If Cond_pago Then
                resultado.Append("109")  'Cargo a cuenta
            Else
                resultado.Append(BMC_MediosdePagosFacturas(det_Pago, OtroLoco, Mipago1, MontoApagar).ToString)
            End If

            ' OpenMode.Output recreates the file, so each call starts from an empty command list.
            FileOpen(1, RLocaL & "Others\tosteack.dat", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)

            ' In VB, comparing a String with Nothing by <> treats Nothing and "" alike, so an
            ' empty name writes no line. "CLIENTE: " (9 characters) plus at most 21 name
            ' characters always fits the 30-character field.
            If clinti <> Nothing Then
                indiceCmd += 1
                PrintLine(1, "i" & Format(indiceCmd, "00") & " " & VB.Left("CLIENTE: " & VB.Left(UCase(clinti), 21), 30))
            End If
            ' A 25-character name prints characters 1 to 21 on the first line and 22 to 25 here.
            If clinti <> Nothing AndAlso clinti.Length > 21 Then
                indiceCmd += 1
                PrintLine(1, "i" & Format(indiceCmd, "00") & " " & VB.Left(Mid(UCase(clinti), 22, 30), 30))
            End If
            ' The 27-character cap leaves 22 characters for the identifier after "RIF: ".
            If cii <> Nothing Then
                indiceCmd += 1
                PrintLine(1, "i" & Format(indiceCmd, "00") & " " & VB.Left("RIF: " & UCase(cii), 27))
            End If
            If diri <> Nothing Then
                indiceCmd += 1
                PrintLine(1, "i" & Format(indiceCmd, "00") & " " & VB.Left(diri, 30))
            End If
            ' Addresses are split into 30-character lines; anything after character 60 is not
            ' printed.
            If diri <> Nothing AndAlso diri.Length > 30 Then
                indiceCmd += 1
                PrintLine(1, "i" & Format(indiceCmd, "00") & " " & VB.Left(Mid(diri, 31, 30), 30))
            End If
            If tili <> Nothing Then
                indiceCmd += 1
                PrintLine(1, "i" & Format(indiceCmd, "00") & " " & VB.Left("Tlf: " & tili, 30))
            End If

            Dim RenglonMsgN As String = ""

            ' The line holds up to 17 message characters, a space, then "Vend: " plus at most 8
            ' seller characters. The seller part is added only for names longer than 2 characters.
            ' This line has no space after the index.
            RenglonMsgN = VB.Left(mensajeNuevo, 17) & " "

            If vendedor.Length > 2 Then
                RenglonMsgN &= VB.Left("Vend: " & vendedor, 14)
            End If
            indiceCmd += 1
            PrintLine(1, "i" & Format(indiceCmd, "00") & RenglonMsgN)

            ' The last header line states the payment condition; credit sales show the due date.
            If Cond_pago Then
                indiceCmd += 1
                PrintLine(1, "i" & Format(indiceCmd, "00") & " " & VB.Left("CREDITO, Vence: " & FechaVence, 30))
            Else
                indiceCmd += 1
                PrintLine(1, "i" & Format(indiceCmd, "00") & " CONTADO ")
            End If

            ' The buffer is built first but written after the header lines, so the file holds the
            ' headers, then items, totals and payment.
            PrintLine(1, resultado.ToString)

            'CLEAN STRING
            resultado.Length = 0

            ' The file must be closed before it is counted and sent, or the commands may not yet
            ' be on disk.
            FileClose(1)

            'cerramos y puede Ya enviar el comando que se le pasa la ruta del archivo con los comandos

            ContCmd = Bmc_ContarCMd(RLocaL & "Others\tosteack.dat") 'Total de comandos enviados

            ' Cleared here so that only the send result decides the outcome from this point.
            PFNerror = False

            Dim num1 As Long

            Dim _status As Integer
            Dim _error As Integer
            Dim res As Long

            ' Both values start at zero and are passed to SendFileCmd, then copied back after the
            ' call.
            _status = CInt(num1)
            _error = CInt(NumCmd)

            res = SendFileCmd(_status, _error, RLocaL & "Others\tosteack.dat")

            NumCmd = _error
            num1 = _status

            Thread.Sleep(400)

            ' A shortfall between the commands the printer reports and those counted in the file
            ' marks the document as failed.
            If res <> ContCmd Then
                PFNerror = True
            End If
            ' BMC_RJ11 is called only after a fully sent invoice; the credit note method does not
            ' call it.
            If PFNerror = False Then 'verifica el erro de la impresion
                BMC_RJ11()
                Return True
            Else
                Return False
            End If


        Catch ex As Exception
            ' Any exception in building or sending shows the message, cancels the open document
            ' with BMC_CancelTR and leaves PFNerror set for later calls.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Impresora Fiscal")
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BMC_CancelTR()
            FileClose(1)
            PFNerror = True
            Return False

        Finally
            ' Runs on every exit from the Try block, including the success returns.
            FileClose(1)
        End Try

    End Function
 ''' <summary>
 ''' Prints a credit note from the same grid layout and returns True under the same command-count
 ''' check as the invoice. It differs from the invoice in four ways: every item line is prefixed
 ''' with "d" and uses digit tax codes, there are no fis1/fis2/fis3 variants, payment always comes
 ''' from BMC_MediosdePagosNCD, and the referenced invoice number (nota1) and date (nota2) are added
 ''' as header lines. serialprt1 is not read.
 ''' </summary>
 Friend Function BMC_TH34_Legnotacr(ByVal det_Pago As String, _
                           ByVal Obji As Object, _
                           ByVal MontoApagar As Double, _
                           ByVal prdes As Double, _
                           ByVal Tot_Desc As Double, _
                           ByVal prRec As Double, _
                           ByVal Tot_Recargo As Double, _
                           ByVal Cond_pago As Boolean, _
                           ByVal clinti As String, _
                           ByVal cii As String, _
                           ByVal diri As String, _
                           ByVal tili As String, _
                           ByVal FechaEmite As String, _
                           ByVal FechaVence As String, _
                           ByVal vendedor As String, _
                           ByVal Transporte As String, _
                           ByVal CajasBul As String, _
                           ByVal OtroLoco As String, _
                           ByVal Mipago1 As Double, _
                           ByVal mensajeNuevo As String, _
                           ByVal PedNum As Integer, _
                           ByVal nota1 As String, _
                           ByVal nota2 As String, _
                           ByVal serialprt1 As String) As Boolean


        Dim dgvDetalles As DataGridView = Obji

        Dim resultado As New StringBuilder
        ' Unlike the invoice method, the flag is cleared first, so only the current status read
        ' can cancel the document.
        PFNerror = False

        Dim codTasaGrabable As String
        Dim PrecioUnitLinea As Double
        Dim SubTotal As Double
        Dim NumCmd As Long
        Dim IndiceCmd As Short
        Dim DescRecPorc As String
        Dim DescRecMont As String
        Dim AIVA As String
        Dim ContCmd As Integer


        If BMC_ReadStatus() = True Then
            PFNerror = True
        End If
        Thread.Sleep(400)

        If PFNerror = True Then
            BMC_CancelTR()
            Return False
        End If
        Try
            For linea = 0 To dgvDetalles.Rows.Count - 1

                ' Tax classes map to "0" to "3"; unknown or empty classes fall back to "0"
                ' (exempt).
                If dgvDetalles.Item(5, linea).Value = "EXENTO" Then
                    codTasaGrabable = "0"
                ElseIf dgvDetalles.Item(5, linea).Value = "IVA1" Then
                    codTasaGrabable = "1"
                ElseIf dgvDetalles.Item(5, linea).Value = "IVA2" Then
                    codTasaGrabable = "2"
                ElseIf dgvDetalles.Item(5, linea).Value = "IVA3" Then
                    codTasaGrabable = "3"
                Else
                    codTasaGrabable = "0"
                End If

                PrecioUnitLinea = (dgvDetalles.Item(3, linea).Value)
                SubTotal = PrecioUnitLinea * CDbl(dgvDetalles.Item(0, linea).Value)
                ' Zero or negative quantities become 20-character comment lines, with no
                ' continuation line.
                If CDbl(dgvDetalles.Item(0, linea).Value) <= 0 Then
                    resultado.Append("@" _
                                       & VB.Left(CStr(dgvDetalles.Item(2, linea).Value), 20) _
                                       & vbNewLine)
                Else

                    DescRecMont = VB.Format(PrecioUnitLinea, "00000000.00") 'Hasta 8 digitos enteros y dos decimales
                    DescRecPorc = VB.Format(CDbl(dgvDetalles.Item(0, linea).Value), "00000.000") 'Hasta 5 digitos enteros y tres decimales (8 CARACTERES)

                    ' Fields use the same widths as the invoice items: "d", one tax digit, 10
                    ' price digits, 8 quantity digits and 18 description characters.
                    resultado.Append("d" & codTasaGrabable _
                                    & Replace(DescRecMont, ",", "") _
                                    & Replace(DescRecPorc, ",", "") _
                                    & VB.Left(dgvDetalles.Item(2, linea).Value.ToString().ToUpper, 18) _
                                    & vbNewLine)
                End If
            Next
            ' The surcharge is returned as an exempt "d0" line with quantity 1, built the same way
            ' as on the invoice.
            If Tot_Recargo > 0 Then
                AIVA = VB.Format(prRec, "00.00") 'Hasta 99.99 (5 CARACTERES)
                DescRecMont = VB.Format(Tot_Recargo, "00000000.00") 'Hasta 8 digitos enteros y dos decimales
                DescRecPorc = VB.Format(1, "00000.000") 'Hasta 5 digitos enteros y tres decimales (8 CARACTERES)
                resultado.Append("d" & "0" _
                            & Replace(DescRecMont, ",", "") _
                            & Replace(DescRecPorc, ",", "") _
                            & "SERVICIO" _
                            & " (" & AIVA & " %)" & vbNewLine)
            End If

            'Totalizamos
            resultado.Append("3" & vbNewLine)
            If prdes > 0 Then
                AIVA = VB.Format(prdes, "00.00") 'Hasta 99.99 (5 CARACTERES)
                resultado.Append("p" & "-" & Replace(AIVA, ",", "") & vbNewLine)
            End If

            ' No credit branch here: payment lines are always built from det_Pago and Mipago1.
            resultado.Append(BMC_MediosdePagosNCD(det_Pago, Mipago1))

            FileOpen(1, RLocaL & "Others\tosteack.dat", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)

            If clinti <> Nothing Then
                IndiceCmd += 1
                PrintLine(1, "i" & Format(IndiceCmd, "00") & " " & VB.Left("CLIENTE: " & VB.Left(UCase(clinti), 21), 30))
            End If
            If clinti <> Nothing AndAlso clinti.Length > 21 Then
                IndiceCmd += 1
                PrintLine(1, "i" & Format(IndiceCmd, "00") & " " & VB.Left(Mid(UCase(clinti), 22, 30), 30))
            End If
            If cii <> Nothing Then
                IndiceCmd += 1
                PrintLine(1, "i" & Format(IndiceCmd, "00") & " " & VB.Left("RIF: " & UCase(cii), 27))
            End If
            If diri <> Nothing Then
                IndiceCmd += 1
                PrintLine(1, "i" & Format(IndiceCmd, "00") & " " & VB.Left(diri, 30))
            End If
            If diri <> Nothing AndAlso diri.Length > 30 Then
                IndiceCmd += 1
                PrintLine(1, "i" & Format(IndiceCmd, "00") & " " & VB.Left(Mid(diri, 31, 30), 30))
            End If
            If tili <> Nothing Then
                IndiceCmd += 1
                PrintLine(1, "i" & Format(IndiceCmd, "00") & " " & VB.Left("Tlf: " & tili, 30))
            End If
            Dim RenglonMsgN As String = ""

            ' PedNum is appended to the message before the 17-character cut, so a long message can
            ' hide the number.
            RenglonMsgN = VB.Left(mensajeNuevo & " " & PedNum, 17) & " "
            If vendedor.Length > 2 Then
                RenglonMsgN &= VB.Left("Vend: " & vendedor, 14)
            End If
            IndiceCmd += 1
            PrintLine(1, "i" & Format(IndiceCmd, "00") & RenglonMsgN)


            ' These two lines always print, even when nota1 or nota2 is empty, and each is cut at
            ' 48 characters.
            IndiceCmd += 1
            PrintLine(1, "i" & Format(IndiceCmd, "00") & " " & VB.Left("Factura a Devolver # " & nota1, 48))
            IndiceCmd += 1
            PrintLine(1, "i" & Format(IndiceCmd, "00") & " " & VB.Left("De Fecha:  " & nota2, 48))

            ' As on the invoice, the headers come first and the buffered item, total and payment
            ' commands follow.
            PrintLine(1, resultado.ToString)

            'CLEAN STRING
            resultado.Length = 0

            FileClose(1)

            'cerramos y puede Ya enviar el comando que se le pasa la ruta del archivo con los comandos

            ContCmd = Bmc_ContarCMd(RLocaL & "Others\tosteack.dat") 'Total de comandos enviados
            PFNerror = False

            Dim num1 As Long

            Dim _status As Integer
            Dim _error As Integer

            Dim res As Long

            _status = CInt(num1)
            _error = CInt(NumCmd)

            ' The file is counted after closing and then sent in one call; the returned count is
            ' compared with ContCmd below.
            res = SendFileCmd(_status, _error, RLocaL & "Others\tosteack.dat")


            NumCmd = _error
            num1 = _status

            Thread.Sleep(400)

            If res <> ContCmd Then
                PFNerror = True
            End If
            ' On success nothing further is sent to the printer.
            If PFNerror = False Then 'verifica el erro de la impresion
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' The same handling as the invoice: a message, cancellation of the document, and
            ' PFNerror left True.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Impresora Fiscal")
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BMC_CancelTR()
            FileClose(1)
            PFNerror = True
            Return False

        Finally
            FileClose(1)
        End Try

    End Function


    ''' <summary>
    ''' Loads payment-method names from Prod_listados into printer slots PE01 to PE11; slot 11 takes
    ''' DevMedioPagoSTR(0).
    ''' </summary>
    Public Function BMC_AsignarMediosDePago() As Boolean

        Dim respuesta As Boolean
        Dim LogReporteZ As New Prod_listados
        Dim num As Long
        Dim num1 As Long

        ' Only this first send decides the result: once PE01 succeeds, the later results are
        ' overwritten and True is returned regardless.
        respuesta = SendCmd(num, num1, "PE01" & LogReporteZ.DevMedioPagoSTR(1))
        If respuesta Then
            respuesta = SendCmd(num, num1, "PE02" & LogReporteZ.DevMedioPagoSTR(2))
            respuesta = SendCmd(num, num1, "PE03" & LogReporteZ.DevMedioPagoSTR(3))
            respuesta = SendCmd(num, num1, "PE04" & LogReporteZ.DevMedioPagoSTR(4))
            respuesta = SendCmd(num, num1, "PE05" & LogReporteZ.DevMedioPagoSTR(5))
            respuesta = SendCmd(num, num1, "PE06" & LogReporteZ.DevMedioPagoSTR(6))
            ' Short pauses after the 6th and 9th commands space out the sends.
            Thread.Sleep(200)
            respuesta = SendCmd(num, num1, "PE07" & LogReporteZ.DevMedioPagoSTR(7))
            respuesta = SendCmd(num, num1, "PE08" & LogReporteZ.DevMedioPagoSTR(8))
            respuesta = SendCmd(num, num1, "PE09" & LogReporteZ.DevMedioPagoSTR(9))
            Thread.Sleep(200)
            respuesta = SendCmd(num, num1, "PE10" & LogReporteZ.DevMedioPagoSTR(10))
            respuesta = SendCmd(num, num1, "PE11" & LogReporteZ.DevMedioPagoSTR(0))
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Sends a message of up to 80 characters in two 40-character commands, PH92 and PH93.
    ''' </summary>
    Public Function BMC_AsignarMensaje(ByVal elMensajel As String) As Boolean

        Dim respuesta As Boolean
        Dim num As Long
        Dim num1 As Long

        ' Left cuts the text to 40 characters, so shorter messages are sent whole in one command.
        respuesta = SendCmd(num, num1, "PH92" & Left(elMensajel, 40))

        If respuesta Then
            ' PH93 is sent only when PH92 succeeded and the text exceeds 40 characters. It carries
            ' characters 41 to 80, anything beyond is dropped, and its result does not affect the
            ' return value.
            If elMensajel.Length > 40 Then
                respuesta = SendCmd(num, num1, "PH93" & Mid(elMensajel, 41, 40))
            End If
            Return True
        Else
            Return False
        End If
    End Function

#End Region

End Class
