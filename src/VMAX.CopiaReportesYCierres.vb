' Drives a fiscal printer through main.EvMax: it reprints a sale, credit note or debit note as a
' non-fiscal "COPIA" document, requests reports from fiscal memory by Z number or date range, runs
' X and Z daily closes, cancels documents and reads printer status. The copy routine closes any
' open non-fiscal document, opens a new one, sends header, item, totals and payment lines through
' TextoDNF, then closes it. On an exception it calls VMAX_CancelDNF, which falls back to
' SoftReset. The X and Z closes share the PFNerror flag and, on failure, call VMAX_StatusEstado,
' which passes status codes "7" and "8" to VMAX_Errores. Line width comes from isizes.
Imports System.Net.Dns
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.Threading.Thread
Imports System.Text
Imports System.Drawing.Bitmap
Imports TfhkaNet.IF.VE
Imports System.Text.ASCIIEncoding

Partial Public Class VMAX

    ''' <summary>
    ''' Returns True only when the open, the "COPIA" line and the final close all succeed; the
    ''' results of the other TextoDNF calls are ignored. isizes is the printable line width, and
    ''' itipo 0 prints an invoice, 1 a credit note and any other value a debit note.
    ''' </summary>
    Friend Function VMAX_CopiaFull(ByVal nrft As Integer, ByVal det_Pago As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, _
                                ByVal Tot_Recargo As Double, ByVal TporOtrIva As Double, ByVal Tot_imp4 As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, _
                                ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, _
                                ByVal b1 As Double, ByVal b2 As Double, ByVal b3 As Double, ByVal be As Double, ByVal i1 As Double, ByVal i2 As Double, ByVal i3 As Double, ByVal isizes As Int16, ByVal itipo As Int16, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean

        Dim detCFPpr As StringBuilder
        Dim vttServ As Boolean = False
        Dim ivaDetalle As String
        Dim monto_item_tot As Double
        ' This conversion runs before the Try block, so if Obji is not a DataGridView the
        ' exception reaches the caller rather than the error message below.
        Dim dgv As DataGridView = Obji
        detCFPpr = New StringBuilder()

        Dim codProd As String
        Dim desProd As String
        Dim pRecar As Double


        ' Closes any non-fiscal document left open so that AbrirDNF starts from a known state; the
        ' result of this close is ignored.
        main.EvMax.CerrarDNF()
        vttServ = main.EvMax.AbrirDNF
        If vttServ = False Then
            Return False
        End If

        Try
            vttServ = main.EvMax.TextoDNF("COPIA")      'copia de factura fiscal no valida para credito fiscal 
            If vttServ = False Then
                Return False
            End If
            '2. Bloque de Datos del Cliente
            If Not clinti = Nothing Then
                ' "CLIENTE: " takes 9 columns, so the name gets isizes-9. With isizes 40, 31
                ' characters print here, and the next line prints characters 32 onward in upper
                ' case, capped at isizes.
                main.EvMax.TextoDNF("CLIENTE: " & Microsoft.VisualBasic.Left(clinti, isizes - 9))
            End If
            If Not clinti = Nothing AndAlso clinti.Length > isizes - 9 Then
                main.EvMax.TextoDNF(Mid(UCase(clinti), isizes - 9 + 1, isizes))
            End If
            If Not cii = Nothing Then
                main.EvMax.TextoDNF(Left(IDpais.ToString() & ": " & cii, isizes))
            End If

            ' DIRECCION
            If Not diri = Nothing Then
                ' The address is split at isizes characters: the first line takes 1..isizes and
                ' the second isizes+1..2*isizes, so any further text is dropped.
                main.EvMax.TextoDNF(Left(diri, isizes))
            End If

            If Not diri = Nothing AndAlso diri.Length > isizes Then
                main.EvMax.TextoDNF(Mid(diri, isizes + 1, isizes))
            End If

            ' NUMERO DE TELEFONO
            If Not tili = Nothing Then
                main.EvMax.TextoDNF(Left("Tlf: " & tili, isizes))
            End If

            ' VENDEDOR
            Dim DetMensaje As String = ""

            ' The message and order number are cut to 19 characters and padded with two spaces to
            ' fill 21 columns, so the vendor part is limited to isizes-21 to keep the line within
            ' isizes. The vendor is added only when its name is longer than 2 characters.
            DetMensaje = Microsoft.VisualBasic.Left(mensajeNuevo & " " & PedNum, 19) + "  "
            If vendedor.Length > 2 Then DetMensaje = DetMensaje + Microsoft.VisualBasic.Left("Vend: " & vendedor, isizes - 21)
            main.EvMax.TextoDNF(DetMensaje)

            If Cond_pago = True Then     'CREDITO 
                main.EvMax.TextoDNF(Left("VENTA A CREDITO, Vence: " & FechaVence, isizes))
            Else
                main.EvMax.TextoDNF("VENTA DE CONTADO")
            End If


            If itipo = 0 Then        ' FACTURA FISCAL 
                ' The 9-character label, isizes-17 spaces and the 8-digit number fill exactly
                ' isizes. With isizes 40 that is 9+23+8 = 40 columns. Both note labels below are
                ' 16 characters, which is why they use isizes-24.
                main.EvMax.TextoDNF("FACTURA: " & Space(isizes - 17) & Format(nrft, "00000000"))
                main.EvMax.TextoDNF("FECHA: " & FechaEmite)
            ElseIf itipo = 1 Then   ' NOTA DE CREDITO
                main.EvMax.TextoDNF("NOTA DE CREDITO " & Space(isizes - 24) & Format(nrft, "00000000"))
                main.EvMax.TextoDNF("FECHA: " & FechaEmite)
                ' Paper wider than 77 columns fits the affected invoice, its date and the printer
                ' serial on one line. Narrower paper uses three lines.
                If isizes > 77 Then
                    main.EvMax.TextoDNF(Left("FACT. AFECT: " & nota1 & " DE FECHA: " & nota2 & " SERIAL IMPR: " & serialprt1, isizes))
                Else
                    main.EvMax.TextoDNF(Left("FACTURA AFECTADA: " & nota1, isizes))
                    main.EvMax.TextoDNF(Left("DE FECHA: " & nota2, isizes))
                    main.EvMax.TextoDNF(Left("SERIAL IMPRESORA: " & serialprt1, isizes))
                End If

            Else                     ' NOTA DE DEBITO
                main.EvMax.TextoDNF("NOTA DE DEBITO: " & Space(isizes - 24) & Format(nrft, "00000000"))
                main.EvMax.TextoDNF("FECHA: " & FechaEmite)
                If isizes > 77 Then
                    main.EvMax.TextoDNF(Left("FACT. AFECT: " & nota1 & " DE FECHA: " & nota2 & " SERIAL IMPR: " & serialprt1, isizes))
                Else
                    main.EvMax.TextoDNF(Left("FACTURA AFECTADA: " & nota1, isizes))
                    main.EvMax.TextoDNF(Left("DE FECHA: " & nota2, isizes))
                    main.EvMax.TextoDNF(Left("SERIAL IMPRESORA: " & serialprt1, isizes))
                End If
            End If

            main.EvMax.TextoDNF(StrDup(isizes, "-"))

            ' Grid columns used: 0 quantity, 1 code, 2 description, 3 unit price, 4 line amount, 5
            ' tax class. Any tax class other than IVA1, IVA2 or IVA3 prints as exempt "(E)".
            For cont = 0 To dgv.Rows.Count - 1
                If dgv.Item(5, cont).Value = "EXENTO" Then
                    ivaDetalle = "(E)"
                ElseIf dgv.Item(5, cont).Value = "IVA1" Then
                    ivaDetalle = Iva1 & "%"
                ElseIf dgv.Item(5, cont).Value = "IVA2" Then
                    ivaDetalle = Iva2 & "%"
                ElseIf dgv.Item(5, cont).Value = "IVA3" Then
                    ivaDetalle = Iva3 & "%"
                Else
                    ivaDetalle = "(E)"
                End If
                pRecar = dgv.Item(3, cont).Value
                ' Line total is price times quantity. For example, 3 at 2.50 gives 7.50; it is
                ' shown only in the wide layout.
                monto_item_tot = pRecar * CDbl(dgv.Item(0, cont).Value)
                desProd = dgv.Item(2, cont).Value
                ' When fis1 is set, the product code is prefixed to the description, for example
                ' "A12-ARROZ".
                If fis1 = True Then
                    desProd = dgv.Item(1, cont).Value.ToString & "-" & dgv.Item(2, cont).Value
                End If

                codProd = "(G)"

                If ivaDetalle = "(E)" Then codProd = "(E)"

                ' Rows with zero or negative quantity print only their description, as a text line
                ' without amounts.
                If CDbl(dgv.Item(0, cont).Value) <= 0 Then
                    main.EvMax.TextoDNF(Left(desProd, isizes))
                Else
                    ' Wide layout: 9 quantity + 1 + 38 description + 1 + 3 tax tag + 1 + 13 price
                    ' + 1 + 13 total = 80 columns.
                    If isizes > 77 Then
                        main.EvMax.TextoDNF(Microsoft.VisualBasic.Right(Space(9) & Math.Round(CDbl(dgv.Item(0, cont).Value), 3), 9) & " " & Microsoft.VisualBasic.Left(desProd.ToUpper() & Space(38), 38) & " " + _
                        codProd & " " + Microsoft.VisualBasic.Right(Space(13) & Format(pRecar, "#,##0.00"), 13) & " " & Microsoft.VisualBasic.Right(Space(13) & Format(monto_item_tot, "#,##0.00"), 13))
                    Else
                        ' A quantity of exactly 1 prints on one line: the description is padded to
                        ' isizes-22, then " (G) " takes 5 columns and the amount 17, which adds up
                        ' to isizes. The amount comes from grid column 4, not from the computed
                        ' total.
                        If CDbl(dgv.Item(0, cont).Value) = 1 Then
                            main.EvMax.TextoDNF(Microsoft.VisualBasic.Left(desProd & Space(isizes), isizes - 22) & " " + codProd & " " & Microsoft.VisualBasic.Right(Space(17) + Mone.ToString + Format(CDbl(dgv.Item(4, cont).Value), "#,##0.00"), 17))
                        Else
                            ' Other quantities use two lines: "qty x price", then the description
                            ' cut to isizes-4 plus a space and the 3-character tag.
                            main.EvMax.TextoDNF(Math.Round(CDbl(dgv.Item(0, cont).Value), 3) & " x " & Mone.ToString & Format(pRecar, "#,##0.00"))
                            main.EvMax.TextoDNF(Microsoft.VisualBasic.Left(desProd, isizes - 4) & " " + codProd)
                        End If
                    End If
                End If
            Next

            main.EvMax.TextoDNF(StrDup(isizes, "-"))
            ' Every totals line uses the same layout: a label padded to isizes-18, one space and a
            ' 17-column right-aligned currency amount, which fills exactly isizes.
            main.EvMax.TextoDNF(Microsoft.VisualBasic.Left("SUBTTL " & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & Mone.ToString & Format(SubTotal, "#,##0.00"), 17))
            main.EvMax.TextoDNF(StrDup(isizes, "-"))

            ' DESCUENTO 
            Dim forDese, forServ As String
            If prdes > 0 Then
                ' The percentage prints with the "00.00" format, so 5 becomes "05.00".
                forDese = Format(prdes, "00.00")
                main.EvMax.TextoDNF(Microsoft.VisualBasic.Left("DESCUENTO " & forDese & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & Mone.ToString & Format(Tot_Desc, "#,##0.00"), 17))
            End If
            If prRec > 0 Then
                forServ = Format(prRec, "00.00")
                main.EvMax.TextoDNF(Microsoft.VisualBasic.Left("SERVICIO " & forServ & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & Mone.ToString & Format(Tot_Recargo, "#,##0.00"), 17))
            End If

            Dim forOtro As String
            ' This extra tax line prints only when MyCodeCountry is 170 and Tot_imp4 is positive.
            If MyCodeCountry = 170 Then
                If Tot_imp4 > 0 Then
                    forOtro = Format(TporOtrIva, "00.00")
                    main.EvMax.TextoDNF(Microsoft.VisualBasic.Left(" IM NAC CONS " & forOtro & " % " & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & Mone.ToString & Format(Tot_imp4, "#,##0.00"), 17))
                End If
            End If

            ' Exempt and taxable totals print only when positive. Each tax rate with a base gets
            ' two lines, its base and its tax, and the tax amount is formatted through My_Formati.
            If be > 0 Then
                main.EvMax.TextoDNF(Microsoft.VisualBasic.Left("TOTAL EXENTO " & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & Mone.ToString & Format(be, "#,##0.00"), 17))
            End If

            If b1 > 0 Then
                main.EvMax.TextoDNF(Microsoft.VisualBasic.Left("BI G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & Mone.ToString & Format(b1, "#,##0.00"), 17))
                main.EvMax.TextoDNF(Microsoft.VisualBasic.Left("IVA G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & Mone.ToString & My_Formati(i1, "#,##0.00", 0), 17))
            End If
            If b2 > 0 Then
                main.EvMax.TextoDNF(Microsoft.VisualBasic.Left("BI G (" & Format(Iva2, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & Mone.ToString & Format(b2, "#,##0.00"), 17))
                main.EvMax.TextoDNF(Microsoft.VisualBasic.Left("IVA G (" & Format(Iva2, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & Mone.ToString & My_Formati(i2, "#,##0.00", 0), 17))
            End If
            If b3 > 0 Then
                main.EvMax.TextoDNF(Microsoft.VisualBasic.Left("BI G (" & Format(Iva3, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & Mone.ToString & Format(b3, "#,##0.00"), 17))
                main.EvMax.TextoDNF(Microsoft.VisualBasic.Left("IVA G (" & Format(Iva3, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & Mone.ToString & My_Formati(i3, "#,##0.00", 0), 17))
            End If

            main.EvMax.TextoDNF(StrDup(isizes, "-"))
            ' TOTAL shows MontoApagar, not a sum worked out from the lines above.
            main.EvMax.TextoDNF(Microsoft.VisualBasic.Left("TOTAL " & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & Mone.ToString & Format(MontoApagar, "#,##0.00"), 17))
            main.EvMax.TextoDNF(StrDup(isizes, "-"))

            'Forma de pago
            If Cond_pago = True Then   'CREDITOS
                ' A credit sale prints a fixed label; a cash sale prints the det_Pago text exactly
                ' as passed.
                main.EvMax.TextoDNF("VENTA CREDITO")
            Else
                main.EvMax.TextoDNF(det_Pago)
            End If

            ' If the close fails, the method returns False without calling the cancel routine.
            vttServ = main.EvMax.CerrarDNF
            If vttServ = False Then
                Return False
            End If

            Return True

        Catch ex As Exception
            ' Any exception shows a message and calls VMAX_CancelDNF, which tries CerrarDNF and
            ' then SoftReset, so the port is not left inside an open document.
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical, "Error al imprimir")
            VMAX_CancelDNF()
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Val then "0000" pads the Z numbers to four digits: "12" becomes "0012", and text with no
    ''' leading digits becomes "0000". Only zeta1 is sent to ReimpresionMA, with type 2 and 0, after
    ''' a 200 ms pause.
    ''' </summary>
    Public Function VMAX_Report_NuZeta(ByVal zeta1 As String, ByVal zeta2 As String, ByVal cmdoRDEN As String) As Boolean
        Dim retorno1 As Boolean
        Dim tipoRa As Short = 2

        zeta1 = Format(Val(zeta1), "0000")
        zeta2 = Format(Val(zeta2), "0000")

        System.Threading.Thread.Sleep(200)
        retorno1 = main.EvMax.ReimpresionMA(tipoRa, 0, zeta1)

        If retorno1 = True Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Both dates lose their slashes and are rebuilt as day, month and year. "05/03/2024" becomes
    ''' "05032024". The rebuild assumes two-digit day and month, because Left/Mid/Right use fixed
    ''' positions.
    ''' </summary>
    Friend Function VMAX_Report_fECHas(ByVal zeta1 As String, ByVal zeta2 As String, ByVal cmdoRDEN As String) As Boolean
        Dim retorno1 As Boolean
        Try
            zeta1 = Replace(zeta1, "/", "")
            zeta2 = Replace(zeta2, "/", "")

            zeta1 = Microsoft.VisualBasic.Left(zeta1, 2) + Microsoft.VisualBasic.Mid(zeta1, 3, 2) + Microsoft.VisualBasic.Right(zeta1, 4)
            zeta2 = Microsoft.VisualBasic.Left(zeta2, 2) + Microsoft.VisualBasic.Mid(zeta2, 3, 2) + Microsoft.VisualBasic.Right(zeta2, 4)

            retorno1 = main.EvMax.ReporteMemoriaFiscal(zeta1, zeta2, cmdoRDEN)

            ' After the report request, the method waits 700 ms before returning, on success or
            ' failure.
            System.Threading.Thread.Sleep(700)
            If (retorno1 = True) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MsgBox("Ha ocurrido un error", MsgBoxStyle.Information, "Respuesta de Impresora")
            Return False
        End Try
    End Function

    'Va a cancelar un documento fiscal
    Friend Function VMAX_CancelDF() As Boolean
        Dim ValVttServ As Boolean
        ValVttServ = main.EvMax.CancelaCF()

        If ValVttServ = False Then
            'Si existe un error, se hacen estas operaciones para desbloquear el puerto
            ValVttServ = main.EvMax.SoftReset()
        End If

        If ValVttServ = True Then
            Return True
        Else
            Return False
        End If
    End Function

    'Va a cancelar un documento no fiscal
    Friend Function VMAX_CancelDNF() As Boolean
        Dim ValVttServ As Boolean
        ValVttServ = main.EvMax.CerrarDNF()

        If ValVttServ = False Then
            'Si existe un error, se hacen estas operaciones para desbloquear el puerto
            ValVttServ = main.EvMax.SoftReset()
        End If

        If ValVttServ = True Then
            Return True
        Else
            Return False
        End If
    End Function
    'Esta funcion realiza el Cierre diario en la impresora fiscal VMAX
    Friend Function VMAX_CierreZ() As Boolean
        Dim Retorna As Boolean
        Retorna = main.EvMax.CierreDiario("Z")

        If Retorna = False Then
            MsgBox("Ocurrio un Error al intentar realizar el cierre Z", MsgBoxStyle.Critical, "Impresora Fiscal")
            VMAX_StatusEstado()
            PFNerror = True

            Return False
        Else
            PFNerror = False
            Return True
        End If
    End Function

    'Esta funcion realiza el reporte X en la impresora fiscal VMAX
    Friend Function VMAX_CierreX() As Boolean
        ' Same flow as the Z close, using CierreDiario("X"). It sets or clears the same PFNerror
        ' flag.
        Dim Retorna As Boolean
        Retorna = main.EvMax.CierreDiario("X")

        If Retorna = False Then
            MsgBox("Ocurrio un Error al intentar realizar el cierre X", MsgBoxStyle.Critical, "Impresora Fiscal")
            VMAX_StatusEstado()
            PFNerror = True
            Return False
        Else
            PFNerror = False
            Return True
        End If
    End Function

    'verifica los estados de la impresora
    Friend Function VMAX_CheckPrinter() As Boolean
        Dim res As Boolean
        Try
            res = main.EvMax.LeeEstatus()

            If res = True Then
                Return True
            Else
                Return False
            End If
        Catch exc As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' The status is read first, and the returned value is the EstadoFiscal string, not the Boolean
    ''' from LeeEstatus. Only the codes "7" and "8" call VMAX_Errores before returning.
    ''' </summary>
    Public Function VMAX_StatusEstado() As String
        Dim res As Boolean
        res = main.EvMax.LeeEstatus()
        Dim errores As String
        errores = main.EvMax.EstadoFiscal
        If errores = "7" Then
            VMAX_Errores()
        ElseIf errores = "8" Then
            VMAX_Errores()
        End If
        Return errores
    End Function
End Class
