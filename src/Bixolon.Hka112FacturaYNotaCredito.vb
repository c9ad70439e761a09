' Both functions print a fiscal document on the printer reached through Impr_thfka.SendCmd,
' building each line from the rows of a DataGridView. One prints an invoice and the other a credit
' note, and both follow the same order. They check printer status, send numbered header lines ("i"
' plus a two-digit counter), send one item command per grid row, then send "3". After that come an
' optional barcode, an optional percentage discount, trailer lines, and finally either
' BIO_MediosdePagos (cash) or "111" (credit). Failures and exceptions end in BIO_CancelTR with a
' False result, and both functions read and set the shared PFNerror field.
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports System.Threading
Imports TfhkaNet.IF
Imports TFHKADIR
Partial Public Class Bixolon

#Region "802 FACTURAS"
    ''' <summary>
    ''' Obji is cast to DataGridView before the Try block, so a wrong type throws straight to the
    ''' caller without a cancel. The grid columns read are 0 (quantity), 1 (prefix used when fis1 is
    ''' set), 2 (description), 3 (unit price), 5 (tax label) and 12 to 14 (pipe-separated extra
    ''' texts). True comes back only if PFNerror is still False at the end.
    ''' </summary>
    Friend Function BIO_112Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double,
                                    ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String,
                                    ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String,
                                    ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String) As Boolean

        Dim j As Short
        Dim j2 As Short
        Dim Reintento As Integer
        Dim errorSend As Boolean
        Dim gridPedidos As System.Windows.Forms.DataGridView = Obji
        Dim Precio01 As Double
        ' nLetras caps the description characters sent in one item command. When fis3 is set,
        ' characters past this limit continue on a "@" line.
        Dim nLetras As Integer = 116
#Region "Variables a Usar en la Impresión"

        Dim strTotalBS As String

        Dim letra As Char

        Dim i As Integer
        Dim xDescrip As String
        Dim Multiplicar As Double
        Dim Vartemp As Double

        Dim CantMerc As String
        Dim LineaMerc As String

        Dim Si_Compa() As String
        Dim Si_Serial() As String
        Dim Si_Lote() As String
        Dim RecPer As String
        Dim RecMont As String
        Dim RecTextPrint As String

