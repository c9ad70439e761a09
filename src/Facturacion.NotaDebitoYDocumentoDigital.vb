' Prints or exports a debit note, and issues numbered digital invoices, credit notes and debit
' notes, for the partial Facturacion class. NDBMake copies its arguments into class-level buffers
' and fields. It then picks an output by the ImpresoraGlobal name, takes a number from counter "c"
' when none is given, and either prints through an attached PrintPage handler or passes the same
' fields to the PDF or XML writer. Docs_DigfactureCOL numbers a document the same way and hands it
' to DfactureCOL.FacturarcDig. ValPrinter decides whether an assigned printer name can be used.
Imports System.IO.Ports
Imports iTextSharp.text
Imports System.Text
Imports MySql.Data.MySqlClient
Imports System.Xml
Imports System.Net.Mail
Imports System.Text.Encoding
Imports System.Web
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Globalization.CultureInfo
Imports System.Drawing


Imports System.Text.UTF8Encoding
Imports System.ServiceModel
Imports TfhkaNet.IF.VE
Imports TfhkaNet.IF
Imports System.Security.Cryptography
Imports System.Windows.Forms
Partial Public Class Facturacion




#Region "Super funciones para todas las facturas"
    ''' <summary>
    ''' Returns True when every copy printed or the file writer reported success. It returns False
    ''' on an exception or a writer failure, and also for an output name that no Case matches.
    ''' </summary>
    Public Function NDBMake(ByVal nrft As Integer, ByVal ImpresoraGlobal As String, ByVal ImpresoraAsignada As String, ByVal det_Pago As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal icorreo As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal HoraEmision As String,
                           ByVal vendedor As String, ByVal comopague As String, ByVal Mipago As Double, ByVal mensajeNuevo As String, ByVal PedNum As String,
                      ByVal b1a As Double, ByVal b2a As Double, ByVal b3a As Double, ByVal b4a As Double, ByVal bea As Double,
                      ByVal i1a As Double, ByVal i2a As Double, ByVal i3a As Double, ByVal i4a As Double,
                      ByVal NdocAfectado As String, ByVal fechafect As String, ByVal chupe As Boolean) As Boolean
        ' Document type 2 is the same value passed as the document-type argument to PDFDocFiscal
        ' and XmlDocFiscal below.
        eTipoDoc = 2

        ' Layout settings are keyed by "LE" plus the output name. When that key cannot be opened,
        ' the "LE" defaults are loaded instead, so the fields read later still hold values.
        If Abre_conf_Fact("LE" + ImpresoraGlobal) = False Then
            CargardefaultVal("LE")
        End If

        ' Val turns non-numeric template text into 0, so CInt never fails here. Blank or text in
        ' t3 gives maxItems = 0.
        maxItems = CInt(Val(plantilla.t3.Value))
        ' Item counters and the drawing cursor are reset on every call, with the vertical start at
        ' 20, so layout never continues from the previous document.
        ItemsImpresos = 0
        ItemsActuales = 0
        CorX = 0
        Cory = 20

        Encabeza1 = True

        objtt = Obji
        ' Each StringBuilder is cleared with Length = 0 before Append. Without that, text from the
        ' previous document would be prefixed to this one.
        det_pago1.Length = 0
        det_pago1.Append(det_Pago)
        clinti1.Length = 0
        Dim Demo As String = ""
        ' Outside licensed mode (ltrue False) the client name is marked. For example, "cliente x"
        ' becomes "DEMO CLIENTE X", because the prefix is added before the name is upper-cased.
        If ltrue = False Then
            Demo = "DEMO "
        End If
        clinti1.Append(Demo + clinti.ToUpper())
        cii1.Length = 0
        cii1.Append(cii)
        diri1.Length = 0
        diri1.Append(diri)
        tili1.Length = 0
        tili1.Append(tili)

        FechaEmite1.Length = 0
        FechaEmite1.Append(FechaEmite)
        FechaVence1.Length = 0
        FechaVence1.Append(FechaVence)
        FechaAfecta1.Length = 0
        FechaAfecta1.Append(fechafect)
        HoraEmite1.Length = 0
        HoraEmite1.Append(HoraEmision)


        NdocAfectado1.Length = 0
        NdocAfectado1.Append(NdocAfectado)

        Vendedor1.Length = 0
        Vendedor1.Append(vendedor)
        MontosPagos1.Length = 0

        ' Split replaces the declared array, so the field count comes from comopague itself.
        ' Fields come in pairs: an amount at an even index and, for all but cash, a reference at
        ' the next index. Each amount is compared with 0 after implicit numeric conversion. Each
        ' medium whose amount is positive adds its label, currency, amount and "/ " to
        ' MontosPagos1.
        Dim dc(24) As String
        dc = Split(comopague, "|")
        'EFECTIVO
        If dc(0) > 0 Then
            ' Cash (slot 0, label code 1) carries no reference text.
            MontosPagos1.Append(esther.DevMedioPagoSTR(1) + " " + Mone.ToString + " " + dc(0) + "/ ")
        End If
        'CHEQUES
        If dc(2) > 0 Then
            Dim obts As String = " "
            ' A reference is shown in parentheses only when longer than one character. For
            ' example, dc(2) = "50" and dc(3) = "CH12" append the label for code 2, " (CH12)", the
            ' currency, " 50/ ". An empty or one-character reference leaves a single space
            ' instead.
            If dc(3).Length > 1 Then obts = " (" + dc(3).ToString + ")"
            MontosPagos1.Append(esther.DevMedioPagoSTR(2) + obts + Mone.ToString + " " + dc(2) + "/ ")
        End If
        If dc(4) > 0 Then
            Dim obts As String = " "
            If dc(5).Length > 1 Then obts = " (" + dc(5).ToString + ")"
            MontosPagos1.Append(esther.DevMedioPagoSTR(3) + obts + Mone.ToString + " " + dc(4) + "/ ")
        End If
        'TICKE STICKERS
        If dc(10) > 0 Then
            Dim obts As String = " "
            If dc(11).Length > 1 Then obts = " (" + dc(11).ToString + ")"
            MontosPagos1.Append(esther.DevMedioPagoSTR(6) + obts + Mone.ToString + " " + dc(10) + "/ ")
        End If
        'CREDITO TIENDA
        If dc(12) > 0 Then
            Dim obts As String = " "
            If dc(13).Length > 1 Then obts = " (" + dc(13).ToString + ")"
            MontosPagos1.Append(esther.DevMedioPagoSTR(4) + obts + Mone.ToString + " " + dc(12) + "/ ")
        End If
        'BONO DESCUENTO
        If dc(14) > 0 Then
            Dim obts As String = " "
            If dc(15).Length > 1 Then obts = " (" + dc(15).ToString + ")"
            MontosPagos1.Append(esther.DevMedioPagoSTR(7) + obts + Mone.ToString + " " + dc(14) + "/ ")
        End If
        'PROGRAMA TC
        If dc(16) > 0 Then
            Dim obts As String = " "
            If dc(17).Length > 1 Then obts = " (" + dc(17).ToString + ")"
            MontosPagos1.Append(esther.DevMedioPagoSTR(8) + obts + Mone.ToString + " " + dc(16) + "/ ")
        End If
        'RETENCIONES
        If dc(18) > 0 Then
            Dim obts As String = " "
            If dc(19).Length > 1 Then obts = " (" + dc(19).ToString + ")"
            MontosPagos1.Append(esther.DevMedioPagoSTR(9) + obts + Mone.ToString + " " + dc(18) + "/ ")
        End If
        If dc(22) > 0 Then
            Dim obts As String = " "
            ' This last medium (slot 22, label code 5) adds a space after the closing parenthesis,
            ' which the other mediums do not.
            If dc(23).Length > 1 Then obts = " (" + dc(23).ToString + ") "
            MontosPagos1.Append(esther.DevMedioPagoSTR(5) + obts + Mone.ToString + " " + dc(22) + "/ ")
        End If
        mensajeNuevo1.Length = 0
        mensajeNuevo1.Append(mensajeNuevo)
        icorreo1.Length = 0
        icorreo1.Append(icorreo)

        montoSub = SubTotal
        montoApagar1 = MontoApagar
        prdes1 = prdes
        Tot_Desc1 = Tot_Desc
        prRec1 = prRec
        Tot_Recargo1 = Tot_Recargo
        Mipago1 = Mipago
        b1 = b1a
        b2 = b2a
        b3 = b3a
        b4 = b4a
        be = bea
        i1 = i1a
        i2 = i2a
        i3 = i3a
        i4 = i4a
        Cond_pago1 = Cond_pago
        PedNum1 = PedNum
        ' Index of the last row of the item table, read through late binding on objtt. An empty
        ' table gives -1.
        maximoTotal = objtt.Rows.Count - 1

        Dim x As New PrintDocument()
        ControladorImpresion.Usar(x)

        Dim Y As String = ImpresoraGlobal
        ' The name chosen for the layout settings also selects the output. The three ticket cases
        ' differ only in the handler pair and tipoTicket.
        Select Case Y

            Case "Forma Libre Estandar"
                Dim copiasImpresas As Integer = 0
                Try
                    ' All four country branches attach Flegal, so the free-form layout is the same
                    ' for every country code.
                    If MyCodeCountry = 32 Then
                        AddHandler x.PrintPage, AddressOf Flegal
                    ElseIf MyCodeCountry = 170 Then
                        AddHandler x.PrintPage, AddressOf Flegal
                    ElseIf MyCodeCountry = 862 Then
                        AddHandler x.PrintPage, AddressOf Flegal
                    Else
                        AddHandler x.PrintPage, AddressOf Flegal
                    End If
                    ' Zero means "assign a number": the next value is taken from counter "c". Any
                    ' other nrft is reused as the note number and the counter is left unchanged.
                    If nrft = 0 Then
                        NDebitogeneral = AumentarNumbers("c")
                    Else
                        NDebitogeneral = Val(nrft)
                    End If

                    ' The loop runs from 0 to ncopias1 inclusive, so ncopias1 = 1 prints two
                    ' copies. copiasImpresas counts only copies whose Print call returned.
                    For i As Integer = 0 To ncopias1
                        ' The assigned printer is used only when ValPrinter finds it installed.
                        ' Otherwise the PrintDocument keeps the system default printer.
                        If ValPrinter(ImpresoraAsignada) = True Then
                            x.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If
                        x.Print()
                        copiasImpresas += 1
                    Next
                    Return True
                Catch ex As Exception
                    ' A counter-drawn number is given back only when no copy has printed yet.
                    If nrft = 0 AndAlso copiasImpresas = 0 Then DisminuirNumbers("c")
                    MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    Return False
                End Try
            Case "Ticket Extendido"
                ' Ticket Extendido and the 40-character ticket both use tipoTicket 4.
                tipoTicket = 4
                Dim copiasImpresas As Integer = 0
                Try
                    If MyCodeCountry = 32 Then
                        AddHandler x.PrintPage, AddressOf FlegalTicket_VE
                    ElseIf MyCodeCountry = 170 Then
                        ' Only country code 170 gets the _CO ticket handler. Codes 32, 862 and
                        ' every other code get _VE.
                        AddHandler x.PrintPage, AddressOf FlegalTicket_CO
                    ElseIf MyCodeCountry = 862 Then
                        AddHandler x.PrintPage, AddressOf FlegalTicket_VE
                    Else
                        AddHandler x.PrintPage, AddressOf FlegalTicket_VE
                    End If
                    If nrft = 0 Then
                        NDebitogeneral = AumentarNumbers("c")
                    Else
                        NDebitogeneral = Val(nrft)
                    End If

                    For i As Integer = 0 To ncopias1
                        If ValPrinter(ImpresoraAsignada) = True Then x.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        x.Print()
                        copiasImpresas += 1
                    Next
                    Return True
                Catch ex As Exception
                    If nrft = 0 AndAlso copiasImpresas = 0 Then DisminuirNumbers("c")
                    MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    Return False
                End Try
                'SF 40 Car
            Case "Ticket Extendido SF 40 Car"
                tipoTicket = 4
                Dim copiasImpresas As Integer = 0
                Try
                    If MyCodeCountry = 32 Then
                        AddHandler x.PrintPage, AddressOf FlegalTicket_SF_VE
                    ElseIf MyCodeCountry = 170 Then
                        AddHandler x.PrintPage, AddressOf FlegalTicket_SF_CO
                    ElseIf MyCodeCountry = 862 Then
                        AddHandler x.PrintPage, AddressOf FlegalTicket_SF_VE
                    Else
                        AddHandler x.PrintPage, AddressOf FlegalTicket_SF_VE
                    End If
                    If nrft = 0 Then
                        NDebitogeneral = AumentarNumbers("c")
                    Else
                        NDebitogeneral = Val(nrft)
                    End If

                    For i As Integer = 0 To ncopias1
                        If ValPrinter(ImpresoraAsignada) = True Then x.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        x.Print()
                        copiasImpresas += 1
                    Next
                    Return True
                Catch ex As Exception
                    If nrft = 0 AndAlso copiasImpresas = 0 Then DisminuirNumbers("c")
                    MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    Return False
                End Try
                'SF 30
            Case "Ticket Extendido SF 30 Car"
                ' The 30-character ticket attaches the same SF handlers as the 40-character one
                ' and differs only by tipoTicket 5.
                tipoTicket = 5
                Dim copiasImpresas As Integer = 0
                Try
                    If MyCodeCountry = 32 Then
                        AddHandler x.PrintPage, AddressOf FlegalTicket_SF_VE
                    ElseIf MyCodeCountry = 170 Then
                        AddHandler x.PrintPage, AddressOf FlegalTicket_SF_CO
                    ElseIf MyCodeCountry = 862 Then
                        AddHandler x.PrintPage, AddressOf FlegalTicket_SF_VE
                    Else
                        AddHandler x.PrintPage, AddressOf FlegalTicket_SF_VE
                    End If
                    If nrft = 0 Then
                        NDebitogeneral = AumentarNumbers("c")
                    Else
                        NDebitogeneral = Val(nrft)
                    End If

                    For i As Integer = 0 To ncopias1
                        If ValPrinter(ImpresoraAsignada) = True Then x.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        x.Print()
                        copiasImpresas += 1
                    Next
                    Return True
                Catch ex As Exception
                    If nrft = 0 AndAlso copiasImpresas = 0 Then DisminuirNumbers("c")
                    MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    Return False
                End Try
            Case "Documento Virtual en PDF"
                Try

                    If nrft = 0 Then
                        NDebitogeneral = AumentarNumbers("c")
                    Else
                        NDebitogeneral = Val(nrft)
                    End If

                    ' The file is written under RGlobaL & Empfolder & "Clientes\" as NDB followed
                    ' by the note number, for example NDB125.pdf. Document type 2 and the two
                    ' fixed zeros are passed with it.
                    Dim xpdf As New dPdf
                    ' The drawn number is given back when PDFDocFiscal returns False or throws.
                    If xpdf.PDFDocFiscal(RGlobaL & Empfolder & "Clientes\NDB" & NDebitogeneral & ".pdf",
                                        NDebitogeneral, NControlft, 2, objtt, montoSub,
                                        montoApagar1, prdes1, Tot_Desc, prRec1,
                                        Tot_Recargo1, Cond_pago1.ToString, clinti1.ToString,
                                         cii1.ToString, diri1.ToString, tili1.ToString, FechaEmite1.ToString,
                                        FechaVence1.ToString, Vendedor1.ToString, "", "", MontosPagos1.ToString, Mipago1, mensajeNuevo1.ToString,
                                         PedNum1, b1, b2, b3, be, i1, i2, i3, i4, Mone.ToString, 0, 0, NdocAfectado1.ToString, FechaAfecta1.ToString) = True Then
                        ' The success message shows only the first 40 characters of the folder
                        ' path, followed by "...".
                        MsgBox("Documento PDF Satisfactorio en Ruta (" & Microsoft.VisualBasic.Left(RGlobaL & Empfolder & "Clientes\", 40) & "...)", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Documento satisfactorio")

                        Return True
                    Else
                        If nrft = 0 Then DisminuirNumbers("c")
                        Return False
                    End If
                Catch ex As Exception
                    If nrft = 0 Then DisminuirNumbers("c")
                    MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    Return False

                End Try
            Case "Documento Virtual en XML"
                Try

                    If nrft = 0 Then
                        NDebitogeneral = AumentarNumbers("c")
                    Else
                        NDebitogeneral = Val(nrft)
                    End If

                    ' The XML branch passes exactly the arguments of the PDF branch; only the
                    ' writer and the file extension differ. A drawn number is returned to counter
                    ' "c" on failure in the same way.
                    Dim xXml As New Xml_docs
                    If xXml.XmlDocFiscal(RGlobaL & Empfolder & "Clientes\NDB" & NDebitogeneral & ".xml",
                                        NDebitogeneral, NControlft, 2, objtt, montoSub,
                                        montoApagar1, prdes1, Tot_Desc, prRec1,
                                        Tot_Recargo1, Cond_pago1.ToString, clinti1.ToString,
                                         cii1.ToString, diri1.ToString, tili1.ToString, FechaEmite1.ToString,
                                        FechaVence1.ToString, Vendedor1.ToString, "", "", MontosPagos1.ToString, Mipago1, mensajeNuevo1.ToString,
                                         PedNum1, b1, b2, b3, be, i1, i2, i3, i4, Mone.ToString, 0, 0, NdocAfectado1.ToString, FechaAfecta1.ToString) = True Then
                        MsgBox("Documento XML Satisfactorio en Ruta (" & Microsoft.VisualBasic.Left(RGlobaL & Empfolder & "Clientes\", 40) & "...)", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Documento satisfactorio")

                        Return True
                    Else
                        If nrft = 0 Then DisminuirNumbers("c")
                        Return False
                    End If
                Catch ex As Exception
                    If nrft = 0 Then DisminuirNumbers("c")
                    MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    Return False

                End Try
            ' An unmatched output name draws no number. The function ends without a Return, so
            ' Visual Basic returns the Boolean default, False.
            Case Else

        End Select

    End Function

    ''' <summary>
    ''' Issues a digital document whose type Doctipo selects. It numbers it, records the number in
    ''' the matching class-level field, and returns whatever FacturarcDig reports. Only the
    ''' parameters listed in that call are forwarded.
    ''' </summary>
    Function Docs_DigfactureCOL(ByVal Doctipo As Integer, ByVal nrft As String, ByVal ImpresoraGlobal As String, ByVal ImpresoraAsignada As String, ByVal det_Pago As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal icorreo As String, ByVal itipocon As String, ByVal FechaEmite As String, ByVal FechaVence As String,
                              ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String,
                               ByVal Mipago As Double, ByVal mensajeNuevo As String, ByVal PedNum As String,
                           ByVal b1a As Double, ByVal b2a As Double, ByVal b3a As Double, ByVal bea As Double,
                           ByVal i1a As Double, ByVal i2a As Double, ByVal i3a As Double, ByVal i4a As Double,
                           ByVal uuid As String, ByVal motivo As String,
                           ByVal AdjuntaFile As String, Optional ByVal NdocAfecta As String = "", Optional ByVal NfechaAfecta As String = "") As Boolean ' uuid, motivo (solo para Notas Creditos)
        Dim digital As New DfactureCOL
        ' Invoices, credit and debit notes take their own counter (a, b, c) and number, as FCTMake,
        ' NCDMake and NDBMake do; a note names the invoice it affects.
        Dim numero As Integer = If(nrft = 0, AumentarNumbers("abc"(Doctipo)), CInt(Val(nrft)))
        ' Doctipo 1 stores the number as the credit note, 2 as the debit note, and any other value
        ' as the invoice.
        If Doctipo = 1 Then NCreditoGeneral = numero Else If Doctipo = 2 Then NDebitogeneral = numero Else NFacturaGeneral = numero
        ' A literal 0 is passed between b3a and bea. The affected document's date and number
        ' follow the tax amounts, ahead of motivo and uuid.
        Return digital.FacturarcDig(Doctipo, numero, AdjuntaFile, det_Pago, Obji, SubTotal, MontoApagar, prdes, Tot_Desc, prRec, Tot_Recargo, Cond_pago, clinti, FechaEmite, FechaVence,
                                    vendedor, OtroLoco, Mipago, mensajeNuevo, PedNum, b1a, b2a, b3a, 0, bea, i1a, i2a, i3a, i4a, NfechaAfecta, NdocAfecta, motivo, uuid)
    End Function

    ''' <summary>
    ''' Compares the given name, trimmed, with each installed printer name, trimmed, so " Caja1 "
    ''' matches an installed "Caja1". The matches are counted, and True is returned when at least
    ''' one is found. A blank name matches only a blank installed name.
    ''' </summary>
    Friend Function ValPrinter(ByVal Prntname As String) As Boolean
        Dim i As Int16
        For Each Item As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            If Trim(Prntname) = Trim(Item) Then
                i += 1
            End If
        Next
        If i = 0 Then 'impresora fuera de servicio o desconectada
            Return False
        Else
            Return True
        End If
    End Function

#End Region

End Class
