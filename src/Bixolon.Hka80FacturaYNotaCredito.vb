' Prints a sales invoice (BIO_80Legal) and a credit note (BIO_80LegNotaCr) on a fiscal printer by
' sending text commands through Impr_thfka.SendCmd, turning the rows of a DataGridView into item
' lines. Both functions follow the same order: a status check, customer header lines, one item
' command per row plus its extra text lines, an optional surcharge item, the '3' command, then an
' optional barcode, the prdes command, footer lines, and either the credit closing command or
' BIO_MediosdePagos. Class state is shared: PFNerror marks a failed transaction and is read on
' entry, while fis1, fis3, fis5, SIcodigobarra and FisMsgDynamic switch optional output. Most
' failure paths call BIO_CancelTR before returning False; the last path cancels only when a new
' status read reports a problem.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Math
Imports TfhkaNet
Imports System.Threading
Imports System.Convert
Partial Public Class Bixolon

    ''' <summary>
    ''' Builds and closes an invoice from the Grid rows and returns True only when PFNerror is still
    ''' False at the end. The Grid columns it reads are 0 quantity, 1 code, 2 description, 3 unit
    ''' price, 5 tax label, and 12 to 14 for optional pipe-separated extra text.
    ''' </summary>
    Friend Function BIO_80Legal(det_Pago As String, Obji As Object, MontoApagar As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, _
         Cond_pago As Boolean, clinti As String, cii As String, diri As String, tili As String,
         FechaEmite As String, FechaVence As String, vendedor As String, Transporte As String,
         CajasBul As String, OtroLoco As String, Mipago1 As Double, _
         mensajeNuevo As String, PedNum As Integer, nota1 As String, nota2 As String) As Boolean

        Dim i As Integer
        ' ln numbers header lines and lnPie numbers footer lines. Both start at 0 and are
        ' incremented before each send, so the first numbered line goes out as index 01.
        Dim ln, lnPie As Short
        Dim pase As Boolean
        Dim Cant As String
        Dim Tasa As Char
        Dim desc As String
        Dim MontoArt As Double
        Dim precio2 As String

        Dim MontoBolivares As Double

        Dim longname As Integer

        Dim comandostring As String
        Dim Grid As DataGridView = Obji
        ' Maximum description length sent in one command. With fis3 on, the next 127 characters go
        ' on a second text line.
        longname = 127

        ' Prefix placed after 'G' in every item command. The credit note builds its item lines the
        ' same way but uses 'C+'.
        Dim LI_I_8 As String = "F+"  'Cambiar si es 58mm|Requerido F+ para recuperar descripcion del comprobante original por serial|
        'VERIFICO ESTADO DE LA IMPRESORA
        If BIO_GetReadStatus() Or BIO_StatusEstado() Then
            PFNerror = True
        End If

        System.Threading.Thread.Sleep(100)

        If PFNerror Then
            BIO_CancelTR()
            Return False
        End If

        Try
            Dim CarNom As Integer = 40
            ' VB treats an empty String as equal to Nothing, so the customer block is printed only
            ' when both the name and the id are non-empty.
            If Not clinti = Nothing And Not cii = Nothing Then
                ' The id is cut to 30 characters and the name to 40. A failure on either one
                ' cancels at once, unlike the address and phone lines, whose results are not
                ' checked.
                pase = Impr_thfka.SendCmd("iR*" & Left(cii, 30))
                If Not pase Then

                    BIO_CancelTR()
                    Return False
                End If
                pase = Impr_thfka.SendCmd("iS*" & Left(clinti, CarNom))
                If Not pase Then
                    BIO_CancelTR()
                    Return False

                End If
                ' Name characters 41 to 80 go on line index 00 in upper case, so a 55-character
                ' name sends its last 15 characters here. Anything past 80 characters is dropped.
                If clinti.Length > CarNom Then
                    pase = Impr_thfka.SendCmd("i00" & Mid(UCase(clinti), CarNom + 1, CarNom))

                End If

                ' The address takes one or two numbered lines of 40 characters. With a
                ' 60-character address and a phone number, ln ends at 3.
                If Not diri = Nothing Then
                    ln = ln + 1
                    pase = Impr_thfka.SendCmd("i" & Format(ln, "00") & Left(diri, CarNom))

                    If diri.Length > CarNom Then
                        ln = ln + 1
                        pase = Impr_thfka.SendCmd("i" & Format(ln, "00") & Mid(diri, CarNom + 1, CarNom))
                    End If
                End If
                If Not tili = Nothing Then
                    ln = ln + 1
                    pase = Impr_thfka.SendCmd("i" & Format(ln, "00") & Left("Tlf: " & tili, CarNom))

                End If
            End If
            ' mensajeNuevo gets the next line, then the vendor line. nvendedor is cleared between
            ' them, so a vendor of 2 characters or fewer gives a blank line.
            Dim nvendedor As String = ""
            nvendedor = Left(mensajeNuevo, CarNom)
            ln = ln + 1
            pase = Impr_thfka.SendCmd("i" & Format(ln, "00") & Left(nvendedor, CarNom))
            nvendedor = ""

            ln = ln + 1

            If vendedor.Length > 2 Then nvendedor += Left("Vend: " & vendedor, CarNom)

            pase = Impr_thfka.SendCmd("i" & Format(ln, "00") & Left(nvendedor, CarNom))


            ' Runs only while fewer than 9 header lines are used. The index advances once, the
            ' vendor text is sent again, and then the credit or cash text is sent under the same
            ' index; in the 3-line example above, ln reaches 6 here.
            If ln < 9 Then
                ln = ln + 1
                pase = Impr_thfka.SendCmd("i" & Format(ln, "00") & Left(nvendedor, CarNom))
                ' "VENTA A CREDITO, Vence: " is 24 characters, so at most 16 characters of
                ' FechaVence fit within the 40-character cut.
                If Cond_pago Then  'Credito
                    pase = Impr_thfka.SendCmd("i" & Format(ln, "00") & Left("VENTA A CREDITO, Vence: " & FechaVence, CarNom))

                Else 'Contado
                    pase = Impr_thfka.SendCmd("i" & Format(ln, "00") & Left("VENTA DE CONTADO", CarNom))

                End If
            End If

            Threading.Thread.Sleep(50)

            If PFNerror Then
                BIO_CancelTR()
                Return False
            End If
            ' Rows are sent in grid order. Only an item command that still fails after its retries
            ' stops the whole function from inside this loop.
            For i = 0 To Grid.Rows.Count - 1
                ' Maps the tax label to a rate code: EXENTO 0, IVA1 1, IVA2 2, IVA3 3, and any
                ' other label 0.
                If Grid.Item(5, i).Value = "EXENTO" Then
                    Tasa = "0"
                ElseIf Grid.Item(5, i).Value = "IVA1" Then
                    Tasa = "1"
                ElseIf Grid.Item(5, i).Value = "IVA2" Then
                    Tasa = "2"
                ElseIf Grid.Item(5, i).Value = "IVA3" Then
                    Tasa = "3"

                Else
                    Tasa = "0"
                End If

                MontoArt = Grid.Item(3, i).Value
                ' This line total is used only to set TotalWorkBs when the row fails after its
                ' retries.
                MontoBolivares = MontoArt * CDbl(Grid.Item(0, i).Value)
                desc = Grid.Item(2, i).Value

                ' With fis1 on, the item code is placed before the description between pipes, so
                ' code A1 and description 'Bollo' become '|A1|Bollo'.
                If fis1 = True Then
                    desc = "|" & Grid.Item(1, i).Value.ToString & "|" & Grid.Item(2, i).Value

                End If
                ' Rows with zero or negative quantity print as text-only '@' lines that carry no
                ' price or tax code.
                If CDbl(Grid.Item(0, i).Value) <= 0 Then   'Cantidad

                    pase = Impr_thfka.SendCmd("@" & Left(desc, longname))
                Else
                    ' The price is formatted with two decimals and the quantity with three, in the
                    ' current culture. Rate 1, price 23.99 and quantity 2 give 'G' + prefix +
                    ' '123.99||2.000||' + the description after Reemp, cut to 127 characters.
                    precio2 = Format((MontoArt), "0.00")
                    Cant = Format(CDbl(Grid.Item(0, i).Value), "0.000")
                    comandostring = "G" & LI_I_8 & Tasa & precio2 & "||" & Cant & "||" & Left(Reemp(desc), longname)

                    '###00000093000023.990000000001000Bollo Nacional|Monto Bs.:|93,00||0000000100|||6177-0,34279604,5|64,5|00,00|2006,78|535,00
                    'GF+00093000023.990000000001000Bollo Nacional|Monto Bs.:|93,00||0000000100|||6177-0,34279604,5|64,5|00,00|2006,78|535,00
                    Dim l As Integer = 0
                    pase = Impr_thfka.SendCmd(comandostring)
                    ' With pase True this waits 50 ms once; with pase False the item is sent again
                    ' every 50 ms, up to 15 passes.
                    Do
                        Thread.Sleep(50)
                        l = l + 1
                        If Not pase Then pase = Impr_thfka.SendCmd(comandostring)
                    Loop Until pase Or l = 15
                    ' After the cancel, the function returns and the remaining rows are not sent.
                    If l = 15 And Not pase Then
                        TotalWorkBs = MontoBolivares
                        BIO_GetReadStatus()
                        BIO_StatusEstado()
                        BIO_CancelTR()
                        Return False
                    End If
                End If

                ' Measures desc before Reemp, so the second chunk is characters 128 to 254 of the
                ' raw text. With fis1 on, the code prefix counts toward that length.
                If fis3 = True And desc.Length > longname Then
                    'Seg. Linea 
                    pase = Impr_thfka.SendCmd("@" & Mid(desc, longname + 1, longname))

                End If

                'Cosas extra
                If Grid.Item(12, i).Value <> "" Then

                    ' Only the text after the first '|' is printed, prefixed with '***'. A value
                    ' with no '|' makes index 1 fail, and the Catch block then cancels the
                    ' document.
                    Dim dRESU As String() = Split(Grid.Item(12, i).Value, "|")
                    pase = Impr_thfka.SendCmd("@*** " & Left(dRESU(1), longname))

                End If
                If Grid.Item(13, i).Value <> "" Then

                    Dim dISV As String() = Split(Grid.Item(13, i).Value, "|")
                    pase = Impr_thfka.SendCmd("@*** " & Left(dISV(1), longname))

                End If

                If Grid.Item(14, i).Value <> "" Then

                    Dim IGTF As String() = Split(Grid.Item(14, i).Value, "|")
                    pase = Impr_thfka.SendCmd("@*** " & Left(IGTF(1), longname))

                End If

            Next
            Dim prc As String
            Dim prf As String
            Dim Mp As String
            Dim comandoFactu As String

            ' The surcharge is added as one more exempt item with quantity '1' and the amount as
            ' its price. prRec 10 and Tot_Recargo 5 give 'GF+05.00||1||SERVICIO (10.00 %)'.
            If Tot_Recargo > 0 Then

                prc = Format(prRec, "0.00")
                prf = Format(Tot_Recargo, "0.00")
                Mp = "1"

                comandoFactu = "G" & LI_I_8 & "0" & prf & "||" & Mp & "||" & Left(Reemp("SERVICIO (" & prc & " %)"), longname)
                pase = Impr_thfka.SendCmd(comandoFactu)
                System.Threading.Thread.Sleep(90)
            End If


            ' Sent once all items are in. This is the first command after the item loop whose
            ' failure cancels the document.
            pase = Impr_thfka.SendCmd("3")

            Threading.Thread.Sleep(50)
            If Not pase Then

                BIO_CancelTR()
                Return False
            End If

            Dim CodigoBarra As String


            ' A barcode is printed only when fis5 and SIcodigobarra are both set and
            ' BIO_CodigoBarra returns text for this order number.
            If fis5 = True Then
                If SIcodigobarra = True Then
                    CodigoBarra = BIO_CodigoBarra(PedNum, "y")
                    If Not CodigoBarra = "" Then
                        pase = Impr_thfka.SendCmd(CodigoBarra)

                    End If
                End If
            End If

            ' prdes is sent after 'GP-*' with two decimals. A zero or negative value sends
            ' nothing, and a failed send cancels.
            If prdes > 0 Then
                Dim PRD As String = Format(CDbl(prdes), "0.00")
                pase = Impr_thfka.SendCmd("GP-*" & PRD)
                System.Threading.Thread.Sleep(50)

                If Not pase Then
                    BIO_CancelTR()
                    Return False
                End If

            End If


            ' Footer lines use their own counter from 01: nota1 if it is longer than 2 characters,
            ' then FisMsgDynamic split over up to two 40-character lines. Text past 80 characters
            ' is dropped.
            If Len(nota1) > 2 Then
                lnPie = lnPie + 1
                pase = Impr_thfka.SendCmd("i" & Format(lnPie, "00") & Left(nota1, CarNom))
            End If

            If FisMsgDynamic.Length > 2 Then
                lnPie = lnPie + 1
                pase = Impr_thfka.SendCmd("i" & Format(lnPie, "00") & Left(FisMsgDynamic.ToString, CarNom))
                If FisMsgDynamic.Length > CarNom Then
                    lnPie = lnPie + 1
                    pase = Impr_thfka.SendCmd("i" & Format(lnPie, "00") & Mid(FisMsgDynamic.ToString, CarNom + 1, CarNom))
                End If
            End If

            ' Credit sales close with '111' and a 200 ms wait. Cash sales pass the payment details
            ' to BIO_MediosdePagos, which must return True.
            If Cond_pago Then  'Credito
                pase = Impr_thfka.SendCmd("111")
                System.Threading.Thread.Sleep(200)
                If Not pase Then
                    BIO_CancelTR()
                    Return False
                End If

            Else 'Contado

                If BIO_MediosdePagos(det_Pago, OtroLoco, Mipago1, MontoApagar) = False Then
                    BIO_CancelTR()
                    Return False
                End If


            End If

            ' Reaching the lines below means an earlier step set PFNerror without returning. The
            ' document is canceled only when a new status read reports a problem.
            If Not PFNerror Then
                Return True
            End If

            If BIO_GetReadStatus() Or BIO_StatusEstado() Then
                BIO_CancelTR()
            End If
            Return False

        Catch ex As Exception
            ' Any exception shows a message, cancels and sets PFNerror, so the next call of either
            ' function returns False at its start for as long as the flag stays set.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True

            Return False
        End Try

    End Function

    ''' <summary>
    ''' Prints a credit note with the same flow as BIO_80Legal, but with the 'C+' item prefix and a
    ''' reference header built from nota1, serialprt1 and nota2. It has no vendor or sale-condition
    ''' lines, and mensajeNuevo is its only footer line.
    ''' </summary>
    Friend Function BIO_80LegNotaCr(det_Pago As String, Obji As Object, MontoApagar As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, _
         Cond_pago As Boolean, clinti As String, cii As String, diri As String, tili As String,
         FechaEmite As String, FechaVence As String, vendedor As String, Transporte As String,
         CajasBul As String, OtroLoco As String, Mipago1 As Double, _
         mensajeNuevo As String, PedNum As Integer, nota1 As String, nota2 As String, serialprt1 As String) As Boolean

        Dim i As Integer
        Dim ln, lnPie As Short
        Dim pase As Boolean
        Dim Cant As String
        Dim Tasa As Char
        Dim desc As String
        Dim MontoArt As Double
        Dim precio2 As String

        Dim MontoBolivares As Double

        Dim longname As Integer

        Dim comandostring As String
        Dim Grid As DataGridView = Obji
        longname = 127

        Dim LI_I_8 As String = "C+"  'Cambiar si es 58mm|Requerido F+ para recuperar descripcion del comprobante original por serial|
        'VERIFICO ESTADO DE LA IMPRESORA
        If BIO_GetReadStatus() Or BIO_StatusEstado() Then
            PFNerror = True
        End If

        System.Threading.Thread.Sleep(100)

        If PFNerror Then
            BIO_CancelTR()
            Return False
        End If

        Try
            Dim CarNom As Integer = 40
            ' An empty or Nothing name or id becomes 'No Aplica', so this header is always sent,
            ' name first and then id, and each send is checked.
            If clinti = "" Then clinti = "No Aplica"

            If cii = "" Then cii = "No Aplica"
            pase = Impr_thfka.SendCmd("iS*" & Left(clinti, CarNom))
            If Not pase Then

                BIO_CancelTR()
                Return False
            End If
            pase = Impr_thfka.SendCmd("iR*" & Left(cii, 30))
            If Not pase Then
                BIO_CancelTR()
                Return False
            End If
            If serialprt1 = "" Then
                serialprt1 = "No Aplica"
            End If
            ' Reference fields: nota1 is cut to 15 characters and serialprt1 to 32. A failure here
            ' only sets PFNerror, so the address and phone lines are still sent before the check
            ' below cancels.
            pase = Impr_thfka.SendCmd("iF*" & Left(nota1, 15))
            If Not pase Then
                PFNerror = True

            End If
            pase = Impr_thfka.SendCmd("iI*" & Left(serialprt1, 32))
            If Not pase Then
                PFNerror = True

            End If

            ' Sends the first six and the last two characters of nota2. A 10-character value gives
            ' characters 1 to 6 and 9 to 10, while 'ABCDEF' gives 'ABCDEFEF'.
            pase = Impr_thfka.SendCmd("iD*" & Left(nota2, 6) & Right(nota2, 2))
            If Not pase Then
                PFNerror = True

            End If

            If Not diri = Nothing Then
                ln = ln + 1
                pase = Impr_thfka.SendCmd("i" & Format(ln, "00") & Left(diri, CarNom))

                If diri.Length > CarNom Then
                    ln = ln + 1
                    pase = Impr_thfka.SendCmd("i" & Format(ln, "00") & Mid(diri, CarNom + 1, CarNom))
                End If
            End If
            If Not tili = Nothing Then
                ln = ln + 1
                pase = Impr_thfka.SendCmd("i" & Format(ln, "00") & Left("Tlf: " & tili, CarNom))

            End If

            Threading.Thread.Sleep(50)

            ' Stops here if any of the three reference-field commands above failed, since they did
            ' not return at once.
            If PFNerror Then
                BIO_CancelTR()
                Return False
            End If
            ' The item loop matches the invoice's: each item command carries 'C+', and a row that
            ' still fails after 15 tries cancels the note.
            For i = 0 To Grid.Rows.Count - 1
                If Grid.Item(5, i).Value = "EXENTO" Then
                    Tasa = "0"
                ElseIf Grid.Item(5, i).Value = "IVA1" Then
                    Tasa = "1"
                ElseIf Grid.Item(5, i).Value = "IVA2" Then
                    Tasa = "2"
                ElseIf Grid.Item(5, i).Value = "IVA3" Then
                    Tasa = "3"

                Else
                    Tasa = "0"
                End If

                MontoArt = Grid.Item(3, i).Value
                MontoBolivares = MontoArt * CDbl(Grid.Item(0, i).Value)
                desc = Grid.Item(2, i).Value

                If fis1 = True Then
                    desc = "|" & Grid.Item(1, i).Value.ToString & "|" & Grid.Item(2, i).Value

                End If
                If CDbl(Grid.Item(0, i).Value) <= 0 Then   'Cantidad

                    pase = Impr_thfka.SendCmd("@" & Left(desc, longname))
                Else
                    precio2 = Format((MontoArt), "0.00")
                    Cant = Format(CDbl(Grid.Item(0, i).Value), "0.000")
                    comandostring = "G" & LI_I_8 & Tasa & precio2 & "||" & Cant & "||" & Left(Reemp(desc), longname)

                    '###00000093000023.990000000001000Bollo Nacional|Monto Bs.:|93,00||0000000100|||6177-0,34279604,5|64,5|00,00|2006,78|535,00
                    'GF+00093000023.990000000001000Bollo Nacional|Monto Bs.:|93,00||0000000100|||6177-0,34279604,5|64,5|00,00|2006,78|535,00
                    Dim l As Integer = 0
                    pase = Impr_thfka.SendCmd(comandostring)
                    Do
                        Thread.Sleep(50)
                        l = l + 1
                        If Not pase Then pase = Impr_thfka.SendCmd(comandostring)
                    Loop Until pase Or l = 15
                    If l = 15 And Not pase Then
                        TotalWorkBs = MontoBolivares
                        BIO_GetReadStatus()
                        BIO_StatusEstado()
                        BIO_CancelTR()
                        Return False
                    End If
                End If

                If fis3 = True And desc.Length > longname Then
                    'Seg. Linea 
                    pase = Impr_thfka.SendCmd("@" & Mid(desc, longname + 1, longname))

                End If

                'Cosas extra
                If Grid.Item(12, i).Value <> "" Then

                    Dim dRESU As String() = Split(Grid.Item(12, i).Value, "|")
                    pase = Impr_thfka.SendCmd("@*** " & Left(dRESU(1), longname))

                End If
                If Grid.Item(13, i).Value <> "" Then

                    Dim dISV As String() = Split(Grid.Item(13, i).Value, "|")
                    pase = Impr_thfka.SendCmd("@*** " & Left(dISV(1), longname))

                End If

                If Grid.Item(14, i).Value <> "" Then

                    Dim IGTF As String() = Split(Grid.Item(14, i).Value, "|")
                    pase = Impr_thfka.SendCmd("@*** " & Left(IGTF(1), longname))

                End If

            Next
            Dim prc As String
            Dim prf As String
            Dim Mp As String
            Dim comandoFactu As String

            If Tot_Recargo > 0 Then

                prc = Format(prRec, "0.00")
                prf = Format(Tot_Recargo, "0.00")
                Mp = "1"

                comandoFactu = "G" & LI_I_8 & "0" & prf & "||" & Mp & "||" & Left(Reemp("SERVICIO (" & prc & " %)"), longname)
                pase = Impr_thfka.SendCmd(comandoFactu)
                System.Threading.Thread.Sleep(90)
            End If


            pase = Impr_thfka.SendCmd("3")

            Threading.Thread.Sleep(50)
            If Not pase Then

                BIO_CancelTR()
                Return False
            End If

            Dim CodigoBarra As String


            If fis5 = True Then
                If SIcodigobarra = True Then
                    CodigoBarra = BIO_CodigoBarra(PedNum, "y")
                    If Not CodigoBarra = "" Then
                        pase = Impr_thfka.SendCmd(CodigoBarra)

                    End If
                End If
            End If

            If prdes > 0 Then
                Dim PRD As String = Format(CDbl(prdes), "0.00")
                pase = Impr_thfka.SendCmd("GP-*" & PRD)
                System.Threading.Thread.Sleep(50)

                If Not pase Then
                    BIO_CancelTR()
                    Return False
                End If

            End If


            ' The only footer line is mensajeNuevo, printed when it is longer than 2 characters,
            ' at footer index 01.
            If mensajeNuevo.Length > 2 Then
                lnPie = lnPie + 1
                pase = Impr_thfka.SendCmd("i" & Format(lnPie, "00") & Left(mensajeNuevo, CarNom))
            End If

            If Cond_pago Then  'Credito
                pase = Impr_thfka.SendCmd("111")
                System.Threading.Thread.Sleep(200)
                If Not pase Then
                    BIO_CancelTR()
                    Return False
                End If

            Else 'Contado

                If BIO_MediosdePagos(det_Pago, OtroLoco, Mipago1, MontoApagar) = False Then
                    BIO_CancelTR()
                    Return False
                End If


            End If

            If Not PFNerror Then
                Return True
            End If

            If BIO_GetReadStatus() Or BIO_StatusEstado() Then
                BIO_CancelTR()
            End If
            Return False

        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True

            Return False
        End Try

    End Function

End Class
