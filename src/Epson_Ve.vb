' Drives a fiscal printer through the main.ComEPA control to print fiscal invoices, credit and
' debit notes, non-fiscal documents (quotes, receipts, delivery and tip slips, orders, the
' operator report) and fiscal reports. Every printer operation follows the same cycle: queue data
' fields with AddDataField (a two-character command pair, a two-character mode pair, then the
' parameters), call SendCommand, wait in DelayMax while the control is busy, then read ReturnCode
' through FI_CHECK_RETORNO, where True means failure. The Friend EPA_ methods first check printer
' status and fiscal state, then call the private FI_ helpers in a fixed order. A fiscal document
' goes open, items, subtotal, discount, payment, close, and FI_CancelDoc is sent whenever a step
' fails. Shared state lives in program-wide values such as PFNerror, Pfdate and the document
' counters, while the ltasa fields pass tax bases from the subtotal query to the discount step.
Imports System.Math
Imports System.Timers.Timer
Imports System.Threading
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.Net.Sockets
Imports MySql.Data.MySqlClient
Public Class Epson_Ve
    ''' <summary>
    ''' Set to zero on each DelayMax call.
    ''' </summary>
    Private ContadorInterno As Integer
    ''' <summary>
    ''' Extra result of the last nonzero return code handled by FI_Errores_retorno: 1 after code
    ''' 809, 2 after code 80A, otherwise 0. EPA_Auditoria reads it to decide whether to request more
    ''' audit blocks.
    ''' </summary>
    Private errorRetorno As Integer
    ''' <summary>
    ''' Tax bases for rate indexes 0 to 3. FI_TotalBasesIva_ fills them from the printer's subtotal
    ''' reply, and FI_DescRec spreads a percentage discount over every base above zero.
    ''' </summary>
    Dim ltasa As Double
    Dim ltasa1 As Double
    Dim ltasa2 As Double
    Dim ltasa3 As Double

    ''' <summary>
    ''' Closes the port before opening it, so a reopen always starts from a closed port. PFNerror
    ''' then reflects only the result of this open.
    ''' </summary>
    Sub EPA_Inicia()
        EPA_Closeport()
        EPA_OpenPort()
    End Sub
    Sub EPA_OpenPort()
        ' Cleared first so that a previous failure does not survive a successful open.
        PFNerror = False


        Dim resABR As Boolean
        ' Maps the configured port name to the control's zero-based CommPort index. "COM3" gives
        ' 2, and any name outside COM1 to COM6 falls back to index 0, the same as COM1.
        Select Case PFpuerto.ToString
            Case "COM1"
                main.ComEPA.CommPort = 0
            Case "COM2"
                main.ComEPA.CommPort = 1
            Case "COM3"
                main.ComEPA.CommPort = 2
            Case "COM4"
                main.ComEPA.CommPort = 3
            Case "COM5"
                main.ComEPA.CommPort = 4
            Case "COM6"
                main.ComEPA.CommPort = 5
            Case Else
                main.ComEPA.CommPort = 0
        End Select

        resABR = main.ComEPA.OpenPort

        ' A failed open leaves PFNerror True, which callers read as the printer being unavailable.
        If resABR = False Then
            If resABR = False Then
                PFNerror = True
            End If
        End If
    End Sub
    Sub EPA_Closeport()
        Dim resCP As Boolean
        ' The close result is not checked, so EPA_Inicia goes on to open the port whatever happens
        ' here.
        resCP = main.ComEPA.ClosePort

    End Sub

    ''    ''InicioCOMANDO FISCALES
    Private Function FI_CancelDoc() As Boolean
        ' Sends the cancel command (pair 10,7 with mode 0,1) for the open document. Returns False
        ' when the send fails or FI_CHECK_RETORNO reports an error code. Every document builder
        ' calls this on failure, often without checking its result.
        Dim resCD As Boolean
        main.ComEPA.AddDataField(ChrW(10) & ChrW(7))
        main.ComEPA.AddDataField(ChrW(0) & ChrW(1))
        resCD = main.ComEPA.SendCommand
        DelayMax()
        If resCD = False Then
            Return False
        Else
            If FI_CHECK_RETORNO() = True Then
                Return False
            Else
                Return True
            End If
        End If
    End Function
    ''' <summary>
    ''' Applies a percentage discount (or surcharge when tipa is nonzero) as one line per tax rate,
    ''' so the printer can reduce each rate's base separately. Each line is base times eporcenta
    ''' over 100. With ltasa1 = 200.00 and eporcenta = 10, the line is 20.00 at rate "1". Returns
    ''' True only if every line it tried was accepted. When no base is above zero, nothing is sent
    ''' and x = id = 0 gives True. The subtotal command must already have run, because the bases
    ''' come from the printer.
    ''' </summary>
    Friend Function FI_DescRec(ByVal tipa As Short, ByVal emonto As String, ByVal edescribe As String, ByVal eporcenta As Double) As Boolean
        Dim montoiva As Double
        Dim x As Short ''total ivas
        Dim id As Short ''total id
        Dim res As Boolean
        'Prorrateo
        If Not FI_TotalBasesIva_() Then Return False
        ' id counts the rates that need a line and x counts the accepted ones. The function
        ' succeeds only when the two match.
        If ltasa > 0 Then
            id += 1
            montoiva = ltasa * eporcenta / 100
            res = FI_EnviaDes(tipa, Format(montoiva, "0.00"), edescribe, "0")
            If res = True Then
                x += 1
            End If
        End If
        
        If ltasa1 > 0 Then
            id += 1
            montoiva = ltasa1 * eporcenta / 100
            res = FI_EnviaDes(tipa, Format(montoiva, "0.00"), edescribe, "1")
            If res = True Then
                x += 1
            End If
        End If
        If ltasa2 > 0 Then
            id += 1
            montoiva = ltasa2 * eporcenta / 100
            res = FI_EnviaDes(tipa, Format(montoiva, "0.00"), edescribe, "2")
            If res = True Then
                x += 1
            End If
        End If
        If ltasa3 > 0 Then
            id += 1
            montoiva = ltasa3 * eporcenta / 100
            res = FI_EnviaDes(tipa, Format(montoiva, "0.00"), edescribe, "3")
            If res = True Then
                x += 1
            End If
        End If
        If x = id Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Sends one discount or surcharge line, command pair 10,4. tipa 0 selects mode 0,0 and any
    ''' other value selects mode 0,1. Three empty fields come before the description, then the
    ''' amount and the rate index as text. The result depends only on the return code check.
    ''' </summary>
    Friend Function FI_EnviaDes(ByVal tipa As Short, ByVal emonto As String, ByVal edescribe As String, ByVal etasa As String) As Boolean
        Dim enviof As Boolean
        'CommandCode = 4
        main.ComEPA.AddDataField(ChrW(10) & ChrW(4))
        If tipa = 0 Then
            main.ComEPA.AddDataField(ChrW(0) & ChrW(0))
        Else
            main.ComEPA.AddDataField(ChrW(0) & ChrW(1))
        End If
        main.ComEPA.AddDataField("")
        main.ComEPA.AddDataField("")
        main.ComEPA.AddDataField("")
        main.ComEPA.AddDataField(edescribe)
        ' Commas are stripped, so an amount formatted as "20,00" under a comma-decimal culture
        ' goes out as "2000".
        main.ComEPA.AddDataField(Replace(emonto, ",", ""))
        main.ComEPA.AddDataField(etasa)
        enviof = main.ComEPA.SendCommand
        DelayMax()
        If FI_CHECK_RETORNO() = True Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Queries the running subtotal (pair 10,11) and loads the four tax bases from reply fields 2,
    ''' 4, 7 and 10. Returns False if the send fails, the return code signals an error, or any
    ''' conversion throws.
    ''' </summary>
    Private Function FI_TotalBasesIva_() As Boolean
        Dim resR As Boolean
        Dim retorno1 As String
        Dim retorno2 As String
        Dim retorno3 As String
        Dim retorno4 As String
        Try
            'CommandCode = 11
            main.ComEPA.AddDataField(ChrW(10) & ChrW(11))
            main.ComEPA.AddDataField(ChrW(0) & ChrW(0))
            resR = main.ComEPA.SendCommand
            ' The four bases are zeroed before the reply is checked, so after a failed query they
            ' all read zero. FI_DescRec then sends no discount line and reports failure.
            ltasa = 0
            ltasa1 = 0
            ltasa2 = 0
            ltasa3 = 0
            DelayMax()
            If resR = False Then
                Return False
            End If
            If FI_CHECK_RETORNO() = True Then
                Return False
            End If

            ' Reply amounts carry two implied decimals. A comma is put before the last two digits,
            ' so "12345" becomes "123,45", which CDbl reads as 123.45 under a comma-decimal
            ' culture. Fields of two characters or fewer leave that base at zero.
            If main.ComEPA.GetExtraField(2).Length > 2 Then
                retorno1 = main.ComEPA.GetExtraField(2)
                retorno1 = Left(retorno1, retorno1.Length - 2) & "," & Right(retorno1, 2)
                ltasa = Format(CDbl(retorno1), "0.00")
            End If
            If main.ComEPA.GetExtraField(4).Length > 2 Then
                retorno2 = main.ComEPA.GetExtraField(4)
                retorno2 = Left(retorno2, retorno2.Length - 2) & "," & Right(retorno2, 2)
                ltasa1 = Format(CDbl(retorno2), "0.00")
            End If
            If main.ComEPA.GetExtraField(7).Length > 2 Then
                retorno3 = main.ComEPA.GetExtraField(7)
                retorno3 = Left(retorno3, retorno3.Length - 2) & "," & Right(retorno3, 2)
                ltasa2 = Format(CDbl(retorno3), "0.00")
            End If
            If main.ComEPA.GetExtraField(10).Length > 2 Then
                retorno4 = main.ComEPA.GetExtraField(10)
                retorno4 = Left(retorno4, retorno4.Length - 2) & "," & Right(retorno4, 2)
                ltasa3 = Format(CDbl(retorno4), "0.00")
            End If


            Return True
        Catch aa As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Registers the payment (pair 10,5). It builds up to four text fields, sends them in the order
    ''' mipago(1), mipago(2), mipago(3), mipago(0), then sends the amount with commas removed. For
    ''' credit, the first field carries the expiry text from emedios and the fourth carries
    ''' "CREDITO". Other payment types are read from the "|" separated emedios string.
    ''' </summary>
    Private Function FI_Pagos(ByVal edescribe As String, ByVal emedios As String, ByVal epagado As String) As Boolean
        Dim mipago(4) As String
        Dim mt1 As String, mt2 As String
        Dim ind1 As Integer
        If edescribe = "CREDITO" Then
            mipago(0) = "CREDITO"
            mipago(1) = emedios
            mipago(2) = ""
            mipago(3) = ""
        Else
            Dim mensa() As String
            mensa = New String(24) {}
            mensa = Split(emedios, "|")
            ' emedios must split into at least 14 parts, because the other payment's and the
            ' cheque's detail texts at indexes 13 and 11 are read before the payment type is
            ' checked. "Pago Multiple" reads up to index 22.
            mt1 = Reemp(mensa(13))
            mt2 = Reemp(mensa(11))


            Select Case edescribe
                Case "Pago Multiple"
                    ' Amounts sit at the even indexes 0 to 22. Each must be numeric text, because
                    ' it is compared with 0, and a conversion error ends in the caller's Catch.
                    ' Labels fill mipago in the order of the checks and stop after four, so with
                    ' cash "10" and VISA "5", mipago(0) is "EFECTIVO 10.00" and mipago(1) is "VISA
                    ' 5.00". Any further nonzero amounts are not sent.
                    If mensa(0) > 0 And ind1 < 4 Then
                        mipago(ind1) = "EFECTIVO " & Format(CDbl(mensa(0)), "0.00")
                        ind1 += 1
                    End If
                    If mensa(2) > 0 And ind1 < 4 Then
                        mipago(ind1) = "DEBITO " & Format(CDbl(mensa(2)), "0.00")
                        ind1 += 1
                    End If
                    If mensa(4) > 0 And ind1 < 4 Then
                        mipago(ind1) = "VISA " & Format(CDbl(mensa(4)), "0.00")
                        ind1 += 1
                    End If
                    If mensa(6) > 0 And ind1 < 4 Then
                        mipago(ind1) = "MASTER CARD " & Format(CDbl(mensa(6)), "0.00")
                        ind1 += 1
                    End If
                    If mensa(8) > 0 And ind1 < 4 Then
                        mipago(ind1) = "AMERICAN EXPR " & Format(CDbl(mensa(8)), "0.00")
                        ind1 += 1
                    End If
                    If mensa(10) > 0 And ind1 < 4 Then
                        ' Cheque and other-payment lines add at most 34 characters of their detail
                        ' text after the amount.
                        mipago(ind1) = "CHEQUE " & Format(CDbl(mensa(10)), "0.00") & " " & Left(mt2, 34)
                        ind1 += 1
                    End If
                    If mensa(12) > 0 And ind1 < 4 Then
                        mipago(ind1) = "PAG. " & Format(CDbl(mensa(12)), "0.00") & " " & Left(mt1, 34)
                        ind1 += 1
                    End If
                    If mensa(14) > 0 And ind1 < 4 Then
                        mipago(ind1) = "SALDO A FAVOR " & Format(CDbl(mensa(14)), "0.00")
                        ind1 += 1
                    End If
                    If mensa(16) > 0 And ind1 < 4 Then
                        mipago(ind1) = "RETENCION " & IVApais.ToString & " " & Format(CDbl(mensa(16)), "0.00")
                        ind1 += 1
                    End If
                    If mensa(18) > 0 And ind1 < 4 Then
                        mipago(ind1) = "RETENCION ISLR " & Format(CDbl(mensa(18)), "0.00")
                        ind1 += 1
                    End If
                    If mensa(20) > 0 And ind1 < 4 Then
                        mipago(ind1) = "TICKETS/CUP " & Format(CDbl(mensa(20)), "0.00")
                        ind1 += 1
                    End If
                    If mensa(22) > 0 And ind1 < 4 Then
                        mipago(ind1) = "PAGO ESPECIAL " & Format(CDbl(mensa(22)), "0.00")
                        ind1 += 1
                    End If
                ' For a single cheque or other payment, the type name goes in the fourth field and
                ' its detail, cut to 33 characters, goes in the first. Any other type sends its
                ' uppercased name with an empty detail.
                Case "Cheque"
                    mipago(0) = edescribe.ToUpper
                    mipago(1) = Left(mt2, 33)

                Case "Otros Pagos"
                    mipago(0) = edescribe.ToUpper
                    mipago(1) = Left(mt1, 33)
                Case Else
                    mipago(0) = edescribe.ToUpper
                    mipago(1) = ""
            End Select
        End If

        'CommandCode = 5
        main.ComEPA.AddDataField(ChrW(10) & ChrW(5))
        main.ComEPA.AddDataField(ChrW(0) & ChrW(0))
        main.ComEPA.AddDataField(mipago(1))
        main.ComEPA.AddDataField(mipago(2))
        main.ComEPA.AddDataField(mipago(3))
        main.ComEPA.AddDataField(mipago(0))
        main.ComEPA.AddDataField(Replace(epagado, ",", ""))
        main.ComEPA.SendCommand()

        DelayMax()
        If FI_CHECK_RETORNO() = True Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Payment registration for credit and debit notes, same command and field order as FI_Pagos.
    ''' Here only the uppercased type text in the fourth field and the amount carry data. The three
    ''' detail fields are left unset.
    ''' </summary>
    Private Function FI_Pagos_NC(ByVal edescribe As String, ByVal emedios As String, ByVal epagado As String) As Boolean
        Dim mipago(4) As String

        Select Case edescribe
            Case "Cheque"
                mipago(0) = edescribe.ToUpper
            Case "Otros Pagos"
                mipago(0) = edescribe.ToUpper
            Case Else
                mipago(0) = edescribe.ToUpper
                mipago(1) = ""

        End Select

        'CommandCode = 5
        main.ComEPA.AddDataField(ChrW(10) & ChrW(5))
        main.ComEPA.AddDataField(ChrW(0) & ChrW(0))
        main.ComEPA.AddDataField(mipago(1))
        main.ComEPA.AddDataField(mipago(2))
        main.ComEPA.AddDataField(mipago(3))
        main.ComEPA.AddDataField(mipago(0))
        main.ComEPA.AddDataField(Replace(epagado, ",", ""))
        Dim resf As Boolean

        resf = main.ComEPA.SendCommand
        DelayMax()
        If FI_CHECK_RETORNO() = True Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Sends the subtotal command (pair 10,3). The fiscal document builders call it after all items
    ''' and before FI_DescRec, whose base query relies on the items already being registered.
    ''' </summary>
    Friend Function FI_CierreParcial() As Boolean
        'CommandCode = 3
        Dim FunDevuelta As Boolean
        main.ComEPA.AddDataField(ChrW(10) & ChrW(3))
        main.ComEPA.AddDataField(ChrW(0) & ChrW(0))
        FunDevuelta = main.ComEPA.SendCommand
        DelayMax()
        If FI_CHECK_RETORNO() = True Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Closes the fiscal document (pair 10,6, mode 0,1) with six empty trailing fields. Success
    ''' depends only on the return code check.
    ''' </summary>
    Friend Function FI_CierreTotal() As Boolean
        'CommandCode = 6
        main.ComEPA.AddDataField(ChrW(10) & ChrW(6))
        main.ComEPA.AddDataField(ChrW(0) & ChrW(1))
        main.ComEPA.AddDataField("")
        main.ComEPA.AddDataField("")
        main.ComEPA.AddDataField("")
        main.ComEPA.AddDataField("")
        main.ComEPA.AddDataField("")
        main.ComEPA.AddDataField("")
        Dim funca As Boolean
        funca = main.ComEPA.SendCommand
        DelayMax()
        If FI_CHECK_RETORNO() = True Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Opens a fiscal document (pair 10,1). etip 0 uses mode 0,1, etip 1 uses 0,5 and etip 2 uses
    ''' 0,7. Any other value queues no mode field. For etip 1 and 2, a blank customer name or ID is
    ''' replaced by placeholders. A blank address becomes three spaces.
    ''' </summary>
    Private Function FI_AbrirLegal(ByVal etip As Single, ByVal nnombre As String, ByVal ncii As String, ByVal diri As String, ByVal tili As String, ByVal otro As String, Optional ByVal nserial1 As String = "", Optional ByVal nserial2 As String = "", Optional ByVal nserial3 As String = "", Optional ByVal nserial4 As String = "") As Boolean
        Dim rta As Boolean
        'CommandCode = 1
        main.ComEPA.AddDataField(ChrW(10) & ChrW(1))
        If diri = "" Then diri = "   "
        If etip = 0 Then
            main.ComEPA.AddDataField(ChrW(0) & ChrW(1))
        ElseIf etip = 1 Then
            If nnombre = "" Then
                nnombre = "No Contribuyente"
            End If
            If ncii = "" Then
                ncii = "N/A"
            End If
            main.ComEPA.AddDataField(ChrW(0) & ChrW(5))
        ElseIf etip = 2 Then
            If nnombre = "" Then
                nnombre = "No Contribuyente"
            End If
            If ncii = "" Then
                ncii = "N/A"
            End If
            main.ComEPA.AddDataField(ChrW(0) & ChrW(7))
        End If
        ' The name goes in three 56-character pieces, characters 1-56, 57-112 and 113-168, so up
        ' to 168 characters reach the printer. The ID is cut to 12 characters. The address goes as
        ' a 45-character first piece followed by two pieces of at most 56.
        main.ComEPA.AddDataField(Left(Reemp(nnombre), 56))
        main.ComEPA.AddDataField(Mid(Reemp(nnombre), 57, 56))
        main.ComEPA.AddDataField(Mid(Reemp(nnombre), 113, 56))
        main.ComEPA.AddDataField(Left(Reemp(ncii), 12))
        main.ComEPA.AddDataField(Left(Reemp(diri), 45))
        main.ComEPA.AddDataField(Mid(Reemp(diri), 46, 56))
        main.ComEPA.AddDataField(Mid(Reemp(diri), 101, 56))
        main.ComEPA.AddDataField(Left(Reemp(tili), 56))
        main.ComEPA.AddDataField(Left(Reemp(otro), 56))
        ' Four optional trailing fields. The note builders pass the referenced printer serial, two
        ' notes and a time text here.
        main.ComEPA.AddDataField(nserial1)
        main.ComEPA.AddDataField(nserial2)
        main.ComEPA.AddDataField(nserial3)
        main.ComEPA.AddDataField(nserial4)
        rta = main.ComEPA.SendCommand
        DelayMax()
        If FI_CHECK_RETORNO() = True Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Registers one sale line (pair 10,2): four optional extra fields, then the description cut to
    ''' 56 characters, the quantity, the unit price and the rate index.
    ''' </summary>
    Private Function FI_ItemProd(ByVal remark As Short, ByVal etip As Short, ByVal nprod As String, ByVal ncanti As String, ByVal nprecio As String, ByVal niva As String, ByVal tipod As Single, Optional ByVal nextra1 As String = "", Optional ByVal nextra2 As String = "", Optional ByVal nextra3 As String = "", Optional ByVal nextra4 As String = "") As Boolean
        Dim rtatra As Boolean
        Dim campos(5) As String

        'Campos desc Cantidad Precio Porc.iva
        'CommandCode = 2
        main.ComEPA.AddDataField(ChrW(10) & ChrW(2))
        main.ComEPA.AddDataField(ChrW(0) & ChrW(0))
        main.ComEPA.AddDataField(nextra1)
        main.ComEPA.AddDataField(nextra2)
        main.ComEPA.AddDataField(nextra3)
        main.ComEPA.AddDataField(nextra4)

        main.ComEPA.AddDataField(Left(Reemp(nprod), 56))
        ' After commas are removed, one zero is appended to the quantity and two to the price.
        ' Under a comma-decimal culture, a quantity of "2,000" becomes "20000" and a price of
        ' "15,50" becomes "155000".
        main.ComEPA.AddDataField(Replace(ncanti, ",", "") & "0")
        main.ComEPA.AddDataField(Replace(nprecio, ",", "") & "00")
        main.ComEPA.AddDataField(niva)
        rtatra = main.ComEPA.SendCommand
        DelayMax()
        If FI_CHECK_RETORNO() = True Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Opens a non-fiscal document (pair 14,1). etip 0 sends mode 0,0 and etip 1 sends 0,1. Any
    ''' other value queues no mode field.
    ''' </summary>
    Private Function FI_AbrirDNF(ByVal etip As Integer) As Boolean
        Dim rarroba As Boolean
        'CommandCode = 14
        main.ComEPA.AddDataField(ChrW(14) & ChrW(1))
        If etip = 0 Then ''no fiscal
            main.ComEPA.AddDataField(ChrW(0) & ChrW(0))
        ElseIf etip = 1 Then            ' no fiscal homologado
            main.ComEPA.AddDataField(ChrW(0) & ChrW(1))
        End If
        rarroba = main.ComEPA.SendCommand
        DelayMax()
        If FI_CHECK_RETORNO() = True Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Prints one line of a non-fiscal document (pair 14,2). remark picks an ESC (ChrW(27)) prefix
    ''' that is put before the text in the same field. Values outside 0 to 6 send the text without a
    ''' prefix.
    ''' </summary>
    Private Function FI_ItemDNF(ByVal remark As Short, ByVal textt As String) As Boolean
        Dim Itemrta As Boolean

        'CommandCode = 14
        main.ComEPA.AddDataField(ChrW(14) & ChrW(2))
        main.ComEPA.AddDataField(ChrW(0) & ChrW(0))
        Dim strCode As String
        strCode = ""
        If remark = 0 Then
            strCode = "" 'normal
        ElseIf remark = 1 Then
            strCode = ChrW(27) & ChrW(1) 'resaltada
        ElseIf remark = 1 Then
            strCode = ChrW(27) & ChrW(2) 'doble alto
        ElseIf remark = 2 Then
            strCode = ChrW(27) & ChrW(4) 'doble ancho
        ElseIf remark = 3 Then
            strCode = ChrW(27) & ChrW(8) 'recortado
        ElseIf remark = 4 Then
            strCode = ChrW(27) & ChrW(16) 'negrita
        ElseIf remark = 5 Then
            strCode = ChrW(27) & ChrW(32) 'subrra
        ElseIf remark = 6 Then
            strCode = ChrW(27) & ChrW(63) 'todos los efectos a la vez
        End If
        main.ComEPA.AddDataField(strCode & textt)
        Itemrta = main.ComEPA.SendCommand
        DelayMax()
        If FI_CHECK_RETORNO() = True Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Closes a non-fiscal document (pair 14,6) with the same mode choice as FI_AbrirDNF.
    ''' </summary>
    Private Function FI_CerrarDNF(ByVal etip As Integer) As Boolean
        Dim rCDNF As Boolean
        'CommandCode = 14
        main.ComEPA.AddDataField(ChrW(14) & ChrW(6))
        If etip = 0 Then ''no fiscal
            main.ComEPA.AddDataField(ChrW(0) & ChrW(0))
        ElseIf etip = 1 Then            ' no fiscal homologado 
            main.ComEPA.AddDataField(ChrW(0) & ChrW(1))
        End If
        rCDNF = main.ComEPA.SendCommand
        DelayMax()
        If FI_CHECK_RETORNO() = True Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Gate used before every document and report. It reads PrinterStatus and lets EPA_MyErrores
    ''' show any problem. It then sends a two-field query and checks its return code. Returns True
    ''' only if the status is accepted, the send succeeds and the return code is clean.
    ''' </summary>
    Friend Function EPA_CheckPrinter() As Boolean
        Dim PrEstatus As Short
        Dim rep As Boolean
        PrEstatus = main.ComEPA.PrinterStatus
        If EPA_MyErrores(PrEstatus) = True Then
            Return False
        Else
           
            main.ComEPA.AddDataField(ChrW(0) & ChrW(1))
            main.ComEPA.AddDataField(ChrW(0) & ChrW(0))
            rep = main.ComEPA.SendCommand
            If rep = False Then
                Return False
            End If
            DelayMax()
            If FI_CHECK_RETORNO() = True Then
                Return False
            Else
                Return True
            End If
        End If
    End Function

    ''' <summary>
    ''' Returns False when ReturnCode is 0. For any other code, FI_Errores_retorno decides, and may
    ''' show a message and update errorRetorno. Callers everywhere treat True as the operation
    ''' having failed.
    ''' </summary>
    Private Function FI_CHECK_RETORNO() As Boolean
        Dim CheckRet As Short
        CheckRet = main.ComEPA.ReturnCode
        If CheckRet = 0 Then
            Return False
        Else
            Return FI_Errores_retorno(CheckRet)
        End If

    End Function
    ''' <summary>
    ''' Asks the printer for its date and time and stores reply fields 1 and 2 in Pfdate and pftime,
    ''' clearing each first. EPA_FechaPrinter compares against Pfdate, so this must run before it.
    ''' </summary>
    Friend Function EPA_GET_FECHA() As Boolean
        Dim rd As Boolean
        Try
            main.ComEPA.AddDataField(ChrW(5) & ChrW(2))
            main.ComEPA.AddDataField(ChrW(0) & ChrW(0))
            rd = main.ComEPA.SendCommand
            DelayMax()
            If rd = False Then
                Return False
            End If
            If FI_CHECK_RETORNO() = True Then
                Return False
            End If
            Pfdate.Length = 0
            Pfdate.Append(main.ComEPA.GetExtraField(1))
            pftime.Length = 0
            pftime.Append(main.ComEPA.GetExtraField(2))
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Checks that the printer date in Pfdate equals the program date shown in main.lblfecaja, in
    ''' ddMMyyyy form. Returns True on a match. Otherwise it shows a message and returns Nothing,
    ''' which converts to False.
    ''' </summary>
    Friend Function EPA_FechaPrinter() As Boolean
        Dim Fecpd As String
        Dim coma As String = "/"
        ' The separator used only for the displayed printer date is the opposite of the program's.
        ' If the program date has "/" in third position, the printer date is shown with "-".
        If Mid$(main.lblfecaja.Text, 3, 1) = coma Then
            coma = "-"
        End If
        Hoyes.Length = 0
        Hoyes.Append(Format(CDate(eformatTime(main.lblfecaja.Text)), "dd") & Format(CDate(eformatTime(main.lblfecaja.Text)), "MM") & Format(CDate(eformatTime(main.lblfecaja.Text)), "yyyy"))
        AhoraEs.Length = 0
        AhoraEs.Append(CStr(TimeOfDay))
        Fecpd = Left(Pfdate.ToString, 2) & coma & Mid(Pfdate.ToString, 3, 2) & coma & Mid(Pfdate.ToString, 5, 4)
        ' When Pfdate has fewer than four characters from position 5, the comparison falls back to
        ' the two-digit year form ddMMyy.
        If Mid(Pfdate.ToString, 5, 4).Length < 4 Then
            Hoyes.Length = 0
            Hoyes.Append(Format(CDate(eformatTime(main.lblfecaja.Text)), "dd") & Format(CDate(eformatTime(main.lblfecaja.Text)), "MM") & Format(CDate(eformatTime(main.lblfecaja.Text)), "yy"))
        End If
        If Pfdate.ToString = Hoyes.ToString Then
            Return True
        Else
            ' An empty Pfdate makes Fecpd start with two separators. That case is reported as no
            ' communication with the printer, not as a date mismatch.
            If Left(Fecpd, 2) = "//" Or Left(Fecpd, 2) = "--" Then
                MsgBox("¡No Existe comunicación Activa con la Impresora Fiscal!" & vbCrLf & "¡Verifique que este encendida y correctamente conectada!", MsgBoxStyle.Critical, "Error de Comunicación")
                Return Nothing
            Else
                MsgBox("La Fecha de la Impresora fiscal no coincide con la fecha del programa" & vbCrLf & _
                    "Impresora fiscal: " & Fecpd & vbCrLf & "Fecha de Programa: " & main.lblfecaja.Text & vbCrLf & _
                    "Deben coincidir las fechas para facturar", MsgBoxStyle.Critical, "Error de Fecha (Recibido de Impresora: " & _
                    Pfdate.ToString & ")")
                Return Nothing
            End If

        End If
    End Function

    ''' <summary>
    ''' Reads the printer serial from reply field 2 into SerialMaquinaN. Returns False on a send
    ''' failure, an error code or an exception.
    ''' </summary>
    Private Function FI_SerialPrinter() As Boolean
        Dim nRem As Boolean
        Try
            main.ComEPA.AddDataField(ChrW(4) & ChrW(2))
            main.ComEPA.AddDataField(ChrW(0) & ChrW(0))
            nRem = main.ComEPA.SendCommand
            DelayMax()
            If nRem = False Then
                Return False
            End If
            If FI_CHECK_RETORNO() = True Then
                Return False
            End If
            SerialMaquinaN.Length = 0
            SerialMaquinaN.Append(main.ComEPA.GetExtraField(2))
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Refreshes the printer's state before a document: status check, date, serial, then a counters
    ''' query whose reply gives the next document numbers. hp22 picks which counter is loaded: 0 for
    ''' invoices, 1 for credit notes, any other value for debit notes. On a failed status check,
    ''' PFNerror is set and nothing else runs.
    ''' </summary>
    Friend Sub EPA_funciones(ByVal hp22 As Short)
        Dim rpta As Boolean
        If EPA_CheckPrinter() = False Then
            MsgBox("Error con la impresora ", MsgBoxStyle.Critical, "Error de comunicación")
            PFNerror = True
            Exit Sub
        End If

        '' Funcion que se ejecuta para chequeo:
        EPA_GET_FECHA()
        ' The results of the date and serial queries are not checked, so a failure there still
        ' lets the counters query run.
        FI_SerialPrinter()
        main.ComEPA.AddDataField(ChrW(8) & Chr(48))
        main.ComEPA.AddDataField(ChrW(0) & ChrW(0))
        rpta = main.ComEPA.SendCommand
        DelayMax()
        ' The counters are updated only when the query returns a clean code. On error, the
        ' previous values stay.
        If FI_CHECK_RETORNO() = False Then

            If hp22 = 0 Then
                ' Val reads the leading digits of the field, so a reply of "00000123" yields 123
                ' and the next number is 124. A reply without leading digits yields 1. lAZz is
                ' likewise reply field 1 plus one.
                NFacturaGeneral = Val(main.ComEPA.GetExtraField(2)) + 1
                NControlft = NFacturaGeneral
            ElseIf hp22 = 1 Then
                NCreditoGeneral = Val(main.ComEPA.GetExtraField(3)) + 1
                NControlft = NCreditoGeneral
            Else
                NDebitogeneral = Val(main.ComEPA.GetExtraField(4)) + 1
                NControlft = NDebitogeneral
            End If
            lAZz = Val(main.ComEPA.GetExtraField(1)) + 1

        End If

    End Sub
    ''' <summary>
    ''' Turns the PrinterStatus word into hex text and matches it against known states. Returns
    ''' True, meaning printing must stop, for cover-open and out-of-paper combinations and for any
    ''' unlisted value. Low paper alone shows a warning but returns False, so printing continues.
    ''' "0000" returns False silently.
    ''' </summary>
    Friend Function EPA_MyErrores(ByRef eE As Short) As Boolean
        Dim myerr As String
        myerr = Format(Hex(eE), "0000")
        Select Case myerr
            Case "8192"
                MsgBox("Tapa de la Impresora abierta", MsgBoxStyle.Exclamation, "Error " & eE)
                Return True
            Case "8194"
                MsgBox("Papel no Disponible y tapa de la impresora abierta", MsgBoxStyle.Exclamation, "Error " & eE)
                Return True
            Case "2"
                MsgBox("Papel no Disponible, Verifique el papel en la impresora", MsgBoxStyle.Exclamation, "Error " & eE)
                Return True
            Case "1"
                MsgBox("Poco papel Disponible", MsgBoxStyle.Exclamation, "Error " & eE)
                Return False
            Case "8193"
                MsgBox("Poco papel Disponible y la tapa esta abierta", MsgBoxStyle.Exclamation, "Error " & eE)
                Return True
            Case "0000"
                Return False
            Case Else
                MsgBox("Error de Impresora " & eE, MsgBoxStyle.Exclamation, "Error " & eE)
                Return True
        End Select
    End Function
    ''' <summary>
    ''' Maps a nonzero return code, as hex text, to a message and a verdict. Listed fiscal-day,
    ''' memory and audit errors show a message and return True. Codes 809 and 80A return False and
    ''' only set errorRetorno to 1 or 2 for the audit loop. Any unlisted code returns False, so
    ''' callers continue as if the command had succeeded.
    ''' </summary>
    Private Function FI_Errores_retorno(ByRef eE As Short) As Boolean
        errorRetorno = 0
        Select Case Hex(eE)
            Case 801
                MsgBox("Comando inválido fuera de la jornada fiscal", MsgBoxStyle.Exclamation, "Error " & eE)
                Return True
            Case 802
                MsgBox("Comando inválido dentro de la jornada fiscal", MsgBoxStyle.Exclamation, "Error " & eE)
                Return True
            Case 803
                MsgBox("Memoria fiscal llena o bloqueada", MsgBoxStyle.Exclamation, "Error " & eE)
                Return True
            Case 804
                MsgBox("Mas de 24 horas desde el Ultimo Reporte Z" & vbCrLf & "Debe Ejecutar un Cierre Z", MsgBoxStyle.Exclamation, "Error " & eE)
                Return True
            Case 807
                MsgBox("Periodo auditado sin datos", MsgBoxStyle.Exclamation, "Error " & eE)
                Return True
            Case 808
                MsgBox("Rango auditado inválido", MsgBoxStyle.Exclamation, "Error " & eE)
                Return True
            Case 809
                errorRetorno = 1
                Return False
            Case "80A"
                errorRetorno = 2
                Return False
            Case "80B"
                MsgBox("Desconocido", MsgBoxStyle.Exclamation, "Error " & eE)
                Return True
            Case "80C"
                MsgBox("No es posible abrir la jornada fiscal", MsgBoxStyle.Exclamation, "Error " & eE)
                Return True
            Case "80F"
                MsgBox("Se alcanzo el límite de jornadas fiscales", MsgBoxStyle.Exclamation, "Error " & eE)
                Return True
            Case Else
                Return False
        End Select
    End Function

    ''' <summary>
    ''' Returns the control's FiscalStatus as text. Every branch returns the same value. Callers
    ''' compare the result with "-16255" and, on a match, send FI_CancelDoc before giving up.
    ''' </summary>
    Friend Function EPA_MyEstadoFiscal() As String
        Dim eE As Short
        eE = main.ComEPA.FiscalStatus
        Select Case eE
            Case -16384
                Return eE
            Case -16255
                Return eE
            Case -16256
                Return eE
            Case -16170
                Return eE
            Case Else
                Return eE
        End Select
    End Function
    ''' <summary>
    ''' Blocks until the control leaves CtlState 2, the state every command waits out before its
    ''' return code is read. Each outer pass yields 30 times with Sleep(0) and Application.DoEvents,
    ''' so the form keeps processing messages. If the control never leaves that state, the loop
    ''' never ends.
    ''' </summary>
    Friend Sub DelayMax()
        ContadorInterno = 0
        Do While main.ComEPA.CtlState = 2
            Dim uu As Integer = 0
            Do While uu < 30
                Threading.Thread.Sleep(0)
                uu += 1
                System.Windows.Forms.Application.DoEvents()
                If uu > 30 Then Exit Do
            Loop
        Loop
    End Sub
    ''Imprimir Reportes Fiscales

    Friend Function EPA_CierreX() As Boolean
        ' Prints an X report (pair 8,2). Each AddDataField result feeds the next step, so a field
        ' that is not accepted skips the send. The verdict comes only from the return code read
        ' afterwards.
        Dim chequeoresR As Boolean = True
        'CommandCode = "8,2"
        Dim myCCodeR As String
        Dim myCModR As String
        myCCodeR = ChrW(8) & ChrW(2)
        If chequeoresR = True Then
            chequeoresR = main.ComEPA.AddDataField(myCCodeR)
        End If
        myCModR = ChrW(0) & ChrW(0)
        If chequeoresR = True Then
            chequeoresR = main.ComEPA.AddDataField(myCModR)
        End If
        If chequeoresR = True Then
            chequeoresR = main.ComEPA.SendCommand
        End If
        DelayMax()
        If FI_CHECK_RETORNO() = True Then
            Return False
        Else
            Return True
        End If

    End Function
    Friend Function EPA_CierreZ() As Boolean
        'CommandCode = 8,1
        main.ComEPA.AddDataField(ChrW(8) & ChrW(1))
        main.ComEPA.AddDataField(ChrW(0) & ChrW(0))
        Dim rtaz As Boolean
        rtaz = main.ComEPA.SendCommand
        DelayMax()
        If rtaz = False Then
            Return False
        End If
        If FI_CHECK_RETORNO() = True Then
            Return False
        Else
            Return True
        End If

    End Function
    ''Auditoria
    Friend Function EPA_Auditoria(ByVal desde As String, ByVal hasta As String, ByVal tipo As Short) As Boolean
        ' Prints an audit report. It starts with pair 9,96, whose mode is chosen by tipo (0,3, 0,5
        ' or 0,7), from the start value desde. It then pulls blocks with 9,112 and finishes with
        ' 9,113. Every failure after the start sends the audit cancel,
        ' EPA_CANCELREPORTE_AUTO("1").
        Dim rAU As Boolean
        Dim ras As Boolean
        Dim mi_retorna As String
        Dim b2 As Integer
        If Not EPA_CheckPrinter() Then
            Return False
        End If
        mi_retorna = EPA_MyEstadoFiscal()
        If mi_retorna = "-16255" Then
            FI_CancelDoc()
            Return False
        End If
        'CommandCode = "9,96"
        main.ComEPA.AddDataField(ChrW(9) & ChrW(96))
        If tipo = 0 Then
            main.ComEPA.AddDataField(ChrW(0) & ChrW(3))
        ElseIf tipo = 1 Then
            main.ComEPA.AddDataField(ChrW(0) & ChrW(5))
        ElseIf tipo = 2 Then
            main.ComEPA.AddDataField(ChrW(0) & ChrW(7))
        End If
        main.ComEPA.AddDataField(desde)
        rAU = main.ComEPA.SendCommand
        DelayMax()
        If rAU = False Then
            Return False
        End If
        ' FI_CHECK_RETORNO is read twice for the same reply. A nonzero code therefore passes
        ' through FI_Errores_retorno twice, and a message can appear twice.
        If FI_CHECK_RETORNO() = True Then
            EPA_CANCELREPORTE_AUTO("1")
            ras = False
        Else
            ras = True
        End If

        If FI_CHECK_RETORNO() = True Then
            EPA_CANCELREPORTE_AUTO("1")
            Return False
        End If
        If ras = False Then
            EPA_CANCELREPORTE_AUTO("1")
            Return False
        End If
        ' Keeps requesting audit blocks with 9,112 until a reply sets errorRetorno to 2 (code
        ' 80A), for at most 20 blocks. Code 809 sets 1 and the loop goes on. The report is then
        ' ended with 9,113.
        Do While errorRetorno < 2 And b2 < 20
            main.ComEPA.AddDataField(ChrW(9) & ChrW(112))
            main.ComEPA.AddDataField(ChrW(0) & ChrW(0))
            rAU = main.ComEPA.SendCommand
            DelayMax()
            If rAU = False Then
                Return False
            End If
            If FI_CHECK_RETORNO() = True Then
                EPA_CANCELREPORTE_AUTO("1")
                ras = False

            Else
                ras = True
            End If
            b2 += 1
        Loop
        ' Sent after the loop, whether it ended on code 80A, on the 20-block limit or after blocks
        ' that returned errors.
        main.ComEPA.AddDataField(ChrW(9) & ChrW(113))
        main.ComEPA.AddDataField(ChrW(0) & ChrW(0))
        rAU = main.ComEPA.SendCommand
        DelayMax()
        If rAU = False Then
            Return False
        End If
        
        If FI_CHECK_RETORNO() = True Then
            EPA_CANCELREPORTE_AUTO("1")
            ras = False
        Else
            ras = True
        End If
        If ras = False Then
            EPA_CANCELREPORTE_AUTO("1")
            Return False
        End If
        Return True
    End Function
    'Reporte por Fechas
    Public Function EPA_Report_fECHas(ByVal lFEcHA1 As String, ByVal lFEcHA2 As String, ByVal cmdoRDEN As String) As Boolean
        ' Prints a report over a date range (pair 9,1), then sends the follow-up pairs 9,32 and
        ' 9,33. cmdoRDEN is text compared with numbers: "0" selects mode 0,1, "1" selects 0,3 and
        ' "2" selects 0,5. Errors cancel with EPA_CANCELREPORTE_AUTO("0").
        Dim rrdy As Boolean
        Dim ANDYS As Boolean
        Dim mi_retorna As String
        If EPA_CheckPrinter() = False Then
            Return False
        End If
        mi_retorna = EPA_MyEstadoFiscal()
        If mi_retorna = "-16255" Then
            FI_CancelDoc()
            Return False
        End If
        main.ComEPA.AddDataField(ChrW(9) & ChrW(1))
        If cmdoRDEN = 0 Then
            main.ComEPA.AddDataField(ChrW(0) & ChrW(1))
        ElseIf cmdoRDEN = 1 Then
            main.ComEPA.AddDataField(ChrW(0) & ChrW(3))
        ElseIf cmdoRDEN = 2 Then
            main.ComEPA.AddDataField(ChrW(0) & ChrW(5))
        End If
        ' Slashes and outer spaces are removed, so a dd/mm/yyyy date is sent as ddmmyyyy.
        lFEcHA1 = Trim(Replace(lFEcHA1, "/", ""))
        lFEcHA2 = Trim(Replace(lFEcHA2, "/", ""))
        main.ComEPA.AddDataField(lFEcHA1)
        main.ComEPA.AddDataField(lFEcHA2)
        rrdy = main.ComEPA.SendCommand
        DelayMax()
        If rrdy = False Then
            Return False
        End If
        If FI_CHECK_RETORNO() = True Then
            EPA_CANCELREPORTE_AUTO("0")
            ANDYS = False
        Else
            ANDYS = True
        End If
        If ANDYS = False Then
            EPA_CANCELREPORTE_AUTO("0")
            Return False
        End If

        main.ComEPA.AddDataField(ChrW(9) & ChrW(32))
        main.ComEPA.AddDataField(ChrW(0) & ChrW(0))
        rrdy = main.ComEPA.SendCommand
        DelayMax()
        ' A failure here sends the cancel, but 9,33 is still sent afterwards. The final verdict
        ' rests on the 9,33 reply, checked twice.
        If FI_CHECK_RETORNO() = True Then
            EPA_CANCELREPORTE_AUTO("0")
            ANDYS = False
        Else
            ANDYS = True
        End If
        main.ComEPA.AddDataField(ChrW(9) & ChrW(33))
        main.ComEPA.AddDataField(ChrW(0) & ChrW(0))
        rrdy = main.ComEPA.SendCommand
        DelayMax()
        If FI_CHECK_RETORNO() = True Then
            EPA_CANCELREPORTE_AUTO("0")
            ANDYS = False
        Else
            ANDYS = True
        End If
        If FI_CHECK_RETORNO() = True Then
            EPA_CANCELREPORTE_AUTO("0")
            Return False
        End If
        If ANDYS = False Then
            EPA_CANCELREPORTE_AUTO("0")
            Return False
        End If
        Return True
    End Function

    'Reporte X por Numero Zeta
    Public Function EPA_Report_NuZeta(ByVal zeta1 As String, ByVal zeta2 As String, ByVal cmdoRDEN As String) As Boolean
        ' Prints a report over a range of Z numbers (pair 9,2), then sends 9,32 and 9,33, with the
        ' same mode choice and cancel path as EPA_Report_fECHas. This variant also returns False
        ' as soon as any send fails.
        Dim rrdy As Boolean
        Dim ANDYS As Boolean
        Dim mi_retorna As String
        If EPA_CheckPrinter() = False Then
            Return False
        End If
        mi_retorna = EPA_MyEstadoFiscal()
        If mi_retorna = "-16255" Then
            FI_CancelDoc()
            Return False
        End If
        ' Z numbers are zero-padded to four digits: "7" becomes "0007". Text without leading
        ' digits becomes "0000".
        zeta1 = Format(Val(zeta1), "0000")
        zeta2 = Format(Val(zeta2), "0000")
        'CommandCode = 9,2
        main.ComEPA.AddDataField(ChrW(9) & ChrW(2))
        If cmdoRDEN = 0 Then
            main.ComEPA.AddDataField(ChrW(0) & ChrW(1))
        ElseIf cmdoRDEN = 1 Then
            main.ComEPA.AddDataField(ChrW(0) & ChrW(3))
        ElseIf cmdoRDEN = 2 Then
            main.ComEPA.AddDataField(ChrW(0) & ChrW(5))
        End If

        main.ComEPA.AddDataField(zeta1)
        main.ComEPA.AddDataField(zeta2)
        rrdy = main.ComEPA.SendCommand
        DelayMax()
        If rrdy = False Then
            Return False
        End If
        If FI_CHECK_RETORNO() = True Then
            EPA_CANCELREPORTE_AUTO("0")
            ANDYS = False
        Else
            ANDYS = True
        End If
        If ANDYS = False Then
            EPA_CANCELREPORTE_AUTO("0")
            Return False
        End If

        'CommandCode = 9,32
        main.ComEPA.AddDataField(ChrW(9) & ChrW(32))
        main.ComEPA.AddDataField(ChrW(0) & ChrW(0))
        rrdy = main.ComEPA.SendCommand
        DelayMax()
        If rrdy = False Then
            Return False
        End If
        If FI_CHECK_RETORNO() = True Then
            EPA_CANCELREPORTE_AUTO("0")
            ANDYS = False
        Else
            ANDYS = True
        End If

        main.ComEPA.AddDataField(ChrW(9) & ChrW(33))
        main.ComEPA.AddDataField(ChrW(0) & ChrW(0))
        rrdy = main.ComEPA.SendCommand
        DelayMax()
        If rrdy = False Then
            Return False
        End If
        If FI_CHECK_RETORNO() = True Then
            EPA_CANCELREPORTE_AUTO("0")
            ANDYS = False
        Else
            ANDYS = True
        End If
        If ANDYS = False Then
            EPA_CANCELREPORTE_AUTO("0")
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Cancels a report in progress. "0" sends pair 9,34 for the date and Z-number reports, and "1"
    ''' sends 9,114 for the audit. Any other text queues no fields before the send. Returns False on
    ''' a failed send or an error code.
    ''' </summary>
    Private Function EPA_CANCELREPORTE_AUTO(ByVal enumer As String) As Boolean
        Dim ANDYS As Boolean
        If enumer = 0 Then
            main.ComEPA.AddDataField(ChrW(9) & ChrW(34))
            main.ComEPA.AddDataField(ChrW(0) & ChrW(0))
        ElseIf enumer = 1 Then
            main.ComEPA.AddDataField(ChrW(9) & ChrW(114))
            main.ComEPA.AddDataField(ChrW(0) & ChrW(0))
        End If

        ANDYS = main.ComEPA.SendCommand
        DelayMax()

        If ANDYS = False Then
            Return False
        End If
        If FI_CHECK_RETORNO() = True Then
            Return False
        End If
        Return True
    End Function
    Friend Function EPA_GavetaRJ11() As Boolean
        'CommandCode = 7
        main.ComEPA.AddDataField(ChrW(7) & ChrW(7))
        main.ComEPA.AddDataField(ChrW(0) & ChrW(0))
        Dim rtaz As Boolean
        rtaz = main.ComEPA.SendCommand
        DelayMax()
        If rtaz = False Then
            Return False
        End If
        If FI_CHECK_RETORNO() = True Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Prints a fiscal invoice from the rows of the DataGridView passed as Obji. It checks the
    ''' printer and fiscal state, then opens the document with mode 0 and sends one item per row, an
    ''' optional service surcharge item, the subtotal, an optional discount, the payment and the
    ''' close. Any failed step sends FI_CancelDoc, sets PFNerror and returns False. Several
    ''' parameters are accepted but not sent to the printer.
    ''' </summary>
    Friend Function EPA_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, _
                        ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, _
                        ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, _
                        ByVal mensajeNuevo As String, ByVal PedNum As String, ByVal nota1 As String, ByVal nota2 As String) As Boolean
        Dim dgList As DataGridView = Obji
        Dim iva As String
        Dim Unipre As Double
        Dim lppre As String
        Dim lpcant As String
        Dim rtaP As Boolean
        Dim mi_retorna As String
        rtaP = True
        PFNerror = False
        If Not EPA_CheckPrinter() Then
            Return False
        End If
        mi_retorna = EPA_MyEstadoFiscal()
        If mi_retorna = "-16255" Then
            FI_CancelDoc()
            Return False
        End If
        PFNerror = False
        ' The opening message is cut to 50 characters before FI_AbrirLegal applies its own
        ' 56-character limit.
        If Not FI_AbrirLegal(0, Reemp(clinti), Reemp(cii), diri, tili, Left(mensajeNuevo, 50)) Then
            FI_CancelDoc()
            PFNerror = True
            Return False
        End If
        If FI_CHECK_RETORNO() = True Then
            Return False
        End If
        Try
            For i = 0 To dgList.Rows.Count - 1
                ' Column 5 holds the rate label, mapped to index 0 to 3. An unknown label is sent
                ' as exempt, index 0. Column 3 is the unit price, column 0 the quantity (three
                ' decimals) and column 2 the description. A non-numeric price or quantity throws
                ' and ends in the Catch, which cancels the document.
                If dgList.Rows(i).Cells(5).Value = "EXENTO" Then
                    iva = "0"
                ElseIf dgList.Rows(i).Cells(5).Value = "IVA1" Then
                    iva = "1"
                ElseIf dgList.Rows(i).Cells(5).Value = "IVA2" Then
                    iva = "2"
                ElseIf dgList.Rows(i).Cells(5).Value = "IVA3" Then
                    iva = "3"
                Else
                    iva = "0"
                End If

                Unipre = CDbl(dgList.Rows(i).Cells(3).Value)
                lppre = Format(Unipre, "0.00")
                lpcant = Format(CDbl(dgList.Rows(i).Cells(0).Value), "0.000")
                If Not FI_ItemProd(0, 0, Reemp(dgList.Rows(i).Cells(2).Value), lpcant, lppre, iva, 0, "", "", "", "") Then
                    FI_CancelDoc()
                    PFNerror = True
                    Return False
                End If
            Next
            Dim itotde As String
            Dim lapdes As String
            ' The surcharge goes out as a single exempt item of quantity 1.000 named with its
            ' percentage. Format "00.00" turns 5 into "05.00". It is added before the subtotal, so
            ' it counts in the bases read later.
            If Tot_Recargo > 0 Then
                lapdes = Format(CDbl(prRec), "00.00")
                itotde = Format(1, "0.000")
                If Not FI_ItemProd(0, 0, "SERVICIO (" & lapdes & " % )", itotde, Tot_Recargo, "0", 0, "", "", "", "") Then
                    FI_CancelDoc()
                    PFNerror = True
                    Return False
                End If
            End If
            'aqui va el subtotal
            If Not FI_CierreParcial() Then
                ' The subtotal must precede FI_DescRec, because the discount is split using the
                ' per-rate bases the printer reports only after it.
                FI_CancelDoc()
                PFNerror = True
                Return False
            End If
            'Descuento
            If Tot_Desc > 0 Then

                ' The discount is rebuilt from prdes and the printer's bases. The Tot_Desc total
                ' is passed but only its sign decides whether a discount is applied.
                If Not FI_DescRec(0, Format(Tot_Desc, "0.00"), "Descuento " & prdes & " % ", prdes) Then
                    FI_CancelDoc()
                    PFNerror = True
                    Return False
                End If
            End If
            ' aqui va los pagos
            If Cond_pago = True Then

                ' A credit sale sends the "CREDITO, Vence:" text cut to 38 characters as the
                ' payment detail. Otherwise det_Pago names the type and OtroLoco carries the "|"
                ' separated amounts that FI_Pagos reads.
                If Not FI_Pagos("CREDITO", Left("CREDITO, Vence: " & FechaVence, 38), Format(Mipago1, "0.00")) Then
                    FI_CancelDoc()
                    PFNerror = True
                    Return False
                End If
            Else

                If Not FI_Pagos(det_Pago, OtroLoco, Format(Mipago1, "0.00")) Then
                    FI_CancelDoc()
                    PFNerror = True
                    Return False
                End If
            End If

            If Not FI_CierreTotal() Then
                FI_CancelDoc()
                PFNerror = True
                Return False
            End If
            ' Even after a successful close, the document is cancelled and the call fails if the
            ' fiscal state still reads "-16255".
            If EPA_MyEstadoFiscal() = "-16255" Then
                FI_CancelDoc()
                PFNerror = True
            End If
            If PFNerror = False Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            FI_CancelDoc()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Same flow as EPA_Legal for a credit note. The document opens with mode 1, the four trailing
    ''' fields carry serialprt1, nota1, nota2 and "12:00", and payments go through FI_Pagos_NC with
    ''' no detail text.
    ''' </summary>
    Friend Function EPA_LegalNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, _
                      ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, _
                      ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, _
                      ByVal mensajeNuevo As String, ByVal PedNum As String, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean
        Dim dgList As DataGridView = Obji
        Dim iva As String
        Dim Unipre As Double
        Dim lppre As String
        Dim lpcant As String
        Dim rtaP As Boolean
        Dim mi_retorna As String
        rtaP = True
        PFNerror = False
        If Not EPA_CheckPrinter() Then
            Return False
        End If
        mi_retorna = EPA_MyEstadoFiscal()
        If mi_retorna = "-16255" Then
            FI_CancelDoc()
            Return False
        End If
        PFNerror = False
        If Not FI_AbrirLegal(1, Reemp(clinti), Reemp(cii), diri, tili, Left(mensajeNuevo, 50), serialprt1, nota1, nota2, "12:00") Then
            FI_CancelDoc()
            PFNerror = True
            Return False
        End If
        If FI_CHECK_RETORNO() = True Then
            Return False
        End If
        Try
            For i = 0 To dgList.Rows.Count - 1
                If dgList.Rows(i).Cells(5).Value = "EXENTO" Then
                    iva = "0"
                ElseIf dgList.Rows(i).Cells(5).Value = "IVA1" Then
                    iva = "1"
                ElseIf dgList.Rows(i).Cells(5).Value = "IVA2" Then
                    iva = "2"
                ElseIf dgList.Rows(i).Cells(5).Value = "IVA3" Then
                    iva = "3"
                Else
                    iva = "0"
                End If

                Unipre = CDbl(dgList.Rows(i).Cells(3).Value)
                lppre = Format(Unipre, "0.00")
                lpcant = Format(CDbl(dgList.Rows(i).Cells(0).Value), "0.000")
                If Not FI_ItemProd(0, 0, Reemp(dgList.Rows(i).Cells(2).Value), lpcant, lppre, iva, 0, "", "", "", "") Then
                    FI_CancelDoc()
                    PFNerror = True
                    Return False
                End If
            Next
            Dim itotde As String
            Dim lapdes As String
            If Tot_Recargo > 0 Then
                lapdes = Format(CDbl(prRec), "00.00")
                itotde = Format(1, "0.000")
                If Not FI_ItemProd(0, 0, "SERVICIO (" & lapdes & " % )", itotde, Tot_Recargo, "0", 0, "", "", "", "") Then
                    FI_CancelDoc()
                    PFNerror = True
                    Return False
                End If
            End If
            If Not FI_CierreParcial() Then
                FI_CancelDoc()
                PFNerror = True
                Return False
            End If
            'Descuento
            If Tot_Desc > 0 Then

                If Not FI_DescRec(0, Format(Tot_Desc, "0.00"), "Descuento " & prdes & " % ", prdes) Then
                    FI_CancelDoc()
                    PFNerror = True
                    Return False
                End If
            End If
            ' aqui va los pagos
            If Cond_pago = True Then

                If Not FI_Pagos_NC("CREDITO", Left("CREDITO, Vence: " & FechaVence, 38), Format(Mipago1, "0.00")) Then
                    FI_CancelDoc()
                    PFNerror = True
                    Return False
                End If
            Else

                ' The non-credit payment sends only det_Pago's type name. OtroLoco is not used
                ' here.
                If Not FI_Pagos_NC(det_Pago, "", Format(Mipago1, "0.00")) Then
                    FI_CancelDoc()
                    PFNerror = True
                    Return False
                End If
            End If

            If Not FI_CierreTotal() Then
                FI_CancelDoc()
                PFNerror = True
                Return False
            End If
            If EPA_MyEstadoFiscal() = "-16255" Then
                FI_CancelDoc()
                PFNerror = True
            End If
            If PFNerror = False Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            FI_CancelDoc()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints a non-fiscal quote or account detail from the grid in Obji. With PCS False, it adds
    ''' item amounts and a totals block (subtotal, service, taxable base and tax when SubTotal &gt;
    ''' 0, exempt total when SubEx &gt; 0, grand total). With PCS True, it prints only quantity and
    ''' description per row. Failed lines are counted in ax1, but only the open and close decide the
    ''' result.
    ''' </summary>
    Friend Function EPA_Preliminar(ByVal MesOx As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal b1 As Double, ByVal SubEx As Double, ByVal i1a As Double, ByVal TTotal As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double,
                                     ByVal TporOtrIva As Double, ByVal Tot_imp4 As Double, ByVal FechaEmite As String, Optional ByVal PCS As Boolean = False) As Boolean
        Dim dgListP As DataGridView = Obji
        Dim rtaR As Boolean = False
        Dim mi_retorna As String
        If Not EPA_CheckPrinter() Then Return False
        mi_retorna = EPA_MyEstadoFiscal()
        If mi_retorna = "-16255" Then
            FI_CancelDoc()
            Return False
        End If
        ''Abro los Documentos No Fiscales
        Try
            If Not FI_AbrirDNF(1) Then
                FI_CancelDoc()
                Return False
            Else
                If FI_CHECK_RETORNO() = True Then
                    Return False
                Else
                    Dim ax1 As Integer = 0
                    If PCS = False Then
                        If Not FI_ItemDNF(3, "* PRESUPUESTO * ") Then
                            ax1 += 1
                        End If
                    Else
                        If Not FI_ItemDNF(3, "* DETALLE DE CUENTA *") Then
                            ax1 += 1
                        End If
                    End If

                    If Not FI_ItemDNF(2, Left(MesOx, 38)) Then
                        ax1 += 1
                    End If

                    If Not FI_ItemDNF(0, "********************************************************") Then
                        ax1 += 1
                    End If
                    For i = 0 To dgListP.Rows.Count - 1
                        If PCS = False Then
                            ' Quantity and description are padded or cut to 42 characters, then a
                            ' space and column 4 right-aligned in 13 follow, for a 56-character
                            ' line.
                            If Not FI_ItemDNF(0, Left(Left(dgListP.Rows(i).Cells(0).Value & " " & dgListP.Rows(i).Cells(2).Value & Space(42), 42) & Space(1) & Right(Space(13) & dgListP.Rows(i).Cells(4).Value, 13), 56)) Then
                                ax1 += 1
                            End If
                        Else
                            If Not FI_ItemDNF(0, Left(dgListP.Rows(i).Cells(0).Value & " " & dgListP.Rows(i).Cells(2).Value, 56)) Then
                                ax1 += 1
                            End If
                        End If

                    Next
                    If Not FI_ItemDNF(0, "********************************************************") Then
                        ax1 += 1
                    End If
                    If PCS = False Then
                        If Not FI_ItemDNF(1, "    SUB TOTAL          " & Right(Space(24) & Format(SubTotal, "#,##0.00"), 24)) Then
                            ax1 += 1
                        End If
                        If Not FI_ItemDNF(1, "    SERVICIO " & Right(Space(4) & prRec, 4) & " %             " & Right(Space(13) & Format(Tot_Recargo, "#,##0.00"), 15)) Then
                            ax1 += 1
                        End If
                        If SubTotal > 0 Then
                            If Not FI_ItemDNF(1, "    BASE IMP. " & Right(Space(4) & Iva1, 4) & " %            " & Right(Space(13) & Format(b1, "#,##0.00"), 15)) Then
                                ax1 += 1
                            End If
                            If Not FI_ItemDNF(1, "    " & IVApais.ToString & " " & Right(Space(4) & Iva1, 4) & " %                  " & Right(Space(13) & Format(i1a, "#,##0.00"), 15)) Then
                                ax1 += 1
                            End If
                        End If

                        If SubEx > 0 Then
                            If Not FI_ItemDNF(1, "    TOT. EXENTO      " & Right(Space(16) & Format(SubEx, "#,##0.00"), 16)) Then
                                ax1 += 1
                            End If
                        End If
                        If Not FI_ItemDNF(2, "  TOT " & Mone.ToString & "   " & Right(Space(13) & Format(TTotal, "0.00"), 13)) Then
                            ax1 += 1
                        End If

                        If Not FI_ItemDNF(0, "********************************************************") Then
                            ax1 += 1
                        End If
                    End If
                    ' The shared mensajePre text is printed only when it has more than one
                    ' character.
                    If mensajePre.Length > 1 Then
                        FI_ItemDNF(2, mensajePre.ToString)
                    End If

                    If Not FI_ItemDNF(0, "No valido como factura ") Then
                        ax1 += 1
                    End If
                    If Not FI_ItemDNF(0, " ") Then
                        ax1 += 1
                    End If
                    If Not FI_ItemDNF(0, "Cliente ______________________________") Then
                        ax1 += 1
                    End If
                    ' The underscore run is 37 characters minus IDpais's length, so a
                    ' three-character IDpais gives a 38-character line. An IDpais longer than 37
                    ' characters makes StrDup throw, and the Catch returns False.
                    If Not FI_ItemDNF(0, IDpais.ToString & " " & StrDup(40 - IDpais.Length - 3, "_")) Then
                        ax1 += 1
                    End If
                    If Not FI_ItemDNF(0, "  ") Then
                        ax1 += 1
                    End If
                    If Not FI_CerrarDNF(1) Then
                        FI_CancelDoc()
                        Return False
                    End If
                    Return True
                End If
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Prints a delivery slip as a non-fiscal document opened with mode 0,0. Lines are cut to
    ''' isizes characters. detalles is split on "|": element 0 is the receiver, element 2 the
    ''' destination and element 3 the dispatcher, so at least four elements are needed. rsta chains
    ''' the steps, and after the first failure the later rsta-guarded lines are skipped.
    ''' </summary>
    Friend Function EPA_Delivery(ByVal detalles As String, ByVal Obji As Object, ByVal Totalapagar As Double, ByVal fechaemite As String, ByVal isizes As Integer) As Boolean
        If Not EPA_CheckPrinter() Then Return False
        Dim mi_retorna = EPA_MyEstadoFiscal()
        If mi_retorna = "-16255" Then
            FI_CancelDoc()
            Return False
        End If
        Try
            Dim midgv As DataGridView = Obji
            Dim rsta As Boolean = True
            Dim primero As String = ChrW(14) & ChrW(1)
            Dim segundo As String = ChrW(0) & ChrW(0)
            If rsta = True Then rsta = main.ComEPA.AddDataField(primero)
            If rsta = True Then rsta = main.ComEPA.AddDataField(segundo)
            If rsta = True Then rsta = main.ComEPA.SendCommand
            DelayMax()
            ' A failed open is followed by a state read and a cancel before returning.
            If FI_CHECK_RETORNO() = True Then
                EPA_MyEstadoFiscal()
                FI_CancelDoc()
                Return False
            End If
            Dim teclado() As String = Split(detalles, "|")
            If rsta = True Then rsta = FI_ItemDNF(2, Left(":: DELIVERY - DESPACHO A DOMICILIO ::", isizes))
            If rsta = False Then Return False
            If rsta = True Then rsta = FI_ItemDNF(0, StrDup(isizes, "-"))
            If rsta = True Then rsta = FI_ItemDNF(0, Left(" Fecha: " & fechaemite, isizes))
            If rsta = True Then rsta = FI_ItemDNF(0, Left("  Hora: " & Format(TimeOfDay, "hh:mm tt"), isizes))

            If rsta = True Then rsta = FI_ItemDNF(0, Left("Recibe: " & teclado(0), isizes))

            ' A long receiver name wraps onto a second line. "Recibe: " takes 8 characters, so
            ' with isizes 40 the first line holds 32 name characters and the second starts at
            ' character 33.
            If teclado(0).Length > isizes - 8 Then
                If rsta = True Then rsta = FI_ItemDNF(0, Mid(teclado(0), isizes - 7, isizes))
            End If

            If rsta = True Then rsta = FI_ItemDNF(0, Left("Despachar en: " & teclado(2), isizes))
            ' The destination can take three lines behind its 14-character label. With isizes 40,
            ' the first holds 26 characters, the second starts at character 27 and holds up to 40,
            ' and the third starts at character 67.
            If teclado(2).Length > isizes - 14 Then
                If rsta = True Then rsta = FI_ItemDNF(0, Mid(teclado(2), isizes - 13, isizes))
            End If
            If teclado(2).Length > isizes - 14 + isizes Then
                If rsta = True Then rsta = FI_ItemDNF(0, Mid(teclado(2), (isizes - 14) + isizes + 1, isizes))
            End If
            If rsta = True Then rsta = FI_ItemDNF(0, StrDup(isizes, "-"))
            If rsta = True Then rsta = FI_ItemDNF(0, Left("[- Productos Despachados en Pedido -]", isizes))
            If rsta = True Then rsta = FI_ItemDNF(0, StrDup(isizes, "-"))
            Dim ssi As Integer = 0
            Dim inx() As String
            Dim inx1() As String
            Dim inx2() As String

            For i = 0 To midgv.Rows.Count - 1
                If rsta = True Then rsta = FI_ItemDNF(0, Left(midgv.Rows(i).Cells(0).Value & "-" & midgv.Rows(i).Cells(2).Value & Space((isizes - 14)), isizes))
                ' Columns 12 to 14, when not empty, must contain a "|". Element 1 is printed as a
                ' note under the item, up to 40 characters.
                If midgv.Rows(i).Cells(12).Value <> "" Then
                    inx = Split(midgv.Rows(i).Cells(12).Value, "|")
                    If rsta = True Then rsta = FI_ItemDNF(0, "*** " & Left(inx(1), 40))
                End If
                If midgv.Rows(i).Cells(13).Value <> "" Then
                    inx1 = Split(midgv.Rows(i).Cells(13).Value, "|")
                    If rsta = True Then rsta = FI_ItemDNF(0, "*** " & Left(inx1(1), 40))
                End If
                If midgv.Rows(i).Cells(14).Value <> "" Then
                    inx2 = Split(midgv.Rows(i).Cells(14).Value, "|")
                    If rsta = True Then rsta = FI_ItemDNF(0, "*** " & Left(inx2(1), 40))
                End If
            Next
            If rsta = True Then rsta = FI_ItemDNF(0, StrDup(isizes, "-"))
            If rsta = True Then rsta = FI_ItemDNF(0, Left("Total Pedido " & Mone.ToString & " " & Totalapagar, isizes))
            ' The blank line for the delivery cost uses isizes minus 24 underscores, so isizes
            ' must be at least 24 or StrDup throws.
            If rsta = True Then rsta = FI_ItemDNF(0, Left("Costo del Despacho " & Mone.ToString & StrDup(isizes - 24, "_"), isizes))
            If rsta = True Then rsta = FI_ItemDNF(0, Left("Despachado por: " & teclado(3).ToUpper, isizes))
            If rsta = True Then rsta = FI_ItemDNF(0, "  ")
            If Not FI_ItemDNF(0, "  ") Then
                ssi += 1
            End If
            ' The close uses pair 14,6 with mode 0,1 and six empty fields. The result comes from
            ' the return code read after it, even when an earlier rsta failure skipped the close.
            primero = ChrW(14) & ChrW(6)
            segundo = ChrW(0) & ChrW(1)
            If rsta = True Then rsta = main.ComEPA.AddDataField(primero)
            If rsta = True Then rsta = main.ComEPA.AddDataField(segundo)
            If rsta = True Then rsta = main.ComEPA.AddDataField("")
            If rsta = True Then rsta = main.ComEPA.AddDataField("")
            If rsta = True Then rsta = main.ComEPA.AddDataField("")
            If rsta = True Then rsta = main.ComEPA.AddDataField("")
            If rsta = True Then rsta = main.ComEPA.AddDataField("")
            If rsta = True Then rsta = main.ComEPA.AddDataField("")
            If rsta = True Then rsta = main.ComEPA.SendCommand
            DelayMax()
            If FI_CHECK_RETORNO() = True Then
                EPA_MyEstadoFiscal()
                FI_CancelDoc()
                Return False
            End If

            Return True

        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints a tip receipt as a non-fiscal document opened with mode 0,0. The same title comes
    ''' first in style 2, then plain. Date, time, receiver, amount and document number follow, each
    ''' cut to isizes. It closes with pair 14,6, mode 0,1, using the rsta chaining of EPA_Delivery.
    ''' </summary>
    Friend Function EPA_Propina(ByVal nmeson As String, ByVal Totalpropina As Double, ByVal fechaemite As String, ByVal ndoc As String, ByVal isizes As Integer) As Boolean
        If Not EPA_CheckPrinter() Then Return False
        Dim mi_retorna = EPA_MyEstadoFiscal()
        If mi_retorna = "-16255" Then
            FI_CancelDoc()
            Return False
        End If
        Try
            Dim rsta As Boolean = True
            Dim primero As String = ChrW(14) & ChrW(1)
            Dim segundo As String = ChrW(0) & ChrW(0)
            If rsta = True Then rsta = main.ComEPA.AddDataField(primero)
            If rsta = True Then rsta = main.ComEPA.AddDataField(segundo)
            If rsta = True Then rsta = main.ComEPA.SendCommand
            DelayMax()
            If FI_CHECK_RETORNO() = True Then
                EPA_MyEstadoFiscal()
                FI_CancelDoc()
                Return False
            End If
            If rsta = True Then rsta = FI_ItemDNF(2, Left(":: RECIBI PROPINA ::", isizes))
            If rsta = True Then rsta = FI_ItemDNF(0, Left(":: RECIBI PROPINA ::", isizes))
            If rsta = True Then rsta = FI_ItemDNF(0, StrDup(isizes, "-"))
            If rsta = True Then rsta = FI_ItemDNF(0, Left(" Fecha: " & fechaemite, isizes))
            If rsta = True Then rsta = FI_ItemDNF(0, Left("  Hora: " & Format(TimeOfDay, "hh:mm tt"), isizes))
            If rsta = True Then rsta = FI_ItemDNF(0, Left("Recibe: " & nmeson, isizes))
            If rsta = True Then rsta = FI_ItemDNF(0, StrDup(isizes, "-"))
            If rsta = True Then rsta = FI_ItemDNF(0, Left("Total Propina " & Mone.ToString & " " & Totalpropina, isizes))
            If rsta = True Then rsta = FI_ItemDNF(0, Left("Por documento # " & ndoc, isizes))
            If rsta = True Then rsta = FI_ItemDNF(0, "  ")
            primero = ChrW(14) & ChrW(6)
            segundo = ChrW(0) & ChrW(1)
            If rsta = True Then rsta = main.ComEPA.AddDataField(primero)
            If rsta = True Then rsta = main.ComEPA.AddDataField(segundo)
            If rsta = True Then rsta = main.ComEPA.AddDataField("")
            If rsta = True Then rsta = main.ComEPA.AddDataField("")
            If rsta = True Then rsta = main.ComEPA.AddDataField("")
            If rsta = True Then rsta = main.ComEPA.AddDataField("")
            If rsta = True Then rsta = main.ComEPA.AddDataField("")
            If rsta = True Then rsta = main.ComEPA.AddDataField("")
            If rsta = True Then rsta = main.ComEPA.SendCommand
            DelayMax()
            If FI_CHECK_RETORNO() = True Then
                EPA_MyEstadoFiscal()
                FI_CancelDoc()
                Return False
            End If
            Return True

        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Same flow as EPA_LegalNotaCr for a debit note. The document opens with mode 2, and the order
    ''' number is sent as the 50-character message instead of mensajeNuevo.
    ''' </summary>
    Friend Function EPA_LegNotaDebito(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, _
                      ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, _
                      ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, _
                      ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean
        Dim dgList As DataGridView = Obji
        Dim iva As String
        Dim Unipre As Double
        Dim lppre As String
        Dim lpcant As String
        Dim rtaP As Boolean
        Dim mi_retorna As String
        rtaP = True
        PFNerror = False
        If Not EPA_CheckPrinter() Then
            Return False
        End If
        mi_retorna = EPA_MyEstadoFiscal()
        If mi_retorna = "-16255" Then
            FI_CancelDoc()
            Return False
        End If
        PFNerror = False
        If Not FI_AbrirLegal(2, Reemp(clinti), Reemp(cii), diri, tili, Left("Pedido #: " & PedNum, 50), serialprt1, nota1, nota2, "12:00") Then
            FI_CancelDoc()
            PFNerror = True
            Return False
        End If
        If FI_CHECK_RETORNO() = True Then
            Return False
        End If
        Try
            For i = 0 To dgList.Rows.Count - 1
                If dgList.Rows(i).Cells(5).Value = "EXENTO" Then
                    iva = "0"
                ElseIf dgList.Rows(i).Cells(5).Value = "IVA1" Then
                    iva = "1"
                ElseIf dgList.Rows(i).Cells(5).Value = "IVA2" Then
                    iva = "2"
                ElseIf dgList.Rows(i).Cells(5).Value = "IVA3" Then
                    iva = "3"
                Else
                    iva = "0"
                End If

                Unipre = CDbl(dgList.Rows(i).Cells(3).Value)
                lppre = Format(Unipre, "0.00")
                lpcant = Format(CDbl(dgList.Rows(i).Cells(0).Value), "0.000")
                If Not FI_ItemProd(0, 0, Reemp(dgList.Rows(i).Cells(2).Value), lpcant, lppre, iva, 0, "", "", "", "") Then
                    FI_CancelDoc()
                    PFNerror = True
                    Return False
                End If
            Next
            Dim itotde As String
            Dim lapdes As String
            If Tot_Recargo > 0 Then
                lapdes = Format(CDbl(prRec), "00.00")
                itotde = Format(1, "0.000")
                If Not FI_ItemProd(0, 0, "SERVICIO (" & lapdes & " % )", itotde, Tot_Recargo, "0", 0, "", "", "", "") Then
                    FI_CancelDoc()
                    PFNerror = True
                    Return False
                End If
            End If
            'aqui va el subtotal
            If Not FI_CierreParcial() Then
                FI_CancelDoc()
                PFNerror = True
                Return False
            End If
            'Descuento
            If Tot_Desc > 0 Then

                If Not FI_DescRec(0, Format(Tot_Desc, "0.00"), "Descuento " & prdes & " % ", prdes) Then
                    FI_CancelDoc()
                    PFNerror = True
                    Return False
                End If
            End If
            ' aqui va los pagos
            If Cond_pago = True Then

                If Not FI_Pagos_NC("CREDITO", Left("CREDITO, Vence: " & FechaVence, 38), Format(Mipago1, "0.00")) Then
                    FI_CancelDoc()
                    PFNerror = True
                    Return False
                End If
            Else

                If Not FI_Pagos_NC(det_Pago, "", Format(Mipago1, "0.00")) Then
                    FI_CancelDoc()
                    PFNerror = True
                    Return False
                End If
            End If

            If Not FI_CierreTotal() Then
                FI_CancelDoc()
                PFNerror = True
                Return False
            End If
            If EPA_MyEstadoFiscal() = "-16255" Then
                FI_CancelDoc()
                PFNerror = True
            End If
            If PFNerror = False Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            FI_CancelDoc()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints a payment receipt as a non-fiscal document from a tab-separated detmon. Fields 0 to 9
    ''' are read, so at least ten are needed. A Nothing or empty detmon skips everything and returns
    ''' the default False. Line failures are counted in my, but only the open and close decide the
    ''' result.
    ''' </summary>
    Friend Function EPA_ReciboPago(ByVal detmon As String) As Boolean
        Dim mi_retorna As String
        If detmon = Nothing Then

        Else
            If Not EPA_CheckPrinter() Then
                Return False
            End If
            mi_retorna = EPA_MyEstadoFiscal()
            If mi_retorna = "-16255" Then
                FI_CancelDoc()
                Return False
            End If
            Dim reci(12) As String
            Dim my As Integer
            Dim danumPago As Double
            Dim ElPago As Double
            Try
                If Not FI_AbrirDNF(1) Then
                    FI_CancelDoc()
                    Return False
                End If
                If FI_CHECK_RETORNO() = True Then
                    Return False
                End If
                reci = Split(detmon, Chr(9))
                my = 0
                If Not FI_ItemDNF(3, "               RECIBO") Then
                    my += 1
                End If

                If Not FI_ItemDNF(0, "********************************************************") Then
                    my += 1
                End If
                If Not FI_ItemDNF(0, "   Hemos recibido de:  ") Then
                    my += 1
                End If
                ' Lines are cut to 40 characters. Fields 2, 3 and 1 give the payer, their ID and
                ' an internal ID, field 0 the concept, fields 4 to 6 the document data and field 9
                ' the payment form.
                If Not FI_ItemDNF(1, Left(reci(2).ToUpper, 40)) Then
                    my += 1
                End If
                If Not FI_ItemDNF(0, Left(IDpais.ToString & ": " & reci(3).ToUpper & "  ID " & reci(1), 40)) Then
                    my += 1
                End If
                If FI_ItemDNF(0, "_                       ") Then
                    my += 1
                End If
                If Not FI_ItemDNF(0, Left("Por concepto de: " & reci(0).ToUpper, 40)) Then
                    my += 1
                End If
                If Not FI_ItemDNF(0, Left("Documento #: " & reci(4).ToUpper & " Por " & Mone.ToString & " " & reci(8), 40)) Then
                    my += 1
                End If
                If Not FI_ItemDNF(0, Left("Total Inicial : " & Mone.ToString & reci(5).ToUpper & ", De fecha: " & reci(6), 40)) Then
                    my += 1
                End If
                ' The current debt is field 7 minus field 8, rounded to decTot decimals, and any
                ' non-numeric field counts as 0. With "150" and "40" it prints 110.
                If Not IsNumeric(reci(7)) Then
                    danumPago = 0
                Else
                    danumPago = CDbl(reci(7))
                End If
                If Not IsNumeric(reci(8)) Then
                    ElPago = 0
                Else
                    ElPago = (CDbl(reci(8)))
                End If

                If Not FI_ItemDNF(1, Left("Deuda Actual " & Mone.ToString & " " & Math.Round(danumPago - ElPago, decTot), 40)) Then
                    my += 1
                End If
                If Not FI_ItemDNF(0, "                       ") Then
                    my += 1
                End If

                If Not FI_ItemDNF(0, Left("Forma de Pago: " & reci(9).ToUpper, 40)) Then
                    my += 1
                End If

                If Not FI_ItemDNF(0, "                       ") Then
                    my += 1
                End If
                If Not FI_ItemDNF(0, "Firma                 ") Then
                    my += 1
                End If
                If Not FI_ItemDNF(0, "Fecha           ") Then
                    my += 1
                End If
                If Not FI_ItemDNF(0, "                       ") Then
                    my += 1
                End If
                If Not FI_ItemDNF(0, "********************************************************") Then
                    my += 1
                End If
                If Not FI_CerrarDNF(1) Then
                    FI_CancelDoc()
                    Return False
                End If
                Return True

            Catch ex As Exception
                Return False
            End Try
        End If

    End Function

    ''' <summary>
    ''' Prints an order header as a non-fiscal document: order number, the program date from
    ''' main.lblfecaja, customer lines n2 and n3, the station name in YoSoy, a column heading and
    ''' the total n1 right-aligned in 13 characters. n4 to n6 are not printed.
    ''' </summary>
    Friend Function EPA_Pedidos(ByVal npedido As String, ByVal n1 As String, ByVal n2 As String, ByVal n3 As String, ByVal n4 As String, ByVal n5 As String, ByVal n6 As String) As Boolean
        Dim mi_retorna As String
        If Not EPA_CheckPrinter() Then Return False
        mi_retorna = EPA_MyEstadoFiscal()
        If mi_retorna = "-16255" Then
            FI_CancelDoc()
            Return False
        End If
        Try
            If Not FI_AbrirDNF(1) Then
                FI_CancelDoc()
                Return False
            End If
            If FI_CHECK_RETORNO() = True Then
                Return False
            End If
            Dim zz As Integer = 0
            If Not FI_ItemDNF(3, "            P E D I D O   #: " & npedido) Then
                zz += 1
            End If
            If Not FI_ItemDNF(0, " Fecha de Pedido: " & main.lblfecaja.Text) Then
                zz += 1
            End If
            If Not FI_ItemDNF(0, " Fecha de Pedido: " & main.lblfecaja.Text) Then
                zz += 1
            End If
            If Not FI_ItemDNF(0, "        Cliente: " & n2) Then
                zz += 1
            End If
            If Not FI_ItemDNF(0, "                 " & n3) Then
                zz += 1
            End If
            If Not FI_ItemDNF(0, "         Equipo: " & YoSoy) Then
                zz += 1
            End If
            If Not FI_ItemDNF(0, "********************************************************") Then
                zz += 1
            End If
            If Not FI_ItemDNF(4, "Descrip...                                 Precio " & Mone.ToString) Then
                zz += 1
            End If
            If Not FI_ItemDNF(0, "********************************************************") Then
                zz += 1
            End If
            If Not FI_ItemDNF(2, "Tot            " & Right(StrDup(13, " ") & n1, 13)) Then
                zz += 1
            End If
            If Not FI_CerrarDNF(1) Then
                FI_CancelDoc()
                Return False
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Prints the cashier's shift report from the info form: start time and date from its labels,
    ''' close time and date from main, one line per db1 row and the sales and cash totals. Line
    ''' failures are counted in c, but only the open and close decide the result.
    ''' </summary>
    Friend Function EPA_OPERADOR() As Boolean
        If Not EPA_CheckPrinter() Then Return False
        Dim mi_retorna = EPA_MyEstadoFiscal()
        If mi_retorna = "-16255" Then
            FI_CancelDoc()
            Return False
        End If
        Try
            Dim i, c As Integer
            If Not FI_AbrirDNF(1) Then
                FI_CancelDoc()
                Return False
            End If
            If FI_CHECK_RETORNO() = True Then Return False
            c = 0
            If Not FI_ItemDNF(3, "            INFORME DE OPERADOR DE CAJA") Then
                c += 1
            End If
            If Not FI_ItemDNF(0, " Hora de Inicio: " & info.Label2.Text) Then
                c += 1
            End If
            If Not FI_ItemDNF(0, " Hora de Cierre: " & main.lblhora.Text) Then
                c += 1
            End If
            If Not FI_ItemDNF(0, "Fecha de Inicio: " & info.Label4.Text) Then
                c += 1
            End If
            If Not FI_ItemDNF(0, "Fecha de cierre: " & main.lblfecaja.Text) Then
                c += 1
            End If
            If Not FI_ItemDNF(0, "         Equipo: " & YoSoy) Then
                c += 1
            End If
            If Not FI_ItemDNF(0, "********************************************************") Then
                c += 1
            End If
            If Not FI_ItemDNF(4, "Descrip...                                 Precio " & Mone.ToString) Then
                c += 1
            End If
            For i = 0 To info.db1.RowCount - 1
                ' Column 0 is padded or cut to 40 characters, and column 1, rounded to decTot
                ' decimals, is right-aligned in 13, giving a 54-character line. A non-numeric
                ' amount throws, and the Catch returns False.
                If Not FI_ItemDNF(0, Left(info.db1(0, i).Value & StrDup(40, " "), 40) & " " & Right(StrDup(13, " ") & Math.Round(CDbl(info.db1(1, i).Value), decTot), 13)) Then
                    c += 1
                End If
            Next
            If Not FI_ItemDNF(0, "********************************************************") Then
                c += 1
            End If
            If Not FI_ItemDNF(2, "Tot            " & Right(StrDup(13, " ") & info.lbltotalventa.Text, 13)) Then
                c += 1
            End If
            If Not FI_ItemDNF(2, "Tot en Caja    " & Right(StrDup(13, " ") & info.txtcaja.Text, 13)) Then
                c += 1
            End If
            If Not FI_CerrarDNF(1) Then
                FI_CancelDoc()
                Return False
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Builds the same tab-separated receipt layout as EPA_ReciboPago, reading the same fields 0 to
    ''' 9 with the same debt calculation. A Nothing or empty detmon likewise prints nothing and
    ''' returns False.
    ''' </summary>
    Friend Function EPA_ReciboPos(ByVal detmon As String) As Boolean
        Dim mi_retorna As String
        If detmon = Nothing Then

        Else
            If Not EPA_CheckPrinter() Then
                Return False
            End If
            mi_retorna = EPA_MyEstadoFiscal()
            If mi_retorna = "-16255" Then
                FI_CancelDoc()
                Return False
            End If
            Dim reci(12) As String
            Dim my As Integer
            Dim danumPago As Double
            Dim ElPago As Double
            Try
                If Not FI_AbrirDNF(1) Then
                    FI_CancelDoc()
                    Return False
                End If
                If FI_CHECK_RETORNO() = True Then
                    Return False
                End If
                reci = Split(detmon, Chr(9))
                my = 0
                If Not FI_ItemDNF(3, "               RECIBO") Then
                    my += 1
                End If

                If Not FI_ItemDNF(0, "********************************************************") Then
                    my += 1
                End If
                If Not FI_ItemDNF(0, "   Hemos recibido de:  ") Then
                    my += 1
                End If
                If Not FI_ItemDNF(1, Left(reci(2).ToUpper, 40)) Then
                    my += 1
                End If
                If Not FI_ItemDNF(0, Left(IDpais.ToString & ": " & reci(3).ToUpper & "  ID " & reci(1), 40)) Then
                    my += 1
                End If
                If FI_ItemDNF(0, "_                       ") Then
                    my += 1
                End If
                If Not FI_ItemDNF(0, Left("Por concepto de: " & reci(0).ToUpper, 40)) Then
                    my += 1
                End If
                If Not FI_ItemDNF(0, Left("Documento #: " & reci(4).ToUpper & " Por " & Mone.ToString & " " & reci(8), 40)) Then
                    my += 1
                End If
                If Not FI_ItemDNF(0, Left("Total Inicial : " & Mone.ToString & reci(5).ToUpper & ", De fecha: " & reci(6), 40)) Then
                    my += 1
                End If
                If Not IsNumeric(reci(7)) Then
                    danumPago = 0
                Else
                    danumPago = CDbl(reci(7))
                End If
                If Not IsNumeric(reci(8)) Then
                    ElPago = 0
                Else
                    ElPago = (CDbl(reci(8)))
                End If

                If Not FI_ItemDNF(1, Left("Deuda Actual " & Mone.ToString & " " & Math.Round(danumPago - ElPago, decTot), 40)) Then
                    my += 1
                End If
                If Not FI_ItemDNF(0, "                       ") Then
                    my += 1
                End If

                If Not FI_ItemDNF(0, Left("Forma de Pago: " & reci(9).ToUpper, 40)) Then
                    my += 1
                End If

                If Not FI_ItemDNF(0, "                       ") Then
                    my += 1
                End If
                If Not FI_ItemDNF(0, "Firma                 ") Then
                    my += 1
                End If
                If Not FI_ItemDNF(0, "Fecha           ") Then
                    my += 1
                End If
                If Not FI_ItemDNF(0, "                       ") Then
                    my += 1
                End If
                If Not FI_ItemDNF(0, "********************************************************") Then
                    my += 1
                End If
                If Not FI_CerrarDNF(1) Then
                    FI_CancelDoc()
                    Return False
                End If
                Return True

            Catch ex As Exception
                Return False
            End Try
        End If

    End Function


End Class
