' Prints credit and debit notes on the fiscal printer by sending command strings one at a time
' through impr_thfka.SendCmd. Each function first checks printer status and the class-level
' PFNerror flag. It then sends the customer and affected-invoice fields, turns each DataGridView
' row into an item command, adds an optional surcharge line and totals. After the total it sends
' an optional barcode, a percentage discount, an extra text line and the payment. The two
' functions differ only in the item prefix, "C+" for the credit note and "D+" for the debit note.
' A failed step calls BIO_CancelTR and returns False, and PFNerror stays set in the class, so
' while it remains True later calls cancel at entry.
Imports System.IO.Ports.SerialPort
Imports MySql.Data.MySqlClient
Imports VB = Microsoft.VisualBasic

Partial Public Class Bixolon

#Region "DT-230"
    ''' <summary>
    ''' Returns True only when every checked step succeeds and PFNerror is still False at the end.
    ''' Each early exit uses Return Nothing, which in a Boolean function yields False.
    ''' </summary>
    Friend Function DT230_LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, _
                                       ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, _
                                       ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, _
                                       ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, _
                                       ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean
        ' The implicit cast runs before the Try block, so an Obji that is not a DataGridView
        ' throws to the caller and is not handled by the Catch below.
        Dim Datagrid As DataGridView = Obji
        ' Item and comment text is cut to 127 characters per printer line. When fis3 is set,
        ' longer titles go on a second line.
        Dim LineaDescripcion As Integer = 127
        ' Prefix used in every item and surcharge command. The debit-note routine uses "D+"
        ' instead, and this is the only difference between the two functions.
        Dim recrdesc As String = "C+"

        Dim Impuesto As Char
        Dim cant As String, Precio As Double
        Dim vTotal As Double
        Dim n As Integer, i As Integer, titulo As String
        Dim intentos As Integer
        Dim prec As String, cantida As String
        Dim arrayPrincipal() As String
        Dim arrayDescripcion() As String

        Dim recargo As String, prec1 As String, rec As String

        Dim desc As String
        Dim dtos1 As String

        Dim arrayReg() As String

        DT230_LegNotaCr = False
        Dim verifica As Boolean

        ' Or evaluates both status queries even when the first returns True. Either one reporting
        ' a condition marks the document as failed before anything is sent.
        If BIO_GetReadStatus() = True Or BIO_StatusEstado() = True Then PFNerror = True
        System.Threading.Thread.Sleep(100)

        ' Also catches a PFNerror left set by an earlier failed call, because the flag is shared
        ' and is not reset here.
        If PFNerror = True Then
            BIO_CancelTR()
            Return Nothing
        End If
        Try
            ' The limit of 40 characters applies to the customer name, the address halves, the
            ' phone line and the extra message line.
            n = 40
            Dim npagExt1 As Short
            Dim npagExt2 As Short

            ' An empty name or ID is replaced with "No Aplica", so these two header commands
            ' always carry text.
            If clinti = "" Then
                clinti = "No Aplica"
            End If

            If cii = "" Then
                cii = "No Aplica"
            End If


            ' Name and ID failures abort at once. The three affected-invoice fields below only set
            ' PFNerror, and that flag is checked after the address and phone lines.
            verifica = impr_thfka.SendCmd("iS*" & VB.Left(clinti, n))
            If verifica = False Then
                BIO_CancelTR()
                Return Nothing
            End If

            verifica = impr_thfka.SendCmd("iR*" & VB.Left(cii, 30))
            If verifica = False Then
                BIO_CancelTR()
                Return Nothing
            End If

            ''''Factura Afectada''''

            If serialprt1 = "" Then
                serialprt1 = "No Aplica"
            End If

            verifica = impr_thfka.SendCmd("iF*" & VB.Left(nota1, 15))
            If verifica = False Then
                PFNerror = True
            End If
            verifica = impr_thfka.SendCmd("iI*" & VB.Left(serialprt1, 32))
            If verifica = False Then
                PFNerror = True
            End If

            ' Takes the first 6 and the last 2 characters of nota2. For example, "ABCDEFGHIJ" is
            ' sent as "ABCDEFIJ".
            verifica = impr_thfka.SendCmd("iD*" & VB.Left(nota2, 6) & VB.Right(nota2, 2))
            If verifica = False Then
                PFNerror = True
            End If

            If diri <> vbNullString Then
                npagExt1 = npagExt1 + 1
                ' Extra header lines are numbered with two digits. A 55-character address goes out
                ' as "i01" plus characters 1–40 and "i02" plus characters 41–55, and the phone
                ' then becomes "i03Tlf: ...". With no address, the phone line is "i01". An address
                ' is cut off after 80 characters.
                verifica = impr_thfka.SendCmd("i" & VB.Format(npagExt1, "00") & VB.Left(diri, n))
                If diri.Length > n Then
                    npagExt1 = npagExt1 + 1
                    verifica = impr_thfka.SendCmd("i" & VB.Format(npagExt1, "00") & VB.Mid(diri, n + 1, n))
                End If
            End If

            If tili <> vbNullString Then
                npagExt1 = npagExt1 + 1
                verifica = impr_thfka.SendCmd("i" & VB.Format(npagExt1, "00") & VB.Left("Tlf: " & tili, n))
            End If
            System.Threading.Thread.Sleep(50)

            If PFNerror = True Then
                BIO_CancelTR()
                Return Nothing
            End If

            ' Grid columns used: 0 quantity, 1 code (only when fis1), 2 description, 3 unit price,
            ' 5 tax label, and 12–14 optional pipe-separated notes.
            For i = 0 To Datagrid.Rows.Count - 1

                ' Maps the tax label to the printer's rate digit. EXENTO and any unrecognised
                ' label both give "0".
                If Datagrid.Item(5, i).Value = "EXENTO" Then
                    Impuesto = "0"
                ElseIf Datagrid.Item(5, i).Value = "IVA1" Then
                    Impuesto = "1"
                ElseIf Datagrid.Item(5, i).Value = "IVA2" Then
                    Impuesto = "2"
                ElseIf Datagrid.Item(5, i).Value = "IVA3" Then
                    Impuesto = "3"
                Else
                    Impuesto = "0"
                End If

                Precio = CDbl(Datagrid.Item(3, i).Value)
                ' vTotal is kept only so it can be stored in TotalWorkBs if the item cannot be
                ' sent.
                vTotal = Precio * CDbl(Datagrid.Item(0, i).Value)

                titulo = Datagrid.Item(2, i).Value

                If fis1 = True Then
                    titulo = "|" & Datagrid.Item(1, i).Value.ToString & "|" & Datagrid.Item(2, i).Value
                End If

                ' Rows with zero or negative quantity are sent as plain "@" text lines with no
                ' price, and they skip the retry logic.
                If CDbl(Datagrid.Item(0, i).Value) <= 0 Then
                    verifica = impr_thfka.SendCmd("@" & VB.Left(titulo, LineaDescripcion))
                Else
                    prec = Format(Precio, "0.00")
                    cantida = Format(CDbl(Datagrid.Item(0, i).Value), "0.000")
                    ' Example: price 12.5, quantity 2 and label IVA1 give "GC+112.50||2.000||"
                    ' followed by the cleaned title. The title passes through Reemp before it is
                    ' truncated.
                    cant = "G" & recrdesc & Impuesto & prec & "||" & cantida & "||" & VB.Left(Reemp(titulo), LineaDescripcion)
                    intentos = 0
                    verifica = impr_thfka.SendCmd(cant)
                    ' If the first send succeeds, the loop still runs once and waits 50 ms. After
                    ' a failure it resends every 50 ms, up to 15 more times, and gives up only if
                    ' the 15th resend also fails.
                    Do
                        System.Threading.Thread.Sleep(50)
                        intentos = intentos + 1
                        If verifica = False Then verifica = impr_thfka.SendCmd(cant)
                    Loop Until verifica = True Or intentos = 15
                    If intentos = 15 And verifica = False Then
                        ' TotalWorkBs keeps the amount of the item that failed, and the two status
                        ' calls refresh the printer state before the document is cancelled.
                        TotalWorkBs = vTotal
                        BIO_GetReadStatus()
                        BIO_StatusEstado()
                        BIO_CancelTR()
                        Return Nothing
                    End If
                End If

                ' Sends characters 128–254 of an over-long title. Anything past 254 characters is
                ' dropped.
                If fis3 = True And titulo.Length > LineaDescripcion Then
                    verifica = impr_thfka.SendCmd("@" & VB.Mid(titulo, LineaDescripcion + 1, LineaDescripcion))
                End If

                If Datagrid.Item(12, i).Value <> "" Then
                    ' Each note column must contain at least one "|". Only the text after the
                    ' first one is printed, and a value without a "|" makes index 1 out of range,
                    ' which lands in the Catch and cancels the document.
                    arrayPrincipal = Split(Datagrid.Item(12, i).Value, "|")
                    verifica = impr_thfka.SendCmd("@*** " & VB.Left(arrayPrincipal(1), LineaDescripcion))
                End If

                If Datagrid.Item(13, i).Value <> "" Then
                    arrayDescripcion = Split(Datagrid.Item(13, i).Value, "|")
                    verifica = impr_thfka.SendCmd("@*** " & VB.Left(arrayDescripcion(1), LineaDescripcion))
                End If

                If Datagrid.Item(14, i).Value <> "" Then
                    arrayReg = Split(Datagrid.Item(14, i).Value, "|")
                    verifica = impr_thfka.SendCmd("@*** " & VB.Left(arrayReg(1), LineaDescripcion))
                End If

            Next i

            ' The surcharge is sent as an extra exempt item whose quantity field is the constant
            ' desc. Example: prRec 10 and Tot_Recargo 25 give "GC+025.00||1||SERVICIO (10.00 %)".
            If Tot_Recargo > 0 Then

                rec = Format(prRec, "0.00")
                prec1 = Format(Tot_Recargo, "0.00")
                desc = "1"    'Descuento de tarifa=1 y =0 Recargo
                recargo = "G" & recrdesc & "0" & prec1 & "||" & desc & "||" & VB.Left(Reemp("SERVICIO (" & rec & " %)"), LineaDescripcion)
                verifica = impr_thfka.SendCmd(recargo)
                System.Threading.Thread.Sleep(90)

            End If


            ' Results of the address, phone, comment, note and surcharge sends are overwritten and
            ' not tested. This total command is the next result that is checked.
            verifica = impr_thfka.SendCmd("3") 'Total
            System.Threading.Thread.Sleep(50)


            If verifica = False Then
                BIO_CancelTR()
                Return Nothing
            End If


            ' A barcode is printed only when both fis5 and SIcodigobarra are set. An empty string
            ' from BIO_CodigoBarra is skipped.
            If fis5 = True Then

                If SIcodigobarra = True Then

                    Dim codb As String = BIO_CodigoBarra(CStr(PedNum), "y")

                    If codb <> "" Then
                        verifica = impr_thfka.SendCmd(codb)
                    End If
                End If
            End If

            ' The percentage discount is applied after the total command. For example, prdes 5
            ' gives "GP-*5.00".
            If prdes > 0 Then

                dtos1 = VB.Format(CDbl(prdes), "0.00")
                verifica = impr_thfka.SendCmd("GP-*" & dtos1)

                System.Threading.Thread.Sleep(50)
                If verifica = False Then
                    BIO_CancelTR()
                    Return Nothing
                End If

            End If

            ' Uses a second counter that starts again at "01". Messages of two characters or fewer
            ' are skipped, and a Nothing message throws into the Catch.
            If mensajeNuevo.Length > 2 Then
                npagExt2 = npagExt2 + 1
                verifica = impr_thfka.SendCmd("i" & VB.Format(npagExt2, "00") & VB.Left(mensajeNuevo, n))
            End If

            ' A True Cond_pago sends the fixed "111" command. Otherwise BIO_MediosdePagos builds
            ' the payment from det_Pago, OtroLoco, Mipago1 and MontoApagar, and either failure
            ' cancels the document.
            If Cond_pago = True Then
                verifica = impr_thfka.SendCmd("111")
                System.Threading.Thread.Sleep(50)
                If verifica = False Then
                    BIO_CancelTR()
                    Return Nothing
                End If
            Else
                verifica = BIO_MediosdePagos(det_Pago, OtroLoco, Mipago1, MontoApagar)
                If verifica = False Then
                    BIO_CancelTR()
                    Return Nothing
                End If

            End If

            If PFNerror <> True Then
                DT230_LegNotaCr = True
            Else
                ' With PFNerror set here, the document is cancelled only when one of the status
                ' queries reports a condition. Either way the function returns False.
                If BIO_GetReadStatus() = True Or BIO_StatusEstado() = True Then

                    BIO_CancelTR()
                End If
                Return Nothing
            End If

        Catch ex As Exception
            ' Style 16 shows the critical icon. Setting PFNerror makes later calls cancel at entry
            ' until the flag is cleared elsewhere.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", 16, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Same command sequence and failure handling as DT230_LegNotaCr, with items and the surcharge
    ''' sent under the "D+" prefix.
    ''' </summary>
    Friend Function DT230_LegNotaDebito(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, _
                                       ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, _
                                       ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, _
                                       ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, _
                                       ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean
        Dim Datagrid As DataGridView = Obji
        Dim LineaDescripcion As Integer = 127
        ' Prefix for debit-note items and the surcharge line.
        Dim recrdesc As String = "D+"

        Dim Impuesto As Char
        Dim cant As String, Precio As Double
        Dim vTotal As Double
        Dim n As Integer, i As Integer, titulo As String
        Dim intentos As Integer
        Dim prec As String, cantida As String
        Dim arrayPrincipal() As String
        Dim arrayDescripcion() As String

        Dim recargo As String, prec1 As String, rec As String

        Dim desc As String
        Dim dtos1 As String

        Dim arrayReg() As String

        DT230_LegNotaDebito = False
        Dim verifica As Boolean

        ' Both status queries run, and a reported condition or an earlier PFNerror cancels before
        ' any data is sent.
        If BIO_GetReadStatus() = True Or BIO_StatusEstado() = True Then PFNerror = True
        System.Threading.Thread.Sleep(100)

        If PFNerror = True Then
            BIO_CancelTR()
            Return Nothing
        End If
        Try
            n = 40
            Dim npagExt1 As Short
            Dim npagExt2 As Short

            If clinti = "" Then
                clinti = "No Aplica"
            End If

            If cii = "" Then
                cii = "No Aplica"
            End If


            verifica = impr_thfka.SendCmd("iS*" & VB.Left(clinti, n))
            If verifica = False Then
                BIO_CancelTR()
                Return Nothing
            End If

            verifica = impr_thfka.SendCmd("iR*" & VB.Left(cii, 30))
            If verifica = False Then
                BIO_CancelTR()
                Return Nothing
            End If

            ''''Factura Afectada''''

            If serialprt1 = "" Then
                serialprt1 = "No Aplica"
            End If

            ' As in the credit note, failures in these three affected-invoice fields only set
            ' PFNerror, which is checked once the address and phone lines are sent.
            verifica = impr_thfka.SendCmd("iF*" & VB.Left(nota1, 15))
            If verifica = False Then
                PFNerror = True
            End If
            verifica = impr_thfka.SendCmd("iI*" & VB.Left(serialprt1, 32))
            If verifica = False Then
                PFNerror = True
            End If

            verifica = impr_thfka.SendCmd("iD*" & VB.Left(nota2, 6) & VB.Right(nota2, 2))
            If verifica = False Then
                PFNerror = True
            End If

            If diri <> vbNullString Then
                npagExt1 = npagExt1 + 1
                ' Address and phone lines are numbered from "01" in the order sent, 40 characters
                ' each, with the address split across at most two lines.
                verifica = impr_thfka.SendCmd("i" & VB.Format(npagExt1, "00") & VB.Left(diri, n))
                If diri.Length > n Then
                    npagExt1 = npagExt1 + 1
                    verifica = impr_thfka.SendCmd("i" & VB.Format(npagExt1, "00") & VB.Mid(diri, n + 1, n))
                End If
            End If

            If tili <> vbNullString Then
                npagExt1 = npagExt1 + 1
                verifica = impr_thfka.SendCmd("i" & VB.Format(npagExt1, "00") & VB.Left("Tlf: " & tili, n))
            End If
            System.Threading.Thread.Sleep(50)

            If PFNerror = True Then
                BIO_CancelTR()
                Return Nothing
            End If

            For i = 0 To Datagrid.Rows.Count - 1

                If Datagrid.Item(5, i).Value = "EXENTO" Then
                    Impuesto = "0"
                ElseIf Datagrid.Item(5, i).Value = "IVA1" Then
                    Impuesto = "1"
                ElseIf Datagrid.Item(5, i).Value = "IVA2" Then
                    Impuesto = "2"
                ElseIf Datagrid.Item(5, i).Value = "IVA3" Then
                    Impuesto = "3"
                Else
                    Impuesto = "0"
                End If

                Precio = CDbl(Datagrid.Item(3, i).Value)
                vTotal = Precio * CDbl(Datagrid.Item(0, i).Value)

                titulo = Datagrid.Item(2, i).Value

                If fis1 = True Then
                    titulo = "|" & Datagrid.Item(1, i).Value.ToString & "|" & Datagrid.Item(2, i).Value
                End If

                ' Rows with quantity zero or less become text-only "@" lines, and other rows
                ' become priced items with retries.
                If CDbl(Datagrid.Item(0, i).Value) <= 0 Then
                    verifica = impr_thfka.SendCmd("@" & VB.Left(titulo, LineaDescripcion))
                Else
                    prec = Format(Precio, "0.00")
                    cantida = Format(CDbl(Datagrid.Item(0, i).Value), "0.000")
                    cant = "G" & recrdesc & Impuesto & prec & "||" & cantida & "||" & VB.Left(Reemp(titulo), LineaDescripcion)
                    intentos = 0
                    verifica = impr_thfka.SendCmd(cant)
                    ' Up to 15 resends, 50 ms apart. Persistent failure saves vTotal to
                    ' TotalWorkBs and cancels the document.
                    Do
                        System.Threading.Thread.Sleep(50)
                        intentos = intentos + 1
                        If verifica = False Then verifica = impr_thfka.SendCmd(cant)
                    Loop Until verifica = True Or intentos = 15
                    If intentos = 15 And verifica = False Then
                        TotalWorkBs = vTotal
                        BIO_GetReadStatus()
                        BIO_StatusEstado()
                        BIO_CancelTR()
                        Return Nothing
                    End If
                End If

                If fis3 = True And titulo.Length > LineaDescripcion Then
                    verifica = impr_thfka.SendCmd("@" & VB.Mid(titulo, LineaDescripcion + 1, LineaDescripcion))
                End If

                If Datagrid.Item(12, i).Value <> "" Then
                    arrayPrincipal = Split(Datagrid.Item(12, i).Value, "|")
                    verifica = impr_thfka.SendCmd("@*** " & VB.Left(arrayPrincipal(1), LineaDescripcion))
                End If

                If Datagrid.Item(13, i).Value <> "" Then
                    arrayDescripcion = Split(Datagrid.Item(13, i).Value, "|")
                    verifica = impr_thfka.SendCmd("@*** " & VB.Left(arrayDescripcion(1), LineaDescripcion))
                End If

                ' As in the other note columns, the text after the first "|" is printed with a
                ' "*** " prefix. A missing "|" raises an exception that the Catch handles.
                If Datagrid.Item(14, i).Value <> "" Then
                    arrayReg = Split(Datagrid.Item(14, i).Value, "|")
                    verifica = impr_thfka.SendCmd("@*** " & VB.Left(arrayReg(1), LineaDescripcion))
                End If

            Next i

            If Tot_Recargo > 0 Then

                rec = Format(prRec, "0.00")
                prec1 = Format(Tot_Recargo, "0.00")
                desc = "1"    'Descuento de tarifa=1 y =0 Recargo
                ' The surcharge line uses rate digit "0", quantity "1" and the "D+" prefix.
                recargo = "G" & recrdesc & "0" & prec1 & "||" & desc & "||" & VB.Left(Reemp("SERVICIO (" & rec & " %)"), LineaDescripcion)
                verifica = impr_thfka.SendCmd(recargo)
                System.Threading.Thread.Sleep(90)

            End If


            ' Only this result and the later discount and payment results decide between
            ' cancelling and going on.
            verifica = impr_thfka.SendCmd("3") 'Total
            System.Threading.Thread.Sleep(50)


            If verifica = False Then
                BIO_CancelTR()
                Return Nothing
            End If


            If fis5 = True Then

                If SIcodigobarra = True Then

                    Dim codb As String = BIO_CodigoBarra(CStr(PedNum), "y")

                    If codb <> "" Then
                        verifica = impr_thfka.SendCmd(codb)
                    End If
                End If
            End If

            If prdes > 0 Then

                dtos1 = VB.Format(CDbl(prdes), "0.00")
                ' Discount percentage formatted with two decimals and sent after the total
                ' command.
                verifica = impr_thfka.SendCmd("GP-*" & dtos1)

                System.Threading.Thread.Sleep(50)
                If verifica = False Then
                    BIO_CancelTR()
                    Return Nothing
                End If

            End If

            If mensajeNuevo.Length > 2 Then
                npagExt2 = npagExt2 + 1
                verifica = impr_thfka.SendCmd("i" & VB.Format(npagExt2, "00") & VB.Left(mensajeNuevo, n))
            End If

            If Cond_pago = True Then
                verifica = impr_thfka.SendCmd("111")
                System.Threading.Thread.Sleep(50)
                If verifica = False Then
                    BIO_CancelTR()
                    Return Nothing
                End If
            Else
                ' The payment step must succeed. Otherwise the debit note is cancelled and False
                ' is returned.
                verifica = BIO_MediosdePagos(det_Pago, OtroLoco, Mipago1, MontoApagar)
                If verifica = False Then
                    BIO_CancelTR()
                    Return Nothing
                End If

            End If

            ' True is returned only if no step set PFNerror.
            If PFNerror <> True Then
                DT230_LegNotaDebito = True
            Else
                If BIO_GetReadStatus() = True Or BIO_StatusEstado() = True Then

                    BIO_CancelTR()
                End If
                Return Nothing
            End If

        Catch ex As Exception
            ' Any exception cancels the document and leaves PFNerror set for later calls.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", 16, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return Nothing
        End Try
    End Function
#End Region

End Class
