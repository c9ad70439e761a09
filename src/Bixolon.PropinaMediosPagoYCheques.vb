' Sends commands through Impr_thfka.SendCmd to drive the printer: a tip receipt, the payment lines
' of a sale, a check face and its endorsement on the slip station, and a read of a check's MICR
' band. BIO_MediosdePagos picks one of three paths from the method name and the amounts: an exact
' single method, a partial single method, or a split across the fields of FormadePago.
' BIO_ChequeSlip formats its amount with the shared IdBsFormat, which BIO_Checkflagf21 sets from
' vlflag21 after BIO_LeerFlags, so that call must come first. The check methods test the slip
' sensor from GetS6PrinterData before printing or reading. Failures come back as False or an empty
' string rather than as exceptions.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.ServiceModel
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports TfhkaNet.IF.VE

Partial Public Class Bixolon
    ''' <summary>
    ''' Every line is cut to isizes characters with Left, so isizes sets the receipt width. With
    ''' isizes = 40, each dashed separator is 40 dashes and longer text loses its tail.
    ''' </summary>
    Friend Function BIO_Propina(ByVal nmeson As String, ByVal Totalpropina As Double, fechaemite As String, ndoc As String, isizes As Integer) As Boolean
        Dim resp As Boolean = False
        Try
            ' Only the header command's result is checked at this point. If it fails, nothing else
            ' is sent.
            resp = Impr_thfka.SendCmd("80" & "$" & Microsoft.VisualBasic.Left(":: RECIBI PROPINA ::", isizes))
            If resp = False Then
                Return False
            End If
            ' The results of the body lines are ignored, so a failed line here does not stop the
            ' receipt.
            Impr_thfka.SendCmd("800" & StrDup(isizes, "-"))
            Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left(" Fecha: " & fechaemite, isizes))
            Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left("  Hora: " & Format(TimeOfDay, "hh:mm tt"), isizes))
            Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left("Recibe: " & nmeson, isizes))
            Impr_thfka.SendCmd("800" & StrDup(isizes, "-"))
            ' Totalpropina is joined with its default Double string, so the decimals and the
            ' separator follow the value and the current culture rather than a fixed format.
            Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left("Total Propina " & Mone.ToString & " " & Totalpropina, isizes))
            Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left("Por documento # " & ndoc, isizes))
            Impr_thfka.SendCmd("800" & "  ")
            ' The closing command's result decides the return value. On failure, BIO_GetReadStatus
            ' is called before returning False.
            resp = Impr_thfka.SendCmd("810" & "   ")
            If resp = False Then
                BIO_GetReadStatus()
                Return False
            Else

                Return True
            End If
        Catch ex As Exception
            ' Any exception while sending cancels the transaction through BIO_CancelTR.
            BIO_CancelTR()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns the result of the last payment command it sends. In the split path, it returns the
    ''' result of the resend covering failed amounts, or True when no resend is needed.
    ''' </summary>
    Private Function BIO_MediosdePagos(ByVal MedioP As String, FormadePago As String, Mipago As Double, MontoPagado As Double) As Boolean
        Dim Respuesta As Boolean
        Dim MasPagosde As String
        Dim MasPagosCon As String
        Dim strMedio As String
        Dim PM() As String = New String(24) {}
        ' Split replaces the preallocated array, so its size comes from FormadePago. The split
        ' path reads up to PM(22) and converts the fields with CDbl, so shorter or non-numeric
        ' input raises an exception that escapes this method, which has no Try.
        PM = Split(FormadePago, "|")
        MasPagosde = Reemp(PM(10))
        MasPagosCon = Reemp(PM(12))
        Dim tenPM As New Prod_listados


        ' Exact single-method path: the code is sent with no amount. Index 0 maps to "111", and
        ' indexes 1 to 9 map to "101" to "109". Unknown names fall back to "101".
        If MedioP <> tenPM.DevMedioPagoSTR(10) And Mipago = MontoPagado Then
            Select Case MedioP
                Case tenPM.DevMedioPagoSTR(0) ' "Efectivo"
                    strMedio = "111"
                Case tenPM.DevMedioPagoSTR(1) ' "TarjetaCredito"
                    strMedio = "101"

                Case tenPM.DevMedioPagoSTR(2) ' "TarjetadeDebito"
                    strMedio = "102"

                Case tenPM.DevMedioPagoSTR(3) ' "CestaTicket"
                    strMedio = "103"

                Case tenPM.DevMedioPagoSTR(4) ' "CtasxCobrar"
                    strMedio = "104"
                Case tenPM.DevMedioPagoSTR(5) ' "Credito"
                    strMedio = "105"
                Case tenPM.DevMedioPagoSTR(6)
                    strMedio = "106"
                Case tenPM.DevMedioPagoSTR(7)
                    strMedio = "107"
                Case tenPM.DevMedioPagoSTR(8)
                    strMedio = "108"
                Case tenPM.DevMedioPagoSTR(9)
                    strMedio = "109"
                Case tenPM.DevMedioPagoSTR(10)
                    strMedio = "110"
                Case Else
                    strMedio = "101"
            End Select

            Respuesta = Impr_thfka.SendCmd(strMedio)
            ' Each command is followed by a 150 ms pause before the next step.
            Threading.Thread.Sleep(150)
            Return Respuesta
        End If
        ' Partial single-method path: a "2" code is followed by a 12-digit amount. For Mipago =
        ' 1234.5, the format gives "0000001234.50". A comma separator is dropped here, or a dot is
        ' dropped at the send, so both give "000000123450".
        If MedioP <> tenPM.DevMedioPagoSTR(10) And Mipago > MontoPagado Then
            Select Case MedioP
                Case tenPM.DevMedioPagoSTR(0) ' "Efectivo"
                    strMedio = "211" & Replace(Format(Mipago, "0000000000.00"), ",", "") ' ojo
                Case tenPM.DevMedioPagoSTR(1) ' "TarjetaCredito"
                    strMedio = "201" & Replace(Format(Mipago, "0000000000.00"), ",", "")

                Case tenPM.DevMedioPagoSTR(2) ' "TarjetadeDebito"
                    strMedio = "202" & Replace(Format(Mipago, "0000000000.00"), ",", "")

                Case tenPM.DevMedioPagoSTR(3) ' "CestaTicket"
                    strMedio = "203" & Replace(Format(Mipago, "0000000000.00"), ",", "")

                Case tenPM.DevMedioPagoSTR(4) ' "CtasxCobrar"
                    strMedio = "204" & Replace(Format(Mipago, "0000000000.00"), ",", "")

                Case tenPM.DevMedioPagoSTR(5) ' "Credito"
                    strMedio = "205" & Replace(Format(Mipago, "0000000000.00"), ",", "")

                Case tenPM.DevMedioPagoSTR(6)
                    strMedio = "206" & Replace(Format(Mipago, "0000000000.00"), ",", "")

                Case tenPM.DevMedioPagoSTR(7)
                    strMedio = "207" & Replace(Format(Mipago, "0000000000.00"), ",", "")

                Case tenPM.DevMedioPagoSTR(8)
                    strMedio = "208" & Replace(Format(Mipago, "0000000000.00"), ",", "")

                Case tenPM.DevMedioPagoSTR(9)
                    strMedio = "209" & Replace(Format(Mipago, "0000000000.00"), ",", "")

                Case tenPM.DevMedioPagoSTR(10)
                    strMedio = "210" & Replace(Format(Mipago, "0000000000.00"), ",", "")
                Case Else
                    strMedio = "201" & Replace(Format(Mipago, "0000000000.00"), ",", "")
            End Select
            ' This removes a dot decimal separator so the amount stays digits only.
            Respuesta = Impr_thfka.SendCmd(Replace(strMedio, ".", ""))
            Threading.Thread.Sleep(150)
            Return Respuesta
        End If
        'Para Medios Mixtos 
        Dim Pagosmixtos As Double = Math.Round(CDbl(PM(0)) + CDbl(PM(2)) + CDbl(PM(4)) + 0 + CDbl(PM(8)) + CDbl(PM(10)) + CDbl(PM(12)) + CDbl(PM(14)) + CDbl(PM(16)) + CDbl(PM(18)) + CDbl(PM(20)) + CDbl(PM(22)), 2)
        ' vuelto en Me dio mixto a otros efectivo 
        If Pagosmixtos < MontoPagado Then
            ' When the split fields add up to less than MontoPagado, the difference goes into the
            ' cash field PM(0). For example, PM(0) = 50, PM(2) = 30 and MontoPagado = 100 give
            ' Pagosmixtos = 80, so PM(0) becomes 70.
            Dim SobreMixto As Double = MontoPagado - Pagosmixtos
            PM(0) += SobreMixto
        End If
        ' Acumpagos counts the rejected commands and acumpagosmixtos adds up their amounts, which
        ' the final resend uses.
        Dim acumpagosmixtos As Double = 0
        Dim Acumpagos As Integer
        Dim contpagos As Integer
        ' Fields are sent in this order: 0 as "201", 2 as "202", 4 as "203", 12 as "204", 22 as
        ' "205", 10 as "206", 14 as "207", 16 as "208" and 18 as "209". Each is sent only when its
        ' value is positive.
        If PM(0) > 0 Then
            strMedio = "201" & Replace(Format(CDbl(PM(0)), "0000000000.00"), ",", "")
            Respuesta = Impr_thfka.SendCmd(Replace(strMedio, ".", ""))
            Threading.Thread.Sleep(150)
            contpagos += 1
            If Respuesta = False Then
                Acumpagos += 1
                acumpagosmixtos += PM(0)
            End If
        End If
        If PM(2) > 0 Then
            strMedio = "202" & Replace(Format(CDbl(PM(2)), "0000000000.00"), ",", "")
            Respuesta = Impr_thfka.SendCmd(Replace(strMedio, ".", ""))
            Threading.Thread.Sleep(150)
            contpagos += 1
            If Respuesta = False Then
                Acumpagos += 1
                acumpagosmixtos += PM(2)
            End If
        End If
        If PM(4) > 0 Then
            strMedio = "203" & Replace(Format(CDbl(PM(4)), "0000000000.00"), ",", "")
            Respuesta = Impr_thfka.SendCmd(Replace(strMedio, ".", ""))
            Threading.Thread.Sleep(150)
            contpagos += 1
            If Respuesta = False Then
                Acumpagos += 1
                acumpagosmixtos += PM(4)
            End If
        End If
        'CxC
        If PM(12) > 0 Then
            strMedio = "204" & Replace(Format(CDbl(PM(12)), "0000000000.00"), ",", "")
            Respuesta = Impr_thfka.SendCmd(Replace(strMedio, ".", ""))
            Threading.Thread.Sleep(150)
            contpagos += 1
            If Respuesta = False Then
                Acumpagos += 1
                acumpagosmixtos += PM(12)
            End If
        End If
        If PM(22) > 0 Then
            strMedio = "205" & Replace(Format(CDbl(PM(22)), "0000000000.00"), ",", "")
            Respuesta = Impr_thfka.SendCmd(Replace(strMedio, ".", ""))
            Threading.Thread.Sleep(150)
            contpagos += 1
            If Respuesta = False Then
                Acumpagos += 1
                acumpagosmixtos += PM(22)

            End If
        End If
        'crEd
        If PM(10) > 0 Then
            strMedio = "206" & Replace(Format(CDbl(PM(10)), "0000000000.00"), ",", "")
            Respuesta = Impr_thfka.SendCmd(Replace(strMedio, ".", ""))
            Threading.Thread.Sleep(150)
            contpagos += 1
            If Respuesta = False Then
                Acumpagos += 1
                acumpagosmixtos += PM(10)

            End If
        End If
        If PM(14) > 0 Then
            strMedio = "207" & Replace(Format(CDbl(PM(14)), "0000000000.00"), ",", "")
            Respuesta = Impr_thfka.SendCmd(Replace(strMedio, ".", ""))
            Threading.Thread.Sleep(150)
            contpagos += 1
            If Respuesta = False Then
                Acumpagos += 1
                acumpagosmixtos += PM(14)

            End If
        End If

        If PM(16) > 0 Then
            strMedio = "208" & Replace(Format(CDbl(PM(16)), "0000000000.00"), ",", "")
            Respuesta = Impr_thfka.SendCmd(Replace(strMedio, ".", ""))
            Threading.Thread.Sleep(150)
            contpagos += 1
            If Respuesta = False Then
                Acumpagos += 1
                acumpagosmixtos += PM(16)

            End If
        End If

        If PM(18) > 0 Then
            strMedio = "209" & Replace(Format(CDbl(PM(18)), "0000000000.00"), ",", "")
            Respuesta = Impr_thfka.SendCmd(Replace(strMedio, ".", ""))
            Threading.Thread.Sleep(150)
            contpagos += 1
            If Respuesta = False Then
                Acumpagos += 1
                acumpagosmixtos += PM(18)

            End If
        End If
        ' When any payment command failed, their combined amount is resent as a single 204.
        ' If the resend fails, the method returns False. Failures after the accepted amounts
        ' already covered the total are those the printer gives once it has closed the document.
        If Acumpagos > 0 And acumpagosmixtos > 0 And Math.Round(Math.Max(Pagosmixtos, MontoPagado) - acumpagosmixtos, 2) < MontoPagado Then
            ' For example, with MontoPagado and Pagosmixtos both 100 and 30 rejected, the check
            ' gives 100 - 30 = 70 < 100. So "204" plus "000000003000" is resent.
            strMedio = "204" & Replace(Format(acumpagosmixtos, "0000000000.00"), ",", "")
            Respuesta = Impr_thfka.SendCmd(Replace(strMedio, ".", ""))
            Threading.Thread.Sleep(150)
            If Respuesta Then
                Return True
            Else
                Return False
            End If
        Else
            ' This is reached when nothing was rejected, or when the accepted amounts already
            ' reach MontoPagado.
            Return True
        End If

    End Function
    ''' <summary>
    ''' Prints the amount, payee and date on the check in the slip station. Returns True only when
    ''' the print command itself is accepted.
    ''' </summary>
    Friend Function BIO_ChequeSlip(etotalcheque As Double, ecliente As String, lafecha As String) As Boolean
        Dim resp As Boolean = False
        Dim Status As S6PrinterData
        Dim tfoma As String
        '=============================================================================================================
        '=====Esto es para cuando cancelan el cheque, voy a dejar el código colocado aquí ============================
        If BIO_GetReadStatus() Or BIO_StatusEstado() Then
            ' Or evaluates both status calls, so BIO_StatusEstado runs even when BIO_GetReadStatus
            ' is already True. Either one being True cancels the pending transaction.
            BIO_CancelTR()
        End If
        '========================================================================================================
        '===============================================================================================
        Try
            Status = Impr_thfka.GetS6PrinterData()
            ' Val turns the slip bit into a number. Anything other than 1 shows the warning and
            ' stops before any command is sent.
            If Val(Status.Bit_Slip) <> 1 Then
                MsgBox("¡No esta Colocado el Cheque en el Slip de Impresión!", MsgBoxStyle.Exclamation, "No esta el Cheque en el Slip")
                Return False
            End If

            resp = Impr_thfka.SendCmd(":1")
            If resp = False Then
                Return False
            End If
            ' IdBsFormat must already be set by BIO_Checkflagf21. With the default "00000000.00"
            ' and a comma separator, 1234.5 becomes "00001234,50" and then "0000123450".
            tfoma = Format(etotalcheque, IdBsFormat)
            ' The payee and date are each padded with spaces and then cut to exactly 50
            ' characters, so the command has a fixed length.
            resp = Impr_thfka.SendCmd("<" & 0 & 2 & 1 & 1 & 3 & Replace(tfoma, ",", "") & Microsoft.VisualBasic.Left(ecliente & Space(50), 50) & Microsoft.VisualBasic.Left(lafecha & Space(50), 50))
            ' This is sent whether or not the print succeeded, matching the ":1" sent before it.
            ' Its own result is ignored.
            Impr_thfka.SendCmd(":" & 0)
            If resp Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Prints up to nine endorsement lines on the slip. Each non-empty field fN is sent as "=N"
    ''' plus its first 30 characters.
    ''' </summary>
    Friend Function BIO_ChequeEndosoSlip(f1 As String, f2 As String, f3 As String, f4 As String, f5 As String, f6 As String, f7 As String, f8 As String, f9 As String) As Boolean
        Dim resp As Boolean = False
        Dim Status As S6PrinterData
        '=============================================================================================================
        '=====Esto es para cuando cancelan el cheque, voy a dejar el código colocado aquí ============================
        If BIO_GetReadStatus() Or BIO_StatusEstado() Then
            BIO_CancelTR()
        End If
        '========================================================================================================
        '===============================================================================================
        Try
            Status = Impr_thfka.GetS6PrinterData()
            If Val(Status.Bit_Slip) <> 1 Then
                MsgBox("¡No esta Colocado el Cheque en el Slip de Impresión!", MsgBoxStyle.Exclamation, "No esta el Cheque en el Slip")
                Return False
            End If

            resp = Impr_thfka.SendCmd(":1")
            If resp = False Then
                Return False
            End If
            ' Empty fields send nothing. resp is overwritten by each send, so the results of these
            ' lines do not reach the return value.
            If f1 <> "" Then
                resp = Impr_thfka.SendCmd("=1" & Microsoft.VisualBasic.Left(f1, 30))
            End If
            If f2 <> "" Then
                resp = Impr_thfka.SendCmd("=2" & Microsoft.VisualBasic.Left(f2, 30))
            End If
            If f3 <> "" Then
                resp = Impr_thfka.SendCmd("=3" & Microsoft.VisualBasic.Left(f3, 30))
            End If
            If f4 <> "" Then
                resp = Impr_thfka.SendCmd("=4" & Microsoft.VisualBasic.Left(f4, 30))
            End If

            If f5 <> "" Then
                resp = Impr_thfka.SendCmd("=5" & Microsoft.VisualBasic.Left(f5, 30))
            End If
            If f6 <> "" Then
                resp = Impr_thfka.SendCmd("=6" & Microsoft.VisualBasic.Left(f6, 30))
            End If
            If f7 <> "" Then
                resp = Impr_thfka.SendCmd("=7" & Microsoft.VisualBasic.Left(f7, 30))
            End If
            If f8 <> "" Then
                resp = Impr_thfka.SendCmd("=8" & Microsoft.VisualBasic.Left(f8, 30))
            End If
            If f9 <> "" Then
                resp = Impr_thfka.SendCmd("=9" & Microsoft.VisualBasic.Left(f9, 30))
            End If
            ' This command is always sent, even when f9 is empty. Its result alone decides the
            ' return value.
            resp = Impr_thfka.SendCmd("[9" & Microsoft.VisualBasic.Left(f9, 30))
            Impr_thfka.SendCmd(":" & 0)
            If resp Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns the MICR band of the check in the slip. It returns an empty string when no check is
    ''' present, the read command fails, the band matches the pattern below, or an exception occurs.
    ''' </summary>
    Friend Function BIO_ChequeRead() As String
        Dim resp As Boolean = False
        ' This status read is outside the Try, so an exception here reaches the caller.
        Dim Status As S6PrinterData = Impr_thfka.GetS6PrinterData
        If Val(Status.Bit_Slip) <> 1 Then
            MsgBox("¡No esta Colocado el Cheque en el Slip de Impresión!", MsgBoxStyle.Exclamation, "No esta el Cheque en el Slip")
            Return ""
        End If

        Dim labanda As String = ""
        Try
            resp = Impr_thfka.SendCmd("?")
            If resp = True Then
                Dim Status2 As S7PrinterData = Impr_thfka.GetS7PrinterData
                labanda = Status2.MICR
                ' The band is compared with this fixed pattern of dashes and question marks. A
                ' match is treated as a check inserted the wrong way.
                If labanda = "---????????-????-????-??-??????????-??-" Then
                    MsgBox("¡Coloque el Cheque Mirando el Lector MICR! e Intente de Nuevo", MsgBoxStyle.Information, "Cheque Alreves o Datos Invalidos")
                    Return ""
                End If
                ' Mid keeps characters 4 through length minus 1, dropping the first three and the
                ' last one. A 40-character band becomes 36 characters, with each "?" replaced by
                ' "*".
                labanda = Replace(Mid(labanda, 4, labanda.Length - 4), "?", "*")
                Return labanda
            Else
                Return ""
            End If

        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Sets the shared IdBsFormat from vlflag21, which BIO_LeerFlags reads first. The result is
    ''' used by BIO_ChequeSlip to format check amounts.
    ''' </summary>
    Function BIO_Checkflagf21() As Boolean
        BIO_LeerFlags()
        'vlflag21 " flag para los formatos
        If vlflag21 = 1 Then
            ' Flag 1 gives 7 integer digits and 3 decimals, and flag 2 gives 6 integer digits and
            ' 4 decimals. Flag 11 gives one decimal, and flag 12 gives none.
            IdBsFormat = "0000000.000"
        ElseIf vlflag21 = 2 Then
            IdBsFormat = "000000.0000"
        ElseIf vlflag21 = 11 Then
            IdBsFormat = "000000000.0"
        ElseIf vlflag21 = 12 Then
            IdBsFormat = "0000000000"
        ElseIf vlflag21 = 30 Then
            IdBsFormat = "00000000000000.00"
        Else
            ' Any other flag value, including 0, falls back to 8 integer digits and 2 decimals.
            IdBsFormat = "00000000.00"
        End If

    End Function

End Class
