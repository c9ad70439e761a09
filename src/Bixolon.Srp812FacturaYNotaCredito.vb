' Prints one sales document per call on a fiscal printer through Impr_thfka.SendCmd. BIO_812_Legal
' prints an invoice, with item commands prefixed F+, and BIO_812_LegNotaCr prints a credit note,
' prefixed C+, both from the rows of a DataGridView. Both run in the same order: a status check
' that can abort, header text lines, one item command per grid row plus extra comment lines, an
' optional surcharge line, command 3, an optional barcode, an optional percentage discount, footer
' text, then payment. They share the class-level PFNerror flag with the status helpers, and every
' early failure calls BIO_CancelTR before returning False.
Imports TfhkaNet.IF
Imports MySql.Data.MySqlClient
Partial Public Class Bixolon


    ''' <summary>
    ''' Returns True only when every checked command succeeded and PFNerror is still False at the
    ''' end. The grid supplies quantity (column 0), code (1), description (2), unit price (3), tax
    ''' label (5) and up to three extra text cells (12 to 14).
    ''' </summary>
    Friend Function BIO_812_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double,
                              ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean,
                              ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String,
                              ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String,
                              ByVal OtroLoco As String, Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, nota1 As String, nota2 As String) As Boolean

        ' This conversion runs before the Try, so a non-grid Obji raises an exception to the
        ' caller instead of reaching the Catch block.
        Dim Imp1 As System.Windows.Forms.DataGridView = Obji
        Dim IntNumLin As Integer
        Dim CantImp As Integer

        Dim preci As Double
        Dim IVA As Char
        Dim strCodi As String
        Dim CadenaLarga As String
        Dim result As Boolean

        Dim i As Integer

        Dim txtCant As String
        Dim txtPrecio As String
        Dim Instr1 As String()
        Dim Instr2 As String()
        Dim Instr3 As String()

        ' InL and IntCarLin both start at 0 on each call; IntCarLin numbers the header text lines
        ' and InL numbers the footer lines, so footer numbering starts again at 01.
        Dim InL As Short
        Dim IntCarLin As Short
        Dim ComandoaEnviar As String
        Dim PrecioU As Double
        Dim Rec_Porc As String
        Dim Recar_Factura As String

        Dim cod_barra As String
        'desde aca-----------------------------------
        Dim cMon As String

        Dim msjDetal As String
        Dim LimiteCaracter As Integer

        ' Or does not short-circuit, so both status helpers always run and either one reporting a
        ' problem marks the printer as failed.
        If (BIO_GetReadStatus() Or BIO_StatusEstado()) Then
            PFNerror = True
        End If
        Threading.Thread.Sleep(100)
        ' A PFNerror left True by an earlier call also stops the document here, before anything is
        ' sent.
        If PFNerror Then
            BIO_CancelTR()
            BIO_812_Legal = False
            Exit Function
        End If
        Try

            'Cantidad de Caracteres por Linea
            CantImp = 127
            ' This prefix follows "G" in every item and surcharge command of the invoice; the
            ' credit note uses "C+" instead.
            cMon = "F+"
            'Cantidad de caracteres por linea para textos
            LimiteCaracter = 40

            'Imprimimos el Encabezado-----------------------------
            If clinti <> vbNullString And cii <> vbNullString Then
                ' The header block runs only when both name and id are non-empty, so the address
                ' and phone lines are skipped as well without them. The id is cut to 30 characters
                ' and the name to 40.
                Result = Impr_thfka.SendCmd("iR*" & Left(cii, 30))
                If Not Result Then
                    BIO_CancelTR()
                    Return False
                End If
                Result = Impr_thfka.SendCmd("iS*" & Left(clinti, LimiteCaracter))
                If Not Result Then
                    BIO_CancelTR()
                    Return False
                End If
                ' The continuation starts at character 41 and prints at most 40 more characters.
                ' It is sent only when the name has 41 or more characters.
                If clinti.Length > LimiteCaracter Then
                    Result = Impr_thfka.SendCmd("i00" & Mid(UCase(clinti), LimiteCaracter + 1, LimiteCaracter))
                End If
                If diri <> vbNullString Then
                    IntCarLin += 1
                    Result = Impr_thfka.SendCmd("i" & Format(IntCarLin, "00") & Left(diri, LimiteCaracter))
                    If diri.Length > LimiteCaracter Then
                        IntCarLin += 1
                        Result = Impr_thfka.SendCmd("i" & Format(IntCarLin, "00") & Mid(diri, LimiteCaracter + 1, LimiteCaracter))
                    End If
                End If

                If tili <> vbNullString Then
                    IntCarLin += 1
                    Result = Impr_thfka.SendCmd("i" & Format(IntCarLin, "00") & Left("Tlf: " & tili, LimiteCaracter))
                End If
            End If

            msjDetal = ""
            ' The message line is sent even when mensajeNuevo is empty, so it always uses up one
            ' line number.
            msjDetal = Left(mensajeNuevo, LimiteCaracter)
            IntCarLin += 1
            Result = Impr_thfka.SendCmd("i" & Format(IntCarLin, "00") & Left(msjDetal, LimiteCaracter))

            msjDetal = ""
            IntCarLin += 1


            ' The vendor is printed only when the name is longer than 2 characters; otherwise this
            ' line is sent with empty text.
            If vendedor.Length > 2 Then
                msjDetal &= Left("Vend: " & vendedor, LimiteCaracter)
            End If
            Result = Impr_thfka.SendCmd("i" & Format(IntCarLin, "00") & Left(msjDetal, LimiteCaracter))

            ' After the increment, the vendor text and then the credit or cash text are both sent
            ' under this one number. The credit text includes FechaVence, and the whole text is
            ' cut to 40 characters.
            If IntCarLin < 9 Then
                IntCarLin += 1
                Result = Impr_thfka.SendCmd("i" & Format(IntCarLin, "00") & Left(msjDetal, LimiteCaracter))
                If Cond_pago Then
                    Result = Impr_thfka.SendCmd("i" & Format(IntCarLin, "00") & Left("VENTA A CREDITO, Vence: " & FechaVence, LimiteCaracter))
                Else
                    Result = Impr_thfka.SendCmd("i" & Format(IntCarLin, "00") & Left("VENTA DE CONTADO", LimiteCaracter))
                End If
            End If

            System.Threading.Thread.Sleep(50)

            If PFNerror Then
                BIO_CancelTR()
                Return False
            End If
            For i = 0 To Imp1.Rows.Count - 1
                ' Any tax label other than IVA1, IVA2 or IVA3, including EXENTO or an unknown
                ' value, sends rate code 0.
                If Imp1.Item(5, i).Value = "EXENTO" Then
                    IVA = "0"
                ElseIf Imp1.Item(5, i).Value = "IVA1" Then
                    IVA = "1"
                ElseIf Imp1.Item(5, i).Value = "IVA2" Then
                    IVA = "2"
                ElseIf Imp1.Item(5, i).Value = "IVA3" Then
                    IVA = "3"
                Else
                    IVA = "0"
                End If
                preci = Imp1.Item(3, i).Value ', "0.00"
                ' PrecioU is kept only for the failure path below. For example, price 12.5 and
                ' quantity 2 give 25.
                PrecioU = preci * CDbl(Imp1.Item(0, i).Value)
                strCodi = Imp1.Item(2, i).Value

                If fis1 = True Then
                    ' With fis1 on, the code is put in front of the description between bars. For
                    ' example, code A1 and description Pan become "|A1|Pan".
                    strCodi = "|" & Imp1.Item(1, i).Value.ToString & "|" & Imp1.Item(2, i).Value
                End If

                ' A zero or negative quantity registers no sale; the text is sent as a comment
                ' line, and its result is neither checked nor retried.
                If CDbl(Imp1.Item(0, i).Value) <= 0 Then
                    Result = Impr_thfka.SendCmd("@" & Left(strCodi, CantImp))
                Else
                    txtPrecio = Format((preci), "0.00")
                    txtCant = Format(CDbl(Imp1.Item(0, i).Value), "0.000")


                    ' For example, rate 1, price 12.5 and quantity 2 give "GF+112.50||2.000||"
                    ' followed by the description, after Reemp and cut to 127 characters.
                    ComandoaEnviar = "G" & cMon & IVA & txtPrecio & "||" & txtCant & "||" & Left(Reemp(strCodi), CantImp)


                    IntNumLin = 0

                    result = Impr_thfka.SendCmd(ComandoaEnviar)
                    ' On success the loop sleeps once. When the send returned False the item is
                    ' sent again after each of up to 15 sleeps; if it still fails this reads the
                    ' status, cancels and returns False. On success the item loop goes on to the
                    ' next row.
                    Do
                        System.Threading.Thread.Sleep(50)
                        IntNumLin += 1
                        If Not result Then result = Impr_thfka.SendCmd(ComandoaEnviar)
                    Loop Until result Or IntNumLin = 15
                    If (IntNumLin = 15) And (Not result) Then
                        ' TotalWorkBs receives the amount of the line that could not be registered
                        ' (price times quantity) before the status is read and the document
                        ' cancelled.
                        TotalWorkBs = PrecioU
                        BIO_GetReadStatus()
                        BIO_StatusEstado()
                        BIO_CancelTR()
                        Return False

                    End If

                End If
                ' The continuation is sent for any quantity when fis3 is on, without passing
                ' through Reemp. For example, a 200-character text sends characters 128 to 200 as
                ' a comment line.
                If fis3 = True And strCodi.Length > CantImp Then result = Impr_thfka.SendCmd("@" & Mid(strCodi, CantImp + 1, CantImp))
                ' Each extra cell must hold at least one "|", because only the field after the
                ' first bar is printed. A non-empty value without a bar raises an index error that
                ' ends in the Catch block.
                If Imp1.Item(12, i).Value <> "" Then
                    Instr1 = Split(Imp1.Item(12, i).Value, "|")
                    result = Impr_thfka.SendCmd("@*** " & Left(Instr1(1), CantImp))
                End If
                If Imp1.Item(13, i).Value <> "" Then
                    Instr2 = Split(Imp1.Item(13, i).Value, "|")
                    result = Impr_thfka.SendCmd("@*** " & Left(Instr2(1), CantImp))
                End If
                If Imp1.Item(14, i).Value <> "" Then
                    Instr3 = Split(Imp1.Item(14, i).Value, "|")
                    result = Impr_thfka.SendCmd("@*** " & Left(Instr3(1), CantImp))
                End If
            Next

            '-------------------------------- RECARGO
            If Tot_Recargo > 0 Then
                ' The surcharge is sent as one exempt item with quantity "1". For example, prRec
                ' 10 and Tot_Recargo 5 give "GF+05.00||1||SERVICIO (10.00 %)". Its result is not
                ' checked.
                Rec_Porc = Format(prRec, "0.00")
                Recar_Factura = Format(Tot_Recargo, "0.00")
                CadenaLarga = "1"

                ComandoaEnviar = "G" & cMon & "0" & Recar_Factura & "||" & CadenaLarga & "||" & Left(Reemp("SERVICIO (" & Rec_Porc & " %)"), CantImp)
                result = Impr_thfka.SendCmd(ComandoaEnviar)
                System.Threading.Thread.Sleep(90)


            End If

            ' Command 3 follows all item and surcharge lines, and a failure here cancels the
            ' document.
            result = Impr_thfka.SendCmd("3")
            System.Threading.Thread.Sleep(50)
            If Not result Then
                BIO_CancelTR()
                Return False
            End If

            If fis5 = True Then
                'Codigo de barra para Referencia de Pedidos del Restaurant
                If SIcodigobarra = True Then
                    ' An empty barcode string is not sent, and the result of the barcode send is
                    ' not checked.
                    cod_barra = BIO_CodigoBarra(PedNum, "y")
                    If cod_barra <> "" Then result = Impr_thfka.SendCmd(cod_barra)
                End If
            End If

            '=================================================================================== desde aca
            If prdes > 0 Then
                ' The discount is a percentage sent after command 3. For example, prdes 10 sends
                ' "GP-*10.00", and a failure cancels the document; a zero or negative prdes sends
                ' nothing.
                Dim PDes As String = Format(CDbl(prdes), "0.00")
                result = Impr_thfka.SendCmd("GP-*" & PDes)
                Threading.Thread.Sleep(50)
                If Not result Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            If Len(nota1) > 2 Then
                InL += 1
                result = Impr_thfka.SendCmd("i" & Format(InL, "00") & Left(nota1, LimiteCaracter))

            End If
            ' FisMsgDynamic fills at most two footer lines of 40 characters each; characters past
            ' 80 are not printed.
            If FisMsgDynamic.Length > 2 Then
                InL += 1
                result = Impr_thfka.SendCmd("i" & Format(InL, "00") & Left(FisMsgDynamic.ToString, LimiteCaracter))

                If FisMsgDynamic.Length > LimiteCaracter Then
                    InL += 1
                    result = Impr_thfka.SendCmd("i" & Format(InL, "00") & Mid(FisMsgDynamic.ToString, LimiteCaracter + 1, LimiteCaracter))
                End If

            End If

            ' A credit sale closes the document with command 111. A cash sale is closed by
            ' BIO_MediosdePagos with the payment details and amounts, and its False result cancels
            ' the document.
            If Cond_pago Then
                result = Impr_thfka.SendCmd("111")
                Threading.Thread.Sleep(50)
                If Not result Then
                    BIO_CancelTR()
                    Return False
                End If

            Else
                If Not BIO_MediosdePagos(det_Pago, OtroLoco, Mipago1, MontoApagar) Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            ' Success depends only on the shared flag at this point, not on the results of the
            ' unchecked sends above.
            If PFNerror = False Then BIO_812_Legal = True : Exit Function

            '======================================================================================= hasta aca
            If (BIO_GetReadStatus() Or BIO_StatusEstado()) Then
                ' Otherwise the status is read again, the document is cancelled only if a helper
                ' reports a problem, and False is returned in both cases.
                BIO_CancelTR()
            End If
            BIO_812_Legal = False
        Catch ex As Exception
            ' Setting PFNerror here means that, while it stays True, the next call to either
            ' function stops at its opening check.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", vbCritical, "Error al facturar")

            BIO_CancelTR()
            PFNerror = True
            BIO_812_Legal = False
        End Try
    End Function

    ''' <summary>
    ''' The credit note takes the same grid layout and amounts as the invoice, plus serialprt1 for
    ''' the printer serial. Reference data comes from nota1 and nota2, and mensajeNuevo is printed
    ''' as footer text.
    ''' </summary>
    Friend Function BIO_812_LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double,
                              ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean,
                              ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String,
                              ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String,
                              ByVal OtroLoco As String, Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, nota1 As String, nota2 As String, serialprt1 As String) As Boolean

        Dim Imp1 As System.Windows.Forms.DataGridView = Obji
        Dim IntNumLin As Integer
        Dim CantImp As Integer

        Dim preci As Double
        Dim IVA As Char
        Dim strCodi As String
        Dim CadenaLarga As String
        Dim result As Boolean

        Dim i As Integer

        Dim txtCant As String
        Dim txtPrecio As String
        Dim Instr1 As String()
        Dim Instr2 As String()
        Dim Instr3 As String()

        Dim InL As Short
        Dim IntCarLin As Short
        Dim ComandoaEnviar As String
        Dim PrecioU As Double
        Dim Rec_Porc As String
        Dim Recar_Factura As String

        Dim cod_barra As String
        'desde aca-----------------------------------
        Dim cMon As String

        Dim LimiteCaracter As Integer

        If (BIO_GetReadStatus() Or BIO_StatusEstado()) Then
            PFNerror = True
        End If
        Threading.Thread.Sleep(100)
        If PFNerror Then
            BIO_CancelTR()
            BIO_812_LegNotaCr = False
            Exit Function
        End If

        Try

            'Cantidad de Caracteres por Linea
            CantImp = 127
            ' The "C+" prefix marks every item and surcharge line of this document as a
            ' credit-note line.
            cMon = "C+"
            'Cantidad de caracteres por linea para textos
            LimiteCaracter = 40

            'Imprimimos el Encabezado-----------------------------
            If clinti = "" Then
                ' Unlike the invoice, an empty name or id is replaced with "No Aplica", so the
                ' name and id commands are always sent. The name is sent before the id.
                clinti = "No Aplica"
            End If
            If cii = "" Then
                cii = "No Aplica"
            End If


            result = Impr_thfka.SendCmd("iS*" & Left(clinti, LimiteCaracter))
            If Not result Then
                BIO_CancelTR()
                Return False
            End If
            result = Impr_thfka.SendCmd("iR*" & Left(cii, 30))
            If Not result Then
                BIO_CancelTR()
                Return False
            End If


            ' The next three reference commands only set PFNerror on failure. The document is
            ' cancelled at the flag check after the address and phone lines, not immediately.
            If serialprt1 = "" Then serialprt1 = "No Aplica"
            ' Only the first 15 characters of nota1 are sent as the reference field.
            result = Impr_thfka.SendCmd("iF*" & Left(nota1, 15))
            If Not result Then
                PFNerror = True
            End If

            'Serial Impresora Fiscal
            result = Impr_thfka.SendCmd("iI*" & Left(serialprt1, 32))
            If Not result Then
                PFNerror = True
            End If

            ' The first 6 and the last 2 characters of nota2 are joined. For example, "ABCDEFGHIJ"
            ' gives "ABCDEFIJ", while "ABCDE" gives "ABCDEDE" because the parts overlap.
            result = Impr_thfka.SendCmd("iD*" & Left(nota2, 6) & Right(nota2, 2))
            If Not result Then
                PFNerror = True

            End If

            ' The address and phone lines are sent whatever the name and id were, numbered from 01
            ' as in the invoice.
            If diri <> vbNullString Then
                IntCarLin += 1
                result = Impr_thfka.SendCmd("i" & Format(IntCarLin, "00") & Left(diri, LimiteCaracter))
                If diri.Length > LimiteCaracter Then
                    IntCarLin += 1
                    result = Impr_thfka.SendCmd("i" & Format(IntCarLin, "00") & Mid(diri, LimiteCaracter + 1, LimiteCaracter))
                End If
            End If

            If tili <> vbNullString Then
                IntCarLin += 1
                result = Impr_thfka.SendCmd("i" & Format(IntCarLin, "00") & Left("Tlf: " & tili, LimiteCaracter))
            End If

            System.Threading.Thread.Sleep(50)


            If PFNerror Then
                BIO_CancelTR()
                Return False
            End If


            ' The item loop matches the invoice one: the same tax mapping, the comment line for
            ' zero or negative quantity, and a single send plus up to 15 retries for each sale
            ' line.
            For i = 0 To Imp1.Rows.Count - 1
                If Imp1.Item(5, i).Value = "EXENTO" Then
                    IVA = "0"
                ElseIf Imp1.Item(5, i).Value = "IVA1" Then
                    IVA = "1"
                ElseIf Imp1.Item(5, i).Value = "IVA2" Then
                    IVA = "2"
                ElseIf Imp1.Item(5, i).Value = "IVA3" Then
                    IVA = "3"
                Else
                    IVA = "0"
                End If
                preci = Imp1.Item(3, i).Value ', "0.00"
                PrecioU = preci * CDbl(Imp1.Item(0, i).Value)
                strCodi = Imp1.Item(2, i).Value

                If fis1 = True Then
                    strCodi = "|" & Imp1.Item(1, i).Value.ToString & "|" & Imp1.Item(2, i).Value
                End If

                If CDbl(Imp1.Item(0, i).Value) <= 0 Then
                    result = Impr_thfka.SendCmd("@" & Left(strCodi, CantImp))
                Else
                    txtPrecio = Format((preci), "0.00")
                    txtCant = Format(CDbl(Imp1.Item(0, i).Value), "0.000")


                    ' For example, rate 0, price 8 and quantity 1 give "GC+08.00||1.000||"
                    ' followed by the description.
                    ComandoaEnviar = "G" & cMon & IVA & txtPrecio & "||" & txtCant & "||" & Left(Reemp(strCodi), CantImp)


                    IntNumLin = 0
                    result = Impr_thfka.SendCmd(ComandoaEnviar)
                    Do
                        System.Threading.Thread.Sleep(50)
                        IntNumLin += 1
                        If Not result Then result = Impr_thfka.SendCmd(ComandoaEnviar)
                    Loop Until result Or IntNumLin = 15
                    If (IntNumLin = 15) And (Not result) Then
                        ' A line that still fails after the retries leaves its amount in
                        ' TotalWorkBs, reads the status and cancels the credit note.
                        TotalWorkBs = PrecioU
                        BIO_GetReadStatus()
                        BIO_StatusEstado()
                        BIO_CancelTR()
                        Return False

                    End If

                End If
                If fis3 = True And strCodi.Length > CantImp Then result = Impr_thfka.SendCmd("@" & Mid(strCodi, CantImp + 1, CantImp))
                ' As in the invoice, each non-empty extra cell needs a "|", or the index error
                ' ends in the Catch block.
                If Imp1.Item(12, i).Value <> "" Then
                    Instr1 = Split(Imp1.Item(12, i).Value, "|")
                    result = Impr_thfka.SendCmd("@*** " & Left(Instr1(1), CantImp))
                End If
                If Imp1.Item(13, i).Value <> "" Then
                    Instr2 = Split(Imp1.Item(13, i).Value, "|")
                    result = Impr_thfka.SendCmd("@*** " & Left(Instr2(1), CantImp))
                End If
                If Imp1.Item(14, i).Value <> "" Then
                    Instr3 = Split(Imp1.Item(14, i).Value, "|")
                    result = Impr_thfka.SendCmd("@*** " & Left(Instr3(1), CantImp))
                End If
            Next


            '-------------------------------- RECARGO
            If Tot_Recargo > 0 Then
                ' The surcharge is sent as an exempt "C+" item with quantity "1", and its result
                ' is not checked.
                Rec_Porc = Format(prRec, "0.00")
                Recar_Factura = Format(Tot_Recargo, "0.00")
                CadenaLarga = "1"

                ComandoaEnviar = "G" & cMon & "0" & Recar_Factura & "||" & CadenaLarga & "||" & Left(Reemp("SERVICIO (" & Rec_Porc & " %)"), CantImp)
                result = Impr_thfka.SendCmd(ComandoaEnviar)
                System.Threading.Thread.Sleep(90)


            End If

            ' Command 3 follows the item lines; a failure cancels the credit note before any
            ' barcode, discount or footer is sent.
            result = Impr_thfka.SendCmd("3")
            System.Threading.Thread.Sleep(50)
            If Not result Then
                BIO_CancelTR()
                Return False
            End If

            If fis5 = True Then
                'Codigo de barra para Referencia de Pedidos del Restaurant
                If SIcodigobarra = True Then
                    cod_barra = BIO_CodigoBarra(PedNum, "y")
                    If cod_barra <> "" Then result = Impr_thfka.SendCmd(cod_barra)
                End If
            End If

            '=================================================================================== desde aca
            If prdes > 0 Then
                ' The percentage discount uses the same "GP-*" command and the same two-decimal
                ' format as the invoice.
                Dim PDes As String = Format(CDbl(prdes), "0.00")
                result = Impr_thfka.SendCmd("GP-*" & PDes)
                Threading.Thread.Sleep(50)
                If Not result Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            If mensajeNuevo.Length > 2 Then
                InL += 1
                result = Impr_thfka.SendCmd("i" & Format(InL, "00") & Left(mensajeNuevo, LimiteCaracter))

            End If


            ' The credit note closes the same way as the invoice: command 111 on credit, otherwise
            ' BIO_MediosdePagos, and cancellation on failure.
            If Cond_pago Then
                result = Impr_thfka.SendCmd("111")
                Threading.Thread.Sleep(50)
                If Not result Then
                    BIO_CancelTR()
                    Return False
                End If

            Else
                If Not BIO_MediosdePagos(det_Pago, OtroLoco, Mipago1, MontoApagar) Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            ' A failed reference command sets PFNerror, but the document is already cancelled
            ' earlier in that case, so a True flag here comes from the shared calls.
            If PFNerror = False Then BIO_812_LegNotaCr = True : Exit Function

            '======================================================================================= hasta aca
            If (BIO_GetReadStatus() Or BIO_StatusEstado()) Then
                BIO_CancelTR()
            End If
            BIO_812_LegNotaCr = False
        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", vbCritical, "Error al facturar")

            BIO_CancelTR()
            ' As in the invoice, this flag blocks later calls at their opening check while it
            ' stays True.
            PFNerror = True
            BIO_812_LegNotaCr = False
        End Try
    End Function

End Class
