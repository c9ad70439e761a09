' Drives a fiscal printer through the native PNPDLL.DLL, turning each driver reply into a Boolean:
' a command succeeds only when the DLL returns the text "OK". Fiscal sales (HASLegal) and credit
' notes (HASLegalNotaCr) run in a fixed order: status check, open the fiscal document, one item
' per DataGridView row plus an optional surcharge item, partial close, free text lines, then
' total. A rejected opening, item or partial close cancels the document through HAS_CancelDoc.
' Non-fiscal slips are framed by HAS_AbrirDNF and HAS_CerrarDNF, with HAS_TextoNF lines laid out
' to the width isizes. HASFunciones fills shared values such as Pfdate and the document counters,
' which HASfechaPrinter and the callers then use.
Imports System.Text

Public Class hasar1
#Region "Funciones de dll HASAR"
    ''' <summary>
    ''' Each entry point returns a short status string, and the wrappers below treat only "OK" as
    ''' success. Arguments are ByRef String, so the DLL receives the caller's variable and may write
    ''' text back into it. A Declare with no Ansi/Unicode/Auto modifier marshals strings as ANSI.
    ''' </summary>
    Declare Function PFabrefiscal Lib "PNPDLL.DLL" (ByRef Razon As String, ByRef RIF As String) As String
    Declare Function PFtotal Lib "PNPDLL.DLL" () As String
    Declare Function PFrepz Lib "PNPDLL.DLL" () As String
    Declare Function PFrepx Lib "PNPDLL.DLL" () As String
    Declare Function PFrenglon Lib "PNPDLL.DLL" (ByRef Descripcion As String, ByRef cantidad As String, ByRef monto As String, ByRef iva As String) As String
    Declare Function PFabrepuerto Lib "PNPDLL.DLL" (ByRef numero As String) As String
    Declare Function PFcierrapuerto Lib "PNPDLL.DLL" () As String
    Declare Function PFDisplay950 Lib "PNPDLL.DLL" (ByRef edlinea As String) As String
    Declare Function PFAbreNF Lib "PNPDLL.DLL" () As String
    Declare Function PFLineaNF Lib "PNPDLL.DLL" (ByRef edlinea As String) As String
    Declare Function PFCierraNF Lib "PNPDLL.DLL" () As String
    Declare Function PFDescuento Lib "PNPDLL.DLL" (ByRef edbarra As String, ByRef monto As String) As String
    Declare Function PFCortar Lib "PNPDLL.DLL" () As String
    Declare Function PFTfiscal Lib "PNPDLL.DLL" (ByRef edlinea As String) As String
    Declare Function PFparcial Lib "PNPDLL.DLL" () As String
    Declare Function PFSerial Lib "PNPDLL.DLL" () As String
    Declare Function PFtoteconomico Lib "PNPDLL.DLL" () As String
    Declare Function PFCancelaDoc Lib "PNPDLL.DLL" (ByRef edlinea As String, ByRef monto As String) As String
    Declare Function PFGaveta Lib "PNPDLL.DLL" () As String
    Declare Function PFDevolucion Lib "PNPDLL.DLL" (ByRef razon As String, ByRef rif As String, ByRef comp As String, ByRef maqui As String, ByRef fecha As String, ByRef hora As String) As String
    Declare Function PFSlipON Lib "PNPDLL.DLL" () As String
    Declare Function PFSLIPOFF Lib "PNPDLL.DLL" () As String
    Declare Function PFestatus Lib "PNPDLL.DLL" (ByRef edlinea As String) As String
    Declare Function PFreset Lib "PNPDLL.DLL" () As String
    Declare Function PFendoso Lib "PNPDLL.DLL" (ByRef campo1 As String, ByRef campo2 As String, ByRef campo3 As String, ByRef tipoendoso As String) As String
    Declare Function PFvalida675 Lib "PNPDLL.DLL" (ByRef campo1 As String, ByRef campo2 As String, ByRef campo3 As String, ByRef campo4 As String) As String
    Declare Function PFCheque2 Lib "PNPDLL.DLL" (ByRef mon As String, ByRef ben As String, ByRef fec As String, ByRef c1 As String, ByRef c2 As String, ByRef c3 As String, ByRef c4 As String, ByRef campo1 As String, ByRef campo2 As String) As String
    Declare Function PFcambiofecha Lib "PNPDLL.DLL" (ByRef edfecha As String, ByRef edhora As String) As String
    Declare Function PFcambiatasa Lib "PNPDLL.DLL" (ByRef t1 As String, ByRef t2 As String, ByRef t3 As String) As String
    Declare Function PFBarra Lib "PNPDLL.DLL" (ByRef edbarra As String) As String
    Declare Function PFVoltea Lib "PNPDLL.DLL" () As String
    Declare Function PFLeereloj Lib "PNPDLL.DLL" () As String
    Declare Function PFrepMemNF Lib "PNPDLL.DLL" (ByRef desf As String, ByRef hasf As String, ByRef modmem As String) As String
    Declare Function PFRepMemoriaNumero Lib "PNPDLL.DLL" (ByRef desn As String, ByRef hasn As String, ByRef modmem As String) As String
    Declare Function PFCambtipoContrib Lib "PNPDLL.DLL" (ByRef tip As String) As String
    ''' <summary>
    ''' Returns the printer's answer to the previous command as comma-separated text. Callers split
    ''' it and read fields by position: index 2 for error text or serial, index 3 for the status
    ''' code, and indexes 5, 6, 7, 9 and 11 in HASFunciones. It must be called right after the
    ''' command whose answer is wanted.
    ''' </summary>
    Declare Function PFultimo Lib "PNPDLL.DLL" () As String
    Declare Function PFTipoImp Lib "PNPDLL.DLL" (ByRef MODELO As String) As String
#End Region

    Private serialesAdd As New StringBuilder

    ''' <summary>
    ''' Opens the serial port named by PFpuerto and reports True only when PFabrepuerto answers
    ''' "OK". Every other reply, including the explicitly listed "ER", "NP" and "TO", and any
    ''' exception, gives False.
    ''' </summary>
    Friend Function HAS_OpenPort() As Boolean
        Dim UnPuerto$
        ' Only COM1 to COM6 are recognised. Any other text, such as "COM7" or an empty value,
        ' falls back to port 1. UnPuerto is a String, so "COM3" is passed to the DLL as the text
        ' "3".
        Select Case PFpuerto.ToString
            Case "COM1" : UnPuerto = 1
            Case "COM2" : UnPuerto = 2
            Case "COM3" : UnPuerto = 3
            Case "COM4" : UnPuerto = 4
            Case "COM5" : UnPuerto = 5
            Case "COM6" : UnPuerto = 6
            Case Else : UnPuerto = 1
        End Select
        Try
            Dim serr = PFabrepuerto(UnPuerto)
            Threading.Thread.Sleep(50)
            ' The ER, NP and TO cases have no body, so they drop out of the Select and reach the
            ' Return False below it, the same as Case Else.
            Select Case serr
                Case "OK" : Return True
                Case "ER" 'si hay un error al abrir el puerto
                Case "NP" 'si no hay puerto
                Case "TO" 'mensaje de tiempo de espera excedido
                Case Else : Return False
            End Select
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Both HASiniciaF and HASiniciaPuerto discard the open result, so a port that fails to open
    ''' only shows up later as a non-"OK" reply from the next command.
    ''' </summary>
    Friend Sub HASiniciaF()
        HAS_OpenPort()
    End Sub
    Friend Sub HASiniciaPuerto()
        HAS_OpenPort()
    End Sub
    'SOlo si el objeto al que se le envio el parametro es tipo Quien Son nos dira que tipo de impresor es
    Friend Function HAS_TipoImpresora(eltipo As String) As Boolean
        Try
            Dim elstatus = PFTipoImp(eltipo)
            If elstatus = "OK" Then : Return True
            Else

                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Asks the printer for its serial with PFSerial, then reads field 2 of PFultimo into the
    ''' shared SerialMaquinaN builder. The builder is cleared first, so it holds only the latest
    ''' serial. A reply with fewer than three fields raises an exception, which returns False.
    ''' </summary>
    Friend Function HASserialPrinter() As Boolean
        Try
            Dim elstatus = PFSerial()
            If elstatus = "OK" Then
                Dim eltemp(4) As String
                eltemp = Split(PFultimo(), ",")
                SerialMaquinaN.Length = 0
                SerialMaquinaN.Append(eltemp(2))
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Opens the port, requests status "N", and passes field 3 of the last reply to HASStatusError.
    ''' That field is what decides True or False, so the printer may be cancelling a document or
    ''' running a Z report as a side effect of this check.
    ''' </summary>
    Friend Function HASCheckPrinter() As Boolean
        HASiniciaF()
        Try
            Dim elstatus$ = PFestatus("N")
            If elstatus = "OK" Then
                Dim elsplit(3) As String
                elsplit = Split(PFultimo(), ",")
                If HASStatusError(elsplit(3)) Then : Return True
                Else : Return False
                End If
            Else : Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Maps the two-character status code to a Boolean, acting on some codes. "01" cancels the open
    ''' document and "02" closes a non-fiscal document, both then reporting True. "03" and "00"
    ''' pass. Codes "10" to "14" show a critical message and return False, as does any unknown code.
    ''' </summary>
    Friend Function HASStatusError(ByVal respPF As String) As Boolean
        Select Case respPF
            Case "00" : Return True 'Todo en orden
            Case "01" : HAS_CancelDoc() : Return True 'Documento cancelado
            Case "02" : PFCierraNF() : Return True 'Documento Abierto
            Case "03" : Return True 'Impresora tartamudeando
            Case "04"
                ' For code "04" a Z report is attempted, but the result is False whether or not
                ' the report prints. The caller's current operation therefore stops, and the user
                ' retries after the Z.
                MsgBox("Mas de un día desde el último reporte Z." & vbCrLf & _
                       "Es necesario realizar un reporte Z", MsgBoxStyle.Exclamation, "Necesario un Reporte Z")
                HASCierreZ()
                Return False
            Case "05" : Return False 'Se está realizando el reporte Z
            Case "08"
                MsgBox("Equipo Bloqueado a la espera de impresión de cierre Z" & vbCrLf & _
                "Debe Reiniciar la Impresora fiscal" & vbCrLf & _
                "Imprima un reporte Z al Reiniciar", MsgBoxStyle.Critical, "Reiniciar equipo")
                ' For code "08" the outcome follows HASCierreZ, so a Z report printed here lets
                ' the calling sale continue.
                If HASCierreZ() Then
                    Return True
                Else : Return False
                End If

            Case "10" 'Error en calculo de bcc
                MsgBox("Error critico. Error en BCC RAM" & vbCrLf & _
                       "Es necesaria la intervención del servicio técnico.", MsgBoxStyle.Critical, "SERVICIO TECNICO")
                Return False
            Case "11" 'Error en calculo de bcc
                MsgBox("Error critico. Error en BCC ROM" & vbCrLf & _
                       "Es necesaria la intervención del servicio técnico.", MsgBoxStyle.Critical, "SERVICIO TECNICO")
                Return False
            Case "12" 'Error en formato de fecha en RAM
                MsgBox("Error critico. Error de formato de FECHA en RAM" & vbCrLf & _
                       "Es necesaria la intervención del servicio técnico.", MsgBoxStyle.Critical, "SERVICIO TECNICO")
                Return False
            Case "13" 'Error en formato de data al realizar un Z
                MsgBox("Error critico. Error de formato de datos al realizar un Z" & vbCrLf & _
                       "Es necesaria la intervención del servicio técnico.", MsgBoxStyle.Critical, "SERVICIO TECNICO")
                Return False
            Case "14" 'No quedan mas lugar de la memoria fiscal
                MsgBox("Error critico. Limite de memoria fiscal" & vbCrLf & _
                       "Es necesaria la intervención del servicio técnico.", MsgBoxStyle.Critical, "SERVICIO TECNICO")
                Return False
            Case Else
                Return False
        End Select


    End Function
    ''' <summary>
    ''' Opens the port and prints the Z report. The 500 ms pause after PFrepz delays whatever
    ''' command the caller sends next.
    ''' </summary>
    Friend Function HASCierreZ() As Boolean
        HASiniciaF()
        Try
            Dim elresp$ = PFrepz()
            System.Threading.Thread.Sleep(500)
            If elresp = "OK" Then : Return True
            Else : Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Same sequence as HASCierreZ but with the X report. The result is True only for an "OK"
    ''' reply.
    ''' </summary>
    Friend Function HASCierreX() As Boolean
        HASiniciaF()
        Try
            Dim elresp$ = PFrepx()
            System.Threading.Thread.Sleep(500)
            If elresp = "OK" Then : Return True
            Else : Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Prints a fiscal memory report between two Z numbers. Both bounds are forced to four digits,
    ''' e.g. "12" becomes "0012", and non-numeric text such as "abc" gives Val 0 and so "0000".
    ''' cmdoRDEN is passed to the DLL unchanged.
    ''' </summary>
    Friend Function HASReport_NuZeta(zeta1 As String, zeta2 As String, cmdoRDEN As String) As Boolean
        HASiniciaF()
        Try
            zeta1 = Format(Val(zeta1), "0000")
            zeta2 = Format(Val(zeta2), "0000")
            Dim elresp$ = PFRepMemoriaNumero(zeta1, zeta2, cmdoRDEN)
            System.Threading.Thread.Sleep(700)
            If elresp = "OK" Then : Return True
            Else : Return False
            End If
        Catch ex As Exception
            MsgBox("Ha ocurrido un error", MsgBoxStyle.Information, "Respuesta de Impresora")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Prints the fiscal memory report between two dates. Slashes are removed, then the first and
    ''' last two-character pairs swap. For example, "25/12/23" becomes "251223" and then "231225";
    ''' "25/12/2023" becomes "25122023" and ends up as "231225" too, because Mid(3,2) and Right(2)
    ''' pick "12" and "23".
    ''' </summary>
    Friend Function HASReport_FechaZeta(zeta1 As String, zeta2 As String, cmdoRDEN As String) As Boolean
        HASiniciaF()
        Try
            zeta1 = Replace(zeta1, "/", "")
            zeta2 = Replace(zeta2, "/", "")
            zeta1 = Right(zeta1, 2) + Mid(zeta1, 3, 2) + Left(zeta1, 2)
            zeta2 = Right(zeta2, 2) + Mid(zeta2, 3, 2) + Left(zeta2, 2)
            Dim elesu$ = PFrepMemNF(zeta1, zeta2, cmdoRDEN)
            System.Threading.Thread.Sleep(700)
            If elesu = "OK" Then : Return True
            Else : Return False
            End If
        Catch ex As Exception
            MsgBox("Ha ocurrido un error", MsgBoxStyle.Information, "Respuesta de Impresora")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Opens the port and sends the cash drawer command. The result is True only for an "OK" reply.
    ''' </summary>
    Friend Function HASGavetaRJ11() As Boolean
        HASiniciaF()
        Try

            Dim elresp$ = PFGaveta()
            If elresp = "OK" Then : Return True
            Else : Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Sends the partial close (subtotal) of the open fiscal document. Unlike the report methods,
    ''' it does not reopen the port, because it runs in the middle of a document the caller has
    ''' already started.
    ''' </summary>
    Friend Function HAS_CierreParcial() As Boolean
        Try
            Dim elresp = PFparcial()
            System.Threading.Thread.Sleep(700)
            If elresp = "OK" Then : Return True
            Else : Return False
            End If
        Catch ex As Exception
            MsgBox("Ha ocurrido un error", MsgBoxStyle.Information, "Respuesta de Impresora")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Sends the final total that closes the fiscal document. HASLegal and HASLegalNotaCr turn a
    ''' False result here into PFNerror = True.
    ''' </summary>
    Friend Function HAS_CierreTotal() As Boolean
         Try
            Dim elresp$ = PFtotal()
            System.Threading.Thread.Sleep(200)
            If elresp = "OK" Then : Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Sends PFCancelaDoc with the fixed arguments "C" and "0". It is used after any rejected step
    ''' of a fiscal or non-fiscal document, and by HASStatusError for status "01".
    ''' </summary>
    Private Function HAS_CancelDoc() As Boolean
        Try
            Dim elresp$ = PFCancelaDoc("C", "0")
            System.Threading.Thread.Sleep(200)
            If elresp = "OK" Then : Return True
            Else : Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Opens a fiscal invoice with the customer's name and RIF. Any reply other than "OK" ends in
    ''' False: HAS_FiscalError only shows the matching message, and when it returns False the
    ''' function still falls through to the default False.
    ''' </summary>
    Private Function HAS_AbrirLegal(nnombre As String, ncii As String, tipePrt As Single) As Boolean
        Try
            Dim elresp$
            ' A VB string compared with Nothing by = is also equal when it is "", so a blank cii
            ' opens the document with empty name and RIF fields.
            If ncii = Nothing Then
                Dim rif$ = ""
                Dim nom$ = ""
                elresp = PFabrefiscal(nom, rif)
            Else
                ' tipePrt 1 allows a 40-character name, and any other value allows 22. The RIF is
                ' always cut to 12 characters. HASLegal passes 0, so invoices use the 22-character
                ' form.
                If tipePrt = 1 Then
                    Dim nom$ = Left(Reemp(nnombre), 40)
                    Dim rif$ = Left(Reemp(ncii), 12)
                    elresp = PFabrefiscal(nom, rif)
                Else
                    Dim nom$ = Left(Reemp(nnombre), 22)
                    Dim rif$ = Left(Reemp(ncii), 12)
                    elresp = PFabrefiscal(nom, rif)
                End If
            End If

            System.Threading.Thread.Sleep(700)
            If elresp = "OK" Then
                Return True
            Else
                ' Field 2 of the last reply carries the "ERROR n" text that HAS_FiscalError
                ' recognises.
                Dim Rstatus(3) As String
                Rstatus = Split(PFultimo(), ",")
                If HAS_FiscalError(Rstatus(2)) Then : Return False : Exit Function
                End If
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Opens a return (credit note) document referring to the invoice number, machine serial, date
    ''' and time given. A blank cii replaces both name and RIF with fixed "No Contribuyente" texts.
    ''' A blank name with a RIF present only replaces the name. The success and failure handling
    ''' matches HAS_AbrirLegal.
    ''' </summary>
    Private Function HAS_AbrirDevolucion(nnombre As String, ncii As String, ncomp As String, nmaq As String, nfecha As String, nhora As String, tipeprt As Single) As Boolean
        Try
            Dim elresp$
            If Trim(ncii) = "" Then
                Dim rif$ = "No Cont"
                Dim nom$ = "No Contribuyente"
                elresp = PFDevolucion(nom, rif, ncomp, nmaq, nfecha, nhora)
            Else
                If Trim(nnombre) = "" Then : nnombre = "No Contribuyente"
                End If
                ' tipeprt 1 allows 38 characters for the name, and other values allow 22.
                ' HASLegalNotaCr always passes 0.
                If tipeprt = 1 Then
                    Dim nom$ = Left(Reemp(nnombre), 38)
                    Dim rif$ = Left(Reemp(ncii), 12)
                    elresp = PFDevolucion(nom, rif, ncomp, nmaq, nfecha, nhora)
                Else
                    Dim nom$ = Left(Reemp(nnombre), 22)
                    Dim rif$ = Left(Reemp(ncii), 12)
                    elresp = PFDevolucion(nom, rif, ncomp, nmaq, nfecha, nhora)
                End If
            End If
            System.Threading.Thread.Sleep(600)
            If elresp = "OK" Then
                Return True
            Else
                Dim Rstatus(3) As String
                Rstatus = Split(PFultimo(), ",")
                If HAS_FiscalError(Rstatus(2)) Then : Return False : Exit Function
                End If
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Adds one item line: description, quantity, unit price and VAT rate. The result is True only
    ''' for "OK". On failure, field 2 of the last reply is shown through HAS_FiscalError and False
    ''' results either way.
    ''' </summary>
    Private Function HAS_ItemProd(nprod As String, ncanti As String, nprecio As String, niva As String) As Boolean
        Try
            ' Commas are stripped from the rate. With a comma-decimal culture, Format(16, "00.00")
            ' gives "16,00", which is sent as "1600"; exempt items already arrive as "0000".
            niva = Replace(niva, ",", "")
            Dim elresp$ = PFrenglon(nprod, ncanti, nprecio, niva)
            System.Threading.Thread.Sleep(200)
            If elresp = "OK" Then : Return True
            Else
                Dim Rstatus(3) As String
                Rstatus = Split(PFultimo(), ",")
                If HAS_FiscalError(Rstatus(2)) Then : Return False : Exit Function
                End If
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Recognises "ERROR 1" to "ERROR 8" regardless of case and surrounding spaces, showing a
    ''' message box for 1, 3, 4, 7 and 8. It returns True for any of the eight, and False for other
    ''' text, including an empty field.
    ''' </summary>
    Private Function HAS_FiscalError(ByVal nError As String) As Boolean
        Select Case UCase(Trim(nError))
            Case Is = "ERROR 1"
                MsgBox("Hay un Caracter no valido en la descripción " & vbCrLf & _
                       "El caracter incluido no es valido", MsgBoxStyle.Exclamation, "Error de descripción")
                Return True
            Case Is = "ERROR 2" 'Lineas (35 por cada operación)
                Return True
            Case Is = "ERROR 3" 'Precio unitario del productro
                MsgBox("Error en el precio Unitario" & vbCrLf & _
                        "El precio escrito no es un numero valido", MsgBoxStyle.Exclamation, "Error en Precio unitario")
                Return True
            Case Is = "ERROR 4" 'Tipo de IVA
                MsgBox("Error de valor en el campo IVA" & vbCrLf & _
                       "El IVA agregado a este producto no es valido", MsgBoxStyle.Exclamation, "Error en valor de IVA")
                Return True
            Case Is = "ERROR 5" 'Instrucción no válida para la etapa del protocolo en la que se encuentra.
                Return True
            Case Is = "ERROR 6" 'Instrucción no válida para la etapa del protocolo en la que se encuentra.
                Return True
            Case Is = "ERROR 7" ' Memoria Fiscal llena
                MsgBox("La impresora debe ser fiscalizada", MsgBoxStyle.Critical, "Modo Demo finalizado")
                Return True
            Case Is = "ERROR 8" 'Falla de periféricos.Error desconocido (p. ej. impresora fuera de línea).
                MsgBox("La impresora no esta lista" & vbCrLf & _
                        "Posibles fallas: " & vbCrLf & _
                        "* Falta papel" & vbCrLf & _
                        "* Tapa abierta" & vbCrLf & _
                        "* Error de sensores y/o mecanismos" & vbCrLf & _
                        "Solucione el error y pulse Aceptar", MsgBoxStyle.Exclamation, "Error de Impresora")
                Return True
            Case Else
                Return False
        End Select
    End Function
    ''' <summary>
    ''' Prints one free text line inside the open fiscal document, after HAS_CierreParcial. Anything
    ''' past 40 characters is dropped, which is why callers split long names and addresses into
    ''' 40-character pieces.
    ''' </summary>
    Private Function HAS_LineaEXFiscal(ByVal nlinea As String) As Boolean
        Try
            Dim elresp As String = PFTfiscal(Left(nlinea, 40))
            Threading.Thread.Sleep(10)
            If elresp = "OK" Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Compares the printer date held in Pfdate with the cashier date shown in main.lblfecaja. It
    ''' must run after HASFunciones, which is what fills Pfdate. The result is True only when both
    ''' ddMMyy texts match.
    ''' </summary>
    Friend Function HASfechaPrinter() As Boolean
        Hoyes.Length = 0
        ' Hoyes becomes the program date as ddMMyy, e.g. 25 December 2023 gives "251223", the same
        ' layout HASFunciones builds for Pfdate.
        Hoyes.Append(Format(CDate(eformatTime(main.lblfecaja.Text)), "dd") & Format(CDate(eformatTime(main.lblfecaja.Text)), "MM") & Format(CDate(eformatTime(main.lblfecaja.Text)), "yy"))
        AhoraEs.Length = 0
        AhoraEs.Append(CStr(TimeOfDay))
        Dim es$ = Microsoft.VisualBasic.Left(Pfdate.ToString, 2) & "/" & Mid(Pfdate.ToString, 3, 2) & "/" & "20" & Mid(Pfdate.ToString, 5, 2)

        If Pfdate.ToString <> Hoyes.ToString Then
            If Left(es, 2) = "//" Then : MsgBox("¡No Existe comunicación Activa con la Impresora Fiscal!" & vbCrLf & "¡Verifique que este encendida y correctamente conectada!", MsgBoxStyle.Critical, "Error de Comunicación") : Return False
            Else : MsgBox("La Fecha de la Impresora fiscal no coincide con la fecha del programa" & vbCrLf & "Impresora fiscal: " & es & vbCrLf & "Fecha de Programa: " & main.lblfecaja.Text & vbCrLf & "Deben coincidir las fechas para facturar", MsgBoxStyle.Critical, "Error de Fecha") : Return False
            End If
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Reads status "N" from the printer and fills the shared date, time, Z counter and next
    ''' document number. hp22 selects the kind of document being prepared. On a failed status read
    ''' Pfdate and pftime are cleared, which HASfechaPrinter then reports as a lost connection.
    ''' </summary>
    Friend Function HASFunciones(ByVal hp22 As Short) As Boolean
        HASiniciaF()
        Try 'obtener la fecha de cierre interno
            Dim elstatus$ = PFestatus("N")
            If elstatus = "OK" Then
                Dim Rstatus(13) As String
                Rstatus = Split(PFultimo(), ",")
                Pfdate.Length = 0
                ' Field 5 has its first and last pairs swapped, e.g. "231225" becomes "251223", so
                ' Pfdate can be compared directly with Hoyes.
                Pfdate.Append(Right(Rstatus(5), 2) & Mid(Rstatus(5), 3, 2) & Left(Rstatus(5), 2))
                pftime.Length = 0
                pftime.Append(Rstatus(6))
                ' lAZz is the value in field 11 plus one, e.g. 57 gives 58.
                lAZz = Val(Rstatus(11)) + 1
                ' For hp22 0, the next invoice number is field 9 plus one. For hp22 1, a second
                ' status request "T" is made and field 7 plus one becomes the credit note number.
                ' Any other value sets the debit note number to 1. In each case NControlft
                ' receives the chosen number.
                If hp22 = 0 Then : NFacturaGeneral = Val(Rstatus(9)) + 1
                    NControlft = NFacturaGeneral
                ElseIf hp22 = 1 Then
                    elstatus = PFestatus("T")
                    If elstatus = "OK" Then
                        Dim rStatu(10) As String
                        Rstatus = Split(PFultimo(), ",")
                        NCreditoGeneral = Val(Rstatus(7)) + 1
                        NControlft = NCreditoGeneral
                    Else : Return False : Exit Function
                    End If
                Else : NDebitogeneral = 1
                    NControlft = NDebitogeneral
                End If
                ' The serial is refreshed here, but its result does not affect the True returned.
                HASserialPrinter()
                Return True
            Else
                Pfdate.Length = 0
                pftime.Length = 0
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Prints a complete fiscal invoice from the DataGridView passed as Obji. Columns used: 0
    ''' quantity, 1 code, 2 description, 3 price, 5 VAT kind. The printer is checked and the
    ''' document opened before any item is added. After the partial close, the text lines and the
    ''' total follow.
    ''' </summary>
    Friend Function HASLegal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String) As Boolean
        Dim midg1 As DataGridView = Obji
        Dim sumaitem As Double
        ' PFNerror is reset at each stage so that a flag left over from an earlier document cannot
        ' decide this one's result.
        PFNerror = False
        If Not HASCheckPrinter() Then
            Return False
            Exit Function
        End If
        PFNerror = False
        ' The printer-type argument 0 limits the fiscal header name to 22 characters. Longer names
        ' are reprinted in full as text lines after the partial close.
        If Not HAS_AbrirLegal(Reemp(clinti), Reemp(cii), 0) Then
            HAS_CancelDoc()
            PFNerror = True
            Return False : Exit Function
        End If
        Try
            For MiItem As Integer = 0 To midg1.Rows.Count - 1
                ' The VAT kind text picks the rate: "IVA1", "IVA2" or "IVA3" map to the shared
                ' rates formatted "00.00", and "EXENTO" or any other text becomes "0000".
                Dim MiIva$
                'Buscamos el IVA del Producto, producto por producto
                If midg1.Item(5, MiItem).Value = "EXENTO" Then
                    MiIva = "0000"
                ElseIf midg1.Item(5, MiItem).Value = "IVA1" Then
                    MiIva = Format(CDbl(Iva1), "00.00")
                ElseIf midg1.Item(5, MiItem).Value = "IVA2" Then
                    MiIva = Format(CDbl(Iva2), "00.00")
                ElseIf midg1.Item(5, MiItem).Value = "IVA3" Then
                    MiIva = Format(CDbl(Iva3), "00.00")
                Else
                    MiIva = "0000"
                End If
                ' The global discount percentage is taken off each unit price, e.g. price 100 with
                ' prdes 10 gives 90. No separate discount item is sent to the printer.
                sumaitem = CDbl(midg1.Item(3, MiItem).Value) - (CDbl(midg1.Item(3, MiItem).Value) * prdes / 100)
                Dim DesProd$ = midg1.Item(2, MiItem).Value
                ' When fis1 is set, the description is prefixed with the product code and a
                ' hyphen, e.g. code 15 and "ARROZ" give "15-ARROZ".
                If fis1 = True Then
                    DesProd = (midg1.Item(1, MiItem).Value.ToString + "-") & midg1.Item(2, MiItem).Value
                End If
                Dim largo = 20
                ' When fis3 is set and the description is over 22 characters, the overflow is
                ' printed first as a text line and the item keeps the next part. For a
                ' 30-character text, characters 1 to 20 go on the text line and 21 to 30 go on the
                ' item. Over 41 characters, the text line takes 40 and the item takes characters
                ' 41 to 60.
                If fis3 = True And DesProd.Length > (largo + 2) Then
                    If DesProd.Length > 41 Then
                        HAS_LineaEXFiscal(Left(Reemp(DesProd), 40)) 'AQUI IMPRIME CUALQUIER LINEA QUE SE ESTE PASANDO DEL TAMAÑO
                        DesProd = Mid(DesProd, 41, largo)
                    Else

                        HAS_LineaEXFiscal(Left(Reemp(DesProd), largo)) 'AQUI IMPRIME CUALQUIER LINEA QUE SE ESTE PASANDO DEL TAMAÑO
                        DesProd = Mid(DesProd, largo + 1, largo)
                    End If
                End If
                ' The quantity passes through CDbl and back to text, so "2" stays "2" and "1.500"
                ' becomes "1.5" under a dot-decimal culture.
                Dim cant$ = CDbl(midg1.Item(0, MiItem).Value)
                If Not HAS_ItemProd(Left(Reemp(DesProd), largo), cant.ToString, sumaitem, MiIva) Then
                    HAS_CancelDoc()
                    PFNerror = True
                    Return False
                    Exit Function
                End If
            Next
            ' A positive surcharge is added as one exempt item named with its percentage, quantity
            ' "1.000", e.g. "SERVICIO (10.00 %)" priced at Tot_Recargo.
            If Tot_Recargo > 0 Then
                Dim reca$ = Format(CDbl(prRec), "00.00")
                Dim canti$ = Format(CDbl(1), "0.000")
                If Not HAS_ItemProd("SERVICIO (" & reca & " %)", canti, Tot_Recargo, "0000") Then : HAS_CancelDoc() : PFNerror = True : Return False : End If
            End If
            PFNerror = False
            ' The partial close must come before the text lines below, because HAS_LineaEXFiscal
            ' prints into the document between subtotal and total.
            If Not HAS_CierreParcial() Then

                HAS_CancelDoc()
                PFNerror = True
                Return False
                Exit Function
            End If
            ' Names longer than the 22 characters sent in the header are printed again in up to
            ' two 40-character lines. Any part past character 80 is not printed.
            If clinti.Length > 22 Then
                HAS_LineaEXFiscal(Reemp(Left(clinti, 40)))
                If clinti.Length > 40 Then : HAS_LineaEXFiscal(Reemp(Mid(clinti, 41, 40))) : End If
            End If
            ' The address is printed only when it has more than one character. It spans up to two
            ' 40-character lines, followed by the phone when that is also longer than one
            ' character.
            If diri.Length > 1 Then
                HAS_LineaEXFiscal("Direccion Fiscal:")
                HAS_LineaEXFiscal(Reemp(Left(diri, 40)))
                If diri.Length > 40 Then : HAS_LineaEXFiscal(Mid(Reemp(diri), 41, 40)) : End If
                If tili.Length > 1 Then : HAS_LineaEXFiscal(Left("Telefono: " & tili, 40)) : End If
            End If
            ' Cond_pago False means a cash sale, showing the payment detail and the amount paid.
            ' True means a credit sale, showing the due date instead.
            If Not Cond_pago Then
                HAS_LineaEXFiscal("Forma de Pago: " & Reemp(det_Pago))
                HAS_LineaEXFiscal("Pagado: " & Mone.ToString & " " & Mipago1)
            Else
                HAS_LineaEXFiscal("Credito, Vence el: " + Reemp(FechaVence))
            End If
            If prdes > 0 Then : HAS_LineaEXFiscal(Left("** Descuento " & prdes & " % " & Tot_Desc, 40)) : End If
            Dim primer_ren As String = ""

            ' The first text line holds at most 17 characters of the message plus a space and 14
            ' characters of the seller label, 32 in all, so it fits the 40-character text line.
            primer_ren = Left(mensajeNuevo, 17) + " "
            If vendedor.Length > 2 Then
                primer_ren += Left("Vend: " + vendedor, 14)
            End If
            HAS_LineaEXFiscal(primer_ren)
            If mensajeFac.ToString <> Nothing Then
                HAS_LineaEXFiscal(Left(mensajeFac.ToString, 40))
            End If
            ' Customers who are not contributors get an extra line chosen by ElTipo_Contribuyente
            ' from MyContribuyentE and MyCodeCountry.
            If Not IsContribuyente Then : HAS_LineaEXFiscal(ElTipo_Contribuyente(MyContribuyentE, MyCodeCountry)) : End If
            ' A rejected total sets PFNerror. The result comes from PFNerror.
            If Not HAS_CierreTotal() Then : PFNerror = True : End If
            If PFNerror = False Then
                Return True
                Exit Function
            Else
                Return False
                Exit Function
            End If
        Catch ex As Exception
            ' An exception shows the message and returns False, but sends no cancel command,
            ' unlike the rejected-step paths above.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Prints a fiscal credit note with the same item rules as HASLegal, but the header is opened
    ''' through HAS_AbrirDevolucion. nota1 is the affected invoice number, nota2 its date and
    ''' serialprt1 the serial of the printer that issued it.
    ''' </summary>
    Friend Function HASLegalNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean
        Dim midg1 As DataGridView = Obji
        Dim sumaitem As Double
        PFNerror = False
        If Not HASCheckPrinter() Then
            Return False
            Exit Function
        End If
        PFNerror = False
        ' The date is reduced to dd/MM/yy, e.g. "25/12/2023" becomes "25/12/23". Characters 3 and
        ' 6 are skipped, so any single-character separator gives the same result.
        nota2 = Left(nota2, 2) + "/" + Mid(nota2, 4, 2) + "/" + Right(nota2, 2)
        ' The time of the affected invoice is always sent as "12:00", and the printer-type
        ' argument 0 limits the name to 22 characters.
        If Not HAS_AbrirDevolucion(Reemp(clinti), Reemp(cii), nota1, serialprt1, nota2, "12:00", 0) Then


            HAS_CancelDoc()
            PFNerror = True
            Return False
            Exit Function
        End If
        Try
            For MiItem As Integer = 0 To midg1.Rows.Count - 1
                Dim MiIva$
                'Buscamos el IVA del Producto, producto por producto
                If midg1.Item(5, MiItem).Value = "EXENTO" Then
                    MiIva = "0000"
                ElseIf midg1.Item(5, MiItem).Value = "IVA1" Then
                    MiIva = Format(CDbl(Iva1), "00.00")
                ElseIf midg1.Item(5, MiItem).Value = "IVA2" Then
                    MiIva = Format(CDbl(Iva2), "00.00")
                ElseIf midg1.Item(5, MiItem).Value = "IVA3" Then
                    MiIva = Format(CDbl(Iva3), "00.00")
                Else
                    MiIva = "0000"
                End If
                sumaitem = CDbl(midg1.Item(3, MiItem).Value) - (CDbl(midg1.Item(3, MiItem).Value) * prdes / 100)
                Dim DesProd$ = midg1.Item(2, MiItem).Value
                If fis1 = True Then
                    DesProd = (midg1.Item(1, MiItem).Value.ToString + "-") & midg1.Item(2, MiItem).Value
                End If
                ' Descriptions here are simply cut to 20 characters. There is no fis3 overflow
                ' line as in HASLegal.
                Dim largo = 20
                Dim cant$ = CDbl(midg1.Item(0, MiItem).Value)
                If Not HAS_ItemProd(Left(Reemp(DesProd), largo), cant.ToString, sumaitem, MiIva) Then
                    HAS_CancelDoc()
                    PFNerror = True
                    Return False
                    Exit Function
                End If
            Next
            If Tot_Recargo > 0 Then
                Dim reca$ = Format(CDbl(prRec), "00.00")
                Dim canti$ = Format(CDbl(1), "0.000")
                If Not HAS_ItemProd("SERVICIO (" & reca & " %)", canti, Tot_Recargo, "0000") Then : HAS_CancelDoc() : PFNerror = True : Return False : End If
            End If
            PFNerror = False

            If Not HAS_CierreParcial() Then
                HAS_CancelDoc()
                PFNerror = True
                Return False
                Exit Function
            End If
            If diri.Length > 1 Then
                HAS_LineaEXFiscal("Direccion Fiscal:")
                HAS_LineaEXFiscal(Reemp(Left(diri, 40)))
                If diri.Length > 40 Then : HAS_LineaEXFiscal(Mid(Reemp(diri), 41, 40)) : End If
                If tili.Length > 1 Then : HAS_LineaEXFiscal(Left("Telefono: " & tili, 40)) : End If
            End If

            ' The payment detail is printed with a "DEVOLUCION: " prefix and cut to 40 characters.
            Dim Detallepago$ = "DEVOLUCION: " + Reemp(det_Pago)

            HAS_LineaEXFiscal(Left(Detallepago, 40))
            Dim primer_ren As String = ""

            primer_ren = Left(mensajeNuevo, 17) + " "
            If vendedor.Length > 2 Then
                primer_ren += Left("Vend: " + vendedor, 14)
            End If
            HAS_LineaEXFiscal(primer_ren)

            If mensajeFac.ToString <> Nothing Then
                HAS_LineaEXFiscal(Left(mensajeFac.ToString, 40))
            End If
            If Not IsContribuyente Then : HAS_LineaEXFiscal(ElTipo_Contribuyente(MyContribuyentE, MyCodeCountry)) : End If
            If Not HAS_CierreTotal() Then : PFNerror = True : End If
            If PFNerror = False Then
                ' If HASFunciones could not supply a credit note number, the user is asked to type
                ' it. A non-empty answer, cut to 20 characters, becomes both NCreditoGeneral and
                ' NControlft. The function returns True either way, since the document is already
                ' printed.
                If NCreditoGeneral = "0" Or NCreditoGeneral = "" Then
                    MsgBox("¡No se pudo obtener el numero de la Nota de Credito!", MsgBoxStyle.Exclamation, "Error de comunicación")
                    Dim reempla$ = InputBox("¡Por favor escriba el numero de la Nota de Credito!", "No se pudo obtener el Numero de documento")
                    If reempla <> "" Then : NCreditoGeneral = Left(reempla, 20)
                        NControlft = NCreditoGeneral
                    Else : MsgBox("¡No asignó ningun numero valor para la Nota de Credito!" & vbCrLf & "Se le colocará el Numero (1)", MsgBoxStyle.Exclamation, "Numero de Nota de credito")
                    End If
                End If
                Return True
                Exit Function
            Else
                Return False
                Exit Function
            End If
        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Opens the port and starts a non-fiscal document. Every slip method below calls this first,
    ''' and returns False without printing when it fails.
    ''' </summary>
    Friend Function HAS_AbrirDNF() As Boolean
        HASiniciaF()
        Try
            Dim elresp = PFAbreNF()
            System.Threading.Thread.Sleep(10)
            If elresp = "OK" Then : Return True
            Else : Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Closes the non-fiscal document. Each slip method bases its final result on this call, not on
    ''' the individual text lines.
    ''' </summary>
    Friend Function HAS_CerrarDNF() As Boolean
        Try
            Dim elresp = PFCierraNF()
            System.Threading.Thread.Sleep(10)
            If elresp = "OK" Then : Return True
            Else : Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Prints one text line of the open non-fiscal document. Callers cut or pad lines to isizes
    ''' themselves; this wrapper does not change the text.
    ''' </summary>
    Friend Function HAS_TextoNF(edlinea As String) As Boolean
        Try
            Dim elresp = PFLineaNF(edlinea)
            System.Threading.Thread.Sleep(1)
            If elresp = "OK" Then : Return True
            Else : Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Prints a payment receipt from one tab-separated record. Fields used: 0 concept, 1 ID, 2
    ''' payer name, 3 payer document, 4 document number, 5 initial debt, 6 its date, 7 current
    ''' balance, 8 amount paid, 9 payment method.
    ''' </summary>
    Friend Function HASReciboPago(ByVal detmon As String, ByVal isizes As Short) As Boolean

        Dim eete = HAS_AbrirDNF()
        If eete = False Then : Return False : Exit Function : End If
        Dim doc(12) As String
        Dim aa, bb As Double
        Try
            ' An empty detmon cancels the open document and leaves the Try with nothing printed,
            ' and the function returns the Boolean default of False.
            If detmon = Nothing Then : HAS_CancelDoc() : Exit Try : End If
            ' Split replaces the 13-element array. A record with fewer than ten fields raises an
            ' exception on index access, which cancels the document in the Catch below.
            doc = Split(detmon, vbTab)

            HAS_TextoNF("RECIBO")
            HAS_TextoNF(StrDup(isizes, "-"))
            HAS_TextoNF("   Hemos recibido de:")
            HAS_TextoNF(Left(doc(2).ToUpper, isizes))
            HAS_TextoNF(Left(IDpais.ToString + ": " + doc(3).ToUpper + "  ID " + doc(1), isizes))
            HAS_TextoNF(Left("Por concepto de: " & doc(0).ToUpper, isizes))
            HAS_TextoNF(Left("Documento #: " & doc(4).ToUpper & _
                             " Por " & Mone.ToString + doc(8), isizes))
            HAS_TextoNF(Left("Deuda Inicial " & Mone.ToString + doc(5).ToUpper & ", " & "Del: " & doc(6), isizes))
            ' The current debt line appears only when field 7 is numeric. A non-numeric paid
            ' amount counts as 0, e.g. "150" and "50" print 100, rounded to decTot decimals.
            If IsNumeric(doc(7)) Then
                aa = CDbl(doc(7))
                If IsNumeric(doc(8)) Then
                    bb = CDbl(doc(8))
                Else
                    bb = 0
                End If
                HAS_TextoNF(Left("Deuda Actual " & Mone.ToString & Math.Round(aa - bb, decTot), isizes))
            End If
            HAS_TextoNF(StrDup(23, " "))
            HAS_TextoNF(Left("Forma de Pago: " & doc(9).ToUpper, isizes))
            HAS_TextoNF(StrDup(5, " "))
            HAS_TextoNF("Firma")
            HAS_TextoNF("Sello")

            ' The result of the individual HAS_TextoNF calls is ignored; only the close decides
            ' True or False.
            eete = HAS_CerrarDNF()
            If eete = False Then : Return False : Exit Function : End If
            Return True : Exit Function
        Catch ex As Exception
            HAS_CancelDoc()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Prints the same receipt layout and field order as HASReciboPago, with the same empty-record
    ''' and exception handling.
    ''' </summary>
    Friend Function HASReciboPos(ByVal detmon As String, ByVal isizes As Short) As Boolean
        Dim eete = HAS_AbrirDNF()
        If eete = False Then : Return False : Exit Function : End If
        Dim doc(12) As String
        Dim aa, bb As Double
        Try
            If detmon = Nothing Then : HAS_CancelDoc() : Exit Try : End If
            doc = Split(detmon, vbTab)
            HAS_TextoNF("RECIBO")
            HAS_TextoNF(StrDup(isizes, "-"))
            HAS_TextoNF("   Hemos recibido de:")
            HAS_TextoNF(Left(doc(2).ToUpper, isizes))
            HAS_TextoNF(Left(IDpais.ToString + ": " + doc(3).ToUpper + "  ID " + doc(1), isizes))
            HAS_TextoNF(Left("Por concepto de: " & doc(0).ToUpper, isizes))
            HAS_TextoNF(Left("Documento #: " & doc(4).ToUpper & _
                             " Por " & Mone.ToString + doc(8), isizes))
            HAS_TextoNF(Left("Deuda Inicial " & Mone.ToString + doc(5).ToUpper & ", " & "Del: " & doc(6), isizes))

            If IsNumeric(doc(7)) Then
                aa = CDbl(doc(7))
                If IsNumeric(doc(8)) Then
                    bb = CDbl(doc(8))
                Else
                    bb = 0
                End If
                HAS_TextoNF(Left("Deuda Actual " & Mone.ToString & Math.Round(aa - bb, decTot), isizes))
            End If

            HAS_TextoNF(StrDup(23, " "))
            HAS_TextoNF(Left("Forma de Pago: " & doc(9).ToUpper, isizes))
            HAS_TextoNF(StrDup(5, " "))
            HAS_TextoNF("Firma")
            HAS_TextoNF("Sello")
            eete = HAS_CerrarDNF()
            If eete = False Then : Return False : Exit Function : End If
            Return True : Exit Function
        Catch ex As Exception
            HAS_CancelDoc()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Prints the operator's closing report: company header, session times from the info and main
    ''' forms, then one line per row of info.db1 with totals. A failure after opening cancels the
    ''' document.
    ''' </summary>
    Friend Function HASOPERADOR(ByVal isizes As Short) As Boolean
        Dim eete = HAS_AbrirDNF()
        If eete = False Then : Return False : Exit Function : End If
        Try
            HAS_TextoNF(NombreEmpresa.ToString)
            HAS_TextoNF(IDpais.ToString + " " + RifEmpresa.ToString)
            HAS_TextoNF(DirEmpresa.ToString)
            HAS_TextoNF(TelEmpresa.ToString)
            HAS_TextoNF("Fecha: " + main.lblfecaja.Text)
            HAS_TextoNF(StrDup(isizes, "-"))
            HAS_TextoNF(Left("INFORME OPERADOR " & UsuarioDiario, isizes))
            HAS_TextoNF(StrDup(isizes, "-"))
            HAS_TextoNF("Hora de Inicio " + info.Label2.Text)
            HAS_TextoNF("Hora de Cierre " + main.lblhora.Text)
            HAS_TextoNF("Fecha de Inicio " + info.Label4.Text)
            HAS_TextoNF("Fecha de cierre " + main.lblfecaja.Text)
            HAS_TextoNF("Equipo " + YoSoy)
            HAS_TextoNF(StrDup(isizes, "-"))
            ' Two-column lines are built as a label padded and cut to isizes-18, a space, and the
            ' amount right-aligned in 17 characters. With isizes 40 that is 22 + 1 + 17 = 40.
            HAS_TextoNF(Left("Descripción" + Space(isizes), isizes - 18) & " " & Right(Space(17) + "Monto", 17))
            HAS_TextoNF(StrDup(isizes, "-"))
            ' info.db1 column 0 is the description and column 1 the amount, which must convert
            ' with CDbl. Otherwise the exception cancels the report.
            For cor = 0 To info.db1.RowCount - 1
                HAS_TextoNF(Left(info.db1.Item(0, cor).Value & Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + Format(CDbl(info.db1.Item(1, cor).Value), "#,##0.00"), 17))
            Next
            HAS_TextoNF(Left("Totales " + Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + Format(CDbl(info.lbltotalventa.Text), "#,##0.00"), 17))
            HAS_TextoNF(Left("Totales en Caja " + Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + Format(CDbl(info.txtcaja.Text), "#,##0.00"), 17))
            eete = HAS_CerrarDNF()
            If eete = False Then : Return False : Exit Function : End If
            Return True
            Exit Function
        Catch ex As Exception
            HAS_CancelDoc()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Prints an order slip: order number, total, customer document and name, and the station. A
    ''' non-numeric total is printed as 0.00.
    ''' </summary>
    Friend Function HASPedidos(ByVal npedido As String, ByVal n1 As String, ByVal n2 As String, ByVal n3 As String, ByVal n4 As String, ByVal n5 As String, ByVal n6 As String, ByVal isizes As Short) As Boolean
        Dim eete = HAS_AbrirDNF()
        If eete = False Then : Return False : Exit Function : End If
        Try
            HAS_TextoNF("PEDIDO #: " + npedido)
            HAS_TextoNF(StrDup(isizes, "-"))
            If Not IsNumeric(n1) Then : n1 = 0 : End If
            HAS_TextoNF(Left("TOTAL: " + Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + Format(CDbl(n1), "#,##0.00"), 17))
            HAS_TextoNF(Left(IDpais.ToString + ": " + n2, isizes)) 'Cedula o Rif del Cliente
            HAS_TextoNF(Left("CLIENTE: " + n3, isizes))   'Nombre del Cliente
            HAS_TextoNF("EQUIPO: " + YoSoy)
            eete = HAS_CerrarDNF()
            If eete = False Then : Return False : Exit Function : End If
            Return True
            Exit Function
        Catch ex As Exception
            HAS_CancelDoc()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Sends the three VAT rates. Each Double becomes text through implicit conversion and loses
    ''' its commas, so 16 is sent as "16", and 12,5 under a comma-decimal culture as "125".
    ''' </summary>
    Friend Function HASCambiatasasIval(ByVal t1 As Double, ByVal t2 As Double, ByVal t3 As Double) As Boolean
        HASiniciaF()
        Try
            Dim pc1 As String = Replace(t1, ",", "")
            Dim pc2 As String = Replace(t2, ",", "")
            Dim pc3 As String = Replace(t3, ",", "")
            Dim elresp$ = PFcambiatasa(pc1, pc2, pc3)
            System.Threading.Thread.Sleep(700)
            If elresp = "OK" Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox("Ha ocurrido un error", MsgBoxStyle.Information, "Respuesta de Impresora")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Sets the printer clock. The date keeps its first four digits and last two, and the time
    ''' keeps hours and minutes.
    ''' </summary>
    Friend Function HASCambiarFecha(ByVal cfecha As String, ByVal chora As String) As Boolean
        HASiniciaF()
        Try
            ' For example, "25/12/2023" becomes "25122023" and then "251223"; "25/12/23" also ends
            ' as "251223". "14:30:15" becomes "1430".
            cfecha = Replace(cfecha, "/", "")
            cfecha = Left(cfecha, 4) & Right(cfecha, 2)
            chora = Replace(chora, ":", "")
            chora = Left(chora, 4)
            Dim elresp$ = PFcambiofecha(cfecha, chora)
            System.Threading.Thread.Sleep(700)
            If elresp = "OK" Then : Return True
            Else : Return False
            End If
        Catch ex As Exception
            MsgBox("Ha ocurrido un error", MsgBoxStyle.Information, "Respuesta de Impresora")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Prints a non-fiscal quote or, when PCS is True, an account detail, from the grid passed as
    ''' Obji. Quotes show prices and a totals block; account details show only quantity and
    ''' description. The slip ends with customer and ID lines to be filled in by hand.
    ''' </summary>
    Friend Function HASPreliminar(ByVal MesOx As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal b1 As Double, ByVal SubEx As Double, ByVal i1a As Double, ByVal TTotal As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal TporOtrIva As Double, ByVal Tot_imp4 As Double, ByVal FechaEmite As String, ByVal PCS As Boolean, ByVal isizes As Integer) As Boolean
        Dim midg1 As DataGridView = Obji
        Dim x As Boolean = False
        Dim recarg$, tasimp4$
        x = False
        x = HAS_AbrirDNF()
        If x = False Then : Return False : Exit Function : End If
        Try
            If PCS = False Then
                HAS_TextoNF(Left("P R E S U P U E S T O", isizes))
            Else : HAS_TextoNF(Left("DETALLE DE CUENTA ", isizes))
            End If
            HAS_TextoNF(Left(MesOx, isizes))
            HAS_TextoNF(StrDup(isizes, "-"))
            HAS_TextoNF(StrDup(isizes, "-"))
            For MiItem As Integer = 0 To midg1.Rows.Count - 1
                ' Rows with quantity zero or below are treated as text rows and print only their
                ' description.
                If CDbl(midg1.Item(0, MiItem).Value) <= 0 Then
                    HAS_TextoNF(Left(midg1.Item(2, MiItem).Value, isizes))
                Else
                    If PCS = False Then
                        HAS_TextoNF(Left(midg1.Item(0, MiItem).Value & " " & midg1.Item(2, MiItem).Value & Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + Format(CDbl(midg1.Item(4, MiItem).Value), "#,##0.00"), 17))
                    Else
                        HAS_TextoNF(Left(midg1.Item(0, MiItem).Value & " " & midg1.Item(2, MiItem).Value, isizes))
                    End If
                End If
            Next

            HAS_TextoNF(StrDup(isizes, "-"))

            If PCS = False Then
                HAS_TextoNF(Left("SUBTTL " + Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + Format(CDbl(SubTotal), "#,##0.00"), 17))
                If prRec > 0 Then
                    recarg = Format(CDbl(prRec), "00.00")
                    HAS_TextoNF(Left("SERVICIO " + recarg + " % " + Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + Format(CDbl(Tot_Recargo), "#,##0.00"), 17))
                End If
                ' The extra tax line appears only when MyCodeCountry is 170 and Tot_imp4 is
                ' positive, using TporOtrIva as its rate.
                If MyCodeCountry = 170 Then
                    If Tot_imp4 > 0 Then
                        tasimp4 = Format(CDbl(TporOtrIva), "00.00")
                        HAS_TextoNF(Left(" IM NAC CONS " + tasimp4 + " % " + Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + Format(CDbl(Tot_imp4), "#,##0.00"), 17))
                    End If
                End If
                ' Only the first rate, Iva1, appears in this block, with base b1 and tax i1a. It
                ' is shown whenever SubTotal is positive.
                If SubTotal > 0 Then
                    HAS_TextoNF(Left("BI G " & "(" & Format(Iva1, "00.00") & "%)" + Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + Format(CDbl(b1), "#,##0.00"), 17))
                    HAS_TextoNF(Left("IVA G " & "(" & Format(Iva1, "00.00") & "%)" + Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + My_Formati(i1a, "#,##0.00", 0), 17))
                End If
                If SubEx > 0 Then
                    HAS_TextoNF(Left("TOTAL EXENTO " + Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + Format(CDbl(SubEx), "#,##0.00"), 17))
                End If
                HAS_TextoNF(Left("TOTAL " + Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + Format(CDbl(TTotal), "#,##0.00"), 17))

                HAS_TextoNF(StrDup(isizes, "-"))
            End If
            HAS_TextoNF(" No valido como factura ")
            HAS_TextoNF("Cliente " + StrDup(isizes - 9, "_"))
            ' The underscores fill the rest of the line after IDpais and a space, e.g. with isizes
            ' 40 and a three-letter IDpais, 36 underscores.
            HAS_TextoNF(IDpais.ToString + " " + StrDup(isizes - (IDpais.Length + 1), "_"))
            HAS_TextoNF("  ")
            If mensajePre.Length > 1 Then
                HAS_TextoNF(Left(mensajePre.ToString, isizes))
            End If
            x = HAS_CerrarDNF()
            If x = False Then : Return False : Exit Function : End If
            Return True : Exit Function
        Catch ex As Exception
            HAS_CancelDoc()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Prints a delivery slip from a pipe-separated detalles string (0 recipient, 2 address, 3
    ''' dispatcher) and the grid passed as Obji. A record with fewer than four parts raises an
    ''' exception, which cancels the slip.
    ''' </summary>
    Friend Function HAS_Delivery(ByVal detalles As String, ByVal Obji As Object, ByVal Totalapagar As Double, ByVal fechaemite As String, ByVal isizes As Integer) As Boolean
        Dim midg1 As DataGridView = Obji
        Dim x As Boolean

        x = HAS_AbrirDNF()
        If x = False Then : Return False : Exit Function : End If
        Try
            Dim elinfo() As String = Split(detalles, "|")

            ' Each line runs only while x is still True, so after the first refused line the
            ' remaining lines are skipped. The close is still attempted at the end.
            If x = True Then : x = HAS_TextoNF(Left(":: DELIVERY - DESPACHO A DOMICILIO ::", isizes)) : End If
            If x = True Then : x = HAS_TextoNF(StrDup(isizes, "-")) : End If
            If x = True Then : x = HAS_TextoNF(Left(" Fecha: " + fechaemite, isizes)) : End If
            If x = True Then : x = HAS_TextoNF(Left("  Hora: " + Format(TimeOfDay, "hh:mm tt"), isizes)) : End If
            If x = True Then : x = HAS_TextoNF(Left("Recibe: " + elinfo(0), isizes)) : End If
            ' "Recibe: " takes 8 characters, so the first line holds isizes-8 of the name and the
            ' rest continues from position isizes-7. With isizes 40, characters 1 to 32 and then
            ' 33 to 72.
            If elinfo(0).Length > (isizes - 8) Then
                If x = True Then : x = HAS_TextoNF(Mid(elinfo(0), (isizes - 7), isizes)) : End If
            End If
            If x = True Then : x = HAS_TextoNF(Left("Despachar en: " + elinfo(2), isizes)) : End If
            ' "Despachar en: " takes 14 characters. With isizes 40, the address prints as
            ' characters 1 to 26, then 27 to 66, then from 67, at most three lines.
            If elinfo(2).Length > (isizes - 14) Then
                If x = True Then : x = HAS_TextoNF(Mid(elinfo(2), (isizes - 13), isizes)) : End If
            End If
            If elinfo(2).Length > ((isizes - 14) + isizes) Then
                If x = True Then : x = HAS_TextoNF(Mid(elinfo(2), (isizes - 14) + isizes + 1, isizes)) : End If
            End If

            If x = True Then : x = HAS_TextoNF(StrDup(isizes, "-")) : End If
            If x = True Then : x = HAS_TextoNF(Left("[- Productos Despachados en Pedido -]", isizes)) : End If
            If x = True Then : x = HAS_TextoNF(StrDup(isizes, "-")) : End If
            For MiItem As Integer = 0 To midg1.Rows.Count - 1
                If x = True Then : x = HAS_TextoNF(Left(midg1.Item(0, MiItem).Value & "-" & midg1.Item(2, MiItem).Value & Space((isizes - 14)), isizes)) : End If
                ' Columns 12 to 14 hold optional pipe-separated notes, and only the part after the
                ' first pipe is printed, up to 40 characters. A non-empty cell without a pipe
                ' raises an exception.
                If midg1.Item(12, MiItem).Value <> "" Then
                    Dim ma1() As String = Split(midg1.Item(12, MiItem).Value, "|")
                    If x = True Then : x = HAS_TextoNF("*** " & Left(ma1(1), 40)) : End If
                End If
                If midg1.Item(13, MiItem).Value <> "" Then
                    Dim ma2() As String = Split(midg1.Item(13, MiItem).Value, "|")
                    If x = True Then : x = HAS_TextoNF("*** " & Left(ma2(1), 40)) : End If
                End If
                If midg1.Item(14, MiItem).Value <> "" Then
                    Dim ma3() As String = Split(midg1.Item(14, MiItem).Value, "|")
                    If x = True Then : x = HAS_TextoNF("*** " & Left(ma3(1), 40)) : End If
                End If
            Next MiItem
            If x = True Then : x = HAS_TextoNF(StrDup(isizes, "-")) : End If
            If x = True Then : x = HAS_TextoNF(Left("Total Pedido " + Mone.ToString + " " & Totalapagar, isizes)) : End If
            If x = True Then : x = HAS_TextoNF(Left("Costo del Despacho " + Mone.ToString + StrDup(isizes - 24, "_"), isizes)) : End If

            If x = True Then : x = HAS_TextoNF(Left("Despachado por: " + elinfo(3).ToUpper, isizes)) : End If
            If x = True Then : x = HAS_TextoNF("  ") : End If
            ' A second blank line is printed, and its result does not affect x.
            If HAS_TextoNF("  ") = False Then
            End If
            x = HAS_CerrarDNF()
            If x = False Then : Return False : Exit Function : End If
            Return True : Exit Function
        Catch ex As Exception
            HAS_CancelDoc()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Prints a non-fiscal copy of an invoice (itipo 0), credit note (1) or any other value as a
    ''' debit note. It has a header, item lines, totals per VAT rate and a payment line, laid out to
    ''' isizes. For notes, nota1, nota2 and serialprt1 name the affected invoice.
    ''' </summary>
    Friend Function HASCopiaFull(ByVal nrft As Integer, ByVal det_Pago As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double,
                         ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal TporOtrIva As Double, ByVal Tot_imp4 As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String,
                         ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago As Double, _
                         ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal b1 As Double, ByVal b2 As Double, ByVal b3 As Double, ByVal be As Double, ByVal i1 As Double, ByVal i2 As Double, ByVal i3 As Double, ByVal isizes As Short, _
                         ByVal itipo As Short, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean
        Dim midg1 As DataGridView = Obji
        Dim x As Boolean
        Dim MiIVac As String
        Dim elpreprod As Double, preunxcan As Double
        x = HAS_AbrirDNF() 'si puede crear el documento no legal
        If x = False Then : Return False : Exit Function : End If
        Try
            ' If the first "COPIA" line is refused, the method returns False at once. Later lines
            ' are printed regardless of their individual result.
            x = HAS_TextoNF("COPIA")
            If x = False Then : Return False : Exit Function
            End If
            ' "CLIENTE: " takes 9 characters, so the name fills isizes-9 and the remainder is
            ' printed on one more line in capitals.
            If clinti <> Nothing Then : HAS_TextoNF("CLIENTE: " & Left(clinti, (isizes - 9))) : End If
            If clinti <> Nothing AndAlso clinti.Length > (isizes - 9) Then : HAS_TextoNF(Mid(UCase(clinti), (isizes - 9) + 1, isizes)) : End If
            If cii <> Nothing Then : HAS_TextoNF(Left(IDpais.ToString + ": " & cii, isizes)) : End If
            If diri <> Nothing Then : HAS_TextoNF(Left(diri, isizes)) : End If
            If diri <> Nothing AndAlso diri.Length > isizes Then : HAS_TextoNF(Mid(diri, isizes + 1, isizes)) : End If
            If tili <> Nothing Then : HAS_TextoNF(Left("Tlf: " & tili, isizes)) : End If
            Dim primer_ren As String = ""

            ' The message and order number share 19 characters plus two spaces, leaving isizes-21
            ' for the seller label.
            primer_ren = Left(mensajeNuevo & " " & PedNum, 19) + "  "
            If vendedor.Length > 2 Then
                primer_ren += Left("Vend: " + vendedor, (isizes - 21))
            End If
            HAS_TextoNF(primer_ren)
            If Cond_pago = True Then : HAS_TextoNF(Left("VENTA A CREDITO, Vence: " & FechaVence, isizes)) : Else : HAS_TextoNF("VENTA DE CONTADO") : End If
            If itipo = 0 Then
                ' The padding makes the line exactly isizes wide, e.g. "FACTURA: " (9) plus
                ' isizes-17 spaces plus 8 digits. Number 123 prints as "00000123". The note
                ' headers use 16-character labels with isizes-24 spaces.
                HAS_TextoNF("FACTURA: " + Space((isizes - 17)) & Format(nrft, "00000000"))
                HAS_TextoNF("FECHA: " + FechaEmite)
            ElseIf itipo = 1 Then
                HAS_TextoNF("NOTA DE CREDITO " + Space((isizes - 24)) & Format(nrft, "00000000"))
                HAS_TextoNF("FECHA: " + FechaEmite)
                ' Wider paper (over 77 columns) puts the affected invoice data on one line;
                ' narrower paper uses three lines.
                If isizes > 77 Then
                    HAS_TextoNF(Left("FACT. AFECT: " & nota1 & " DE FECHA: " & nota2 & " SERIAL IMPR: " & serialprt1, isizes))
                Else
                    HAS_TextoNF(Left("FACTURA AFECTADA: " & nota1, isizes))
                    HAS_TextoNF(Left("DE FECHA: " & nota2, isizes))
                    HAS_TextoNF(Left("SERIAL IMPRESORA: " & serialprt1, isizes))
                End If
            Else
                HAS_TextoNF("NOTA DE DEBITO: " + Space((isizes - 24)) & Format(nrft, "00000000"))
                HAS_TextoNF("FECHA: " + FechaEmite)
                If isizes > 77 Then
                    HAS_TextoNF(Left("FACT. AFECT: " & nota1 & " DE FECHA: " & nota2 & " SERIAL IMPR: " & serialprt1, isizes))
                Else
                    HAS_TextoNF(Left("FACTURA AFECTADA: " & nota1, isizes))
                    HAS_TextoNF(Left("DE FECHA: " & nota2, isizes))
                    HAS_TextoNF(Left("SERIAL IMPRESORA: " & serialprt1, isizes))
                End If
            End If
            HAS_TextoNF(StrDup(isizes, "-"))
            For MiItem As Integer = 0 To midg1.Rows.Count - 1
                ' The VAT column becomes "(E)" for exempt or unknown kinds, otherwise the rate
                ' with a percent sign. tipoiva then reduces it to "(E)" or "(G)".
                If midg1.Item(5, MiItem).Value = "EXENTO" Then
                    MiIVac = "(E)"
                ElseIf midg1.Item(5, MiItem).Value = "IVA1" Then
                    MiIVac = Iva1 & "%"
                ElseIf midg1.Item(5, MiItem).Value = "IVA2" Then
                    MiIVac = Iva2 & "%"
                ElseIf midg1.Item(5, MiItem).Value = "IVA3" Then
                    MiIVac = Iva3 & "%"
                Else
                    MiIVac = "(E)"
                End If
                elpreprod = CDbl(midg1.Item(3, MiItem).Value)
                preunxcan = elpreprod * CDbl(midg1.Item(0, MiItem).Value)
                Dim DesProd$ = midg1.Item(2, MiItem).Value
                If fis1 = True Then
                    DesProd = (midg1.Item(1, MiItem).Value.ToString + "-") & midg1.Item(2, MiItem).Value
                End If
                Dim tipoiva = "(G)"
                If MiIVac = "(E)" Then : tipoiva = "(E)" : End If
                ' Rows with quantity zero or below print only the description, as in
                ' HASPreliminar.
                If CDbl(midg1.Item(0, MiItem).Value) <= 0 Then
                    HAS_TextoNF(Left(DesProd, isizes))
                Else
                    ' For wide paper, each item is one line of 9 + 1 + 38 + 1 + 3 + 1 + 13 + 1 +
                    ' 13 = 80 characters: quantity, description, VAT tag, unit price and line
                    ' total.
                    If isizes > 77 Then
                        HAS_TextoNF(Right(Space(9) & Math.Round(CDbl(midg1.Item(0, MiItem).Value), 3), 9) + " " + Left(DesProd.ToUpper + Space(38), 38) & " " & tipoiva & " " & Right(Space(13) + Format(elpreprod, "#,##0.00"), 13) & " " & Right(Space(13) + Format(preunxcan, "#,##0.00"), 13))
                    ElseIf CDbl(midg1.Item(0, MiItem).Value) = 1 Then 'Solo un ITEM NO MUESTRA CANTIDADES LUEGO DE LA LINEA
                        HAS_TextoNF(Left(DesProd + Space(isizes), isizes - 23) & " " & tipoiva & " " & Right(Space(17) + Mone.ToString + Format(CDbl(midg1.Item(4, MiItem).Value), "#,##0.00"), 17))
                    Else
                        ' Other quantities take two lines, e.g. "2 x " with the currency and
                        ' price, then the description cut to isizes-4 followed by the VAT tag.
                        HAS_TextoNF(Math.Round(CDbl(midg1.Item(0, MiItem).Value), 3) & " x " & Mone.ToString + Format(elpreprod, "#,##0.00")) 'Cantidad por precio
                        HAS_TextoNF(Left(DesProd, isizes - 4) & " " & tipoiva)
                    End If
                End If
            Next
            HAS_TextoNF(StrDup(isizes, "-"))
            HAS_TextoNF(Left("SUBTTL " + Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + Format(CDbl(SubTotal), "#,##0.00"), 17))
            'si aplica alguna bonificacion
            HAS_TextoNF(StrDup(isizes, "-"))
            ' Discount and surcharge lines appear only when their percentage is positive, showing
            ' the percentage as "00.00" and the amount.
            If prdes > 0 Then
                Dim dest$ = Format(CDbl(prdes), "00.00")
                HAS_TextoNF(Left("DESCUENTO " + dest + Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + Format(CDbl(Tot_Desc), "#,##0.00"), 17))
            End If
            If prRec > 0 Then
                Dim reca$ = Format(CDbl(prRec), "00.00")
                HAS_TextoNF(Left("SERVICIO " + reca + Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + Format(CDbl(Tot_Recargo), "#,##0.00"), 17))
            End If
            If MyCodeCountry = 170 Then
                If Tot_imp4 > 0 Then
                    Dim reca$ = Format(CDbl(TporOtrIva), "00.00")
                    HAS_TextoNF(Left(" IM NAC CONS " + reca + " % " + Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + Format(CDbl(Tot_imp4), "#,##0.00"), 17))
                End If
            End If
            ' Each base is printed only when positive. For the three rates, the base and its tax
            ' are printed as a pair, with the tax formatted through My_Formati.
            If be > 0 Then
                HAS_TextoNF(Left("TOTAL EXENTO " + Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + Format(be, "#,##0.00"), 17)) 'Total Exento
            End If
            If b1 > 0 Then
                HAS_TextoNF(Left("BI G " & "(" & Format(Iva1, "00.00") & "%)" + Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + Format(CDbl(b1), "#,##0.00"), 17)) 'Base Imponible del Iva 1
                HAS_TextoNF(Left("IVA G " & "(" & Format(Iva1, "00.00") & "%)" + Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + My_Formati(i1, "#,##0.00", 0), 17))
            End If
            If b2 > 0 Then
                HAS_TextoNF(Left("BI G " & "(" & Format(Iva2, "00.00") & "%)" + Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + Format(CDbl(b2), "#,##0.00"), 17)) 'Base Imponible del Iva 2
                HAS_TextoNF(Left("IVA G " & "(" & Format(Iva2, "00.00") & "%)" + Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + My_Formati(i2, "#,##0.00", 0), 17))
            End If
            If b3 > 0 Then
                HAS_TextoNF(Left("BI G " & "(" & Format(Iva3, "00.00") & "%)" + Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + Format(CDbl(b3), "#,##0.00"), 17)) 'Base Imponible del Iva 3
                HAS_TextoNF(Left("IVA G " & "(" & Format(Iva3, "00.00") & "%)" + Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + My_Formati(i3, "#,##0.00", 0), 17))
            End If
            HAS_TextoNF(StrDup(isizes, "-"))
            'la parte del pie
            HAS_TextoNF(Left("TOTAL " + Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + Format(CDbl(MontoApagar), "#,##0.00"), 17))
            HAS_TextoNF(StrDup(isizes, "-"))
            ' Cash sales print det_Pago as given, without cutting it to isizes.
            If Cond_pago = True Then : HAS_TextoNF("VENTA CREDITO") : Else : HAS_TextoNF(det_Pago) : End If


            x = HAS_CerrarDNF()
            If x = False Then : Return False : Exit Function : End If
            Return True
            Exit Function
        Catch ex As Exception
            ' Unlike the other slips, an exception here shows a message before cancelling the
            ' document.
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical, "Error al imprimir")
            HAS_CancelDoc()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Prints a tip receipt naming who received it, the amount and the related document. Lines stop
    ''' at the first refused one, and the close is still attempted.
    ''' </summary>
    Friend Function HAS_Propina(ByVal nmeson As String, ByVal Totalpropina As Double, ByVal fechaemite As String, ByVal ndoc As String, ByVal isizes As Integer) As Boolean
        Dim x As Boolean
        x = HAS_AbrirDNF()
        If x = False Then : Return False : Exit Function : End If
        Try
            ' The heading line is printed twice in a row.
            If x = True Then : x = HAS_TextoNF(Left(":: RECIBI PROPINA ::", isizes)) : End If
            If x = True Then : x = HAS_TextoNF(Left(":: RECIBI PROPINA ::", isizes)) : End If
            If x = True Then : x = HAS_TextoNF(StrDup(isizes, "-")) : End If
            If x = True Then : x = HAS_TextoNF(Left(" Fecha: " + fechaemite, isizes)) : End If
            If x = True Then : x = HAS_TextoNF(Left("  Hora: " + Format(TimeOfDay, "hh:mm tt"), isizes)) : End If
            If x = True Then : x = HAS_TextoNF(Left("Recibe: " + nmeson, isizes)) : End If
            If x = True Then : x = HAS_TextoNF(StrDup(isizes, "-")) : End If
            If x = True Then : x = HAS_TextoNF(Left("Total Propina " + Mone.ToString + " " & Totalpropina, isizes)) : End If
            If x = True Then : x = HAS_TextoNF(Left("Por documento # " + ndoc, isizes)) : End If
            If x = True Then : x = HAS_TextoNF("  ") : End If
            x = HAS_CerrarDNF()
            If x = False Then : Return False : Exit Function : End If
            Return True
        Catch ex As Exception
            HAS_CancelDoc()
            Return False
        End Try
    End Function
End Class