#End Region
        ' Or is not short-circuit, so both status readers always run. If either returns True,
        ' PFNerror is set and the document is cancelled before anything is sent.
        Dim stats As Boolean = BIO_GetReadStatus() Or BIO_StatusEstado()
        If stats Then PFNerror = True
        Thread.Sleep(100)
        If PFNerror Then
            BIO_CancelTR()
            Return False
        End If

        Try

            ' LetLinea is the width that header and trailer lines are cut to.
            Dim LetLinea As Integer = 56

            ' Comparing a String with Nothing in VB treats Nothing as "", so a null or empty name
            ' or ID skips the whole customer block. j numbers header lines from 01.
            If clinti <> Nothing And cii <> Nothing Then
                j += 1
                ' The ID line is cut to 30 characters, and a failed send cancels the document.
                errorSend = Impr_thfka.SendCmd("i" & Format(j, "00") & Left(IDpais.ToString & " " & cii, 30))
                If Not errorSend Then
                    BIO_CancelTR()
                    Return False
                End If
                j += 1
                ' The name is cut to LetLinea - 9 = 47 characters so that "CLIENTE: " plus the
                ' name fits in 56. For a 60-character name, characters 1 to 47 go here and 48 to
                ' 60 go on the next line through Mid starting at 48.
                errorSend = Impr_thfka.SendCmd("i" & Format(j, "00") & Left("CLIENTE: " & Left(UCase(clinti), LetLinea - 9), LetLinea))
                If Not errorSend Then
                    BIO_CancelTR()
                    Return False
                End If
                If clinti.Length > (LetLinea - 9) Then
                    j += 1
                    errorSend = Impr_thfka.SendCmd("i" & Format(j, "00") & Mid(UCase(clinti), LetLinea - 9 + 1, LetLinea))
                End If

                'Direccion del cliente
                If diri <> Nothing Then
                    j += 1
                    ' The address prints in up to two 56-character pieces. A 70-character address
                    ' gives 1 to 56, then 57 to 70, and anything past 112 characters is not
                    ' printed.
                    errorSend = Impr_thfka.SendCmd("i" & Format(j, "00") & Left(diri, LetLinea))
                    If diri.Length > LetLinea Then
                        j += 1
                        errorSend = Impr_thfka.SendCmd("i" & Format(j, "00") & Mid(diri, LetLinea + 1, LetLinea))
                    End If
                End If

                'El Telefono
                If tili <> Nothing Then
                    j += 1
                    errorSend = Impr_thfka.SendCmd("i" & Format(j, "00") & Left("Tlf: " & tili, LetLinea))
                End If

            End If

            ' This header line is always sent, blank when mensajeNuevo is empty, because Left of
            ' Nothing yields "".
            Dim sms = ""
            sms = Left(mensajeNuevo, LetLinea)
            j += 1
            errorSend = Impr_thfka.SendCmd("i" & Format(j, "00") & Left(sms, LetLinea))

            sms = ""
            j += 1
            ' The vendor is printed only when the name is longer than 2 characters. Otherwise a
            ' blank numbered line is still sent.
            If vendedor.Length > 2 Then
                sms = sms & Left("Vend: " & vendedor, LetLinea)
            End If
            errorSend = Impr_thfka.SendCmd("i" & Format(j, "00") & Left(sms, LetLinea))

            ' The payment-condition line (credit with due date, or cash) is sent only while fewer
            ' than 9 header lines have been numbered. It uses the same number j as the line sent
            ' just before it.
            If (j < 9) Then
                j += 1
                errorSend = Impr_thfka.SendCmd("i" & Format(j, "00") & Left(sms, LetLinea))
                If (Cond_pago = True) Then
                    errorSend = Impr_thfka.SendCmd("i" & Format(j, "00") & Left("VENTA A CREDITO, Vence: " & FechaVence, LetLinea))
                Else
                    errorSend = Impr_thfka.SendCmd("i" & Format(j, "00") & Left("VENTA DE CONTADO", LetLinea))
                End If
            End If
            ' The pause lets the printer settle, then the shared PFNerror is checked once more
            ' before any item is sent.
            Thread.Sleep(50)
            If PFNerror Then
                BIO_CancelTR()
                Return False
            End If

            'imprime el Cuerpo de Materiales
            For i = 0 To gridPedidos.Rows.Count - 1

                '[ ] = Exento            [!] = Base Imponible 1
                '["] = Base Imponible 2
                '[#] = Base Imponible 3

                If (gridPedidos.Item(5, i).Value = "EXENTO") Then
                    ' Any label other than the three IVA values falls back to the exempt code,
                    ' Chr(32).
                    letra = Chr(32)
                ElseIf (gridPedidos.Item(5, i).Value = "IVA1") Then
                    letra = Chr(33)
                ElseIf (gridPedidos.Item(5, i).Value = "IVA2") Then
                    letra = Chr(34)
                ElseIf (gridPedidos.Item(5, i).Value = "IVA3") Then
                    letra = Chr(35)
                Else
                    letra = Chr(32)
                End If
                Precio01 = CDbl(gridPedidos.Item(3, i).Value)
                Vartemp = Precio01
                ' Multiplicar (price × quantity) is only used when an item can't be sent, and is
                ' then kept in TotalWorkBs.
                Multiplicar = Vartemp * CDbl(gridPedidos.Item(0, i).Value)
                xDescrip = gridPedidos.Item(2, i).Value

                If fis1 = True Then xDescrip = gridPedidos.Item(1, i).Value.ToString & "-" & gridPedidos.Item(2, i).Value
                ' Rows with zero or negative quantity print as a "@" text line with no price or
                ' quantity fields.
                If CDbl(gridPedidos.Item(0, i).Value) <= 0 Then
                    errorSend = Impr_thfka.SendCmd("@" & Left(xDescrip, nLetras))
                Else
                    ' Separators are removed so the printer gets plain digits. If IdBsFormat gives
                    ' "1,234.50", the field becomes "123450". A quantity of 2.5 formats as
                    ' "00002.500" and becomes "00002500".
                    strTotalBS = Replace(Replace(Format(Precio01, IdBsFormat), ",", ""), ".", "")
                    CantMerc = Replace(Replace(Format(CDbl(gridPedidos.Item(0, i).Value), "00000.000"), ",", ""), ".", "")
                    ' The item command is laid out as tax character, price digits, quantity
                    ' digits, then the description filtered through Reemp and cut to 116
                    ' characters.
                    LineaMerc = letra & strTotalBS & CantMerc & Left(Reemp(xDescrip), nLetras)

                    ' After the first send, each loop pass waits 50 ms and resends only if the
                    ' last attempt failed. The loop ends on success or after 15 passes, so up to
                    ' 16 sends occur. Even a first-try success costs one 50 ms pass.
                    Reintento = 0
                    errorSend = Impr_thfka.SendCmd(LineaMerc)
                    Do
                        Thread.Sleep(50)
                        If Not errorSend Then errorSend = Impr_thfka.SendCmd(LineaMerc)
                        Reintento += 1
                    Loop Until errorSend = True Or Reintento = 15
                    If Reintento = 15 And errorSend = False Then
                        ' After 15 waits without success, the line total is kept in TotalWorkBs,
                        ' the status is read and the document is cancelled. The call then
                        ' returns False.
                        TotalWorkBs = Multiplicar
                        BIO_GetReadStatus()
                        BIO_StatusEstado()
                        BIO_CancelTR()
                        Return False
                    End If
                End If
                ' The second description piece covers characters 117 to 232, and anything longer
                ' is dropped.
                If fis3 = True And xDescrip.Length > nLetras Then
                    errorSend = Impr_thfka.SendCmd("@" & Mid(xDescrip, nLetras + 1, nLetras))
                End If
                ' Only the text after the first "|" is printed, behind "***". A non-empty value
                ' with no "|" makes index 1 throw, which the Catch turns into a cancel.
                If gridPedidos.Item(12, i).Value <> "" Then
                    Si_Compa = Split(gridPedidos.Item(12, i).Value, "|")
                    errorSend = Impr_thfka.SendCmd("@*** " & Left(Si_Compa(1), nLetras))
                End If
                If gridPedidos.Item(13, i).Value <> "" Then
                    Si_Serial = Split(gridPedidos.Item(13, i).Value, "|")
                    errorSend = Impr_thfka.SendCmd("@*** " & Left(Si_Serial(1), nLetras))
                End If

                If gridPedidos.Item(14, i).Value <> "" Then
                    Si_Lote = Split(gridPedidos.Item(14, i).Value, "|")
                    errorSend = Impr_thfka.SendCmd("@*** " & Left(Si_Lote(1), nLetras))
                End If
            Next

            ' The surcharge goes out as one more item line with the exempt code and quantity
            ' "00001000". With prRec = 10, the text reads "SERVICIO (10.00 %)".
            If Tot_Recargo > 0.0 Then
                RecPer = Format(CDbl(prRec), "00.00")
                RecMont = Format(Tot_Recargo, IdBsFormat)
                RecTextPrint = Format(1, "00000.000")
                errorSend = Impr_thfka.SendCmd(" " & Replace(Replace(RecMont, ",", ""), ".", "") & _
                              Replace(Replace(RecTextPrint, ",", ""), ".", "") & "SERVICIO (" & RecPer & " %)")
                Thread.Sleep(50)
            End If

            ' "3" is sent once every item is out, and it must succeed before the barcode, discount
            ' and payment steps.
            errorSend = Impr_thfka.SendCmd("3")
            Thread.Sleep(50)
            If Not errorSend Then
                BIO_CancelTR()
                Return False
            End If

            ' A barcode is sent only when fis5 and SIcodigobarra are both set and BIO_CodigoBarra
            ' returns a non-empty command. Its send result is not checked.
            If fis5 = True Then
                If (SIcodigobarra) = True Then

                    Dim CodBarras As String

                    CodBarras = BIO_CodigoBarra(PedNum, "y")
                    If CodBarras <> "" Then errorSend = Impr_thfka.SendCmd(CodBarras)
                End If
            End If

            ' prdes is a percentage. For example, 5 formats as "05.00", and the decimal
            ' mark is removed before sending.
            If prdes > 0.0 Then
                Dim valorDescuento = Format(CDbl(prdes), "00.00")
                errorSend = Impr_thfka.SendCmd("p-" & Replace(Replace(valorDescuento, ",", ""), ".", ""))
                Thread.Sleep(50)
                If Not errorSend Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            ' nota1 is printed only when it is longer than 2 characters. j2 numbers
            ' these trailing lines from 01, separate from the header count j.
            If (Len(nota1) > 2) Then
                j2 += 1
                errorSend = Impr_thfka.SendCmd("i" & Format(j2, "00") & Left(nota1, LetLinea))
            End If

            ' FisMsgDynamic prints only when longer than 2 characters, in at most two 56-character
            ' pieces.
            If (FisMsgDynamic.Length > 2) Then
                j2 += 1
                errorSend = Impr_thfka.SendCmd("i" & Format(j2, "00") & Left(FisMsgDynamic.ToString, LetLinea))
                If (FisMsgDynamic.Length > LetLinea) Then
                    j2 += 1
                    errorSend = Impr_thfka.SendCmd("i" & Format(j2, "00") & Mid(FisMsgDynamic.ToString, LetLinea + 1, LetLinea))
                End If
            End If

            ' A cash sale hands payment to BIO_MediosdePagos, and a False result there cancels the
            ' document. A credit sale sends "111" instead.
            If Cond_pago = False Then
                If Not BIO_MediosdePagos(det_Pago, OtroLoco, Mipago1, MontoApagar) Then
                    BIO_CancelTR()
                    Return False
                End If
            Else
                errorSend = Impr_thfka.SendCmd("111")
                Thread.Sleep(50)
                If Not errorSend Then
                    BIO_CancelTR()
                    Return False
                End If
            End If


            ' The result depends on PFNerror, not on errorSend. Some sends above are never
            ' checked, so their failures don't change the return value.
            If PFNerror = False Then
                Return True
            Else
                stats = BIO_GetReadStatus() Or BIO_StatusEstado()
                If stats Then BIO_CancelTR()
                Return False
            End If
        Catch ex As Exception
            ' After any exception, PFNerror stays True. A later call to either function therefore
            ' cancels and returns False at its first check until PFNerror is cleared elsewhere.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", vbCritical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try

    End Function

