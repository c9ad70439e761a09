' Turns a grid of sale lines and the customer data into one command file for a fiscal printer,
' sends that file, and reports success as a Boolean. There are two variants: an invoice and a
' credit note. Each first checks printer status, then builds the item, service, discount and
' payment commands in a StringBuilder. It then writes the numbered header lines to file number 1
' and appends the built commands after them. It sends the file and compares the send result with
' the count from Bmc_ContarCMd. PFNerror is shared state: it is set at the start, on a count
' mismatch and on any exception, and callers can read it after the call.
Imports System.Text
Imports JalvaFen.modMaster
Partial Public Class BMC

#Region "Factura"
    ''' <summary>
    ''' Builds and sends an invoice. It returns True only when the status check passes, no exception
    ''' occurs and SendFileCmd's result equals the count from Bmc_ContarCMd. Grid columns used: 0
    ''' quantity, 1 code, 2 description, 3 unit price, 5 tax category, 7 warranty text.
    ''' </summary>
    Friend Function BMC_Legal(det_Pago As String, Obji As Object, MontoApagar As Double, prdes As Double, Tot_Desc As Double, _
                              prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, clinti As String, cii As String, _
                              diri As String, tili As String, FechaEmite As String, FechaVence As String, vendedor As String, _
                              Transporte As String, CajasBul As String, OtroLoco As String, Mipago1 As Double, mensajeNuevo As String, _
                              PedNum As Integer, nota1 As String, nota2 As String) As Boolean
        Dim mint5, mintp As Long
        Dim NumLin As Short
        Dim MiComanda As New StringBuilder
        Dim Obj As DataGridView = CType(Obji, DataGridView)
        Dim BMCEXE, iva1 As String
        Dim Iva As Char
        Dim Precio, Totalizar As Double
        Dim MontoFinal As Integer
        Dim res As Long

        ' A True result from BMC_ReadStatus counts as an error. The transaction is cancelled
        ' before anything is built or written.
        PFNerror = False
        If BMC_ReadStatus() Then PFNerror = True
        ' Pauses 400 ms between the status query and any further printer call.
        Threading.Thread.Sleep(400)
        If PFNerror Then
            BMC_CancelTR()
            Return False
        End If
        Try
            For x As Integer = 0 To Obj.Rows.Count - 1
                ' Each tax category picks the first character of the item command. Any value other
                ' than the four known ones gets the same blank prefix as EXENTO.
                If Obj(5, x).Value = "EXENTO" Then
                    Iva = " "
                ElseIf Obj(5, x).Value = "IVA1" Then
                    Iva = "!"
                ElseIf Obj(5, x).Value = "IVA2" Then
                    Iva = """"
                ElseIf Obj(5, x).Value = "IVA3" Then
                    Iva = "#"
                Else
                    Iva = " "
                End If

                Precio = CDbl(Obj(3, x).Value)
                Totalizar = Precio * CDbl(Obj(0, x).Value)

                ' Rows with zero or negative quantity are not sold. They go out as "@" text lines
                ' holding the first 20 characters of the description.
                If CDbl(Obj(0, x).Value) <= 0 Then
                    MiComanda.Append(("@" & Microsoft.VisualBasic.Left(CStr(Obj(2, x).Value), 20) & vbCrLf))
                    If fis3 Then
                        If Obj(2, x).Value.Length > 20 Then
                            ' With fis3, a description longer than 20 characters gets a second
                            ' text line from character 21, up to 32 characters.
                            MiComanda.Append(("@" & Microsoft.VisualBasic.Mid(CStr(Obj(2, x).Value), 21, 32) & vbCrLf))
                        End If
                    End If
                Else
                    ' The fixed patterns give fixed-width digits once a comma decimal separator is
                    ' removed. For example, price 12.5 and quantity 2 with IVA1 become "!" +
                    ' "0000001250" + "00002000" + the text. Under a culture that uses a comma
                    ' separator, the formatted values are "00000012,50" and "00002,000".
                    BMCEXE = Format(Precio, "00000000.00")
                    iva1 = Format(CDbl(Obj(0, x).Value), "00000.000")
                    ' With fis1, the item text is "code - DESCRIPTION", cut as a whole to 18
                    ' characters, so a long code leaves less room for the description.
                    If fis1 Then
                        MiComanda.Append(Iva & Microsoft.VisualBasic.Replace(BMCEXE, ",", "") _
                                          & Microsoft.VisualBasic.Replace(iva1, ",", "") _
                                          & Microsoft.VisualBasic.Left(Obj(1, x).Value.ToString & " - " & Obj(2, x).Value.ToString.ToUpper(), 18) & vbCrLf)
                        If fis3 Then
                            If CStr(Obj(1, x).Value.ToString & " - " & Obj(2, x).Value).Length > 18 Then
                                ' The continuation starts at 16 minus the code length (at least 1) because the
                                ' code and " - " take part of the 18 characters on the first line.
                                MiComanda.Append(("@" & Microsoft.VisualBasic.Mid(CStr(Obj(2, x).Value), Math.Max(1, 16 - Obj(1, x).Value.ToString.Length), 32) & vbCrLf))
                            End If
                        End If
                    Else
                        MiComanda.Append(Iva & Microsoft.VisualBasic.Replace(BMCEXE, ",", "") _
                                          & Microsoft.VisualBasic.Replace(iva1, ",", "") _
                                          & Microsoft.VisualBasic.Left(Obj(2, x).Value.ToString.ToUpper(), 18) & vbCrLf)
                        If fis3 Then
                            If CStr(Obj(2, x).Value).Length > 18 Then
                                ' Without the code, the first line already holds description
                                ' characters 1 to 18, so the continuation starts at 19.
                                MiComanda.Append(("@" & Microsoft.VisualBasic.Mid(CStr(Obj(2, x).Value), 19, 32) & vbCrLf))
                            End If
                        End If
                    End If
                    'Si se usa miscelanios por gravado y no.
                    If fis2 And Obj(7, x).Value <> Nothing Then
                        ' With fis2, a row with a warranty value gets an extra text line after its
                        ' item, holding up to 20 characters of that value.
                        MiComanda.Append(("@ Gtia: " & Microsoft.VisualBasic.Left(CStr(Obj(7, x).Value), 20) & vbCrLf))
                    End If
                End If
            Next
            ' A service charge becomes one extra item with the blank (exempt) prefix, quantity 1
            ' and amount Tot_Recargo. The percentage is shown in the text. For example, prRec 10
            ' and Tot_Recargo 5 give amount digits "0000000500" and "SERVICIO (10,00 %)" under a
            ' comma culture. The percentage keeps its separator because it is not stripped.
            If Tot_Recargo > 0 Then
                Dim MiPre As String = Format(prRec, "00.00")
                Dim mToRc As String = Format(Tot_Recargo, "00000000.00")
                Dim qr1 As String = Format(1, "00000.000")
                MiComanda.Append(" " & Microsoft.VisualBasic.Replace(mToRc, ",", "") _
                      & Microsoft.VisualBasic.Replace(qr1, ",", "") & "SERVICIO (" & MiPre & " %)" & vbCrLf)
            End If
            ' A fixed "3" line follows all items and the service, before the discount and payment
            ' lines.
            MiComanda.Append("3" & vbCrLf)
            If prdes > 0 Then
                Dim BMCdes As String = Format(prdes, "00.00")
                ' The discount is sent as a percentage with its separator removed. For example,
                ' prdes 5 gives "p-0500" under a comma culture.
                MiComanda.Append("p" & "-" & Microsoft.VisualBasic.Replace(BMCdes, ",", "") & vbCrLf)
            End If
            If Cond_pago Then
                ' Credit sales append "109" without a line break. PrintLine ends the last line
                ' when the commands are written.
                MiComanda.Append("109")
            Else
                ' Cash sales take their payment lines from BMC_MediosdePagosFacturas, which
                ' receives the payment detail and the amounts.
                MiComanda.Append(BMC_MediosdePagosFacturas(det_Pago, OtroLoco, Mipago1, MontoApagar).ToString)
            End If
            ' Output mode replaces any earlier content of the file. File number 1 is the same one
            ' closed in the catch and finally blocks.
            FileOpen(1, RLocaL & "Others\tosteack.dat", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
            ' In Visual Basic, a string compared with Nothing also matches "", so empty fields are
            ' skipped as well as missing ones.
            If clinti <> Nothing Then
                NumLin = NumLin + 1
                ' Header lines are numbered from i01 because NumLin starts at 0 and is raised
                ' before each line. "CLIENTE: " (9 characters) plus 21 name characters fills
                ' exactly 30.
                PrintLine(1, "i" & Format(NumLin, "00") & " " & Microsoft.VisualBasic.Left("CLIENTE: " & Microsoft.VisualBasic.Left(UCase(clinti), 21), 30))
            End If

            If clinti <> Nothing AndAlso clinti.Length > 21 Then
                NumLin = NumLin + 1
                ' A name longer than 21 characters continues from character 22. For example, a
                ' 25-character name puts its last 4 characters on this line.
                PrintLine(1, "i" & Format(NumLin, "00") & " " & Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Mid(UCase(clinti), 22, 30), 30))
            End If

            If cii <> Nothing Then
                NumLin = NumLin + 1
                ' The RIF line is capped at 27 characters, not 30.
                PrintLine(1, "i" & Format(NumLin, "00") & " " & Left("RIF: " & UCase(cii), 27))
            End If

            If diri <> Nothing Then
                NumLin = NumLin + 1
                PrintLine(1, "i" & Format(NumLin, "00") & " " & Microsoft.VisualBasic.Left(diri, 30))
            End If

            If diri <> Nothing AndAlso diri.Length > 30 Then
                NumLin = NumLin + 1
                ' An address longer than 30 characters gets a second line from character 31. For
                ' example, a 45-character address splits 30 + 15.
                PrintLine(1, "i" & Format(NumLin, "00") & " " & Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Mid(diri, 31, 30), 30))
            End If

            If tili <> Nothing Then
                NumLin = NumLin + 1
                PrintLine(1, "i" & Format(NumLin, "00") & " " & Microsoft.VisualBasic.Left("Tlf: " & tili, 30))
            End If
            Dim coepa As String = ""
            ' mensajeNuevo is cut to 17 characters plus a space. The seller label is added only
            ' when vendedor has more than 2 characters. vendedor must not be Nothing, because its
            ' Length is read and the exception would be caught and the transaction cancelled.
            coepa = Microsoft.VisualBasic.Left(CStr(mensajeNuevo), 17) & " "
            If vendedor.Length > 2 Then coepa = coepa & Microsoft.VisualBasic.Left(("Vend: " & vendedor), 14)
            NumLin = NumLin + 1
            ' This line has no blank between the line number and the text, unlike the other header
            ' lines.
            PrintLine(1, "i" & Format(NumLin, "00") & coepa)
            If Cond_pago Then
                NumLin = NumLin + 1
                PrintLine(1, "i" & Format(NumLin, "00") & " " & Microsoft.VisualBasic.Left("CREDITO, Vence: " & FechaVence, 30))
            Else
                NumLin = NumLin + 1
                PrintLine(1, "i" & Format(NumLin, "00") & " CONTADO ")
            End If
            ' The header lines go into the file before the item and payment commands, even though
            ' those commands were built first.
            PrintLine(1, MiComanda.ToString)
            MiComanda.Length = 0
            FileClose(1)
            ' The count taken from the written file is compared with SendFileCmd's result. Any
            ' difference marks the invoice as failed.
            MontoFinal = Bmc_ContarCMd(RLocaL & "Others\tosteack.dat")
            PFNerror = False
            res = SendFileCmd(mint5, mintp, RLocaL & "Others\tosteack.dat")
            Threading.Thread.Sleep(400)
            If res <> MontoFinal Then PFNerror = True

            If PFNerror = False Then
                ' BMC_RJ11 runs only after a successful send.
                BMC_RJ11()
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' Any exception shows two message boxes, cancels the printer transaction, closes the
            ' file and leaves PFNerror True for the caller.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Impresora Fiscal")
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BMC_CancelTR()
            FileClose(1)
            PFNerror = True
            Return False
        Finally
            ' Runs on every path, including the returns inside the Try.
            FileClose(1)
        End Try
    End Function

#End Region
#Region "Notas de Credito"
    ''' <summary>
    ''' Same flow as the invoice, with these differences: items start with "d" and a digit tax code,
    ''' and the header adds the returned invoice number and date instead of a cash or credit line.
    ''' </summary>
    Friend Function BMC_Legnotacr(det_Pago As String, Obji As Object, MontoApagar As Double, prdes As Double, Tot_Desc As Double, _
                             prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, clinti As String, cii As String, _
                             diri As String, tili As String, FechaEmite As String, FechaVence As String, vendedor As String, _
                             Transporte As String, CajasBul As String, OtroLoco As String, Mipago1 As Double, mensajeNuevo As String, _
                             PedNum As Integer, nota1 As String, nota2 As String, ByVal serialprt1 As String) As Boolean
        ' The status check, 400 ms pause, file name, header layout and send check match the
        ' invoice method above.
        Dim mint5, mintp As Long
        Dim NumLin As Short
        Dim MiComanda As New StringBuilder
        Dim Obj As DataGridView = CType(Obji, DataGridView)
        Dim BMCEXE, iva1 As String
        Dim Iva As String
        Dim Precio, Totalizar As Double
        Dim MontoFinal As Integer
        Dim res As Long
        PFNerror = False
        If BMC_ReadStatus() Then PFNerror = True
        Threading.Thread.Sleep(400)
        If PFNerror Then
            BMC_CancelTR()
            Return False
        End If
        Try
            For x As Integer = 0 To Obj.Rows.Count - 1
                If Obj(5, x).Value = "EXENTO" Then
                    ' Credit note items use a digit tax code after "d" instead of the invoice's
                    ' prefix characters. Unknown categories fall back to "0", like EXENTO.
                    Iva = "0"
                ElseIf Obj(5, x).Value = "IVA1" Then
                    Iva = "1"
                ElseIf Obj(5, x).Value = "IVA2" Then
                    Iva = "2"
                ElseIf Obj(5, x).Value = "IVA3" Then
                    Iva = "3"
                Else
                    Iva = "0"
                End If

                ' The service goes out once, as its own item after the lines, as on the invoice.
                Precio = CDbl(Obj(3, x).Value)
                Totalizar = Precio * CDbl(Obj(0, x).Value)

                If CDbl(Obj(0, x).Value) <= 0 Then
                    ' Zero or negative quantity rows become one 20-character "@" text line each,
                    ' with no continuation line.
                    MiComanda.Append(("@" & Microsoft.VisualBasic.Left(CStr(Obj(2, x).Value), 20) & vbCrLf))
                Else
                    BMCEXE = Format(Precio, "00000000.00")
                    iva1 = Format(CDbl(Obj(0, x).Value), "00000.000")
                    ' Item text is only the uppercased description, cut to 18 characters. For
                    ' example, IVA1, price 12.5 and quantity 2 give "d1" + "0000001250" +
                    ' "00002000" + text under a comma culture.
                    MiComanda.Append("d" & Iva & Replace(BMCEXE, ",", "") _
                                      & Replace(iva1, ",", "") _
                                      & Microsoft.VisualBasic.Left(Obj(2, x).Value.ToString.ToUpper(), 18) & vbCrLf)
                End If
            Next
            If Tot_Recargo > 0 Then
                Dim MiPre As String = Format(prRec, "00.00")
                Dim mToRc As String = Format(Tot_Recargo, "00000000.00")
                Dim qr1 As String = Format(1, "00000.000")
                ' The service item uses tax code 0, the same as exempt lines.
                MiComanda.Append("d0" & Microsoft.VisualBasic.Replace(mToRc, ",", "") _
                      & Microsoft.VisualBasic.Replace(qr1, ",", "") & "SERVICIO (" & MiPre & " %)" & vbCrLf)
            End If

            MiComanda.Append("3" & vbCrLf)
            If prdes > 0 Then
                Dim BMCdes As String = Format(prdes, "00.00")
                MiComanda.Append("p" & "-" & Microsoft.VisualBasic.Replace(BMCdes, ",", "") & vbCrLf)
            End If

            ' Payment lines always come from BMC_MediosdePagosNCD, whatever the value of
            ' Cond_pago.
            MiComanda.Append(BMC_MediosdePagosNCD(det_Pago, Mipago1))
            FileOpen(1, RLocaL & "Others\tosteack.dat", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
            If clinti <> Nothing Then
                NumLin = NumLin + 1
                PrintLine(1, "i" & Format(NumLin, "00") & " " & Microsoft.VisualBasic.Left("CLIENTE: " & Microsoft.VisualBasic.Left(UCase(clinti), 21), 30))
            End If

            If clinti <> Nothing AndAlso clinti.Length > 21 Then
                NumLin = NumLin + 1
                PrintLine(1, "i" & Format(NumLin, "00") & " " & Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Mid(UCase(clinti), 22, 30), 30))
            End If

            If cii <> Nothing Then
                NumLin = NumLin + 1
                PrintLine(1, "i" & Format(NumLin, "00") & " " & Left("RIF: " & UCase(cii), 27))
            End If

            If diri <> Nothing Then
                NumLin = NumLin + 1
                PrintLine(1, "i" & Format(NumLin, "00") & " " & Microsoft.VisualBasic.Left(diri, 30))
            End If

            If diri <> Nothing AndAlso diri.Length > 30 Then
                NumLin = NumLin + 1
                PrintLine(1, "i" & Format(NumLin, "00") & " " & Microsoft.VisualBasic.Left(Microsoft.VisualBasic.Mid(diri, 31, 30), 30))
            End If

            If tili <> Nothing Then
                NumLin = NumLin + 1
                PrintLine(1, "i" & Format(NumLin, "00") & " " & Microsoft.VisualBasic.Left("Tlf: " & tili, 30))
            End If
            Dim coepa As String = ""
            ' PedNum is appended before the 17-character cut. For example, "DEVOLUCION" and 1234
            ' give "DEVOLUCION 1234" (15 characters), while longer text loses the end of the
            ' number first.
            coepa = Microsoft.VisualBasic.Left(CStr(mensajeNuevo & " " & PedNum), 17) & " "
            If vendedor.Length > 2 Then coepa = coepa & Microsoft.VisualBasic.Left(("Vend: " & vendedor), 14)
            NumLin = NumLin + 1
            PrintLine(1, "i" & Format(NumLin, "00") & coepa)
            NumLin = NumLin + 1
            ' These two lines take the place of the invoice's credit or cash line and allow up to
            ' 48 characters.
            PrintLine(1, "i" & Format(NumLin, "00") & " " & Microsoft.VisualBasic.Left("Factura a Devolver # " & nota1, 48))
            NumLin = NumLin + 1
            PrintLine(1, "i" & Format(NumLin, "00") & " " & Microsoft.VisualBasic.Left("De Fecha:  " & nota2, 48))

            PrintLine(1, MiComanda.ToString)
            MiComanda.Length = 0
            FileClose(1)
            MontoFinal = Bmc_ContarCMd(RLocaL & "Others\tosteack.dat")
            PFNerror = False
            res = SendFileCmd(mint5, mintp, RLocaL & "Others\tosteack.dat")
            Threading.Thread.Sleep(400)
            If res <> MontoFinal Then PFNerror = True

            If PFNerror = False Then
                ' Unlike the invoice, success here does not call BMC_RJ11.
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' Same failure handling as the invoice: two message boxes, cancel, close file number
            ' 1, PFNerror True.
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

#End Region
End Class
