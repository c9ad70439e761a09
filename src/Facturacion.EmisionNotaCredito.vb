' Issues a credit note by loading the layout for the chosen output and copying the caller's
' customer, date, payment and total data into class-level fields. It then hands that state to a
' page handler, a PDF writer or an XML writer, chosen by ImpresoraGlobal. The PrintPage handlers
' wired here read those fields and the layout counters as each page prints, so every field is
' filled before Print is called. When nrft is 0, a new number comes from AumentarNumbers("b"c) and
' is given back through DisminuirNumbers when nothing was produced. A nonzero nrft reuses that
' number and leaves the counter alone.
Imports System.Drawing.Printing
Imports System.Text
Imports TfhkaNet.IF
Imports Interop.EpsonFPHostControlX
Imports AxEpsonFPHostControlXLib
Imports Microsoft.Win32


Imports System.Net.Mail

Partial Public Class Facturacion

    'Dim eTipoDoc As Short = 1 '01 factura, 06 nota de credito 05 nota de debito 00 Presupuesto

    Function NCDMake(ByVal nrft As Integer, ByVal ImpresoraGlobal As String, ByVal ImpresoraAsignada As String, ByVal det_Pago As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoApagar As Double, _
                     ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, _
                     ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal icorreo As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal HoraEmision As String, ByVal vendedor As String, ByVal comopague As String, ByVal Mipago As Double, ByVal mensajeNuevo As String, ByVal PedNum As String, ByVal b1a As Double, ByVal b2a As Double, ByVal b3a As Double, ByVal b4a As Double, ByVal bea As Double, ByVal i1a As Double, ByVal i2a As Double, ByVal i3a As Double, ByVal i4a As Double, ByVal NdocAfectado As String, ByVal fechafect As String, ByVal chupe As Boolean) As Boolean
        ' The print handlers title the page as a credit note for 1, as NDBMake sets 2.
        eTipoDoc = 1


        ' Loads the layout saved under "LE" plus the output name; when that load returns False,
        ' the "LE" defaults are loaded instead, so the handlers still have sizes to work with.
        If Abre_conf_Fact("LE" & ImpresoraGlobal) = False Then
            CargardefaultVal("LE")
        End If


        ' The page handlers read these as they lay out rows: maxItems caps the rows per page, the
        ' Items counters track progress across pages, CorX/Cory set the starting position and
        ' Encabeza1 asks for the header. They are reset here so nothing carries over from the
        ' previous document.
        maxItems = Val(plantilla.t3.Value)
        ItemsImpresos = 0
        ItemsActuales = 0
        CorX = 0
        Cory = 20
        Encabeza1 = True

        ' objtt takes the caller's row source; its Rows count is read below to set maximoTotal to
        ' the last row index.
        objtt = Obji

        ' Each StringBuilder field is cleared with Length = 0 before appending, so text from the
        ' previous document never joins this one.
        det_pago1.Length = 0
        det_pago1.Append(det_Pago)

        clinti1.Length = 0
        Dim SONDE As String = ""
        ' When ltrue is False, the customer name is prefixed with "DEMO " on every output.
        If ltrue = False Then SONDE = "DEMO "
        clinti1.Append(SONDE & clinti.ToUpper)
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
        FechaAfecta1.Length = 0 ' FechaAfecta1 aun no se define que sera
        FechaAfecta1.Append(fechafect)
        HoraEmite1.Length = 0
        HoraEmite1.Append(HoraEmision)
        NdocAfectado1.Length = 0
        NdocAfectado1.Append(NdocAfectado)

        Vendedor1.Length = 0
        Vendedor1.Append(vendedor)

        ' comopague holds fields split on "|", where an amount sits at an even index and its
        ' detail at the next odd index. Only indexes 0, 2, 4, 10, 12, 14, 16, 18 and 22 are read
        ' as amounts. The string therefore needs at least 23 fields, or 24 when arr(22) is above
        ' zero, and each amount read must convert to a number for the > 0 test.
        MontosPagos1.Length = 0
        Dim arr(24) As String
        Dim wp As String = ""
        arr = Split(comopague, "|")
        ' The first amount has no detail field and is written with medium code 1.
        If arr(0) > 0 Then
            MontosPagos1.Append(esther.DevMedioPagoSTR(1) & " " & Mone.ToString & " " & arr(0) & "/ ")
        End If
        ' Example: arr(2) = "50" and arr(3) = "1234" append DevMedioPagoSTR(2) & " (1234)" & Mone
        ' & " 50/ ". A detail that is empty or one character long leaves wp as a single space.
        If arr(2) > 0 Then
            wp = " "
            If arr(3).Length > 1 Then
                wp = " (" + arr(3).ToString + ")"
            End If
            MontosPagos1.Append(esther.DevMedioPagoSTR(2) & wp & Mone.ToString & " " & arr(2) & "/ ")
        End If
        If arr(4) > 0 Then
            wp = " "
            If arr(5).Length > 1 Then
                wp = " (" + arr(5).ToString + ")"
            End If
            MontosPagos1.Append(esther.DevMedioPagoSTR(3) & wp & Mone.ToString & " " & arr(4) & "/ ")
        End If
        ' The medium code passed to DevMedioPagoSTR does not follow array order: index 10 maps to
        ' 6, 12 to 4, 14 to 7, 16 to 8, 18 to 9 and 22 to 5.
        If arr(10) > 0 Then
            wp = " "
            If arr(11).Length > 1 Then
                wp = " (" + arr(11).ToString + ")"
            End If
            MontosPagos1.Append(esther.DevMedioPagoSTR(6) & wp & Mone.ToString & " " & arr(10) & "/ ")
        End If
        If arr(12) > 0 Then
            wp = " "
            If arr(13).Length > 1 Then
                wp = " (" + arr(13).ToString + ")"
            End If
            MontosPagos1.Append(esther.DevMedioPagoSTR(4) & wp & Mone.ToString & " " & arr(12) & "/ ")
        End If
        If arr(14) > 0 Then
            wp = " "
            If arr(15).Length > 1 Then
                wp = " (" + arr(15).ToString + ")"
            End If
            MontosPagos1.Append(esther.DevMedioPagoSTR(7) & wp & Mone.ToString & " " & arr(14) & "/ ")
        End If
        If arr(16) > 0 Then
            wp = " "
            If arr(17).Length > 1 Then
                wp = " (" + arr(17).ToString + ")"
            End If
            MontosPagos1.Append(esther.DevMedioPagoSTR(8) & wp & Mone.ToString & " " & arr(16) & "/ ")
        End If
        If arr(18) > 0 Then
            wp = " "
            If arr(19).Length > 1 Then
                wp = " (" + arr(19).ToString + ")"
            End If
            MontosPagos1.Append(esther.DevMedioPagoSTR(9) & wp & Mone.ToString & " " & arr(18) & "/ ")
        End If
        If arr(22) > 0 Then
            wp = " "
            If arr(23).Length > 1 Then
                ' This branch's detail ends with an extra space before the currency, unlike the
                ' others.
                wp = " (" + arr(23).ToString + ") "
            End If
            MontosPagos1.Append(esther.DevMedioPagoSTR(5) & wp & Mone.ToString & " " & arr(22) & "/ ")
        End If

        mensajeNuevo1.Length = 0
        mensajeNuevo1.Append(mensajeNuevo)

        icorreo1.Length = 0
        icorreo1.Append(icorreo)

        ' These totals and the b/i amounts become fields read by the page handlers and by the PDF
        ' and XML writers, which take them from the fields rather than from the parameters.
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

        ' ojo con esto demonios carajo que
        maximoTotal = objtt.Rows.Count - 1


        ' A new PrintDocument per call means the PrintPage handlers added below never pile up from
        ' earlier calls.
        Dim Prt1 As New System.Drawing.Printing.PrintDocument
        ControladorImpresion.Usar(Prt1)

        ' An output name matched by no case falls to Case Else, which does nothing. The function
        ' then returns its default False without taking a number.
        Select Case ImpresoraGlobal

            Case "Forma Libre Estandar"

                ' copiasImpresas counts finished Print calls, so the catch block can tell whether
                ' a numbered document already exists.
                Dim copiasImpresas As Integer = 0
                Try

                    ' Every country code wires the same Flegal handler in this branch.
                    If MyCodeCountry = 32 Then

                        AddHandler Prt1.PrintPage, AddressOf Flegal

                    ElseIf MyCodeCountry = 170 Then

                        AddHandler Prt1.PrintPage, AddressOf Flegal
                    ElseIf MyCodeCountry = 862 Then

                        AddHandler Prt1.PrintPage, AddressOf Flegal
                    Else

                        AddHandler Prt1.PrintPage, AddressOf Flegal
                    End If

                    ' nrft 0 takes the next number from the "b" counter; any other value reprints
                    ' the credit note under that number.
                    If nrft = 0 Then

                        NCreditoGeneral = AumentarNumbers("b"c)
                    Else
                        NCreditoGeneral = Val(nrft)
                    End If

                    ' The loop runs ncopias1 + 1 times; with ncopias1 = 1, two copies print.
                    For ik = 0 To ncopias1

                        ' If the assigned printer fails ValPrinter, the copy goes to the printer
                        ' the document already has.
                        If ValPrinter(ImpresoraAsignada) = True Then
                            Prt1.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If
                        Prt1.Print()
                        copiasImpresas += 1
                    Next

                    NCDMake = True
                    Exit Function
                Catch ex As Exception
                    ' The number is given back only when this call took it and no copy printed.
                    ' Once a copy exists, its number stays used.
                    If nrft = 0 AndAlso copiasImpresas = 0 Then

                        DisminuirNumbers("b"c)
                    End If

                    MsgBox("No se puede imprimir" & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    NCDMake = False
                End Try

            Case "Ticket Extendido"

                ' tipoTicket tells the ticket handlers which layout to use: 2 here and for the
                ' 40-character form, 3 for the 30-character form.
                tipoTicket = 2

                Dim copiasImpresas As Integer = 0
                Try

                    ' Country code 170 gets the _CO handler; 32, 862 and every other code get the
                    ' _VE handler.
                    If MyCodeCountry = 32 Then

                        AddHandler Prt1.PrintPage, AddressOf FlegalTicket_VE

                    ElseIf MyCodeCountry = 170 Then

                        AddHandler Prt1.PrintPage, AddressOf FlegalTicket_CO
                    ElseIf MyCodeCountry = 862 Then

                        AddHandler Prt1.PrintPage, AddressOf FlegalTicket_VE
                    Else

                        AddHandler Prt1.PrintPage, AddressOf FlegalTicket_VE
                    End If

                    If nrft = 0 Then

                        NCreditoGeneral = AumentarNumbers("b"c)
                    Else
                        NCreditoGeneral = Val(nrft)
                    End If

                    For ik = 0 To ncopias1

                        If ValPrinter(ImpresoraAsignada) = True Then
                            Prt1.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If
                        Prt1.Print()
                        copiasImpresas += 1
                    Next
                    NCDMake = True
                    Exit Function

                Catch ex As Exception

                    ' Same rule as the free-form case: the counter is only rolled back when this
                    ' call took the number and nothing was printed.
                    If nrft = 0 AndAlso copiasImpresas = 0 Then

                        DisminuirNumbers("b"c)
                    End If

                    MsgBox("No se puede imprimir" & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    NCDMake = False

                End Try

            Case "Ticket Extendido SF 40 Car"

                tipoTicket = 2

                Dim copiasImpresas As Integer = 0
                Try

                    ' Same country split as the plain ticket, using the SF handlers.
                    If MyCodeCountry = 32 Then

                        AddHandler Prt1.PrintPage, AddressOf FlegalTicket_SF_VE

                    ElseIf MyCodeCountry = 170 Then

                        AddHandler Prt1.PrintPage, AddressOf FlegalTicket_SF_CO
                    ElseIf MyCodeCountry = 862 Then

                        AddHandler Prt1.PrintPage, AddressOf FlegalTicket_SF_VE
                    Else

                        AddHandler Prt1.PrintPage, AddressOf FlegalTicket_SF_VE
                    End If

                    If nrft = 0 Then

                        NCreditoGeneral = AumentarNumbers("b"c)
                    Else
                        NCreditoGeneral = Val(nrft)
                    End If

                    For ik = 0 To ncopias1

                        If ValPrinter(ImpresoraAsignada) = True Then
                            Prt1.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If
                        Prt1.Print()
                        copiasImpresas += 1
                    Next
                    NCDMake = True
                    Exit Function

                Catch ex As Exception

                    If nrft = 0 AndAlso copiasImpresas = 0 Then

                        DisminuirNumbers("b"c)
                    End If

                    MsgBox("No se puede imprimir" & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    NCDMake = False

                End Try

            Case "Ticket Extendido SF 30 Car"

                ' Same flow as the 40-character case, with tipoTicket 3.
                tipoTicket = 3
                Dim copiasImpresas As Integer = 0
                Try

                    If MyCodeCountry = 32 Then

                        AddHandler Prt1.PrintPage, AddressOf FlegalTicket_SF_VE

                    ElseIf MyCodeCountry = 170 Then

                        AddHandler Prt1.PrintPage, AddressOf FlegalTicket_SF_CO
                    ElseIf MyCodeCountry = 862 Then

                        AddHandler Prt1.PrintPage, AddressOf FlegalTicket_SF_VE
                    Else

                        AddHandler Prt1.PrintPage, AddressOf FlegalTicket_SF_VE
                    End If

                    If nrft = 0 Then

                        NCreditoGeneral = AumentarNumbers("b"c)
                    Else
                        NCreditoGeneral = Val(nrft)
                    End If

                    For ik = 0 To ncopias1

                        If ValPrinter(ImpresoraAsignada) = True Then
                            Prt1.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                        End If
                        Prt1.Print()
                        copiasImpresas += 1
                    Next

                    NCDMake = True
                    Exit Function

                Catch ex As Exception

                    If nrft = 0 AndAlso copiasImpresas = 0 Then

                        DisminuirNumbers("b"c)
                    End If

                    MsgBox("No se puede imprimir" & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    NCDMake = False

                End Try

            ' The PDF and XML cases write one file instead of printing, so no copies or printer
            ' checks apply.
            Case "Documento Virtual en PDF"
                Try
                    If nrft = 0 Then

                        NCreditoGeneral = AumentarNumbers("b"c)
                    Else
                        NCreditoGeneral = Val(nrft)
                    End If

                    Dim lol As New dPdf

                    ' The file is named NCD plus the number in the customers folder under RGlobaL
                    ' and Empfolder; 1 is passed as the document type code.
                    If lol.PDFDocFiscal(RGlobaL & Empfolder & "Clientes\NCD" & NCreditoGeneral & ".pdf", NCreditoGeneral, NControlft, 1, objtt, montoSub, montoApagar1, prdes1, Tot_Desc, prRec1, Tot_Recargo1, Cond_pago1.ToString, clinti1.ToString, cii1.ToString, diri1.ToString, tili1.ToString, FechaEmite1.ToString, FechaVence1.ToString, Vendedor1.ToString, "", "", MontosPagos1.ToString, Mipago1, mensajeNuevo1.ToString, PedNum1, b1, b2, b3, be, i1, i2, i3, i4, Mone.ToString, 0, 0, NdocAfectado1.ToString, FechaAfecta1.ToString) = True Then

                        ' Left keeps the first 40 characters of the folder path so the message
                        ' stays short.
                        MsgBox("Documento PDF Satisfactorio en Ruta (" & Left(RGlobaL & Empfolder & "Clientes\", 40) & "...)", MsgBoxStyle.Information, "Documento satisfactorio")

                        Return True
                    End If

                    ' A False result from PDFDocFiscal gives the number back, as an exception
                    ' does.
                    If nrft = 0 Then
                        DisminuirNumbers("b"c)
                    End If
                    Return False

                Catch ex As Exception
                    ' Here a newly taken number is given back on any exception, since no count of
                    ' finished files is kept.
                    If nrft = 0 Then

                        DisminuirNumbers("b"c)
                    End If

                    MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    NCDMake = False

                End Try

            Case "Documento Virtual en XML"

                Try
                    If nrft = 0 Then

                        NCreditoGeneral = AumentarNumbers("b"c)
                    Else

                        NCreditoGeneral = Val(nrft)
                    End If

                    Dim miXmL As New Xml_docs

                    ' Takes the same route as the PDF call, writing NCD plus the number with an
                    ' .xml extension into the same folder.
                    If miXmL.XmlDocFiscal(RGlobaL & Empfolder & "Clientes\NCD" & NCreditoGeneral & ".xml", NCreditoGeneral, NControlft, 1, objtt, montoSub, montoApagar1, prdes1, Tot_Desc, prRec1, Tot_Recargo1, Cond_pago1.ToString, clinti1.ToString, cii1.ToString, diri1.ToString, tili1.ToString, FechaEmite1.ToString, FechaVence1.ToString, Vendedor1.ToString, "", "", MontosPagos1.ToString, Mipago1, mensajeNuevo1.ToString, PedNum1, b1, b2, b3, be, i1, i2, i3, i4, Mone.ToString, 0, 0, NdocAfectado1.ToString, FechaVence1.ToString) = True Then

                        MsgBox("Documento XML Satisfactorio en Ruta (" & Left(RGlobaL & Empfolder & "Clientes\", 40) & "...)", MsgBoxStyle.Information, "Documento satisfactorio")

                        NCDMake = True

                        Return True
                    End If

                    ' As with the PDF, a False result gives the number back, as an exception
                    ' does.
                    If nrft = 0 Then
                        DisminuirNumbers("b"c)
                    End If
                    Return False

                Catch ex As Exception
                    ' As in the PDF case, an exception returns a number this call took, then
                    ' reports the error and leaves the result False.
                    If nrft = 0 Then

                        DisminuirNumbers("b"c)
                    End If

                    MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                    NCDMake = False

                End Try

            Case Else

        End Select

    End Function

End Class