#End Region

#Region "NOTA CREDITO"

    ''' <summary>
    ''' This follows the invoice flow with these differences. Items start with "d" and use digit tax
    ''' codes. The header names the affected invoice (nota1, nota2) and the printer (serialprt1).
    ''' Columns 12 to 14 are not printed, and mensajeNuevo moves to the trailer.
    ''' </summary>
    Friend Function BIO_112LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double,
                                    ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String,
                                    ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String,
                                    ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String,
                                    ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean

        Dim j As Short
        Dim j2 As Short
        Dim Reintento As Integer
        Dim errorSend As Boolean
        Dim gridPedidos As System.Windows.Forms.DataGridView = Obji
        Dim Precio01 As Double
        Dim nLetras As Integer = 116
#Region "Variables a Usar en la Impresión"

        Dim strTotalBS As String

        Dim letra As Char

        Dim i As Integer
        Dim xDescrip As String
        Dim Multiplicar As Double
        Dim Vartemp As Double

        Dim CantMerc As String
        Dim LineaMerc As String

        Dim RecPer As String
        Dim RecMont As String
        Dim RecTextPrint As String

#End Region
        Dim stats As Boolean = BIO_GetReadStatus() Or BIO_StatusEstado()
        If stats Then PFNerror = True
        Thread.Sleep(100)
        If PFNerror Then
            BIO_CancelTR()
            Return False
        End If

        Try

            Dim LetLinea As Integer = 56

            If clinti <> Nothing And cii <> Nothing Then
                j += 1
                errorSend = Impr_thfka.SendCmd("i" & Format(j, "00") & Left(IDpais.ToString & " " & cii, 30))
                If Not errorSend Then
                    BIO_CancelTR()
                    Return False
                End If
                j += 1
                errorSend = Impr_thfka.SendCmd("i" & Format(j, "00") & Left("CLIENTE: " & Left(UCase(clinti), LetLinea - 9), LetLinea))
                If Not errorSend Then
                    BIO_CancelTR()
                    Return False
                End If
                If clinti.Length > (LetLinea - 9) Then
                    j += 1
                    errorSend = Impr_thfka.SendCmd("i" & Format(j, "00") & Mid(UCase(clinti), LetLinea - 9 + 1, LetLinea))
                End If

                'Direccion del cliente
                If diri <> Nothing Then
                    j += 1
                    errorSend = Impr_thfka.SendCmd("i" & Format(j, "00") & Left(diri, LetLinea))
                    If diri.Length > LetLinea Then
                        j += 1
                        errorSend = Impr_thfka.SendCmd("i" & Format(j, "00") & Mid(diri, LetLinea + 1, LetLinea))
                    End If
                End If

                'El Telefono
                If tili <> Nothing Then
                    j += 1
                    errorSend = Impr_thfka.SendCmd("i" & Format(j, "00") & Left("Tlf: " & tili, LetLinea))
                End If

            End If

            ' Here nota1 and nota2 fill the affected-invoice line instead of trailer notes.
            ' Neither send result is checked.
            j += 1
            errorSend = Impr_thfka.SendCmd("i" & Format(j, "00") & Left("Factura Afec: " & nota1 & " - Fecha " & nota2, LetLinea))
            j += 1
            errorSend = Impr_thfka.SendCmd("i" & Format(j, "00") & Left("Impresora: " & serialprt1, LetLinea))


            Thread.Sleep(50)
            If PFNerror Then
                BIO_CancelTR()
                Return False
            End If

            'imprime el Cuerpo de Materiales
            For i = 0 To gridPedidos.Rows.Count - 1

                '[0] = Exento            [1] = Base Imponible 1
                '[2] = Base Imponible 2
                '[3] = Base Imponible 3

                If (gridPedidos.Item(5, i).Value = "EXENTO") Then
                    ' The tax codes here are the digits '0' to '3' (Chr 48 to 51), with unknown
                    ' labels falling back to '0'.
                    letra = Chr(48)
                ElseIf (gridPedidos.Item(5, i).Value = "IVA1") Then
                    letra = Chr(49)
                ElseIf (gridPedidos.Item(5, i).Value = "IVA2") Then
                    letra = Chr(50)
                ElseIf (gridPedidos.Item(5, i).Value = "IVA3") Then
                    letra = Chr(51)
                Else
                    letra = Chr(48)
                End If
                Precio01 = CDbl(gridPedidos.Item(3, i).Value)
                Vartemp = Precio01
                Multiplicar = Vartemp * CDbl(gridPedidos.Item(0, i).Value)
                xDescrip = gridPedidos.Item(2, i).Value

                If fis1 = True Then xDescrip = gridPedidos.Item(1, i).Value.ToString & "-" & gridPedidos.Item(2, i).Value
                If CDbl(gridPedidos.Item(0, i).Value) <= 0 Then
                    errorSend = Impr_thfka.SendCmd("@" & Left(xDescrip, nLetras))
                Else
                    strTotalBS = Replace(Replace(Format(Precio01, IdBsFormat), ",", ""), ".", "")
                    CantMerc = Replace(Replace(Format(CDbl(gridPedidos.Item(0, i).Value), "00000.000"), ",", ""), ".", "")
                    ' For an IVA1 row, the command starts with "d1" and then has the same price,
                    ' quantity and description fields as the invoice item line.
                    LineaMerc = "d" & letra & strTotalBS & CantMerc & Left(Reemp(xDescrip), nLetras)

                    Reintento = 0
                    errorSend = Impr_thfka.SendCmd(LineaMerc)
                    Do
                        Thread.Sleep(50)
                        If Not errorSend Then errorSend = Impr_thfka.SendCmd(LineaMerc)
                        Reintento += 1
                    Loop Until errorSend = True Or Reintento = 15
                    ' As in the invoice, the line total is kept in TotalWorkBs, both status
                    ' readers run, and the document is cancelled before returning False.
                    If Reintento = 15 And errorSend = False Then
                        TotalWorkBs = Multiplicar
                        BIO_GetReadStatus()
                        BIO_StatusEstado()
                        BIO_CancelTR()
                        Return False
                    End If
                End If
                If fis3 = True And xDescrip.Length > nLetras Then
                    errorSend = Impr_thfka.SendCmd("@" & Mid(xDescrip, nLetras + 1, nLetras))
                End If
            Next

            If Tot_Recargo > 0.0 Then
                RecPer = Format(CDbl(prRec), "00.00")
                RecMont = Format(Tot_Recargo, IdBsFormat)
                RecTextPrint = Format(1, "00000.000")
                ' The surcharge item uses "d0", the same code as an exempt item, with quantity 1.
                errorSend = Impr_thfka.SendCmd("d0" & Replace(Replace(RecMont, ",", ""), ".", "") & Replace(Replace(RecTextPrint, ",", ""), ".", "") & "SERVICIO (" & RecPer & " %)")
                Thread.Sleep(50)
            End If

            errorSend = Impr_thfka.SendCmd("3")
            Thread.Sleep(50)
            If Not errorSend Then
                BIO_CancelTR()
                Return False
            End If

            If fis5 = True Then
                If (SIcodigobarra) = True Then

                    Dim CodBarras As String

                    CodBarras = BIO_CodigoBarra(PedNum, "y")
                    If CodBarras <> "" Then
                        errorSend = Impr_thfka.SendCmd(CodBarras)
                    End If

                End If
            End If


            If prdes > 0.0 Then
                Dim valorDescuento = Format(CDbl(prdes), "00.00")
                errorSend = Impr_thfka.SendCmd("p-" & Replace(Replace(valorDescuento, ",", ""), ".", ""))
                Thread.Sleep(50)
                If Not errorSend Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            ' mensajeNuevo is printed after the discount, and only when longer than 2 characters.
            ' A Nothing value throws here and is handled by the Catch, which cancels.
            If (mensajeNuevo.Length > 2) Then
                j2 += 1
                errorSend = Impr_thfka.SendCmd("i" & Format(j2, "00") & Left(mensajeNuevo, LetLinea))
            End If

            If Cond_pago = False Then
                If Not BIO_MediosdePagos(det_Pago, OtroLoco, Mipago1, MontoApagar) Then
                    BIO_CancelTR()
                    Return False
                End If
            Else
                errorSend = Impr_thfka.SendCmd("111")
                Thread.Sleep(50)
                If Not errorSend Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            If PFNerror = False Then
                Return True
            Else
                ' Status is read again, and BIO_CancelTR runs only if a reader reports a problem.
                ' False is returned either way.
                stats = BIO_GetReadStatus() Or BIO_StatusEstado()
                If stats Then BIO_CancelTR()
                Return False
            End If
        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", vbCritical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function

#End Region


End Class
