Imports System.ServiceModel
Imports TfhkaNet.IF
Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing
Imports system.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports MySql.Data.MySqlClient
Imports System.Threading

Partial Public Class Bixolon

#Region "FISCAL HYUNDAI HDP-350/BXY-350 Venezuela"

    ''' <summary>
    ''' Obji must be a DataGridView. Its columns are read by index: 0 quantity, 1 code, 2
    ''' description, 3 unit price, 5 tax label, and 12 to 14 extra text. Any command failure that is
    ''' checked cancels the whole receipt through BIO_CancelTR, so the printer is never left with a
    ''' half-built receipt.
    ''' </summary>
    Friend Function BIO_350_Legal(ByVal det_Pago As String, ByVal Obji As Object, _
                                   ByVal MontoApagar As Double, ByVal prdes As Double, _
                                   ByVal Tot_Desc As Double, ByVal prRec As Double, _
                                   ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, _
                                   ByVal clinti As String, ByVal cii As String, ByVal diri As String, _
                                   ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, _
                                   ByVal vendedor As String, ByVal Transporte As String, _
                                   ByVal CajasBul As String, ByVal OtroLoco As String, _
                                   ByVal Mipago1 As Double, ByVal mensajeNuevo As String, _
                                   ByVal PedNum As Integer, _
                                   ByVal nota1 As String, ByVal nota2 As String) As Boolean
        '---------------------------------------------------------------
        '       Abre Recibo y Registra los item del pedido
        '       Retorna:    True=Recibo Abierto-Item Registrados
        '                   False=Recibo no fue Abierto
        ' OtroLoco, Otros medios de pago que serán pasados por método de pago ejemplo: TICKET
        ' Mipago1, Es el monto que será pagado por el método indicado en la variable OtroLoco
        '---------------------------------------------------------------
        'Variables a Utilizar en la impresion
        Dim Flag As Boolean
        Dim lexresp As Boolean
        Dim resp As Double
        Dim linx As Short
        Dim impvalor As String
        Dim ultlin As Integer
        Dim MsgRecargo As String
        Dim Description As String
        Dim valor As String
        Dim j As Short
        Dim li As Integer
        '--Totales
        Dim xTots As String
        Dim iva1 As String
        Dim totgen As String
        Dim codbarr As String
        Dim strDesc As String
        Dim tLines() As String
        Dim Grid As DataGridView = CType(Obji, DataGridView)
        'Cantidad de columnas para la descripción de los items
        Dim CantColDesc As Integer = 37

        ' Leemos el status de la impresora para conocer su estado
        Flag = BIO_GetReadStatus()
        ' Or keeps the error if either the general status or the fiscal memory status reports one.
        Flag = Flag Or BIO_StatusEstado() ' Obtenemos el estado de memoria Fiscal
        ' This method only ever sets PFNerror to True, so a True already set also stops the
        ' receipt here.
        If Flag Then PFNerror = True

        Flag = BIO_Checkflagf21()
        Thread.Sleep(100)
        If PFNerror Then
            BIO_CancelTR()
            Return (False)
        End If

        Try ' Imprimimos las Líneas de Articulos
            '****************************
            'Cantidad de columnas del area de descripción de la impresora
            ' Para Bixolon son 2 lineas de 56 en el cliente
            Dim CantCol As Integer = 56
            '****************************

            If (clinti <> Nothing) And (cii <> Nothing) Then

                ' IMPRESION DEL CLIENTE
                linx = linx + 1
                ' Header lines are sent as "i" plus a two-digit line number, for example "i01".
                ' The fiscal ID is cut to 30 characters.
                lexresp = Impr_thfka.SendCmd("i" & Format(linx, "00") & Microsoft.VisualBasic.Left(IDpais.ToString + " " + cii, 30)) ' Nombre Cliente
                If Not lexresp Then
                    BIO_CancelTR()
                    Return False
                End If

                linx = linx + 1
                ' "CLIENTE: " takes 9 of the 56 columns, so only the first 47 characters of the
                ' name fit here (56 - 9 = 47).
                lexresp = Impr_thfka.SendCmd("i" & Format(linx, "00") & Microsoft.VisualBasic.Left("CLIENTE: " & Microsoft.VisualBasic.Left(UCase(clinti), CantCol - 9), CantCol))
                If Not lexresp Then
                    BIO_CancelTR()
                    Return False
                End If

                ' CLIENTE LINEA 2
                If clinti.Length > (CantCol - 9) Then
                    linx = linx + 1
                    ' The second name line starts at character 48, the first one not printed
                    ' above.
                    lexresp = Impr_thfka.SendCmd("i" & Format(linx, "00") & Microsoft.VisualBasic.Mid(UCase(clinti), CantCol - 9 + 1, CantCol))
                End If

                If diri <> Nothing Then
                    linx = linx + 1
                    lexresp = Impr_thfka.SendCmd("i" & Format(linx, "00") & Microsoft.VisualBasic.Left(diri, CantCol))

                    If diri.Length > CantCol Then
                        linx = linx + 1
                        ' The address continues from character 57, with at most 56 more
                        ' characters.
                        lexresp = Impr_thfka.SendCmd("i" & Format(linx, "00") & Microsoft.VisualBasic.Mid(diri, CantCol + 1, CantCol))
                    End If
                End If

                If tili <> Nothing Then
                    linx = linx + 1
                    lexresp = Impr_thfka.SendCmd("i" & Format(linx, "00") & Microsoft.VisualBasic.Left("Tlf: " & tili, CantCol))
                End If
            End If


            impvalor = ""

            ' IMPRESIÓN MENSAJE
            impvalor = Microsoft.VisualBasic.Left(mensajeNuevo, CantCol)
            linx = linx + 1
            lexresp = Impr_thfka.SendCmd("i" & Format(linx, "00") & Microsoft.VisualBasic.Left(impvalor, CantCol))

            impvalor = ""

            'IMPRESIÓN VENDEDOR
            linx = linx + 1
            Dim xFact As String
            ' A seller name of 2 characters or fewer leaves impvalor empty. A blank header line is
            ' still sent and uses a line number.
            If vendedor.Length > 2 Then
                xFact = Microsoft.VisualBasic.Left("Vend: " & vendedor, CantCol)
                impvalor = impvalor & xFact
            End If
            lexresp = Impr_thfka.SendCmd("i" & Format(linx, "00") & Microsoft.VisualBasic.Left(impvalor, CantCol))

            'Impresion de Condicion de Pago
            If linx < 9 Then
                linx = linx + 1
                lexresp = Impr_thfka.SendCmd("i" & Format(linx, "00") & Microsoft.VisualBasic.Left(impvalor, CantCol))
                If Cond_pago Then ' Condición de Pago A Crédito
                    lexresp = Impr_thfka.SendCmd("i" & Format(linx, "00") & Microsoft.VisualBasic.Left("VENTA A CREDITO, Vence: " & FechaVence, CantCol))
                Else
                    lexresp = Impr_thfka.SendCmd("i" & Format(linx, "00") & Microsoft.VisualBasic.Left("VENTA DE CONTADO", CantCol))
                End If
            End If

            Thread.Sleep(50)
            If PFNerror Then
                BIO_CancelTR()
                Return False
            End If

            Dim CodIva As Char

            ' Iniciando ciclo para imprimir items de factura 

            '*******************************************************************************************
            '       IMPRESION DE ITEMS
            For li = 0 To Grid.Rows.Count - 1

                ' Column 5 holds the tax label, which maps to the one-character rate code that
                ' opens the item command. Any unknown or empty label is sent as exempt.
                If Grid.Item(5, li).Value = "EXENTO" Then
                    CodIva = " "c '   Código Exento 
                ElseIf Grid.Item(5, li).Value = "IVA1" Then
                    CodIva = "!"c
                ElseIf Grid.Item(5, li).Value = "IVA2" Then
                    CodIva = """"c
                ElseIf Grid.Item(5, li).Value = "IVA3" Then
                    CodIva = "#"c
                Else
                    CodIva = " "c '   Código Exento
                End If

                resp = Grid.Item(3, li).Value
                ' Column 3 is the unit price and column 0 the quantity. A value that cannot
                ' convert throws into the Catch.
                Dim MontoLinea As Double = resp * CDbl(Grid.Item(0, li).Value)

                ' Limpiando cadena de caracteres de la descripción del producto
                Description = Grid.Item(2, li).Value

                If fis1 = True Then
                    Description = Grid.Item(1, li).Value.ToString & "-" & Grid.Item(2, li).Value
                End If

                ' Chequenado Cantidad del producto a Facturar ' Si es una devolución, Se cambia el tipo de impresión para las devoluciones
                If CDbl(Grid.Item(0, li).Value) <= 0 Then '******************* IMPRESION DE COMENTARIO
                    ' A row with zero or negative quantity goes out only as an "@" text line. It
                    ' is not registered as a sale, so it adds nothing to the receipt total.
                    lexresp = Impr_thfka.SendCmd("@" & Microsoft.VisualBasic.Left(Description, CantColDesc))
                Else
                    ' Both separators are stripped, so the amount goes out as plain digits and
                    ' IdBsFormat alone sets how many digits are decimals. For example, quantity
                    ' 2.5 with "00000.000" gives "00002.500", which becomes "00002500".
                    xTots = Replace(Replace(Format(resp, IdBsFormat), ",", ""), ".", "")
                    iva1 = Replace(Replace(Format(CDbl(Grid.Item(0, li).Value), "00000.000"), ",", ""), ".", "")
                    ' The command is the one-character rate code, then the price digits, then
                    ' eight quantity digits, then at most 37 description characters. The order
                    ' must not change.
                    valor = CodIva & xTots & iva1 & Microsoft.VisualBasic.Left(Reemp(Description), CantColDesc)
                    '---------------------------------------------------
                    ' Se va a enviar el Corte de Papel de manera manual
                    '---------------------------------------------------
                    ultlin = 0
                    lexresp = Impr_thfka.SendCmd(valor)
                    Do
                        Thread.Sleep(50)
                        ultlin = ultlin + 1
                        If Not lexresp Then lexresp = Impr_thfka.SendCmd(valor)
                    Loop Until (lexresp = True) Or ultlin = 15
                    If ultlin = 15 And lexresp = False Then
                        ' Keeps the amount of the line the printer rejected before the receipt is
                        ' cancelled. No further rows are sent.
                        TotalWorkBs = MontoLinea
                        BIO_GetReadStatus()
                        BIO_StatusEstado()
                        BIO_CancelTR()
                        Return False
                    End If
                End If

                ' With fis3 on, description text past column 37 is printed as a comment line of up
                ' to 37 more characters. Anything beyond 74 characters is dropped.
                If fis3 And Description.Length > CantColDesc Then
                    lexresp = Impr_thfka.SendCmd("@" & Microsoft.VisualBasic.Mid(Description, CantColDesc + 1, CantColDesc))
                End If
                ' Columns 12 to 14 hold "|"-separated text, and only the second field is printed.
                ' A non-empty value with no "|" makes tLines(1) throw, which ends in the Catch and
                ' cancels the receipt.
                If Grid.Item(12, li).Value <> "" Then
                    tLines = Split(Grid.Item(12, li).Value, "|")
                    lexresp = Impr_thfka.SendCmd("@*** " & Microsoft.VisualBasic.Left(tLines(1), CantColDesc))
                End If
                If Grid.Item(13, li).Value <> "" Then
                    tLines = Split(Grid.Item(13, li).Value, "|")
                    lexresp = Impr_thfka.SendCmd("@*** " & Microsoft.VisualBasic.Left(tLines(1), CantColDesc))
                End If
                If Grid.Item(14, li).Value <> "" Then
                    tLines = Split(Grid.Item(14, li).Value, "|")
                    lexresp = Impr_thfka.SendCmd("@*** " & Microsoft.VisualBasic.Left(tLines(1), CantColDesc))
                End If
            Next

            If Tot_Recargo > 0 Then
                MsgRecargo = Format(prRec, "00.00")
                totgen = Format(Tot_Recargo, IdBsFormat)
                iva1 = Format(1, "00000.000")
                ' Chr$(32) is the same space code used for exempt items. The service charge is
                ' registered as one exempt item of quantity 1, so it must be sent before the "3"
                ' subtotal command.
                lexresp = Impr_thfka.SendCmd(Chr(32) & Replace(Replace(totgen, ",", ""), ".", "") & Replace(Replace(iva1, ",", ""), ".", "") & "SERVICIO (" & MsgRecargo & " %)")
                Thread.Sleep(50)
            End If
            'Impresion Resumen Desc.-Rec.-Iva-Total Tax
            lexresp = Impr_thfka.SendCmd("3")
            Thread.Sleep(50)
            If Not lexresp Then
                BIO_CancelTR()
                Return False
            End If

            ' Imprimiendo Codigo de Barra solo para la Liberia C# 1.6.0.7
            If fis5 Then
                If SIcodigobarra Then
                    ' An empty result means no barcode command is sent.
                    codbarr = BIO_CodigoBarra(PedNum, "y")
                    If codbarr <> "" Then lexresp = Impr_thfka.SendCmd(codbarr)
                End If
            End If
            'FIN Imprimiendo Codigo de Barra solo para la Liberia C# 1.6.0.7

            'Impresion Monto Descuento Global
            If prdes > 0 Then
                ' This is the discount percentage, not Tot_Desc. The decimal mark is removed, so
                ' "10,00" is sent as "p-1000".
                strDesc = Format(prdes, "00.00")
                lexresp = Impr_thfka.SendCmd("p-" & Replace(Replace(strDesc, ",", ""), ".", ""))
                Thread.Sleep(50)
                If Not lexresp Then
                    BIO_CancelTR()
                    Return (False)
                End If
            End If

            '--Impresión Mensaje

            If Len(nota1) > 2 Then
                ' j starts at 0 apart from linx, so the trailer lines are numbered again from 01.
                ' nota1 is printed only when it has more than 2 characters.
                j = j + 1
                lexresp = Impr_thfka.SendCmd("i" & Format(j, "00") & Microsoft.VisualBasic.Left(nota1, CantCol))
            End If


            If FisMsgDynamic.Length > 2 Then
                j = j + 1
                lexresp = Impr_thfka.SendCmd("i" & Format(j, "00") & Microsoft.VisualBasic.Left(FisMsgDynamic.ToString, CantCol))
                ' A second line is sent only when the message is longer than 56 characters. It
                ' holds characters 57 to 112.
                If FisMsgDynamic.Length > CantCol Then
                    j = j + 1
                    lexresp = Impr_thfka.SendCmd("i" & Format(j, "00") & Microsoft.VisualBasic.Mid(FisMsgDynamic.ToString, CantCol + 1, CantCol))
                End If
            End If


            '-- Generar un Cierre de Tipo 01 
            If Cond_pago Then
                ' A credit sale closes with "111" and no payment breakdown. A cash sale closes
                ' through BIO_MediosdePagos using the payment detail, the extra method in OtroLoco
                ' and its amount Mipago1.
                lexresp = Impr_thfka.SendCmd("111")
                Thread.Sleep(50)
                If Not lexresp Then
                    BIO_CancelTR()
                    Return (False)
                End If
            Else
                'Lee los Modo de Pagos
                If BIO_MediosdePagos(det_Pago, OtroLoco, Mipago1, MontoApagar) = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            ' Leemos el status de la impresora para conocer su estado
            If PFNerror = False Then
                Return (True)
            Else
                Flag = BIO_GetReadStatus()
                Flag = Flag Or BIO_StatusEstado() ' Obtenemos el estado de memoria Fiscal
                If Flag Then
                    BIO_CancelTR()
                End If
                Return (False)
            End If

        Catch ex As Exception
            ' Any exception, such as a non-numeric cell or missing "|" text, cancels the receipt
            ' and leaves PFNerror True.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return (False)
        End Try

    End Function

    ''' <summary>
    ''' This is the same flow as BIO_350_Legal, but for a credit note. Items use the "d" prefix, and
    ''' nota1 and nota2 carry the affected invoice number and date.
    ''' </summary>
    Friend Function BIO_350_LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, _
                                   ByVal MontoApagar As Double, ByVal prdes As Double, _
                                   ByVal Tot_Desc As Double, ByVal prRec As Double, _
                                   ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, _
                                   ByVal clinti As String, ByVal cii As String, ByVal diri As String, _
                                   ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, _
                                   ByVal vendedor As String, ByVal Transporte As String, _
                                   ByVal CajasBul As String, ByVal OtroLoco As String, _
                                   ByVal Mipago1 As Double, ByVal mensajeNuevo As String, _
                                   ByVal PedNum As Integer, ByVal nota1 As String, _
                                   ByVal nota2 As String, ByVal serialprt1 As String) As Boolean
        '---------------------------------------------------------------
        '       Abre Recibo y Registra los item del pedido
        '       Retorna:    True=Recibo Abierto-Item Registrados
        '                   False=Recibo no fue Abierto
        ' OtroLoco, Otros medios de pago que serán pasados por método de pago ejemplo: TICKET
        ' Mipago1, Es el monto que será pagado por el método indicado en la variable OtroLoco
        '---------------------------------------------------------------
        'Variables a Utilizar en la impresion
        Dim Flag As Boolean
        Dim lexresp As Boolean
        Dim resp As Double
        Dim linx As Short
        Dim ultlin As Integer
        Dim MsgRecargo As String
        Dim Description As String
        Dim valor As String
        Dim j As Short
        Dim li As Integer
        Dim xTots As String
        Dim iva1 As String
        Dim totgen As String
        Dim codbarr As String
        Dim strDesc As String
        Dim Grid As DataGridView = CType(Obji, DataGridView)
        'Cantidad de columnas para la descripción de los items
        Dim CantColDesc As Integer = 37

        ' Leemos el status de la impresora para conocer su estado
        Flag = BIO_GetReadStatus()
        Flag = Flag Or BIO_StatusEstado() ' Obtenemos el estado de memoria Fiscal
        If Flag Then PFNerror = True

        Flag = BIO_Checkflagf21()
        Thread.Sleep(100)
        If PFNerror Then
            BIO_CancelTR()
            Return (False)
        End If

        Try ' Imprimimos las Líneas de Articulos
            '****************************
            'Cantidad de columnas del area de descripción de la impresora
            ' Para Bixolon son 2 lineas de 56 en el cliente
            Dim CantCol As Integer = 56
            '****************************

            If (clinti <> Nothing) And (cii <> Nothing) Then

                ' IMPRESION DEL CLIENTE
                linx = linx + 1
                lexresp = Impr_thfka.SendCmd("i" & Format(linx, "00") & Microsoft.VisualBasic.Left(IDpais.ToString + " " + cii, 30)) ' Nombre Cliente
                If Not lexresp Then
                    BIO_CancelTR()
                    Return False
                End If

                linx = linx + 1
                lexresp = Impr_thfka.SendCmd("i" & Format(linx, "00") & Microsoft.VisualBasic.Left("CLIENTE: " & Microsoft.VisualBasic.Left(UCase(clinti), CantCol - 9), CantCol))
                If Not lexresp Then
                    BIO_CancelTR()
                    Return False
                End If

                ' CLIENTE LINEA 2
                If clinti.Length > (CantCol - 9) Then
                    linx = linx + 1
                    lexresp = Impr_thfka.SendCmd("i" & Format(linx, "00") & Microsoft.VisualBasic.Mid(UCase(clinti), CantCol - 9 + 1, CantCol))
                End If

                If diri <> Nothing Then
                    linx = linx + 1
                    lexresp = Impr_thfka.SendCmd("i" & Format(linx, "00") & Microsoft.VisualBasic.Left(diri, CantCol))

                    If diri.Length > CantCol Then
                        linx = linx + 1
                        lexresp = Impr_thfka.SendCmd("i" & Format(linx, "00") & Microsoft.VisualBasic.Mid(diri, CantCol + 1, CantCol))
                    End If
                End If

                If tili <> Nothing Then
                    linx = linx + 1
                    lexresp = Impr_thfka.SendCmd("i" & Format(linx, "00") & Microsoft.VisualBasic.Left("Tlf: " & tili, CantCol))
                End If
            End If

            linx = linx + 1
            ' Names the invoice this credit note refers to, as nota1 and nota2.
            lexresp = Impr_thfka.SendCmd("i" & Format(linx, "00") & Microsoft.VisualBasic.Left("Factura Afec: " & nota1 & " - " & _
                                                                            "Fecha " & nota2, CantCol))

            linx = linx + 1
            ' serialprt1 is printed as the printer serial tied to the affected invoice.
            lexresp = Impr_thfka.SendCmd("i" & Format(linx, "00") & Microsoft.VisualBasic.Left("Impresora: " & serialprt1, CantCol))

            Thread.Sleep(50)

            If PFNerror Then
                BIO_CancelTR()
                Return False
            End If

            Dim CodIva As Char

            ' Iniciando ciclo para imprimir items de factura 

            '*******************************************************************************************
            '       IMPRESION DE ITEMS
            For li = 0 To Grid.Rows.Count - 1

                ' Credit-note items use digit rate codes "0" to "3" after the "d" prefix, not the
                ' symbol codes of the sales receipt. Unknown labels are exempt ("0").
                If Grid.Item(5, li).Value = "EXENTO" Then
                    CodIva = "0" '   Código Exento 
                ElseIf Grid.Item(5, li).Value = "IVA1" Then
                    CodIva = "1"
                ElseIf Grid.Item(5, li).Value = "IVA2" Then
                    CodIva = "2"
                ElseIf Grid.Item(5, li).Value = "IVA3" Then
                    CodIva = "3"
                Else
                    CodIva = "0" '   Código Exento
                End If

                resp = Grid.Item(3, li).Value
                Dim MontoLinea As Double = resp * CDbl(Grid.Item(0, li).Value)

                ' Limpiando cadena de caracteres de la descripción del producto
                Description = Grid.Item(2, li).Value

                If fis1 = True Then
                    Description = Grid.Item(1, li).Value.ToString & "-" & Grid.Item(2, li).Value
                End If

                ' Chequenado Cantidad del producto a Facturar ' Si es una devolución, Se cambia el tipo de impresión para las devoluciones
                If CDbl(Grid.Item(0, li).Value) <= 0 Then '******************* IMPRESION DE COMENTARIO
                    lexresp = Impr_thfka.SendCmd("@" & Microsoft.VisualBasic.Left(Description, CantColDesc))
                Else
                    xTots = Replace(Replace(Format(resp, IdBsFormat), ",", ""), ".", "")
                    iva1 = Replace(Replace(Format(CDbl(Grid.Item(0, li).Value), "00000.000"), ",", ""), ".", "")
                    ' The fields follow the same order as the sales item, with "d" placed in
                    ' front.
                    valor = "d" & CodIva & xTots & iva1 & Microsoft.VisualBasic.Left(Reemp(Description), CantColDesc)
                    '---------------------------------------------------
                    ' Se va a enviar el Corte de Papel de manera manual
                    '---------------------------------------------------
                    ultlin = 0
                    lexresp = Impr_thfka.SendCmd(valor)
                    Do
                        Thread.Sleep(50)
                        ultlin = ultlin + 1
                        If Not lexresp Then lexresp = Impr_thfka.SendCmd(valor)
                    Loop Until (lexresp = True) Or ultlin = 15
                    If ultlin = 15 And lexresp = False Then
                        TotalWorkBs = MontoLinea
                        BIO_GetReadStatus()
                        BIO_StatusEstado()
                        BIO_CancelTR()
                        Return False
                    End If
                End If

                If fis3 And Description.Length > CantColDesc Then
                    lexresp = Impr_thfka.SendCmd("@" & Microsoft.VisualBasic.Mid(Description, CantColDesc + 1, CantColDesc))
                End If

            Next

            If Tot_Recargo > 0 Then
                MsgRecargo = Format(prRec, "00.00")
                totgen = Format(Tot_Recargo, IdBsFormat)
                iva1 = Format(1, "00000.000")
                ' "d0" registers the service charge as an exempt credit-note item of quantity 1,
                ' before the "3" subtotal.
                lexresp = Impr_thfka.SendCmd("d0" + Replace(Replace(totgen, ",", ""), ".", "") + Replace(Replace(iva1, ",", ""), ".", "") + "SERVICIO (" + MsgRecargo + " %)")
                Thread.Sleep(50)
            End If
            'Impresion Resumen Desc.-Rec.-Iva-Total Tax
            lexresp = Impr_thfka.SendCmd("3")
            Thread.Sleep(50)
            If Not lexresp Then
                BIO_CancelTR()
                Return False
            End If

            ' Imprimiendo Codigo de Barra solo para la Liberia C# 1.6.0.7
            If fis5 Then
                If SIcodigobarra Then
                    codbarr = BIO_CodigoBarra(PedNum, "y")
                    If codbarr <> "" Then lexresp = Impr_thfka.SendCmd(codbarr)
                End If
            End If
            'FIN Imprimiendo Codigo de Barra solo para la Liberia C# 1.6.0.7

            'Impresion Monto Descuento Global
            If prdes > 0 Then
                strDesc = Format(prdes, "00.00")
                lexresp = Impr_thfka.SendCmd("p-" & Replace(Replace(strDesc, ",", ""), ".", ""))
                Thread.Sleep(50)
                If Not lexresp Then
                    BIO_CancelTR()
                    Return (False)
                End If
            End If

            '--Impresión Mensaje
            If mensajeNuevo.Length > 2 Then
                j = j + 1
                ' Unlike the sales receipt, this prints mensajeNuevo itself, numbered from 01 by
                ' j.
                lexresp = Impr_thfka.SendCmd("i" & Format(j, "00") & Microsoft.VisualBasic.Left(mensajeNuevo, CantCol))
            End If

            '-- Generar un Cierre de Tipo 01 
            If Cond_pago Then
                lexresp = Impr_thfka.SendCmd("111")
                Thread.Sleep(50)
                If Not lexresp Then
                    BIO_CancelTR()
                    Return (False)
                End If
            Else
                'Lee los Modo de Pagos
                If BIO_MediosdePagos(det_Pago, OtroLoco, Mipago1, MontoApagar) = False Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            ' Leemos el status de la impresora para conocer su estado
            If PFNerror = False Then
                Return True
            Else
                Flag = BIO_GetReadStatus()
                Flag = Flag Or BIO_StatusEstado() ' Obtenemos el estado de memoria Fiscal
                If Flag Then BIO_CancelTR()
                Return False
            End If

        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try

    End Function
#End Region

End Class
