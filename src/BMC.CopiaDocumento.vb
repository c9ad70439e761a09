' Sends a copy of an invoice, credit note or debit note to a printer as a series of text commands,
' and counts the non-blank lines of a text file. BMC_CopiaFull opens the copy with one command and
' then sends the header, item, totals and payment lines, most prefixed "800" and the grand total
' "80*". It closes with "810", and only the opening and closing results decide its Boolean result.
' Every line width comes from isizes, and item rows are read by column index from a DataGridView
' passed as Object. It relies on members of the partial class, such as SendCmd, Mone, IDpais, Iva1
' to Iva3 and fis1.
Imports Microsoft.VisualBasic.FileIO.FileSystem
Partial Public Class BMC
    ''' <summary>
    ''' Totals, percentages and tax bases are printed as passed, not recomputed from the grid rows.
    ''' The status and lerror values that SendCmd receives are reused on every call and never
    ''' inspected here. isizes is the width every header and totals line is built to fill.
    ''' </summary>
    Friend Function BMC_CopiaFull(ByVal nrft As Integer, ByVal det_Pago As String, ByVal Obji As Object, ByVal SubTotal As Double, _
                                  ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, _
                                  ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal TporOtrIva As Double, _
                                  ByVal Tot_imp4 As Double, ByVal Cond_pago As Boolean, _
                                  ByVal clinti As String, ByVal cii As String, ByVal diri As String, _
                                  ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, _
                                  ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, _
                                  ByVal OtroLoco As String, ByVal Mipago As Double, ByVal mensajeNuevo As String, _
                                  ByVal PedNum As Integer, ByVal b1 As Double, ByVal b2 As Double, ByVal b3 As Double, _
                                  ByVal be As Double, ByVal i1 As Double, ByVal i2 As Double, ByVal i3 As Double, _
                                  ByVal isizes As Short, ByVal itipo As Short, ByVal nota1 As String, _
                                  ByVal nota2 As String, ByVal serialprt1 As String) As Boolean
        Dim status, lerror As Long
        Dim Cprint As Boolean
        Dim cmd, co2, co3 As String
        Dim preci As Double
        Dim tipoIVA As String
        Dim xTot As Double
        Dim pdesc As String
        Dim pRec2 As String
        Dim Obj As DataGridView
        ' This late-bound assignment sits before the Try, so an argument that is not a
        ' DataGridView raises its exception to the caller rather than reaching the Catch below.
        Obj = Obji

        Cprint = False
        Try
            cmd = "80¡COPIA"
            ' If the opening command fails, nothing else is sent and the function returns False.
            ' The results of the header, item and total commands that follow are not checked.
            Cprint = SendCmd(status, lerror, cmd)
            If Not Cprint Then
                BMC_CopiaFull = False
                Exit Function
            Else
                If clinti <> vbNullString Then
                    ' The client name is split over two lines. "CLIENTE: " plus isizes-9
                    ' characters fills isizes exactly, so at width 40 a 45-character name prints
                    ' 31 characters here and the remaining 14, uppercased, on the next line.
                    cmd = "800" & "CLIENTE: " & Left(clinti, isizes - 9)
                    SendCmd(status, lerror, cmd)
                End If
                If clinti <> vbNullString And clinti.Length > isizes - 9 Then
                    cmd = "800" & Mid(UCase(clinti), isizes - 9 + 1, isizes)
                    SendCmd(status, lerror, cmd)
                End If
                If cii <> vbNullString Then
                    ' The label comes from IDpais, and the whole line, label included, is cut to
                    ' isizes.
                    cmd = "800" & Left(IDpais.ToString & ": " & cii, isizes)
                    SendCmd(status, lerror, cmd)
                End If
                If diri <> vbNullString Then
                    cmd = "800" & Left(diri, isizes)
                    SendCmd(status, lerror, cmd)
                End If
                ' Address overflow continues on a second line from character isizes+1. Text beyond
                ' 2*isizes characters is not printed.
                If diri <> vbNullString And diri.Length > isizes Then
                    cmd = "800" & Mid(diri, isizes + 1, isizes)
                    SendCmd(status, lerror, cmd)
                End If
                If tili <> vbNullString Then
                    cmd = "800" & Left("Tlf: " & tili, isizes)
                    SendCmd(status, lerror, cmd)
                End If
                'mensaje de pre-factura
                Dim msg As String = ""
                ' PedNum is concatenated as a plain number. The vendor tag is added only for names
                ' longer than two characters and is cut to isizes-21 characters.
                msg = mensajeNuevo & " " & PedNum & "  "
                If vendedor.Length > 2 Then
                    msg = msg & Left("Vend: " & vendedor, isizes - 21)
                End If

                'el mensaje va enseguida
                cmd = "800" & msg
                SendCmd(status, lerror, cmd)

                'condicion de deuda o pago
                If Cond_pago = True Then
                    cmd = "800" & Left("VENTA A CREDITO, Vence: " & FechaVence, isizes)
                    SendCmd(status, lerror, cmd)
                Else
                    cmd = "800" & "VENTA DE CONTADO"
                    SendCmd(status, lerror, cmd)
                End If
                ' The number is zero-padded to eight digits. With nrft 125 and isizes 40 the line
                ' is "FACTURA: ", 23 spaces and "00000125", exactly 40 characters.
                If itipo = 0 Then  '0 Facturas, 1 Notas credito
                    cmd = "800" & "FACTURA: " & Space(isizes - 17) & Format(nrft, "00000000")
                    SendCmd(status, lerror, cmd)

                    cmd = "800" & "FECHA: " & FechaEmite
                    SendCmd(status, lerror, cmd)
                Else
                    If itipo = 1 Then ' notas de credito
                        ' Both note labels are 16 characters long, so isizes-24 spaces plus eight
                        ' digits also fill isizes.
                        cmd = "800" & "NOTA DE CREDITO " & Space(isizes - 24) & Format(nrft, "00000000")
                        SendCmd(status, lerror, cmd)

                        cmd = "800" & "FECHA: " & FechaEmite
                        SendCmd(status, lerror, cmd)

                        ' Printers wider than 79 columns get the affected invoice, its date and
                        ' the printer serial on one truncated line. Narrower ones get three
                        ' separate lines.
                        If isizes > 79 Then
                            cmd = "800" & Left("FACT. AFECT: " & nota1 & " DE FECHA: " & nota2 & " SERIAL IMPR: " & serialprt1, isizes)
                            SendCmd(status, lerror, cmd)

                        Else

                            cmd = "800" & Left("FACTURA AFECTADA: " & nota1, isizes)
                            SendCmd(status, lerror, cmd)

                            cmd = "800" & Left("DE FECHA: " & nota2, isizes)
                            SendCmd(status, lerror, cmd)

                            cmd = "800" & Left("SERIAL IMPRESORA: " & serialprt1, isizes)
                            SendCmd(status, lerror, cmd)
                        End If
                    Else ' notas de debito
                        ' Any itipo other than 0 or 1 lands here and uses the same layout as the
                        ' credit note.
                        cmd = "800" & "NOTA DE DEBITO: " & Space(isizes - 24) & Format(nrft, "00000000")
                        SendCmd(status, lerror, cmd)

                        cmd = "800" & "FECHA: " & FechaEmite
                        SendCmd(status, lerror, cmd)
                        If isizes > 79 Then
                            cmd = "800" & Left("FACT. AFECT: " & nota1 & " DE FECHA: " & nota2 & " SERIAL IMPR: " & serialprt1, isizes)
                            SendCmd(status, lerror, cmd)

                        Else

                            cmd = "800" & Left("FACTURA AFECTADA: " & nota1, isizes)
                            SendCmd(status, lerror, cmd)

                            cmd = "800" & Left("DE FECHA: " & nota2, isizes)
                            SendCmd(status, lerror, cmd)

                            cmd = "800" & Left("SERIAL IMPRESORA: " & serialprt1, isizes)
                            SendCmd(status, lerror, cmd)
                        End If
                    End If
                End If

                'Detalle Facturas
                cmd = "800" & StrDup(isizes, "-")
                SendCmd(status, lerror, cmd)
                ' Columns are used by index: 0 as quantity, 3 as unit price, 4 as the printed
                ' amount, 5 as tax type, and 2 as text, optionally prefixed by column 1. A value
                ' that CDbl cannot convert throws into the Catch, which cancels the print.
                For i As Integer = 0 To Obj.Rows.Count - 1
                    'tipo de iva
                    If Obj.Item(5, i).Value = "EXENTO" Then
                        tipoIVA = "(E)"
                    ElseIf Obj.Item(5, i).Value = "IVA1" Then
                        tipoIVA = Iva1 & "%"
                    ElseIf Obj.Item(5, i).Value = "IVA2" Then
                        tipoIVA = Iva2 & "%"
                    ElseIf Obj.Item(5, i).Value = "IVA3" Then
                        tipoIVA = Iva3 & "%"
                    Else
                        tipoIVA = "(E)"
                    End If
                    preci = CDbl(Obj.Item(3, i).Value)
                    xTot = preci * CDbl(Obj.Item(0, i).Value)
                    co2 = Obj.Item(2, i).Value
                    ' When fis1 is True, the row text becomes column 1, a hyphen, then column 2.
                    If fis1 = True Then
                        co2 = Obj.Item(1, i).Value.ToString & "-" & Obj.Item(2, i).Value
                    End If
                    ' co3 is a short marker: "(E)" for exempt rows and "(G)" for any of the three
                    ' rates.
                    co3 = "(G)"
                    If tipoIVA = "(E)" Then : co3 = "(E)" : End If
                    ' Rows with a zero or negative quantity print only their text, with no amount.
                    If CDbl(Obj.Item(0, i).Value) <= 0 Then
                        cmd = "800" & Left(co2, isizes)
                        SendCmd(status, lerror, cmd)
                    Else
                        If CDbl(Obj.Item(0, i).Value) = 1 Then
                            ' Single-unit rows fit on one line: text padded and cut to isizes-23,
                            ' a space, the marker, a space, and the amount right-aligned in 17
                            ' columns. That totals isizes-1 characters, 39 at width 40.
                            cmd = "800" & Left(co2 & Space(isizes), isizes - 23) & " " & co3 & " " & _
                                     Right(Space(17) & Mone.ToString & Format(CDbl(Obj.Item(4, i).Value), "#,##0.00"), 17)
                            SendCmd(status, lerror, cmd)
                        Else
                            'DESCRIPCION Y MONTO
                            cmd = "800" & Math.Round(CDbl(Obj.Item(0, i).Value), 3) & " x " & Mone.ToString & Format(preci, "#,##0.00") & " " & tipoIVA
                            SendCmd(status, lerror, cmd)
                            cmd = "800" & Left(co2, isizes - 4) & " " & co3
                            SendCmd(status, lerror, cmd)
                        End If
                    End If
                Next

                cmd = "800" & StrDup(isizes, "-")
                SendCmd(status, lerror, cmd)
                'pie de factura
                cmd = "800" & Left("SUBTTL " & Space(isizes), isizes - 18) & " " & _
                Right(Space(17) & Mone.ToString & Format(SubTotal, "#,##0.00"), 17)
                SendCmd(status, lerror, cmd)

                cmd = "800" & StrDup(isizes, "-")
                SendCmd(status, lerror, cmd)
                'BMC descuentos..recargos y exentos
                If prdes > 0 Then
                    ' The percentage is formatted with two integer digits, so 5 prints as "05.00".
                    ' The line appears only when the percentage is positive, and the same rule
                    ' applies to the service line below.
                    pdesc = Format(prdes, "00.00")
                    cmd = "800" & Left("DESCUENTO " & pdesc & Space(isizes), isizes - 18) & " " & _
                       Right(Space(17) & Mone.ToString & Format(Tot_Desc, "#,##0.00"), 17)
                    SendCmd(status, lerror, cmd)
                End If
                If prRec > 0 Then
                    pRec2 = Format(prRec, "00.00")
                    cmd = "800" & Left("SERVICIO " & pRec2 & Space(isizes), isizes - 18) & " " & _
                       Right(Space(17) & Mone.ToString & Format(Tot_Recargo, "#,##0.00"), 17)
                    SendCmd(status, lerror, cmd)
                End If
                ' The exempt total and each base/tax pair print only when their amount or base is
                ' positive. The pair labels show Iva1 to Iva3 in the same "00.00" form.
                If be > 0 Then
                    cmd = "800" & Left("TOTAL EXENTO " & Space(isizes), isizes - 18) & " " & _
                    Right(Space(17) & Mone.ToString & Format(be, "#,##0.00"), 17)
                    SendCmd(status, lerror, cmd)
                End If

                'primer tipo de iva
                If b1 > 0 Then
                    cmd = "800" & Left("BI G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & _
                    Right(Space(17) & Mone.ToString & Format(b1, "#,##0.00"), 17)
                    SendCmd(status, lerror, cmd)

                    cmd = "800" & Left("IVA G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & _
                    Right(Space(17) & Mone.ToString & Format(i1, "#,##0.00"), 17)
                    SendCmd(status, lerror, cmd)
                End If
                If b2 > 0 Then
                    cmd = "800" & Left("BI G (" & Format(Iva2, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & _
                    Right(Space(17) & Mone.ToString & Format(b2, "#,##0.00"), 17)
                    SendCmd(status, lerror, cmd)

                    cmd = "800" & Left("IVA G (" & Format(Iva2, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & _
                    Right(Space(17) & Mone.ToString & Format(i2, "#,##0.00"), 17)
                    SendCmd(status, lerror, cmd)
                End If
                'tercer iva
                If b3 > 0 Then
                    cmd = "800" & Left("BI G (" & Format(Iva3, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & _
                    Right(Space(17) & Mone.ToString & Format(b3, "#,##0.00"), 17)
                    SendCmd(status, lerror, cmd)

                    cmd = "800" & Left("IVA G (" & Format(Iva3, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & _
                    Right(Space(17) & Mone.ToString & Format(i3, "#,##0.00"), 17)
                    SendCmd(status, lerror, cmd)
                End If

                cmd = "800" & StrDup(isizes, "-")
                SendCmd(status, lerror, cmd)

                ' The grand total uses the "80*" prefix instead of "800" but keeps the 17-column
                ' amount layout.
                cmd = "80*" & Left("TOTAL " & Space(isizes), isizes - 18) & " " & _
                Right(Space(17) & Mone.ToString & Format(MontoApagar, "#,##0.00"), 17)
                SendCmd(status, lerror, cmd)

                cmd = "800" & StrDup(isizes, "-")
                SendCmd(status, lerror, cmd)

                'forma de pago
                If Cond_pago = True Then
                    cmd = "800" & "VENTA CREDITO"
                    SendCmd(status, lerror, cmd)
                Else
                    cmd = "800" & det_Pago.ToUpper
                    SendCmd(status, lerror, cmd)
                End If

                ' This is the closing command. On failure BMC_ReadStatus is called before
                ' returning False, so the function reaches True only when both this call and the
                ' opening one succeed.
                cmd = "810   "
                Cprint = SendCmd(status, lerror, cmd)
                If Not Cprint Then
                    BMC_ReadStatus()
                    BMC_CopiaFull = False
                    Exit Function
                End If

                BMC_CopiaFull = True
                Exit Function
            End If

        Catch ex As Exception
            ' Any exception inside the Try shows an error box, calls BMC_CancelTR and makes the
            ' function return False.
            MsgBox("Ocurrió un Error en Impresión de documento", vbCritical, "Error al imprimir")
            BMC_CancelTR()
            BMC_CopiaFull = False
        End Try
    End Function


    ''' <summary>
    ''' Counts the lines of the file at rUtes that hold more than spaces. An empty path returns 0
    ''' without touching the file system.
    ''' </summary>
    Private Function Bmc_ContarCMd(ByVal rUtes As String) As Integer
        Dim cc As Integer
        If rUtes = "" Then
            Return 0

        End If
        Try


            ' It always uses file number 1. If that number is already open elsewhere, FileOpen
            ' throws and the Catch returns 0.
            FileOpen(1, rUtes, OpenMode.Input)
            Dim linea As String
            Do While Not EOF(1)

                linea = LineInput(1)
                ' Lines made only of spaces are not counted.
                If Trim(linea) <> "" Then cc = cc + 1


            Loop
            FileClose(1)
            Return cc
        Catch ex As Exception
            ' Any I/O error is reported as a count of 0, so a caller cannot tell a failed read
            ' from an empty file.
            Return 0

        End Try
    End Function

End Class
