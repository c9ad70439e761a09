' Sends a sale document to a printer through the TfhkaNet library, one text command per SendCmd
' call, built from customer details, DataGridView rows, a surcharge, a discount and payment data.
' Cust_Legal prints an invoice and Cust_LegNotaCr a credit note, and both run the same sequence:
' check status, send numbered header lines, send one item command per row, then the total command
' "3", an optional discount, a trailer line and the payment step. Both share the class field
' PFNerror, which is set by a failed status check or a caught exception and is never cleared here.
' Wherever a refused command is checked, the function calls BIO_CancelTR and returns False.
Option Strict Off
Option Explicit On
Imports TfhkaNet.IF.VE

Partial Public Class Bixolon


    ''' <summary>
    ''' Returns True only when every checked command was accepted and PFNerror is still clear at the
    ''' end.
    ''' </summary>
    Friend Function Cust_Legal( _
       ByVal det_Pago As String, _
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
       ByVal nota2 As String _
       ) As Boolean


        ' The cast is outside the Try, so an Obji that is not a DataGridView throws
        ' InvalidCastException to the caller before anything is sent.
        Dim dgvw As DataGridView = CType(Obji, DataGridView)
        Dim i As Integer
        ' strdato starts at 0 on each call and numbers the "i" header lines as two digits, so the
        ' first one goes out as "i01".
        Dim strdato As Short
        ' Cont1 is a separate counter for the note after the total, so that line is numbered "01"
        ' again.
        Dim Cont1 As Short
        Dim iResp As Boolean
        ' MaxWidth limits item description text, and MaxWidth2 limits header and trailer text.
        Dim MaxWidth As Integer = 120
        Dim MaxWidth2 As Integer = 56
        Dim partes_Descripcion() As String
        Dim IVA As Char
        Dim strPrdDescrip As String
        Dim prBasei, Prbs3 As Double
        Dim strLine As String
        Dim Response As Boolean


        ' Or does not short-circuit, so both status queries run on every call, and either one
        ' returning True marks the call as failed.
        If BIO_GetReadStatus() Or BIO_StatusEstado() Then
            PFNerror = True
        End If

        Dim vPrcRec As String
        Dim Tot_recs As String
        Dim mondes As String, Cant1 As String


        Threading.Thread.Sleep(100)

        ' When PFNerror is set, whether by the check above or by an earlier call, nothing is
        ' printed: the transaction is cancelled and False is returned.
        If PFNerror Then
            BIO_CancelTR()

            Cust_Legal = False
        Else


            Try
                ' In VB, comparing a String with Nothing treats Nothing as "". An empty name or ID
                ' therefore skips the whole customer block, including the address and phone lines.
                If (clinti <> Nothing) And (cii <> Nothing) Then
                    strdato += 1
                    ' The country prefix and ID are cut to 30 characters. This line and the name
                    ' line are the only header sends whose refusal aborts the document.
                    iResp = Impr_thfka.SendCmd("i" + Format(strdato, "00") + Left(IDpais.ToString + " " + cii, 30))
                    If Not iResp Then BIO_CancelTR() : Return False
                    strdato += 1
                    ' "CLIENTE: " uses 9 of the 56 columns, which leaves 47 for the name. A
                    ' 60-character name prints characters 1 to 47 here and 48 to 60 on the next
                    ' line, and anything past character 103 is dropped.
                    iResp = Impr_thfka.SendCmd("i" + Format(strdato, "00") + Left("CLIENTE: " + Left(UCase(clinti), MaxWidth2 - 9), MaxWidth2))
                    If Not iResp Then BIO_CancelTR() : Return False
                    If clinti.Length > (MaxWidth2 - 9) Then
                        strdato += 1
                        iResp = Impr_thfka.SendCmd("i" + Format(strdato, "00") + Mid(UCase(clinti), (MaxWidth2 - 9) + 1, MaxWidth2))
                    End If
                    If (diri <> Nothing) Then
                        strdato += 1
                        iResp = Impr_thfka.SendCmd("i" + Format(strdato, "00") + Left(diri, MaxWidth2))
                        ' An address longer than 56 characters spills onto one more line holding
                        ' characters 57 to 112. Anything after that is not printed.
                        If diri.Length > MaxWidth2 Then
                            strdato += 1
                            iResp = Impr_thfka.SendCmd("i" + Format(strdato, "00") + Mid(diri, MaxWidth2 + 1, MaxWidth2))
                        End If

                    End If
                    If (tili <> Nothing) Then
                        strdato += 1
                        iResp = Impr_thfka.SendCmd("i" + Format(strdato, "00") + Left("Tlf: " + tili, MaxWidth2))
                    End If
                End If

                Dim Formapago As String = ""

                ' The message line is sent even when it is empty, because Left returns "" for
                ' Nothing.
                Formapago = Left(mensajeNuevo, MaxWidth2)
                strdato += 1
                iResp = Impr_thfka.SendCmd("i" + Format(strdato, "00") + Left(Formapago, MaxWidth2))
                Formapago = ""

                strdato += 1
                ' A seller name of two characters or fewer leaves Formapago empty, but the
                ' numbered line is still sent blank. A seller of Nothing throws here and ends in
                ' the Catch.
                If vendedor.Length > 2 Then Formapago += Left("Vend: " + vendedor, MaxWidth2)
                iResp = Impr_thfka.SendCmd("i" + Format(strdato, "00") + Left(Formapago, MaxWidth2))

                ' Both sends in this block use the same counter value: Formapago is sent first,
                ' then the credit line with FechaVence or the cash-sale line goes to that same
                ' number.
                If strdato < 9 Then
                    strdato += 1
                    iResp = Impr_thfka.SendCmd("i" + Format(strdato, "00") + Left(Formapago, MaxWidth2))
                    If Cond_pago = True Then 'verifica si es a credito
                        iResp = Impr_thfka.SendCmd("i" + Format(strdato, "00") + Left("VENTA A CREDITO, Vence: " + FechaVence, MaxWidth2))
                    Else
                        iResp = Impr_thfka.SendCmd("i" + Format(strdato, "00") + Left("VENTA DE CONTADO", MaxWidth2))
                    End If

                End If


                Threading.Thread.Sleep(50)
                If PFNerror Then BIO_CancelTR() : Return False

                ' Each row becomes one item command. Column 0 is the quantity, column 2 the
                ' description, column 3 the unit price and column 5 the tax label, which picks the
                ' leading rate character.
                For i = 0 To dgvw.Rows.Count - 1
                    ' Any label other than the four known ones falls back to the same blank
                    ' character as "EXENTO".
                    If (dgvw.Item(5, i).Value = "EXENTO") Then
                        IVA = " "c
                    Else
                        If (dgvw.Item(5, i).Value = "IVA1") Then
                            IVA = "!"c
                        Else
                            If (dgvw.Item(5, i).Value = "IVA2") Then
                                IVA = """"c
                            Else
                                If (dgvw.Item(5, i).Value = "IVA3") Then
                                    IVA = "#"c
                                Else
                                    IVA = " "c
                                End If
                            End If
                        End If
                    End If
                    prBasei = dgvw.Item(3, i).Value
                    ' Prbs3 is the row total and is used only to set TotalWorkBs when the row is
                    ' finally refused; for example, a price of 12.5 and a quantity of 2 give 25.
                    Prbs3 = (prBasei * CDbl(dgvw.Item(0, i).Value))

                    strPrdDescrip = dgvw.Item(2, i).Value
                    ' When fis1 is set, the description is prefixed by the column 1 value and a
                    ' hyphen, as in "A100-Tornillo".
                    If fis1 Then strPrdDescrip = dgvw.Item(1, i).Value.ToString & "-" & dgvw.Item(2, i).Value

                    ' A row with a quantity of zero or less prints as a "@" text line carrying
                    ' only the description, with no price, no tax character and no retry.
                    If CDbl(dgvw.Item(0, i).Value) <= 0 Then
                        iResp = Impr_thfka.SendCmd("@" + Left(strPrdDescrip, MaxWidth))
                    Else
                        Dim prcio As String

                        ' Both separators are stripped, so the printer receives bare digits and
                        ' the implied decimals come only from the format mask.
                        prcio = Replace(Replace(Format((prBasei), IdBsFormat), ",", "", , , CompareMethod.Binary), ".", "", , , CompareMethod.Binary)

                        ' A quantity of 2 formats as "00002.000" (or "00002,000"), and once the
                        ' separators are removed the command carries "00002000": eight digits with
                        ' three implied decimals.
                        Cant1 = Replace(Replace(Format(CDbl(dgvw.Item(0, i).Value), "00000.000"), ",", "", , , CompareMethod.Binary), ".", "", , , CompareMethod.Binary)
                        ' The fields are joined with no separators: the rate character, the price
                        ' digits, the quantity digits, then the description cut to 120 characters.
                        strLine = CStr(IVA) + prcio + Cant1 + Left(Reemp(strPrdDescrip), MaxWidth)


                        Dim resendato As Integer = 0
                        ' A refused line is sent again every 50 ms, up to 15 passes, and then
                        ' cancels; an accepted line still waits 50 ms.
                        iResp = Impr_thfka.SendCmd(strLine)
                        Do
                            Threading.Thread.Sleep(50)
                            resendato += 1
                            If Not iResp Then iResp = Impr_thfka.SendCmd(strLine)
                        Loop Until iResp Or resendato = 15
                        ' When all 15 passes are refused, the row total is stored, both status
                        ' queries run with their results ignored, and the document is cancelled.
                        If resendato = 15 And Not iResp Then

                            TotalWorkBs = Prbs3

                            BIO_GetReadStatus()

                            BIO_StatusEstado()

                            BIO_CancelTR()
                            Return False
                        End If
                    End If
                    ' When fis3 is set, characters 121 to 240 of a longer description go on a "@"
                    ' line. This part is taken from strPrdDescrip directly, not through Reemp.
                    If fis3 And strPrdDescrip.Length > MaxWidth Then
                        iResp = Impr_thfka.SendCmd("@" + Mid(strPrdDescrip, MaxWidth + 1, MaxWidth))
                    End If
                    ' Columns 12 to 14 each add a "*** " line holding the text after the first
                    ' "|". A non-empty value with no "|" has no element 1, so it throws and the
                    ' Catch cancels the document.
                    If (dgvw.Item(12, i).Value <> "") Then
                        partes_Descripcion = Split(CStr(dgvw.Item(12, i).Value), "|")

                        iResp = Impr_thfka.SendCmd("@" + "*** " + Left(partes_Descripcion(1), MaxWidth))
                    End If
                    If (dgvw.Item(13, i).Value <> "") Then
                        partes_Descripcion = Split(CStr(dgvw.Item(13, i).Value), "|")

                        iResp = Impr_thfka.SendCmd("@" + "*** " + Left(partes_Descripcion(1), MaxWidth))
                    End If
                    If (dgvw.Item(14, i).Value <> "") Then
                        partes_Descripcion = Split(CStr(dgvw.Item(14, i).Value), "|")

                        iResp = Impr_thfka.SendCmd("@" + "*** " + Left(partes_Descripcion(1), MaxWidth))
                    End If
                Next

                ' The surcharge is sent as an extra item with a blank rate, amount Tot_Recargo,
                ' quantity "00001000" and the description "SERVICIO (rate %)". A prRec of 10
                ' prints as "10.00" and keeps its separator, while the amount and quantity lose
                ' theirs.
                If Tot_Recargo > 0 Then
                    vPrcRec = Format(CDbl(prRec), "00.00")
                    Tot_recs = Format(CDbl(Tot_Recargo), IdBsFormat)
                    Cant1 = Format(1, "00000.000")

                    iResp = Impr_thfka.SendCmd(" " + Replace(Replace(Tot_recs, ",", "", , , CompareMethod.Binary), ".", "", , , CompareMethod.Binary) + Replace(Replace(Cant1, ",", "", , , CompareMethod.Binary), ".", "", , , CompareMethod.Binary) + "SERVICIO (" + vPrcRec + " %)")
                    Threading.Thread.Sleep(50)
                End If
                Response = Impr_thfka.SendCmd("3") 'Total
                Threading.Thread.Sleep(50)
                If Not Response Then BIO_CancelTR() : Return False

                ' The discount is sent after the total as "p-" plus the percentage digits: prdes 5
                ' formats as "05.00" and goes out as "p-0500".
                If prdes > 0 Then             ' DESCUENTO
                    mondes = Format(CDbl(prdes), "00.00")

                    Response = Impr_thfka.SendCmd("p" + "-" + Replace(Replace(mondes, ",", "", , , CompareMethod.Binary), ".", "", , , CompareMethod.Binary))
                    Threading.Thread.Sleep(50)
                    If Not Response Then BIO_CancelTR() : Return False

                End If
                ' Len treats Nothing as 0, so a missing note is skipped, and a present one goes
                ' out as "i01".
                If Len(nota1) > 2 Then
                    Cont1 += 1
                    iResp = Impr_thfka.SendCmd("i" + Format(Cont1, "00") + Left(nota1, MaxWidth2))
                End If
                ' A credit sale sends "111" and skips the payment detail. A cash sale passes
                ' det_Pago, OtroLoco, Mipago1 and MontoApagar to BIO_MediosdePagos and cancels if
                ' that returns False.
                If Cond_pago = True Then
                    Response = Impr_thfka.SendCmd("111") 'Forma de Pago Credito
                    Threading.Thread.Sleep(50)
                    If Not Response Then BIO_CancelTR() : Return False
                Else
                    If BIO_MediosdePagos(det_Pago, OtroLoco, Mipago1, MontoApagar) Then

                    Else
                        BIO_CancelTR() : Return False
                    End If
                End If

                If Not PFNerror Then Cust_Legal = True : Exit Function

                ' Reaching this point means PFNerror was set during the run. Status is queried
                ' again, and the transaction is cancelled only if either query reports a problem;
                ' False is returned either way.
                If BIO_GetReadStatus() Or BIO_StatusEstado() Then BIO_CancelTR()
                Return False

            Catch ex As Exception

                ' Any exception inside the Try, such as a bad cell value or a missing "|" part,
                ' shows this message, cancels, and sets PFNerror, which makes later calls cancel
                ' at the start.
                MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
                BIO_CancelTR()
                PFNerror = True
                Return False

            End Try

        End If


    End Function
    ''' <summary>
    ''' Runs the same status, header, total, discount and payment steps as Cust_Legal, with these
    ''' differences: the header adds the affected invoice and the printer serial, item commands
    ''' start with "d" and use rate digits "0" to "3", columns 12 to 14 are not printed, and the
    ''' trailer is mensajeNuevo.
    ''' </summary>
    Friend Function Cust_LegNotaCr( _
           ByVal det_Pago As String, _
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
           ByVal serialprt1 As String _
           ) As Boolean


        Dim dgvw As DataGridView = CType(Obji, DataGridView)
        Dim i As Integer
        Dim strdato As Short
        ' Cont2 numbers the trailer line after the total from "01", separately from strdato.
        Dim Cont2 As Short
        Dim iResp As Boolean
        Dim MaxWidth As Integer = 120
        Dim MaxWidth2 As Integer = 56
        Dim IVA As Char
        Dim strPrdDescrip As String
        Dim prBasei, Prbs3 As Double
        Dim strLine As String
        Dim Response As Boolean


        If BIO_GetReadStatus() Or BIO_StatusEstado() Then
            PFNerror = True
        End If

        Dim vPrcRec As String
        Dim Tot_recs As String
        Dim mondes As String, Cant1 As String


        Threading.Thread.Sleep(100)

        If PFNerror Then
            BIO_CancelTR()

            Cust_LegNotaCr = False
        Else


            Try
                ' The customer header is the same as the invoice's: the name splits at 47
                ' characters after "CLIENTE: ", the address at 56, and an empty name or ID skips
                ' all of it.
                If (clinti <> Nothing) And (cii <> Nothing) Then
                    strdato += 1
                    iResp = Impr_thfka.SendCmd("i" + Format(strdato, "00") + Left(IDpais.ToString + " " + cii, 30))
                    If Not iResp Then BIO_CancelTR() : Return False
                    strdato += 1
                    iResp = Impr_thfka.SendCmd("i" + Format(strdato, "00") + Left("CLIENTE: " + Left(UCase(clinti), MaxWidth2 - 9), MaxWidth2))
                    If Not iResp Then BIO_CancelTR() : Return False
                    If clinti.Length > (MaxWidth2 - 9) Then
                        strdato += 1
                        iResp = Impr_thfka.SendCmd("i" + Format(strdato, "00") + Mid(UCase(clinti), (MaxWidth2 - 9) + 1, MaxWidth2))
                    End If
                    If (diri <> Nothing) Then
                        strdato += 1
                        iResp = Impr_thfka.SendCmd("i" + Format(strdato, "00") + Left(diri, MaxWidth2))
                        If diri.Length > MaxWidth2 Then
                            strdato += 1
                            iResp = Impr_thfka.SendCmd("i" + Format(strdato, "00") + Mid(diri, MaxWidth2 + 1, MaxWidth2))
                        End If

                    End If
                    If (tili <> Nothing) Then
                        strdato += 1
                        iResp = Impr_thfka.SendCmd("i" + Format(strdato, "00") + Left("Tlf: " + tili, MaxWidth2))
                    End If
                End If


                strdato += 1
                ' nota1 and nota2 share one 56-column line, so a long nota1 pushes the date off
                ' the end. A Nothing value joins as "".
                iResp = Impr_thfka.SendCmd("i" + Format(strdato, "00") + Left("Factura Afec: " + nota1 + " - Fecha " + nota2, MaxWidth2))


                strdato += 1
                iResp = Impr_thfka.SendCmd("i" + Format(strdato, "00") + Left("Impresora: " + serialprt1, MaxWidth2))

                Threading.Thread.Sleep(50)
                If PFNerror Then BIO_CancelTR() : Return False

                For i = 0 To dgvw.Rows.Count - 1
                    ' Any unknown label falls back to "0", the same as "EXENTO".
                    If (dgvw.Item(5, i).Value = "EXENTO") Then
                        IVA = "0"c
                    Else
                        If (dgvw.Item(5, i).Value = "IVA1") Then
                            IVA = "1"c
                        Else
                            If (dgvw.Item(5, i).Value = "IVA2") Then
                                IVA = "2"c
                            Else
                                If (dgvw.Item(5, i).Value = "IVA3") Then
                                    IVA = "3"c
                                Else
                                    IVA = "0"c
                                End If
                            End If
                        End If
                    End If
                    prBasei = dgvw.Item(3, i).Value
                    Prbs3 = (prBasei * CDbl(dgvw.Item(0, i).Value))

                    strPrdDescrip = dgvw.Item(2, i).Value
                    If fis1 Then strPrdDescrip = dgvw.Item(1, i).Value.ToString & "-" & dgvw.Item(2, i).Value

                    If CDbl(dgvw.Item(0, i).Value) <= 0 Then
                        iResp = Impr_thfka.SendCmd("@" + Left(strPrdDescrip, MaxWidth))
                    Else
                        Dim prcio As String

                        prcio = Replace(Replace(Format((prBasei), IdBsFormat), ",", "", , , CompareMethod.Binary), ".", "", , , CompareMethod.Binary)

                        Cant1 = Replace(Replace(Format(CDbl(dgvw.Item(0, i).Value), "00000.000"), ",", "", , , CompareMethod.Binary), ".", "", , , CompareMethod.Binary)
                        ' For example, label "IVA1" with quantity 2 gives "d1", then the price
                        ' digits, then "00002000", then the description.
                        strLine = "d" + CStr(IVA) + prcio + Cant1 + Left(Reemp(strPrdDescrip), MaxWidth)


                        Dim resendato As Integer = 0
                        iResp = Impr_thfka.SendCmd(strLine)
                        Do
                            Threading.Thread.Sleep(50)
                            resendato += 1
                            If Not iResp Then iResp = Impr_thfka.SendCmd(strLine)
                        Loop Until iResp Or resendato = 15
                        ' As in the invoice, 15 refused passes store the row total, query status,
                        ' and cancel the document.
                        If resendato = 15 And Not iResp Then

                            TotalWorkBs = Prbs3

                            BIO_GetReadStatus()

                            BIO_StatusEstado()

                            BIO_CancelTR()
                            Return False
                        End If
                    End If
                    If fis3 And strPrdDescrip.Length > MaxWidth Then
                        iResp = Impr_thfka.SendCmd("@" + Mid(strPrdDescrip, MaxWidth + 1, MaxWidth))
                    End If
                Next

                If Tot_Recargo > 0 Then
                    vPrcRec = Format(CDbl(prRec), "00.00")
                    Tot_recs = Format(CDbl(Tot_Recargo), IdBsFormat)
                    Cant1 = Format(1, "00000.000")

                    ' The surcharge is also sent as a credit-note item, with "d" and rate digit
                    ' "0".
                    iResp = Impr_thfka.SendCmd("d0" + Replace(Replace(Tot_recs, ",", "", , , CompareMethod.Binary), ".", "", , , CompareMethod.Binary) + Replace(Replace(Cant1, ",", "", , , CompareMethod.Binary), ".", "", , , CompareMethod.Binary) + "SERVICIO (" + vPrcRec + " %)")
                    Threading.Thread.Sleep(50)
                End If
                Response = Impr_thfka.SendCmd("3") 'Total
                Threading.Thread.Sleep(50)
                If Not Response Then BIO_CancelTR() : Return False

                If prdes > 0 Then             ' DESCUENTO
                    mondes = Format(CDbl(prdes), "00.00")

                    Response = Impr_thfka.SendCmd("p" + "-" + Replace(Replace(mondes, ",", "", , , CompareMethod.Binary), ".", "", , , CompareMethod.Binary))
                    Threading.Thread.Sleep(50)
                    If Not Response Then BIO_CancelTR() : Return False

                End If
                ' Unlike Len, .Length throws on Nothing, so a missing message lands in the Catch
                ' and cancels the document.
                If mensajeNuevo.Length > 2 Then
                    Cont2 += 1

                    iResp = Impr_thfka.SendCmd("i" + Format(Cont2, "00") + Left(mensajeNuevo, MaxWidth2))
                End If
                If Cond_pago = True Then
                    Response = Impr_thfka.SendCmd("111") 'Forma de Pago Credito
                    Threading.Thread.Sleep(50)
                    If Not Response Then BIO_CancelTR() : Return False
                Else
                    If BIO_MediosdePagos(det_Pago, OtroLoco, Mipago1, MontoApagar) Then

                    Else
                        BIO_CancelTR() : Return False
                    End If
                End If

                ' If PFNerror is set by the end, the result is False even when every command was
                ' accepted.
                If Not PFNerror Then Cust_LegNotaCr = True : Exit Function

                If BIO_GetReadStatus() Or BIO_StatusEstado() Then BIO_CancelTR()
                Return False

            Catch ex As Exception

                MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
                BIO_CancelTR()
                PFNerror = True
                Return False

            End Try

        End If


    End Function
End Class
