' Sends a sale document (Star7000_Legal) or a credit note (Star7000_LegNotaCr) to the fiscal
' printer as text commands through Impr_thfka.SendCmd, reading the item rows from a DataGridView
' passed in as Object. Both follow the same order: a status pre-check, numbered customer header
' lines, one G command per item row with optional "@" side lines, an optional surcharge item, the
' "3" command, an optional barcode and percentage discount, footer lines, then "111" for credit
' sales or BIO_MediosdePagos for paid ones. The shared PFNerror flag links the steps and
' successive calls: it is tested at the start, after the header and at the end, and the Catch sets
' it, but neither function clears it. Most failure paths call BIO_CancelTR before returning False.
Partial Public Class Bixolon


    '*******************************************************************
    '
    '       TODAS LAS FUNCIONES PARA LAS IMPRESORAS STAR 7000 TM 
    '
    '*******************************************************************
    '##################################################################################################
    '                      INICIO  IMPRESORA STAR 7000 TM Legal  
    '##################################################################################################
    '                  FACTURA LEGAL , COMPROBANTE Y NOTA DE ENTREGA , PEDIDOS , RESERVAS 
    '###################################################################################################
    Friend Function Star7000_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String) As Boolean

        ' Builds the sale document. Neto holds the result of commands whose failure aborts the
        ' document, while Neto1 only receives the result of "@" side lines, which never stop it.
        Dim Neto As Boolean
        Dim Precio As Double
        ' Both counters start at 0 as Short defaults. acu_line numbers the header lines from 01,
        ' and acu_line_comments numbers the footer lines separately, also from 01.
        Dim acu_line As Short
        Dim acu_line_comments As Short
        Dim In_Lin As Integer
        Dim detegro As String
        Dim mont_itbm As String
        Dim iii As Integer
        Dim codeTasaITBMS As Char
        Dim Neto1 As Boolean
        Dim PrecUnit As Double
        Dim Tasa_Itbms As String

        Dim itbmsdes As String
        Dim itbmsdes2 As String
        Dim percent As String
        Dim linea As String
        Dim descripcion As String
        Dim GranTot As String
        Dim carac As Integer

        ' The cast runs before the Try, so an Obji that is not a DataGridView throws to the caller
        ' instead of reaching the Catch below.
        Dim DGrid As DataGridView = CType(Obji, DataGridView)
        ' Caps the item text sent in one command at 120 characters. With fis3 set, characters 121
        ' to 240 go out as a second "@" line.
        carac = 120
        ' Inserted after "G" in every item and surcharge command. The credit note uses "C+" in the
        ' same place.
        descripcion = "F+"
        ' VB's Or does not short-circuit, so both status queries always run even when the first
        ' already reports a problem.
        If (BIO_GetReadStatus() Or BIO_StatusEstado()) Then
            PFNerror = True
        End If
        Threading.Thread.Sleep(100)
        ' PFNerror may already be True from an earlier call, because nothing here resets it, and
        ' in that case the document is cancelled before any command is sent.
        If (PFNerror) Then
            BIO_CancelTR()
            Star7000_Legal = False
            Exit Function
        End If

        Try
            '********************************************************
            'DATOS DEL CLIENTE Y DOCUMENTO FISCAL 
            '********************************************************
            '*******************************************************************
            'DATOS LEGALES 1
            '*******************************************************************
            Dim retornoFun As Boolean
            ' Width used for every numbered text line. Longer values are cut, or split over two
            ' lines where the code does that.
            Dim numlineafis As Integer = 40
            ' Comparing a String with Nothing in VB treats Nothing and "" alike, so the customer
            ' block is skipped when either the name or the tax id is empty. Only the iR and iS
            ' commands below abort on failure; the numbered lines go on regardless.
            If clinti <> Nothing And cii <> Nothing Then
                retornoFun = Impr_thfka.SendCmd("iR*" & Microsoft.VisualBasic.Left(cii, 30))
                If retornoFun = False Then
                    BIO_CancelTR()
                    Star7000_Legal = False
                    Exit Function
                End If
                retornoFun = Impr_thfka.SendCmd("iS*" & Microsoft.VisualBasic.Left(clinti, numlineafis))
                If retornoFun = False Then
                    BIO_CancelTR()
                    Star7000_Legal = False
                    Exit Function
                End If
                ' A name longer than 40 characters continues on a second line from character 41,
                ' so a 60-character name prints as 40 plus 20.
                If clinti.Length > numlineafis Then
                    retornoFun = Impr_thfka.SendCmd("i00" & Microsoft.VisualBasic.Mid(UCase(clinti), (numlineafis + 1), numlineafis))
                End If

                If diri <> Nothing Then
                    acu_line = acu_line + 1
                    retornoFun = Impr_thfka.SendCmd("i" & Format(acu_line, "00") & Microsoft.VisualBasic.Left(diri, numlineafis))
                    If diri.Length > numlineafis Then
                        acu_line = acu_line + 1
                        retornoFun = Impr_thfka.SendCmd("i" & Format(acu_line, "00") & Microsoft.VisualBasic.Mid(diri, (numlineafis + 1), numlineafis))
                    End If
                End If
                If tili <> Nothing Then
                    acu_line = acu_line + 1
                    ' The "Tlf: " prefix counts toward the 40 characters, which leaves 35 for the
                    ' number itself.
                    retornoFun = Impr_thfka.SendCmd("i" & Format(acu_line, "00") & Microsoft.VisualBasic.Left("Tlf: " & tili, numlineafis))
                End If
            End If

            Dim line_info As String = ""

            ' The message line is sent even when mensajeNuevo is empty, so it always takes a line
            ' number.
            line_info = Microsoft.VisualBasic.Left(mensajeNuevo, numlineafis)

            acu_line = acu_line + 1
            retornoFun = Impr_thfka.SendCmd("i" & Format(acu_line, "00") & Microsoft.VisualBasic.Left(line_info, numlineafis))
            line_info = ""

            ' The vendor line gets its number even when vendedor has two characters or fewer, and
            ' then it is sent empty. A Nothing vendedor throws on .Length and ends in the Catch.
            acu_line = acu_line + 1


            If vendedor.Length > 2 Then
                line_info = line_info + Microsoft.VisualBasic.Left("Vend: " & vendedor, numlineafis)

            End If

            retornoFun = Impr_thfka.SendCmd("i" & Format(acu_line, "00") & Microsoft.VisualBasic.Left(line_info, numlineafis))

            ' At most five numbered lines come before this point (two address lines, phone,
            ' message, vendor), so the test holds in every path shown here.
            If acu_line < 9 Then
                acu_line = acu_line + 1
                retornoFun = Impr_thfka.SendCmd("i" & Format(acu_line, "00") & Microsoft.VisualBasic.Left(line_info, numlineafis))
                ' The number just used for a repeat of line_info is sent again, this time with the
                ' payment condition text. A credit sale adds the due date, cut to 40 characters
                ' together with its label.
                If Cond_pago = True Then
                    retornoFun = Impr_thfka.SendCmd("i" & Format(acu_line, "00") & Microsoft.VisualBasic.Left("VENTA A CREDITO, Vence: " & FechaVence, numlineafis))
                Else
                    retornoFun = Impr_thfka.SendCmd("i" & Format(acu_line, "00") & Microsoft.VisualBasic.Left("VENTA DE CONTADO", numlineafis))
                End If
            End If

            Threading.Thread.Sleep(50)
            ' After a short pause, the shared flag is read again so that an error raised while the
            ' header was sent stops the document before any item line.
            If (PFNerror) Then
                BIO_CancelTR()
                Star7000_Legal = False
                Exit Function
            End If

            For In_Lin = 0 To DGrid.Rows.Count - 1
                ' Column 5 holds the tax label, mapped to the rate character '0' to '3'. Any
                ' unrecognised label falls back to '0', the same as EXENTO.
                If DGrid.Item(5, In_Lin).Value = "EXENTO" Then
                    codeTasaITBMS = Chr(48)
                ElseIf DGrid.Item(5, In_Lin).Value = "IVA1" Then
                    codeTasaITBMS = Chr(49)
                ElseIf DGrid.Item(5, In_Lin).Value = "IVA2" Then
                    codeTasaITBMS = Chr(50)
                ElseIf DGrid.Item(5, In_Lin).Value = "IVA3" Then
                    codeTasaITBMS = Chr(51)
                Else
                    codeTasaITBMS = Chr(48)
                End If
                ' Column 3 is the unit price and column 0 the quantity. PrecUnit (price times
                ' quantity) is used only to set TotalWorkBs when the line fails.
                Precio = DGrid.Item(3, In_Lin).Value
                PrecUnit = Precio * CDbl(DGrid.Item(0, In_Lin).Value)
                detegro = DGrid.Item(2, In_Lin).Value
                ' With fis1 set, the column 1 code is put in front of the text between bars, for
                ' example "|A12|" followed by the description.
                If fis1 = True Then
                    detegro = "|" & DGrid.Item(1, In_Lin).Value.ToString & "|" & DGrid.Item(2, In_Lin).Value
                End If
                ' A row with a quantity of zero or less is not sold. Its text is printed as an "@"
                ' line, and a failure there is ignored.
                If CDbl(DGrid.Item(0, In_Lin).Value) <= 0 Then 'CANTIDAD CERO
                    Neto1 = Impr_thfka.SendCmd("@" & Microsoft.VisualBasic.Left(detegro, carac))
                Else
                    mont_itbm = Format(Precio, "0.00")
                    Tasa_Itbms = Format(CDbl(DGrid.Item(0, In_Lin).Value), "0.000")
                    ' For an IVA1 row with price 12.5 and quantity 2, the command starts
                    ' "GF+112.50||2.000||" and ends with Reemp's output for the description, cut
                    ' to 120 characters.
                    linea = "G" & descripcion & CStr(codeTasaITBMS) & mont_itbm & "||" & Tasa_Itbms & "||" & Microsoft.VisualBasic.Left(Reemp(detegro), carac)
                    iii = 0
                    Neto = Impr_thfka.SendCmd(linea)
                    ' The loop body runs at least once, so even a first success waits 50 ms. On
                    ' repeated failure it resends at iii 1 to 15, which makes 16 attempts and
                    ' about 750 ms of sleep.
                    Do
                        Threading.Thread.Sleep(50)
                        iii = iii + 1
                        If Neto = False Then Neto = Impr_thfka.SendCmd(linea)
                    Loop Until Neto Or iii = 15
                    ' The line is given up only when the 16th attempt has also failed. A success
                    ' on that last attempt leaves iii at 15 but Neto True, so the loop of items
                    ' goes on.
                    If iii = 15 And Neto = False Then
                        TotalWorkBs = PrecUnit
                        BIO_GetReadStatus()
                        BIO_StatusEstado()
                        BIO_CancelTR()
                        Star7000_Legal = False
                        Exit Function
                    End If
                End If
                ' The overflow check uses the text before Reemp and before the 120-character cut,
                ' so its length decides whether characters 121 to 240 are printed.
                If fis3 = True And detegro.Length > carac Then
                    Neto1 = Impr_thfka.SendCmd("@" & Microsoft.VisualBasic.Mid(detegro, (carac + 1), carac))
                End If

                'Costos
                If DGrid.Item(12, In_Lin).Value <> "" Then
                    Dim Costos() As String
                    Costos = Split(DGrid.Item(12, In_Lin).Value, "|")
                    Neto1 = Impr_thfka.SendCmd("@*** " & Microsoft.VisualBasic.Left(Costos(1), carac))
                End If
                'Cupones
                If DGrid.Item(13, In_Lin).Value <> "" Then
                    Dim Cupones() As String
                    Cupones = Split(DGrid.Item(13, In_Lin).Value, "|")
                    Neto1 = Impr_thfka.SendCmd("@*** " & Microsoft.VisualBasic.Left(Cupones(1), carac))
                End If
                'DevMov
                If DGrid.Item(14, In_Lin).Value <> "" Then
                    Dim DevMov() As String
                    DevMov = Split(DGrid.Item(14, In_Lin).Value, "|")
                    Neto1 = Impr_thfka.SendCmd("@*** " & Microsoft.VisualBasic.Left(DevMov(1), carac))
                End If
            Next
            'Envio al fisco el recargo
            If Tot_Recargo > 0 Then

                percent = Format(prRec, "0.00")
                itbmsdes = Format(Tot_Recargo, "0.00")
                itbmsdes2 = "1"

                GranTot = "G" & descripcion & "0" & itbmsdes & "||" & itbmsdes2 & "||" & Microsoft.VisualBasic.Left(Reemp("SERVICIO (" & percent & " %)"), carac)
                Neto = Impr_thfka.SendCmd(GranTot)
                Threading.Thread.Sleep(90)
                If Neto = False Then
                    BIO_CancelTR()
                    Star7000_Legal = False
                    Exit Function
                End If
            End If
            ' "3" is sent only after every item and the surcharge, and before the barcode, the
            ' discount and payment. If it fails, the document is cancelled.
            Neto = Impr_thfka.SendCmd("3")

            Threading.Thread.Sleep(50)
            If Neto = False Then
                BIO_CancelTR()
                Star7000_Legal = False
                Exit Function
            End If
            'Envia el Codigo de Barra 
            If fis5 = True Then
                If SIcodigobarra = True Then
                    Dim numDocu As String = BIO_CodigoBarra(CStr(PedNum), "y")
                    If numDocu <> "" Then
                        Neto = Impr_thfka.SendCmd(numDocu)
                    End If
                End If
            End If
            ' prdes is sent as a number with two decimals, so 5 becomes "GP-*5.00". Tot_Desc is
            ' not used.
            If prdes > 0 Then
                itbmsdes = Format(CDbl(prdes), "0.00")
                Neto = Impr_thfka.SendCmd("GP-*" & itbmsdes)
                Threading.Thread.Sleep(50)
                If Neto = False Then
                    BIO_CancelTR()
                    Star7000_Legal = False
                    Exit Function
                End If
            End If
            '*******************************************************************
            'DATOS LEGALES 2
            '*******************************************************************
            If Len(nota1) > 2 Then
                acu_line_comments = acu_line_comments + 1
                retornoFun = Impr_thfka.SendCmd("i" & Format(acu_line_comments, "00") & Microsoft.VisualBasic.Left(nota1, numlineafis))
            End If

            ' FisMsgDynamic is shared state and must not be Nothing here, or .Length throws into
            ' the Catch. Over 40 characters it takes two footer numbers.
            If FisMsgDynamic.Length > 2 Then
                acu_line_comments = acu_line_comments + 1
                retornoFun = Impr_thfka.SendCmd("i" & Format(acu_line_comments, "00") & Microsoft.VisualBasic.Left(FisMsgDynamic.ToString(), numlineafis))
                If FisMsgDynamic.Length > numlineafis Then
                    acu_line_comments = acu_line_comments + 1
                    retornoFun = Impr_thfka.SendCmd("i" & Format(acu_line_comments, "00") & Microsoft.VisualBasic.Mid(FisMsgDynamic.ToString(), (numlineafis + 1), numlineafis))
                End If
            End If

            ' A credit sale is closed with "111". Otherwise BIO_MediosdePagos gets the payment
            ' detail and amounts, and a False from it cancels the document.
            If Cond_pago = True Then
                Neto = Impr_thfka.SendCmd("111")
                Threading.Thread.Sleep(50)
                If Neto = False Then
                    BIO_CancelTR()
                    Star7000_Legal = False
                    Exit Function
                End If
            Else
                If BIO_MediosdePagos(det_Pago, OtroLoco, Mipago1, MontoApagar) = False Then
                    BIO_CancelTR()
                    Star7000_Legal = False
                    Exit Function
                End If

            End If


            ' True is returned only if no step has set the shared flag. Otherwise the printer is
            ' queried, and the document is cancelled only if either status call reports a problem.
            If PFNerror = False Then
                Star7000_Legal = True
                Exit Function
            End If
            If BIO_GetReadStatus() Or BIO_StatusEstado() Then
                BIO_CancelTR()
            End If
            Star7000_Legal = False
        Catch ex As Exception
            ' Any exception in the Try, such as a grid cell that cannot be converted, shows a
            ' message, cancels the document and leaves PFNerror set for later calls.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Star7000_Legal = False
        End Try

    End Function
    '##################################################################################################
    '                      NOTA DE CREDITO  IMPRESORA STAR 7000 TM Legal  
    '###################################################################################################
    Friend Function Star7000_LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean

        ' Builds the credit note. It differs from the sale document in its header: the customer
        ' fields are always sent with defaults, three reference commands are added, and there are
        ' no message, vendor or condition lines. Its footer uses mensajeNuevo, and a failed
        ' surcharge command does not stop it.
        Dim Neto As Boolean
        Dim Precio As Double
        Dim acu_line As Short
        Dim acu_line_comments As Short
        Dim In_Lin As Integer
        Dim detegro As String
        Dim mont_itbm As String
        Dim iii As Integer
        Dim codeTasaITBMS As Char
        Dim Neto1 As Boolean
        Dim PrecUnit As Double
        Dim Tasa_Itbms As String

        Dim itbmsdes As String
        Dim itbmsdes2 As String
        Dim percent As String
        Dim linea As String
        Dim descripcion As String
        Dim GranTot As String
        Dim carac As Integer

        ' As in the sale document, this cast is outside the Try, so a wrong Obji type reaches the
        ' caller.
        Dim DGrid As DataGridView = CType(Obji, DataGridView)
        carac = 120
        ' Makes every item and surcharge command start with "GC+" instead of "GF+".
        descripcion = "C+"
        If (BIO_GetReadStatus() Or BIO_StatusEstado()) Then
            PFNerror = True
        End If
        Threading.Thread.Sleep(100)
        If (PFNerror) Then
            BIO_CancelTR()
            Star7000_LegNotaCr = False
            Exit Function
        End If

        Try
            '********************************************************
            'DATOS DEL CLIENTE Y DOCUMENTO FISCAL 
            '********************************************************
            '*******************************************************************
            'DATOS LEGALES 1
            '*******************************************************************
            Dim retornoFun As Boolean
            Dim numlineafis As Integer = 40
            ' The = "" test also holds for Nothing, so a missing name or tax id is sent as "No
            ' Aplica" and the two commands are never skipped.
            If clinti = "" Then
                clinti = "No Aplica"
            End If

            If cii = "" Then
                cii = "No Aplica"
            End If
            ' The name is sent before the tax id here, the opposite order from the sale document,
            ' and each command aborts on failure.
            retornoFun = Impr_thfka.SendCmd("iS*" & Microsoft.VisualBasic.Left(clinti, numlineafis))
            If retornoFun = False Then
                BIO_CancelTR()
                Star7000_LegNotaCr = False
                Exit Function
            End If
            retornoFun = Impr_thfka.SendCmd("iR*" & Microsoft.VisualBasic.Left(cii, 30))
            If retornoFun = False Then
                BIO_CancelTR()
                Star7000_LegNotaCr = False
                Exit Function
            End If
            If serialprt1 = "" Then
                serialprt1 = "No Aplica"
            End If
            ' These three commands only set PFNerror on failure. The document goes on until the
            ' check after the address and phone lines, which then cancels it.
            retornoFun = Impr_thfka.SendCmd("iF*" & Microsoft.VisualBasic.Left(nota1, 15))
            If retornoFun = False Then
                PFNerror = True
            End If

            retornoFun = Impr_thfka.SendCmd("iI*" & Microsoft.VisualBasic.Left(serialprt1, 32))
            If retornoFun = False Then
                PFNerror = True

            End If
            ' This keeps the first six and the last two characters of nota2. "12345678" is sent
            ' unchanged, "ABCDEFGHIJ" becomes "ABCDEFIJ", and "1234" becomes "123434".
            retornoFun = Impr_thfka.SendCmd("iD*" & Microsoft.VisualBasic.Left(nota2, 6) & Microsoft.VisualBasic.Right(nota2, 2))
            If retornoFun = False Then
                PFNerror = True

            End If
            If diri <> Nothing Then
                acu_line = acu_line + 1
                retornoFun = Impr_thfka.SendCmd("i" & Format(acu_line, "00") & Microsoft.VisualBasic.Left(diri, numlineafis))
                If diri.Length > numlineafis Then
                    acu_line = acu_line + 1
                    retornoFun = Impr_thfka.SendCmd("i" & Format(acu_line, "00") & Microsoft.VisualBasic.Mid(diri, (numlineafis + 1), numlineafis))
                End If
            End If
            If tili <> Nothing Then
                acu_line = acu_line + 1
                retornoFun = Impr_thfka.SendCmd("i" & Format(acu_line, "00") & Microsoft.VisualBasic.Left("Tlf: " & tili, numlineafis))
            End If

            Threading.Thread.Sleep(50)
            If (PFNerror) Then
                BIO_CancelTR()
                Star7000_LegNotaCr = False
                Exit Function
            End If

            ' Each item row is converted exactly as in the sale document: columns 0, 1, 2, 3, 5,
            ' 12, 13 and 14, the same tax mapping, and the same 16-attempt retry.
            For In_Lin = 0 To DGrid.Rows.Count - 1
                If DGrid.Item(5, In_Lin).Value = "EXENTO" Then
                    codeTasaITBMS = Chr(48)
                ElseIf DGrid.Item(5, In_Lin).Value = "IVA1" Then
                    codeTasaITBMS = Chr(49)
                ElseIf DGrid.Item(5, In_Lin).Value = "IVA2" Then
                    codeTasaITBMS = Chr(50)
                ElseIf DGrid.Item(5, In_Lin).Value = "IVA3" Then
                    codeTasaITBMS = Chr(51)
                Else
                    codeTasaITBMS = Chr(48)
                End If
                Precio = DGrid.Item(3, In_Lin).Value
                PrecUnit = Precio * CDbl(DGrid.Item(0, In_Lin).Value)
                detegro = DGrid.Item(2, In_Lin).Value
                If fis1 = True Then
                    detegro = "|" & DGrid.Item(1, In_Lin).Value.ToString & "|" & DGrid.Item(2, In_Lin).Value
                End If
                ' Rows with a quantity of zero or less are printed as text and not credited.
                If CDbl(DGrid.Item(0, In_Lin).Value) <= 0 Then 'CANTIDAD CERO
                    Neto1 = Impr_thfka.SendCmd("@" & Microsoft.VisualBasic.Left(detegro, carac))
                Else
                    mont_itbm = Format(Precio, "0.00")
                    Tasa_Itbms = Format(CDbl(DGrid.Item(0, In_Lin).Value), "0.000")
                    linea = "G" & descripcion & CStr(codeTasaITBMS) & mont_itbm & "||" & Tasa_Itbms & "||" & Microsoft.VisualBasic.Left(Reemp(detegro), carac)
                    iii = 0
                    Neto = Impr_thfka.SendCmd(linea)
                    Do
                        Threading.Thread.Sleep(50)
                        iii = iii + 1
                        If Neto = False Then Neto = Impr_thfka.SendCmd(linea)
                    Loop Until Neto Or iii = 15
                    ' A line still failing after the 16th attempt records its total in TotalWorkBs
                    ' and cancels the whole credit note.
                    If iii = 15 And Neto = False Then
                        TotalWorkBs = PrecUnit
                        BIO_GetReadStatus()
                        BIO_StatusEstado()
                        BIO_CancelTR()
                        Star7000_LegNotaCr = False
                        Exit Function
                    End If
                End If
                If fis3 = True And detegro.Length > carac Then
                    Neto1 = Impr_thfka.SendCmd("@" & Microsoft.VisualBasic.Mid(detegro, (carac + 1), carac))
                End If

                'Costos
                If DGrid.Item(12, In_Lin).Value <> "" Then
                    Dim Costos() As String
                    Costos = Split(DGrid.Item(12, In_Lin).Value, "|")
                    Neto1 = Impr_thfka.SendCmd("@*** " & Microsoft.VisualBasic.Left(Costos(1), carac))
                End If
                'Cupones
                If DGrid.Item(13, In_Lin).Value <> "" Then
                    Dim Cupones() As String
                    Cupones = Split(DGrid.Item(13, In_Lin).Value, "|")
                    Neto1 = Impr_thfka.SendCmd("@*** " & Microsoft.VisualBasic.Left(Cupones(1), carac))
                End If
                'DevMov
                If DGrid.Item(14, In_Lin).Value <> "" Then
                    Dim DevMov() As String
                    DevMov = Split(DGrid.Item(14, In_Lin).Value, "|")
                    Neto1 = Impr_thfka.SendCmd("@*** " & Microsoft.VisualBasic.Left(DevMov(1), carac))
                End If
            Next
            'Envio al fisco el recargo
            If Tot_Recargo > 0 Then
                percent = Format(prRec, "0.00")
                itbmsdes = Format(Tot_Recargo, "0.00")
                itbmsdes2 = "1"

                GranTot = "G" & descripcion & "0" & itbmsdes & "||" & itbmsdes2 & "||" & Microsoft.VisualBasic.Left(Reemp("SERVICIO (" & percent & " %)"), carac)
                Neto = Impr_thfka.SendCmd(GranTot)
                Threading.Thread.Sleep(90)
            End If
            ' As in the sale document, "3" comes after all items and its failure cancels the
            ' credit note.
            Neto = Impr_thfka.SendCmd("3")

            Threading.Thread.Sleep(50)
            If Neto = False Then
                BIO_CancelTR()
                Star7000_LegNotaCr = False
                Exit Function
            End If
            'Envia el Codigo de Barra 
            If fis5 = True Then
                If SIcodigobarra = True Then
                    Dim numDocu As String = BIO_CodigoBarra(CStr(PedNum), "y")
                    If numDocu <> "" Then
                        Neto = Impr_thfka.SendCmd(numDocu)
                    End If
                End If
            End If
            ' The discount is sent after "3" in the same "GP-*" format, and a failure here cancels
            ' the credit note.
            If prdes > 0 Then
                itbmsdes = Format(CDbl(prdes), "0.00")
                Neto = Impr_thfka.SendCmd("GP-*" & itbmsdes)
                Threading.Thread.Sleep(50)
                If Neto = False Then
                    BIO_CancelTR()
                    Star7000_LegNotaCr = False
                    Exit Function
                End If
            End If
            '*******************************************************************
            'DATOS LEGALES 2
            '*******************************************************************
            If mensajeNuevo.Length > 2 Then
                acu_line_comments = acu_line_comments + 1
                retornoFun = Impr_thfka.SendCmd("i" & Format(acu_line_comments, "00") & Microsoft.VisualBasic.Left(mensajeNuevo, numlineafis))
            End If

            ' The credit note is closed the same way as the sale document: "111" for credit,
            ' otherwise BIO_MediosdePagos.
            If Cond_pago = True Then

                Neto = Impr_thfka.SendCmd("111")
                Threading.Thread.Sleep(50)
                If Neto = False Then
                    BIO_CancelTR()
                    Star7000_LegNotaCr = False
                    Exit Function
                End If
            Else
                If BIO_MediosdePagos(det_Pago, OtroLoco, Mipago1, MontoApagar) = False Then
                    BIO_CancelTR()
                    Star7000_LegNotaCr = False
                    Exit Function
                End If
            End If


            ' Success again depends only on the shared flag. A flag set by the reference commands
            ' was already handled earlier, so here it reflects errors raised elsewhere.
            If PFNerror = False Then
                Star7000_LegNotaCr = True
                Exit Function
            End If
            If BIO_GetReadStatus() Or BIO_StatusEstado() Then
                BIO_CancelTR()
            End If
            Star7000_LegNotaCr = False
        Catch ex As Exception
            ' The Catch behaves as in the sale document and leaves PFNerror True, so the next call
            ' fails at its pre-check until something else clears the flag.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Star7000_LegNotaCr = False
        End Try

    End Function

End Class
