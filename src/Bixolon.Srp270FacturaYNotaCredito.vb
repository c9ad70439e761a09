' Drives a fiscal printer through the Impr_thfka command object to print a sales invoice
' (BIO270_Legal) or a credit note (BIO270_LegNotaCr) from the rows of a DataGridView. Both methods
' follow the same order: check printer status, send numbered header lines with customer data, send
' one item command per grid row, add an optional surcharge line, send the subtotal command, apply
' an optional percentage discount, add footer lines, and close with either the credit total
' command or the payment routine. The shared PFNerror flag is checked before and after printing.
' Each early return on failure calls BIO_CancelTR so the open document is cancelled before False
' is returned.
Imports TfhkaNet.IF.VE
Imports System.Threading
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Security.Cryptography
Partial Public Class Bixolon
    ''' <summary>
    ''' Prints a fiscal invoice. Obji must be a DataGridView whose columns are read by position: 0
    ''' quantity, 1 prefix used when fis1 is set, 2 item text, 3 unit price, 5 tax class, and 12 to
    ''' 14 optional extra descriptions. Cond_pago True means a credit sale. Returns True only when
    ''' PFNerror is still clear after the payment step.
    ''' </summary>
    Friend Function BIO270_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, _
    ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, _
    ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, _
    ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, _
    ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, _
    ByVal OtroLoco As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, _
    ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String) As Boolean

        Dim grid As DataGridView = Obji
        Dim descrip As String, codigo As String, SendStr1 As String, SendStr2 As String
        Dim pric As String, tpimp As String, tsign As String
        Dim dpcio As Double, dpto As Double, prs As Double
        Dim DesLonMax As Integer = 26
        Dim np As Integer, sizz As Integer, sizzP As Integer
        Dim k As Short = 0
        Dim Fk As Short = 0
        Dim i As Integer
        Dim c As Integer = 0
        Dim coun As Boolean
        Dim subt As Double
        Dim coco As String
        Dim coco1() As String
        Dim coco2() As String
        Dim coco3() As String
        Dim preBS As Double
        Dim Caso As Char
        Dim c2 As Integer
        Dim precioBs As String
        Dim MontoTotalBs As String
        Dim TotalBsIGTF As String
        Dim PerBsIGTF As String
        ' If either status query returns True, the printer is marked as in error, and after a
        ' short pause the document is cancelled before anything is printed.
        If BIO_GetReadStatus() Or BIO_StatusEstado() Then PFNerror = True
        System.Threading.Thread.Sleep(100)
        If PFNerror Then
            BIO_CancelTR()
            Return (False)
        End If
        Try
            '///////////////////////////////////////////// Unicamente Factura Fiscal 64 col
            sizz = 40
            ' Header lines are sent as "i" plus a two-digit index k plus text, so the first
            ' customer line goes out as "i01". String comparison with Nothing treats an empty
            ' string the same way, so this block is printed only when both name and ID are
            ' non-empty. Address and phone are optional inside it.
            If (clinti <> Nothing And cii <> Nothing) Then
                k += 1
                ' The ID line is IDpais, a space and cii, cut to 30 characters. A failure on this
                ' line or on the name line cancels the document at once.
                coun = Impr_thfka.SendCmd("i" & Format(k, "00") & Left(IDpais.ToString & " " & cii, 30)) 'DOCUMENTO
                If (coun = False) Then BIO_CancelTR() : Return (False)
                k += 1
                ' "CLIENTE: " takes 9 characters, so up to 31 name characters fit in the 40-column
                ' line (sizz).
                coun = Impr_thfka.SendCmd("i" & Format(k, "00") & Left("CLIENTE: " & Left(UCase(clinti), sizz - 9), sizz)) 'NOMBRE CLIENTE
                If (coun = False) Then BIO_CancelTR() : Return (False)
                ' Only names longer than 31 characters get a second line.
                If (clinti.Length > (sizz - 9)) Then
                    k += 1
                    ' For example, a 50-character name prints 31 characters on the first line and
                    ' the remaining 19 here; characters past 71 are dropped.
                    coun = Impr_thfka.SendCmd("i" & Format(k, "00") & Mid(UCase(clinti), (sizz - 9) + 1, sizz)) 'NOMBRE CLIENTE
                End If
                If (diri <> Nothing) Then
                    k += 1
                    coun = Impr_thfka.SendCmd("i" & Format(k, "00") & Left(diri, sizz)) 'Direccion Cliente
                    ' Addresses are split at 40: characters 41 to 80 go on a second line, and
                    ' anything after that is not printed.
                    If (diri.Length > (sizz)) Then
                        k += 1
                        coun = Impr_thfka.SendCmd("i" & Format(k, "00") & Mid(diri, (sizz) + 1, sizz)) 'Direccion Cliente
                    End If
                End If
                If (tili <> Nothing) Then
                    k += 1
                    coun = Impr_thfka.SendCmd("i" & Format(k, "00") & Left("Tlf: " & tili, sizz)) 'Telefono Cliente
                End If
            End If
            np = 40
            Dim mesfinal As String = ""
            ' The free message always takes the next header index, even when it is empty; only its
            ' first 40 characters are used.
            mesfinal = Left(mensajeNuevo, np)
            k += 1
            coun = Impr_thfka.SendCmd("i" & Format(k, "00") & Left(mesfinal, np))
            mesfinal = ""
            k += 1
            '/////////////////////// FORMATO DE VENDEDOR
            If vendedor.Length > 2 Then
                mesfinal += Left("Vend: " & vendedor, np)
            End If
            coun = Impr_thfka.SendCmd("i" & Format(k, "00") & Left(mesfinal, np)) 'VENDEDOR
            '///////////////////////////////////////////////////////////////////////////
            If (k < 9) Then
                k += 1
                coun = Impr_thfka.SendCmd("i" & Format(k, "00") & Left(mesfinal, np)) 'VENDEDOR
                If Cond_pago Then
                    coun = Impr_thfka.SendCmd("i" & Format(k, "00") & Left("VENTA A CREDITO, Vence: " & FechaVence, np)) 'VENDEDOR
                Else
                    coun = Impr_thfka.SendCmd("i" & Format(k, "00") & Left("VENTA DE CONTADO", np)) 'VENDEDOR
                End If
            End If
            '/////////////////////////////////////////////// Finaliza Factura Fiscal
            System.Threading.Thread.Sleep(50)
            ' If PFNerror is set at this point, the document stops before any item is sold.
            If PFNerror Then
                BIO_CancelTR()
                Return (False)
            End If

            ' Each grid row becomes one item command. The loop ends the whole document at the
            ' first item that cannot be sent.
            For i = 0 To grid.Rows.Count - 1
                ' The tax class becomes the leading character of the item command. Unknown classes
                ' are sent the same way as EXENTO.
                If grid(5, i).Value = "EXENTO" Then
                    Caso = " "c
                ElseIf grid(5, i).Value = "IVA1" Then
                    Caso = "!"c
                ElseIf grid(5, i).Value = "IVA2" Then
                    Caso = """"c
                ElseIf grid(5, i).Value = "IVA3" Then
                    Caso = "#"c
                Else
                    Caso = " "c
                End If
                ' subt is unit price times quantity. It is only kept when the item fails.
                dpcio = CDbl(grid(3, i).Value)
                subt = CDbl(dpcio * CDbl(grid(0, i).Value))
                codigo = CStr(grid(2, i).Value)
                If fis1 Then codigo = grid(1, i).Value.ToString & "-" & grid(2, i).Value
                ' Rows with zero or negative quantity are printed as a comment line ("@" plus up
                ' to 26 characters of text) instead of a sale.
                If CDbl(grid(0, i).Value) <= 0 Then
                    coun = Impr_thfka.SendCmd("@" & Left(codigo, DesLonMax)) 'd1000.00x0.00000000VZLA
                Else
                    ' Both separators are stripped, so price and quantity become plain digit runs.
                    ' The quantity format gives 8 digits with 3 implied decimals; for example, 2.5
                    ' becomes "00002.500" and then "00002500".
                    precioBs = Replace(Replace(Format(dpcio, IdBsFormat), ",", ""), ".", "")
                    pric = Replace(Replace(Format(CDbl(grid(0, i).Value), "00000.000"), ",", ""), ".", "")
                    ' The command is laid out as tax character, price digits, quantity digits,
                    ' then up to 26 characters of item text passed through Reemp.
                    SendStr1 = Caso & precioBs & pric & Left(Reemp(codigo), DesLonMax)
                    c = 0
                    coun = Impr_thfka.SendCmd(SendStr1)
                    ' A failed item command is sent again every 50 ms, up to 15 passes. If it
                    ' still fails, this keeps the line amount in TotalWorkBs, reads the status and
                    ' cancels the document.
                    Do
                        System.Threading.Thread.Sleep(50)
                        c = c + 1
                        If coun = False Then coun = Impr_thfka.SendCmd(SendStr1)
                    Loop Until coun = True Or c = 15
                    If c = 15 And coun = False Then
                        TotalWorkBs = subt
                        BIO_GetReadStatus()
                        BIO_StatusEstado()
                        BIO_CancelTR()
                        Return (False)
                    End If
                End If
                ' With fis3 set, item text longer than 26 characters continues in a comment line
                ' holding characters 27 to 52.
                If fis3 = True And codigo.Length > DesLonMax Then coun = Impr_thfka.SendCmd("@" & Mid(codigo, DesLonMax + 1, DesLonMax))
                ' Columns 12 to 14 hold "|"-separated text, and only the second field of the split
                ' is printed, as a "*** " comment line cut to 26 characters. A value with no "|"
                ' makes the index 1 access throw, and the Catch turns that into a cancelled
                ' document.
                If grid(12, i).Value <> "" Then
                    coco1 = Split(CStr(grid(12, i).Value), "|")
                    coun = Impr_thfka.SendCmd("@*** " & Left(coco1(1), DesLonMax)) 'impresion de descripcion de item (3)
                End If
                If grid(13, i).Value <> "" Then
                    coco2 = Split(CStr(grid(13, i).Value), "|")
                    coun = Impr_thfka.SendCmd("@*** " & Left(coco2(1), DesLonMax)) 'impresion de descripcion de item (3)
                End If
                If grid(14, i).Value <> "" Then
                    coco3 = Split(CStr(grid(14, i).Value), "|")
                    coun = Impr_thfka.SendCmd("@*** " & Left(coco3(1), DesLonMax)) 'impresion de descripcion de item (3)
                End If

            Next i

            ' A surcharge is sold as its own item, with the same leading character as EXENTO
            ' items, amount Tot_Recargo, quantity 1 ("00001000") and text built from prRec. For
            ' example, prRec 10 gives "SERVICIO (10.00 %)", with the decimal separator of the
            ' current culture.
            If Tot_Recargo > 0 Then
                prs = CDbl(prRec) : tpimp = Format(CDbl(prs), "00.00")
                MontoTotalBs = Format(Tot_Recargo, IdBsFormat)
                pric = Format(CDbl(1), "00000.000")
                coun = Impr_thfka.SendCmd(" " & Replace(Replace(MontoTotalBs, ",", ""), ".", "") & Replace(Replace(pric, ",", ""), ".", "") & "SERVICIO (" & tpimp & " %)")
                System.Threading.Thread.Sleep(80)
            End If

            ' The discount below is sent only after this subtotal command succeeds.
            coun = Impr_thfka.SendCmd("3") 'SUBTOTAL.- 1PG: Pantalla LCD- 0Sin Impresion, todo el Mensaje de resultado final.
            System.Threading.Thread.Sleep(50)
            If coun = False Then BIO_CancelTR() : Return (False)

            If prdes > 0 Then
                prs = CDbl(prdes) : tpimp = Format(CDbl(prs), "00.00")
                ' The discount percent is sent as digits only: prdes 5 becomes "05.00", then
                ' "p-0500". Values of 100 or more give five digits.
                coun = Impr_thfka.SendCmd("p-" & Replace(Replace(tpimp, ",", ""), ".", ""))
                System.Threading.Thread.Sleep(50)
                If coun = False Then BIO_CancelTR() : Return (False)
            End If

            '////////////////////////Mensaje a pie de Factura, ejemplo. Resgistrado Servicio Tecnico
            If nota1 <> Nothing Then
                ' Footer lines use their own index Fk, starting again at 01, independent of the
                ' header index k.
                Fk += 1
                coun = Impr_thfka.SendCmd("i" & Format(Fk, "00") & Left(nota1, sizz)) 'S.T. 276
            End If
            ' FisMsgDynamic is a shared field. It is printed only when it is longer than two
            ' characters.
            If FisMsgDynamic.Length > 2 Then
                Fk += 1
                coun = Impr_thfka.SendCmd("i" & Format(Fk, "00") & Left(FisMsgDynamic.ToString, sizz)) 'S.T. 276

                ' Dynamic messages longer than 40 characters get a second footer line from
                ' character 41.
                If FisMsgDynamic.Length > (sizz) Then
                    Fk += 1
                    coun = Impr_thfka.SendCmd("i" & Format(Fk, "00") & Mid(FisMsgDynamic.ToString, (sizz) + 1, sizz))
                End If
            End If
            '/////// SECCION DE FORMAS DE PAGO///////////
            If Cond_pago Then
                coun = Impr_thfka.SendCmd("111") 'TOTAL A PAGAR
                System.Threading.Thread.Sleep(50)
                If coun = False Then BIO_CancelTR() : Return (False)
            Else
                If BIO_MediosdePagos(det_Pago, OtroLoco, Mipago1, MontoApagar) = False Then BIO_CancelTR() : Return (False)
            End If


            ' If PFNerror was raised during printing, the document is cancelled only when a status
            ' query still reports a problem; False is returned either way.
            If PFNerror = False Then
                Return (True)
            Else
                If BIO_GetReadStatus() Or BIO_StatusEstado() Then
                    BIO_CancelTR()
                End If
            End If
            Return (False)
        Catch ex As Exception
            ' Any exception, including a failed numeric conversion of a grid cell, shows a
            ' message, cancels the document and sets PFNerror. Unless PFNerror is cleared
            ' elsewhere, the next call to either method then cancels at once.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return (False)
        End Try
    End Function

    ''' <summary>
    ''' Prints a credit note with the same grid layout and status handling as BIO270_Legal. nota1
    ''' and nota2 give the number and date of the invoice being credited, and serialprt1 is the
    ''' printer serial shown in the header.
    ''' </summary>
    Friend Function BIO270_LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, _
             ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, _
             ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, _
             ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, _
             ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, _
             ByVal OtroLoco As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean
        Dim grid As DataGridView = Obji
        Dim descrip As String, codigo As String, SendStr1 As String, SendStr2 As String
        Dim pric As String, tpimp As String, tsign As String, pric1 As String
        Dim dpcio As Double, dpto As Double, prs As Double
        Dim DesLonMax As Integer = 26 'Valor descripciones renglon
        Dim np As Integer, sizz As Integer, sizzP As Integer
        Dim k As Short = 0
        Dim Fk As Short = 0
        Dim bb As String = "d"
        Dim i As Integer
        Dim c As Integer = 0
        Dim coun As Boolean
        Dim subt As Double

        Dim Caso As Char
        Dim c2 As Integer
        Dim precioBs As String
        Dim MontoTotalBs As String

        If BIO_GetReadStatus() Or BIO_StatusEstado() Then PFNerror = True
        System.Threading.Thread.Sleep(100)
        If PFNerror Then
            BIO_CancelTR()
            Return (False)
        End If
        Try

            sizz = 40
            ' The customer block is built exactly as in the invoice, with the same 31- and
            ' 40-character splits.
            If (clinti <> Nothing And cii <> Nothing) Then
                k += 1
                coun = Impr_thfka.SendCmd("i" & Format(k, "00") & Left(IDpais.ToString & " " & cii, 30)) 'DOCUMENTO
                If (coun = False) Then BIO_CancelTR() : Return (False)
                k += 1
                coun = Impr_thfka.SendCmd("i" & Format(k, "00") & Left("CLIENTE: " & Left(UCase(clinti), sizz - 9), sizz)) 'NOMBRE CLIENTE
                If (coun = False) Then BIO_CancelTR() : Return (False)
                If (clinti.Length > (sizz - 9)) Then
                    k += 1
                    coun = Impr_thfka.SendCmd("i" & Format(k, "00") & Mid(UCase(clinti), (sizz - 9) + 1, sizz)) 'NOMBRE CLIENTE
                End If
                If (diri <> Nothing) Then
                    k += 1
                    coun = Impr_thfka.SendCmd("i" & Format(k, "00") & Left(diri, sizz)) 'Direccion Cliente
                    If (diri.Length > (sizz)) Then
                        k += 1
                        coun = Impr_thfka.SendCmd("i" & Format(k, "00") & Mid(diri, (sizz) + 1, sizz))
                    End If
                End If
                If (tili <> Nothing) Then
                    k += 1
                    coun = Impr_thfka.SendCmd("i" & Format(k, "00") & Left("Tlf: " & tili, sizz)) 'Telefono Cliente
                End If
            End If

            k += 1
            ' After the customer block, two header lines always follow: the affected invoice with
            ' its date, and the printer serial, each cut to 40 characters.
            coun = Impr_thfka.SendCmd("i" & Format(k, "00") & Left("Factura Afec: " & nota1 & " - Fecha " & nota2, sizz)) 'Numero y Fecha Factura afectada
            k += 1
            coun = Impr_thfka.SendCmd("i" & Format(k, "00") & Left("Impresora: " & serialprt1, sizz))

            System.Threading.Thread.Sleep(50)
            ' As in the invoice, a PFNerror raised during the header stops the document before any
            ' item is sent.
            If PFNerror Then BIO_CancelTR() : Return (False)

            For i = 0 To grid.Rows.Count - 1
                ' Credit-note items use the digits 0 to 3 for the tax class and are prefixed with
                ' "d" in the command. Unknown classes map to 0, like EXENTO.
                If grid(5, i).Value = "EXENTO" Then
                    Caso = "0"c
                ElseIf grid(5, i).Value = "IVA1" Then
                    Caso = "1"c
                ElseIf grid(5, i).Value = "IVA2" Then
                    Caso = "2"c
                ElseIf grid(5, i).Value = "IVA3" Then
                    Caso = "3"c
                Else
                    Caso = "0"c
                End If
                dpcio = CDbl(grid(3, i).Value)
                subt = CDbl(dpcio * CDbl(grid(0, i).Value))
                codigo = CStr(grid(2, i).Value)
                If fis1 Then codigo = grid(1, i).Value.ToString & "-" & grid(2, i).Value
                If CDbl(grid(0, i).Value) <= 0 Then
                    coun = Impr_thfka.SendCmd("@" & Left(codigo, DesLonMax)) 'd1000.00x0.00000000VZLA
                Else
                    precioBs = Replace(Replace(Format(dpcio, IdBsFormat), ",", ""), ".", "")
                    pric = Replace(Replace(Format(CDbl(grid(0, i).Value), "00000.000"), ",", ""), ".", "")
                    ' For example, an IVA1 row with quantity 2.5 starts with "d1", followed by the
                    ' price digits, "00002500" and the item text.
                    SendStr1 = "d" & Caso & precioBs & pric & Left(Reemp(codigo), DesLonMax)
                    c = 0
                    coun = Impr_thfka.SendCmd(SendStr1)
                    ' Retries the same way as in BIO270_Legal before keeping subt in TotalWorkBs
                    ' and cancelling.
                    Do
                        System.Threading.Thread.Sleep(50)
                        c = c + 1
                        If coun = False Then coun = Impr_thfka.SendCmd(SendStr1)
                    Loop Until coun = True Or c = 15
                    If c = 15 And coun = False Then
                        TotalWorkBs = subt
                        BIO_GetReadStatus()
                        BIO_StatusEstado()
                        BIO_CancelTR()
                        Return (False)
                    End If
                End If
                ' Only the fis3 text continuation is printed here; credit notes do not use the
                ' extra description columns 12 to 14.
                If fis3 = True And codigo.Length > DesLonMax Then coun = Impr_thfka.SendCmd("@" & Mid(codigo, DesLonMax + 1, DesLonMax))
            Next i
            ' The surcharge is credited as its own item with tax digit 0 ("d0") and quantity 1.
            If Tot_Recargo > 0 Then
                prs = CDbl(prRec) : tpimp = Format(CDbl(prs), "00.00")
                MontoTotalBs = Format(Tot_Recargo, IdBsFormat)
                pric = Format(CDbl(1), "00000.000")
                coun = Impr_thfka.SendCmd("d0" & Replace(Replace(MontoTotalBs, ",", ""), ".", "") & Replace(Replace(pric, ",", ""), ".", "") & "SERVICIO (" & tpimp & " %)")
                System.Threading.Thread.Sleep(80)
            End If
            coun = Impr_thfka.SendCmd("3")
            System.Threading.Thread.Sleep(50)
            If coun = False Then BIO_CancelTR() : Return (False)

            If prdes > 0 Then
                prs = CDbl(prdes) : tpimp = Format(CDbl(prs), "00.00")
                coun = Impr_thfka.SendCmd("p-" & Replace(Replace(tpimp, ",", ""), ".", ""))
                System.Threading.Thread.Sleep(50)
                If coun = False Then BIO_CancelTR() : Return (False)
            End If


            ' mensajeNuevo, when longer than two characters, is the only footer line on a credit
            ' note; nota1 and FisMsgDynamic are not printed here.
            If mensajeNuevo.Length > 2 Then
                Fk += 1
                coun = Impr_thfka.SendCmd("i" & Format(Fk, "00") & Left(mensajeNuevo, sizz)) 'S.T. 276
            End If
            ' The closing works as in the invoice: "111" for credit sales, otherwise the payment
            ' routine.
            If Cond_pago Then
                coun = Impr_thfka.SendCmd("111") 'TOTAL A PAGAR
                System.Threading.Thread.Sleep(50)
                If coun = False Then BIO_CancelTR() : Return (False)
            Else
                If BIO_MediosdePagos(det_Pago, OtroLoco, Mipago1, MontoApagar) = False Then BIO_CancelTR() : Return (False)
            End If

            ' If PFNerror was raised, the document is cancelled only when a status query still
            ' reports a problem, and False is returned.
            If PFNerror = False Then
                Return (True)
            Else
                If BIO_GetReadStatus() Or BIO_StatusEstado() Then
                    BIO_CancelTR()
                End If
            End If
            Return (False)
        Catch ex As Exception
            ' Any exception shows the same message, cancels the document and sets PFNerror.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return (False)
        End Try
    End Function

End Class
