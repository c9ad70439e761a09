' Turns one sale into an invoice in the format named by ImpresoraGlobal: a paper print through a
' PrintDocument with a page handler chosen per format, or a PDF or XML file in the client folder.
' FCTMake first copies every argument into fields of the class and builds the payment summary text
' from the "|"-separated payment string. Only then does it start Print or the preview, so those
' fields are filled before any page handler attached with AddHandler runs. The invoice number
' comes from nrft, or from AumentarNumbers("a") when nrft is 0. DisminuirNumbers("a") gives a
' newly taken number back when the job fails before producing anything.
Imports MySql.Data.MySqlClient
Imports TfhkaNet.IF
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Math
Imports System.Net.Mail
Imports System.Text

Partial Public Class Facturacion
#Region "Variables Publicas movidas"


    'para saber cuando imprimir los totales

#End Region

    Dim eTipoDoc As Short = 0


    ''' <summary>
    ''' Returns True only when every copy was sent to the printer or the PDF or XML call reported
    ''' True. It returns False when output fails, after a preview (EnvioBien is never set there),
    ''' and for a format name not listed in the Select Case. chupe selects preview instead of real
    ''' output for the printed formats. nrft is the invoice number to reuse, or 0 to take a new one.
    ''' </summary>
    Public Function FCTMake(ByVal nrft As String, ByVal ImpresoraGlobal As String, ByVal ImpresoraAsignada As String,
                            ByVal det_Pago As String, ByVal Obji As Object,
                            ByVal SubTotal As Double, ByVal MontoApagar As Double,
                            ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double,
                            ByVal Cond_pago As Boolean,
                            ByVal clinti As String,
                            ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal icorreo As String,
                            ByVal FechaEmite As String,
                            ByVal FechaVence As String,
                            ByVal HoraEmision As String,
                            ByVal vendedor As String,
                            ByVal comopague As String,
                            ByVal Mipago As Double,
                            ByVal mensajeNuevo As String,
                            ByVal PedNum As String,
                            ByVal b1a As Double, ByVal b2a As Double, ByVal b3a As Double, ByVal b4a As Double,
                            ByVal bea As Double,
                            ByVal i1a As Double, ByVal i2a As Double, ByVal i3a As Double, ByVal i4a As Double, ByVal chupe As Boolean) As Boolean


        ' Stays False, the Boolean default, unless a branch below sets it.
        Dim EnvioBien As Boolean
        ' The key is "LE" followed by the format name. When Abre_conf_Fact reports False for that
        ' key, CargardefaultVal("LE") runs instead, so the settings read below always come from
        ' one of the two calls.
        If Abre_conf_Fact("LE" & ImpresoraGlobal) = False Then
            CargardefaultVal("LE")
        End If
        'cantidad maxima de items a imprimir
        maxItems = Val(plantilla.t3.Value)
        ' These counters and the print position are fields, so they are reset on every call.
        ' Otherwise values from an earlier invoice would carry into this one.
        ItemsImpresos = 0 'Cantidad de items impresos.
        ItemsActuales = 0 'cantidad de items por impresión
        CorX = 0
        Cory = 20
        Encabeza1 = True

        'Pasando las variables a privadas del formulario
        'variables para datos
        objtt = Obji

        ' Setting Length to 0 and then appending replaces the builder's content in place. The same
        ' pattern repeats for every text field below, so no text from a previous invoice remains.
        det_pago1.Length = 0
        det_pago1.Append(det_Pago)

        clinti1.Length = 0
        Dim ChkDMO As String = ""
        ' When ltrue is False, the client name is prefixed with "DEMO ". The name is always
        ' upper-cased.
        If ltrue = False Then
            ChkDMO = "DEMO "
        End If
        clinti1.Append(ChkDMO & clinti.ToUpper)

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
        HoraEmite1.Length = 0
        HoraEmite1.Append(HoraEmision)

        Vendedor1.Length = 0
        Vendedor1.Append(vendedor)

        icorreo1.Length = 0
        icorreo1.Append(icorreo)

        ' MontosPagos1 collects one "name detail currency amount/ " entry per payment method with
        ' a positive amount. It is passed as text to the PDF and XML generators.
        MontosPagos1.Length = 0
        Dim conPag() As String
        ReDim conPag(24)
        ' Split replaces the array declared above, so its length comes only from comopague.
        ' Indices up to 23 are read below, so comopague must hold at least 24 "|"-separated fields
        ' or indexing throws.
        conPag = Split(comopague, "|")

        ' The string is compared numerically with 0, so only positive amounts produce an entry.
        ' Slot 0 maps to method 1 and has no detail field.
        If conPag(0) > 0 Then
            MontosPagos1.Append(esther.DevMedioPagoSTR(1) & " " & Mone.ToString & " " & conPag(0) & "/ ")
        End If

        ' From here each amount slot has its detail in the next index, for example 2/3 for method
        ' 2. The detail is shown in parentheses only when it is longer than one character. For
        ' example, conPag(2)="50" and conPag(3)="1234" append the method 2 name, then " (1234)",
        ' then the currency, " 50/ ".
        If conPag(2) > 0 Then
            Dim extra2 As String = " "
            If conPag(3).Length > 1 Then extra2 = " (" & conPag(3).ToString & ")"
            MontosPagos1.Append(esther.DevMedioPagoSTR(2) & extra2 & Mone.ToString & " " & conPag(2) & "/ ")
        End If

        If conPag(4) > 0 Then
            Dim extra As String = " "
            If conPag(5).Length > 1 Then extra = " (" & conPag(5).ToString & ")"
            MontosPagos1.Append(esther.DevMedioPagoSTR(3) & extra & Mone.ToString & " " & conPag(4) & "/ ")
        End If
        ' Slot 10 maps to method 6 but is appended before slot 12 (method 4). The summary
        ' therefore lists methods in slot order, 1,2,3,6,4,7,8,9,5, not by method number.
        If conPag(10) > 0 Then
            Dim extra As String = " "
            If conPag(11).Length > 1 Then extra = " (" & conPag(11).ToString & ")"
            MontosPagos1.Append(esther.DevMedioPagoSTR(6) & extra & Mone.ToString & " " & conPag(10) & "/ ")
        End If
        If conPag(12) > 0 Then
            Dim extra As String = " "
            If conPag(13).Length > 1 Then extra = " (" & conPag(13).ToString & ")"
            MontosPagos1.Append(esther.DevMedioPagoSTR(4) & extra & Mone.ToString & " " & conPag(12) & "/ ")
        End If
        If conPag(14) > 0 Then
            Dim extra As String = " "
            If conPag(15).Length > 1 Then extra = " (" & conPag(15).ToString & ")"
            MontosPagos1.Append(esther.DevMedioPagoSTR(7) & extra & Mone.ToString & " " & conPag(14) & "/ ")
        End If
        If conPag(16) > 0 Then
            Dim extra As String = " "
            If conPag(17).Length > 1 Then extra = " (" & conPag(17).ToString & ")"
            MontosPagos1.Append(esther.DevMedioPagoSTR(8) & extra & Mone.ToString & " " & conPag(16) & "/ ")
        End If
        If conPag(18) > 0 Then
            Dim extra As String = " "
            If conPag(19).Length > 1 Then extra = " (" & conPag(19).ToString & ")"
            MontosPagos1.Append(esther.DevMedioPagoSTR(9) & extra & Mone.ToString & " " & conPag(18) & "/ ")
        End If

        ' Slot 22 is method 5 and is appended last. Its parenthesised detail ends with an extra
        ' space. Indices 1, 6 to 9, 20 and 21 are not read in this function.
        If conPag(22) > 0 Then
            Dim extra As String = " "
            If conPag(23).Length > 1 Then extra = " (" & conPag(23).ToString & ") "
            MontosPagos1.Append(esther.DevMedioPagoSTR(5) & extra & Mone.ToString & " " & conPag(22) & "/ ")
        End If

        mensajeNuevo1.Length = 0
        mensajeNuevo1.Append(mensajeNuevo)

        'variables para Subtotales
        montoSub = SubTotal
        ' Totals, discount and surcharge values are kept in fields next to the text values, so
        ' every output branch below takes the same data.
        montoApagar1 = MontoApagar
        prdes1 = prdes
        Tot_Desc1 = Tot_Desc
        prRec1 = prRec
        Tot_Recargo1 = Tot_Recargo
        Mipago1 = Mipago

        ' The b and i values are copied unchanged into fields. Only the PDF and XML branches pass
        ' them on directly.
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


        ' objtt is late-bound here. Whatever is passed as Obji must expose Rows.Count, and
        ' maximoTotal ends up as the index of its last row.
        PedNum1 = PedNum
        'para saber cuando imprimir los totales
        maximoTotal = objtt.Rows.Count - 1
        Dim CodCiudad As String = ImpresoraGlobal
        ' Each Case is a format name. A name not listed falls to Case Else, which prints nothing,
        ' takes no number and returns False.
        Select Case CodCiudad
            Case "Forma Libre Estandar"
                Dim prn As PrintDocument = New PrintDocument()
                ControladorImpresion.Usar(prn)

                If chupe = False Then
                    Dim copiasImpresas As Integer = 0
                    Try
                        AddHandler prn.PrintPage, AddressOf Flegal
                        ' nrft is a string compared with 0 numerically. A new number is taken only
                        ' for 0; otherwise Val turns nrft into the number to reuse.
                        If nrft = 0 Then
                            NFacturaGeneral = AumentarNumbers("a")
                        Else
                            NFacturaGeneral = Val(nrft)
                        End If

                        ' The loop runs ncopias1 + 1 times. When ValPrinter rejects
                        ' ImpresoraAsignada, the printer name is not set and the document's
                        ' current printer is used.
                        For i = 0 To ncopias1
                            If ValPrinter(ImpresoraAsignada) = True Then
                                prn.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            End If
                            prn.DefaultPageSettings.Landscape = False
                            prn.Print()
                            ' The counter lets the error handler tell whether any copy left before
                            ' the failure.
                            copiasImpresas += 1

                        Next
                        EnvioBien = True

                    Catch ex As Exception

                        ' A newly taken number is handed back only when no copy was printed. Once
                        ' a copy exists, the number stays used.
                        If nrft = 0 AndAlso copiasImpresas = 0 Then
                            DisminuirNumbers("a")
                        End If

                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else 'Imprimir Vista previa
                    Try
                        ' Preview never calls AumentarNumbers. It shows nrft as a number, so a
                        ' preview with nrft 0 takes no invoice number.
                        NFacturaGeneral = Val(nrft)
                        Dim printPreviewDialog1 As New PrintPreviewDialog()
                        Dim printpagesetup As New PageSettings
                        prn.DefaultPageSettings = printpagesetup
                        AddHandler prn.PrintPage, AddressOf Flegal
                        printPreviewDialog1.Document = prn
                        printPreviewDialog1.Document.DefaultPageSettings.Landscape = False
                        printPreviewDialog1.ShowDialog()
                        printPreviewDialog1.Dispose()
                        prn.Dispose()


                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                        ' In a Boolean function, Nothing is returned as False.
                        Return Nothing
                    End Try
                End If

            Case "Ticket Extendido"
                Dim prn As PrintDocument = New PrintDocument()
                ControladorImpresion.Usar(prn)
                ' tipoTicket is 0 for this format and for the 40-character SF format, and 1 for
                ' the 30-character one. The two SF formats attach the same handlers and differ
                ' only in this value.
                tipoTicket = 0
                If chupe = False Then
                    Dim copiasImpresas As Integer = 0
                    Try
                        ' Only MyCodeCountry 170 selects the _CO handler. Every other value,
                        ' including 32 and 862, selects the _VE handler.
                        If MyCodeCountry = 32 Then
                            AddHandler prn.PrintPage, AddressOf FlegalTicket_VE
                        ElseIf MyCodeCountry = 170 Then
                            AddHandler prn.PrintPage, AddressOf FlegalTicket_CO
                        ElseIf MyCodeCountry = 862 Then
                            AddHandler prn.PrintPage, AddressOf FlegalTicket_VE
                        Else
                            AddHandler prn.PrintPage, AddressOf FlegalTicket_VE
                        End If


                        If nrft = 0 Then
                            NFacturaGeneral = AumentarNumbers("a")
                        Else
                            NFacturaGeneral = Val(nrft)
                        End If

                        For i = 0 To ncopias1
                            If ValPrinter(ImpresoraAsignada) = True Then
                                prn.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            End If
                            prn.DefaultPageSettings.Landscape = False
                            prn.Print()
                            copiasImpresas += 1
                        Next
                        EnvioBien = True
                    Catch ex As Exception

                        ' Same hand-back rule as the standard form: a new number is returned only
                        ' when nothing printed.
                        If nrft = 0 AndAlso copiasImpresas = 0 Then
                            DisminuirNumbers("a")
                        End If

                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else 'Imprimir Vista previa
                    Try
                        ' As in the other previews, no number is taken and EnvioBien stays False.
                        ' The handler choice is repeated here because preview and printing attach
                        ' handlers separately.
                        NFacturaGeneral = Val(nrft)
                        Dim printPreviewDialog1 As New PrintPreviewDialog()
                        Dim printpagesetup As New PageSettings
                        prn.DefaultPageSettings = printpagesetup

                        If MyCodeCountry = 32 Then
                            AddHandler prn.PrintPage, AddressOf FlegalTicket_VE
                        ElseIf MyCodeCountry = 170 Then
                            AddHandler prn.PrintPage, AddressOf FlegalTicket_CO
                        ElseIf MyCodeCountry = 862 Then
                            AddHandler prn.PrintPage, AddressOf FlegalTicket_VE
                        Else
                            AddHandler prn.PrintPage, AddressOf FlegalTicket_VE
                        End If

                        printPreviewDialog1.Document = prn
                        printPreviewDialog1.Document.DefaultPageSettings.Landscape = False
                        printPreviewDialog1.ShowDialog()
                        printPreviewDialog1.Dispose()
                        prn.Dispose()


                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                        Return Nothing
                    End Try
                End If

            Case "Ticket Extendido SF 40 Car"
                Dim prn As PrintDocument = New PrintDocument()
                ControladorImpresion.Usar(prn)
                ' Shares the SF handlers with the 30-character format. Only tipoTicket
                ' distinguishes the two.
                tipoTicket = 0
                If chupe = False Then
                    Dim copiasImpresas As Integer = 0
                    Try
                        If MyCodeCountry = 32 Then
                            AddHandler prn.PrintPage, AddressOf FlegalTicket_SF_VE
                        ElseIf MyCodeCountry = 170 Then
                            AddHandler prn.PrintPage, AddressOf FlegalTicket_SF_CO
                        ElseIf MyCodeCountry = 862 Then
                            AddHandler prn.PrintPage, AddressOf FlegalTicket_SF_VE
                        Else
                            AddHandler prn.PrintPage, AddressOf FlegalTicket_SF_VE
                        End If


                        If nrft = 0 Then
                            NFacturaGeneral = AumentarNumbers("a")
                        Else
                            NFacturaGeneral = Val(nrft)
                        End If

                        For i = 0 To ncopias1
                            If ValPrinter(ImpresoraAsignada) = True Then
                                prn.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            End If
                            prn.DefaultPageSettings.Landscape = False
                            prn.Print()
                            copiasImpresas += 1
                        Next
                        EnvioBien = True
                    Catch ex As Exception

                        ' A new number is returned only when no copy printed.
                        If nrft = 0 AndAlso copiasImpresas = 0 Then
                            DisminuirNumbers("a")
                        End If

                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else 'Imprimir Vista previa
                    Try
                        NFacturaGeneral = Val(nrft)
                        Dim printPreviewDialog1 As New PrintPreviewDialog()
                        Dim printpagesetup As New PageSettings
                        prn.DefaultPageSettings = printpagesetup

                        If MyCodeCountry = 32 Then
                            AddHandler prn.PrintPage, AddressOf FlegalTicket_SF_VE
                        ElseIf MyCodeCountry = 170 Then
                            AddHandler prn.PrintPage, AddressOf FlegalTicket_SF_CO
                        ElseIf MyCodeCountry = 862 Then
                            AddHandler prn.PrintPage, AddressOf FlegalTicket_SF_VE
                        Else
                            AddHandler prn.PrintPage, AddressOf FlegalTicket_SF_VE
                        End If
                        printPreviewDialog1.Document = prn
                        printPreviewDialog1.Document.DefaultPageSettings.Landscape = False
                        printPreviewDialog1.ShowDialog()
                        printPreviewDialog1.Dispose()
                        prn.Dispose()


                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                        Return Nothing
                    End Try

                End If
            Case "Ticket Extendido SF 30 Car"
                Dim prn As PrintDocument = New PrintDocument()
                ControladorImpresion.Usar(prn)
                ' tipoTicket 1 marks the 30-character layout. Everything else matches the
                ' 40-character case.
                tipoTicket = 1
                If chupe = False Then
                    Dim copiasImpresas As Integer = 0
                    Try
                        If MyCodeCountry = 32 Then
                            AddHandler prn.PrintPage, AddressOf FlegalTicket_SF_VE
                        ElseIf MyCodeCountry = 170 Then
                            AddHandler prn.PrintPage, AddressOf FlegalTicket_SF_CO
                        ElseIf MyCodeCountry = 862 Then
                            AddHandler prn.PrintPage, AddressOf FlegalTicket_SF_VE
                        Else
                            AddHandler prn.PrintPage, AddressOf FlegalTicket_SF_VE
                        End If
                        If nrft = 0 Then
                            NFacturaGeneral = AumentarNumbers("a")
                        Else
                            NFacturaGeneral = Val(nrft)
                        End If

                        For i = 0 To ncopias1
                            If ValPrinter(ImpresoraAsignada) = True Then
                                prn.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                            End If
                            prn.DefaultPageSettings.Landscape = False
                            prn.Print()
                            copiasImpresas += 1
                        Next
                        EnvioBien = True
                    Catch ex As Exception

                        ' A new number is returned only when no copy printed.
                        If nrft = 0 AndAlso copiasImpresas = 0 Then
                            DisminuirNumbers("a")
                        End If

                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else 'Imprimir Vista previa
                    Try
                        ' Preview again uses nrft without taking a number, so the function returns
                        ' False afterwards.
                        NFacturaGeneral = Val(nrft)
                        Dim printPreviewDialog1 As New PrintPreviewDialog()
                        Dim printpagesetup As New PageSettings
                        prn.DefaultPageSettings = printpagesetup

                        If MyCodeCountry = 32 Then
                            AddHandler prn.PrintPage, AddressOf FlegalTicket_SF_VE
                        ElseIf MyCodeCountry = 170 Then
                            AddHandler prn.PrintPage, AddressOf FlegalTicket_SF_CO
                        ElseIf MyCodeCountry = 862 Then
                            AddHandler prn.PrintPage, AddressOf FlegalTicket_SF_VE
                        Else
                            AddHandler prn.PrintPage, AddressOf FlegalTicket_SF_VE
                        End If
                        printPreviewDialog1.Document = prn
                        printPreviewDialog1.Document.DefaultPageSettings.Landscape = False
                        printPreviewDialog1.ShowDialog()
                        printPreviewDialog1.Dispose()
                        prn.Dispose()


                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                        Return Nothing
                    End Try
                End If

            Case "Documento Virtual en PDF"
                ' Here the number is taken before the Try. Both the False result and an exception
                ' hand a new number back, since no file counts as produced.
                If nrft = 0 Then
                    NFacturaGeneral = AumentarNumbers("a")
                Else
                    NFacturaGeneral = Val(nrft)
                End If

                Dim pdf As New dPdf
                Try
                ' The file is named "Clientes\FCT" plus the invoice number plus ".pdf", under
                ' RGlobaL and Empfolder. It receives the field copies made above, not the raw
                ' arguments, except Tot_Desc.
                If pdf.PDFDocFiscal(RGlobaL & Empfolder & "Clientes\FCT" & NFacturaGeneral & ".pdf", NFacturaGeneral, NControlft, 0, objtt, montoSub, montoApagar1, prdes1, Tot_Desc, prRec1, Tot_Recargo1, Cond_pago1.ToString, clinti1.ToString, cii1.ToString, diri1.ToString, tili1.ToString, FechaEmite1.ToString, FechaVence1.ToString, Vendedor1.ToString, "", "", MontosPagos1.ToString, Mipago1, mensajeNuevo1.ToString, PedNum1, b1, b2, b3, be, i1, i2, i3, i4, Mone.ToString, 0, 0, "", "") = True Then
                    ' The path in the message is cut to its first 40 characters with Left,
                    ' followed by "...".
                    MsgBox("Documento PDF Satisfactorio en Ruta (" & Microsoft.VisualBasic.Left(RGlobaL & Empfolder & "Clientes\", 40) & "...)", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Documento satisfactorio")
                    EnvioBien = True
                Else
                    ' A False result from the generator counts as failure. A new number is handed
                    ' back and no message is shown.
                    If nrft = 0 Then
                        DisminuirNumbers("a")
                    End If
                    EnvioBien = False
                End If
                Catch ex As Exception

                    If nrft = 0 Then
                        DisminuirNumbers("a")
                    End If

                    MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    Return False
                End Try
            Case "Documento Virtual en XML"
                Try
                    ' Unlike the PDF case, the number is taken inside the Try. The handler below
                    ' hands it back when nrft was 0.
                    If nrft = 0 Then
                        NFacturaGeneral = AumentarNumbers("a")
                    Else
                        NFacturaGeneral = Val(nrft)
                    End If
                    Dim XML As New Xml_docs
                    ' Same arguments and naming as the PDF call, with an ".xml" extension and the
                    ' Xml_docs generator.
                    If XML.XmlDocFiscal(RGlobaL & Empfolder & "Clientes\FCT" & NFacturaGeneral & ".xml", NFacturaGeneral, NControlft, 0, objtt, montoSub, montoApagar1, prdes1, Tot_Desc, prRec1, Tot_Recargo1, Cond_pago1.ToString, clinti1.ToString, cii1.ToString, diri1.ToString, tili1.ToString, FechaEmite1.ToString, FechaVence1.ToString, Vendedor1.ToString, "", "", MontosPagos1.ToString, Mipago1, mensajeNuevo1.ToString, PedNum1, b1, b2, b3, be, i1, i2, i3, i4, Mone.ToString, 0, 0, "", "") = True Then
                        MsgBox("Documento XML Satisfactorio en Ruta (" & Microsoft.VisualBasic.Left(RGlobaL & Empfolder & "Clientes\", 40) & "...)", MsgBoxStyle.Information, "Documento satisfactorio")
                        EnvioBien = True
                    Else
                        ' A False result hands a new number back and leaves EnvioBien False.
                        If nrft = 0 Then
                            DisminuirNumbers("a")
                        End If
                        EnvioBien = False
                    End If
                Catch ex As Exception

                    If nrft = 0 Then
                        DisminuirNumbers("a")
                    End If

                    MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    Return False
                End Try
            ' No output and no number change for unknown format names. EnvioBien keeps its False
            ' default.
            Case Else


        End Select

        ' Reached after a successful print, a file result, any preview, or Case Else. Only the
        ' first two can carry True.
        Return EnvioBien

    End Function

End Class
