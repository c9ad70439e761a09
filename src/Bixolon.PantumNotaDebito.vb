' Prints a debit note on a fiscal printer by sending a fixed sequence of command strings through
' Impr_thfka.SendCmd: client header, the note references, one sale or text line per grid row, an
' optional surcharge, the "3" command, an optional barcode and discount, footer lines and finally
' payment. Failures of key commands call BIO_CancelTR and return False, while softer failures only
' raise the shared modMaster.PFNerror flag, which is read at several checkpoints and decides the
' final result. Any exception shows a message box, cancels and sets the same flag.
Imports System.Math
Imports System
Imports System.Security.Cryptography

Imports System.Data.SqlClient
Imports System.Threading

Partial Public Class Bixolon
    Friend Function Pantum_LegNotaDebito(det_Pago As String, Obji As Object, MontoApagar As Double, _
                   prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, _
            Cond_pago As Boolean, clinti As String, cii As String, diri As String, _
                 tili As String, FechaEmite As String, FechaVence As String, vendedor As String, _
        Transporte As String, CajasBul As String, OtroLoco As String, Mipago1 As Double, _
         mensajeNuevo As String, PedNum As Integer, nota1 As String, nota2 As String, _
                             serialprt1 As String) As Boolean

        Dim Tabla As DataGridView = DirectCast(Obji, DataGridView)
        Dim TotalWork As Double, Res As Boolean, B_acum_carac As Integer
        Dim Tax1 As String, CarFact As Integer, Cad_linea As String, Tot_Snc As String, d42 As Double
        Dim CarFin As Integer, CarDesp As Integer
        Dim Cad_ed As String, Ced As String, Secu3 As Short
        Dim rr As Integer
        Dim Secu As Int16, Secu2 As Short, dP1 As String, Desc1 As String
        Dim Result As Boolean
        Dim tc As Boolean
        Dim Cad_pago As String, SubC As String
        Dim Poner1 As String, CantLineas As Integer, Cant As Double
        Dim mesag As String, CantCol As Integer, FactNum As Integer
        Dim Poner2 As String, b10 As Integer, Exento As Char, Tot_Snc2 As String
        Dim f2 As Integer, Sw75 As Boolean
        Dim LeeBar As String

        Dim rT As String
        Dim Bus As String, link As String, NFiscal As String
        Dim rr1() As String, Tas As String, pReci As String, r As Integer, d5 As String, d2d2 As String
        Dim rr2() As String, rr3() As String, d41 As String

        Dim Cod_prov As String

        ' Maximum number of description characters placed in a single item or text command.
        CarFact = 127

        dP1 = "D+"           ' ID impuesto

        ' If either status read reports a problem, the shared error flag is raised and the
        ' transaction is cancelled before any command is sent.
        If BIO_GetReadStatus() Or BIO_StatusEstado() Then modMaster.PFNerror = True
        Threading.Thread.Sleep(100)
        If modMaster.PFNerror Then BIO_CancelTR() : Return False
        Try
            ' Line width used to cut header and footer texts.
            CantCol = 40

            ' Empty client name or id is replaced by "No Aplica", so neither header command is
            ' sent blank.
            If clinti IsNot Nothing And cii IsNot Nothing Then
                If clinti = "" Then clinti = "No Aplica"
                If cii = "" Then cii = "No Aplica"
            End If
            'Indica cantidad de caracteres descripcion imprimir 
            Res = Impr_thfka.SendCmd("iR*" & Strings.Left(cii, 30)) : If Not Res Then BIO_CancelTR() : Return False
            ' The name gets 27 characters here (40 minus 13); any longer name continues,
            ' uppercased, on the i00 line from character 28.
            Res = Impr_thfka.SendCmd("iS*" & Strings.Left(clinti, CantCol - 13)) : If Not Res Then BIO_CancelTR() : Return False
            If clinti.Length > CantCol - 13 Then Res = Impr_thfka.SendCmd("i00" & Strings.Mid(UCase(clinti), CantCol - 13 + 1, CantCol))

            If serialprt1 = "" Then serialprt1 = "N/A"

            ' These three failures only set the flag; all three are still sent, and the flag is
            ' checked after the pause below.
            Res = Impr_thfka.SendCmd("iF*" & Strings.Left(nota1, 15))
            If Not Res Then modMaster.PFNerror = True
            ' Keeps the first six and last two characters, e.g. "ABCDEFGHIJ" becomes "ABCDEFIJ".
            Res = Impr_thfka.SendCmd("iD*" & Strings.Left(nota2, 6) & Strings.Right(nota2, 2))
            If Not Res Then modMaster.PFNerror = True
            Res = Impr_thfka.SendCmd("iI*" & Strings.Left(serialprt1, 32))
            If Not Res Then modMaster.PFNerror = True

            If diri <> Nothing Then
                Secu2 = Secu2 + 1
                Res = Impr_thfka.SendCmd("i" & Format(Secu2, "00") & Strings.Left(diri, CantCol))
            End If
            If tili <> Nothing Then
                Secu2 = Secu2 + 1
                Res = Impr_thfka.SendCmd("i" & Format(Secu2, "00") & Strings.Left("Tlf: " & tili, CantCol))
            End If
            Threading.Thread.Sleep(50)
            If modMaster.PFNerror Then BIO_CancelTR() : Return False

            For rr = 0 To Tabla.Rows.Count - 1

                ' Column 5 holds the tax label, mapped to a rate digit; any unknown label is
                ' treated like EXENTO.
                If Tabla(5, rr).Value = "EXENTO" Then
                    Exento = "0"c
                ElseIf Tabla(5, rr).Value = "IVA1" Then
                    Exento = "1"c
                ElseIf Tabla(5, rr).Value = "IVA2" Then
                    Exento = "2"c
                ElseIf Tabla(5, rr).Value = "IVA3" Then
                    Exento = "3"c
                Else
                    Exento = "0"c
                End If

                Cant = Tabla(3, rr).Value
                d42 = Cant * CDbl(Tabla(0, rr).Value)
                d41 = Tabla(2, rr).Value
                ' With fis1 on, the code from column 1 is put between bars in front of the
                ' description.
                If modMaster.fis1 = True Then d41 = "|" & Tabla(1, rr).Value.ToString & "|" & Tabla(2, rr).Value
                ' A row with zero or negative price (column 0) becomes a text line with no sale
                ' amount.
                If CDbl(Tabla(0, rr).Value) <= 0 Then
                    Res = Impr_thfka.SendCmd("@" & Strings.Left(d41, CarFact))
                Else
                    d5 = Format(Cant, "0.00")
                    d2d2 = Format(CDbl(Tabla(0, rr).Value), "0.000")
                    Dim n As Integer = 0
                    ' Example, in a culture using a dot: quantity 2, price 1.5, IVA1 gives
                    ' "GD+12.00||1.500||" followed by the description.
                    Tas = "G" & dP1 & Exento & d5 & "||" & d2d2 & "||" & Strings.Left(modMaster.Reemp(d41), CarFact)
                    Res = Impr_thfka.SendCmd(Tas)
                    ' A success passes after one 50 ms pause; a failure is sent again after each
                    ' pause, up to 15, before the cancel below.
                    Do
                        System.Threading.Thread.Sleep(50)
                        n += 1
                        If Not Res Then Res = Impr_thfka.SendCmd(Tas)
                    Loop While Not (Res Or n = 15)
                    ' After the last retry fails, the row amount is stored in TotalWorkBs before
                    ' the status is read and the note cancelled.
                    If n = 15 And (Not Res) Then
                        TotalWorkBs = d42

                        BIO_GetReadStatus()
                        BIO_StatusEstado()
                        BIO_CancelTR()
                        Return False
                    End If

                End If
                ' With fis3 on, description characters 128 to 254 are printed as an extra text
                ' line.
                If modMaster.fis3 And d41.Length > CarFact Then Res = Impr_thfka.SendCmd("@" & Strings.Mid(d41, CarFact + 1, CarFact))
                ' Columns 12 to 14 hold pipe-separated values; only the second field is printed,
                ' so a value with no pipe throws and ends in the Catch below.
                If Tabla(12, rr).Value <> "" Then
                    rr1 = Split(Tabla(12, rr).Value, "|")
                    Res = Impr_thfka.SendCmd("@*** " & Strings.Left(rr1(1), CarFact))
                End If
                If Tabla(13, rr).Value <> "" Then
                    rr2 = Split(Tabla(13, rr).Value, "|")
                    Res = Impr_thfka.SendCmd("@*** " & Strings.Left(rr2(1), CarFact))
                End If
                If Tabla(14, rr).Value <> "" Then
                    rr3 = Split(Tabla(14, rr).Value, "|")
                    Res = Impr_thfka.SendCmd("@*** " & Strings.Left(rr3(1), CarFact))
                End If

            Next
            ' The surcharge goes out as an item with tax digit 0, its amount in the quantity slot
            ' and "1" in the price slot, e.g. 12.5 at 10 % gives "GD+012.50||1||SERVICIO (10.00
            ' %)".
            If Tot_Recargo > 0 Then
                pReci = Strings.Format(prRec, "0.00")
                Tax1 = Strings.Format(Tot_Recargo, "0.00")
                Dim tt As String = "1"
                Poner1 = "G" & dP1 & "0" & Tax1 & "||" & tt & "||" & Strings.Left(modMaster.Reemp("SERVICIO (" & pReci & " %)"), CarFact)
                Res = Impr_thfka.SendCmd(Poner1)
                System.Threading.Thread.Sleep(90)
            End If

            ' Sent after all items and before the discount; a failure here cancels the note.
            Res = Impr_thfka.SendCmd("3")
            System.Threading.Thread.Sleep(50)
            If Not Res Then BIO_CancelTR() : Return False

            ' A barcode is printed only when both settings are on, and an empty result from
            ' BIO_CodigoBarra is skipped.
            If modMaster.fis5 Then

                If modMaster.SIcodigobarra Then
                    LeeBar = BIO_CodigoBarra(PedNum, "y")
                    If Not LeeBar = "" Then
                        Res = Impr_thfka.SendCmd(LeeBar)
                    End If
                End If
            End If

            ' The discount is sent as a percentage, e.g. 5 gives "GP-*5.00".
            If prdes > 0 Then
                Cad_pago = Strings.Format(prdes, "0.00")
                Res = Impr_thfka.SendCmd("GP-*" & Cad_pago)
                Threading.Thread.Sleep(90)
                If Not Res Then BIO_CancelTR() : Return False

            End If

            '' Fomas de pago '''' CredFiscal

            Cad_pago = "CONTADO"

            If Cond_pago Then Cad_pago = Strings.Left("CREDITO, Vence: " & FechaVence, CantCol)
            mesag = ""
            mesag = "Pedido: " & PedNum & " " & Cad_pago & " "
            ' Footer lines use Secu, a counter separate from Secu2, so they are numbered again
            ' from 01.
            Secu = Secu + 1
            Res = Impr_thfka.SendCmd("i" & Format(Secu, "00") & Strings.Left(mesag, CantCol))
            ' Seller names of two characters or fewer are left off.
            If vendedor.Length > 2 Then Secu = Secu + 1 : Res = Impr_thfka.SendCmd("i" & Format(Secu, "00") & Strings.Left("Vendedor: " & vendedor, CantCol))
            mesag = ""
            ' The bultos part is cut to 15 characters plus a space and the transport part to 24,
            ' so together they fit the 40-character line.
            If Not CajasBul = Nothing Then mesag = Strings.Left("Bultos: " & CajasBul, 15) & " "
            If Not Transporte = "" Then mesag = mesag & Strings.Left("Transp: " & Transporte, CantCol - 16)
            If mesag.Length > 1 Then Secu = Secu + 1 : Res = Impr_thfka.SendCmd("i" & Format(Secu, "00") & Strings.Left(mesag, CantCol))
            If mensajeNuevo.Length > 2 Then Secu = Secu + 1 : Res = Impr_thfka.SendCmd("i" & Format(Secu, "00") & Strings.Left(mensajeNuevo.ToUpper, CantCol))
            ' A credit sale is closed with "111"; a cash sale hands the amounts to
            ' BIO_MediosdePagos.
            If Cond_pago Then
                Res = Impr_thfka.SendCmd("111")
                Threading.Thread.Sleep(50)
                If Not Res Then BIO_CancelTR() : Return False
            Else
                Res = BIO_MediosdePagos(det_Pago, OtroLoco, Mipago1, MontoApagar)
                If Not Res Then BIO_CancelTR() : Return False
            End If
            ''''''''''''
            If Not modMaster.PFNerror Then
                Return True
            Else
                Dim DDD As Boolean = BIO_GetReadStatus() Or BIO_StatusEstado()
                If DDD Then BIO_CancelTR()
            End If

            Return False
        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            modMaster.PFNerror = True
            Return False
        End Try

    End Function

End Class
