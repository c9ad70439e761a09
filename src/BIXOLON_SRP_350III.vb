' Prints a sale document and a credit document on a fiscal printer by turning a DataGridView of
' items into a fixed series of text commands sent through Impr_thfka.SendCmd. Both functions
' follow the same order: check printer status, send customer header lines, send one command per
' item row, send any surcharge, send "3", then an optional barcode, percentage discount, footer
' lines and payment. They share the class-level PFNerror flag, which blocks printing when already
' set and decides the final result. The flags fis1, fis3 and fis5 and the IdBsFormat string also
' shape the output. A failed step calls BIO_CancelTR and returns False.
Imports System.Threading

Partial Public Class Bixolon



#Region "BUSINESS 280 II/III"

    ''' <summary>
    ''' Returns True only when every checked command succeeded and PFNerror is still False. Grid
    ''' columns are read by index: 0 quantity, 1 code, 2 description, 3 unit price, 5 tax label, 12
    ''' to 14 extra notes split on "|". Tot_Desc, FechaEmite, Transporte, CajasBul and nota2 are not
    ''' read here.
    ''' </summary>
    Friend Function BIO_280_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String) As Boolean

        Dim Resp As String
        Dim KK, KK1 As Int16
        Dim iva As Char
        Dim prec As String
        Dim Cantidad As String
        Dim subtot As String

        Dim Grid As DataGridView = CType(Obji, DataGridView)


        ' Longest description text placed on a single item or "@" line.
        Dim MaxCantDesc As Integer = 120

        Dim CMD_1 As Integer
        Dim i As Integer

        Dim ff As String
        Dim rs As String
        Dim cn As String
        Dim td As String
        Dim stot As Double
        Dim Reintentos1 As Integer

        Dim wcomas() As String
        Dim wdesc() As String
        Dim winst() As String

        Dim ex As Exception
        Dim ReadStatus As Boolean
        Dim Reg As Boolean

        ' VB's Or does not short-circuit, so both status functions run even when the first already
        ' reports a problem.
        ReadStatus = (BIO_GetReadStatus() Or BIO_StatusEstado())
        If ReadStatus = True Then PFNerror = True
        Thread.Sleep(100)

        ' PFNerror may already be True from an earlier call, and that alone stops this document
        ' before anything is sent.
        If PFNerror Then
            BIO_CancelTR()
            Return False
        End If

        Try
            ' Width of each "i" header or footer line; the name line keeps 13 characters for its
            ' prefix, leaving 27 for the name.
            CMD_1 = 40
            ' The customer block is printed only when both name and ID are given. VB's And
            ' evaluates both comparisons.
            If (clinti <> vbNullString) And (cii <> vbNullString) Then
                Reg = Impr_thfka.SendCmd("iR*" & Microsoft.VisualBasic.Left(cii, 30))
                If Not Reg Then
                    BIO_CancelTR()
                    Return False
                End If

                Reg = Impr_thfka.SendCmd("iS*" & Microsoft.VisualBasic.Left(clinti, CMD_1 - 13))
                If Not Reg Then
                    BIO_CancelTR()
                    Return False
                End If

                ' Example: a 35-character name sends characters 1 to 27 with "iS*" and characters
                ' 28 to 35, in upper case, on a line numbered "00".
                If Len(clinti) > (CMD_1 - 13) Then
                    Reg = Impr_thfka.SendCmd("i" & "00" & Mid(UCase(clinti), CMD_1 - 13 + 1, CMD_1))
                End If

                ' KK numbers the header lines, formatted as two digits ("01", "02", ...). An
                ' address longer than 40 characters spills onto one more numbered line. Any text
                ' past 80 characters is dropped.
                If diri <> vbNullString Then
                    KK += 1
                    Reg = Impr_thfka.SendCmd("i" & Format(KK, "00") & Left(diri, CMD_1))
                    If Len(diri) > CMD_1 Then
                        KK += 1
                        Reg = Impr_thfka.SendCmd("i" & Format(KK, "00") & Mid(diri, CMD_1 + 1, CMD_1))
                    End If
                End If

                If tili <> vbNullString Then
                    KK += 1
                    Reg = Impr_thfka.SendCmd("i" & Format(KK, "00") & Left("Tlf: " & tili, CMD_1))
                End If
            End If

            Resp = ""
            Resp = Microsoft.VisualBasic.Left(mensajeNuevo, CMD_1)

            ' The message line is sent even when mensajeNuevo is empty.
            KK += 1

            Reg = Impr_thfka.SendCmd("i" & Format(KK, "00") & Microsoft.VisualBasic.Left(Resp, CMD_1))

            Resp = ""
            KK += 1
            ' Vendor names of two characters or fewer leave Resp empty, so a blank numbered line
            ' is still sent.
            If vendedor.Length > 2 Then Resp = Resp & Microsoft.VisualBasic.Left("Vend: " & vendedor, CMD_1)
            Reg = Impr_thfka.SendCmd("i" & Format(KK, "00") & Microsoft.VisualBasic.Left(Resp, CMD_1))

            ' The payment-condition line is added only while the line counter is below 9. Example:
            ' a name, a 50-character address and a phone give KK = 3, then the message takes 4,
            ' the vendor takes 5, and the condition line takes 6.
            If KK < 9 Then
                KK += 1
                Reg = Impr_thfka.SendCmd("i" & Format(KK, "00") & Microsoft.VisualBasic.Left(Resp, CMD_1))
                If Cond_pago Then
                    Reg = Impr_thfka.SendCmd("i" & Format(KK, "00") & Microsoft.VisualBasic.Left("VENTA A CREDITO, Vence: " & FechaVence, CMD_1))
                Else
                    Reg = Impr_thfka.SendCmd("i" & Format(KK, "00") & Microsoft.VisualBasic.Left("VENTA DE CONTADO", CMD_1))
                End If
            End If

            ' The short pause gives the printer time before PFNerror is checked again ahead of the
            ' item loop.
            Thread.Sleep(50)
            If PFNerror Then
                BIO_CancelTR()
                Return False
            End If


            For i = 0 To Grid.Rows.Count - 1

                ' The tax label becomes the first character of the item command. Unknown labels
                ' fall back to the same code as EXENTO.
                If Grid.Item(5, i).Value = "EXENTO" Then
                    iva = " "
                ElseIf Grid.Item(5, i).Value = "IVA1" Then
                    iva = "!"
                ElseIf Grid.Item(5, i).Value = "IVA2" Then
                    iva = """"
                ElseIf Grid.Item(5, i).Value = "IVA3" Then
                    iva = "#"
                Else
                    iva = " "
                End If

                Dim precio_tmp As Double = CDbl(Grid.Item(3, i).Value)
                ' stot is kept only so it can be stored in TotalWorkBs if the item never reaches
                ' the printer.
                stot = (precio_tmp * CDbl(Grid.Item(0, i).Value))

                td = CStr(Grid.Item(2, i).Value)

                ' When fis1 is set, the product code is placed before the description, for example
                ' "A12-Widget".
                If fis1 Then
                    td = Grid.Item(1, i).Value.ToString & "-" & Grid.Item(2, i).Value
                End If

                ' Rows with zero or negative quantity are printed only as "@" text lines and are
                ' not sold.
                If CDbl(Grid.Item(0, i).Value) <= 0 Then
                    Reg = Impr_thfka.SendCmd("@" & Microsoft.VisualBasic.Left(td, MaxCantDesc))
                Else
                    ' Format may insert a culture-specific decimal or group separator, so both ","
                    ' and "." are stripped and only digits remain. The decimals become implied by
                    ' IdBsFormat.
                    prec = Replace(Replace(Format(precio_tmp, IdBsFormat), ",", ""), ".", "")

                    ' Quantity is always 8 digits with 3 implied decimals; 2.5 formats as
                    ' "00002.500" and is sent as "00002500".
                    Cantidad = Replace(Replace(Format(CDbl(Grid.Item(0, i).Value), "00000.000"), ",", ""), ".", "")
                    subtot = iva & prec & Cantidad & Microsoft.VisualBasic.Left(Reemp(td), MaxCantDesc)
                    ' Each item is sent up to 15 times, 50 ms apart, which is about 750 ms of
                    ' waiting before the sale is cancelled.
                    Reintentos1 = 0
                    Do
                        Reg = Impr_thfka.SendCmd(subtot)
                        Thread.Sleep(50)
                        Reintentos1 = Reintentos1 + 1
                    Loop While Not (Reg Or Reintentos1 = 15)

                    ' On giving up, both status functions are polled, probably so they can record
                    ' the printer state, before the transaction is cancelled.
                    If Reintentos1 = 15 And (Reg = False) Then
                        TotalWorkBs = stot
                        ReadStatus = BIO_GetReadStatus()
                        ReadStatus = BIO_StatusEstado()
                        BIO_CancelTR()
                        Return False
                    End If

                End If

                ' With fis3, description text past 120 characters is sent as one extra "@" line,
                ' so up to 240 characters are printed.
                If fis3 And td.Length > MaxCantDesc Then
                    Reg = Impr_thfka.SendCmd("@" & Mid(td, MaxCantDesc + 1, MaxCantDesc))
                End If

                ' Only the second "|"-separated field of each note column is printed, prefixed
                ' with "*** ".
                If Grid.Item(12, i).Value <> "" Then
                    wcomas = Split(CStr(Grid.Item(12, i).Value), "|")
                    Reg = Impr_thfka.SendCmd("@*** " & Microsoft.VisualBasic.Left(wcomas(1), MaxCantDesc))
                End If

                If Grid.Item(13, i).Value <> "" Then
                    wdesc = Split(CStr(Grid.Item(13, i).Value), "|")
                    Reg = Impr_thfka.SendCmd("@*** " & Microsoft.VisualBasic.Left(wdesc(1), MaxCantDesc))
                End If

                If Grid.Item(14, i).Value <> "" Then
                    winst = Split(CStr(Grid.Item(14, i).Value), "|")
                    Reg = Impr_thfka.SendCmd("@*** " & Microsoft.VisualBasic.Left(winst(1), MaxCantDesc))
                End If
            Next i


            ' The surcharge is sent as one more item with a space tax code and quantity 1
            ' ("00001000"). Its label shows the rate, for example prRec = 5 gives "SERVICIO (05.00
            ' %)".
            If Tot_Recargo > 0 Then
                rs = Format(CDbl(prRec), "00.00")
                ff = Format(Tot_Recargo, IdBsFormat)
                cn = Format(1, "00000.000")
                Reg = Impr_thfka.SendCmd(" " & Replace(Replace(ff, ",", ""), ".", "") & Replace(Replace(cn, ",", ""), ".", "") & "SERVICIO (" & rs & " %)")
                Thread.Sleep(50)
            End If

            ' Sent once after every item and the surcharge, and before the barcode, discount and
            ' payment. If it fails, the transaction is cancelled.
            Reg = Impr_thfka.SendCmd("3")
            Thread.Sleep(50)

            If Not Reg Then
                BIO_CancelTR()
                Return False
            End If

            ' The barcode command is built from the order number and sent only when both fis5 and
            ' SIcodigobarra are set. An empty result is skipped.
            If fis5 Then
                If SIcodigobarra = True Then
                    Dim strCodigoBarra As String = BIO_CodigoBarra(CStr(PedNum), "y")
                    If strCodigoBarra <> "" Then
                        Reg = Impr_thfka.SendCmd(strCodigoBarra)
                    End If
                End If
            End If

            ' The discount is sent as a rate with two implied decimals: prdes = 10 formats as
            ' "10.00" and is sent as "p-1000".
            If prdes > 0 Then
                td = Format(CDbl(prdes), "00.00")
                Reg = Impr_thfka.SendCmd("p-" & Replace(Replace(td, ",", ""), ".", ""))
                Thread.Sleep(50)
                If Not Reg Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            ' Footer lines use their own counter KK1, so numbering starts again at "01" after the
            ' items.
            If Len(nota1) > 2 Then
                KK1 += 1
                Reg = Impr_thfka.SendCmd("i" & Format(KK1, "00") & Microsoft.VisualBasic.Left(nota1, CMD_1))
            End If

            ' FisMsgDynamic can take two footer lines of 40 characters each; anything longer is
            ' dropped.
            If (FisMsgDynamic.Length > 2) Then
                KK1 += 1
                Reg = Impr_thfka.SendCmd("i" & Format(KK1, "00") & Microsoft.VisualBasic.Left(FisMsgDynamic.ToString, CMD_1))
                If (FisMsgDynamic.Length > CMD_1) Then
                    KK1 += 1
                    Reg = Impr_thfka.SendCmd("i" & Format(KK1, "00") & Mid(FisMsgDynamic.ToString, CMD_1 + 1, CMD_1))
                End If
            End If

            ' A credit sale is closed with the fixed "111" command. A cash sale hands the payment
            ' details to BIO_MediosdePagos, and the sale is cancelled if that returns False.
            If Cond_pago Then
                Reg = Impr_thfka.SendCmd("111")
                Thread.Sleep(50)
                If Not Reg Then
                    BIO_CancelTR()
                    Return False
                End If
            Else
                If Not BIO_MediosdePagos(det_Pago, OtroLoco, Mipago1, MontoApagar) Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            If PFNerror = False Then Return True


            ' PFNerror was raised somewhere during printing. The transaction is cancelled only if
            ' the printer status also reports a problem, but False is returned in either case.
            ReadStatus = (BIO_GetReadStatus() Or BIO_StatusEstado())

            If ReadStatus = True Then BIO_CancelTR()

            Return False

        Catch ex
            ' Any exception shows a message, cancels the transaction and sets PFNerror, so later
            ' calls refuse to print until the flag is cleared.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Same flow as BIO_280_Legal for a credit document. Differences: item and surcharge commands
    ''' begin with "d" and use digit tax codes, the header always carries reference fields,
    ''' mensajeNuevo goes to the footer, and note columns 12 to 14 are not printed. nota1 and nota2
    ''' are used as references here.
    ''' </summary>
    Friend Function BIO_280_LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean

        Dim KK, KK1 As Int16
        Dim iva As Char
        Dim prec As String
        Dim Cantidad As String
        Dim subtot As String

        Dim Grid As DataGridView = CType(Obji, DataGridView)


        Dim MaxCantDesc As Integer = 120

        Dim CMD_1 As Integer
        Dim i As Integer

        Dim ff As String
        Dim rs As String
        Dim cn As String
        Dim td As String
        Dim stot As Double
        Dim Reintentos1 As Integer

        Dim ex As Exception
        Dim ReadStatus As Boolean
        Dim Reg As Boolean

        ReadStatus = (BIO_GetReadStatus() Or BIO_StatusEstado())
        If ReadStatus = True Then PFNerror = True
        Thread.Sleep(100)


        If PFNerror Then
            BIO_CancelTR()
            Return False
        End If

        Try
            CMD_1 = 40

            ' Empty name or ID is replaced with "No Aplica", so the customer lines are always
            ' sent, name first and then ID.
            If clinti = "" Then clinti = "No Aplica"
            If cii = "" Then cii = "No Aplica"


            Reg = Impr_thfka.SendCmd("iS*" & Microsoft.VisualBasic.Left(clinti, CMD_1 - 13))
            If Not Reg Then
                BIO_CancelTR()
                Return False
            End If

            Reg = Impr_thfka.SendCmd("iR*" & Microsoft.VisualBasic.Left(cii, 30))
            If Not Reg Then
                BIO_CancelTR()
                Return False
            End If


            If Reg = False Then
                BIO_CancelTR()
                Return False
            End If

            ' The "iF*", "iI*" and "iD*" reference lines do not stop on failure. They only set
            ' PFNerror, and the check after the address and phone lines then cancels.
            If serialprt1 = "" Then serialprt1 = "No Aplica"
            Reg = Impr_thfka.SendCmd("iF*" & Microsoft.VisualBasic.Left(nota1, 15))

            If Reg = False Then
                PFNerror = True
            End If

            Reg = Impr_thfka.SendCmd("iI*" & Microsoft.VisualBasic.Left(serialprt1, 32))

            If Reg = False Then
                PFNerror = True
            End If


            ' Sends the first 6 and last 2 characters of nota2 joined, 8 characters in total when
            ' nota2 is at least 8 long.
            Reg = Impr_thfka.SendCmd("iD*" & Microsoft.VisualBasic.Left(nota2, 6) & Microsoft.VisualBasic.Right(nota2, 2))

            If Reg = False Then
                PFNerror = True
            End If



            ' KK starts at 0 here because the reference lines use lettered prefixes instead of
            ' numbers.
            If diri <> vbNullString Then
                KK += 1
                Reg = Impr_thfka.SendCmd("i" & Format(KK, "00") & Microsoft.VisualBasic.Left(diri, CMD_1))
                If Len(diri) > CMD_1 Then
                    KK += 1
                    Reg = Impr_thfka.SendCmd("i" & Format(KK, "00") & Mid(diri, CMD_1 + 1, CMD_1))
                End If
            End If

            If tili <> vbNullString Then
                KK += 1
                Reg = Impr_thfka.SendCmd("i" & Format(KK, "00") & Microsoft.VisualBasic.Left("Tlf: " & tili, CMD_1))
            End If

            Thread.Sleep(50)
            If PFNerror Then
                BIO_CancelTR()
                Return False
            End If

            For i = 0 To Grid.Rows.Count - 1

                ' Tax codes for this document are the digits "0" to "3", with unknown labels
                ' mapped to "0" like EXENTO.
                If Grid.Item(5, i).Value = "EXENTO" Then
                    iva = "0"
                ElseIf Grid.Item(5, i).Value = "IVA1" Then
                    iva = "1"
                ElseIf Grid.Item(5, i).Value = "IVA2" Then
                    iva = "2"
                ElseIf Grid.Item(5, i).Value = "IVA3" Then
                    iva = "3"
                Else
                    iva = "0"
                End If

                Dim precio_tmp As Double = CDbl(Grid.Item(3, i).Value)

                stot = (precio_tmp * CDbl(Grid.Item(0, i).Value))

                td = CStr(Grid.Item(2, i).Value)

                If fis1 Then
                    td = Grid.Item(1, i).Value.ToString & "-" & Grid.Item(2, i).Value
                End If

                If CDbl(Grid.Item(0, i).Value) <= 0 Then
                    Reg = Impr_thfka.SendCmd("@" & Microsoft.VisualBasic.Left(td, MaxCantDesc))
                Else
                    prec = Replace(Replace(Format(precio_tmp, IdBsFormat), ",", ""), ".", "")

                    Cantidad = Replace(Replace(Format(CDbl(Grid.Item(0, i).Value), "00000.000"), ",", ""), ".", "")

                    ' Example: tax "1", price digits, quantity "00002500" and the description are
                    ' joined behind the leading "d".
                    subtot = "d" & iva & prec & Cantidad & Microsoft.VisualBasic.Left(Reemp(td), MaxCantDesc)


                    Reintentos1 = 0

                    Do
                        Reg = Impr_thfka.SendCmd(subtot)
                        Thread.Sleep(50)
                        Reintentos1 = Reintentos1 + 1
                    Loop While Not (Reg Or Reintentos1 = 15)

                    If Reintentos1 = 15 And (Reg = False) Then
                        TotalWorkBs = stot
                        ReadStatus = BIO_GetReadStatus()
                        ReadStatus = BIO_StatusEstado()
                        BIO_CancelTR()
                        Return False
                    End If

                End If

                If fis3 And td.Length > MaxCantDesc Then
                    Reg = Impr_thfka.SendCmd("@" & Mid(td, MaxCantDesc + 1, MaxCantDesc))
                End If
            Next i


            ' The surcharge is sent as an exempt "d0" line with quantity 1, using the same
            ' labelling as in the sale.
            If Tot_Recargo > 0 Then
                rs = Format(CDbl(prRec), "00.00")
                ff = Format(Tot_Recargo, IdBsFormat)
                cn = Format(1, "00000.000")
                Reg = Impr_thfka.SendCmd("d0" & Replace(Replace(ff, ",", ""), ".", "") & Replace(Replace(cn, ",", ""), ".", "") & "SERVICIO (" & rs & " %)")
                Thread.Sleep(50)
            End If

            Reg = Impr_thfka.SendCmd("3")
            Thread.Sleep(50)

            If Not Reg Then
                BIO_CancelTR()
                Return False
            End If

            If fis5 Then
                If SIcodigobarra = True Then
                    Dim strCodigoBarra As String = BIO_CodigoBarra(CStr(PedNum), "y")
                    If strCodigoBarra <> "" Then
                        Reg = Impr_thfka.SendCmd(strCodigoBarra)
                    End If
                End If
            End If


            If prdes > 0 Then
                td = Format(CDbl(prdes), "00.00")
                Reg = Impr_thfka.SendCmd("p-" & Replace(Replace(td, ",", ""), ".", ""))
                Thread.Sleep(50)
                If Reg = False Then
                    BIO_CancelTR()
                    Return False
                End If

            End If

            ' mensajeNuevo is printed only when longer than 2 characters, as the first footer
            ' line, and is cut to 40 characters.
            If (mensajeNuevo.Length > 2) Then
                KK1 += 1
                Reg = Impr_thfka.SendCmd("i" & Format(KK1, "00") & Microsoft.VisualBasic.Left(mensajeNuevo, CMD_1))
            End If

            If Cond_pago Then
                Reg = Impr_thfka.SendCmd("111")
                Thread.Sleep(50)
                If Not Reg Then
                    BIO_CancelTR()
                    Return False
                End If
            Else
                If Not BIO_MediosdePagos(det_Pago, OtroLoco, Mipago1, MontoApagar) Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            ' This uses the same ending as the sale: True only when PFNerror stayed False.
            ' Otherwise the transaction is cancelled if the status also reports a problem.
            If PFNerror = False Then Return True

            ReadStatus = (BIO_GetReadStatus() Or BIO_StatusEstado())

            If ReadStatus = True Then BIO_CancelTR()

            Return False

        Catch ex
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function

#End Region

End Class
