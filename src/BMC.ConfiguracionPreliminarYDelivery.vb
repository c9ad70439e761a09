' Builds command strings for a device and sends each one through SendCmd, which returns a Boolean
' success flag. The configuration methods set tax rates, date and time, header and footer lines,
' an audit report range and a display. BMC_Preliminar and BMC_Delivery print a receipt one line
' per command: they open with an "80¡" title, send body lines prefixed "800", and end with an
' "810" close. The close and title results decide their outcome, and any exception calls
' BMC_CancelTR. Class-level values Mone, Iva1, MyCodeCountry, IDpais and mensajePre feed their
' text.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Text

Partial Public Class BMC

    'Cambiar Tasas de Iva
    Friend Function BMC_CambiarTasasIva(ByVal t1 As Double, ByVal t2 As Double, ByVal t3 As Double) As Boolean
        Dim g1, g2, g3 As String
        ' Each rate becomes four digits with the decimal separator removed, whichever separator
        ' the culture uses. For example, 16 formats as "16.00" and becomes "1600", and 8.5 becomes
        ' "0850". A rate of 100 or more yields five digits.
        g1 = Replace(Replace(Format(t1, "00.00"), ",", ""), ".", "")
        g2 = Replace(Replace(Format(t2, "00.00"), ",", ""), ".", "")
        g3 = Replace(Replace(Format(t3, "00.00"), ",", ""), ".", "")

        Dim Resp As Boolean = False
        Dim status, lError As Long
        status = 0
        lError = 0
        ' Each rate is preceded by a literal 0. With rates 16, 8 and 0 the command is
        ' "PT016000080000000".
        Resp = SendCmd(status, lError, "PT" & 0 & g1 & 0 & g2 & 0 & g3)

        If Resp Then
            Return True
        Else
            Return False
        End If
    End Function

    'Cambiar Fecha y Hora
    Friend Function BMC_CambiarFechaHora(ByVal cfecha As String, ByVal chora As String) As Boolean

        ' A date in the form dd/mm/yyyy becomes ddmmyy: the slashes are removed, then the first
        ' four digits are kept and joined to the last two.
        cfecha = Replace(cfecha, "/", "")
        cfecha = Left(cfecha, 4) + Right(cfecha, 2)
        chora = Replace(chora, ":", "")
        ' A time in the form hh:mm:ss becomes hhmmss. An input of hh:mm yields only four digits.
        chora = Left(chora, 6)

        Dim Resp As Boolean = False
        Dim status, lError As Long
        status = 0
        lError = 0
        ' The time command is sent only if this date command succeeds.
        Resp = SendCmd(status, lError, "PG" & cfecha)

        If Resp Then
            ' The return value is True once the date command succeeds, whatever this time command
            ' reports.
            Resp = Resp = SendCmd(status, lError, "PF" & chora)
            Return True
        Else
            Return False
        End If
    End Function

    'Cambiando Encabezado 
    Friend Function BMC_CambiarEncabezados(ByVal t1 As String, ByVal t2 As String, ByVal t3 As String, ByVal t4 As String, ByVal t5 As String, ByVal t6 As String, ByVal t7 As String, ByVal t8 As String) As Boolean
        Dim Resp As Boolean = False
        Dim status, lError As Long
        status = 0
        lError = 0
        ' Each header is cut to 40 characters. Only this first command decides whether PH02 to
        ' PH08 are sent, and any failure makes the result False.
        Resp = SendCmd(status, lError, "PH01" & Left(t1, 40))
        If Resp Then
            Resp = SendCmd(status, lError, "PH02" & Left(t2, 40)) And Resp
            Resp = SendCmd(status, lError, "PH03" & Left(t3, 40)) And Resp
            Resp = SendCmd(status, lError, "PH04" & Left(t4, 40)) And Resp
            Resp = SendCmd(status, lError, "PH05" & Left(t5, 40)) And Resp
            Resp = SendCmd(status, lError, "PH06" & Left(t6, 40)) And Resp
            Resp = SendCmd(status, lError, "PH07" & Left(t7, 40)) And Resp
            Resp = SendCmd(status, lError, "PH08" & Left(t8, 40)) And Resp
            Return Resp
        Else
            Return False
        End If

    End Function

    'Cambiar Pie de Página 
    Friend Function BMC_CambiarPiedePagina(ByVal t1 As String, ByVal t2 As String, ByVal t3 As String, ByVal t4 As String, ByVal t5 As String, ByVal t6 As String, ByVal t7 As String, ByVal t8 As String) As Boolean
        Dim Resp As Boolean = False
        Dim status, lError As Long
        status = 0
        lError = 0
        ' This works like the header method, using slots PH91 to PH98. Only the first line's
        ' result decides whether the rest are sent.
        Resp = SendCmd(status, lError, "PH91" & Left(t1, 40))
        If Resp Then
            Resp = SendCmd(status, lError, "PH92" & Left(t2, 40)) And Resp
            Resp = SendCmd(status, lError, "PH93" & Left(t3, 40)) And Resp
            Resp = SendCmd(status, lError, "PH94" & Left(t4, 40)) And Resp
            Resp = SendCmd(status, lError, "PH95" & Left(t5, 40)) And Resp
            Resp = SendCmd(status, lError, "PH96" & Left(t6, 40)) And Resp
            Resp = SendCmd(status, lError, "PH97" & Left(t7, 40)) And Resp
            Resp = SendCmd(status, lError, "PH98" & Left(t8, 40)) And Resp
            Return Resp
        Else
            Return False
        End If
    End Function

    'Auditoria Electronica TH34 Enviar comando
    Friend Function BMC_TH34_auditoria(ByVal desde As String, ByVal hasta As String, ByVal eltipo As Int16) As Boolean
        Dim Resp As Boolean
        Dim lError, status As Long
        Dim auk As Char
        ' A type of 1 selects "C" and 2 selects "D". Any other value, including 0 or a negative,
        ' selects "F".
        If eltipo = 1 Then
            auk = "C"
        Else
            If eltipo = 2 Then
                auk = "D"
            Else
                auk = "F"
            End If
        End If
        ' The bounds are compared as numbers.
        If Val(desde) <= Val(hasta) Then
            ' Both bounds are zero-padded to eight digits. For example, "15" to "120" with type 1
            ' gives "RC0000001500000120". Text that Val cannot read counts as 0.
            Resp = SendCmd(status, lError, "R" & auk & Format(Val(desde), "00000000") & Format(Val(hasta), "00000000"))
            Return Resp
        Else
            Return False
        End If
    End Function

    'Enviar información al Visor
    Public Function BMC_Visor(ByVal opt As Integer, ByVal caract As String) As Boolean
        ' For an opt outside 1 to 5, cmd stays empty and the empty string is still sent. Options 1
        ' and 3 ignore caract.
        Dim cmd As String = ""
        Dim Resp As Boolean
        Dim lError, status As Long
        If opt = 1 Then 'borrar e inicializar
            cmd = "a"
        Else
            If opt = 2 Then 'Escribe en la linea 1
                cmd = "PI" & Left(caract, 50)
            Else
                If opt = 3 Then 'Activa para ingresar a la linea 2
                    cmd = "b"
                Else
                    If opt = 4 Then 'escribe en la linea 2
                        cmd = "cU" & Left(caract, 20)
                    Else
                        If opt = 5 Then 'borra la linea 2
                            cmd = "cL" & Left(caract, 20)
                        End If
                    End If
                End If
            End If
        End If
        Resp = SendCmd(status, lError, cmd)
        Return Resp
    End Function

    'Factura No Valida (Preliminar)
    Friend Function BMC_Preliminar(ByVal MesOx As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal b1 As Double, ByVal SubEx As Double, ByVal i1a As Double, ByVal TTotal As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal TporOtrIva As Double, ByVal Tot_imp4 As Double, ByVal FechaEmite As String, ByVal PCS As Boolean, ByVal isizes As Integer) As Boolean

        ' Obji must be a DataGridView. This conversion runs before the Try, so a wrong type raises
        ' to the caller without BMC_CancelTR.
        Dim grilla As DataGridView = Obji
        Dim st, PorRec, Por4 As String
        Dim Resp As Boolean = False
        Dim lError, status As Long
        lError = 0 : status = 0

        Try

            ' PCS selects the account-detail layout, which prints item lines without amounts and
            ' skips the whole totals block.
            If PCS = False Then
                Resp = SendCmd(status, lError, "80¡" & Left("P R E S U P U E S T O", isizes))
            Else
                Resp = SendCmd(status, lError, "80¡" & Left("DETALLE DE CUENTA ", isizes))
            End If

            ' Only this title result and the final close result affect the return value. Results
            ' of the body lines are ignored.
            If Resp = False Then
                BMC_Preliminar = False : Exit Function
            Else
                SendCmd(status, lError, "800" & Left(MesOx, isizes))                       'mesa, atendido

                SendCmd(status, lError, "800" & StrDup(isizes, "-"))                 'linea

                SendCmd(status, lError, "800" & StrDup(isizes, "-"))

                For i = 0 To grilla.Rows.Count - 1
                    ' Column 0 is read as a number. Rows with 0 or less print only the column 2
                    ' text. A non-numeric cell throws and reaches the Catch.
                    If CDbl(grilla.Item(0, i).Value) <= 0 Then
                        SendCmd(status, lError, "800" & Left(grilla.Item(2, i).Value, isizes))
                    Else
                        If PCS = False Then  'para impresora fiscal
                            ' An amount line is a left part cut to isizes-18 characters, one
                            ' space, and a 17-character right-aligned amount. With isizes 40 that
                            ' is 22+1+17 = 40 characters. An amount longer than 17 characters
                            ' loses its leftmost characters.
                            SendCmd(status, lError, "800" & Left(grilla.Item(0, i).Value & " " & grilla.Item(2, i).Value & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(CDbl(grilla.Item(4, i).Value), "#,##0.00"), 17))  'producto, subcant(produc,Iva) 
                        Else
                            SendCmd(status, lError, "800" & Left(grilla.Item(0, i).Value & " " & grilla.Item(2, i).Value, isizes))  'producto, subcant(produc,Iva) 
                        End If

                    End If
                Next i

                SendCmd(status, lError, "800" & StrDup(isizes, "-"))
                If PCS = False Then 'para impresora fiscal
                    SendCmd(status, lError, "800" & Left("SUBTTL " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(SubTotal, "#,##0.00"), 17))    'subtotal
                    ' The service line appears only when the percentage is positive. For example,
                    ' 10 formats as "10.00".
                    If prRec > 0 Then
                        PorRec = Format(prRec, "00.00")
                        SendCmd(status, lError, "800" & Left("SERVICIO " & PorRec & " % " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(Tot_Recargo, "#,##0.00"), 17))
                    End If
                    ' The extra tax line needs both the country code match and a positive amount.
                    If MyCodeCountry = 170 Then 'Para Venezuela Impuesto Adicional
                        If Tot_imp4 > 0 Then
                            Por4 = Format(TporOtrIva, "00.00")
                            SendCmd(status, lError, "800" & Left(" IM NAC CONS " & Por4 & " % " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(Tot_imp4, "#,##0.00"), 17))
                        End If
                    End If
                    If SubTotal > 0 Then
                        ' The percent shown on both lines comes from the class-level Iva1, not
                        ' from a parameter. The base and tax lines print only when SubTotal is
                        ' positive.
                        SendCmd(status, lError, "800" & Left("BI G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(b1, "#,##0.00"), 17)) 'base Imponible
                        SendCmd(status, lError, "800" & Left("IVA G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(i1a, "#,##0.00"), 17))     'Impuesto
                    End If
                    If SubEx > 0 Then
                        SendCmd(status, lError, "800" & Left("TOTAL EXENTO " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(SubEx, "#,##0.00"), 17))
                    End If
                    st = "80*"
                    ' The TOTAL line uses the "80*" prefix, except on widths above 78, where it
                    ' uses the normal "800" prefix.
                    If isizes > 78 Then st = "800"
                    SendCmd(status, lError, st & Left("TOTAL " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(TTotal, "#,##0.00"), 17))

                    SendCmd(status, lError, "800" & StrDup(isizes, "-"))
                End If

                SendCmd(status, lError, "800" & " No valido como factura ")
                ' "Cliente " is 8 characters, so this line is isizes-1 wide.
                SendCmd(status, lError, "800" & "Cliente " & StrDup(isizes - 9, "_"))
                ' The underline is shortened by the label length plus the space, so the line is
                ' isizes wide.
                SendCmd(status, lError, "800" & IDpais.ToString & " " & StrDup(isizes - (IDpais.Length + 1), "_"))


                SendCmd(status, lError, "800" & "  ")                                        'Texto 1 

                ' The message line prints only when mensajePre has at least two characters, and it
                ' uses the "80>" prefix.
                If mensajePre.Length > 1 Then
                    SendCmd(status, lError, "80>" & Left(mensajePre.ToString, isizes))           'mensaje(tel,dire,....)
                End If

                ' The close command's result overwrites Resp and becomes the method's result.
                Resp = SendCmd(status, lError, "810" & "   ")                                                      'Cierra
                If Resp = False Then
                    BMC_Preliminar = False : Exit Function
                Else
                    BMC_Preliminar = True
                End If

            End If

        Catch ex As Exception
            ' Any failure after the title, such as a bad grid cell, cancels the open document
            ' before returning False.
            BMC_CancelTR()
            BMC_Preliminar = False
        End Try

    End Function


    Friend Function BMC_Delivery(ByVal detalles As String, ByVal Obji As Object, ByVal Totalapagar As Double, ByVal fechaemite As String, ByVal isizes As Integer) As Boolean

        Dim sb As New StringBuilder
        ' This conversion also runs before the Try, so a non-grid Obji raises to the caller.
        Dim grilla As DataGridView = Obji
        Dim Resp As Boolean = False
        Dim lError, status As Long
        lError = 0 : status = 0

        Try
            ' Fields 0 (recipient), 2 (address) and 3 (dispatcher) are used, and field 1 is not.
            ' Fewer than four fields throws inside the Try and cancels the document.
            Dim datos() As String = Split(detalles, "|")

            Resp = SendCmd(status, lError, "80¡" & Left(":: DELIVERY - DESPACHO A DOMICILIO ::", isizes))
            If Resp = False Then
                BMC_Delivery = False : Exit Function
            Else

                Resp = SendCmd(status, lError, "800" & StrDup(isizes, "-"))                  'linea

                Resp = SendCmd(status, lError, "800" & Left(" Fecha: " & fechaemite, isizes))

                ' The current time is printed on a 12-hour clock with an AM/PM marker.
                Resp = SendCmd(status, lError, "800" & Left("  Hora: " & Format(TimeOfDay, "hh:mm tt"), isizes))

                Resp = SendCmd(status, lError, "800" & Left("Recibe: " & datos(0), isizes))

                ' "Recibe: " takes 8 characters, so the first line holds isizes-8 characters of
                ' the name. With isizes 40, a longer name continues from character 33 on a second
                ' line of up to 40 characters.
                If datos(0).Length > isizes - 8 Then
                    Resp = SendCmd(status, lError, "800" & Mid(datos(0), isizes - 7, isizes))
                End If


                Resp = SendCmd(status, lError, "800" & Left("Despachar en: " & datos(2), isizes))

                ' "Despachar en: " takes 14 characters. With isizes 40, the address wraps as
                ' characters 1-26, then 27-66, then from 67. Text past the third line is not
                ' printed.
                If datos(2).Length > isizes - 14 Then
                    Resp = SendCmd(status, lError, "800" & Mid(datos(2), isizes - 13, isizes))
                End If

                If datos(2).Length > (isizes - 14) + isizes Then
                    Resp = SendCmd(status, lError, "800" & Mid(datos(2), (isizes - 14) + isizes + 1, isizes))
                End If


                Resp = SendCmd(status, lError, "800" & StrDup(isizes, "-"))                  'linea

                Resp = SendCmd(status, lError, "800" & Left("[- Productos Despachados en Pedido -]", isizes))

                Resp = SendCmd(status, lError, "800" & StrDup(isizes, "-"))                  'linea

                For i = 0 To grilla.Rows.Count - 1
                    ' The code and description are joined with "-" and cut to the line width.
                    Resp = SendCmd(status, lError, "800" & Left(grilla.Item(0, i).Value & "-" & grilla.Item(2, i).Value & Space(isizes - 14), isizes))  'producto, subcant(produc,Iva) 
                    ' Columns 12 to 14 hold "|"-separated text, and only the second part is
                    ' printed, cut to 40 characters. A non-empty value without "|" has no second
                    ' part and throws.
                    If grilla.Item(12, i).Value <> "" Then
                        Dim det() As String = Split(grilla.Item(12, i).Value, "|")
                        Resp = SendCmd(status, lError, "800" & "*** " & Left(det(1), 40))
                    End If
                    If grilla.Item(13, i).Value <> "" Then
                        Dim det() As String = Split(grilla.Item(13, i).Value, "|")
                        Resp = SendCmd(status, lError, "800" & "*** " & Left(det(1), 40))
                    End If
                    If grilla.Item(14, i).Value <> "" Then
                        Dim det() As String = Split(grilla.Item(14, i).Value, "|")
                        Resp = SendCmd(status, lError, "800" & "*** " & Left(det(1), 40))
                    End If

                Next i

                Resp = SendCmd(status, lError, "800" & StrDup(isizes, "-"))                 'linea

                ' The total is appended with default Double-to-string conversion, not a fixed
                ' two-decimal format.
                Resp = SendCmd(status, lError, "800" & Left("Total Pedido " & Mone.ToString & " " & Totalapagar, isizes))

                ' "Costo del Despacho " is 19 characters. The underscores leave a blank for
                ' writing in the cost, and Left trims the line to the width.
                Resp = SendCmd(status, lError, "800" & Left("Costo del Despacho " & Mone.ToString & StrDup(isizes - 24, "_"), isizes))

                Resp = SendCmd(status, lError, "800" & Left("Despachado por: " & datos(3).ToUpper, isizes))

                Resp = SendCmd(status, lError, "800" & "  ")  'linea

                ' Earlier Resp values are discarded, so only the title and this close result
                ' decide the return value.
                Resp = SendCmd(status, lError, "810" & "   ")
                If Resp = False Then
                    BMC_Delivery = False : Exit Function
                Else
                    BMC_Delivery = True
                End If

            End If

        Catch ex As Exception
            BMC_CancelTR()
            BMC_Delivery = False
        End Try

    End Function


End Class
