' Prints configuration commands and non-fiscal documents on a fiscal printer, each one sent as a
' text command through Impr_thfka.SendCmd. The configuration functions set the VAT rates, the date
' and time, and the header and footer lines. BIO_LeerFlags reads the printer's system flags and,
' according to the model string in ImpFact, fills the shared fields SIcodigobarra, SItipCodBar,
' SItamPapel and vlflag21. BIO_CodigoBarra depends on SItipCodBar, so the flags must be read
' before barcodes are formatted. BIO_Preliminar and BIO_Delivery build a document from a
' DataGridView as a series of "80"-prefixed lines and end it with "810".
#Region "Imports"

Imports System
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Text
Imports Microsoft.Win32
Imports TfhkaNet
Imports TfhkaNet.IF.VE
Imports PrtFiscal_DevPrSeInst
Imports System.Data.Odbc
Imports JalvaFen.fn_tools
Imports System.Windows.Forms
Imports JalvaFen.RestBLL

#End Region

Partial Public Class Bixolon

#Region "FUNCIONES DE USO EXCLUSIVO DE BIXOLON"

#Region "CONFIGURACION EN CAJA"

    ''' <summary>
    ''' Sends all three rates in one "PT" command, each rate preceded by a literal 0. For rates 16,
    ''' 8 and 22 the command is "PT016000080002200". A rate of 100 or more formats as "100.00" and
    ''' gives five digits instead of four. The result is the result of SendCmd.
    ''' </summary>
    Friend Function BIO_CambiarTasasIva(ByVal t1 As Double, ByVal t2 As Double, ByVal t3 As Double) As Boolean
        Dim resp As Boolean
        ' Format uses the current culture. Removing the comma or the dot turns 16 into "1600"
        ' whatever the decimal separator.
        Dim tasa1 As String = Replace(Replace(Format(t1, "00.00"), ",", ""), ".", "")
        Dim tasa2 As String = Replace(Replace(Format(t2, "00.00"), ",", ""), ".", "")
        Dim tasa3 As String = Replace(Replace(Format(t3, "00.00"), ",", ""), ".", "")

        resp = Impr_thfka.SendCmd("PT" & 0 & tasa1 & 0 & tasa2 & 0 & tasa3)
        If resp = True Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The date loses its slashes, and then its first four and last two characters are kept. A
    ''' day/month/four-digit-year date therefore becomes ddmmyy. The time loses its colons and is
    ''' cut to six characters: "hh:mm:ss" gives "hhmmss" and "hh:mm" gives "hhmm". If the date
    ''' command fails, the time is not sent. Only the date command decides the result.
    ''' </summary>
    Friend Function BIO_CambiarFechaHora(ByVal cfecha As String, ByVal chora As String) As Boolean
        cfecha = Replace(cfecha, "/", "")
        cfecha = Left(cfecha, 4) & Right(cfecha, 2)
        chora = Replace(chora, ":", "")
        chora = Left(chora, 6)

        Dim resp As Boolean = Impr_thfka.SendCmd("PG" & cfecha)
        If resp = True Then
            resp = Impr_thfka.SendCmd("PF" & chora)
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Comando S:PH01 S:PH02 Encabezado
    ''' </summary>
    ''' <param name="t1">Texto a imprimir</param>
    ''' <param name="t2">Texto a imprimir</param>
    ''' <param name="t3">Texto a imprimir</param>
    ''' <param name="t4">Texto a imprimir</param>
    ''' <param name="t5">Texto a imprimir</param>
    ''' <param name="t6">Texto a imprimir</param>
    ''' <param name="t7">Texto a imprimir</param>
    ''' <param name="t8">Texto a imprimir</param>
    Friend Function BIO_CambiarEncabezados(ByVal t1 As String, ByVal t2 As String, ByVal t3 As String, ByVal t4 As String, ByVal t5 As String, ByVal t6 As String, ByVal t7 As String, ByVal t8 As String) As Boolean
        Dim resp As Boolean

        ' Only the first header line decides whether the others are sent. Later lines are sent
        ' even if one of them fails, which makes the result False. Each line is cut to 40
        ' characters.
        resp = Impr_thfka.SendCmd("PH01" & Left(t1, 40))
        If resp = True Then
            resp = Impr_thfka.SendCmd("PH02" & Left(t2, 40)) And resp
            resp = Impr_thfka.SendCmd("PH03" & Left(t3, 40)) And resp
            resp = Impr_thfka.SendCmd("PH04" & Left(t4, 40)) And resp
            resp = Impr_thfka.SendCmd("PH05" & Left(t5, 40)) And resp
            resp = Impr_thfka.SendCmd("PH06" & Left(t6, 40)) And resp
            resp = Impr_thfka.SendCmd("PH07" & Left(t7, 40)) And resp
            resp = Impr_thfka.SendCmd("PH08" & Left(t8, 40)) And resp
            Return resp
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Works like BIO_CambiarEncabezados but uses codes PH91 to PH98. The first line decides
    ''' whether the others are sent, later failures make the result False, and each line is cut to
    ''' 40 characters.
    ''' </summary>
    Friend Function BIO_CambiarPiedePagina(ByVal t1 As String, ByVal t2 As String, ByVal t3 As String, ByVal t4 As String, ByVal t5 As String, ByVal t6 As String, ByVal t7 As String, ByVal t8 As String) As Boolean
        Dim resp As Boolean

        resp = Impr_thfka.SendCmd("PH91" & Left(t1, 40))
        If resp = True Then
            resp = Impr_thfka.SendCmd("PH92" & Left(t2, 40)) And resp
            resp = Impr_thfka.SendCmd("PH93" & Left(t3, 40)) And resp
            resp = Impr_thfka.SendCmd("PH94" & Left(t4, 40)) And resp
            resp = Impr_thfka.SendCmd("PH95" & Left(t5, 40)) And resp
            resp = Impr_thfka.SendCmd("PH96" & Left(t6, 40)) And resp
            resp = Impr_thfka.SendCmd("PH97" & Left(t7, 40)) And resp
            resp = Impr_thfka.SendCmd("PH98" & Left(t8, 40)) And resp
            Return resp
        Else
            Return False
        End If
    End Function


#End Region

#Region "SUBRUTINAS ESPECIALES"

    ''' <summary>
    ''' SItipCodBar is set by BIO_LeerFlags. Only type 0 checks its input: a non-numeric value
    ''' returns an empty string. A numeric value is padded with zeros to 12 digits, so "12345"
    ''' becomes "000000012345". A longer number keeps only its first 12 digits. Types 1 to 3 cut the
    ''' data to 20 characters and types 4 and 5 cut it to 120. Any other type returns an empty
    ''' string.
    ''' </summary>
    Public Function BIO_CodigoBarra(ByVal inuma As String, ByVal cmd As String) As String
        Dim comando As String = ""

        If SItipCodBar = 0 Then 'Ean-13
            If IsNumeric(inuma) = True Then
                comando = cmd & Left(Format(Val(inuma), "000000000000"), 12)
            Else
                comando = ""
            End If
        ElseIf SItipCodBar = 1 Then  'Ean-8
            comando = cmd & Left(inuma, 20)
        ElseIf SItipCodBar = 2 Then 'UPC-A
            comando = cmd & Left(inuma, 20)
        ElseIf SItipCodBar = 3 Then  'Code 39
            comando = cmd & Left(inuma, 20)
        ElseIf SItipCodBar = 4 Then 'color
            comando = cmd & Left(inuma, 120)
        ElseIf SItipCodBar = 5 Then 'color
            comando = cmd & Left(inuma, 120)
        End If

        Return comando
    End Function

