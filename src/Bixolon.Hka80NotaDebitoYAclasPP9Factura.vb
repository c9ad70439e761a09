' Prints a fiscal document on a fiscal printer by sending text commands through
' impr_thfka.SendCmd, with one function per document layout. Each function first reads the printer
' status and stops if an error is pending. It then sends customer header lines, one sale command
' per grid row with optional description, serial, package and weight lines, an optional surcharge
' line, the total command "3", an optional barcode and global discount, closing messages and
' finally the payment step. A failed required command, a raised PFNerror or an exception ends with
' BIO_CancelTR and a False result. The flags fis1, fis3, fis5 and SIcodigobarra select optional
' parts, and PFNerror carries the error state between steps and out to callers.
Imports System.IO.Ports
Imports System.Threading
Imports TfhkaNet.IF.VB

Partial Public Class Bixolon

    ''' <summary>
    ''' Prints a debit note from the rows of the grid passed in Obji. It returns True only when
    ''' every required command succeeded and PFNerror is still False at the end. Sale lines use the
    ''' "D+" prefix and descriptions are cut to 127 characters.
    ''' </summary>
    Friend Function BIO_80LegNotaDebito(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, _
                                ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, _
                                ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, _
                                ByVal nota1 As String, ByVal nota2 As String, _
                                ByVal serialprt1 As String) As Boolean

        Dim Dg_productos As DataGridView, rr As String
        Dim sCAnt As String, sPRs As String
        Dim j As Integer, s2 As String, TtArt As Int32, TotArt As Double
        'El Legal de Bixolon es de 127 caracteres maximo, el 40 cols x 2 filas maximo
        TtArt = 127 : sCAnt = "D+"
        Dim TransX1 As Char
        ' xTmSG numbers the header lines (i01, i02...) and xMsg numbers the closing message lines;
        ' both start at 0 as Int16 defaults.
        Dim xTmSG As Int16, xMsg As Int16, TmSG As Integer
        Dim Price As Double, PrecioVta As String, QTY As String
        Dim Parte1 As String, Serial1() As String, Bultos1() As String, Peso1() As String
        Dim okCmd As Boolean

        ' Obtengo la lista de Articulos (renglones de la factura)
        Dg_productos = Obji   ' viene por ByVal, para no crear conflictos con el mismo valor a imprimir

        ' Or, not OrElse, so both status reads always run, and either one returning True raises
        ' PFNerror; nothing here resets PFNerror, so a flag already raised before the call also
        ' cancels.
        If BIO_GetReadStatus() Or BIO_StatusEstado() Then PFNerror = True
        Thread.Sleep(100)
        If PFNerror Then
            BIO_80LegNotaDebito = False : Call BIO_CancelTR() : Exit Function
        End If
        Try
            TmSG = 40
            ' Datos del CLiente: Nombre, RIF, Dirección (Hasta 3 líneas), Teléfono
            If clinti = "" Then clinti = "No Aplica"
            If cii = "" Then cii = "No Aplica"
            If Not impr_thfka.SendCmd("iS*" & Left(clinti, TmSG)) Then Call BIO_CancelTR() : BIO_80LegNotaDebito = False : Exit Function
            If Not impr_thfka.SendCmd("iR*" & Left(cii, 30)) Then Call BIO_CancelTR() : BIO_80LegNotaDebito = False : Exit Function
            If serialprt1 = "" Then serialprt1 = "No Aplica"
            ' These three fields only raise PFNerror on failure, and the check after the address
            ' lines turns that into a cancel. For nota2 "ABCDEFGHIJ" the last command sends
            ' "ABCDEF" & "IJ".
            If Not impr_thfka.SendCmd("iF*" & Left(nota1, 15)) Then PFNerror = True
            If Not impr_thfka.SendCmd("iI*" & Left(serialprt1, 32)) Then PFNerror = True
            If Not impr_thfka.SendCmd("iD*" & Left(nota2, 6) & Right(nota2, 2)) Then PFNerror = True

            ' Comparing a string with Nothing in VB treats Nothing as "", so an empty address or
            ' phone is skipped too. A 70-character address sends i01 with characters 1–40 and i02
            ' with 41–70, and the phone then takes i03; these results are not checked.
            If diri <> Nothing Then
                xTmSG += 1 : impr_thfka.SendCmd("i" & Format(xTmSG, "00") & Left(diri, TmSG))
                If diri.Length > TmSG Then xTmSG += 1 : impr_thfka.SendCmd("i" & Format(xTmSG, "00") & Mid(diri, TmSG + 1, TmSG))
            End If
            If tili <> Nothing Then xTmSG += 1 : impr_thfka.SendCmd("i" & Format(xTmSG, "00") & Left("Tlf: " & tili, TmSG))
            Thread.Sleep(50)

            If PFNerror Then BIO_CancelTR() : BIO_80LegNotaDebito = False : Exit Function

            ' Per row, column 0 is the quantity, 2 the description, 1 text put before it when fis1
            ' is set, 3 the unit price, 5 the tax label and 12–14 the serial, packages and weight.
            ' EXENTO, IVA1, IVA2 and IVA3 map to rate digits 0–3, and any other label maps to 0.
            For j = 0 To Dg_productos.Rows.Count - 1
                If (Dg_productos.Item(5, j).Value = "EXENTO") Then
                    TransX1 = "0"
                ElseIf (Dg_productos.Item(5, j).Value = "IVA1") Then
                    TransX1 = "1"
                ElseIf (Dg_productos.Item(5, j).Value = "IVA2") Then
                    TransX1 = "2"
                ElseIf (Dg_productos.Item(5, j).Value = "IVA3") Then
                    TransX1 = "3"
                Else : TransX1 = "0"   'Exento
                End If

                ' CDbl on a non-numeric price or quantity throws, and the Catch then cancels the
                ' whole document.
                Price = CDbl(Dg_productos.Item(3, j).Value)
                TotArt = Price * CDbl(Dg_productos.Item(0, j).Value)        'total x Producto en Bs.
                Parte1 = Dg_productos.Item(2, j).Value
                If fis1 Then
                    Parte1 = "|" & Dg_productos.Item(1, j).Value.ToString & "|" & Dg_productos.Item(2, j).Value
                End If
                ' Rows with zero or negative quantity carry no sale; their text is printed as a
                ' free "@" comment line.
                If CDbl(Dg_productos.Item(0, j).Value) <= 0 Then 'Mensajes
                    impr_thfka.SendCmd("@" & Left((Parte1), TtArt))
                Else
                    PrecioVta = Format(Price, "0.00")   'Precio de Venta
                    QTY = Format(CDbl(Dg_productos.Item(0, j).Value), "0.000")  'Cantidad
                    Dim strCMD As String = ""
                    ' Price 12.5, quantity 2 and IVA1 give "GD+112.50||2.000||" followed by Reemp
                    ' of the description, cut to 127 characters.
                    strCMD = "G" & sCAnt & TransX1 & PrecioVta & "||" & QTY & "||" & Left(Reemp(Parte1), TtArt)

                    Dim ic As Integer = 0
                    okCmd = impr_thfka.SendCmd(strCMD)
                    ' A failed item is sent again every 50 ms, up to 15 passes; if it still fails
                    ' the status is read and the transaction cancelled.
                    Do : Thread.Sleep(50) : ic += 1 : If Not okCmd Then okCmd = impr_thfka.SendCmd(strCMD)
                    Loop Until okCmd Or ic = 15
                    ' Reached only when every resend failed; the row total is kept in TotalWorkBs
                    ' and both status reads run before cancelling.
                    If ic = 15 And Not okCmd Then
                        TotalWorkBs = TotArt
                        BIO_GetReadStatus()
                        BIO_StatusEstado()
                        BIO_CancelTR()
                        BIO_80LegNotaDebito = False : Exit Function
                    End If
                End If

                ' With fis3, the characters after position 127 of the description as built, before
                ' Reemp, go on one extra comment line of up to 127 more, so text past 254
                ' characters is not printed.
                If fis3 And Parte1.Length > TtArt Then
                    impr_thfka.SendCmd("@" & Mid(Parte1, TtArt + 1, TtArt))
                End If

                'Imprimir Serial, Cantidad de bultos, Peso (Transporte) x Producto
                If Dg_productos.Item(12, j).Value <> "" Then
                    Serial1 = Split(Dg_productos.Item(12, j).Value, "|")
                    impr_thfka.SendCmd("@*** " & Left((Serial1(1)), TtArt))
                End If

                If Dg_productos.Item(13, j).Value <> "" Then
                    Bultos1 = Split(Dg_productos.Item(13, j).Value, "|")
                    impr_thfka.SendCmd("@*** " & Left(Bultos1(1), TtArt))
                End If

                If Dg_productos.Item(14, j).Value <> "" Then
                    Peso1 = Split(Dg_productos.Item(14, j).Value, "|")
                    impr_thfka.SendCmd("@*** " & Left(Peso1(1), TtArt))
                End If

            Next

            ' The surcharge goes as one more sale line at rate 0, quantity 1 and unit price
            ' Tot_Recargo. For example, prRec 10 and Tot_Recargo 25 give "GD+025.00||1||" plus
            ' Reemp("SERVICIO (10.00 %)"); the result is not checked.
            If Tot_Recargo > 0 Then
                sPRs = Format(prRec, "0.00")
                s2 = Format(Tot_Recargo, "0.00")
                rr = "1" : impr_thfka.SendCmd("G" & sCAnt & "0" & s2 & "||" & rr & "||" & Left(Reemp("SERVICIO (" & sPRs & " %)"), TtArt))
                Thread.Sleep(90)
            End If

            'Total de la Factura
            okCmd = impr_thfka.SendCmd("3")
            Thread.Sleep(50)
            ' A failed total cancels at once; unlike item lines it is not resent.
            If Not okCmd Then BIO_CancelTR() : BIO_80LegNotaDebito = False : Exit Function

            ' Codigo de Barras
            If fis5 Then
                ' The barcode is sent only when fis5 and SIcodigobarra are both set and
                ' BIO_CodigoBarra returns non-empty text; the send result is not checked.
                If SIcodigobarra Then
                    Dim cbar As String = BIO_CodigoBarra(PedNum, "y")
                    If Not cbar = "" Then impr_thfka.SendCmd(cbar)
                End If
            End If

            ' Descuento Global
            If prdes > 0 Then
                ' The discount is sent after the total with two decimals, so prdes 5 gives
                ' "GP-*5.00"; a failed send cancels.
                Dim rst1 As String = Format(prdes, "0.00")
                okCmd = impr_thfka.SendCmd(("GP-*" & rst1))
                Thread.Sleep(50)
                If Not okCmd Then BIO_CancelTR() : BIO_80LegNotaDebito = False : Exit Function
            End If

            ' A mensajeNuevo of three or more characters goes on line i01, since xMsg starts at 0.
            If mensajeNuevo.Length > 2 Then
                xMsg += 1
                impr_thfka.SendCmd("i" & Format(xMsg, "00") & Left(mensajeNuevo, TmSG))
            End If

            ' With Cond_pago True the fixed "111" command is sent; otherwise BIO_MediosdePagos
            ' handles payment from det_Pago, OtroLoco, Mipago1 and MontoApagar. Either failure
            ' cancels.
            If Cond_pago Then
                okCmd = impr_thfka.SendCmd("111")
                Thread.Sleep(50)
                If Not okCmd Then BIO_CancelTR() : BIO_80LegNotaDebito = False : Exit Function
            Else
                If Not BIO_MediosdePagos(det_Pago, OtroLoco, Mipago1, MontoApagar) Then BIO_CancelTR() : BIO_80LegNotaDebito = False : Exit Function
            End If

            ' If PFNerror was raised during the run, the status is read again and BIO_CancelTR
            ' runs only when one of the reads reports an error; the result is False either way.
            If Not PFNerror Then BIO_80LegNotaDebito = True : Exit Function
            If BIO_GetReadStatus() Or BIO_StatusEstado() Then BIO_CancelTR()
            BIO_80LegNotaDebito = False
        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True : BIO_80LegNotaDebito = False
        End Try
    End Function
    ''' <summary>
    ''' Follows the same flow as BIO_80LegNotaDebito, with sale prefix "F+", 120-character
    ''' descriptions and 48-character header lines. The customer block is optional, seller and
    ''' sale-condition lines are added to the header, and nota1 and FisMsgDynamic become closing
    ''' messages.
    ''' </summary>
    Friend Function ACLPP9_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, _
                                 ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, _
                                 ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, _
                                 ByVal nota1 As String, ByVal nota2 As String) As Boolean

        Dim Dg_productos As DataGridView, rr As String
        Dim sCAnt As String, sPRs As String
        Dim j As Integer, s2 As String, TtArt As Int32, TotArt As Double
        'El Legal de Bixolon es de 127 caracteres maximo, el 40 cols x 2 filas maximo
        TtArt = 120 : sCAnt = "F+"
        Dim TransX1 As Char
        Dim xTmSG As Int16, xMsg As Int16, TmSG As Integer
        Dim Price As Double, PrecioVta As String, QTY As String
        Dim Parte1 As String, Serial1() As String, Bultos1() As String, Peso1() As String
        Dim okCmd As Boolean

        ' Obtengo la lista de Articulos (renglones de la factura)
        Dg_productos = Obji   ' viene por ByVal, para no crear conflictos con el mismo valor a imprimir

        If BIO_GetReadStatus() Or BIO_StatusEstado() Then PFNerror = True
        Thread.Sleep(100)
        If PFNerror Then
            ACLPP9_Legal = False : Call BIO_CancelTR() : Exit Function
        End If

        Try
            TmSG = 48
            ' Customer lines are sent only when both name and RIF are non-empty; otherwise the
            ' document prints without them and xTmSG stays at 0.
            If Not clinti = Nothing And Not cii = Nothing Then
                ' Datos del Cliente: Nombre, RIF, Dirección (Hasta 3 líneas), Teléfono
                If Not impr_thfka.SendCmd("iR*" & Left(cii, 30)) Then Call BIO_CancelTR() : ACLPP9_Legal = False : Exit Function
                If Not impr_thfka.SendCmd("iS*" & Left(clinti, 34)) Then Call BIO_CancelTR() : ACLPP9_Legal = False : Exit Function
                ' Names longer than 34 characters continue on line i00 in upper case, so a
                ' 50-character name sends characters 1–34 with iS* and 35–50 as i00.
                If clinti.Length > 34 Then impr_thfka.SendCmd("i00" & Mid(UCase(clinti), 35, TmSG))
                If diri <> Nothing Then
                    xTmSG += 1 : impr_thfka.SendCmd("i" & Format(xTmSG, "00") & Left(diri, TmSG))
                    If diri.Length > TmSG Then xTmSG += 1 : impr_thfka.SendCmd("i" & Format(xTmSG, "00") & Mid(diri, TmSG + 1, TmSG))
                End If
                If tili <> Nothing Then xTmSG += 1 : impr_thfka.SendCmd("i" & Format(xTmSG, "00") & Left("Tlf: " & tili, TmSG))
            End If

            ' mensajeNuevo takes the next numbered line even when empty. The line after it holds
            ' "Vend: " and the seller only when vendedor has three or more characters. With a
            ' two-line address and a phone, xTmSG is 3, so the message goes on i04 and the seller
            ' on i05.
            Dim NotaVta As String = ""
            NotaVta = Left(mensajeNuevo, TmSG)
            xTmSG += 1 : impr_thfka.SendCmd("i" & Format(xTmSG, "00") & Left(NotaVta, TmSG))
            NotaVta = ""
            xTmSG += 1
            If vendedor.Length > 2 Then ' Imprimir el vendedor (si no es Nulo)
                NotaVta += Left("Vend: " & vendedor, TmSG)
            End If
            impr_thfka.SendCmd("i" & Format(xTmSG, "00") & Left(NotaVta, TmSG))
            ' Under 9, the counter moves one line on, and that line gets the seller text and then
            ' the sale condition. That is "VENTA A CREDITO, Vence: " with FechaVence when
            ' Cond_pago is True, else "VENTA DE CONTADO"; in the example above both use i06.
            If xTmSG < 9 Then
                xTmSG += 1
                impr_thfka.SendCmd("i" & Format(xTmSG, "00") & Left(NotaVta, TmSG))
                If Cond_pago Then
                    impr_thfka.SendCmd("i" & Format(xTmSG, "00") & Left("VENTA A CREDITO, Vence: " & FechaVence, TmSG))
                Else : impr_thfka.SendCmd("i" & Format(xTmSG, "00") & Left("VENTA DE CONTADO", TmSG))
                End If
            End If
            Thread.Sleep(50)

            If PFNerror Then BIO_CancelTR() : ACLPP9_Legal = False : Exit Function

            For j = 0 To Dg_productos.Rows.Count - 1
                If (Dg_productos.Item(5, j).Value = "EXENTO") Then
                    TransX1 = "0"
                ElseIf (Dg_productos.Item(5, j).Value = "IVA1") Then
                    TransX1 = "1"
                ElseIf (Dg_productos.Item(5, j).Value = "IVA2") Then
                    TransX1 = "2"
                ElseIf (Dg_productos.Item(5, j).Value = "IVA3") Then
                    TransX1 = "3"
                Else : TransX1 = "0"   'Exento
                End If

                Price = CDbl(Dg_productos.Item(3, j).Value)
                TotArt = Price * CDbl(Dg_productos.Item(0, j).Value)        'total x Producto en Bs.
                Parte1 = Dg_productos.Item(2, j).Value
                If fis1 Then
                    Parte1 = "|" & Dg_productos.Item(1, j).Value.ToString & "|" & Dg_productos.Item(2, j).Value
                End If
                If CDbl(Dg_productos.Item(0, j).Value) <= 0 Then 'Mensajes
                    impr_thfka.SendCmd("@" & Left((Parte1), TtArt))
                Else
                    PrecioVta = Format(Price, "0.00")   'Precio de Venta
                    QTY = Format(CDbl(Dg_productos.Item(0, j).Value), "0.000")  'Cantidad
                    Dim strCMD As String = ""
                    strCMD = "G" & sCAnt & TransX1 & PrecioVta & "||" & QTY & "||" & Left(Reemp(Parte1), TtArt)

                    Dim ic As Integer = 0
                    okCmd = impr_thfka.SendCmd(strCMD)
                    Do : Thread.Sleep(50) : ic += 1 : If Not okCmd Then okCmd = impr_thfka.SendCmd(strCMD)
                    Loop Until okCmd Or ic = 15
                    If ic = 15 And Not okCmd Then
                        TotalWorkBs = TotArt
                        BIO_GetReadStatus()
                        BIO_StatusEstado()
                        BIO_CancelTR()
                        ACLPP9_Legal = False : Exit Function
                    End If
                End If

                If fis3 And Parte1.Length > TtArt Then
                    impr_thfka.SendCmd("@" & Mid(Parte1, TtArt + 1, TtArt))
                End If

                'Imprimir Serial, Cantidad de bultos, Peso (Transporte) x Producto
                If Dg_productos.Item(12, j).Value <> "" Then
                    Serial1 = Split(Dg_productos.Item(12, j).Value, "|")
                    impr_thfka.SendCmd("@*** " & Left((Serial1(1)), TtArt))
                End If

                If Dg_productos.Item(13, j).Value <> "" Then
                    Bultos1 = Split(Dg_productos.Item(13, j).Value, "|")
                    impr_thfka.SendCmd("@*** " & Left(Bultos1(1), TtArt))
                End If

                If Dg_productos.Item(14, j).Value <> "" Then
                    Peso1 = Split(Dg_productos.Item(14, j).Value, "|")
                    impr_thfka.SendCmd("@*** " & Left(Peso1(1), TtArt))
                End If

            Next

            If Tot_Recargo > 0 Then
                sPRs = Format(prRec, "0.00")
                s2 = Format(Tot_Recargo, "0.00")
                rr = "1" : impr_thfka.SendCmd("G" & sCAnt & "0" & s2 & "||" & rr & "||" & Left(Reemp("SERVICIO (" & sPRs & " %)"), TtArt))
                Thread.Sleep(90)
            End If

            'Total de la Factura
            okCmd = impr_thfka.SendCmd("3")
            Thread.Sleep(50)
            If Not okCmd Then BIO_CancelTR() : ACLPP9_Legal = False : Exit Function

            ' Codigo de Barras
            If fis5 Then
                If SIcodigobarra Then
                    Dim cbar As String = BIO_CodigoBarra(PedNum, "y")
                    If Not cbar = "" Then impr_thfka.SendCmd(cbar)
                End If
            End If

            ' Descuento Global
            If prdes > 0 Then
                Dim rst1 As String = Format(prdes, "0.00")
                okCmd = impr_thfka.SendCmd(("GP-*" & rst1))
                Thread.Sleep(90)
                If Not okCmd Then BIO_CancelTR() : ACLPP9_Legal = False : Exit Function
            End If

            ' Closing messages share the xMsg counter: nota1 of three or more characters takes
            ' i01, then FisMsgDynamic fills one or two 48-character lines. A 60-character
            ' FisMsgDynamic after nota1 gives i02 with 48 characters and i03 with the last 12.
            If Len(nota1) > 2 Then
                xMsg += 1
                impr_thfka.SendCmd("i" & Format(xMsg, "00") & Left(nota1, TmSG))
            End If

            If FisMsgDynamic.Length > 2 Then
                xMsg += 1
                impr_thfka.SendCmd("i" & Format(xMsg, "00") & Left(FisMsgDynamic.ToString, TmSG))
                If FisMsgDynamic.Length > TmSG Then
                    xMsg += 1
                    impr_thfka.SendCmd("i" & Format(xMsg, "00") & Mid(FisMsgDynamic.ToString, TmSG + 1, TmSG))
                End If
            End If

            ' Cond_pago True matches the credit text printed in the header and sends "111";
            ' otherwise payment goes through BIO_MediosdePagos, and a failure in either path
            ' cancels.
            If Cond_pago Then
                okCmd = impr_thfka.SendCmd("111")
                Thread.Sleep(50)
                If Not okCmd Then BIO_CancelTR() : ACLPP9_Legal = False : Exit Function
            Else
                If Not BIO_MediosdePagos(det_Pago, OtroLoco, Mipago1, MontoApagar) Then BIO_CancelTR() : ACLPP9_Legal = False : Exit Function
            End If

            If Not PFNerror Then ACLPP9_Legal = True : Exit Function
            If BIO_GetReadStatus() Or BIO_StatusEstado() Then BIO_CancelTR()
            ACLPP9_Legal = False
        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True : ACLPP9_Legal = False
        End Try
    End Function
End Class
