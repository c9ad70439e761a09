' Prints credit notes and debit notes on a fiscal printer by sending a fixed sequence of text
' commands through Impr_thfka.SendCmd, reading the items from a DataGridView passed in as Object.
' The two functions are identical except for the document-type code placed in each item command:
' "C+" for credit and "D+" for debit. Each run goes through a status check, the customer and
' reference headers, address and phone lines, one command per item with its notes, an optional
' surcharge, the "3" command, an optional barcode and percentage discount, a message line, and
' then payment. PFNerror is shared state that is read at the start and at the end. When a checked
' send fails, the method calls BIO_CancelTR and returns False.
Imports System.Threading
Imports System.Drawing.Printing
Imports System.IO.Ports
Imports TfhkaNet.IF
Imports TfhkaNet.IF.DS
Partial Public Class Bixolon

    ''' <summary>
    ''' Returns True only when every checked step succeeded and PFNerror is still False at the end.
    ''' Obji must be a DataGridView, since it is assigned to one. The columns read are 0 for
    ''' quantity, 2 for description, 3 for unit price, 5 for the tax label, and 12 to 14 for
    ''' optional notes.
    ''' </summary>
    Friend Function ACLPP9_LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, _
                ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, _
                ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, _
                ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean

        Dim tmpObj As System.Windows.Forms.DataGridView = Obji
        ' Item descriptions are cut to 120 characters per command. With fis3 set, a second
        ' 120-character slice is printed as a text line.
        Dim LineaDesc As Integer = 120
        ' This is the only value that differs from ACLPP9_LegNotaDebito. It goes right after "G"
        ' in each item and surcharge command.
        Dim TipoDoc As String = "C+"

        Dim i As Integer, codigo As String, Linea As Integer, Stato As Boolean, impuesto As Char, Precio As Double, PrecioTot As Double, Descri As String
        Dim cant As String, Total As String
        Dim impVar As String, strCmd As String, Linea1 As Int16
        Dim lista() As String, ListaTemp() As String
        Dim barra As String
        Dim CmdRec As String
        Dim DescRec As String, recarV As String
        ' If either status query returns True, the printer is marked as in error. PFNerror is
        ' never reset to False here, so a True left by earlier code also aborts before anything is
        ' sent.
        If BIO_GetReadStatus() = True Or BIO_StatusEstado() = True Then
            PFNerror = True
        End If
        System.Threading.Thread.Sleep(100)
        If PFNerror = True Then
            BIO_CancelTR()
            Return False
        End If

        Dim LmsgP As Int16
        Try
            'Linea son los caracters por renglon
            Linea = 48

            ' An empty customer name or id is replaced by "No Aplica" and then cut to 34 or 30
            ' characters for the "iS*" and "iR*" headers. A failure on either header cancels at
            ' once.
            If clinti = "" Then
                clinti = "No Aplica"
            End If
            If cii = "" Then
                cii = "No Aplica"
            End If

            If Not Impr_thfka.SendCmd("iS*" & Microsoft.VisualBasic.Left(clinti, 34)) Then
                BIO_CancelTR()
                Return False
            End If
            If Not Impr_thfka.SendCmd("iR*" & Microsoft.VisualBasic.Left(cii, 30)) Then
                BIO_CancelTR()
                Return False
            End If
            If serialprt1 = "" Then
                serialprt1 = "No Aplica"
            End If
            ' A failure on the "iF*", "iI*" or "iD*" header only sets PFNerror. The address and
            ' phone lines are still sent, and the check after them does the cancelling.
            If Not Impr_thfka.SendCmd("iF*" & Microsoft.VisualBasic.Left(nota1, 15)) Then
                PFNerror = True
            End If

            If Not Impr_thfka.SendCmd("iI*" & Microsoft.VisualBasic.Left(serialprt1, 32)) Then
                PFNerror = True
            End If

            ' Keeps the first six and last two characters of nota2, so "ABCDEFGHIJ" becomes
            ' "ABCDEFIJ". A value of eight or fewer characters can repeat characters: "ABCDE"
            ' gives "ABCDEDE".
            If Not Impr_thfka.SendCmd("iD*" & Microsoft.VisualBasic.Left(nota2, 6) & Microsoft.VisualBasic.Right(nota2, 2)) Then
                PFNerror = True
            End If

            ' VB string comparison treats Nothing and "" as equal, so an empty address is skipped.
            ' A 60-character address goes out as "i01" with characters 1-48 and "i02" with
            ' characters 49-60. Anything past 96 characters is not printed.
            If diri <> Nothing Then
                Linea1 += 1
                Stato = Impr_thfka.SendCmd("i" & Format(Linea1, "00") & Microsoft.VisualBasic.Left(diri, Linea))
                If diri.Length > Linea Then
                    Linea1 += 1
                    Stato = Impr_thfka.SendCmd("i" & Format(Linea1, "00") & Mid(diri, Linea + 1, Linea))
                End If
            End If

            ' The phone line takes the next line number, "i02" or "i03" depending on how many
            ' address lines were sent. Its result is not checked.
            If tili <> Nothing Then
                Linea1 += 1
                Stato = Impr_thfka.SendCmd("i" & Format(Linea1, "00") & Microsoft.VisualBasic.Left("Tlf: " & tili, Linea))
            End If
            System.Threading.Thread.Sleep(50)

            If PFNerror = True Then
                BIO_CancelTR()
                Return False
            End If

            ' There is one iteration per grid row. The tax label maps to codes 0-3, and any other
            ' label, including a blank one, falls back to "0" as for EXENTO.
            For i = 0 To tmpObj.Rows.Count - 1
                If tmpObj.Item(5, i).Value = "EXENTO" Then
                    impuesto = "0"
                ElseIf tmpObj.Item(5, i).Value = "IVA1" Then
                    impuesto = "1"
                ElseIf tmpObj.Item(5, i).Value = "IVA2" Then
                    impuesto = "2"
                ElseIf tmpObj.Item(5, i).Value = "IVA3" Then
                    impuesto = "3"
                Else
                    impuesto = "0"
                End If
                Precio = tmpObj.Item(3, i).Value
                PrecioTot = Precio * CDbl(tmpObj.Item(0, i).Value)
                Descri = tmpObj.Item(2, i).Value
                ' With fis1 set, the description becomes "|column1|column2", so the column 1 value
                ' is printed between pipes before the text.
                If fis1 = True Then
                    Descri = "|" & tmpObj.Item(1, i).Value.ToString & "|" & tmpObj.Item(2, i).Value
                End If
                ' A quantity of zero or less is printed as a plain "@" text line rather than a
                ' sold item, and no retry applies to it.
                If CDbl(tmpObj.Item(0, i).Value) <= 0 Then
                    Stato = Impr_thfka.SendCmd("@" & Microsoft.VisualBasic.Left(Descri, LineaDesc))
                Else
                    ' For price 12.5, quantity 2 and tax code 1, the command is
                    ' "GC+112.50||2.000||" followed by the description passed through Reemp and
                    ' cut to 120 characters. Here cant holds the price and Total holds the
                    ' quantity.
                    cant = Format(Precio, "0.00")
                    Total = Format(CDbl(tmpObj.Item(0, i).Value), "0.000")
                    strCmd = "G" & TipoDoc & impuesto & cant & "||" & Total & "||" & Microsoft.VisualBasic.Left(Reemp(Descri), LineaDesc)
                    Dim veces As Integer = 0
                    Stato = Impr_thfka.SendCmd(strCmd)
                    ' After a successful send the loop exits following one 50 ms pause; otherwise
                    ' the command is sent again every 50 ms, up to 15 passes.
                    Do
                        System.Threading.Thread.Sleep(50)
                        veces += 1
                        If Stato = False Then Stato = Impr_thfka.SendCmd(strCmd)
                    Loop Until Stato Or veces = 15
                    ' This branch is reached only after all 15 retries have failed. The row's line
                    ' total (price times quantity) is stored in TotalWorkBs and both status
                    ' queries run before the document is cancelled.
                    If veces = 15 And Stato = False Then
                        TotalWorkBs = PrecioTot
                        BIO_GetReadStatus()
                        BIO_StatusEstado()

                        BIO_CancelTR()
                        PFNerror = True
                        Return False
                    End If
                End If

                ' This applies to both item rows and text rows. For a 300-character description,
                ' characters 121-240 are sent here and the rest is dropped.
                If fis3 = True And Descri.Length > LineaDesc Then Stato = Impr_thfka.SendCmd("@" & Mid(Descri, LineaDesc + 1, LineaDesc))

                ' Columns 12 to 14 each hold a "|"-separated value whose second field is printed
                ' as "*** " plus its text, so "A|note text" prints "*** note text". A nonempty
                ' value without "|" makes index 1 out of range, which ends in the Catch block.
                If tmpObj.Item(12, i).Value <> "" Then
                    lista = Split(tmpObj.Item(12, i).Value, "|")
                    Stato = Impr_thfka.SendCmd("@" & "*** " & Microsoft.VisualBasic.Left(lista(1), LineaDesc))
                End If

                If tmpObj.Item(13, i).Value <> "" Then
                    ListaTemp = Split(tmpObj.Item(13, i).Value, "|")
                    Stato = Impr_thfka.SendCmd("@" & "*** " & Microsoft.VisualBasic.Left(ListaTemp(1), LineaDesc))
                End If

                Dim lista160 As String()
                If tmpObj.Item(14, i).Value <> "" Then
                    lista160 = Split(tmpObj.Item(14, i).Value, "|")
                    Stato = Impr_thfka.SendCmd("@" & "*** " & Microsoft.VisualBasic.Left(lista160(1), LineaDesc))
                End If
            Next


            ' The surcharge is sent as one more item with tax code 0, the surcharge amount as
            ' price and quantity 1. For example, prRec 10 and Tot_Recargo 25 give
            ' "GC+025.00||1||SERVICIO (10.00 %)". Its result is not checked.
            If Tot_Recargo > 0 Then

                recarV = Format(prRec, "0.00")
                DescRec = Format(Tot_Recargo, "0.00")
                impVar = "1"
                CmdRec = "G" & TipoDoc & "0" & DescRec & "||" & impVar & "||" & Microsoft.VisualBasic.Left(Reemp("SERVICIO (" & recarV & " %)"), LineaDesc)
                Stato = Impr_thfka.SendCmd(CmdRec)
                System.Threading.Thread.Sleep(90)
            End If

            ' This command is sent after all items and the surcharge. Its result alone gates the
            ' rest of the document, and a failure cancels.
            Stato = Impr_thfka.SendCmd("3")
            System.Threading.Thread.Sleep(50)

            If Stato = False Then
                BIO_CancelTR()
                Return False
            End If

            ' A barcode for PedNum is printed only when both fis5 and SIcodigobarra are True and
            ' BIO_CodigoBarra returns a nonempty command.
            If fis5 = True Then
                If SIcodigobarra = True Then
                    barra = BIO_CodigoBarra(PedNum, "y")
                    If barra <> "" Then
                        Stato = Impr_thfka.SendCmd(barra)
                    End If
                End If
            End If


            'aplico el % comercial en caso que lo hubiera, siempre en cm
            If prdes > 0 Then
                ' With prdes 5, the command is "GP-*5.00". It is sent after the "3" command, and a
                ' failure cancels.
                codigo = Format(prdes, "0.00")
                Stato = Impr_thfka.SendCmd("GP" & "-" & "*" & codigo)
                System.Threading.Thread.Sleep(90)
                If Stato = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            ' Messages of two characters or fewer are skipped. A Nothing message throws on .Length
            ' and ends in the Catch block. LmsgP starts at 0 on each call, so the message always
            ' goes out as line "i01", cut to 48 characters.
            If mensajeNuevo.Length > 2 Then
                LmsgP += 1
                Stato = Impr_thfka.SendCmd("i" & Format(LmsgP, "00") & Microsoft.VisualBasic.Left(mensajeNuevo, Linea))
            End If

            ' When Cond_pago is True, the fixed "111" command is sent. Otherwise BIO_MediosdePagos
            ' receives the payment detail, OtroLoco, Mipago1 and the amount due.
            If Cond_pago = True Then
                Stato = Impr_thfka.SendCmd("111")
                System.Threading.Thread.Sleep(50)
                If Stato = False Then
                    BIO_CancelTR()
                    Return False
                End If
            Else
                If Not BIO_MediosdePagos(det_Pago, OtroLoco, Mipago1, MontoApagar) Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            ' PFNerror is read again here, and any True value at this point leads to False. The
            ' document is cancelled only if a status query reports True.
            If PFNerror = False Then
                Return True
            Else
                If BIO_GetReadStatus() = True Or BIO_StatusEstado() = True Then
                    BIO_CancelTR()
                End If
                Return False
            End If

        Catch ex As Exception
            ' Any exception in the steps above, such as a cell value that cannot convert to a
            ' number, shows a message box, cancels the document and sets PFNerror.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", 16, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Uses the same sequence, parameters and return rule as ACLPP9_LegNotaCr, and only the
    ''' document-type code differs. A change to one function usually needs the same change in the
    ''' other.
    ''' </summary>
    Friend Function ACLPP9_LegNotaDebito(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, _
                ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, _
                 ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, _
                 ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean

        Dim tmpObj As System.Windows.Forms.DataGridView = Obji
        Dim LineaDesc As Integer = 120
        ' "D+" is placed after "G" in each item and surcharge command, as in
        ' "GD+112.50||2.000||...", where the credit note sends "GC+".
        Dim TipoDoc As String = "D+"

        Dim i As Integer, codigo As String, Linea As Integer, Stato As Boolean, impuesto As Char, Precio As Double, PrecioTot As Double, Descri As String
        Dim cant As String, Total As String
        Dim impVar As String, strCmd As String, Linea1 As Int16
        Dim lista() As String, ListaTemp() As String
        Dim barra As String
        Dim CmdRec As String
        Dim DescRec As String, recarV As String
        ' This is the same pre-check: a True status query, or a PFNerror that is already True,
        ' aborts before any header is sent.
        If BIO_GetReadStatus() = True Or BIO_StatusEstado() = True Then
            PFNerror = True
        End If
        System.Threading.Thread.Sleep(100)
        If PFNerror = True Then
            BIO_CancelTR()
            Return False
        End If

        Dim LmsgP As Int16
        Try
            'Linea son los caracters por renglon
            Linea = 48

            If clinti = "" Then
                clinti = "No Aplica"
            End If
            If cii = "" Then
                cii = "No Aplica"
            End If

            If Not Impr_thfka.SendCmd("iS*" & Microsoft.VisualBasic.Left(clinti, 34)) Then
                BIO_CancelTR()
                Return False
            End If
            If Not Impr_thfka.SendCmd("iR*" & Microsoft.VisualBasic.Left(cii, 30)) Then
                BIO_CancelTR()
                Return False
            End If
            If serialprt1 = "" Then
                serialprt1 = "No Aplica"
            End If
            ' As in the credit note, a failure on any of these three headers is deferred to the
            ' PFNerror check after the address and phone lines.
            If Not Impr_thfka.SendCmd("iF*" & Microsoft.VisualBasic.Left(nota1, 15)) Then
                PFNerror = True
            End If

            If Not Impr_thfka.SendCmd("iI*" & Microsoft.VisualBasic.Left(serialprt1, 32)) Then
                PFNerror = True
            End If

            If Not Impr_thfka.SendCmd("iD*" & Microsoft.VisualBasic.Left(nota2, 6) & Microsoft.VisualBasic.Right(nota2, 2)) Then
                PFNerror = True
            End If

            If diri <> Nothing Then
                Linea1 += 1
                Stato = Impr_thfka.SendCmd("i" & Format(Linea1, "00") & Microsoft.VisualBasic.Left(diri, Linea))
                If diri.Length > Linea Then
                    Linea1 += 1
                    Stato = Impr_thfka.SendCmd("i" & Format(Linea1, "00") & Mid(diri, Linea + 1, Linea))
                End If
            End If

            If tili <> Nothing Then
                Linea1 += 1
                Stato = Impr_thfka.SendCmd("i" & Format(Linea1, "00") & Microsoft.VisualBasic.Left("Tlf: " & tili, Linea))
            End If
            System.Threading.Thread.Sleep(50)

            If PFNerror = True Then
                BIO_CancelTR()
                Return False
            End If

            ' Rows are handled the same way. A quantity of zero or less prints a text line;
            ' otherwise an item command is sent, with up to 15 retries at 50 ms.
            For i = 0 To tmpObj.Rows.Count - 1
                If tmpObj.Item(5, i).Value = "EXENTO" Then
                    impuesto = "0"
                ElseIf tmpObj.Item(5, i).Value = "IVA1" Then
                    impuesto = "1"
                ElseIf tmpObj.Item(5, i).Value = "IVA2" Then
                    impuesto = "2"
                ElseIf tmpObj.Item(5, i).Value = "IVA3" Then
                    impuesto = "3"
                Else
                    impuesto = "0"
                End If
                Precio = tmpObj.Item(3, i).Value
                PrecioTot = Precio * CDbl(tmpObj.Item(0, i).Value)
                Descri = tmpObj.Item(2, i).Value
                If fis1 = True Then
                    Descri = "|" & tmpObj.Item(1, i).Value.ToString & "|" & tmpObj.Item(2, i).Value
                End If
                If CDbl(tmpObj.Item(0, i).Value) <= 0 Then
                    Stato = Impr_thfka.SendCmd("@" & Microsoft.VisualBasic.Left(Descri, LineaDesc))
                Else
                    cant = Format(Precio, "0.00")
                    Total = Format(CDbl(tmpObj.Item(0, i).Value), "0.000")
                    strCmd = "G" & TipoDoc & impuesto & cant & "||" & Total & "||" & Microsoft.VisualBasic.Left(Reemp(Descri), LineaDesc)
                    Dim veces As Integer = 0
                    Stato = Impr_thfka.SendCmd(strCmd)
                    Do
                        System.Threading.Thread.Sleep(50)
                        veces += 1
                        If Stato = False Then Stato = Impr_thfka.SendCmd(strCmd)
                    Loop Until Stato Or veces = 15
                    ' When the retries are used up, the row total is stored in TotalWorkBs, the
                    ' status is queried, the document is cancelled and the method returns False.
                    If veces = 15 And Stato = False Then
                        TotalWorkBs = PrecioTot
                        BIO_GetReadStatus()
                        BIO_StatusEstado()

                        BIO_CancelTR()
                        PFNerror = True
                        Return False
                    End If
                End If

                If fis3 = True And Descri.Length > LineaDesc Then Stato = Impr_thfka.SendCmd("@" & Mid(Descri, LineaDesc + 1, LineaDesc))

                If tmpObj.Item(12, i).Value <> "" Then
                    lista = Split(tmpObj.Item(12, i).Value, "|")
                    Stato = Impr_thfka.SendCmd("@" & "*** " & Microsoft.VisualBasic.Left(lista(1), LineaDesc))
                End If

                If tmpObj.Item(13, i).Value <> "" Then
                    ListaTemp = Split(tmpObj.Item(13, i).Value, "|")
                    Stato = Impr_thfka.SendCmd("@" & "*** " & Microsoft.VisualBasic.Left(ListaTemp(1), LineaDesc))
                End If

                Dim lista160 As String()
                If tmpObj.Item(14, i).Value <> "" Then
                    lista160 = Split(tmpObj.Item(14, i).Value, "|")
                    Stato = Impr_thfka.SendCmd("@" & "*** " & Microsoft.VisualBasic.Left(lista160(1), LineaDesc))
                End If
            Next


            ' The surcharge item uses "GD+" here, for example "GD+025.00||1||SERVICIO (10.00 %)".
            If Tot_Recargo > 0 Then

                recarV = Format(prRec, "0.00")
                DescRec = Format(Tot_Recargo, "0.00")
                impVar = "1"
                CmdRec = "G" & TipoDoc & "0" & DescRec & "||" & impVar & "||" & Microsoft.VisualBasic.Left(Reemp("SERVICIO (" & recarV & " %)"), LineaDesc)
                Stato = Impr_thfka.SendCmd(CmdRec)
                System.Threading.Thread.Sleep(90)
            End If

            ' The result of "3" gates the barcode, discount, message and payment steps.
            Stato = Impr_thfka.SendCmd("3")
            System.Threading.Thread.Sleep(50)

            If Stato = False Then
                BIO_CancelTR()
                Return False
            End If

            If fis5 = True Then
                If SIcodigobarra = True Then
                    barra = BIO_CodigoBarra(PedNum, "y")
                    If barra <> "" Then
                        Stato = Impr_thfka.SendCmd(barra)
                    End If
                End If
            End If


            'aplico el % comercial en caso que lo hubiera, siempre en cm
            If prdes > 0 Then
                codigo = Format(prdes, "0.00")
                Stato = Impr_thfka.SendCmd("GP" & "-" & "*" & codigo)
                System.Threading.Thread.Sleep(90)
                If Stato = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            If mensajeNuevo.Length > 2 Then
                LmsgP += 1
                Stato = Impr_thfka.SendCmd("i" & Format(LmsgP, "00") & Microsoft.VisualBasic.Left(mensajeNuevo, Linea))
            End If

            ' Payment is sent either as "111" or through BIO_MediosdePagos, exactly as for the
            ' credit note.
            If Cond_pago = True Then
                Stato = Impr_thfka.SendCmd("111")
                System.Threading.Thread.Sleep(50)
                If Stato = False Then
                    BIO_CancelTR()
                    Return False
                End If
            Else
                If Not BIO_MediosdePagos(det_Pago, OtroLoco, Mipago1, MontoApagar) Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            ' Returns True only if PFNerror is still False. Otherwise a status query decides
            ' whether to cancel before returning False.
            If PFNerror = False Then
                Return True
            Else
                If BIO_GetReadStatus() = True Or BIO_StatusEstado() = True Then
                    BIO_CancelTR()
                End If
                Return False
            End If

        Catch ex As Exception
            ' Exceptions are handled as in the credit note: a message box is shown, the document
            ' is cancelled and PFNerror is set.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", 16, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function


End Class
