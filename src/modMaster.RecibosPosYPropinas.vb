' Holds shared helpers for sales, payments and printing: a debt check on a purchase or expense
' record, grid row colouring, character counting, printing of stored POS voucher files, saving and
' reloading a document's payment breakdown, and routing of invoices, credit notes, debit notes and
' tips to the right printer or service. Printer routing is decided by the leading text of the
' printer name. PayProtocolDetails_save writes a breakdown file that PayProtocolDetails_open reads
' back into labels on Emisiones; both must get the same nway, nfile and ndate to reach the same
' file. Both file routines use VB file number 1, so they must not run while something else holds
' that number open.
Imports JalvaFen.Facturacion
Imports System.Text
Imports TfhkaNet.IF
Imports System.IO
Imports JalvaFen.MchSePotocols
Imports System.Management
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Deployment.Application
Partial Module modMaster

    ''' <summary>
    ''' Returns a pipe-separated verdict on paying montocomp against the document whose code is
    ''' bfind. itp 0 reads lista_compras and any other value reads lista_gastos. "F|0" means an
    ''' empty code, no connection or a failed query. Otherwise the first field is "M" or "P", as
    ''' traced below, and only the paid column of the row affects the result.
    ''' </summary>
    Friend Function GetDocCompraDBL(ByVal bfind As String, ByVal itp As Integer, ByVal montocomp As Double) As String
        'itp= recepcion =0, gasto =1

        GetDocCompraDBL = ""

        Dim montopendiente As Double = 0
        Dim montopagado As Double = 0
        Dim RPayRes As String = ""
        Dim montoapagar As Double = 0
        Dim montodevuelto As Double = 0

        ' An empty code is rejected before any connection is opened.
        If bfind = "" Then Return "F|0"

        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then Return "F|0"
        myData = New DataTable
        myCommand.Connection = CoN

        If itp = 0 Then
            myCommand.CommandText = "select Buy_total, buy_pagado from lista_compras where buy_codigo=@bfind;"
        Else
            myCommand.CommandText = "select gbtotal,gpagado from lista_gastos where gref=@bfind;"
        End If
        ' The command object is reused, so parameters left by an earlier query are cleared before
        ' @bfind is bound.
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@bfind", bfind)

        myAdapter.SelectCommand = myCommand
        'Calculo de la Deuda

        'Buscar el numero de documento
        'Calcular el pendiente por pagar
        Try
            myAdapter.Fill(myData)

            ' If no row matches, both amounts stay 0, so a positive montocomp yields
            ' "M|0|montocomp".
            If myData.Rows.Count > 0 Then
                If itp = 0 Then
                    montopendiente = myData.Rows(0).Item("Buy_total").ToString
                    montopagado = myData.Rows(0).Item("Buy_pagado").ToString

                Else
                    montopendiente = myData.Rows(0).Item("gbtotal").ToString
                    montopagado = myData.Rows(0).Item("gpagado").ToString
                End If

            End If
            CN_Close(CoN)
            ' A negative paid amount is treated as nothing paid.
            If montopagado < 0 Then montopagado = 0
            montoapagar = 0
            montodevuelto = 0
            ' Example: montocomp 100 with 30 paid gives montoapagar 70 and montodevuelto 100 - 70
            ' = 30, so "M|30|70". If montocomp does not exceed the paid amount, for example 20
            ' against 30, the result is "P|20|0". Amounts become text under the current culture,
            ' so the decimal separator depends on machine settings.
            If montocomp > montopagado Then
                montoapagar = (montocomp) - (montopagado)
                montodevuelto = montocomp - montoapagar
                RPayRes = "M" & "|" & montodevuelto & "|" & montoapagar
            Else
                RPayRes = "P" & "|" & montocomp & "|" & 0
            End If

            Return RPayRes
        Catch ex As Exception
            CN_Close(CoN)
            Return "F|0"
        End Try

    End Function
    ''' <summary>
    ''' Paints the background of every cell in row nfilas with cosa1. A bad row index or grid error
    ''' is swallowed, and any cells already painted keep their new colour.
    ''' </summary>
    Friend Sub ColorearUnaLinea(spp As DataGridView, nfilas As Integer, cosa1 As Color)
        Try
            Dim i As Integer
            Dim ua As System.Drawing.Color
            For i = 0 To spp.ColumnCount - 1 Step 1
                With spp.Item(i, nfilas)
                    .Style.BackColor = cosa1
                End With

            Next
        Catch ex As Exception

        End Try
        Exit Sub
    End Sub

    ''' <summary>
    ''' Counts the characters of etext equal to ncaract; for example, "a|b|c" with "|" gives 2. An
    ''' empty etext gives 0. An ncaract longer than one character never matches, because Mid returns
    ''' a single character.
    ''' </summary>
    Friend Function ChrInStrQty(etext As String, ncaract As String) As Integer

        Dim yb As Integer = 0
        Dim est As Integer

        For est = 0 To etext.Length - 1
            ' Mid is 1-based, hence est + 1 for the 0-based loop counter.
            If Mid(etext, est + 1, 1) = ncaract Then
                yb = yb + 1
            End If
        Next
        Return yb
    End Function


    ''' <summary>
    ''' Prints each stored POS voucher listed in nvaouchers and returns True if at least one
    ''' printed. Entries are separated by "|". The text before an entry's first tab is split on "*",
    ''' and its fifth field holds the voucher file path.
    ''' </summary>
    Friend Function ReciboAllPos(ByVal nvaouchers As String) As Boolean
        Dim yTpg As Integer
        Dim dPR As New MchSePotocols
        Dim codaf() As String
        Dim yer As Boolean
        ' The VPOS configuration is opened first; an empty answer stops the routine before any
        ' voucher is printed.
        Dim sw As String = dPR.AbreConfIniciaVposN(YesVpos)
        Dim yep1 As String = ""
        Dim yep2 As String
        Dim yep3 As String
        Dim yep4() As String
        Dim nbl1() As String

        Dim iswga As Integer

        Dim elT As Integer

        If nvaouchers = "" Then
            Return False
        End If

        If sw = "" Then
            Return False
        End If
        codaf = Split(nvaouchers, "|")
        yTpg = 0
        iswga = 0
        Try
            For elT = 0 To codaf.Length - 1 Step 1
                nbl1 = Split(codaf(elT), vbTab)
                yep1 = nbl1(0)
                yep4 = Split(yep1, "*")
                ' An entry with fewer than five "*" fields throws here, and the Catch then returns
                ' False even if earlier vouchers already printed.
                yep1 = yep4(4)
                yep3 = Replace(yep1, "\\", "\")
                ' The path is stored with doubled backslashes and no drive colon. For example,
                ' "C\\vp\\r1.txt" becomes "C\vp\r1.txt" and then "C:\vp\r1.txt".
                yep3 = Left(yep3, 1) & ":" & Mid(yep3, 2)
                yep2 = yep3

                ' Pfiscal picks the route: Facturacion.ReciboPos when it is False, otherwise
                ' fiscales.Set_RecibosPOS aimed at ImpFact.
                If Pfiscal = False Then
                    Dim YT As New Facturacion
                    iswga = iswga + If(YT.ReciboPos("", yep3), 1, 0)
                Else
                    Dim yT As New fiscales
                    iswga = iswga + If(yT.Set_RecibosPOS(ImpFact.ToString, yep3), 1, 0)
                End If

            Next

            ' iswga counts successful prints, so one success among many failures still returns
            ' True.
            If iswga >= 1 Then
                yer = True
            Else
                yer = False
            End If
            Return yer
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Writes a document's payment breakdown, one encrypted line per element of ndatas, in the form
    ''' index~amount~detail. nway picks the subtree under Cuentas or Ventas as marked below, and
    ''' ndate names the dated subfolder. Returns False and logs through Errores_locales on any write
    ''' error.
    ''' </summary>
    Friend Function PayProtocolDetails_save(ByVal nway As Short, ByVal ndatas() As Double, ByVal ndetalles() As String, ByVal nfile As String, ByVal ante As String, ByVal ndate As String) As Boolean

        Dim nfolder As String = ""
        Dim dir As String
        Dim ybot As Integer
        Dim ent As Integer
        nfolder = (RGlobaL & Empfolder & "Ventas\" & ndate)
        If nway = 1 Then 'Cliente

            nfolder = (RGlobaL & Empfolder & "Cuentas\Cust\" & ndate)

        ElseIf nway = 2 Then 'Proveedor
            nfolder = (RGlobaL & Empfolder & "Cuentas\Prov\" & ndate)

        ElseIf nway = 3 Then 'Empleado (Vales)
            nfolder = (RGlobaL & Empfolder & "Cuentas\Employs\" & ndate)
        Else
            nfolder = (RGlobaL & Empfolder & "Ventas\" & ndate)
        End If

        ' The dated folder is created on demand, so the first save for a date does not fail.
        If My.Computer.FileSystem.DirectoryExists(nfolder) = False Then
            My.Computer.FileSystem.CreateDirectory(nfolder)
        End If

        ' nfile is appended straight after the folder with no separator added.
        ' PayProtocolDetails_open builds the same path, so both must be called with identical
        ' arguments.
        dir = nfolder & nfile & "pinf.pls"
        Try
            ' ndetalles needs at least as many elements as ndatas. A shorter array throws inside
            ' the loop, leaving a partly written file and returning False.
            ent = UBound(ndatas)

            ' Output mode replaces any earlier file for the same document.
            FileOpen(1, dir, OpenMode.Output)

            For ybot = 0 To ent
                ' The key given to EncryptStr must match the one UnEncryptStr uses in
                ' PayProtocolDetails_open, or the lines won't read back.
                PrintLine(1, EncryptStr(ybot & "~" & ndatas(ybot) & "~" & ndetalles(ybot), "1520"))
            Next

            FileClose(1)
            Return True

        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Guardando lista de productos en Ventas " & ante)
            Return False
        Finally
            ' Releases file number 1 when an error interrupted the write.
            FileClose(1)
        End Try

    End Function

    ''' <summary>
    ''' Reads the breakdown that PayProtocolDetails_save wrote for the same nway, nfile and ndate
    ''' and shows it on Emisiones: amounts from slots 1 to 9, details from slots 2 to 6. Returns
    ''' False when the file is absent or unreadable.
    ''' </summary>
    Private Function PayProtocolDetails_open(ByVal nway As Short, ByVal nfile As String, ByVal ante As String, ByVal ndate As String) As Boolean

        Dim nfolder As String = (RGlobaL & Empfolder & "Ventas\" & ndate)
        Dim dir As String
        Dim myarray() As Double
        Dim detalle() As String
        Dim yusa As Integer
        Dim yeo() As String
        Dim eco As String
        If nway = 1 Then
            nfolder = (RGlobaL & Empfolder & "Cuentas\Cust\" & ndate)
        ElseIf nway = 2 Then
            nfolder = (RGlobaL & Empfolder & "Cuentas\Prov\" & ndate)
        ElseIf nway = 3 Then
            nfolder = (RGlobaL & Empfolder & "Cuentas\Employs\" & ndate)
        Else
            nfolder = (RGlobaL & Empfolder & "Ventas\" & ndate)
        End If

        ' The folder is created even on a read, so a lookup for a date with no data still leaves
        ' an empty folder behind.
        If My.Computer.FileSystem.DirectoryExists(nfolder) = False Then
            My.Computer.FileSystem.CreateDirectory(nfolder)
        End If


        dir = nfolder & nfile & "pinf.pls"

        Try


            ' Slots 0 to 12 exist. A line whose index is above 12 throws, and the error is logged
            ' and False returned.
            ReDim myarray(12)
            ReDim detalle(12)
            ' A missing file gives False with nothing logged; the Finally block still runs.
            If My.Computer.FileSystem.FileExists(dir) = False Then Return False

            FileOpen(1, dir, OpenMode.Input)

            Do Until EOF(1)

                eco = UnEncryptStr(LineInput(1), "1520")
                yeo = Split(eco, "~")
                ' The first field of each line is the slot index, so lines may come in any order
                ' and a repeated index overwrites the earlier one. The amount text is converted to
                ' Double on assignment.
                yusa = Val(yeo(0))
                myarray(yusa) = yeo(1)
                detalle(yusa) = yeo(2)
            Loop

            FileClose(1)
            ' Amount slots missing from the file stay 0, and missing detail slots leave their
            ' labels empty.
            Emisiones.lblcash.Text = myarray(1)
            Emisiones.lbltdebit.Text = myarray(2)
            Emisiones.lbltcredit.Text = myarray(3)
            Emisiones.lblotros.Text = myarray(4)
            Emisiones.lblespecial.Text = myarray(5)
            Emisiones.lblcheque.Text = myarray(6)
            Emisiones.lblsaldofav.Text = myarray(7)
            Emisiones.lblreteniva.Text = myarray(8)
            Emisiones.lblretenislr.Text = myarray(9)
            Emisiones.lbldet_tdebit.Text = detalle(2)
            Emisiones.lbldet_tcredit.Text = detalle(3)
            Emisiones.lbldet_otrospagos.Text = detalle(4)
            Emisiones.lbldet_especial.Text = detalle(5)
            Emisiones.lbldet_cheques.Text = detalle(6)

            Return True

        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Abriendo lista de protocolos de pagos " & ante)
            Return False
        Finally
            FileClose(1)
        End Try

    End Function

    ''' <summary>
    ''' Returns True when at least one open form has Name equal to nname, and stays True when
    ''' several match. Any error while walking Application.OpenForms gives False.
    ''' </summary>
    Friend Function ifXFormIsOpen(nname As String) As Boolean
        Dim yseg As Integer = 0
        Try
            Dim i As Integer
            For i = 0 To Application.OpenForms.Count - 1 Step 1
                If Application.OpenForms(i).Name = nname Then
                    yseg = yseg + 1
                End If
            Next
            If yseg > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception

            Return False
        End Try

    End Function

    ''' <summary>
    ''' Sends a sales document to the output chosen by ImpresoraGlobal and returns True only when
    ''' that output reports success. Etipol selects the kind as marked below; any other value sends
    ''' nothing and returns False. nrft of 0 means a new document, and any other number means a
    ''' reprint of that number. There is no Try here, so exceptions from the printing classes reach
    ''' the caller.
    ''' </summary>
    Friend Function StarInvoiceService(ByVal Etipol As Integer, ByVal hojaSeriales As Boolean, ByVal ImpresoraGlobal As String, ByVal nrft As String, ByVal ImpresoraAsignada As String, ByVal det_Pago As String, ByVal Obji As Object,
                                 ByVal ElSubTotal As Double, ByVal ElGranTotal As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double,
                                 ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String,
                                 ByVal diri As String, ByVal tili As String, ByVal icorreo As String, ByVal itipocon As String, ByVal iTipoPer As String, ByVal iIdentifica As String,
                                 ByVal FechaEmite As String, ByVal FechaVence As String, ByVal HoraEmite As String, ByVal Elvendedor As String, ByVal ElTransporte As String,
                                 ByVal LaCajasBul As String, ByVal ValordePagos As String, ByVal TotalPagado As Double, ByVal ElmensajeExtra As String,
                                 ByVal PedNum As Integer, ByVal b1a As Double, ByVal b2a As Double, ByVal b3a As Double, ByVal b4a As Double, ByVal bea As Double, ByVal i1a As Double,
                                 ByVal i2a As Double, ByVal i3a As Double, ByVal i4a As Double, ByVal MoneD As String,
                                 ByVal retencionIva As Double, ByVal retencionislr As Double, ByVal CuponDesc As String, ByVal AdjuntaFile As String, ByVal Coduuid As String,
                                 ByVal NdocAfecta As String, ByVal NfechaAfecta As String, ByVal ElSerialprt As String, ByVal Elmotivo As String, ByVal chupe As Boolean) As Boolean

        Dim BRSA As Boolean
        Dim Q As Integer = 0
        Dim YT As Facturacion
        Dim YTF As fiscales
        ' Q = 2: the document, of kind Etipol, goes to the digital invoice's service, with the
        ' customer as the service reads it and, for a note, the document it affects.
        Dim Digital As Func(Of Boolean) = Function() New Facturacion().Docs_DigfactureCOL(Etipol, nrft, ImpresoraGlobal, ImpresoraAsignada, det_Pago, Obji, ElSubTotal, ElGranTotal, prdes, Tot_Desc, prRec, Tot_Recargo,
                                             Cond_pago, "|||" & diri & "|" & icorreo & "|" & clinti & "|" & If(icorreo = "", "NO", "SI") & "|" & cii & "|CO|" & New Prod_listados().DevContribuyeINT(itipocon) & "|||" & tili & "|" & Split("11 12 13 21 22 31 41 42")(New Prod_listados().DevIdentificaINT(iIdentifica)) & "|" & New Prod_listados().DevjuridicoINT(iTipoPer), cii, diri, tili, icorreo, itipocon, FechaEmite, FechaVence, Elvendedor, ElTransporte, LaCajasBul,
                                             ValordePagos, TotalPagado, ElmensajeExtra, PedNum, b1a, b2a, b3a, bea, i1a, i2a, i3a, i4a, Coduuid, Elmotivo, AdjuntaFile, NdocAfecta, NfechaAfecta)

        BRSA = False

        ' A name starting with "Impresora Fiscal" gives Q = 1. A name starting with "Factura
        ' Digital" gives Q = 2 only for a new document, so a digital reprint keeps Q at 0 and
        ' takes the Facturacion path. Any other name gives Q = 0.
        If Left(ImpresoraGlobal, 16) = "Impresora Fiscal" Then
            Q = 1
        ElseIf Left(ImpresoraGlobal, 15) = "Factura Digital" Then
            If nrft = 0 Then
                Q = 2
            End If
        Else
            Q = 0
        End If

        Select Case Etipol


            Case 0 'Facturas
                If Q = 1 Then
                    YTF = New fiscales
                    PFNerror = False

                    ' Invoices go straight to issuing after this setup call; the date check and
                    ' the PFNerror check are made only for notes.
                    Call YTF.Get_FuncionesPF(ImpresoraGlobal, 0)

                    ' New invoices send the grand total. Reprints also send the subtotal and the
                    ' b1a to i3a amounts under the number in nrft.
                    If nrft = 0 Then
                        If YTF.Set_FacturarPF(ImpresoraGlobal, det_Pago, Obji, ElGranTotal, prdes, Tot_Desc, prRec, Tot_Recargo, b4a, i4a,
                                              Cond_pago, clinti, cii, diri, tili, FechaEmite,
                                              FechaVence, Elvendedor, ElTransporte, LaCajasBul, ValordePagos,
                                              TotalPagado, ElmensajeExtra, "", Val(PedNum)) Then BRSA = True
                    Else
                        If YTF.Set_ReimprimefCT(nrft, ImpresoraGlobal, det_Pago, Obji, ElSubTotal, ElGranTotal, prdes, Tot_Desc, prRec,
                                                Tot_Recargo, b4a, i4a, Cond_pago, clinti, cii, diri, tili,
                                                FechaEmite, FechaVence, Elvendedor,
                                                ElTransporte, LaCajasBul,
                                                ValordePagos, TotalPagado, ElmensajeExtra, Val(PedNum), b1a, b2a, b3a, bea, i1a, i2a, i3a) Then BRSA = True
                    End If

                ElseIf Q = 2 Then
                    'factura digital
                    If Digital() Then BRSA = True

                Else 'Impresora pos u otro tipo

                    ' The Facturacion path takes both printer names, the customer e-mail, the
                    ' issue time and chupe, which the fiscal path does not use.
                    YT = New Facturacion

                    If YT.FCTMake(nrft, ImpresoraGlobal, ImpresoraAsignada, det_Pago, Obji, ElSubTotal, ElGranTotal, prdes, Tot_Desc, prRec,
                                  Tot_Recargo, Cond_pago, clinti, cii, diri, tili, icorreo, FechaEmite, FechaVence, HoraEmite, Elvendedor,
                             ValordePagos, TotalPagado, ElmensajeExtra, PedNum, b1a, b2a, b3a, b4a, bea, i1a, i2a, i3a, i4a, chupe) Then BRSA = True

                End If

            Case 1 'Notas de Credito
                If Q = 1 Then
                    YTF = New fiscales
                    PFNerror = False

                    Call YTF.Get_FuncionesPF(ImpresoraGlobal, Etipol)

                    ' For notes, the printer's date and time must agree with today's; otherwise
                    ' the user is warned and nothing is issued.
                    If YTF.Get_fechayhoraPF(ImpFact.ToString) = False Then

                        MsgBox("¡No coinciden las fecha de la impresora y del día actual!", MsgBoxStyle.Exclamation, "Datos incorrectos")
                        Return False
                    End If

                    ' PFNerror was reset above, so True here comes from the printer calls made
                    ' since then.
                    If PFNerror = True Then

                        MsgBox("No hay comunicación con la Impresora", MsgBoxStyle.Critical, "Impresora Fiscal")

                        Return False
                    End If

                    ' New notes pass the affected document's number and date plus CuponDesc.
                    ' Reprints pass the affected document and the printer serial ElSerialprt.
                    If nrft = 0 Then

                        If YTF.Set_NotaCreditoPF(ImpresoraGlobal, det_Pago, Obji, ElGranTotal, prdes, Tot_Desc, prRec, Tot_Recargo, b4a, i4a,
                                                 Cond_pago, clinti, cii, diri, tili, FechaEmite,
                                                 FechaVence, Elvendedor, ElTransporte, LaCajasBul, ValordePagos,
                                                 TotalPagado, ElmensajeExtra, PedNum, NdocAfecta, NfechaAfecta, CuponDesc) Then BRSA = True
                    Else
                        If YTF.Set_ReimprimeNCD(nrft, ImpresoraGlobal, det_Pago, Obji, ElSubTotal, ElGranTotal, prdes, Tot_Desc, prRec,
                                                Tot_Recargo, b4a, i4a, Cond_pago, clinti, cii, diri, tili,
                                                FechaEmite, FechaVence, Elvendedor,
                                                ElTransporte, LaCajasBul,
                                                ValordePagos, TotalPagado, ElmensajeExtra, PedNum, b1a, b2a, b3a, bea, i1a,
                                                i2a, i3a, NdocAfecta, NfechaAfecta, ElSerialprt) Then BRSA = True
                    End If

                ElseIf Q = 2 Then
                    'factura digital
                    If Digital() Then BRSA = True

                Else 'Impresora pos u otro tipo
                    ' The POS path also passes the affected document's number and date, and
                    ' forwards chupe unchanged.
                    YT = New Facturacion

                    If YT.NCDMake(nrft, ImpresoraGlobal, ImpresoraAsignada, det_Pago, Obji, ElSubTotal, ElGranTotal, prdes, Tot_Desc, prRec,
                                  Tot_Recargo, Cond_pago, clinti, cii, diri, tili, icorreo, FechaEmite, FechaVence, HoraEmite, Elvendedor,
                                  ValordePagos, TotalPagado, ElmensajeExtra, PedNum, b1a, b2a, b3a, b4a, bea, i1a, i2a, i3a, i4a, NdocAfecta,
                                  NfechaAfecta, chupe) Then BRSA = True

                End If

            ' Debit notes follow the same checks and branches as credit notes, using the
            ' debit-note calls.
            Case 2 'notas de debito
                If Q = 1 Then
                    YTF = New fiscales
                    PFNerror = False

                    Call YTF.Get_FuncionesPF(ImpresoraGlobal, Etipol)

                    If YTF.Get_fechayhoraPF(ImpFact.ToString) = False Then

                        MsgBox("¡No coinciden las fecha de la impresora y del día actual!", MsgBoxStyle.Exclamation, "Datos incorrectos")
                        Return False
                    End If

                    If PFNerror = True Then

                        MsgBox("No hay comunicación con la Impresora", MsgBoxStyle.Critical, "Impresora Fiscal")

                        Return False
                    End If

                    If nrft = 0 Then

                        If YTF.Set_NotaDebitoPF(ImpresoraGlobal, det_Pago, Obji, ElGranTotal, prdes, Tot_Desc, prRec, Tot_Recargo, b4a, i4a,
                                                Cond_pago, clinti, cii, diri, tili, FechaEmite,
                                                FechaVence, Elvendedor, ElTransporte, LaCajasBul, ValordePagos,
                                                TotalPagado, ElmensajeExtra, PedNum, NdocAfecta, NfechaAfecta, CuponDesc) Then BRSA = True
                    Else
                        If YTF.Set_ReimprimeNDB(nrft, ImpresoraGlobal, det_Pago, Obji, ElSubTotal, ElGranTotal, prdes, Tot_Desc, prRec,
                                                Tot_Recargo, b4a, i4a, Cond_pago, clinti, cii, diri, tili,
                                                FechaEmite, FechaVence, Elvendedor,
                                                ElTransporte, LaCajasBul,
                                                ValordePagos, TotalPagado, ElmensajeExtra, PedNum, b1a, b2a, b3a, bea, i1a,
                                                i2a, i3a, NdocAfecta, NfechaAfecta, ElSerialprt) Then BRSA = True

                    End If

                ElseIf Q = 2 Then
                    'factura digital
                    If Digital() Then BRSA = True

                Else 'Impresora pos u otro tipo
                    YT = New Facturacion

                    If YT.NDBMake(nrft, ImpresoraGlobal, ImpresoraAsignada, det_Pago, Obji, ElSubTotal, ElGranTotal, prdes, Tot_Desc, prRec,
                                  Tot_Recargo, Cond_pago, clinti, cii, diri, tili, icorreo, FechaEmite, FechaVence, HoraEmite, Elvendedor,
                                  ValordePagos, TotalPagado, ElmensajeExtra, PedNum, b1a, b2a, b3a, b4a, bea, i1a, i2a, i3a, i4a, NdocAfecta,
                                  NfechaAfecta, chupe) Then BRSA = True
                End If


        End Select

        ' Stays False unless the chosen call reported success.
        Return BRSA


    End Function


    ''' <summary>
    ''' Prints a tip ticket for Totalpropina under nmeson and document ndoc, and returns the printer
    ''' class's own result.
    ''' </summary>
    Friend Function ImprimoPropinas(ByVal ImpresoraAsignada As String, ByVal nmeson As String, ByVal Totalpropina As Double, ByVal fechaemite As String, ByVal ndoc As String) As Boolean
        Dim BRSA As Boolean
        Dim Q As Integer = 0
        Dim YT As Facturacion
        Dim YTF As fiscales

        BRSA = False
        ' Only the "Impresora Fiscal" prefix selects fiscales. Every other name goes to
        ' Facturacion, including a "Factura Digital" printer, so Q = 2 here does not mean digital
        ' as it does in StarInvoiceService.
        If Left(ImpresoraAsignada, 16) = "Impresora Fiscal" Then
            Q = 1
        Else
            Q = 2
        End If

        If Q = 1 Then
            YTF = New fiscales
            Return YTF.SET_PropinaPrint(ImpresoraAsignada, nmeson, Totalpropina, fechaemite, ndoc)

        Else 'Impresora pos u otro tipo
            YT = New Facturacion
            Return YT.PropinaPrint(ImpresoraAsignada, nmeson, Totalpropina, fechaemite, ndoc)

        End If
    End Function


End Module
