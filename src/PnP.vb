' Drives a fiscal printer through the main.EpTM object: it opens the port, checks status, runs X
' and Z closes and memory reports, prints fiscal invoices and credit notes, and prints non-fiscal
' documents such as copies, receipts, operator reports, quotes, delivery and tip slips. Fiscal
' documents follow a fixed order: status check through EPCheckPrinter, open, one call per item,
' partial close, free text lines, then total close, with EP_CancelDoc on any failure before the
' close. Non-fiscal documents open with AbrirDNF, add lines with TextoDNF and end with CerrarDNF.
' Shared state such as PFNerror, Pfdate, pftime, the document counters and SerialMaquinaN is
' filled here and read by callers, and EPFunciones must run before EPfechaPrinter compares dates.
Imports System.IO.Ports
Public Class Pnp
    ''' <summary>
    ''' Per-instance text buffer. PNPLegal, PNPLegalNotaCr and PNPLegal300 empty it by setting
    ''' Length to 0 before each document; PNPLegalNotaCr300 does not.
    ''' </summary>
    Dim serialesAdd As New System.Text.StringBuilder

    '****************************************************************************************************************************
    '*********************************************FUNCIONES DE IMPRESION FISCAL PNP**********************************************
    '****************************************************************************************************************************
    Friend Function PNPiniciaPuerto() As Boolean
        Dim MyCom As String
        ' Only the names COM1 to COM6 are mapped to port numbers 1 to 6; any other name falls back
        ' to port 1. The number is held in a String variable and converted when it is assigned to
        ' NPuerto.
        Select Case PFpuerto.ToString
            Case Is = "COM1" : MyCom = 1
            Case Is = "COM2" : MyCom = 2
            Case Is = "COM3" : MyCom = 3
            Case Is = "COM4" : MyCom = 4
            Case Is = "COM5" : MyCom = 5
            Case Is = "COM6" : MyCom = 6
            Case Else : MyCom = 1
        End Select

        Try
            main.EpTM.NPuerto = MyCom
            ' Reading the printer clock is the connection test: the port number is set first, then
            ' LeeFechaHora must succeed. PFNerror ends True on a failed read or an exception and
            ' False on success, so callers can check either the return value or the shared flag.
            If main.EpTM.LeeFechaHora Then '04/06/11 En el lugar de LeeFechayHora
                PFNerror = False
                Return True
            Else
                PFNerror = True
                Return False
            End If
        Catch ex As Exception
            PFNerror = True
            Return False
        End Try
    End Function

    Friend Function EPserialPrinter() As Boolean
        Try
            ' On success the shared SerialMaquinaN builder is emptied and refilled with Resp_3
            ' from the serial query. On failure or an exception it keeps its previous content and
            ' the function returns False.
            If main.EpTM.ObtenerSerial Then
                SerialMaquinaN.Length = 0
                SerialMaquinaN.Append(main.EpTM.Resp_3)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Friend Function EPCheckPrinter() As Boolean
        Try
            ' Two steps: the N status query must succeed, then its Resp_4 code is judged by
            ' EPStatusError, which may also cancel or close a pending document or run a Z close
            ' before answering. Only a True from both steps lets the fiscal document methods open
            ' a document.
            If main.EpTM.Status("N") Then
                If EPStatusError(main.EpTM.Resp_4) Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Friend Function EPStatusError(respPF As String) As Boolean
        ' Maps the status code to go or stop. 00 and 03 pass as they are; 01 cancels the open
        ' fiscal document and 02 closes the open non-fiscal one, then both pass. 04 runs a Z close
        ' but still answers False, so the caller must try again; 08 answers with the Z close
        ' result. 05 and 10 to 14 stop. Any other code reaches End Function and yields the Boolean
        ' default, False.
        Select Case respPF
            Case Is = "00" : Return True
            Case Is = "01" : EP_CancelDoc() : Return True
            Case Is = "02" : main.EpTM.CerrarDNF() : Return True
            Case Is = "03" : Return True
            Case Is = "04"
                MsgBox("Mas de un día desde el último reporte Z." & vbCrLf & "Es necesario realizar un reporte Z", MsgBoxStyle.Exclamation, "Necesario un Reporte Z")
                EPCierreZ()
                Return False 'Requiere un reporte Z
            Case Is = "05" : Return False 'Mas de 24 horas bloqueada.Equipo Bloqueado si no esta conectado a gavetas y a otras maquinas automaticas
            Case Is = "08" : MsgBox("Equipo Bloqueado a la espera de impresión de cierre Z" & vbCrLf & "Debe Reiniciar la Impresora fiscal" & vbCrLf & "Imprima un reporte Z al Reiniciar", MsgBoxStyle.Critical, "Reiniciar equipo") : If EPCierreZ() Then Return True Else Return False
            Case Is = "10" : MsgBox("Error critico. Error en BCC RAM" & vbCrLf & "Es necesaria la intervención del servicio técnico.", MsgBoxStyle.Critical, "SERVICIO TECNICO") : Return False 'ERROR DE MEMORIA DE DATOS BLOQUEO DEL EQUIPO
            Case Is = "11" : MsgBox("Error critico. Error en BCC ROM" & vbCrLf & "Es necesaria la intervención del servicio técnico.", MsgBoxStyle.Critical, "SERVICIO TECNICO") : Return False 'ERROR DE MEMORIA DE DATOS
            Case Is = "12" : MsgBox("Error critico. Error de formato de FECHA en RAM" & vbCrLf & "Es necesaria la intervención del servicio técnico.", MsgBoxStyle.Critical, "SERVICIO TECNICO") : Return False 'ERROR DE MEMORIA DE DATOS
            Case Is = "13" : MsgBox("Error critico. Error de formato de datos al realizar un Z" & vbCrLf & "Es necesaria la intervención del servicio técnico.", MsgBoxStyle.Critical, "SERVICIO TECNICO") : Return False 'ERROR DE MEMORIA DE DATOS
            Case Is = "14" : MsgBox("Error critico. Limite de memoria fiscal" & vbCrLf & "Es necesaria la intervención del servicio técnico.", MsgBoxStyle.Critical, "SERVICIO TECNICO") : Return False 'ERROR DE MEMORIA DE DATOS

        End Select

    End Function
    Friend Function EPCierreZ() As Boolean
        Try
            ' The 700 ms pause follows the close call whatever its result, and the answer is given
            ' only after it. An exception from the call skips the pause and gives False.
            Dim cierre As Boolean = main.EpTM.CierreDiario("Z")
            Threading.Thread.Sleep(700)
            If cierre Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function
    Friend Function EPCierreX() As Boolean
        Try
            ' Works like EPCierreZ with the letter X instead of Z: same pause, same handling of
            ' failure and exceptions.
            Dim cierre As Boolean = main.EpTM.CierreDiario("X")
            Threading.Thread.Sleep(700)
            If cierre Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try

    End Function

    Friend Function EPReport_NuZeta(ByVal zeta1 As String, ByVal zeta2 As String, ByVal cmdoRDEN As String) As Boolean
        Try
            ' Both Z numbers become four-digit strings: "12" becomes "0012", and text with no
            ' leading number becomes "0000" because Val returns 0. Values above 9999 keep all
            ' their digits.
            zeta1 = Format(Val(zeta1), "0000")
            zeta2 = Format(Val(zeta2), "0000")
            Dim reporte As Boolean = main.EpTM.ReporteMemoriaZ(zeta1, zeta2)
            Threading.Thread.Sleep(700)
            If reporte Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox("Ha ocurrido un error", MsgBoxStyle.Information, "Respuesta de Impresora")
            Return False
        End Try

    End Function
    Friend Function EPReport_FechaZeta(ByVal zeta1 As String, ByVal zeta2 As String, ByVal cmdoRDEN As String) As Boolean
        Try
            'Aqui la fecha entra en (ddmmaa) se requiere (aammdd)
            zeta1 = Replace(zeta1, "/", "")
            zeta2 = Replace(zeta2, "/", "")

            ' After the slashes are removed the two-digit groups are swapped end for end:
            ' "25/12/23" becomes "251223" and then "231225". A four-digit year gives the same
            ' result, since "25/12/2023" becomes "25122023" and its last two characters are still
            ' the short year.
            zeta1 = Strings.Right(zeta1, 2) & Mid(zeta1, 3, 2) & Strings.Left(zeta1, 2)
            zeta2 = Strings.Right(zeta2, 2) & Mid(zeta2, 3, 2) & Strings.Left(zeta2, 2)


            ' Unlike EPReport_NuZeta, this report passes cmdoRDEN on to the printer call.
            Dim reporte As Boolean = main.EpTM.ReporteMemoriaFecha(zeta1, zeta2, cmdoRDEN)
            Threading.Thread.Sleep(700)
            If reporte Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox("Ha ocurrido un error", MsgBoxStyle.Information, "Respuesta de Impresora")
            Return False
        End Try

    End Function

    Friend Function EPGavetaRJ11() As Boolean 'AbrirGavetaDinero
        Try
            ' Drawer number 1 is passed. Any failure or exception is reported only as False, with
            ' no message to the operator.
            If main.EpTM.AbrirGavetaDinero(1) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function


    Friend Function EP_CierreParcial() As Boolean
        Try
            ' The partial close ends the item phase. In the fiscal document methods free text
            ' lines are added only after it, and a failure here makes the caller cancel the whole
            ' document.
            Dim relog As String = main.EpTM.CerrarCF_Parcial
            Threading.Thread.Sleep(200)
            If relog Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox("Ha ocurrido un error", MsgBoxStyle.Information, "Respuesta de Impresora")
            Return False
        End Try
    End Function
    Friend Function EP_CierreTotal() As Boolean
        Try
            ' Final close of a fiscal document, followed by a 100 ms pause, the shortest after any
            ' printer call here. The fiscal methods answer a failure here by setting PFNerror,
            ' without a cancel.
            Dim relog As String = main.EpTM.CerrarCF()
            Threading.Thread.Sleep(100)
            If relog Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Private Function EP_CancelDoc() As Boolean
        Try
            ' Cancels the open fiscal document, then pauses 200 ms. It is the common rollback of
            ' every fiscal method when an open, item or partial close fails, EPStatusError calls
            ' it for status 01, and the non-fiscal methods call it from their catch blocks. Every
            ' caller ignores its result.
            Dim cancelado As Boolean = main.EpTM.CancelaCF()
            Threading.Thread.Sleep(200)
            If cancelado Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Private Function EP_AbrirLegal(ByVal nnombre As String, ByVal ncii As String, ByVal tipePrt As Single) As Boolean
        Try

            Dim Abiertile As Boolean
            ' In Visual Basic a String compared with Nothing is also equal when empty, so both a
            ' missing and an empty ID open a document with no customer data. tipePrt 1 allows a
            ' 38-character name and any other value 22; the ID is always cut to 12 characters, and
            ' the five empty strings leave the remaining fields blank.
            If ncii = Nothing Then
                Abiertile = main.EpTM.AbrirCF()
            Else
                If tipePrt = 1 Then

                    Abiertile = main.EpTM.AbrirCF(Strings.Left(Reemp(nnombre), 38), Strings.Left(Reemp(ncii), 12), "", "", "", "", "")

                Else
                    Abiertile = main.EpTM.AbrirCF(Strings.Left(Reemp(nnombre), 22), Strings.Left(Reemp(ncii), 12), "", "", "", "", "")

                End If

            End If

            ' The 500 ms pause follows every open attempt. A refused open always ends in False:
            ' EP_FiscalError only decides whether a message explains the Resp_3 code, and when it
            ' does not know the code execution reaches End Function with the default False.
            Threading.Thread.Sleep(500)
            If Abiertile Then
                Return True
            Else
                If EP_FiscalError(main.EpTM.Resp_3) Then
                    Return False
                End If
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function
    Private Function EP_AbrirDevolucion(ByVal nnombre As String, ByVal ncii As String, ByVal ncomp As String, ByVal nmaq As String, ByVal nfecha As String, ByVal nhora As String, ByVal tipeprt As Single) As Boolean
        Try
            Dim Abiertile As Boolean
            ' A blank ID after trimming opens the document with fixed generic name and ID texts
            ' and ignores nnombre; with an ID present only a blank name is replaced. The last four
            ' arguments, empty in EP_AbrirLegal, here carry "D" and the caller's ncomp, nmaq,
            ' nfecha and nhora.
            If Trim(ncii) = "" Then
                Abiertile = main.EpTM.AbrirCF("No Contribuyente", "No Cont", "D", ncomp, nmaq, nfecha, nhora)
            Else
                If Trim(nnombre) = "" Then nnombre = "No Contribuyente"
                If tipeprt = 1 Then
                    Abiertile = main.EpTM.AbrirCF(Strings.Left(Reemp(nnombre), 38), Strings.Left(Reemp(ncii), 12), "D", ncomp, nmaq, nfecha, nhora)
                Else
                    Abiertile = main.EpTM.AbrirCF(Strings.Left(Reemp(nnombre), 22), Strings.Left(Reemp(ncii), 12), "D", ncomp, nmaq, nfecha, nhora)
                End If
            End If

            ' Failure handling matches EP_AbrirLegal: the pause always runs, and a refused open
            ' yields False whether or not a message is shown.
            Threading.Thread.Sleep(500)
            If Abiertile Then
                Return True
            Else
                If EP_FiscalError(main.EpTM.Resp_3) Then
                    Return False
                End If
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function


    Private Function EP_ItemProd(ByVal nprod As String, ByVal ncanti As String, ByVal nprecio As String, ByVal niva As String) As Boolean
        Try
            Dim Abiertile As Boolean
            ' The description goes through Reemp but is not cut here; callers cut it to the item
            ' width first. Quantity, price and rate arrive as text built by the callers, and the
            ' second argument is fixed at 0.
            Abiertile = main.EpTM.Item(Reemp(nprod), 0, ncanti, nprecio, niva)
            Threading.Thread.Sleep(200)
            If Abiertile Then
                Return True
            Else
                ' After a refused item the Resp_3 code is explained by EP_FiscalError where it is
                ' known. The function yields False either way, so the caller cancels the document.
                If EP_FiscalError(main.EpTM.Resp_3) Then
                    Return False
                End If
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Function EP_LineaFiscal(ByVal nlinea As String, Optional ByVal efec As Short = 0) As Boolean
        Try
            Dim AbiertoPrint As Boolean

            ' The text is cut to 40 characters before Reemp, and no pause follows. Most callers
            ' ignore the result, so a refused text line does not stop a document. efec is passed
            ' through unchanged and defaults to 0.
            AbiertoPrint = main.EpTM.ExtraItem(Reemp(Strings.Left(nlinea, 40)), efec)
            If AbiertoPrint Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    Private Function EP_FiscalError(ByVal nError As String) As Boolean
        ' The code is trimmed and upper-cased first, so " error 3" matches "ERROR 3". True means a
        ' code from ERROR 1 to ERROR 8; codes 1, 3, 4, 7 and 8 also show a modal message, while 2,
        ' 5 and 6 are silent. Any other text gives False.
        Select Case UCase(Trim(nError))
            Case Is = "ERROR 1" : MsgBox("Hay un Caracter no valido en la descripción " & vbCrLf & "El caracter incluido no es valido", MsgBoxStyle.Exclamation, "Error de descripción") : Return True
            Case Is = "ERROR 2" : Return True
            Case Is = "ERROR 3" : MsgBox("Error en el precio Unitario" & vbCrLf & "El precio escrito no es un numero valido", MsgBoxStyle.Exclamation, "Error en Precio unitario") : Return True
            Case Is = "ERROR 4" : MsgBox("Error de valor en el campo IVA" & vbCrLf & "El IVA agregado a este producto no es valido", MsgBoxStyle.Exclamation, "Error en valor de IVA") : Return True
            Case Is = "ERROR 5" : Return True
            Case Is = "ERROR 6" : Return True
            Case Is = "ERROR 7" : MsgBox("La impresora debe ser fiscalizada", MsgBoxStyle.Critical, "Modo Demo finalizado") : Return True
            Case Is = "ERROR 8" : MsgBox("La impresora no esta lista" & vbCrLf & "Posibles fallas: " & vbCrLf & "* Falta papel" & vbCrLf & "* Tapa abierta" & vbCrLf & "* Error de sensores y/o mecanismos" & vbCrLf & "Solucione el error y pulse Aceptar", MsgBoxStyle.Exclamation, "Error de Impresora") : Return True
            Case Else : Return False
        End Select
    End Function
    Friend Function EPfechaPrinter() As Boolean
        ' Hoyes becomes the program's cash date as ddMMyy, so 25 December 2023 gives "251223". The
        ' label text is converted three times through eformatTime and CDate, and a text CDate
        ' cannot read throws to the caller, since this method has no Try.
        Hoyes.Length = 0
        Hoyes.Append(Format(CDate(eformatTime(main.lblfecaja.Text)), "dd") & Format(CDate(eformatTime(main.lblfecaja.Text)), "MM") & Format(CDate(eformatTime(main.lblfecaja.Text)), "yy"))

        AhoraEs.Length = 0
        ' AhoraEs is refreshed with the current time of day as text; it plays no part in the
        ' result.
        AhoraEs.Append(CStr(TimeOfDay))
        Dim pffecha As String
        ' Pfdate, filled by EPFunciones in ddMMyy order, is shown as dd/MM/20yy: "251223" gives
        ' "25/12/2023". When EPFunciones got no status reply Pfdate is empty and pffecha becomes
        ' "//20", whose first two characters select the communication message instead of the date
        ' message.
        pffecha = Strings.Left(Pfdate.ToString, 2) & "/" & Strings.Mid(Pfdate.ToString, 3, 2) & "/" & "20" & Strings.Mid(Pfdate.ToString, 5, 2)
        ' Any difference between the two ddMMyy strings blocks invoicing with False; only an exact
        ' match returns True.
        If Pfdate.ToString <> Hoyes.ToString Then
            If Strings.Left(pffecha, 2) = "//" Then
                MsgBox("¡No Existe comunicación Activa con la Impresora Fiscal!" & vbCrLf & "¡Verifique que este encendida y correctamente conectada!", MsgBoxStyle.Critical, "Error de Comunicación")
            Else
                MsgBox("La Fecha de la Impresora fiscal no coincide con la fecha del programa" & vbCrLf & "Impresora fiscal: " & pffecha & vbCrLf & "Fecha de Programa: " & main.lblfecaja.Text & vbCrLf & "Deben coincidir las fechas para facturar", MsgBoxStyle.Critical, "Error de Fecha")
            End If
            Return False
        Else
            Return True
        End If
    End Function
    Friend Function EPFunciones(ByVal hp22 As Short) As Boolean
        Try
            ' Everything below rests on one N status reply. Resp_6 is swapped end for end into
            ' Pfdate, so a reply "231225" is stored as "251223", the ddMMyy form EPfechaPrinter
            ' compares against; Resp_7 goes into pftime as received.
            If main.EpTM.Status("N") Then
                Pfdate.Length = 0
                Pfdate.Append(Strings.Right(main.EpTM.Resp_6, 2) & Mid(main.EpTM.Resp_6, 3, 2) & Strings.Left(main.EpTM.Resp_6, 2))
                pftime.Length = 0
                pftime.Append(main.EpTM.Resp_7)
                ' lAZz, NFacturaGeneral and NCreditoGeneral are each one more than the counter
                ' read from the printer: a Resp_10 of "145" makes the next invoice 146, and a
                ' non-numeric reply gives 1 because Val returns 0.
                lAZz = Val(main.EpTM.Resp_12) + 1
                ' hp22 chooses the document: 0 an invoice, 1 a credit note, any other value a
                ' debit note, whose number is set to 1 without asking the printer. In each branch
                ' that succeeds NControlft receives the chosen number.
                If hp22 = 0 Then 'De Facturacion
                    NFacturaGeneral = Val(main.EpTM.Resp_10) + 1
                    NControlft = NFacturaGeneral
                ElseIf hp22 = 1 Then 'De Nota de Credito
                    ' The credit-note counter needs a second status query, T. If it fails the
                    ' function returns False even though Pfdate, pftime and lAZz were already
                    ' refreshed.
                    If main.EpTM.Status("T") Then
                        NCreditoGeneral = Val(main.EpTM.Resp_8) + 1
                        NControlft = NCreditoGeneral
                    Else
                        Return False
                    End If
                Else 'De Nota de Debito
                    NDebitogeneral = 1
                    NControlft = NDebitogeneral
                End If
                ' The machine serial is refreshed as a side effect; a failed serial query does not
                ' change the True result.
                EPserialPrinter()
                Return True
            Else
                ' With no status reply both builders are emptied, which later makes EPfechaPrinter
                ' report a lost connection rather than a wrong date.
                Pfdate.Length = 0
                pftime.Length = 0

                Return False
            End If

        Catch ex As Exception
            Return False
        End Try
    End Function


    Friend Function PNPLegal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, _
                               ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, _
                               ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, _
                               ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, _
                               ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String) As Boolean
        ' Obji must be a DataGridView, or DirectCast throws to the caller before anything reaches
        ' the printer. Columns read per row: 0 quantity, 1 code, 2 description, 3 unit price, 5
        ' tax label.
        Dim dgv As System.Windows.Forms.DataGridView = DirectCast(Obji, System.Windows.Forms.DataGridView)
        '*********Nueva facturacion VERSION 5.1******************
        serialesAdd.Length = 0
        PFNerror = False
        ' When EPCheckPrinter answers False the empty Then branch skips all printing and the
        ' function reaches the final Return False with PFNerror still False, which tells that case
        ' apart from a failed document, where PFNerror is True.
        If Not EPCheckPrinter() Then
        Else
            PFNerror = False
            ' tipePrt 0 limits the customer name in the header to 22 characters; longer names are
            ' printed again after the partial close.
            If Not EP_AbrirLegal(Reemp(clinti), Reemp(cii), 0) Then
                EP_CancelDoc()
                PFNerror = True
                Return False
            End If

            Try
                Dim ivaLet As String, razon As Double, Producto As String, cantidad As String
                ' Each grid row becomes one fiscal item. A refused item cancels the document and
                ' ends the method at once, so no later row is sent.
                For v As Integer = 0 To dgv.Rows.Count - 1
                    'si esta activada la alicuota 1
                    If dgv.Item(5, v).Value = "EXENTO" Then
                        ' A label other than IVA1, IVA2 or IVA3 is sent as exempt, like EXENTO.
                        ' Rates get two digits on each side, so a rate of 8 becomes "08.00" where
                        ' the decimal separator is a dot.
                        ivaLet = "0000"
                    ElseIf dgv.Item(5, v).Value = "IVA1" Then
                        ivaLet = Format(Iva1, "00.00")
                    ElseIf dgv.Item(5, v).Value = "IVA2" Then
                        ivaLet = Format(Iva2, "00.00")
                    ElseIf dgv.Item(5, v).Value = "IVA3" Then
                        ivaLet = Format(Iva3, "00.00")
                    Else
                        ivaLet = "0000"
                    End If
                    ' The percentage discount is taken off the unit price before sending: price
                    ' 100 with prdes 10 gives 100 - 100 * 10 / 100 = 90. The discount reaches the
                    ' printer only through each item's price.
                    razon = CDbl(dgv.Item(3, v).Value) - CDbl(dgv.Item(3, v).Value) * prdes / 100
                    Producto = dgv.Item(2, v).Value
                    If fis1 Then Producto = dgv.Item(1, v).Value.ToString & "-" & dgv.Item(2, v).Value
                    Dim tama As Integer = 20
                    ' With fis3 set, a description too long for the 20-character item is split: a
                    ' 30-character text prints characters 1 to 20 as a text line and sends 21 to
                    ' 30 as the item, while a 50-character text prints 1 to 40 and sends 41 to 50.
                    ' A text of 21 or 22 characters is not split, and the item call keeps its
                    ' first 20.
                    If fis3 And Producto.Length > tama + 2 Then
                        If Producto.Length > 41 Then
                            EP_LineaFiscal(Strings.Left(Reemp(Producto), 40))

                            Producto = Strings.Mid(Producto, 41, tama)
                        Else
                            EP_LineaFiscal(Strings.Left(Reemp(Producto), tama))

                            Producto = Strings.Mid(Producto, tama + 1, tama)
                        End If
                    End If

                    ' The quantity cell goes through CDbl and is held as text, so an empty or
                    ' non-numeric cell throws into the catch below.
                    cantidad = CDbl(dgv.Item(0, v).Value)

                    If Not EP_ItemProd(Strings.Left(Reemp(Producto), tama), cantidad, razon, ivaLet) Then
                        EP_CancelDoc()
                        PFNerror = True
                        Return False
                    End If
                Next
                ' The service charge is sent as a single exempt item with quantity "1.000". With
                ' prRec 10 the description reads "SERVICIO (10.00 %)". A rejected one cancels the
                ' whole document, as a rejected item does.
                If Tot_Recargo > 0 Then
                    Dim pRecargo As String = Format(prRec, "00.00")
                    Dim tcanti As String = Format(1, "0.000")
                    If Not EP_ItemProd("SERVICIO (" & pRecargo & " %)", tcanti, Tot_Recargo, "0000") Then EP_CancelDoc() : PFNerror = True : Return False
                End If
                ' PFNerror is cleared once every item is accepted; from here only the partial or
                ' the total close can set it.
                PFNerror = False
                'ANTES DE Descripcion, tasa de IGTF y descuento
                If Not EP_CierreParcial() Then
                    ' A refused partial close cancels the document, so no text lines are printed
                    ' on it.
                    EP_CancelDoc()
                    PFNerror = True
                    Return False
                End If
                'imprimo el cliente
                If clinti.Length > 22 Then
                    ' The header had room for only 22 characters of the name, so a longer name is
                    ' printed again in up to two 40-character lines; characters beyond 80 are not
                    ' printed.
                    EP_LineaFiscal(Reemp(Strings.Left(clinti, 40)))
                    If clinti.Length > 40 Then EP_LineaFiscal(Reemp(Strings.Mid(clinti, 41, 40)))
                End If


                'imprimo su direccion
                If diri.Length > 1 Then
                    ' Only an address longer than one character is printed, in up to two
                    ' 40-character lines. The phone line sits inside the same block, so a phone
                    ' number without an address is never printed.
                    EP_LineaFiscal("Direccion Fiscal:")
                    EP_LineaFiscal(Reemp(Strings.Left(diri, 40)))
                    If diri.Length > 40 Then EP_LineaFiscal(Strings.Mid(Reemp(diri), 41, 40))
                    'Telefono del cliente
                    If tili.Length > 1 Then EP_LineaFiscal(Strings.Left("Telefono: " & tili, 40))
                End If
                'FIN DE PROCESO DATOS DEL CLIENTE

                If Cond_pago = False Then
                    ' Cash sales print the payment detail and the amount paid, with Mipago1 in its
                    ' default text form; credit sales print only the due date.
                    EP_LineaFiscal("Forma de Pago: " & Reemp(det_Pago))
                    EP_LineaFiscal("Pagado: " & Mone.ToString & " " & Mipago1)
                Else
                    EP_LineaFiscal("Credito, Vence el: " & Reemp(FechaVence))
                End If

                'FIN DE PROCESO DEL MEDIO DE PAGO UTILIZADO****************40 caracteres***********************
                If prdes > 0 Then
                    ' prdes 10 and Tot_Desc 25.5 give "** Descuento 10 % 25.5", cut to 40
                    ' characters. This line only informs; the amounts were already taken off the
                    ' item prices.
                    EP_LineaFiscal((Strings.Left("** Descuento " & prdes & " % " & Tot_Desc, 40)))
                End If
                Dim mensajefact As String = ""
                ' Message and vendor share one line: up to 17 characters of mensajeNuevo, a space,
                ' then up to 14 of "Vend: " plus the name, 32 characters at most. A vendor name of
                ' two characters or fewer is left out.
                mensajefact = Strings.Left(mensajeNuevo, 17) & " "
                If vendedor.Length > 2 Then mensajefact &= Strings.Left("Vend: " & vendedor, 14)
                EP_LineaFiscal((mensajefact))

                ' Shared settings fill the last lines: mensajeFac when not empty, the line from
                ' ElTipo_Contribuyente only when IsContribuyente is False, and FisMsgDynamic when
                ' longer than two characters, in up to two 40-character lines.
                If mensajeFac.ToString <> Nothing Then EP_LineaFiscal(Strings.Left(mensajeFac.ToString, 40))

                If Not IsContribuyente Then EP_LineaFiscal(ElTipo_Contribuyente(MyContribuyentE, MyCodeCountry))
                If FisMsgDynamic.Length > 2 Then
                    EP_LineaFiscal(Strings.Left(FisMsgDynamic.ToString, 40))
                    If FisMsgDynamic.Length > 40 Then EP_LineaFiscal(Strings.Mid(FisMsgDynamic.ToString, 41, 40))
                End If
                ' A rejected closing call sets PFNerror, and the function returns False.
                If Not EP_CierreTotal() Then PFNerror = True


                ' True needs every fiscal step after the open to have succeeded. After a failed
                ' total close PFNerror is True and execution reaches the final Return False.
                If Not PFNerror Then
                    Return True
                End If
            Catch ex As Exception
                ' Any exception in the printing steps, such as a bad grid cell, shows this message
                ' and returns False; PFNerror keeps whatever value it had at that moment.
                MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
                Return False
            End Try
        End If
        Return False
    End Function

    Friend Function PNPLegalNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, _
                                   ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, _
                                   ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, _
                                   ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, _
                                   ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean
        ' Same grid columns and item rules as PNPLegal. The credit note differs in its opening,
        ' which carries the affected invoice, and in its text lines: no fis3 split, no repeated
        ' customer name, no payment or discount lines, and a DEVOLUCION line instead.
        Dim dgv As System.Windows.Forms.DataGridView = DirectCast(Obji, System.Windows.Forms.DataGridView)
        '*********Nueva facturacion VERSION 5.1******************

        serialesAdd.Length = 0
        PFNerror = False
        If Not EPCheckPrinter() Then
        Else
            PFNerror = False
            ' nota2 is rebuilt as dd/MM/yy from fixed positions: "25/12/2023" becomes "25/12/23",
            ' and "25/12/23" stays the same. Other layouts give mixed results, since only
            ' positions 1-2, 4-5 and the last two are kept.
            nota2 = Strings.Left(nota2, 2) & "/" & Strings.Mid(nota2, 4, 2) & "/" & Strings.Right(nota2, 2)

            ' nota1 and serialprt1, printed by PNPCopiaFull as the affected invoice and printer
            ' serial, are passed with the rebuilt date and a fixed "12:00" time; tipeprt 0 keeps
            ' the 22-character name limit.
            If Not EP_AbrirDevolucion(Reemp(clinti), Reemp(cii), nota1, serialprt1, nota2, "12:00", 0) Then
                EP_CancelDoc()
                PFNerror = True
                Return False
            End If

            Try

                Dim ivaLet As String, razon As Double, Producto As String, cantidad As String
                For v As Integer = 0 To dgv.Rows.Count - 1
                    'si esta activada la alicuota 1
                    If dgv.Item(5, v).Value = "EXENTO" Then
                        ivaLet = "0000"
                    ElseIf dgv.Item(5, v).Value = "IVA1" Then
                        ivaLet = Format(Iva1, "00.00")
                    ElseIf dgv.Item(5, v).Value = "IVA2" Then
                        ivaLet = Format(Iva2, "00.00")
                    ElseIf dgv.Item(5, v).Value = "IVA3" Then
                        ivaLet = Format(Iva3, "00.00")
                    Else
                        ivaLet = "0000"
                    End If
                    razon = CDbl(dgv.Item(3, v).Value) - CDbl(dgv.Item(3, v).Value) * prdes / 100
                    Producto = dgv.Item(2, v).Value
                    If fis1 Then Producto = dgv.Item(1, v).Value.ToString & "-" & dgv.Item(2, v).Value
                    Dim tama As Integer = 20
                    cantidad = CDbl(dgv.Item(0, v).Value)

                    ' Without the fis3 split, descriptions longer than 20 characters are simply
                    ' cut to 20.
                    If Not EP_ItemProd(Strings.Left(Reemp(Producto), tama), cantidad, razon, ivaLet) Then
                        EP_CancelDoc()
                        PFNerror = True
                        Return False
                    End If
                Next
                If Tot_Recargo > 0 Then
                    Dim pRecargo As String = Format(prRec, "00.00")
                    Dim tcanti As String = Format(1, "0.000")
                    If Not EP_ItemProd("SERVICIO (" & pRecargo & " %)", tcanti, Tot_Recargo, "0000") Then EP_CancelDoc() : PFNerror = True : Return False
                End If
                PFNerror = False

                'ANTES DE Descripcion, tasa de IGTF y descuento
                If Not EP_CierreParcial() Then
                    EP_CancelDoc()
                    PFNerror = True
                    Return False
                End If

                'imprimo su direccion
                If diri.Length > 1 Then
                    EP_LineaFiscal("Direccion Fiscal:")
                    EP_LineaFiscal(Reemp(Strings.Left(diri, 40)))
                    If diri.Length > 40 Then EP_LineaFiscal(Strings.Mid(Reemp(diri), 41, 40))
                    'Telefono del cliente
                    If tili.Length > 1 Then EP_LineaFiscal(Strings.Left("Telefono: " & tili, 40))
                End If
                'FIN DE PROCESO DATOS DEL CLIENTE
                Dim pagardev As String
                ' The payment detail follows "DEVOLUCION: ", and the whole line is cut to 40
                ' characters, so a long detail loses its tail.
                pagardev = "DEVOLUCION: " & Reemp(det_Pago)
                EP_LineaFiscal(Strings.Left(pagardev, 40))


                'FIN DE PROCESO DEL MEDIO DE PAGO UTILIZADO****************40 caracteres***********************
                Dim mensajefact As String = ""
                mensajefact = Strings.Left(mensajeNuevo, 17) & " "
                If vendedor.Length > 2 Then mensajefact &= Strings.Left("Vend: " & vendedor, 14)
                EP_LineaFiscal((mensajefact))

                If mensajeFac.ToString <> Nothing Then EP_LineaFiscal(Strings.Left(mensajeFac.ToString, 40))

                If Not IsContribuyente Then EP_LineaFiscal(ElTipo_Contribuyente(MyContribuyentE, MyCodeCountry))

                If Not EP_CierreTotal() Then PFNerror = True

                If Not PFNerror Then
                    ' NCreditoGeneral comes from EPFunciones with hp22 = 1; when it is still "0"
                    ' or empty after a successful close, the operator is asked for the number.
                    If NCreditoGeneral = "0" Or NCreditoGeneral = "" Then
                        MsgBox("¡No se pudo obtener el numero de la Nota de Credito!", MsgBoxStyle.Exclamation, "Error de comunicación")
                        ' The answer is cut to 20 characters and copied to NControlft. An empty
                        ' answer or Cancel, which InputBox returns as an empty string, leaves both
                        ' values unchanged, and the function returns True in either case.
                        Dim nuevonumero As String = InputBox("¡Por favor escriba el numero de la Nota de Credito!", "No se pudo obtener el Numero de documento", "")
                        If nuevonumero <> "" Then
                            NCreditoGeneral = Strings.Left(nuevonumero, 20)
                            NControlft = NCreditoGeneral
                        Else
                            MsgBox("¡No asignó ningun numero valor para la Nota de Credito!" & vbCrLf & "Se le colocará el Numero (1)", MsgBoxStyle.Exclamation, "Numero de Nota de credito")
                        End If
                    End If
                    Return True
                End If
            Catch ex As Exception
                MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
                Return False
            End Try
        End If
        Return False
    End Function

    Friend Function PNPLegal300(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, _
                               ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, _
                               ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, _
                               ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, _
                               ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String) As Boolean
        ' Same flow as PNPLegal for the wider form: tipePrt 1 gives a 38-character header name,
        ' and items take 40 characters.
        Dim dgv As System.Windows.Forms.DataGridView = DirectCast(Obji, System.Windows.Forms.DataGridView)
        '*********Nueva facturacion VERSION 5.1******************

        serialesAdd.Length = 0
        PFNerror = False
        If Not EPCheckPrinter() Then
        Else
            PFNerror = False
            If Not EP_AbrirLegal(Reemp(clinti), Reemp(cii), 1) Then
                EP_CancelDoc()
                PFNerror = True
                Return False
            End If


            Try
                Dim ivaLet As String, razon As Double, Producto As String, cantidad As String
                For v As Integer = 0 To dgv.Rows.Count - 1
                    'si esta activada la alicuota 1
                    If dgv.Item(5, v).Value = "EXENTO" Then
                        ivaLet = "0000"
                    ElseIf dgv.Item(5, v).Value = "IVA1" Then
                        ivaLet = Format(Iva1, "00.00")
                    ElseIf dgv.Item(5, v).Value = "IVA2" Then
                        ivaLet = Format(Iva2, "00.00")
                    ElseIf dgv.Item(5, v).Value = "IVA3" Then
                        ivaLet = Format(Iva3, "00.00")
                    Else
                        ivaLet = "0000"
                    End If
                    razon = CDbl(dgv.Item(3, v).Value) - CDbl(dgv.Item(3, v).Value) * prdes / 100
                    Producto = dgv.Item(2, v).Value
                    If fis1 Then Producto = dgv.Item(1, v).Value.ToString & "-" & dgv.Item(2, v).Value
                    Dim tama As Integer = 40
                    ' With fis3 set, a description over 42 characters prints its first 40 as a
                    ' text line and sends characters 41 to 80 as the item; one of 41 or 42
                    ' characters is cut to 40 by the item call.
                    If fis3 And Producto.Length > tama + 2 Then
                        EP_LineaFiscal(Strings.Left(Reemp(Producto), tama))

                        Producto = Strings.Mid(Producto, tama + 1, tama)
                    End If

                    cantidad = CDbl(dgv.Item(0, v).Value)

                    If Not EP_ItemProd(Strings.Left(Reemp(Producto), tama), cantidad, razon, ivaLet) Then
                        EP_CancelDoc()
                        PFNerror = True
                        Return False
                    End If
                Next
                If Tot_Recargo > 0 Then
                    Dim pRecargo As String = Format(prRec, "00.00")
                    Dim tcanti As String = Format(1, "0.000")
                    If Not EP_ItemProd("SERVICIO (" & pRecargo & " %)", tcanti, Tot_Recargo, "0000") Then EP_CancelDoc() : PFNerror = True : Return False
                End If
                PFNerror = False

                'ANTES DE Descripcion, tasa de IGTF y descuento
                If Not EP_CierreParcial() Then
                    EP_CancelDoc()
                    PFNerror = True
                    Return False
                End If
                'imprimo el cliente
                If clinti.Length > 38 Then
                    ' Names over 38 characters, the header limit here, are printed again as the
                    ' first 38 characters and then up to 40 more.
                    EP_LineaFiscal(Reemp(Strings.Left(clinti, 38)))
                    If clinti.Length > 38 Then EP_LineaFiscal(Reemp(Strings.Mid(clinti, 39, 40)))
                End If


                'imprimo su direccion
                If diri.Length > 1 Then
                    EP_LineaFiscal("Direccion Fiscal:")
                    EP_LineaFiscal(Reemp(Strings.Left(diri, 40)))
                    If diri.Length > 40 Then EP_LineaFiscal(Strings.Mid(Reemp(diri), 41, 40))
                    'Telefono del cliente
                    If tili.Length > 1 Then EP_LineaFiscal(Strings.Left("Telefono: " & tili, 40))
                End If
                'FIN DE PROCESO DATOS DEL CLIENTE

                If Cond_pago = False Then
                    EP_LineaFiscal("Forma de Pago: " & Reemp(det_Pago))
                    EP_LineaFiscal("Pagado: " & Mone.ToString & " " & Mipago1)
                Else
                    EP_LineaFiscal("Credito, Vence el: " & Reemp(FechaVence))
                End If

                'FIN DE PROCESO DEL MEDIO DE PAGO UTILIZADO****************40 caracteres***********************
                If prdes > 0 Then
                    EP_LineaFiscal((Strings.Left("** Descuento " & prdes & " % " & Tot_Desc, 40)))
                End If
                Dim mensajefact As String = ""
                mensajefact = Strings.Left(mensajeNuevo, 17) & " "
                If vendedor.Length > 2 Then mensajefact &= Strings.Left("Vend: " & vendedor, 14)
                EP_LineaFiscal((mensajefact))

                If mensajeFac.ToString <> Nothing Then EP_LineaFiscal(Strings.Left(mensajeFac.ToString, 40))

                If Not IsContribuyente Then EP_LineaFiscal(ElTipo_Contribuyente(MyContribuyentE, MyCodeCountry))
                If FisMsgDynamic.Length > 2 Then
                    EP_LineaFiscal(Strings.Left(FisMsgDynamic.ToString, 40))
                    If FisMsgDynamic.Length > 40 Then EP_LineaFiscal(Strings.Mid(FisMsgDynamic.ToString, 41, 40))
                End If
                If Not EP_CierreTotal() Then PFNerror = True


                If Not PFNerror Then
                    Return True
                End If
            Catch ex As Exception
                MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
                Return False
            End Try
        End If
        Return False
    End Function

    Friend Function PNPLegalNotaCr300(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, _
                                   ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, _
                                   ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, _
                                   ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, _
                                   ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean
        ' Wide-form credit note: like PNPLegalNotaCr, but with tipeprt 1 and 40-character item
        ' descriptions.
        Dim dgv As System.Windows.Forms.DataGridView = DirectCast(Obji, System.Windows.Forms.DataGridView)
        PFNerror = False
        If Not EPCheckPrinter() Then
        Else
            PFNerror = False
            nota2 = Strings.Left(nota2, 2) & "/" & Strings.Mid(nota2, 4, 2) & "/" & Strings.Right(nota2, 2)

            If Not EP_AbrirDevolucion(Reemp(clinti), Reemp(cii), nota1, serialprt1, nota2, "12:00", 1) Then
                EP_CancelDoc()
                PFNerror = True
                Return False
            End If

            Try

                Dim ivaLet As String, razon As Double, Producto As String, cantidad As String
                For v As Integer = 0 To dgv.Rows.Count - 1
                    'si esta activada la alicuota 1
                    If dgv.Item(5, v).Value = "EXENTO" Then
                        ivaLet = "0000"
                    ElseIf dgv.Item(5, v).Value = "IVA1" Then
                        ivaLet = Format(Iva1, "00.00")
                    ElseIf dgv.Item(5, v).Value = "IVA2" Then
                        ivaLet = Format(Iva2, "00.00")
                    ElseIf dgv.Item(5, v).Value = "IVA3" Then
                        ivaLet = Format(Iva3, "00.00")
                    Else
                        ivaLet = "0000"
                    End If
                    razon = CDbl(dgv.Item(3, v).Value) - CDbl(dgv.Item(3, v).Value) * prdes / 100
                    Producto = dgv.Item(2, v).Value
                    If fis1 Then Producto = dgv.Item(1, v).Value.ToString & "-" & dgv.Item(2, v).Value
                    ' With tama 40 and no fis3 split, descriptions are cut to 40 characters.
                    Dim tama As Integer = 40
                    cantidad = CDbl(dgv.Item(0, v).Value)

                    If Not EP_ItemProd(Strings.Left(Reemp(Producto), tama), cantidad, razon, ivaLet) Then
                        EP_CancelDoc()
                        PFNerror = True
                        Return False
                    End If
                Next
                If Tot_Recargo > 0 Then
                    Dim pRecargo As String = Format(prRec, "00.00")
                    Dim tcanti As String = Format(1, "0.000")
                    If Not EP_ItemProd("SERVICIO (" & pRecargo & " %)", tcanti, Tot_Recargo, "0000") Then EP_CancelDoc() : PFNerror = True : Return False
                End If
                PFNerror = False
                'ANTES DE Descripcion, tasa de IGTF y descuento
                If Not EP_CierreParcial() Then
                    EP_CancelDoc()
                    PFNerror = True
                    Return False
                End If

                'imprimo su direccion
                If diri.Length > 1 Then
                    EP_LineaFiscal("Direccion Fiscal:")
                    EP_LineaFiscal(Reemp(Strings.Left(diri, 40)))
                    If diri.Length > 40 Then EP_LineaFiscal(Strings.Mid(Reemp(diri), 41, 40))
                    'Telefono del cliente
                    If tili.Length > 1 Then EP_LineaFiscal(Strings.Left("Telefono: " & tili, 40))
                End If
                'FIN DE PROCESO DATOS DEL CLIENTE
                Dim pagardev As String
                pagardev = "DEVOLUCION: " & Reemp(det_Pago)
                EP_LineaFiscal(Strings.Left(pagardev, 40))
                Dim mensajefact As String = ""
                mensajefact = Strings.Left(mensajeNuevo, 17) & " "
                If vendedor.Length > 2 Then mensajefact &= Strings.Left("Vend: " & vendedor, 14)
                EP_LineaFiscal((mensajefact))
                If mensajeFac.ToString <> Nothing Then EP_LineaFiscal(Strings.Left(mensajeFac.ToString, 40))
                If Not IsContribuyente Then EP_LineaFiscal(ElTipo_Contribuyente(MyContribuyentE, MyCodeCountry))
                If Not EP_CierreTotal() Then PFNerror = True

                If Not PFNerror Then
                    ' As in PNPLegalNotaCr, a missing credit-note number after the close is asked
                    ' from the operator, and True is returned whether or not one is typed.
                    If NCreditoGeneral = "0" Or NCreditoGeneral = "" Then
                        MsgBox("¡No se pudo obtener el numero de la Nota de Credito!", MsgBoxStyle.Exclamation, "Error de comunicación")
                        Dim nuevonumero As String = InputBox("¡Por favor escriba el numero de la Nota de Credito!", "No se pudo obtener el Numero de documento", "")
                        If nuevonumero <> "" Then
                            NCreditoGeneral = Strings.Left(nuevonumero, 20)
                            NControlft = NCreditoGeneral
                        Else
                            MsgBox("¡No asignó ningun numero valor para la Nota de Credito!" & vbCrLf & "Se le colocará el Numero (1)", MsgBoxStyle.Exclamation, "Numero de Nota de credito")
                        End If
                    End If
                    Return True
                End If
            Catch ex As Exception
                MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
                Return False
            End Try
        End If
        Return False
    End Function

    Friend Function EPOPERADOR() As Boolean
        ' Operator report as a non-fiscal document. TextoDNF results are not checked, so only the
        ' open and the close decide the answer; the header uses the shared company fields and the
        ' times come from labels on the main and info forms.
        Dim exito As Boolean = main.EpTM.AbrirDNF
        If Not exito Then Return False
        Try
            main.EpTM.TextoDNF(NombreEmpresa.ToString)
            main.EpTM.TextoDNF(IDpais.ToString & " " & RifEmpresa.ToString)
            main.EpTM.TextoDNF(DirEmpresa.ToString)
            main.EpTM.TextoDNF(TelEmpresa.ToString)

            main.EpTM.TextoDNF("             Fecha: " & main.lblfecaja.Text)
            main.EpTM.TextoDNF("-----------------------------------------")
            main.EpTM.TextoDNF(" INFORME DE OPERADOR DE CAJA ")
            main.EpTM.TextoDNF("-----------------------------------------")

            main.EpTM.TextoDNF("Operador ")
            main.EpTM.TextoDNF("Hora de Inicio " & info.Label2.Text)
            main.EpTM.TextoDNF("Hora de Cierre " & main.lblhora.Text)
            main.EpTM.TextoDNF("Fecha de Inicio " & info.Label4.Text)
            main.EpTM.TextoDNF("Fecha de cierre " & main.lblfecaja.Text)
            main.EpTM.TextoDNF("Equipo " & YoSoy)

            main.EpTM.TextoDNF("-----------------------------------------")
            main.EpTM.TextoDNF("Descripción                  Precio      ")

            ' One line per row of info.db1: the description cut to 27 characters, a space, and the
            ' amount rounded to decTot decimals in default text form, so 12.5 prints as "12.5"
            ' rather than "12.50".
            For i As Integer = 0 To info.db1.RowCount - 1
                main.EpTM.TextoDNF(Strings.Left(info.db1.Item(0, i).Value, 27) & " " & Math.Round(CDbl(info.db1.Item(1, i).Value), decTot))
            Next
            main.EpTM.TextoDNF("Totales                  " & info.lbltotalventa.Text)
            main.EpTM.TextoDNF("Total en Caja            " & info.txtcaja.Text)
            exito = main.EpTM.CerrarDNF
            If Not exito Then Return False
            Return True
        Catch ex As Exception
            ' An exception calls EP_CancelDoc and returns False.
            EP_CancelDoc()
            Return False
        End Try
    End Function
    Friend Function PNPCopiaFull(ByVal nrft As Integer, ByVal det_Pago As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal TporOtrIva As Double, ByVal Tot_imp4 As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, _
                            ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, _
                            ByVal Mipago As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal b1 As Double, ByVal b2 As Double, ByVal b3 As Double, ByVal be As Double, ByVal i1 As Double, ByVal i2 As Double, ByVal i3 As Double, ByVal isizes As Short, ByVal itipo As Short, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean



        ' isizes is the line width in characters; each line is built to fit it, and widths above
        ' 77 switch to one-line items and a single reference line.
        Dim dgv As System.Windows.Forms.DataGridView = DirectCast(Obji, System.Windows.Forms.DataGridView)
        Dim exito As Boolean = main.EpTM.AbrirDNF
        If Not exito Then Return False
        Dim subtot As Double
        Try

            ' Only this heading line is checked; a refused heading returns False at once.
            exito = main.EpTM.TextoDNF("COPIA")
            If Not exito Then Return False

            'los primeros se dejan simplmente texto
            If clinti <> Nothing Then main.EpTM.TextoDNF("CLIENTE: " & Strings.Left(clinti, isizes - 9))
            ' "CLIENTE: " takes 9 characters, so the first line holds isizes - 9 of the name and
            ' the rest follows in upper case from the next character: width 40 shows 31
            ' characters, then characters 32 to 71.
            If clinti <> Nothing AndAlso clinti.Length > isizes - 9 Then main.EpTM.TextoDNF(Strings.Mid(UCase(clinti), isizes - 9 + 1, isizes))

            If cii <> Nothing Then main.EpTM.TextoDNF(Strings.Left(IDpais.ToString & ": " & cii, isizes))
            If diri <> Nothing Then main.EpTM.TextoDNF(Strings.Left(diri, isizes))
            If diri <> Nothing AndAlso diri.Length > isizes Then main.EpTM.TextoDNF(Strings.Mid(diri, isizes + 1, isizes))

            If tili <> Nothing Then main.EpTM.TextoDNF(Strings.Left("Tlf: " & tili, isizes))


            Dim lineVend As String = ""
            ' mensajeNuevo and the order number fill at most 19 characters, then two spaces,
            ' leaving isizes - 21 for the vendor: width 40 gives 19 characters for "Vend: " and
            ' the name.
            lineVend = Strings.Left(mensajeNuevo & " " & PedNum, 19) & "  "
            If vendedor.Length > 2 Then lineVend &= Strings.Left("Vend: " & vendedor, isizes - 21)
            main.EpTM.TextoDNF(lineVend)

            If Cond_pago Then
                main.EpTM.TextoDNF(Strings.Left("VENTA A CREDITO, Vence: " & FechaVence, isizes))
            Else
                main.EpTM.TextoDNF("VENTA DE CONTADO")
            End If

            ' itipo picks the heading: 0 an invoice, 1 a credit note, any other value a debit
            ' note. Both notes also print the affected invoice, its date and the printer serial.
            If itipo = 0 Then

                ' "FACTURA: " is 9 characters and the number is padded to 8 digits, so isizes - 17
                ' spaces right-align it: width 40 and nrft 123 give 9 + 23 spaces + "00000123" =
                ' 40. The notes use a 16-character label and isizes - 24 spaces.
                main.EpTM.TextoDNF("FACTURA: " & Strings.Space(isizes - 17) & Strings.Format(nrft, "00000000"))
                main.EpTM.TextoDNF("FECHA: " & FechaEmite)

            ElseIf itipo = 1 Then 'nota de Credito

                main.EpTM.TextoDNF("NOTA DE CREDITO " & Strings.Space(isizes - 24) & Strings.Format(nrft, "00000000"))
                main.EpTM.TextoDNF("FECHA: " & FechaEmite)
                If isizes > 77 Then
                    ' Above 77 characters the three references share one line cut to the width;
                    ' narrower widths give each its own line.
                    main.EpTM.TextoDNF(Strings.Left("FACT. AFECT: " & nota1 & " DE FECHA: " & nota2 & " SERIAL IMPR: " & serialprt1, isizes))
                Else
                    main.EpTM.TextoDNF(Strings.Left("FACTURA AFECTADA: " & nota1, isizes))
                    main.EpTM.TextoDNF(Strings.Left("DE FECHA: " & nota2, isizes))
                    main.EpTM.TextoDNF(Strings.Left("SERIAL IMPRESORA: " & serialprt1, isizes))
                End If
            Else
                main.EpTM.TextoDNF("NOTA DE DEBITO: " & Strings.Space(isizes - 24) & Strings.Format(nrft, "00000000"))
                main.EpTM.TextoDNF("FECHA: " & FechaEmite)
                If isizes > 77 Then
                    main.EpTM.TextoDNF(Strings.Left("FACT. AFECT: " & nota1 & " DE FECHA: " & nota2 & " SERIAL IMPR: " & serialprt1, isizes))
                Else
                    main.EpTM.TextoDNF(Strings.Left("FACTURA AFECTADA: " & nota1, isizes))
                    main.EpTM.TextoDNF(Strings.Left("DE FECHA: " & nota2, isizes))
                    main.EpTM.TextoDNF(Strings.Left("SERIAL IMPRESORA: " & serialprt1, isizes))
                End If
            End If

            main.EpTM.TextoDNF(Strings.StrDup(isizes, "-"))
            Dim texxt As String

            For i As Integer = 0 To dgv.Rows.Count - 1
                'si esta activada la alicuota 1

                texxt = ""
                ' texxt only matters for the exempt tag: every taxed row is marked "(G)" whatever
                ' its rate, and an unknown label counts as exempt.
                If dgv.Item(5, i).Value = "EXENTO" Then
                    texxt = "(E)"
                ElseIf dgv.Item(5, i).Value = "IVA1" Then
                    texxt = Iva1 & "%"
                ElseIf dgv.Item(5, i).Value = "IVA2" Then
                    texxt = Iva2 & "%"
                ElseIf dgv.Item(5, i).Value = "IVA3" Then
                    texxt = Iva3 & "%"
                Else
                    texxt = "(E)"

                End If
                ' subtot = unit price x quantity, e.g. 2.5 x 4 = 10, printed only in the wide
                ' layout; the narrow single-unit line shows column 4 instead.
                Dim preciou As Double = CDbl(dgv.Item(3, i).Value)
                subtot = preciou * CDbl(dgv.Item(0, i).Value)
                Dim producton As String = dgv.Item(2, i).Value
                If fis1 Then producton = dgv.Item(1, i).Value.ToString & "-" & dgv.Item(2, i).Value

                Dim Exone As String = "(G)"
                If texxt = "(E)" Then Exone = "(E)"
                ' Rows with quantity zero or less are free text rows and print only their
                ' description.
                If CDbl(dgv.Item(0, i).Value) <= 0 Then
                    main.EpTM.TextoDNF(Strings.Left(producton, isizes))
                Else
                    If isizes > 77 Then 'Hay espacio para imprimir unito
                        ' Wide columns: quantity right-aligned in 9, description padded to 38,
                        ' tag, unit price in 13 and subtotal in 13, with single spaces between, 80
                        ' characters in all.
                        main.EpTM.TextoDNF(Strings.Right(Strings.Space(9) & Math.Round(CDbl(dgv.Item(0, i).Value), 3), 9) & " " & Strings.Left(producton.ToUpper & Strings.Space(38), 38) & " " & Exone & " " & Strings.Right(Strings.Space(13) & Format(preciou, "#,##0.00"), 13) & " " & Strings.Right(Strings.Space(13) & Format(subtot, "#,##0.00"), 13))
                    Else
                        ' A quantity of exactly 1 fits one line, description padded to isizes - 23
                        ' then tag and a 17-character amount, one short of the width. Other
                        ' quantities print "quantity x price" first and then the description with
                        ' its tag.
                        If CDbl(dgv.Item(0, i).Value) = 1 Then
                            main.EpTM.TextoDNF(Strings.Left(producton & Strings.Space(isizes), isizes - 23) & " " & Exone & " " & Strings.Right(Strings.Space(17) & Mone.ToString & Format(CDbl(dgv.Item(4, i).Value), "#,##0.00"), 17))
                        Else
                            main.EpTM.TextoDNF(Math.Round(CDbl(dgv.Item(0, i).Value), 3) & " x " & Mone.ToString & Format(preciou, "#,##0.00"))
                            main.EpTM.TextoDNF(Strings.Left(producton, isizes - 4) & " " & Exone)
                        End If
                    End If
                End If
            Next

            main.EpTM.TextoDNF(Strings.StrDup(isizes, "-"))
            ' Label-and-amount lines are built the same way: the label padded and cut to isizes -
            ' 18, a space, then currency and amount right-aligned in 17. Width 40 gives 22 + 1 +
            ' 17 = 40.
            main.EpTM.TextoDNF(Strings.Left("SUBTTL " & Strings.Space(isizes), isizes - 18) & " " & Strings.Right(Strings.Space(17) & Mone.ToString & Format(SubTotal, "#,##0.00"), 17))
            main.EpTM.TextoDNF(Strings.StrDup(isizes, "-"))
            '**************************************************************************

            If prdes > 0 Then
                Dim tdes As String = Format(prdes, "00.00")
                main.EpTM.TextoDNF(Strings.Left("DESCUENTO " & tdes & Strings.Space(isizes), isizes - 18) & " " & Strings.Right(Strings.Space(17) & Mone.ToString & Format(Tot_Desc, "#,##0.00"), 17))
            End If
            If prRec > 0 Then
                Dim tRec As String = Format(prRec, "00.00")
                main.EpTM.TextoDNF(Strings.Left("SERVICIO " & tRec & Strings.Space(isizes), isizes - 18) & " " & Strings.Right(Strings.Space(17) & Mone.ToString & Format(Tot_Recargo, "#,##0.00"), 17))
            End If

            ' The extra consumption-tax line is printed only when MyCodeCountry is 170 and its
            ' amount is positive.
            If MyCodeCountry = 170 Then
                If Tot_imp4 > 0 Then
                    Dim prnac As String = Format(TporOtrIva, "00.00")
                    main.EpTM.TextoDNF(Strings.Left(" IM NAC CONS " & prnac & " % " & Strings.Space(isizes), isizes - 18) & " " & Strings.Right(Strings.Space(17) & Mone.ToString & Format(Tot_imp4, "#,##0.00"), 17))
                End If
            End If



            ' Each section is printed only when its base is positive; tax amounts go through
            ' My_Formati, while bases use Format.
            If be > 0 Then main.EpTM.TextoDNF(Strings.Left("TOTAL EXENTO " & Strings.Space(isizes), isizes - 18) & " " & Strings.Right(Strings.Space(17) & Mone.ToString & Format(be, "#,##0.00"), 17))
            If b1 > 0 Then
                main.EpTM.TextoDNF(Strings.Left("BI G (" & Format(Iva1, "00.00") & "%)" & Strings.Space(isizes), isizes - 18) & " " & Strings.Right(Strings.Space(17) & Mone.ToString & Format(b1, "#,##0.00"), 17))
                main.EpTM.TextoDNF(Strings.Left("IVA G (" & Format(Iva1, "00.00") & "%)" & Strings.Space(isizes), isizes - 18) & " " & Strings.Right(Strings.Space(17) & Mone.ToString & My_Formati(i1, "#,##0.00", 0), 17))
            End If

            If b2 > 0 Then
                main.EpTM.TextoDNF(Strings.Left("BI G (" & Format(Iva2, "00.00") & "%)" & Strings.Space(isizes), isizes - 18) & " " & Strings.Right(Strings.Space(17) & Mone.ToString & Format(b2, "#,##0.00"), 17))
                main.EpTM.TextoDNF(Strings.Left("IVA G (" & Format(Iva2, "00.00") & "%)" & Strings.Space(isizes), isizes - 18) & " " & Strings.Right(Strings.Space(17) & Mone.ToString & My_Formati(i2, "#,##0.00", 0), 17))
            End If

            If b3 > 0 Then
                main.EpTM.TextoDNF(Strings.Left("BI G (" & Format(Iva3, "00.00") & "%)" & Strings.Space(isizes), isizes - 18) & " " & Strings.Right(Strings.Space(17) & Mone.ToString & Format(b3, "#,##0.00"), 17))
                main.EpTM.TextoDNF(Strings.Left("IVA G (" & Format(Iva3, "00.00") & "%)" & Strings.Space(isizes), isizes - 18) & " " & Strings.Right(Strings.Space(17) & Mone.ToString & My_Formati(i3, "#,##0.00", 0), 17))
            End If

            main.EpTM.TextoDNF(Strings.StrDup(isizes, "-"))
            main.EpTM.TextoDNF(Strings.Left("TOTAL " & Strings.Space(isizes), isizes - 18) & " " & Strings.Right(Strings.Space(17) & Mone.ToString & Format(MontoApagar, "#,##0.00"), 17))
            main.EpTM.TextoDNF(Strings.StrDup(isizes, "-"))
            ' Credit sales end with a fixed text; cash sales end with det_Pago exactly as given.
            If Cond_pago Then
                main.EpTM.TextoDNF("VENTA CREDITO")
            Else
                main.EpTM.TextoDNF(det_Pago)
            End If
            exito = main.EpTM.CerrarDNF
            If Not exito Then Return False
            Return True
        Catch ex As Exception
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical, "Error al imprimir")
            EP_CancelDoc()
            Return False
        End Try

    End Function
    'Codificar el echo de imprimir el recibo de pago
    Friend Function EP_ReciboPago(ByVal detmon As String, ByVal isizes As Short) As Boolean
        Dim exito As Boolean = False
        exito = main.EpTM.AbrirDNF
        If Not exito Then Return False

        Try
            Dim monto1, monto2 As Double
            ' The declared size plays no part, since Split replaces the array; the fields in
            ' detmon are tab-separated.
            Dim dglin(12) As String

            ' An empty detmon cancels the document opened above and jumps past the close, so the
            ' function returns False.
            If detmon = Nothing Then EP_CancelDoc() : GoTo Saltar
            ' Fields used: 0 concept, 1 ID, 2 payer name, 3 tax ID, 4 document, 5 initial debt, 6
            ' its date, 7 and 8 amounts, 9 payment form. Fewer than ten fields throw an index
            ' error, and the catch cancels and returns False.
            dglin = Split(detmon, vbTab)
            main.EpTM.TextoDNF("RECIBO")
            main.EpTM.TextoDNF(Strings.StrDup(isizes, "-"))
            main.EpTM.TextoDNF("   Hemos recibido de:")
            main.EpTM.TextoDNF(Strings.Left(dglin(2).ToUpper, isizes))
            main.EpTM.TextoDNF(Strings.Left(IDpais.ToString & ": " & dglin(3).ToUpper & "  ID " & dglin(1), isizes))

            main.EpTM.TextoDNF(Strings.Left("Por concepto de: " & dglin(0).ToUpper, isizes))
            main.EpTM.TextoDNF(Strings.Left("Documento #: " & dglin(4).ToUpper & " Por " & Mone.ToString & dglin(8), isizes))
            main.EpTM.TextoDNF(Strings.Left("Deuda Inicial " & Mone.ToString & dglin(5).ToUpper & ", Del: " & dglin(6), isizes))
            ' Current debt is field 7 minus field 8, rounded to decTot: "500" and "120" give 380,
            ' and a non-numeric field 8 counts as 0. A non-numeric field 7 leaves the line out.
            If IsNumeric((dglin(7))) Then
                monto1 = CDbl(dglin(7))
                If IsNumeric(dglin(8)) Then monto2 = CDbl(dglin(8)) Else monto2 = 0
                main.EpTM.TextoDNF(Strings.Left("Deuda Actual " & Mone.ToString & Math.Round(monto1 - monto2, decTot), isizes))
            End If

            main.EpTM.TextoDNF("                       ")
            main.EpTM.TextoDNF(Strings.Left("Forma de Pago: " & dglin(9).ToUpper, isizes))
            main.EpTM.TextoDNF("     ")
            main.EpTM.TextoDNF("Firma")
            main.EpTM.TextoDNF("Sello")
            exito = main.EpTM.CerrarDNF
            If Not exito Then Return False
            Return True
        Catch ex As Exception
            EP_CancelDoc()
            Return False
        End Try
Saltar:
    End Function
    Friend Function EP_ReciboPos(ByVal detmon As String, ByVal isizes As Short) As Boolean
        Dim exito As Boolean = False
        exito = main.EpTM.AbrirDNF
        If Not exito Then Return False

        Try
            Dim monto1, monto2 As Double
            Dim dglin(12) As String

            ' Same layout, field order and empty-input handling as EP_ReciboPago.
            If detmon = Nothing Then EP_CancelDoc() : GoTo Saltar
            dglin = Split(detmon, vbTab)
            main.EpTM.TextoDNF("RECIBO")
            main.EpTM.TextoDNF(Strings.StrDup(isizes, "-"))
            main.EpTM.TextoDNF("   Hemos recibido de:")
            main.EpTM.TextoDNF(Strings.Left(dglin(2).ToUpper, isizes))
            main.EpTM.TextoDNF(Strings.Left(IDpais.ToString & ": " & dglin(3).ToUpper & "  ID " & dglin(1), isizes))

            main.EpTM.TextoDNF(Strings.Left("Por concepto de: " & dglin(0).ToUpper, isizes))
            main.EpTM.TextoDNF(Strings.Left("Documento #: " & dglin(4).ToUpper & " Por " & Mone.ToString & dglin(8), isizes))
            main.EpTM.TextoDNF(Strings.Left("Deuda Inicial " & Mone.ToString & dglin(5).ToUpper & ", Del: " & dglin(6), isizes))
            If IsNumeric((dglin(7))) Then
                monto1 = CDbl(dglin(7))
                If IsNumeric(dglin(8)) Then monto2 = CDbl(dglin(8)) Else monto2 = 0
                main.EpTM.TextoDNF(Strings.Left("Deuda Actual " & Mone.ToString & Math.Round(monto1 - monto2, decTot), isizes))
            End If

            main.EpTM.TextoDNF("                       ")
            main.EpTM.TextoDNF(Strings.Left("Forma de Pago: " & dglin(9).ToUpper, isizes))
            main.EpTM.TextoDNF("     ")
            main.EpTM.TextoDNF("Firma")
            main.EpTM.TextoDNF("Sello")
            exito = main.EpTM.CerrarDNF
            If Not exito Then Return False
            Return True
        Catch ex As Exception
            EP_CancelDoc()
            Return False
        End Try
Saltar:
    End Function

    ''' <summary>
    ''' Column-aligned operator report for a given width: descriptions take isizes - 18 characters
    ''' and amounts are right-aligned in 17 with currency and two decimals. The heading also names
    ''' UsuarioDiario, cut to the width.
    ''' </summary>
    Friend Function EPOPERADOR(ByVal isizes As Short) As Boolean
        Dim exito As Boolean = False
        exito = main.EpTM.AbrirDNF
        If Not exito Then Return False
        Try
            main.EpTM.TextoDNF(NombreEmpresa.ToString)
            main.EpTM.TextoDNF(IDpais.ToString & " " & RifEmpresa.ToString)
            main.EpTM.TextoDNF(DirEmpresa.ToString)
            main.EpTM.TextoDNF(TelEmpresa.ToString)

            main.EpTM.TextoDNF("Fecha: " & main.lblfecaja.Text)
            main.EpTM.TextoDNF(Strings.StrDup(isizes, "-"))
            main.EpTM.TextoDNF(Strings.Left("INFORME OPERADOR " & UsuarioDiario, isizes))
            main.EpTM.TextoDNF(Strings.StrDup(isizes, "-"))

            main.EpTM.TextoDNF("Hora de Inicio " & info.Label2.Text)
            main.EpTM.TextoDNF("Hora de Cierre " & main.lblhora.Text)
            main.EpTM.TextoDNF("Fecha de Inicio " & info.Label4.Text)
            main.EpTM.TextoDNF("Fecha de cierre " & main.lblfecaja.Text)
            main.EpTM.TextoDNF("Equipo " & YoSoy)
            main.EpTM.TextoDNF(Strings.StrDup(isizes, "-"))

            main.EpTM.TextoDNF(Strings.Left("Descripción" & Strings.Space(isizes), isizes - 18) & " " & Strings.Right(Strings.Space(17) & "Monto", 17))
            main.EpTM.TextoDNF(Strings.StrDup(isizes, "-"))


            For i As Integer = 0 To info.db1.RowCount - 1
                ' Each info.db1 amount goes through CDbl, so a non-numeric cell throws and the
                ' catch cancels the document.
                main.EpTM.TextoDNF(Strings.Left(info.db1.Item(0, i).Value & Strings.Space(isizes), isizes - 18) & " " & Strings.Right(Strings.Space(17) & Mone.ToString & Format(CDbl(info.db1.Item(1, i).Value), "#,##0.00"), 17))
            Next
            ' The totals come from label text through CDbl, so non-numeric text throws and the
            ' catch cancels the document and returns False.
            main.EpTM.TextoDNF(Strings.Left("Totales " & Strings.Space(isizes), isizes - 18) & " " & Strings.Right(Strings.Space(17) & Mone.ToString & Format(CDbl(info.lbltotalventa.Text), "#,##0.00"), 17))
            main.EpTM.TextoDNF(Strings.Left("Totales en Caja " & Strings.Space(isizes), isizes - 18) & " " & Strings.Right(Strings.Space(17) & Mone.ToString & Format(CDbl(info.txtcaja.Text), "#,##0.00"), 17))
            exito = main.EpTM.CerrarDNF
            If Not exito Then Return False
            Return True
        Catch ex As Exception
            EP_CancelDoc()
            Return False
        End Try
    End Function
    Friend Function EP_Pedidos(ByVal npedido As String, ByVal n1 As String, ByVal n2 As String, ByVal n3 As String, ByVal n4 As String, ByVal n5 As String, ByVal n6 As String, ByVal isizes As Short) As Boolean
        Dim exito As Boolean = False
        exito = main.EpTM.AbrirDNF
        If Not exito Then Return False
        Try
            main.EpTM.TextoDNF("PEDIDO #: " & npedido)
            main.EpTM.TextoDNF(Strings.StrDup(isizes, "-"))
            ' A non-numeric total becomes 0, so an empty n1 prints 0.00. n2 fills the ID line and
            ' n3 the client line.
            If Not IsNumeric(n1) Then n1 = 0
            main.EpTM.TextoDNF(Strings.Left("TOTAL: " & Strings.Space(isizes), isizes - 18) & " " & Strings.Right(Strings.Space(17) & Mone.ToString & Format(CDbl(n1), "#,##0.00"), 17))
            main.EpTM.TextoDNF(Strings.Left(IDpais.ToString & ": " & n2, isizes))
            main.EpTM.TextoDNF(Strings.Left("CLIENTE: " & n3, isizes))
            main.EpTM.TextoDNF("EQUIPO: " & YoSoy)
            exito = main.EpTM.CerrarDNF
            If Not exito Then Return False
            Return True

        Catch ex As Exception
            EP_CancelDoc()
            Return False
        End Try
    End Function
    Friend Function EP_CambiatasasIval(ByVal t1 As Double, ByVal t2 As Double, ByVal t3 As Double) As Boolean

        Return False
    End Function

    Friend Function EP_CambiarFecha(ByVal cfecha As String, ByVal chora As String) As Boolean
        Try
            cfecha = Replace(cfecha, "/", "")
            ' The date is swapped end for end like the memory report dates: "25/12/23" becomes
            ' "231225".
            cfecha = Strings.Right(cfecha, 2) & Mid(cfecha, 3, 2) & Strings.Left(cfecha, 2)

            chora = Replace(chora, ":", "")
            ' Colons are removed and six characters kept: "14:30:05" gives "143005", and "14:30"
            ' gives "1430".
            chora = Strings.Left(chora, 6)

            Dim dres As String = main.EpTM.EstableceFechaHora(cfecha, chora)
            Threading.Thread.Sleep(700)
            ' Only the exact text "OK" from the printer counts as success.
            If dres = "OK" Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox("Ha ocurrido un error", MsgBoxStyle.Information, "Respuesta de Impresora")
            Return False
        End Try

    End Function

    Friend Function EP_Preliminar(ByVal MesOx As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal b1 As Double, ByVal SubEx As Double, ByVal i1a As Double, ByVal TTotal As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal TporOtrIva As Double, ByVal Tot_imp4 As Double, ByVal FechaEmite As String, ByVal PCS As Boolean, ByVal isizes As Integer) As Boolean
        ' Obji must be a DataGridView; columns 0 quantity, 2 description and 4 line amount are
        ' read.
        Dim dgv As System.Windows.Forms.DataGridView = DirectCast(Obji, System.Windows.Forms.DataGridView)
        Dim exito As Boolean = False
        exito = main.EpTM.AbrirDNF
        If Not exito Then Return False

        Try
            ' PCS selects the account-detail layout, which omits amounts and totals; otherwise the
            ' spaced-out PRESUPUESTO heading and the totals are printed.
            If Not PCS Then
                main.EpTM.TextoDNF(Strings.Left("P R E S U P U E S T O", isizes))
            Else
                main.EpTM.TextoDNF(Strings.Left("DETALLE DE CUENTA ", isizes))
            End If
            main.EpTM.TextoDNF(Strings.Left(MesOx, isizes))
            main.EpTM.TextoDNF(Strings.StrDup(isizes, "-"))
            main.EpTM.TextoDNF(Strings.StrDup(isizes, "-"))

            For i As Integer = 0 To dgv.Rows.Count - 1

                ' A quantity of zero or less marks a free text row printed as its description.
                ' Other rows show quantity and description, and with PCS False also the column-4
                ' amount in the 17-character field.
                If CDbl(dgv.Item(0, i).Value) <= 0 Then 'mensaje variable
                    main.EpTM.TextoDNF(Strings.Left(Reemp(CStr(dgv.Item(2, i).Value)), isizes))
                Else

                    If Not PCS Then
                        main.EpTM.TextoDNF(Strings.Left(Reemp(CStr(dgv.Item(0, i).Value)) & " " & Reemp(CStr(dgv.Item(2, i).Value)) & Strings.Space(isizes), isizes - 18) & " " & Strings.Right(Strings.Space(17) & Mone.ToString & Format(CDbl(dgv.Item(4, i).Value), "#,##0.00"), 17))
                    Else
                        main.EpTM.TextoDNF(Strings.Left(Reemp(CStr(dgv.Item(0, i).Value)) & " " & Reemp(CStr(dgv.Item(2, i).Value)), isizes))
                    End If

                End If
            Next

            main.EpTM.TextoDNF(Strings.StrDup(isizes, "-"))

            If Not PCS Then
                main.EpTM.TextoDNF(Strings.Left("SUBTTL " & Strings.Space(isizes), isizes - 18) & " " & Strings.Right(Strings.Space(17) & Mone.ToString & Format(SubTotal, "#,##0.00"), 17))
                If prRec > 0 Then
                    Dim tRec As String = Format(prRec, "00.00")
                    main.EpTM.TextoDNF(Strings.Left("SERVICIO " & tRec & " % " & Strings.Space(isizes), isizes - 18) & " " & Strings.Right(Strings.Space(17) & Mone.ToString & Format(Tot_Recargo, "#,##0.00"), 17))
                End If
                If MyCodeCountry = 170 Then
                    If Tot_imp4 > 0 Then
                        Dim prnac As String = Format(TporOtrIva, "00.00")
                        main.EpTM.TextoDNF(Strings.Left(" IM NAC CONS " & prnac & " % " & Strings.Space(isizes), isizes - 18) & " " & Strings.Right(Strings.Space(17) & Mone.ToString & Format(Tot_imp4, "#,##0.00"), 17))
                    End If
                End If

                ' A positive SubTotal prints the base and tax for the first rate only, from b1 and
                ' i1a; there are no lines for the other rates here.
                If SubTotal > 0 Then
                    main.EpTM.TextoDNF(Strings.Left("BI G (" & Format(Iva1, "00.00") & "%)" & Strings.Space(isizes), isizes - 18) & " " & Strings.Right(Strings.Space(17) & Mone.ToString & Format(b1, "#,##0.00"), 17))
                    main.EpTM.TextoDNF(Strings.Left("IVA G (" & Format(Iva1, "00.00") & "%)" & Strings.Space(isizes), isizes - 18) & " " & Strings.Right(Strings.Space(17) & Mone.ToString & My_Formati(i1a, "#,##0.00", 0), 17))
                End If

                If SubEx > 0 Then main.EpTM.TextoDNF(Strings.Left("TOTAL EXENTO " & Strings.Space(isizes), isizes - 18) & " " & Strings.Right(Strings.Space(17) & Mone.ToString & Format(SubEx, "#,##0.00"), 17))

                main.EpTM.TextoDNF(Strings.Left("TOTAL " & Strings.Space(isizes), isizes - 18) & " " & Strings.Right(Strings.Space(17) & Mone.ToString & Format(TTotal, "#,##0.00"), 17))
                main.EpTM.TextoDNF(Strings.StrDup(isizes, "-"))
            End If
            main.EpTM.TextoDNF(" No valido como factura ")
            ' The footer leaves blanks to fill by hand: "Cliente " plus isizes - 9 underscores is
            ' one short of the width, while the ID line fills it exactly.
            main.EpTM.TextoDNF("Cliente " & Strings.StrDup(isizes - 9, "_"))
            main.EpTM.TextoDNF(IDpais.ToString & " " & Strings.StrDup(isizes - (IDpais.Length + 1), "_"))
            main.EpTM.TextoDNF("  ")
            If mensajePre.Length > 1 Then main.EpTM.TextoDNF(Strings.Left(mensajePre.ToString, isizes))

            exito = main.EpTM.CerrarDNF
            If Not exito Then Return False
            Return True
        Catch ex As Exception
            EP_CancelDoc()
            Return False
        End Try
    End Function
    Friend Function EP_Delivery(ByVal detalles As String, ByVal Obji As Object, ByVal Totalapagar As Double, ByVal fechaemite As String, ByVal isizes As Integer) As Boolean
        Dim dgv As System.Windows.Forms.DataGridView = DirectCast(Obji, System.Windows.Forms.DataGridView)
        Dim exito As Boolean = True
        exito = main.EpTM.AbrirDNF
        If Not exito Then Return False
        Dim dglin() As String 'Recibe el detalle de las lineas
        Try
            ' detalles is pipe-separated: field 0 receiver, 2 address, 3 dispatcher. Fewer than
            ' four fields throw an index error, and the catch cancels the document.
            dglin = Split(detalles, "|")
            ' Each line is sent only while exito holds, so the first refused line stops all later
            ' text, but the close below still runs.
            If exito Then
                exito = main.EpTM.TextoDNF(Strings.Left(":: DELIVERY - DESPACHO A DOMICILIO ::", isizes))
            End If
            If exito Then
                exito = main.EpTM.TextoDNF(Strings.StrDup(isizes, "-"))
            End If
            If exito Then
                exito = main.EpTM.TextoDNF(Strings.Left(" Fecha: " & fechaemite, isizes))
            End If
            If exito Then
                exito = main.EpTM.TextoDNF(Strings.Left("  Hora: " & Format(TimeOfDay, "hh:mm tt"), isizes))
            End If
            If exito Then
                exito = main.EpTM.TextoDNF(Strings.Left("Recibe: " & dglin(0), isizes))
            End If
            ' "Recibe: " is 8 characters, so the first line shows isizes - 8 of the name and the
            ' rest starts at isizes - 7: width 40 shows 32 characters, then characters 33 to 72.
            If dglin(0).Length > isizes - 8 Then
                If exito Then exito = main.EpTM.TextoDNF(Strings.Mid(dglin(0), isizes - 7, isizes))
            End If
            If exito Then
                exito = main.EpTM.TextoDNF(Strings.Left("Despachar en: " & dglin(2), isizes))
            End If
            ' "Despachar en: " is 14 characters: at width 40 the address prints characters 1 to
            ' 26, then 27 to 66, then 67 to 106. Only the second part goes through Reemp before it
            ' is cut.
            If dglin(2).Length > isizes - 14 Then
                If exito Then exito = main.EpTM.TextoDNF(Strings.Mid(Reemp(dglin(2)), isizes - 13, isizes))
            End If
            If dglin(2).Length > isizes - 14 + isizes Then
                If exito Then exito = main.EpTM.TextoDNF(Strings.Mid(dglin(2), isizes - 14 + isizes + 1, isizes))
            End If
            If exito Then exito = main.EpTM.TextoDNF(Strings.StrDup(isizes, "-"))
            If exito Then exito = main.EpTM.TextoDNF(Strings.Left("[- Productos Despachados en Pedido -]", isizes))
            If exito Then exito = main.EpTM.TextoDNF(Strings.StrDup(isizes, "-"))
            Dim i As Integer
            For i = 0 To dgv.Rows.Count - 1
                If exito Then
                    exito = main.EpTM.TextoDNF(Reemp(Strings.Left(dgv.Item(0, i).Value & "-" & dgv.Item(2, i).Value & Strings.Space(isizes - 14), isizes)))
                End If
                Dim dglin21() As String
                Dim dglin22() As String
                Dim dglin23() As String
                ' Columns 12 to 14 hold optional pipe-separated extras, and the second field of
                ' each is printed after "*** ", cut to 40: "x|Sin cebolla" prints "*** Sin
                ' cebolla". A non-empty value with no pipe throws an index error into the catch.
                If dgv.Item(12, i).Value <> "" Then
                    dglin21 = Split(dgv.Item(12, i).Value, "|")
                    If exito Then exito = main.EpTM.TextoDNF("*** " & Reemp(Strings.Left(dglin21(1), 40)))
                End If
                If dgv.Item(13, i).Value <> "" Then
                    dglin22 = Split(dgv.Item(13, i).Value, "|")
                    If exito Then exito = main.EpTM.TextoDNF("*** " & Reemp(Strings.Left(dglin22(1), 40)))
                End If
                If dgv.Item(14, i).Value <> "" Then
                    dglin23 = Split(dgv.Item(14, i).Value, "|")
                    If exito Then exito = main.EpTM.TextoDNF("*** " & Reemp(Strings.Left(dglin23(1), 40)))
                End If

            Next
            If exito Then exito = main.EpTM.TextoDNF(Strings.StrDup(isizes, "-"))
            If exito Then exito = main.EpTM.TextoDNF(Strings.Left("Total Pedido " & Mone.ToString & " " & Totalapagar, isizes))
            If exito Then
                ' The currency symbol is followed by isizes - 24 underscores, and the line is cut
                ' to the width.
                exito = main.EpTM.TextoDNF(Strings.Left("Costo del Despacho " & Mone.ToString & Strings.StrDup(isizes - 24, "_"), isizes))
            End If
            If exito Then
                exito = main.EpTM.TextoDNF(Strings.Left("Despachado por: " & dglin(3).ToUpper, isizes))
            End If
            If exito Then
                exito = main.EpTM.TextoDNF("  ")
            End If
            ' One more blank line is sent whether or not exito holds; its result does not change
            ' the answer.
            If Not main.EpTM.TextoDNF("  ") Then
                i += 1
            End If
            ' exito is overwritten by the close, so the answer reflects only the open and the
            ' close, not any refused text line.
            exito = main.EpTM.CerrarDNF
            If Not exito Then Return False
            Return True
        Catch ex As Exception
            EP_CancelDoc()
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Tip receipt. If the first line fails, the non-fiscal document opened above is cancelled
    ''' and the function returns False. Later failures only skip the remaining lines.
    ''' </summary>
    Friend Function EP_Propina(ByVal nmeson As String, ByVal Totalpropina As Double, ByVal fechaemite As String, ByVal ndoc As String, ByVal isizes As Integer) As Boolean
        Dim exito As Boolean = True
        exito = main.EpTM.AbrirDNF
        If Not exito Then Return False
        Try
            If exito Then
                exito = main.EpTM.TextoDNF(Strings.Left(":: RECIBI PROPINA ::", isizes))
            End If

            ' When the heading line is refused, the document is cancelled and the remaining lines
            ' are never sent.
            If Not exito Then EP_CancelDoc() : Return False
            If exito Then exito = main.EpTM.TextoDNF(Strings.StrDup(isizes, "-"))
            If exito Then
                exito = main.EpTM.TextoDNF(Strings.Left(" Fecha: " & fechaemite, isizes))
            End If
            If exito Then
                exito = main.EpTM.TextoDNF(Strings.Left("  Hora: " & Format(TimeOfDay, "hh:mm tt"), isizes))
            End If
            If exito Then
                exito = main.EpTM.TextoDNF(Strings.Left("Recibe: " & nmeson, isizes))
            End If
            If exito Then exito = main.EpTM.TextoDNF(Strings.StrDup(isizes, "-"))
            ' Totalpropina is joined in its default text form, so 15 prints as "15", not "15.00".
            If exito Then exito = main.EpTM.TextoDNF(Strings.Left("Total Propina " & Mone.ToString & " " & Totalpropina, isizes))
            If exito Then exito = main.EpTM.TextoDNF(Strings.Left("Por documento # " & ndoc, isizes))
            If exito Then
                exito = main.EpTM.TextoDNF("  ")
            End If
            ' The close runs even after a refused line, and its result alone decides True or False
            ' here.
            exito = main.EpTM.CerrarDNF
            If Not exito Then Return False
            Return True
        Catch ex As Exception
            EP_CancelDoc()
            Return False
        End Try

    End Function

End Class
