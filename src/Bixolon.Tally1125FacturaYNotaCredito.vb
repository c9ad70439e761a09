' Prints a sales invoice and a credit note on a fiscal printer by sending text commands through
' Impr_thfka.SendCmd, with line items read from a DataGridView passed in as Object. Both functions
' use the same sequence: check printer status and the shared PFNerror flag, send the customer
' header, send one item command per grid row plus optional comment lines, add an optional
' surcharge item, send the closing command "3", then an optional barcode, a global discount,
' footer lines and the payment. A failed check on a critical command calls BIO_CancelTR and
' returns False. An exception shows a message box, cancels the document and leaves PFNerror set.
Imports TfhkaNet.IF
Imports System.IO.Ports
Imports System.Data.SqlClient

Partial Public Class Bixolon
    ''' <summary>
    ''' Returns True only when no checked command failed and PFNerror is still False at the end.
    ''' Grid columns used: 0 quantity, 1 is prepended when fis1 is set, 2 description, 3 price, 5
    ''' tax label, and 12 to 14 hold optional "x|text" notes.
    ''' </summary>
    Friend Function Tas_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double,
                              ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String) As Boolean


        ' This assignment sits outside the Try block, so an Obji that is not a DataGridView throws
        ' to the caller and no cancel command is sent.
        Dim DgvFacturasDinamic As DataGridView = Obji

        ' C_MAXNCAR caps description text in item and "@" comment commands at 118 characters.
        Dim C_MAXNCAR As Integer = 118
        ' "F+" goes right after "G" in every item command, including the surcharge item. The
        ' credit note uses "C+" instead.
        Dim C_RELLENO As String = "F+"

        ' Or evaluates both sides, so both status queries always run. If either returns True,
        ' PFNerror is set. A PFNerror left True by an earlier call also stops the document here.
        If BIO_GetReadStatus() = True Or BIO_StatusEstado() = True Then
            PFNerror = True
        End If
        ' Pauses 100 ms between the status queries and the flag test. After a cancel, nothing is
        ' sent.
        System.Threading.Thread.Sleep(100)
        If PFNerror = True Then
            BIO_CancelTR()
            Tas_Legal = False
            Exit Function
        End If

        Try

            ' Header and footer lines are at most 39 characters. The fiscal name gets 39 - 13 = 26
            ' characters in the "iS*" command.
            Dim C_MAXCARGOS As Integer = 39

            Dim CiCliente, IncipiCliente As Boolean
            Dim impuestoItem As Char
            Dim LineaEncabezado As Short
            Dim LineaPie As Short
            Dim PagoCredito As String
            Dim ip As Integer
            Dim DescProd As String

            ' For strings, <> Nothing also treats "" as empty. If either the name or the ID is
            ' missing, the whole customer block is skipped, including address and phone.
            If clinti <> Nothing And cii <> Nothing Then
                ' The ID is cut to 30 characters. A rejected ID or name cancels the document.
                CiCliente = Impr_thfka.SendCmd("iR*" & Left(cii, 30))
                If CiCliente = False Then
                    'Cancelar el documento
                    BIO_CancelTR()
                    Tas_Legal = False
                    Exit Function
                End If
                IncipiCliente = Impr_thfka.SendCmd("iS*" & Left(clinti, C_MAXCARGOS - 13))
                If IncipiCliente = False Then
                    'Cancelar el documento
                    BIO_CancelTR()
                    Tas_Legal = False
                    Exit Function
                End If

                'Nombre Fiscal
                If clinti.Length > (C_MAXCARGOS - 13) Then
                    IncipiCliente = Impr_thfka.SendCmd("i00" & Mid$(UCase(clinti), C_MAXCARGOS - 13 + 1, C_MAXCARGOS))

                End If

                If diri <> Nothing Then
                    LineaEncabezado += 1
                    CiCliente = Impr_thfka.SendCmd("i" & Format(LineaEncabezado, "00") & Left(diri, C_MAXCARGOS))
                    If diri.Length > C_MAXCARGOS Then
                        LineaEncabezado += 1
                        CiCliente = Impr_thfka.SendCmd("i" & Format(LineaEncabezado, "00") & Mid(diri, C_MAXCARGOS + 1, C_MAXCARGOS))
                    End If
                End If
                If tili <> Nothing Then
                    LineaEncabezado += 1
                    CiCliente = Impr_thfka.SendCmd("i" & Format(LineaEncabezado, "00") & Left("Tlf: " & tili, C_MAXCARGOS))
                End If
            End If
            ' The header sends above do not set PFNerror, so this test sees only the flag's value
            ' from outside this block.
            System.Threading.Thread.Sleep(50)
            If PFNerror = True Then
                'Cancelar el documento
                BIO_CancelTR()
                Tas_Legal = False
                Exit Function
            End If

            '----------------------- RECORRO EL GRID
            For ip = 0 To DgvFacturasDinamic.Rows.Count - 1

                ' An unknown or empty tax label falls back to "0", the same code as EXENTO.
                If DgvFacturasDinamic.Item(5, ip).Value = "EXENTO" Then
                    impuestoItem = "0"c
                ElseIf DgvFacturasDinamic.Item(5, ip).Value = "IVA1" Then
                    impuestoItem = "1"c
                ElseIf DgvFacturasDinamic.Item(5, ip).Value = "IVA2" Then
                    impuestoItem = "2"c
                ElseIf DgvFacturasDinamic.Item(5, ip).Value = "IVA3" Then
                    impuestoItem = "3"c
                Else
                    impuestoItem = "0"c
                End If

                Dim CantidadProdPara As Double 'valor del producto por la cantidad, para mostrar total por item
                Dim PrecioProducto As Double
                ' The price cell is converted to Double implicitly. A non-numeric value throws and
                ' is handled by the Catch below.
                PrecioProducto = DgvFacturasDinamic.Item(3, ip).Value
                ' The line amount is only used if the item is finally rejected, when it is copied
                ' into TotalWorkBs.
                CantidadProdPara = PrecioProducto * CDbl(DgvFacturasDinamic.Item(0, ip).Value)

                'lIneas items nuevo modificacion
                DescProd = DgvFacturasDinamic.Item(2, ip).Value
                ' With fis1 set, the description becomes "|" + column 1 + "|" + column 2. Example:
                ' "A12" and "ARROZ" give "|A12|ARROZ".
                If fis1 = True Then
                    DescProd = "|" & DgvFacturasDinamic.Item(1, ip).Value.ToString & "|" & DgvFacturasDinamic.Item(2, ip).Value
                End If
                ' Rows with quantity zero or less are printed as an "@" text line, not as a sale
                ' item.
                If CDbl(DgvFacturasDinamic.Item(0, ip).Value) <= 0 Then
                    CiCliente = Impr_thfka.SendCmd("@" & Left(DescProd, C_MAXNCAR))
                Else
                    Dim TOTAL As String = Format(PrecioProducto, "0.00")
                    Dim MTCANTIDAD As String = Format(CDbl(DgvFacturasDinamic.Item(0, ip).Value), "0.000")
                    ' The command is "G", the prefix, the tax code, the price as "0.00", "||", the
                    ' quantity as "0.000", "||", then the Reemp-processed description cut to 118.
                    ' Example: IVA1, price 12.5, quantity 2 gives "GF+112.50||2.000||ARROZ".
                    ' Format uses the current culture's decimal separator.
                    Dim ItemIngre As String = "G" & C_RELLENO & impuestoItem & TOTAL & "||" & MTCANTIDAD & "||" + Left(Reemp(DescProd), C_MAXNCAR) 'BIXOLON
                    '##### EN EL ETHERNET PREGUNTO POR EL ACK PARA SABER SI LA ENTRADA FUE EXITOSA #####
                    Dim tries As Integer = 0
                    CiCliente = Impr_thfka.SendCmd(ItemIngre)
                    ' The loop body runs at least once, so even a successful send waits 50 ms. A
                    ' failing item is resent up to 15 more times, for 16 attempts in all, about
                    ' 750 ms.
                    Do
                        System.Threading.Thread.Sleep(50)
                        tries = tries + 1
                        If CiCliente = False Then CiCliente = Impr_thfka.SendCmd(ItemIngre)
                    Loop While (CiCliente = False And tries <> 15)
                    ' The document is cancelled only when the last resend also failed. A success
                    ' on the fifteenth resend carries on even though tries equals 15.
                    If tries = 15 And CiCliente = False Then
                        ' The status queries run before the cancel so the printer state is read
                        ' while the document is still open.
                        TotalWorkBs = CantidadProdPara
                        BIO_GetReadStatus()
                        BIO_StatusEstado()
                        BIO_CancelTR()
                        Tas_Legal = False
                        Exit Function
                    End If
                End If
                ' With fis3 set, characters 119–236 of the description (before Reemp) are printed
                ' as one extra "@" line. Anything longer is dropped.
                If fis3 = True And DescProd.Length > C_MAXNCAR Then
                    CiCliente = Impr_thfka.SendCmd("@" & Mid(DescProd, (C_MAXNCAR + 1), C_MAXNCAR))
                End If

                ' Only the text after the first "|" is printed, prefixed by "*** ". A non-empty
                ' cell with no "|" makes index 1 out of range, which goes to the Catch and cancels
                ' the document. Nothing compares equal to "", so null cells are skipped.
                If DgvFacturasDinamic.Item(12, ip).Value <> "" Then
                    Dim tokesRete() As String
                    tokesRete = Split(DgvFacturasDinamic.Item(12, ip).Value, "|", , vbBinaryCompare)
                    CiCliente = Impr_thfka.SendCmd("@*** " & Left(tokesRete(1), C_MAXNCAR))
                End If

                If DgvFacturasDinamic.Item(13, ip).Value <> "" Then
                    Dim tokesProme() As String
                    tokesProme = Split(DgvFacturasDinamic.Item(13, ip).Value, "|", , vbBinaryCompare)
                    CiCliente = Impr_thfka.SendCmd("@*** " & Left(tokesProme(1), C_MAXNCAR))
                End If

                If DgvFacturasDinamic.Item(14, ip).Value <> "" Then
                    Dim tokesDescInd() As String
                    tokesDescInd = Split(DgvFacturasDinamic.Item(14, ip).Value, "|", , vbBinaryCompare)
                    CiCliente = Impr_thfka.SendCmd("@*** " & Left(tokesDescInd(1), C_MAXNCAR))
                End If
            Next
            '----------------------- RECORRO EL GRID

            'TOTALES Y SUB-TOTALES Line & Total Discount

            Dim MontoRecargado As String
            Dim porcentajeRecargado As String
            Dim CodImpuestoRecargo As String
            Dim ItemIngRec As String

            ' The surcharge is sent as an extra item with tax code "0" and Tot_Recargo in the
            ' price slot. It has "1" in the quantity slot and prRec in the description. Example:
            ' prRec 10 and Tot_Recargo 25 give "GF+025.00||1||SERVICIO (10.00 %)". This result is
            ' not checked.
            If Tot_Recargo > 0 Then
                MontoRecargado = Format(prRec, "0.00") '% de Recargo
                porcentajeRecargado = Format(Tot_Recargo, "0.00") 'Monto del Recargo
                CodImpuestoRecargo = "1" 'Impuesto 1
                ItemIngRec = "G" & C_RELLENO & "0" & porcentajeRecargado & "||" & CodImpuestoRecargo & "||" + Left(Reemp("SERVICIO" & " (" & MontoRecargado & " %)"), C_MAXNCAR)
                CiCliente = Impr_thfka.SendCmd(ItemIngRec)
                System.Threading.Thread.Sleep(90)
            End If

            'TOTAL DE FACTURA CERRAR EL DOCUMENTO
            CiCliente = Impr_thfka.SendCmd("3")
            System.Threading.Thread.Sleep(50)
            ' If the closing command "3" is rejected, the document is cancelled. The barcode,
            ' discount, footer and payment commands are all sent after this command.
            If CiCliente = False Then
                'Cancelar el documento
                BIO_CancelTR()
                Tas_Legal = False
                Exit Function
            End If


            ' A barcode is sent only when both fis5 and SIcodigobarra are set. An empty string
            ' from BIO_CodigoBarra means nothing is sent.
            If fis5 = True Then
                If SIcodigobarra = True Then
                    Dim STRnum As String = BIO_CodigoBarra(PedNum, "y")
                    If STRnum <> "" Then
                        CiCliente = Impr_thfka.SendCmd(STRnum)
                    End If
                End If
            End If

            ' The global discount uses prdes, formatted with two decimals. Example: 5 gives
            ' "GP-*5.00". Tot_Desc is not part of the command. A rejection cancels the document.
            If prdes > 0 Then
                'DESCUENTO AL TOTAL DE LA FACTURA
                Dim TotDescValido As String = Format(prdes, "0.00")

                CiCliente = Impr_thfka.SendCmd("GP-*" & TotDescValido)
                System.Threading.Thread.Sleep(90)
                If CiCliente = False Then
                    'Cancelar el documento
                    BIO_CancelTR()
                    Tas_Legal = False
                    Exit Function

                End If
            End If

            'MEDIOS DE PAGOS.


            PagoCredito = "CONTADO"
            ' On credit, the due-date text is cut so the whole phrase fits 39 characters.
            If Cond_pago = True Then
                PagoCredito = Left("CREDITO, Vence: " & FechaVence, C_MAXCARGOS)
            End If

            'Atributos de la Factura Después del Pago  maximo de lines "20"
            Dim auxiliarcampos As String = ""
            auxiliarcampos = "Pedido: " & PedNum & " " & PagoCredito & " "
            LineaPie = LineaPie + 1
            CiCliente = Impr_thfka.SendCmd("i" & Format(LineaPie, "00") & Left(auxiliarcampos, C_MAXCARGOS))

            ' vendedor and mensajeNuevo must not be Nothing, because reading Length on Nothing
            ' throws and ends in the Catch. Values of two characters or fewer are skipped.
            If vendedor.Length > 2 Then
                LineaPie = LineaPie + 1
                CiCliente = Impr_thfka.SendCmd("i" & Format(LineaPie, "00") & Left("Vendedor: " & vendedor, C_MAXCARGOS))
            End If
            auxiliarcampos = ""
            ' Bultos text is cut to 15 characters plus a space, and transport text to 39 - 16 =
            ' 23, so the combined line fits exactly 39.
            If CajasBul <> Nothing Then auxiliarcampos = Left("Bultos: " & CajasBul, 15) & " "
            If Transporte <> "" Then auxiliarcampos += Left("Transp: " & Transporte, C_MAXCARGOS - 16)
            ' A length over 1 means at least one of the two parts was added. The bultos part alone
            ' is already at least 9 characters.
            If auxiliarcampos.Length > 1 Then
                LineaPie = LineaPie + 1
                CiCliente = Impr_thfka.SendCmd("i" & Format(LineaPie, "00") & Left(auxiliarcampos, C_MAXCARGOS))
            End If

            'Mensaje adicional.------------------------- Msg Nuevo 
            If mensajeNuevo.Length > 2 Then
                ' The extra message is uppercased and cut to one 39-character footer line.
                LineaPie += 1
                CiCliente = Impr_thfka.SendCmd("i" & Format(LineaPie, "00") & Left(mensajeNuevo.ToUpper, C_MAXCARGOS))
            End If

            ' FisMsgDynamic uses up to two footer lines: characters 1–39, then 40–78. Anything
            ' longer is not printed.
            If FisMsgDynamic.Length > 2 Then
                LineaPie += 1
                CiCliente = Impr_thfka.SendCmd("i" & Format(LineaPie, "00") & Left(FisMsgDynamic.ToString, C_MAXCARGOS))
                If FisMsgDynamic.Length > C_MAXCARGOS Then
                    LineaPie += 1
                    CiCliente = Impr_thfka.SendCmd("i" & Format(LineaPie, "00") & Mid(FisMsgDynamic.ToString, C_MAXCARGOS + 1, C_MAXCARGOS))
                End If
            End If

            ' A credit sale sends "111" instead of a payment breakdown. A cash sale delegates
            ' payments to BIO_MediosdePagos, and a False result from it cancels the document.
            If Cond_pago = True Then
                CiCliente = Impr_thfka.SendCmd("111")
                System.Threading.Thread.Sleep(50)
                If CiCliente = False Then
                    'Cancelar el documento
                    BIO_CancelTR()
                    Tas_Legal = False
                    Exit Function
                End If
            Else
                If BIO_MediosdePagos(det_Pago, OtroLoco, Mipago1, MontoApagar) = False Then
                    BIO_CancelTR()
                    Tas_Legal = False
                    Exit Function
                End If
            End If

            ' If PFNerror was set elsewhere during the run, the result is False. A cancel is sent
            ' only when a status query still reports a problem.
            If PFNerror = False Then
                Tas_Legal = True
            Else
                If BIO_GetReadStatus() = True Or BIO_StatusEstado() = True Then
                    BIO_CancelTR()
                End If
                Tas_Legal = False
            End If
        Catch ex As Exception
            ' Setting PFNerror here makes later calls cancel right at their first check until
            ' other code clears the flag.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Tas_Legal = False
        End Try

    End Function

    'NOTAS DE CREDITO * PRINTER WP-D250
    Friend Function Tas_LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double,
                              ByVal Cond_pago As Boolean, ByVal clinti As String, _
                              ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, _
                              ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, _
                              ByVal nota2 As String, ByVal serialprt1 As String) As Boolean


        ' Tas_LegNotaCr follows Tas_Legal step for step, with these differences: the customer ID
        ' and name are always sent, and the affected-invoice data is added. The address has no
        ' overflow line, and FisMsgDynamic is not printed.
        Dim DgvFacturasDinamic As DataGridView = Obji

        Dim C_MAXNCAR As Integer = 118
        ' "C+" replaces "F+" in every item command, including the surcharge item.
        Dim C_RELLENO As String = "C+"

        If BIO_GetReadStatus() = True Or BIO_StatusEstado() = True Then
            PFNerror = True
        End If
        System.Threading.Thread.Sleep(100)
        If PFNerror = True Then
            BIO_CancelTR()
            Tas_LegNotaCr = False
            Exit Function
        End If
        
        Try

            Dim C_MAXCARGOS As Integer = 39

            Dim CiCliente, IncipiCliente As Boolean
            Dim impuestoItem As Char
            Dim LineaEncabezado As Short
            Dim LineaPie As Short

            Dim PagoCredito As String

            Dim ip As Integer
            Dim DescProd As String


            ' Empty or Nothing values become "No Aplica", so the "iR*" and "iS*" commands are
            ' always sent for a credit note.
            If clinti = "" Then
                clinti = "No Aplica"
            End If
            If cii = "" Then
                cii = "No Aplica"
            End If

            CiCliente = Impr_thfka.SendCmd("iR*" & Left(cii, 30))
            If CiCliente = False Then
                'Cancelar el documento
                BIO_CancelTR()
                Tas_LegNotaCr = False
                Exit Function
            End If

            'Nombre Fiscal
            IncipiCliente = Impr_thfka.SendCmd("iS*" & Left(clinti, C_MAXCARGOS - 13))
            If IncipiCliente = False Then
                'Cancelar el documento
                BIO_CancelTR()
                Tas_LegNotaCr = False
                Exit Function
            End If

            If clinti.Length > (C_MAXCARGOS - 13) Then
                IncipiCliente = Impr_thfka.SendCmd("i00" & Mid$(UCase(clinti), C_MAXCARGOS - 13 + 1, C_MAXCARGOS))

            End If

            ' An empty serial is sent as "N/A".
            If serialprt1 = "" Then
                serialprt1 = "N/A"
            End If
            'Datos adicionales: Factura Afectada | Fecha de la Factura | Serial de Impresora Fiscal
            CiCliente = Impr_thfka.SendCmd("iF*" & Left(nota1, 15))
            ' Failures of these three commands do not cancel at once. They set PFNerror, and the
            ' check after the phone line turns that into a cancel.
            If CiCliente = False Then PFNerror = True
            ' From nota2, characters 1–6 and the last 2 are sent. For a 10-character value,
            ' characters 7–8 are dropped. nota1 is cut to 15 characters and the serial to 32.
            CiCliente = Impr_thfka.SendCmd("iD*" & Left(nota2, 6) & Microsoft.VisualBasic.Right(nota2, 2))
            If CiCliente = False Then PFNerror = True
            CiCliente = Impr_thfka.SendCmd("iI*" & Left(serialprt1, 32))
            If CiCliente = False Then PFNerror = True


            ' The address is cut to a single 39-character line. Unlike the invoice, no second
            ' address line is sent.
            If diri <> Nothing Then
                LineaEncabezado += 1
                CiCliente = Impr_thfka.SendCmd("i" & Format(LineaEncabezado, "00") & Left(diri, C_MAXCARGOS))
            End If
            If tili <> Nothing Then
                LineaEncabezado += 1
                CiCliente = Impr_thfka.SendCmd("i" & Format(LineaEncabezado, "00") & Left("Tlf: " & tili, C_MAXCARGOS))
            End If

            System.Threading.Thread.Sleep(50)
            ' This is the first point where a failed "iF*", "iD*" or "iI*" command stops the
            ' document.
            If PFNerror = True Then
                'Cancelar el documento
                BIO_CancelTR()
                Tas_LegNotaCr = False
                Exit Function
            End If

            '----------------------- RECORRO EL GRID
            For ip = 0 To DgvFacturasDinamic.Rows.Count - 1

                ' Same tax mapping as the invoice: an unknown label is sent as "0".
                If DgvFacturasDinamic.Item(5, ip).Value = "EXENTO" Then
                    impuestoItem = "0"c
                ElseIf DgvFacturasDinamic.Item(5, ip).Value = "IVA1" Then
                    impuestoItem = "1"c
                ElseIf DgvFacturasDinamic.Item(5, ip).Value = "IVA2" Then
                    impuestoItem = "2"c
                ElseIf DgvFacturasDinamic.Item(5, ip).Value = "IVA3" Then
                    impuestoItem = "3"c
                Else
                    impuestoItem = "0"c
                End If

                Dim CantidadProdPara As Double 'valor del producto por la cantidad, para mostrar total por item
                Dim PrecioProducto As Double
                PrecioProducto = DgvFacturasDinamic.Item(3, ip).Value
                CantidadProdPara = PrecioProducto * CDbl(DgvFacturasDinamic.Item(0, ip).Value)


                'lIneas items nuevo modificacion
                DescProd = DgvFacturasDinamic.Item(2, ip).Value
                If fis1 = True Then
                    DescProd = "|" & DgvFacturasDinamic.Item(1, ip).Value.ToString & "|" & DgvFacturasDinamic.Item(2, ip).Value
                End If
                ' Quantity zero or less prints a text line. Otherwise the item is built as in the
                ' invoice, but with the "C+" prefix.
                If CDbl(DgvFacturasDinamic.Item(0, ip).Value) <= 0 Then
                    CiCliente = Impr_thfka.SendCmd("@" & Left(DescProd, C_MAXNCAR))
                Else
                    Dim TOTAL As String = Format(PrecioProducto, "0.00")
                    Dim MTCANTIDAD As String = Format(CDbl(DgvFacturasDinamic.Item(0, ip).Value), "0.000")
                    Dim ItemIngre As String = "G" & C_RELLENO & impuestoItem & TOTAL & "||" & MTCANTIDAD & "||" + Left(Reemp(DescProd), C_MAXNCAR) 'BIXOLON
                    '##### EN EL ETHERNET PREGUNTO POR EL ACK PARA SABER SI LA ENTRADA FUE EXITOSA #####
                    Dim tries As Integer = 0
                    CiCliente = Impr_thfka.SendCmd(ItemIngre)
                    ' Same retry as the invoice: one send plus up to 15 resends 50 ms apart.
                    Do
                        System.Threading.Thread.Sleep(50)
                        tries = tries + 1
                        If CiCliente = False Then CiCliente = Impr_thfka.SendCmd(ItemIngre)
                    Loop While (CiCliente = False And tries <> 15)
                    If tries = 15 And CiCliente = False Then
                        ' The failed line amount goes to TotalWorkBs before the status queries and
                        ' the cancel.
                        TotalWorkBs = CantidadProdPara
                        BIO_GetReadStatus()
                        BIO_StatusEstado()
                        BIO_CancelTR()
                        Tas_LegNotaCr = False
                        Exit Function
                    End If
                End If
                ' With fis3 set, description overflow beyond 118 characters is printed as one
                ' extra "@" line.
                If fis3 = True And DescProd.Length > C_MAXNCAR Then
                    CiCliente = Impr_thfka.SendCmd("@" & Mid(DescProd, (C_MAXNCAR + 1), C_MAXNCAR))
                End If

                ' Notes in columns 12–14 need a "|" separator. Otherwise the index error ends in
                ' the Catch.
                If DgvFacturasDinamic.Item(12, ip).Value <> "" Then
                    Dim tokesRete() As String
                    tokesRete = Split(DgvFacturasDinamic.Item(12, ip).Value, "|", , vbBinaryCompare)
                    CiCliente = Impr_thfka.SendCmd("@*** " & Left(tokesRete(1), C_MAXNCAR))
                End If

                If DgvFacturasDinamic.Item(13, ip).Value <> "" Then
                    Dim tokesProme() As String
                    tokesProme = Split(DgvFacturasDinamic.Item(13, ip).Value, "|", , vbBinaryCompare)
                    CiCliente = Impr_thfka.SendCmd("@*** " & Left(tokesProme(1), C_MAXNCAR))
                End If

                If DgvFacturasDinamic.Item(14, ip).Value <> "" Then
                    Dim tokesDescInd() As String
                    tokesDescInd = Split(DgvFacturasDinamic.Item(14, ip).Value, "|", , vbBinaryCompare)
                    CiCliente = Impr_thfka.SendCmd("@*** " & Left(tokesDescInd(1), C_MAXNCAR))
                End If
            Next
            '----------------------- RECORRO EL GRID

            'TOTALES Y SUB-TOTALES Line & Total Discount

            Dim MontoRecargado As String
            Dim porcentajeRecargado As String
            Dim CodImpuestoRecargo As String
            Dim ItemIngRec As String

            ' The surcharge item has the same layout as in the invoice but with the "C+" prefix.
            ' Its result is not checked.
            If Tot_Recargo > 0 Then
                MontoRecargado = Format(prRec, "0.00") '% de Recargo
                porcentajeRecargado = Format(Tot_Recargo, "0.00") 'Monto del Recargo
                CodImpuestoRecargo = "1" 'Impuesto 1
                ItemIngRec = "G" & C_RELLENO & "0" & porcentajeRecargado & "||" & CodImpuestoRecargo & "||" + Left(Reemp("SERVICIO" & " (" & MontoRecargado & " %)"), C_MAXNCAR)
                CiCliente = Impr_thfka.SendCmd(ItemIngRec)
                System.Threading.Thread.Sleep(90)
            End If

            'TOTAL DE FACTURA CERRAR EL DOCUMENTO
            CiCliente = Impr_thfka.SendCmd("3")
            System.Threading.Thread.Sleep(50)
            ' A rejected closing command "3" cancels the credit note.
            If CiCliente = False Then
                'Cancelar el documento
                BIO_CancelTR()
                Tas_LegNotaCr = False
                Exit Function
            End If


            ' The barcode requires both fis5 and SIcodigobarra, plus a non-empty command from
            ' BIO_CodigoBarra.
            If fis5 = True Then
                If SIcodigobarra = True Then
                    Dim STRnum As String = BIO_CodigoBarra(PedNum, "y")
                    If STRnum <> "" Then
                        CiCliente = Impr_thfka.SendCmd(STRnum)
                    End If
                End If
            End If

            ' The discount command is sent after the close, as in the invoice. A rejection cancels
            ' the document.
            If prdes > 0 Then
                'DESCUENTO AL TOTAL DE LA FACTURA
                Dim TotDescValido As String = Format(prdes, "0.00")
                CiCliente = Impr_thfka.SendCmd("GP-*" & TotDescValido)
                System.Threading.Thread.Sleep(90)
                If CiCliente = False Then
                    'Cancelar el documento
                    BIO_CancelTR()
                    Tas_LegNotaCr = False
                    Exit Function
                End If
            End If

            'MEDIOS DE PAGOS.

            PagoCredito = "CONTADO"
            If Cond_pago = True Then
                PagoCredito = Left("CREDITO, Vence: " & FechaVence, C_MAXCARGOS)
            End If

            'Atributos de la Factura Después del Pago  maximo de lines "20"
            Dim auxiliarcampos As String = ""
            auxiliarcampos = "Pedido: " & PedNum & " " & PagoCredito & " "
            LineaPie = LineaPie + 1
            CiCliente = Impr_thfka.SendCmd("i" & Format(LineaPie, "00") & Left(auxiliarcampos, C_MAXCARGOS))

            If vendedor.Length > 2 Then
                LineaPie = LineaPie + 1
                CiCliente = Impr_thfka.SendCmd("i" & Format(LineaPie, "00") & Left("Vendedor: " & vendedor, C_MAXCARGOS))
            End If
            auxiliarcampos = ""
            ' Bultos (15 characters plus a space) and transport (23 characters) share one
            ' 39-character footer line.
            If CajasBul <> Nothing Then auxiliarcampos = Left("Bultos: " & CajasBul, 15) & " "
            If Transporte <> "" Then auxiliarcampos += Left("Transp: " & Transporte, C_MAXCARGOS - 16)
            If auxiliarcampos.Length > 1 Then
                LineaPie = LineaPie + 1
                CiCliente = Impr_thfka.SendCmd("i" & Format(LineaPie, "00") & Left(auxiliarcampos, C_MAXCARGOS))
            End If
            'Mensaje adicional.------------------------- Msg Nuevo 
            If mensajeNuevo.Length > 2 Then
                LineaPie += 1
                CiCliente = Impr_thfka.SendCmd("i" & Format(LineaPie, "00") & Left(mensajeNuevo.ToUpper, C_MAXCARGOS))
            End If

            ' Credit sends "111". Otherwise BIO_MediosdePagos must succeed, or the credit note is
            ' cancelled.
            If Cond_pago = True Then
                CiCliente = Impr_thfka.SendCmd("111")
                System.Threading.Thread.Sleep(50)
                If CiCliente = False Then
                    'Cancelar el documento
                    BIO_CancelTR()
                    Tas_LegNotaCr = False
                    Exit Function
                End If
            Else
                If BIO_MediosdePagos(det_Pago, OtroLoco, Mipago1, MontoApagar) = False Then
                    BIO_CancelTR()
                    Tas_LegNotaCr = False
                    Exit Function
                End If
            End If

            ' PFNerror set during the run gives False. A cancel is sent only when a status query
            ' still reports a problem.
            If PFNerror = False Then
                Tas_LegNotaCr = True
            Else
                If BIO_GetReadStatus() = True Or BIO_StatusEstado() = True Then
                    BIO_CancelTR()
                End If
                Tas_LegNotaCr = False
            End If
        Catch ex As Exception
            ' Any exception cancels the credit note and leaves PFNerror set for the next call's
            ' initial check.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Tas_LegNotaCr = False
        End Try

    End Function
End Class
