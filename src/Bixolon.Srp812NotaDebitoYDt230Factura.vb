' Two functions print a fiscal document by sending text commands through Impr_thfka.SendCmd and
' report success as a Boolean. Both follow the same order: a status check, then customer header
' lines, then one item command per grid row, then an optional surcharge line, the "3" command, an
' optional barcode, an optional percentage discount, trailing message lines, and finally the
' payment step. Shared state includes PFNerror, the fis1/fis3/fis5 switches, SIcodigobarra,
' TotalWorkBs and FisMsgDynamic. Every abort path calls BIO_CancelTR before returning False. The
' two functions differ in the item command prefix ("D+" against "F+") and in which header and
' trailing lines they send.
Imports System.Drawing.Printing
Partial Public Class Bixolon
    ''' <summary>
    ''' Returns True only if every checked send succeeds and PFNerror is still False at the end.
    ''' Obji is assigned straight to a DataGridView, so it must be one. The grid columns read are: 0
    ''' for quantity, 1 and 2 for description parts, 3 for unit price, 5 for the tax label, and 12
    ''' to 14 for pipe-separated extra values.
    ''' </summary>
    Friend Function BIO_812_LegNotaDebito(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean

        Dim dgv As DataGridView = Obji
        Dim totalc As Integer
        Dim coment As Short
        Dim msg As Short
        Dim intResultado As Boolean
        ' stcad caps each item description or "@" comment at 127 characters. recargo is inserted
        ' after "G" in every item and surcharge command.
        Dim stcad As Integer = 127
        Dim recargo As String = "D+"
        ' Or, unlike OrElse, runs both status queries every time. This method only ever sets
        ' PFNerror to True, so a True left by an earlier call also aborts here.
        If (BIO_GetReadStatus() Or BIO_StatusEstado()) Then
            PFNerror = True
        End If
        System.Threading.Thread.Sleep(100)
        If PFNerror = True Then
            BIO_CancelTR()
            Return False
        End If

        Try
            Dim stcadCliente As Integer = 40
            ' In VB a Nothing string equals "", so both a missing and an empty name or ID print
            ' "No Aplica".
            If clinti = "" Then
                clinti = "No Aplica"
            End If
            If cii = "" Then
                cii = "No Aplica"
            End If

            ' A failure sending the name (iS*, up to 40 chars) or the ID (iR*, up to 30 chars)
            ' aborts at once. The iF/iI/iD results below only set PFNerror, and that flag is
            ' checked after the header.
            intResultado = Impr_thfka.SendCmd("iS*" & Left(clinti, stcadCliente))
            If intResultado = False Then
                BIO_CancelTR()
                Return False
            End If
            intResultado = Impr_thfka.SendCmd("iR*" & Left(cii, 30))
            If intResultado = False Then
                BIO_CancelTR()
                Return False
            End If
            If serialprt1 = "" Then
                serialprt1 = "No Aplica"
            End If
            intResultado = Impr_thfka.SendCmd("iF*" & Left(nota1, 15))
            If intResultado = False Then
                PFNerror = True
            End If
            intResultado = Impr_thfka.SendCmd("iI*" & Left(serialprt1, 32))
            If intResultado = False Then
                PFNerror = True
            End If
            ' A nota2 longer than 8 characters keeps its first 6 and last 2 characters. For
            ' example, "ABCDEFGHIJ" is sent as "iD*ABCDEFIJ".
            intResultado = Impr_thfka.SendCmd("iD*" & If(Len(nota2) > 8, Left(nota2, 6) & Right(nota2, 2), nota2))
            If intResultado = False Then
                PFNerror = True
            End If

            ' msg numbers the header lines with two digits (i01, i02, ...). An address and phone
            ' use at most three lines. The results of these sends are not consulted.
            If diri <> Nothing Then
                msg += 1
                intResultado = Impr_thfka.SendCmd("i" & Format(msg, "00") & Left(diri, stcadCliente))
                ' Addresses over 40 characters continue on the next numbered line with characters
                ' 41 to 80. Anything beyond 80 is not printed.
                If diri.Length > stcadCliente Then
                    msg += 1
                    intResultado = Impr_thfka.SendCmd("i" & Format(msg, "00") & Mid(diri, stcadCliente + 1, stcadCliente))
                End If
            End If
            If tili <> Nothing Then
                msg += 1
                ' The "Tlf: " prefix counts toward the 40-character cut, which leaves 35
                ' characters for the number.
                intResultado = Impr_thfka.SendCmd("i" & Format(msg, "00") & Left("Tlf: " & tili, stcadCliente))
            End If
            ' This check is where a failed iF, iI or iD send cancels the document before any item
            ' is printed.
            System.Threading.Thread.Sleep(50)
            If PFNerror = True Then
                BIO_CancelTR()
                Return False
            End If

            Dim Iva As Char
            Dim i As Integer
            Dim MontoUnit As Double
            Dim CbnComentarios As String
            Dim totalbsImp As Double
            For i = 0 To dgv.Rows.Count - 1

#Region "Asignacion de Linea de IVA"
                ' Any tax label other than the three IVA names falls back to "0", the same code as
                ' EXENTO.
                If dgv.Item(5, i).Value = "EXENTO" Then
                    Iva = "0"
                ElseIf dgv.Item(5, i).Value = "IVA1" Then
                    Iva = "1"
                ElseIf dgv.Item(5, i).Value = "IVA2" Then
                    Iva = "2"
                ElseIf dgv.Item(5, i).Value = "IVA3" Then
                    Iva = "3"
                Else
                    Iva = "0"
                End If
#End Region

                MontoUnit = dgv.Item(3, i).Value
                ' totalbsImp is price times quantity, for example 12.50 × 2 = 25. It is only
                ' stored in TotalWorkBs when an item exhausts its retries.
                totalbsImp = MontoUnit * CDbl(dgv.Item(0, i).Value)
                CbnComentarios = dgv.Item(2, i).Value
                ' With fis1 on, the description becomes "|" & column 1 & "|" & column 2. For
                ' example, "A1" and "Cable" give "|A1|Cable".
                If fis1 Then
                    CbnComentarios = "|" & dgv.Item(1, i).Value.ToString & "|" & dgv.Item(2, i).Value
                End If
#Region "Ventas en Bolivares"
                ' A quantity of zero or less prints no item. The description goes out as an "@"
                ' comment line instead.
                If CDbl(dgv.Item(0, i).Value) <= 0 Then
                    intResultado = Impr_thfka.SendCmd("@" & Left(CbnComentarios, stcad))
                Else
                    ' Format follows the current culture's decimal separator. With tax "1", price
                    ' 12.5, quantity 2 and description "Cable", the command is
                    ' "GD+112.50||2.000||Cable".
                    Dim iFormtMonto As String = Format(MontoUnit, "0.00")
                    Dim strmontobase As String = Format(CDbl(dgv.Item(0, i).Value), "0.000")
                    Dim strComando As String = "G" & recargo & Iva & iFormtMonto & "||" & strmontobase & "||" & Left(Reemp(CbnComentarios), stcad)
                    totalc = 0
                    intResultado = Impr_thfka.SendCmd(strComando)
                    ' A successful send sleeps once (50 ms) and leaves the loop. A failed send is
                    ' repeated after each sleep; if it still fails, totalc ends at 15.
                    Do
                        System.Threading.Thread.Sleep(50)
                        totalc += 1
                        If intResultado = False Then intResultado = Impr_thfka.SendCmd(strComando)
                    Loop While Not (intResultado = True Or totalc = 15)

                    ' This reads as (totalc = 15) = True. When retries run out, the row total is
                    ' recorded, both statuses are queried with their results discarded, and the
                    ' document is cancelled.
                    If totalc = 15 = True And intResultado = False Then
                        TotalWorkBs = totalbsImp
                        BIO_GetReadStatus()
                        BIO_StatusEstado()
                        BIO_CancelTR()
                        Return False
                    End If
                End If
#End Region

#Region "Comentarios Adicional"

                ' With fis3 on, a description longer than 127 characters continues as a comment
                ' with characters 128 to 254. Anything beyond that is not printed.
                If fis3 And CbnComentarios.Length > stcad Then
                    intResultado = Impr_thfka.SendCmd("@" & Mid(CbnComentarios, stcad + 1, stcad))
                End If

                ' Columns 12 to 14 are split on "|", and the second part is printed after "@*** ".
                ' A value with no "|" makes arrImei(1) throw, and the Catch block then cancels the
                ' whole document.
                If dgv.Item(12, i).Value <> "" Then
                    Dim arrImei() As String
                    arrImei = Split(dgv.Item(12, i).Value, "|")
                    intResultado = Impr_thfka.SendCmd("@*** " & Left(arrImei(1), stcad))
                End If
                If dgv.Item(13, i).Value <> "" Then
                    Dim arrImei() As String
                    arrImei = Split(dgv.Item(13, i).Value, "|")
                    intResultado = Impr_thfka.SendCmd("@*** " & Left(arrImei(1), stcad))
                End If
                If dgv.Item(14, i).Value <> "" Then
                    Dim arrImei() As String
                    arrImei = Split(dgv.Item(14, i).Value, "|")
                    intResultado = Impr_thfka.SendCmd("@*** " & Left(arrImei(1), stcad))
                End If

#End Region
            Next

#Region "Recargo"
            ' The surcharge is sent as an item: tax "0", price Tot_Recargo, quantity field "1",
            ' and the percentage in the text. For example, prRec 10 and Tot_Recargo 5 give
            ' "GD+05.00||1||SERVICIO (10.00 %)". Its result is not checked.
            If Tot_Recargo > 0 Then
                Dim Monto As String = Format(prRec, "0.00")
                Dim MontoIva As String = Format(Tot_Recargo, "0.00")
                Dim codDesc As String = "1"
                Dim strComando As String = "G" & recargo & "0" & MontoIva & "||" & codDesc & "||" & Left(Reemp("SERVICIO (" & Monto & " %)"), stcad)
                intResultado = Impr_thfka.SendCmd(strComando)
                System.Threading.Thread.Sleep(90)
            End If
#End Region
            ' "3" is sent only after every row and the surcharge. A failure here cancels the
            ' document.
            intResultado = Impr_thfka.SendCmd("3")
            System.Threading.Thread.Sleep(50)
            If intResultado = False Then
                BIO_CancelTR()
                Return False
            End If

            'Numero de Pedido Codigo de Barra
            If fis5 = True Then
                ' The barcode is sent only when fis5 and SIcodigobarra are both set and
                ' BIO_CodigoBarra returns text. Its result is not checked.
                If SIcodigobarra = True Then
                    Dim CodigoBarra As String = BIO_CodigoBarra(PedNum, "y")
                    If CodigoBarra <> "" Then
                        intResultado = Impr_thfka.SendCmd(CodigoBarra)
                    End If
                End If
            End If

            ' The discount follows the "3" command as a percentage. For example, prdes 5 sends
            ' "GP-*5.00". A failed send cancels the document.
            If prdes > 0 Then
                Dim dctoself As String = Format(prdes, "0.00")
                intResultado = Impr_thfka.SendCmd("GP-*" & dctoself)
                System.Threading.Thread.Sleep(50)
                If intResultado = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            ' coment numbers trailing lines separately from msg, starting again at 01. Messages of
            ' two characters or fewer are skipped. A Nothing mensajeNuevo throws on .Length and
            ' ends in the Catch block.
            If mensajeNuevo.Length > 2 Then
                coment += 1
                intResultado = Impr_thfka.SendCmd("i" & Format(coment, "00") & Left(mensajeNuevo, stcadCliente))
            End If

            Dim estadopago As Boolean
            ' A Cond_pago of True closes the document with "111" instead of a payment breakdown.
            ' Otherwise BIO_MediosdePagos handles the amounts, and a False from it cancels the
            ' document.
            If Cond_pago = True Then
                intResultado = Impr_thfka.SendCmd("111")
                System.Threading.Thread.Sleep(50)
                If intResultado = False Then
                    BIO_CancelTR()
                    Return False
                End If
            Else
                estadopago = BIO_MediosdePagos(det_Pago, OtroLoco, Mipago1, MontoApagar)
                If estadopago = False Then
#Region "Impresión de Cancelar Transacción en Biexolon M-550"
                    BIO_CancelTR()
#End Region
                    Return False
                End If
            End If
            ' After payment, a PFNerror of True still yields False. The document is cancelled only
            ' if one of the status queries reports a problem.
            If PFNerror = False Then
                Return True
            End If
            If (BIO_GetReadStatus() Or BIO_StatusEstado()) Then
#Region "Impresión de Cancelar Transacción en Biexolon M-550"
                BIO_CancelTR()
#End Region
            End If
            Return False
        Catch ex As Exception
            ' PFNerror stays True after an exception, so later calls of either function cancel at
            ' entry until something sets it back to False.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
#Region "Impresión de Cancelar Transacción en Biexolon M-550"
            BIO_CancelTR()
            PFNerror = True
            Return False
#End Region
        End Try
    End Function
    ''' <summary>
    ''' Runs the same pipeline as BIO_812_LegNotaDebito with the "F+" item prefix and without a
    ''' serial parameter. Customer lines are sent only when both name and ID are present, and
    ''' vendor, sale-type, note and FisMsgDynamic lines are added.
    ''' </summary>
    Friend Function DT230_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String) As Boolean
        Dim dgv As DataGridView = Obji
        Dim totalc As Integer
        Dim coment As Short
        Dim msg As Short
        Dim intResultado As Boolean
        Dim stcad As Integer = 127
        Dim recargo As String = "F+"
        If (BIO_GetReadStatus() Or BIO_StatusEstado()) Then
            PFNerror = True
        End If
        System.Threading.Thread.Sleep(100)
        If PFNerror = True Then
            BIO_CancelTR()
            Return False
        End If

        Try
            Dim stcadCliente As Integer = 40
            ' If either the name or the ID is empty or Nothing, no customer, address or phone line
            ' is sent. Here the ID is sent before the name, and either failure cancels the
            ' document.
            If clinti <> Nothing And cii <> Nothing Then
                intResultado = Impr_thfka.SendCmd("iR*" & Left(cii, 30))
                If intResultado = False Then
#Region "Impresión de Cancelar Transacción en Biexolon M-550"
                    BIO_CancelTR()
#End Region
                    Return False
                End If
                intResultado = Impr_thfka.SendCmd("iS*" & Left(clinti, stcadCliente))
                If intResultado = False Then
#Region "Impresión de Cancelar Transacción en Biexolon M-550"
                    BIO_CancelTR()
#End Region
                    Return False
                End If
                ' A name over 40 characters sends its characters 41 to 80 in upper case on line
                ' "i00". This does not advance msg.
                If clinti.Length > stcadCliente Then
                    intResultado = Impr_thfka.SendCmd("i00" & Mid(UCase(clinti), stcadCliente + 1, stcadCliente))
                End If
                If diri <> Nothing Then
                    msg += 1
                    intResultado = Impr_thfka.SendCmd("i" & Format(msg, "00") & Left(diri, stcadCliente))
                    If diri.Length > stcadCliente Then
                        msg += 1
                        intResultado = Impr_thfka.SendCmd("i" & Format(msg, "00") & Mid(diri, stcadCliente + 1, stcadCliente))
                    End If
                End If

                If tili <> Nothing Then
                    msg += 1
                    intResultado = Impr_thfka.SendCmd("i" & Format(msg, "00") & Left("Tlf: " & tili, stcadCliente))
                End If
            End If

            Dim strmensajeNuevo As String
            strmensajeNuevo = ""
            ' mensajeNuevo is always given the next number, even when it is empty. The vendor line
            ' then takes another number, and it is blank unless vendedor has more than two
            ' characters. A Nothing vendedor throws.
            strmensajeNuevo = Left(mensajeNuevo, stcadCliente)
            msg += 1
            intResultado = Impr_thfka.SendCmd("i" & Format(msg, "00") & Left(strmensajeNuevo, stcadCliente))
            strmensajeNuevo = ""
            msg += 1
            If vendedor.Length > 2 Then
                strmensajeNuevo += Left("Vend: " & vendedor, stcadCliente)
            End If
            intResultado = Impr_thfka.SendCmd("i" & Format(msg, "00") & Left(strmensajeNuevo, stcadCliente))
            ' When msg is still below 9, the vendor text is repeated under a new number, and the
            ' sale-type text is sent under that same number. With no customer data, for example,
            ' the numbers run message 01, vendor 02, then 03 twice.
            If msg < 9 Then
                msg += 1
                intResultado = Impr_thfka.SendCmd("i" & Format(msg, "00") & Left(strmensajeNuevo, stcadCliente))
                If Cond_pago = True Then
                    ' The 24-character prefix leaves 16 characters of FechaVence within the
                    ' 40-character cut.
                    intResultado = Impr_thfka.SendCmd("i" & Format(msg, "00") & Left("VENTA A CREDITO, Vence: " & FechaVence, stcadCliente))
                Else
                    intResultado = Impr_thfka.SendCmd("i" & Format(msg, "00") & Left("VENTA DE CONTADO", stcadCliente))
                End If
            End If

            System.Threading.Thread.Sleep(50)
            If PFNerror = True Then
#Region "Impresión de Cancelar Transacción en Biexolon M-550"
                BIO_CancelTR()
#End Region
                Return False
            End If
            Dim Iva As Char
            Dim i As Integer
            Dim MontoUnit As Double
            Dim CbnComentarios As String
            Dim totalbsImp As Double

            For i = 0 To dgv.Rows.Count - 1
#Region "Asignacion de Linea de IVA"
                If dgv.Item(5, i).Value = "EXENTO" Then
                    Iva = "0"
                ElseIf dgv.Item(5, i).Value = "IVA1" Then
                    Iva = "1"
                ElseIf dgv.Item(5, i).Value = "IVA2" Then
                    Iva = "2"
                ElseIf dgv.Item(5, i).Value = "IVA3" Then
                    Iva = "3"
                Else
                    Iva = "0"
                End If
#End Region
                MontoUnit = dgv.Item(3, i).Value
                totalbsImp = MontoUnit * CDbl(dgv.Item(0, i).Value)
                CbnComentarios = dgv.Item(2, i).Value
                If fis1 = True Then
                    CbnComentarios = "|" & dgv.Item(1, i).Value.ToString & "|" & dgv.Item(2, i).Value
                End If
                ' Each row is handled as in BIO_812_LegNotaDebito, except that items start with
                ' "GF+". For example, "GF+112.50||2.000||Cable".
                If CDbl(dgv.Item(0, i).Value) <= 0 Then
                    intResultado = Impr_thfka.SendCmd("@" & Left(CbnComentarios, stcad))
                Else
                    Dim iFormtMonto As String = Format(MontoUnit, "0.00")
                    Dim strmontobase As String = Format(CDbl(dgv.Item(0, i).Value), "0.000")
                    Dim strComando As String = "G" & recargo & Iva & iFormtMonto & "||" & strmontobase & "||" & Left(Reemp(CbnComentarios), stcad)
                    totalc = 0
                    intResultado = Impr_thfka.SendCmd(strComando)
                    Do
                        System.Threading.Thread.Sleep(50)
                        totalc = totalc + 1
                        If intResultado = False Then intResultado = Impr_thfka.SendCmd(strComando)
                    Loop While Not (intResultado = True Or totalc = 15)

                    ' Retries are exhausted at totalc 15 with a failed send. The row total is kept
                    ' in TotalWorkBs, the statuses are read, and the document is cancelled.
                    If totalc = 15 = True And intResultado = False Then
                        TotalWorkBs = totalbsImp
                        BIO_GetReadStatus()
                        BIO_StatusEstado()
                        BIO_CancelTR()
                        Return False
                    End If
                End If
                If fis3 And CbnComentarios.Length > stcad Then
                    intResultado = Impr_thfka.SendCmd("@" & Mid(CbnComentarios, stcad + 1, stcad))
                End If
                ' A column value without "|" throws at arrImei(1) and cancels the document through
                ' the Catch block.
                If dgv.Item(12, i).Value <> "" Then
                    Dim arrImei() As String
                    arrImei = Split(dgv.Item(12, i).Value, "|")
                    intResultado = Impr_thfka.SendCmd("@*** " & Left(arrImei(1), stcad))
                End If
                If dgv.Item(13, i).Value <> "" Then
                    Dim arrImei() As String
                    arrImei = Split(dgv.Item(13, i).Value, "|")
                    intResultado = Impr_thfka.SendCmd("@*** " & Left(arrImei(1), stcad))
                End If
                If dgv.Item(14, i).Value <> "" Then
                    Dim arrImei() As String
                    arrImei = Split(dgv.Item(14, i).Value, "|")
                    intResultado = Impr_thfka.SendCmd("@*** " & Left(arrImei(1), stcad))
                End If
            Next
            ' The surcharge has the same layout as in the other function, with the "GF+0" prefix.
            ' Its result is ignored, followed by a 90 ms pause.
            If Tot_Recargo > 0 Then
                Dim Monto As String = Format(prRec, "0.00")
                Dim MontoIva As String = Format(Tot_Recargo, "0.00")
                Dim codDesc As String = "1"
                Dim strComando As String = "G" & recargo & "0" & MontoIva & "||" & codDesc & "||" & Left(Reemp("SERVICIO (" & Monto & " %)"), stcad)
                intResultado = Impr_thfka.SendCmd(strComando)
                System.Threading.Thread.Sleep(90)
            End If
            'Subtotal de los Válidos
            intResultado = Impr_thfka.SendCmd("3")
            System.Threading.Thread.Sleep(50)
            If intResultado = False Then
#Region "Impresión de Cancelar Transacción en Biexolon M-550"
                BIO_CancelTR()
#End Region
                Return False
            End If

            'Numero de Pedido Codigo de Barra
            If fis5 = True Then
                If SIcodigobarra = True Then
                    Dim CodigoBarra As String = BIO_CodigoBarra(PedNum, "y")
                    If CodigoBarra <> "" Then
                        intResultado = Impr_thfka.SendCmd(CodigoBarra)
                    End If
                End If
            End If

            If prdes > 0 Then
                Dim dctoself As String = Format(prdes, "0.00")
                intResultado = Impr_thfka.SendCmd("GP-*" & dctoself)
                System.Threading.Thread.Sleep(50)
                If intResultado = False Then
#Region "Impresión de Cancelar Transacción en Biexolon M-550"
                    BIO_CancelTR()
#End Region
                    Return False
                End If
            End If

            ' Here nota1 is a trailing comment line rather than the iF* header field. Len returns
            ' 0 for Nothing, so a missing note is skipped.
            If Len(nota1) > 2 Then
                coment += 1
                intResultado = Impr_thfka.SendCmd("i" & Format(coment, "00") & Left(nota1, stcadCliente))
            End If
            ' FisMsgDynamic is sent in up to two 40-character pieces, numbered after nota1. For
            ' example, a 70-character message takes i01 and i02 when there is no note. It must not
            ' be Nothing, because .Length is read.
            If FisMsgDynamic.Length > 2 Then
                coment += 1
                intResultado = Impr_thfka.SendCmd("i" & Format(coment, "00") & Left(FisMsgDynamic.ToString, stcadCliente))
                If FisMsgDynamic.Length > stcadCliente Then
                    coment += 1
                    intResultado = Impr_thfka.SendCmd("i" & Format(coment, "00") & Mid(FisMsgDynamic.ToString, stcadCliente + 1, stcadCliente))
                End If
            End If
            Dim estadopago As Boolean
            ' Payment works as in the other function: "111" when Cond_pago is True, otherwise
            ' BIO_MediosdePagos. Either failure cancels the document.
            If Cond_pago = True Then
                intResultado = Impr_thfka.SendCmd("111")
                System.Threading.Thread.Sleep(50)
                If intResultado = False Then
#Region "Impresión de Cancelar Transacción en Biexolon M-550"
                    BIO_CancelTR()
#End Region
                    Return False
                End If
            Else
                estadopago = BIO_MediosdePagos(det_Pago, OtroLoco, Mipago1, MontoApagar)
                If estadopago = False Then
#Region "Impresión de Cancelar Transacción en Biexolon M-550"
                    BIO_CancelTR()
#End Region
                    Return False
                End If
            End If
            If PFNerror = False Then
                Return True
            End If
            ' With PFNerror set, the document is cancelled only when a status query reports a
            ' problem, and False is returned in both cases.
            If (BIO_GetReadStatus() Or BIO_StatusEstado()) Then
#Region "Impresión de Cancelar Transacción en Biexolon M-550"
                BIO_CancelTR()
#End Region
            End If
            Return False
        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
#Region "Impresión de Cancelar Transacción en Biexolon M-550"
            ' The exception path cancels the document and leaves PFNerror True, which blocks the
            ' next call at its entry check.
            BIO_CancelTR()
            PFNerror = True
            Return False
#End Region
        End Try
    End Function

End Class