#End Region

#Region "FACTURACION DELIVERY"

    ''' <summary>
    ''' The branch is chosen by an exact match on ImpFact.ToString. SIcodigobarra is reset to False
    ''' first, so the OKI model and any unlisted model leave barcodes off and SItipCodBar unchanged.
    ''' Any exception, such as a failed read or a flag array shorter than 45 entries, returns False.
    ''' An unknown model still returns True.
    ''' </summary>
    Public Function BIO_LeerFlags() As Boolean

        Try
            Dim Info As S3PrinterData = Impr_thfka.GetS3PrinterData()
            Dim flags() As Integer = {}
            flags = Info.AllSystemFlags
            SIcodigobarra = False

            If ImpFact.ToString = "Impresora Fiscal OKI" Then
                ' Flag 44 sets SItamPapel only when it is 0 or 1. Other values keep the previous
                ' setting.
                If flags(44) = 0 Then
                    SItamPapel = 0
                ElseIf flags(44) = 1 Then
                    SItamPapel = 1
                End If
            ElseIf ImpFact.ToString = "Impresora Fiscal Dascom Tally 1125" Then
                SIcodigobarra = True
                ' On this model, flag 43 values 0, 1 and 3 map directly. Every other value,
                ' including 2, falls back to type 2.
                If flags(43) = 0 Then
                    'CODIGO DE BARRA - EAN-13 - 0 - Permite imprimir codigos EAN-13
                    SItipCodBar = 0
                ElseIf flags(43) = 1 Then
                    'CODIGO DE BARRA - EAN-08 - 1 - Permite imprimir codigos EAN-8
                    SItipCodBar = 1
                ElseIf flags(43) = 3 Then
                    'CODIGO DE BARRA - Code 39 - 1 - Permite imprimir codigos Code 39
                    SItipCodBar = 3
                Else
                    'CODIGO DE BARRA - UPC-A - 1 - Permite imprimir codigos UPC-A
                    SItipCodBar = 2
                End If
                ' Flag 21 is stored in vlflag21 only for the Tally 1125, SRP-350 and HSP7000
                ' models.
                vlflag21 = Val(flags(21))
            ElseIf ImpFact.ToString = "Impresora Fiscal Dascom DT230" Then
                SIcodigobarra = True
                ' The DT230, SRP-812 and HKA 80 also accept types 4 and 5. The HKA 112 accepts 4,
                ' but 5 falls back to 2.
                If flags(43) = 0 Then
                    '1. CODIGO DE BARRA - EAN-13 - 0 - Permite imprimir codigos EAN-13
                    SItipCodBar = 0
                ElseIf flags(43) = 1 Then
                    '2. CODIGO DE BARRA - EAN-08 - 1 - Permite imprimir codigos EAN-8
                    SItipCodBar = 1
                ElseIf flags(43) = 3 Then
                    '3. CODIGO DE BARRA - Code 39 - 1 - Permite imprimir codigos Code 39
                    SItipCodBar = 3
                ElseIf flags(43) = 4 Then
                    '4. CODIGO DE BARRA - - 1 - Permite imprimir codigos 
                    SItipCodBar = 4
                ElseIf flags(43) = 5 Then
                    '5. CODIGO DE BARRA - - 1 - Permite imprimir codigos 
                    SItipCodBar = 5
                Else
                    '5. CODIGO DE BARRA - UPC-A - 1 - Permite imprimir codigos UPC-A
                    SItipCodBar = 2
                End If
            ElseIf ImpFact.ToString = "Impresora Fiscal BIXOLON SRP-350" Then
                SIcodigobarra = True
                ' The SRP-350, HSP7000 and Custom Kube recognise only 0 and 1. Anything else
                ' becomes type 2.
                If flags(43) = 0 Then
                    'CODIGO DE BARRA - EAN-13 - 0 - Permite imprimir codigos EAN-13
                    SItipCodBar = 0
                ElseIf flags(43) = 1 Then
                    'CODIGO DE BARRA - EAN-08 - 1 - Permite imprimir codigos EAN-8
                    SItipCodBar = 1
                Else
                    'CODIGO DE BARRA - UPC-A - 1 - Permite imprimir codigos UPC-A
                    SItipCodBar = 2
                End If
                vlflag21 = Val(flags(21))
            ElseIf ImpFact.ToString = "Impresora Fiscal BIXOLON SRP-812" Then
                SIcodigobarra = True
                If flags(43) = 0 Then
                    '1. CODIGO DE BARRA - EAN-13 - 0 - Permite imprimir codigos EAN-13
                    SItipCodBar = 0
                ElseIf flags(43) = 1 Then
                    '2. CODIGO DE BARRA - EAN-08 - 1 - Permite imprimir codigos EAN-8
                    SItipCodBar = 1
                ElseIf flags(43) = 3 Then
                    '3. CODIGO DE BARRA - Code 39 - 1 - Permite imprimir codigos Code 39
                    SItipCodBar = 3
                ElseIf flags(43) = 4 Then
                    '4. CODIGO DE BARRA - - 1 - Permite imprimir codigos 
                    SItipCodBar = 4
                ElseIf flags(43) = 5 Then
                    '5. CODIGO DE BARRA - - 1 - Permite imprimir codigos 
                    SItipCodBar = 5
                Else
                    '5. CODIGO DE BARRA - UPC-A - 1 - Permite imprimir codigos UPC-A
                    SItipCodBar = 2
                End If

            ElseIf ImpFact.ToString = "Impresora Fiscal HKA 112" Then
                SIcodigobarra = True
                If flags(43) = 0 Then
                    '1. CODIGO DE BARRA - EAN-13 - 0 - Permite imprimir codigos EAN-13

                    SItipCodBar = 0
                ElseIf flags(43) = 1 Then
                    '2. CODIGO DE BARRA - EAN-08 - 1 - Permite imprimir codigos EAN-8

                    SItipCodBar = 1
                ElseIf flags(43) = 3 Then
                    SItipCodBar = 3
                ElseIf flags(43) = 4 Then
                    SItipCodBar = 4
                Else
                    SItipCodBar = 2

                End If

            ElseIf ImpFact.ToString = "Impresora Fiscal HKA 80" Then
                SIcodigobarra = True
                If flags(43) = 0 Then
                    '1. CODIGO DE BARRA - EAN-13 - 0 - Permite imprimir codigos EAN-13

                    SItipCodBar = 0
                ElseIf flags(43) = 1 Then
                    '2. CODIGO DE BARRA - EAN-08 - 1 - Permite imprimir codigos EAN-8

                    SItipCodBar = 1
                ElseIf flags(43) = 3 Then
                    SItipCodBar = 3

                ElseIf flags(43) = 4 Then
                    SItipCodBar = 4
                ElseIf flags(43) = 5 Then
                    SItipCodBar = 5
                Else
                    SItipCodBar = 2

                End If
            ElseIf ImpFact.ToString = "Impresora Fiscal STAR HSP7000" Then
                SIcodigobarra = True

                If flags(43) = 0 Then
                    'CODIGO DE BARRA - EAN-13 - 0 - Permite imprimir codigos EAN-13
                    SItipCodBar = 0
                ElseIf flags(43) = 1 Then
                    'CODIGO DE BARRA - EAN-08 - 1 - Permite imprimir codigos EAN-8
                    SItipCodBar = 1
                Else
                    'CODIGO DE BARRA - UPC-A - 1 - Permite imprimir codigos UPC-A
                    SItipCodBar = 2
                End If
                vlflag21 = Val(flags(21))
            ElseIf ImpFact.ToString = "Impresora Fiscal Custom Kube" Then
                SIcodigobarra = True

                If flags(43) = 0 Then
                    '1. CODIGO DE BARRA - EAN-13 - 0 - Permite imprimir codigos EAN-13

                    SItipCodBar = 0
                ElseIf flags(43) = 1 Then
                    '2. CODIGO DE BARRA - EAN-08 - 1 - Permite imprimir codigos EAN-8

                    SItipCodBar = 1
                Else
                    '5. CODIGO DE BARRA - UPC-A - 1 - Permite imprimir codigos UPC-A

                    SItipCodBar = 2
                End If


            End If
            Return True

        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Grid column 0 must be numeric, column 2 is the text and column 4 is the amount. A
    ''' non-numeric column 0 makes CDbl throw, and the Catch then cancels the document. With PCS
    ''' True, no amounts or totals are printed. An isizes below 18 gives Left a negative length,
    ''' which throws and ends in the Catch.
    ''' </summary>
    Friend Function BIO_Preliminar(ByVal MesOx As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal b1 As Double, ByVal SubEx As Double, ByVal i1a As Double, ByVal TTotal As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal TporOtrIva As Double, ByVal Tot_imp4 As Double, ByVal FechaEmite As String, ByVal PCS As Boolean, ByVal isizes As Integer) As Boolean
        Dim Gdatos As DataGridView = CType(Obji, DataGridView)
        Dim sQuery As New StringBuilder
        Dim Resultado As Boolean = False

        ' Or evaluates both status calls. A pending document is cancelled before the new one
        ' starts.
        If BIO_GetReadStatus() Or BIO_StatusEstado() Then BIO_CancelTR()

        Try
            If PCS = False Then
                Resultado = Impr_thfka.SendCmd("80$" & Left("P R E S U P U E S T O", isizes))
            Else
                Resultado = Impr_thfka.SendCmd("80$" & Left("DETALLE DE CUENTA ", isizes))
            End If
            ' Only the title and the closing command decide the result. The results of the lines
            ' in between are ignored.
            If Resultado = False Then Return False
            Impr_thfka.SendCmd("800" & Left(MesOx, isizes))
            Impr_thfka.SendCmd("800" & StrDup(isizes, "-"))
            Impr_thfka.SendCmd("800" & StrDup(isizes, "-"))
            For j As Integer = 0 To Gdatos.Rows.Count - 1
                ' Rows whose column 0 is zero or negative print only their text, with no amount.
                If CDbl(Gdatos.Item(0, j).Value) <= 0 Then
                    Impr_thfka.SendCmd("800" & Left(Gdatos.Item(2, j).Value, isizes))
                Else
                    If PCS = False Then
                        ' The left part is cut to isizes-18 characters, then a space, then 17
                        ' characters with the currency and amount right-aligned, so the line is
                        ' exactly isizes wide. With isizes 40 that is 22 + 1 + 17. Right(Space(17)
                        ' & ..., 17) pads on the left and drops leading characters if the amount
                        ' is longer than 17.
                        Impr_thfka.SendCmd("800" & Left(Gdatos.Item(0, j).Value & " " & Gdatos.Item(2, j).Value & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(CDbl(Gdatos.Item(4, j).Value), "#,##0.00"), 17))
                    Else
                        Impr_thfka.SendCmd("800" & Left(Gdatos.Item(0, j).Value & " " & Gdatos.Item(2, j).Value, isizes))
                    End If
                End If
            Next
            Impr_thfka.SendCmd("800" & StrDup(isizes, "-"))
            If PCS = False Then
                Impr_thfka.SendCmd("800" & Left("SUBTTL " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(SubTotal, "#,##0.00"), 17))
                If prRec > 0 Then
                    Dim porstring As String = Format(CDbl(prRec), "00.00")
                    Impr_thfka.SendCmd("800" & Left("SERVICIO " & porstring & " % " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(Tot_Recargo, "#,##0.00"), 17))
                End If

                ' The extra tax line appears only when MyCodeCountry is 170 and Tot_imp4 is
                ' positive.
                If MyCodeCountry = 170 Then  ' PARA COL 
                    If Tot_imp4 > 0 Then
                        Dim TporOtrIva1 As String = Format(CDbl(TporOtrIva), "00.00")
                        Impr_thfka.SendCmd("800" & Left(" IM NAC CONS " & TporOtrIva1 & " % " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(Tot_imp4, "#,##0.00"), 17))
                    End If
                End If

                ' Both lines take their label rate from Iva1 and print only when SubTotal is
                ' positive.
                If SubTotal > 0 Then
                    Impr_thfka.SendCmd("800" & Left("BI G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(b1, "#,##0.00"), 17))
                    Impr_thfka.SendCmd("800" & Left("IVA G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(i1a, "#,##0.00"), 17))
                End If
                If SubEx > 0 Then Impr_thfka.SendCmd("800" & Left("TOTAL EXENTO " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(SubEx, "#,##0.00"), 17))
                Dim Cm As String = "80*"
                ' Widths above 78 print the total line with the same "800" prefix as the other
                ' lines. Narrower widths use "80*".
                If isizes > 78 Then Cm = "800"

                Impr_thfka.SendCmd(Cm & Left("TOTAL " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(TTotal, "#,##0.00"), 17))
                Impr_thfka.SendCmd("800" & StrDup(isizes, "-"))
            End If

            Impr_thfka.SendCmd("800 No valido como factura ")
            ' "Cliente " is 8 characters, so the underscores complete the line to isizes.
            Impr_thfka.SendCmd("800Cliente " & StrDup(isizes - 8, "_"))
            ' The underscores fill the rest after IDpais and a space. With isizes 40 and an IDpais
            ' of 3 characters, 36 underscores are printed.
            Impr_thfka.SendCmd("800" & IDpais.ToString & " " & StrDup(isizes - (IDpais.Length() + 1), "_"))
            Impr_thfka.SendCmd("800  ")

            ' A message of one character or less is not printed.
            If mensajePre.Length > 1 Then Impr_thfka.SendCmd("80¡" & Left(mensajePre.ToString, isizes))

            ' If the closing command fails, the status is read before returning False.
            Resultado = Impr_thfka.SendCmd("810   ")
            If Resultado = False Then
                BIO_GetReadStatus()
                Return False
            End If
            Return True

        Catch ex As Exception
            BIO_CancelTR()
            Return False
        End Try

    End Function

    ''' <summary>
    ''' detalles is split on "|". Field 0 is the recipient, field 2 the address and field 3 the
    ''' dispatcher, and field 1 is not used here. Fewer than four fields throws, and the Catch
    ''' cancels the document. Unlike BIO_Preliminar, no status check is made before starting.
    ''' </summary>
    Friend Function BIO_Delivery(ByVal detalles As String, ByVal Obji As Object, ByVal Totalapagar As Double, ByVal fechaemite As String, ByVal isizes As Integer) As Boolean
        Dim Gdatos As DataGridView = CType(Obji, DataGridView)
        Dim sQuery As New StringBuilder
        Dim Resultado As Boolean = False

        Try
            Dim pedido() As String = Split(detalles, "|")

            Resultado = Impr_thfka.SendCmd("80$" & Left(":: DELIVERY - DESPACHO A DOMICILIO ::", isizes))
            If Resultado = False Then Return False
            Impr_thfka.SendCmd("800" & StrDup(isizes, "-"))
            Impr_thfka.SendCmd("800" & Left(" Fecha: " & fechaemite, isizes))
            ' TimeOfDay is formatted on a 12-hour clock with the culture's AM/PM designator.
            Impr_thfka.SendCmd("800" & Left("  Hora: " & Format(TimeOfDay, "hh:mm tt"), isizes))
            Impr_thfka.SendCmd("800" & Left("Recibe: " & pedido(0), isizes))

            ' Mid is 1-based. With isizes 40 the second line starts at character 33 of the
            ' recipient and takes up to 40 characters.
            If (pedido(0)).Length() > (isizes - 8) Then
                Impr_thfka.SendCmd("800" & Mid(pedido(0), isizes - 7, isizes))
            End If

            Impr_thfka.SendCmd("800" & Left("Despachar en: " & pedido(2), isizes))
            ' The address can take up to three lines. With isizes 40 the extra lines start at
            ' characters 27 and 67.
            If (pedido(2)).Length() > (isizes - 14) Then
                Impr_thfka.SendCmd("800" & Mid(pedido(2), isizes - 13, isizes))
            End If
            If (pedido(2)).Length() > ((isizes - 14) + isizes) Then
                Impr_thfka.SendCmd("800" & Mid(pedido(2), (isizes - 13) + isizes, isizes))
            End If

            Impr_thfka.SendCmd("800" & StrDup(isizes, "-"))

            Impr_thfka.SendCmd("800" & Left("[- Productos Despachados en Pedido -]", isizes))
            Impr_thfka.SendCmd("800" & StrDup(isizes, "-"))

            For j As Integer = 0 To Gdatos.Rows.Count - 1
                ' Each row prints column 0, a dash and column 2. The padding is cut back to isizes
                ' by Left.
                Impr_thfka.SendCmd("800" & Left(Gdatos.Item(0, j).Value & "-" & Gdatos.Item(2, j).Value & Space(isizes - 14), isizes))

                ' Columns 12 to 14 hold "|"-separated values, and only the second field is
                ' printed, cut to 40 characters whatever isizes is. A non-empty value without "|"
                ' makes index 1 throw.
                If Gdatos.Item(12, j).Value <> "" Then
                    Dim D1() As String = Split(Gdatos.Item(12, j).Value, "|")
                    Impr_thfka.SendCmd("800*** " & Left(D1(1), 40))
                End If
                If Gdatos.Item(13, j).Value <> "" Then
                    Dim D2() As String = Split(Gdatos.Item(13, j).Value, "|")
                    Impr_thfka.SendCmd("800*** " & Left(D2(1), 40))
                End If
                If Gdatos.Item(14, j).Value <> "" Then
                    Dim D3() As String = Split(Gdatos.Item(14, j).Value, "|")
                    Impr_thfka.SendCmd("800*** " & Left(D3(1), 40))
                End If
            Next

            Impr_thfka.SendCmd("800" & StrDup(isizes, "-"))
            ' The total uses the default Double-to-string conversion, not the "#,##0.00" format
            ' used in BIO_Preliminar.
            Impr_thfka.SendCmd("800" & Left("Total Pedido " & Mone.ToString & " " & Totalapagar, isizes))
            ' The label plus the underscores can be longer than isizes, and Left trims the line
            ' back to that width.
            Impr_thfka.SendCmd("800" & Left("Costo del Despacho " & Mone.ToString & StrDup(isizes - 24, "_"), isizes))
            Impr_thfka.SendCmd("800" & Left("Despachado por: " & pedido(3).ToUpper(), isizes))
            Impr_thfka.SendCmd("800  ")

            ' As in BIO_Preliminar, a failed close reads the status and returns False. The results
            ' of the lines in between are ignored.
            Resultado = Impr_thfka.SendCmd("810   ")
            If Resultado = False Then
                BIO_GetReadStatus()
                Return False
            End If
            Return True

        Catch ex As Exception
            BIO_CancelTR()
            Return False
        End Try

    End Function


#End Region

#End Region

End Class
