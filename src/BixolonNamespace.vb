' Prints fiscal documents, a sale invoice (Oki_Legal) and a credit note (Oki_LegNotaCr), by
' sending text commands through Impr_thfka.SendCmd, one command per call, with short pauses
' between them. Each function takes its items from a DataGridView, where column 0 holds the
' quantity, column 2 the description, column 3 the price and column 5 the tax label; column 1 is
' prefixed to the description when fis1 is set. Both follow the same order: a status check,
' numbered header lines, one item command per row with retries, the "3" command, percentage
' adjustments, numbered footer lines, and then the credit or payment close. Any checked failure
' calls BIO_CancelTR and returns False. Both functions rely on the shared PFNerror flag and on the
' class settings SItamPapel, IdBsFormat and the fis flags.
Imports System.Threading

Partial Public Class Bixolon


#Region "Facturas"


    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++  NIDE FACTURAR *******************************************************************

    Friend Function Oki_Legal _
     (ByVal det_Pago As String, _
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

        ' Builds a sale invoice from the grid. It returns True only when every send whose result
        ' is checked succeeds and PFNerror is still False at the end.
        Dim l As Int16, m As Int16
        Dim ret As Boolean
        ' Obji is converted at run time before the Try, so a non-grid object throws to the caller
        ' instead of reaching the Catch. A Nothing grid fails later inside the Try.
        Dim Grid As DataGridView = Obji
        Dim Novedad As String
        Dim total_pagar, Precio As Double
        Dim CDcant As Integer = 105
        Dim retorno As Boolean
        Dim linea As String
        Dim fun As Char
        Dim PagoVenci As String
        Dim ii, cont As Integer
        Dim dop, op1, descrip As String
        Dim inc, sc As Integer
        Dim SubTotal, NumPieza As String

        Dim ws_vendedor As String
        Dim strNumPieza, strDescuento, strRecargo, strSumaRD, strCodigoBarra, strMensaje, strMenJDina As String

        Dim ex As Exception
        Dim max As Integer

        Dim retar() As String

        ' Both status calls always run, because Or does not short-circuit. PFNerror is only ever
        ' raised here, so a True left by an earlier failed call also makes this call cancel and
        ' return False.
        If (BIO_GetReadStatus() Or _
        BIO_StatusEstado()) Then 'si esta imp. da error? .. y Salir
            PFNerror = True
        End If
        Thread.Sleep(100)

        If PFNerror Then

            BIO_CancelTR()
            Return False

        Else

            Try
                ' This is the width of a header or footer text line. Every "i" line below is cut
                ' to it.
                Dim longCli As Integer = 40
                ' Visual Basic compares a string with Nothing as if it were "", so both the name
                ' and the ID must be non-empty. Otherwise no customer lines are sent, l stays 0,
                ' and the first header line sent later is i01.
                If (clinti <> Nothing And cii <> Nothing) Then

                    l = l + 1
                    ' Each header line is "i" plus the two-digit counter l plus the text. Because
                    ' l is raised before every send, the lines are numbered i01, i02, and so on,
                    ' in the order sent.
                    ret = Impr_thfka.SendCmd("i" & Format(l, "00") & Microsoft.VisualBasic.Left(IDpais.ToString & " " & cii, 30))

                    If Not ret Then
                        BIO_CancelTR()
                        Return False
                    End If
                    l = l + 1
                    ' "CLIENTE: " takes 9 characters, which leaves 31 for the name. For example, a
                    ' 45-character name prints characters 1 to 31 here and characters 32 to 45 on
                    ' the next line. Text past character 71 is dropped.
                    ret = Impr_thfka.SendCmd("i" & Format(l, "00") & Microsoft.VisualBasic.Left("CLIENTE: " & Microsoft.VisualBasic.Left(UCase(clinti), longCli - 9), longCli))
                    If Not ret Then
                        BIO_CancelTR()
                        Return False
                    End If
                    If clinti.Length > longCli - 9 Then

                        l = l + 1
                        ' From here to the item loop, send results are stored or ignored but never
                        ' tested, so a failed header line does not stop the invoice.
                        ret = Impr_thfka.SendCmd("i" & Format(l, "00") & Microsoft.VisualBasic.Mid(UCase(clinti), longCli - 9 + 1, longCli))
                    End If
                    If Not diri = Nothing Then
                        linea = diri & " " & tili
                        l = l + 1
                        ret = Impr_thfka.SendCmd("i" & Format(l, "00") & Microsoft.VisualBasic.Left(linea, longCli))
                        ' The address wraps onto a second line only on paper size 0. With
                        ' SItamPapel = 1, anything past 40 characters is cut.
                        If linea.Length > longCli And SItamPapel = 0 Then
                            l = l + 1
                            ret = Impr_thfka.SendCmd("i" & Format(l, "00") & Microsoft.VisualBasic.Mid(linea, longCli + 1, longCli))
                        End If
                    End If
                End If

                PagoVenci = "CONTADO"
                If Cond_pago Then
                    PagoVenci = Microsoft.VisualBasic.Left("CREDITO, Vence: " & FechaVence, 39)
                End If
                descrip = ""
                If SItamPapel = 0 Then 'Factura Carta
                    ' The widths 19 + 1 + 18 give at most 38 characters, so the line fits within
                    ' 40. The seller part appears only when the name has more than two characters.
                    descrip = Microsoft.VisualBasic.Left("Pedido: " & PedNum, 19) & " "
                    If vendedor.Length > 2 Then
                        descrip += Microsoft.VisualBasic.Left("Vend: " & vendedor, 18)
                    End If
                    l = l + 1 : ret = Impr_thfka.SendCmd("i" & Format(l, "00") & Microsoft.VisualBasic.Left(descrip, longCli))
                    ' On paper size 1, the order, seller and payment terms are not sent here. They
                    ' go into the footer after the "3" command.
                    l = l + 1 : Impr_thfka.SendCmd("i" & Format(l, "00") & PagoVenci)
                End If
                Thread.Sleep(50)


                If PFNerror = True Then
                    BIO_CancelTR()
                    Return False
                Else
                    For i As Integer = 0 To Grid.Rows.Count - 1
                        ' The tax label picks the first character of the item command. Any label
                        ' other than the three IVA values is sent the same way as EXENTO.
                        If Grid.Item(5, i).Value = "EXENTO" Then
                            fun = " "
                        ElseIf Grid.Item(5, i).Value = "IVA1" Then
                            fun = "!"
                        ElseIf Grid.Item(5, i).Value = "IVA2" Then
                            fun = """"
                        ElseIf Grid.Item(5, i).Value = "IVA3" Then
                            fun = "#"
                        Else
                            fun = " "
                        End If
                        Precio = CDbl(Grid.Item(3, i).Value)
                        Dim PrecioVtaMasIVa = CDbl(Precio)
                        ' Monto_Item is used only when the row cannot be sent; it is then copied
                        ' to TotalWorkBs.
                        Dim Monto_Item As Double = (PrecioVtaMasIVa * (CDbl(Grid.Item(0, i).Value)))
                        descrip = Grid.Item(2, i).Value

                        If fis1 Then
                            descrip = (Grid.Item(1, i).Value.ToString & "-" & Grid.Item(2, i).Value)
                        End If

                        ' Rows with a quantity of zero or less send no item command.
                        If CDbl(Grid.Item(0, i).Value) > 0 Then
                            ' The command is the tax character, then the price digits, then the
                            ' quantity digits, then up to 105 characters of the cleaned
                            ' description. Separators are stripped. For example, a quantity of 2
                            ' formats as "00002.000" and is sent as "00002000", always eight
                            ' digits.
                            linea = fun & Replace(Replace(Format(Precio, IdBsFormat), ",", ""), ".", "") &
                                    Replace(Replace(Format(CDbl(Grid.Item(0, i).Value), "00000.000"), ",", ""), ".", "") _
                                    & Microsoft.VisualBasic.Left(Reemp(descrip), CDcant)

                            Dim contador As Integer = 0
                            ' With this first send and the loop below, a row is sent at most 16
                            ' times, with about 750 ms of waiting in total.
                            retorno = Impr_thfka.SendCmd(linea)

                            ' Each pass waits 50 ms. A successful send ends it after one pass;
                            ' otherwise the line is sent again on each pass, up to 15 passes.
                            Do
                                Thread.Sleep(50)
                                contador = contador + 1
                                If retorno = False Then retorno = Impr_thfka.SendCmd(linea)
                            Loop While (retorno = False) And (contador <> 15)

                            ' Cancelling here also ends the function, so no further rows are
                            ' sent.
                            If (contador = 15) And (retorno = False) Then
                                ' The failed row's amount is left in TotalWorkBs. For example, a
                                ' price of 10 with a quantity of 3 leaves 30.
                                TotalWorkBs = Monto_Item
                                Novedad = BIO_GetReadStatus()
                                Novedad = BIO_StatusEstado()
                                BIO_CancelTR()
                                Return False
                            End If
                        End If
                        ' The continuation carries description characters 106 to 210 as an "@"
                        ' line. It runs even for rows skipped for quantity, and this text is not
                        ' passed through Reemp.
                        If (fis3 = True) And (descrip.Length > CDcant) Then
                            retorno = Impr_thfka.SendCmd("@" & Mid(descrip, CDcant + 1, CDcant))
                        End If

                    Next

                    ' The surcharge is sent as one more item line with the same leading character
                    ' as EXENTO and a quantity of "00001000". For example, prRec = 10 gives the
                    ' text "SERVICIO (10.00 %)". The result of this send is not tested.
                    If Tot_Recargo > 0 Then
                        strDescuento = Format(CDbl(prRec), "00.00")
                        strMensaje = Format(Tot_Recargo, IdBsFormat)
                        strNumPieza = Format(1, "00000.000")
                        retorno = Impr_thfka.SendCmd(" " & Replace(Replace(strMensaje, ",", ""), ".", "") & Replace(Replace(strNumPieza, ",", ""), ".", "") & "SERVICIO (" & strDescuento & " %)")
                        Thread.Sleep(50)
                    End If

                    ' Only the result of this send is tested at this point. It replaces any
                    ' earlier result held in retorno.
                    retorno = Impr_thfka.SendCmd("3")
                    Thread.Sleep(50)

                    If Not retorno Then  'impresora sigue imprimiendo
                        BIO_CancelTR()
                        Return False
                    Else

                        If fis5 Then
                            If SIcodigobarra Then
                                ' The barcode is sent only when both fis5 and SIcodigobarra are
                                ' set and BIO_CodigoBarra returns text. The result of this send is
                                ' not tested.
                                strCodigoBarra = BIO_CodigoBarra(PedNum, "y")
                                If strCodigoBarra <> "" Then
                                    retorno = Impr_thfka.SendCmd(strCodigoBarra)
                                End If
                            End If
                        End If

                        If prdes > 0 Then
                            ' The decimal mark is stripped. For example, 5 becomes "05.00" and is
                            ' sent as "p-0500".
                            strDescuento = Format(CDbl(prdes), "00.00")
                            retorno = Impr_thfka.SendCmd("p-" & Replace(Replace(strDescuento, ",", ""), ".", ""))
                            Thread.Sleep(50)
                            If Not retorno Then  'impresora sigue imprimiendo
                                BIO_CancelTR()
                                Return False
                            End If
                        End If
                        ' Same encoding as the discount. For example, 12.5 becomes "12.50" and is
                        ' sent as "p+1250", and 100 becomes "100.00" and is sent as "p+10000".
                        ' When Tot_Recargo is also above zero, the surcharge appears both as the
                        ' SERVICIO item and as this command.
                        If prRec > 0 Then
                            strRecargo = Format(CDbl(prRec), "00.00")
                            retorno = Impr_thfka.SendCmd("p+" & Replace(Replace(strRecargo, ",", ""), ".", ""))
                            Thread.Sleep(50)
                            If Not retorno Then  'impresora sigue imprimiendo
                                BIO_CancelTR()
                                Return False
                            End If
                        End If

                        ' Footer lines use their own counter m, which starts again at i01 whatever
                        ' l reached in the header. For example, on paper size 1 with a message and
                        ' a 50-character FisMsgDynamic, the footer lines are i01 to i04.
                        If SItamPapel = 1 Then
                            descrip = "Ped: " & PedNum & " " & PagoVenci & " "
                            If vendedor.Length > 2 Then
                                descrip += "Ven: " & vendedor
                            End If
                            m = m + 1 : retorno = Impr_thfka.SendCmd("i" & Format(m, "00") & Microsoft.VisualBasic.Left(descrip, longCli))
                        End If

                        ' A Nothing message throws on Length here, and the Catch then cancels the
                        ' whole invoice.
                        If mensajeNuevo.Length > 2 Then
                            m = m + 1 : retorno = Impr_thfka.SendCmd("i" & Format(m, "00") & Microsoft.VisualBasic.Left(mensajeNuevo, longCli))
                        End If


                        If FisMsgDynamic.Length > 2 Then
                            m = m + 1 : retorno = Impr_thfka.SendCmd("i" & Format(m, "00") & Microsoft.VisualBasic.Left(FisMsgDynamic.ToString, longCli))
                            ' A second line is sent only when the text is longer than 40
                            ' characters. It starts at character 41.
                            If FisMsgDynamic.Length > longCli Then
                                m = m + 1 : retorno = Impr_thfka.SendCmd("i" & Format(m, "00") & Microsoft.VisualBasic.Mid(FisMsgDynamic.ToString, longCli + 1, longCli))
                            End If
                        End If

                        ' A credit sale closes with the fixed command "111". A cash sale hands the
                        ' payment detail and amounts to BIO_MediosdePagos, and a False result from
                        ' either path cancels.
                        If Cond_pago Then
                            retorno = Impr_thfka.SendCmd("111")
                            Thread.Sleep(50)
                            If Not retorno Then  'impresora sigue imprimiendo
                                BIO_CancelTR()
                                Return False
                            End If
                        Else
                            retorno = BIO_MediosdePagos(det_Pago, OtroLoco, Mipago1, MontoApagar)
                            If Not retorno Then
                                BIO_CancelTR()
                                Return False
                            End If
                        End If

                        ' Reaching this point with PFNerror raised returns False. Even then, the
                        ' receipt is cancelled only when a status call still reports a condition.
                        If PFNerror = False Then
                            Return True
                        Else  'Impresora esta Ocupada : Salir
                            If (BIO_GetReadStatus() Or BIO_StatusEstado()) Then
                                BIO_CancelTR()
                            End If
                            Return False
                        End If
                    End If
                End If

            Catch ex
                ' Any exception inside the Try lands here, including a Nothing description or an
                ' item value that cannot be converted.
                MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!",
                   MsgBoxStyle.Critical, "Error al facturar")
                BIO_CancelTR()
                ' The flag is not cleared in these functions, so every later call to either
                ' function cancels and returns False at its first check.
                PFNerror = True
                Return False
            End Try
        End If
    End Function
#End Region
#Region "Notas de Credito"
    Friend Function Oki_LegNotaCr _
    (ByVal det_Pago As String, _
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


        ' Builds a credit note with the same order of steps as Oki_Legal. Its header also names
        ' the invoice it affects, and its item commands use a "d" prefix with digit tax codes. It
        ' has no percentage surcharge command, barcode or FisMsgDynamic footer.
        Dim l As Int16, m As Int16
        Dim ret As Boolean
        Dim Grid As DataGridView = Obji
        Dim Novedad As String
        Dim total_pagar, Precio As Double
        Dim CDcant As Integer = 105
        Dim retorno As Boolean
        Dim linea As String
        Dim fun As Char
        Dim PagoVenci As String
        Dim ii, cont As Integer
        Dim dop, op1, descrip As String
        Dim inc, sc, max As Integer
        Dim SubTotal, NumPieza As String

        Dim ws_vendedor As String
        Dim strNumPieza, strDescuento, strRecargo, strSumaRD, strCodigoBarra, strMensaje, strMenJDina As String

        Dim ex As Exception

        Dim retar() As String

        If (BIO_GetReadStatus() Or
        BIO_StatusEstado()) Then 'si esta imp. da error? .. y Salir
            PFNerror = True
        End If
        Thread.Sleep(100)

        If PFNerror Then

            BIO_CancelTR()
            Return False

        Else

            Try
                ' The text width here is 39, one less than for the invoice. The name therefore
                ' gets 30 characters after "CLIENTE: ", and a second name line starts at character
                ' 31.
                Dim longCli As Integer = 39
                If (clinti <> Nothing And cii <> Nothing) Then

                    l = l + 1
                    ret = Impr_thfka.SendCmd("i" & Format(l, "00") & Microsoft.VisualBasic.Left(IDpais.ToString & " " & cii, 30))

                    If Not ret Then
                        BIO_CancelTR()
                        Return False
                    End If
                    l = l + 1
                    ret = Impr_thfka.SendCmd("i" & Format(l, "00") & Microsoft.VisualBasic.Left("CLIENTE: " & Microsoft.VisualBasic.Left(UCase(clinti), longCli - 9), longCli))
                    If Not ret Then
                        BIO_CancelTR()
                        Return False
                    End If
                    If clinti.Length > longCli - 9 Then

                        l = l + 1
                        ret = Impr_thfka.SendCmd("i" & Format(l, "00") & Microsoft.VisualBasic.Mid(UCase(clinti), longCli - 9 + 1, longCli))
                    End If
                    If Not diri = Nothing Then
                        linea = diri & " " & tili
                        l = l + 1
                        ret = Impr_thfka.SendCmd("i" & Format(l, "00") & Microsoft.VisualBasic.Left(linea, longCli))
                        If linea.Length > longCli And SItamPapel = 0 Then
                            l = l + 1
                            ret = Impr_thfka.SendCmd("i" & Format(l, "00") & Microsoft.VisualBasic.Mid(linea, longCli + 1, longCli))
                        End If
                    End If
                End If

                PagoVenci = "CONTADO"
                If Cond_pago Then
                    PagoVenci = Microsoft.VisualBasic.Left("CREDITO, Vence: " & FechaVence, 39)
                End If
                descrip = ""
                If SItamPapel = 0 Then 'Factura Carta
                    descrip = Microsoft.VisualBasic.Left("Pedido: " & PedNum, 19) & " "
                    If vendedor.Length > 2 Then
                        descrip += Microsoft.VisualBasic.Left("Vend: " & vendedor, 18)
                    End If
                    l = l + 1 : ret = Impr_thfka.SendCmd("i" & Format(l, "00") & Microsoft.VisualBasic.Left(descrip, longCli))
                    ' The affected invoice and the printer serial each take their own line.
                    ' Payment terms are not printed in this header and appear only in the paper
                    ' size 1 footer.
                    l = l + 1 : ret = Impr_thfka.SendCmd("i" & Format(l, "00") & Microsoft.VisualBasic.Left("Fact. Afectada: " & nota1 & " del " & nota2, longCli))
                    l = l + 1 : ret = Impr_thfka.SendCmd("i" & Format(l, "00") & Microsoft.VisualBasic.Left("Serial Maquina: " & serialprt1, longCli))
                Else
                    ' On paper size 1 the invoice reference and the serial share one line cut to
                    ' 39 characters. The two parts are joined with no separator between nota2 and
                    ' "Serial #: ".
                    descrip = Microsoft.VisualBasic.Left("Fact. Afec: " & nota1 & " del " & nota2 & "Serial #: " & serialprt1, 39)
                    l = l + 1 : ret = Impr_thfka.SendCmd("i" & Format(l, "00") & Microsoft.VisualBasic.Left(descrip, longCli))
                End If
                Thread.Sleep(50)


                If PFNerror = True Then
                    BIO_CancelTR()
                    Return False
                Else
                    For i As Integer = 0 To Grid.Rows.Count - 1
                        ' Credit note items use the digits 0 to 3 as the tax code. As in the
                        ' invoice, an unrecognised label falls back to the exempt code.
                        If Grid.Item(5, i).Value = "EXENTO" Then
                            fun = "0"
                        ElseIf Grid.Item(5, i).Value = "IVA1" Then
                            fun = "1"
                        ElseIf Grid.Item(5, i).Value = "IVA2" Then
                            fun = "2"
                        ElseIf Grid.Item(5, i).Value = "IVA3" Then
                            fun = "3"
                        Else
                            fun = "0"
                        End If
                        Precio = CDbl(Grid.Item(3, i).Value)
                        Dim PrecioVtaMasIVa = CDbl(Precio)
                        Dim Monto_Item As Double = (PrecioVtaMasIVa * (CDbl(Grid.Item(0, i).Value)))
                        descrip = Grid.Item(2, i).Value

                        If fis1 Then
                            descrip = (Grid.Item(1, i).Value.ToString & "-" & Grid.Item(2, i).Value)
                        End If

                        ' A row with a quantity of zero or less is printed as an "@" text line,
                        ' using its first 105 characters without Reemp, instead of being skipped.
                        ' Descriptions longer than 105 characters get no continuation line here.
                        If CDbl(Grid.Item(0, i).Value) <= 0 Then
                            retorno = Impr_thfka.SendCmd("@" & Microsoft.VisualBasic.Left(descrip, CDcant))

                        Else
                            linea = Replace(Replace(Format(Precio, IdBsFormat), ",", ""), ".", "")
                            NumPieza = Replace(Replace(Format(CDbl(Grid.Item(0, i).Value), "00000.000"), ",", ""), ".", "")
                            ' For example, an IVA2 row with a quantity of 1.5 sends "d2", then the
                            ' price digits, then "00001500", then the description.
                            linea = "d" & fun & linea & NumPieza _
                                 & Microsoft.VisualBasic.Left(Reemp(descrip), CDcant)
                            Dim contador As Integer = 0
                            retorno = Impr_thfka.SendCmd(linea)

                            ' The retry limit and the cancel-on-failure behaviour match the
                            ' invoice: up to 16 sends per row.
                            Do
                                Thread.Sleep(50)
                                contador = contador + 1
                                If retorno = False Then retorno = Impr_thfka.SendCmd(linea)
                            Loop While (retorno = False) And (contador <> 15)

                            If (contador = 15) And (retorno = False) Then
                                TotalWorkBs = Monto_Item
                                Novedad = BIO_GetReadStatus()
                                Novedad = BIO_StatusEstado()
                                BIO_CancelTR()
                                Return False
                            End If
                        End If
                    Next

                    If Tot_Recargo > 0 Then
                        strDescuento = Format(CDbl(prRec), "00.00")
                        strMensaje = Format(Tot_Recargo, IdBsFormat)
                        strNumPieza = Format(1, "00000.000")
                        ' The surcharge item uses "d0", the exempt code. There is no "p+" command
                        ' afterwards, so prRec reaches the printer only through this line's text.
                        retorno = Impr_thfka.SendCmd("d0" & Replace(Replace(strMensaje, ",", ""), ".", "") & Replace(Replace(strNumPieza, ",", ""), ".", "") & "SERVICIO (" & strDescuento & " %)")
                        Thread.Sleep(50)
                    End If

                    retorno = Impr_thfka.SendCmd("3")
                    Thread.Sleep(50)

                    If Not retorno Then  'impresora sigue imprimiendo
                        BIO_CancelTR()
                        Return False
                    Else
                        If prdes > 0 Then
                            strDescuento = Format(CDbl(prdes), "00.00")
                            retorno = Impr_thfka.SendCmd("p-" & Replace(Replace(strDescuento, ",", ""), ".", ""))
                            Thread.Sleep(50)

                            If Not retorno Then  'impresora sigue imprimiendo
                                BIO_CancelTR()
                                Return False
                            End If
                        End If

                        ' The footer counter m starts again at i01. On paper size 1 this line
                        ' carries the order number, the payment terms and the seller.
                        If SItamPapel = 1 Then
                            descrip = "Ped: " & PedNum & " " & PagoVenci & " "
                            If vendedor.Length > 2 Then
                                descrip += "Ven: " & vendedor
                            End If
                            m = m + 1 : retorno = Impr_thfka.SendCmd("i" & Format(m, "00") & Microsoft.VisualBasic.Left(descrip, longCli))
                        End If

                        If mensajeNuevo.Length > 2 Then
                            m = m + 1 : retorno = Impr_thfka.SendCmd("i" & Format(m, "00") & Microsoft.VisualBasic.Left(mensajeNuevo, longCli))
                        End If

                        ' The closing step is the same as for the invoice: "111" on credit,
                        ' otherwise BIO_MediosdePagos, and a False result from either cancels.
                        If Cond_pago Then
                            retorno = Impr_thfka.SendCmd("111")
                            Thread.Sleep(50)
                            If Not retorno Then  'impresora sigue imprimiendo
                                BIO_CancelTR()
                                Return False
                            End If
                        Else
                            retorno = BIO_MediosdePagos(det_Pago, OtroLoco, Mipago1, MontoApagar)
                            If Not retorno Then
                                BIO_CancelTR()
                                Return False
                            End If
                        End If

                        If PFNerror = False Then
                            Return True
                        Else  'Impresora esta Ocupada : Salir
                            If (BIO_GetReadStatus() Or BIO_StatusEstado()) Then
                                BIO_CancelTR()
                            End If
                            Return False
                        End If
                    End If
                End If

            Catch ex
                ' As in the invoice, an exception cancels the document and leaves PFNerror raised
                ' for later calls.
                MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!",
                           MsgBoxStyle.Critical, "Error al facturar")
                BIO_CancelTR()
                PFNerror = True
                Return False
            End Try
        End If
    End Function

#End Region


End Class
