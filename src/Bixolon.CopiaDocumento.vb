' Prints a copy of an invoice, credit note or debit note by sending one text line at a time
' through Impr_thfka.SendCmd, and returns whether the copy finished. The order is fixed: clear any
' pending state, send the opening command, then client header, document header, item rows from the
' grid, totals, payment line, and a closing command. Only the opening and closing commands'
' results decide the Boolean. The results of the other sends are ignored. Column widths all come
' from isizes, and isizes above 77 switches items and note references to a single wide line each.
' Any exception shows a message box, cancels, and returns False.
Imports TfhkaNet.IF
Imports PrtFiscal_DevPrSeInst

Partial Public Class Bixolon

    ''' <summary>
    ''' Obji must be a DataGridView. Its columns are used as follows: 0 is quantity, 1 is code, 2 is
    ''' description, 3 is unit price, 5 is tax category, and 12 to 14 hold optional extra text after
    ''' a "|". itipo picks the header: 0 is invoice, 1 is credit note, and any other value is debit
    ''' note.
    ''' </summary>
    Friend Function BIO_CopiaFull(ByVal nrft As Integer, ByVal det_Pago As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoApagar As Double _
                                , ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal TporOtrIva As Double, ByVal Tot_imp4 As Double, ByVal Cond_pago As Boolean _
                , ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String _
                , ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer _
                , ByVal b1 As Double, ByVal b2 As Double, ByVal b3 As Double, ByVal be As Double, ByVal i1 As Double, ByVal i2 As Double, ByVal i3 As Double, ByVal isizes As Short, ByVal itipo As Short _
                , ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean
        ' The implicit conversion runs before the Try, so an Obji that is not a grid raises to the
        ' caller instead of reaching the message box.
        Dim DGVo As DataGridView = Obji
        Dim bloq As Boolean = False
        Dim nomax As String
        Dim sStatus As Boolean

        ' Or does not short-circuit, so both status functions always run. If either reports True,
        ' the pending transaction is cancelled before the copy starts.
        sStatus = BIO_GetReadStatus() Or BIO_StatusEstado()
        If sStatus = True Then
            BIO_CancelTR()
        End If

        Try
            ' If the opening command fails, nothing else is sent and the caller gets False.
            bloq = Impr_thfka.SendCmd("80¡COPIA")
            If bloq = False Then
                Return False
            End If

            ' Comparing a string with Nothing in VB also matches the empty string, so empty fields
            ' are skipped. The first name line spends 9 columns on "CLIENTE: " and keeps isizes-9
            ' characters. With isizes 40, that is the first 31 characters.
            If clinti <> Nothing Then Impr_thfka.SendCmd("800" & "CLIENTE: " & Microsoft.VisualBasic.Left(clinti, isizes - 9))
            ' The remainder of the name starts right after the cut, at position 32 when isizes is
            ' 40, and is uppercased on its own line.
            If clinti <> Nothing AndAlso clinti.Length > isizes - 9 Then Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Mid(UCase(clinti), isizes - 9 + 1, isizes))
            If cii <> Nothing Then Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left(IDpais.ToString & ": " & cii, isizes))
            If diri <> Nothing Then Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left(diri, isizes))
            ' The address wraps onto at most two lines. Anything past 2*isizes characters is
            ' dropped.
            If diri <> Nothing AndAlso diri.Length > isizes Then Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Mid(diri, isizes + 1, isizes))
            If tili <> Nothing Then Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left("Tlf: " & tili, isizes))

            nomax = ""
            ' The order text is capped at 19 characters plus two spaces, which is 21 columns. That
            ' is why the seller part gets isizes-21 and the line stays within isizes.
            nomax = Microsoft.VisualBasic.Left(mensajeNuevo & " " & PedNum, 19) & "  "
            ' The seller is printed only when its name is longer than 2 characters. A Nothing
            ' vendedor throws here and ends in the Catch path.
            If vendedor.Length > 2 Then
                nomax = nomax & Microsoft.VisualBasic.Left("Vend: " & vendedor, isizes - 21)
            End If
            Impr_thfka.SendCmd("800" & nomax)

            If Cond_pago Then
                Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left("VENTA A CREDITO, Vence: " & FechaVence, isizes))
            Else
                Impr_thfka.SendCmd("800" & "VENTA DE CONTADO")
            End If

            If itipo = 0 Then
                ' "FACTURA: " is 9 characters and the 8-digit number fills 8 more, so
                ' Space(isizes-17) right-aligns the number. For example, 123 prints as 00000123. A
                ' number above 8 digits makes the line longer.
                Impr_thfka.SendCmd("800" & "FACTURA: " & Space(isizes - 17) & Microsoft.VisualBasic.Format(nrft, "00000000"))
                Impr_thfka.SendCmd("800" & "FECHA: " & FechaEmite)
            ElseIf itipo = 1 Then
                ' Both note labels are 16 characters, so isizes-24 pads them to full width the
                ' same way as the invoice line.
                Impr_thfka.SendCmd("800" & "NOTA DE CREDITO " & Space(isizes - 24) & Microsoft.VisualBasic.Format(nrft, "00000000"))
                Impr_thfka.SendCmd("800" & "FECHA: " & FechaEmite)
                ' Wide paper gets the affected invoice, its date and the printer serial on one
                ' truncated line. Narrower paper gets three lines.
                If isizes > 77 Then
                    Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left("FACT. AFECT: " & nota1 & " DE FECHA: " & nota2 & " SERIAL IMPR: " & serialprt1, isizes))
                Else
                    Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left("FACTURA AFECTADA: " & nota1, isizes))
                    Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left("DE FECHA: " & nota2, isizes))
                    Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left("SERIAL IMPRESORA: " & serialprt1, isizes))
                End If
            Else
                Impr_thfka.SendCmd("800" & "NOTA DE DEBITO: " & Space(isizes - 24) & Microsoft.VisualBasic.Format(nrft, "00000000"))
                Impr_thfka.SendCmd("800" & "FECHA: " & FechaEmite)
                If isizes > 77 Then
                    Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left("FACT. AFECT: " & nota1 & " DE FECHA: " & nota2 & " SERIAL IMPR: " & serialprt1, isizes))
                Else
                    Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left("FACTURA AFECTADA: " & nota1, isizes))
                    Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left("DE FECHA: " & nota2, isizes))
                    Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left("SERIAL IMPRESORA: " & serialprt1, isizes))
                End If
            End If
            Impr_thfka.SendCmd("800" & StrDup(isizes, "-"))

            Dim LineaPdt As String
            Dim CantProductos As Double
            Dim pres As Double
            Dim uUbic As String
            Dim uLetra As String

            Dim SubLin1() As String, SubLin2() As String
            For i = 0 To DGVo.Rows.Count - 1
                ' An EXENTO or unrecognised category becomes "(E)". IVA1 to IVA3 become the rate
                ' with "%". uUbic is only used to choose uLetra, so the printed marker is always
                ' "(E)" or "(G)".
                If DGVo.Item(5, i).Value = "EXENTO" Then
                    uUbic = "(E)"
                Else
                    If DGVo.Item(5, i).Value = "IVA1" Then
                        uUbic = Iva1 & "%"
                    ElseIf DGVo.Item(5, i).Value = "IVA2" Then
                        uUbic = Iva2 & "%"
                    ElseIf DGVo.Item(5, i).Value = "IVA3" Then
                        uUbic = Iva3 & "%"
                    Else
                        uUbic = "(E)"
                    End If
                End If

                pres = CDbl(DGVo.Item(3, i).Value)
                ' The line total is unit price times quantity. For example, 10.00 times 2.5 gives
                ' 25.00.
                CantProductos = CDbl(pres * CDbl(DGVo.Item(0, i).Value))
                LineaPdt = DGVo.Item(2, i).Value
                ' When fis1 is set, the description is prefixed with the code column and a dash.
                If fis1 = True Then
                    LineaPdt = DGVo.Item(1, i).Value.ToString & "-" & DGVo.Item(2, i).Value
                End If
                uLetra = "(G)"
                If uUbic = "(E)" Then
                    uLetra = "(E)"
                End If
                ' A quantity of zero or less prints only the description. No amounts or extra
                ' lines are printed for it.
                If CDbl(DGVo.Item(0, i).Value) <= 0 Then
                    Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left(LineaPdt, isizes))
                Else
                    If isizes > 77 Then
                        ' The widths add to exactly isizes. That is 9 for quantity, then the
                        ' description at isizes-44, the marker, and price and line total
                        ' right-aligned in 14 each, plus the separating spaces.
                        Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Right(Space(9) & Math.Round(CDbl(DGVo.Item(0, i).Value), 3), 9) & " " & Microsoft.VisualBasic.Left(LineaPdt.ToUpper & Space(isizes - 44), isizes - 44) & " " & uLetra & " " _
                                           & Microsoft.VisualBasic.Right(Space(14) & Microsoft.VisualBasic.Format(pres, "#,##0.00"), 14) & " " & Microsoft.VisualBasic.Right(Space(14) & Microsoft.VisualBasic.Format(CantProductos, "#,##0.00"), 14))
                    Else
                        ' On narrow paper, a quantity of 1 prints one line with the price. Other
                        ' quantities first print "qty x price", then the description with the line
                        ' total. The description is cut to isizes-22, so the 17-column amount ends
                        ' at isizes.
                        If CDbl(DGVo.Item(0, i).Value) = 1 Then
                            Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left(LineaPdt & Space(isizes), isizes - 22) & " " & uLetra & " " _
                                           & Microsoft.VisualBasic.Right(Space(17) & Mone.ToString & Microsoft.VisualBasic.Format(pres, "#,##0.00"), 17))
                        Else
                            Impr_thfka.SendCmd("800" & Math.Round(CDbl(DGVo.Item(0, i).Value), 3) & " x " & Mone.ToString & Microsoft.VisualBasic.Format(pres, "#,##0.00"))
                            Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left(LineaPdt & Space(isizes), isizes - 22) & " " & uLetra & " " _
                                           & Microsoft.VisualBasic.Right(Space(17) & Mone.ToString & Microsoft.VisualBasic.Format(CantProductos, "#,##0.00"), 17))
                        End If

                        ' Extra lines appear only in the narrow layout. Each non-empty cell is
                        ' split on "|" and its second piece is printed. A value with no "|" has no
                        ' index 1 and raises into the Catch.
                        If DGVo.Item(12, i).Value <> "" Then
                            SubLin1 = Split(DGVo.Item(12, i).Value, "|")
                            Impr_thfka.SendCmd("800" & "*** " & Microsoft.VisualBasic.Left(SubLin1(1), isizes))
                        End If

                        If DGVo.Item(13, i).Value <> "" Then
                            SubLin2 = Split(DGVo.Item(13, i).Value, "|")
                            Impr_thfka.SendCmd("800" & "*** " & Microsoft.VisualBasic.Left(SubLin2(1), isizes))
                        End If

                        If DGVo.Item(14, i).Value <> "" Then
                            Dim SubLin3 = Split(DGVo.Item(14, i).Value, "|")
                            Impr_thfka.SendCmd("800" & "*** " & Microsoft.VisualBasic.Left(SubLin3(1), isizes))
                        End If
                    End If
                End If
            Next

            Impr_thfka.SendCmd("800" & StrDup(isizes, "-"))

            ' Each total row uses a label padded or cut to isizes-18, a space, and an amount
            ' right-aligned in 17 columns, which adds up to isizes.
            Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left("SUBTTL " & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & Mone.ToString & _
                                                              Microsoft.VisualBasic.Format(SubTotal, "#,##0.00"), 17))
            Impr_thfka.SendCmd("800" & StrDup(isizes, "-"))

            ' The discount and service rows print only when their percentage is above zero. The
            ' percentage is formatted "00.00", so 5 prints as 05.00.
            If prdes > 0 Then
                Dim descue = Microsoft.VisualBasic.Format(prdes, "00.00")
                Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left("DESCUENTO " & descue & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & Mone.ToString & _
                                                                  Microsoft.VisualBasic.Format(Tot_Desc, "#,##0.00"), 17))
            End If

            If prRec > 0 Then
                Dim recar = Microsoft.VisualBasic.Format(prRec, "00.00")
                Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left("SERVICIO " & recar & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & Mone.ToString & _
                                                                  Microsoft.VisualBasic.Format(Tot_Recargo, "#,##0.00"), 17))
            End If

            ' This extra tax row prints only when MyCodeCountry is 170 and Tot_imp4 is positive.
            If MyCodeCountry = 170 Then
                If Tot_imp4 > 0 Then
                    Dim recar = Microsoft.VisualBasic.Format(TporOtrIva, "00.00")
                    Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left(" IM NAC CONS " & recar & " % " & Space(isizes), isizes - 18) & " " & Microsoft.VisualBasic.Right(Space(17) & Mone.ToString & _
                                                              Microsoft.VisualBasic.Format(Tot_imp4, "#,##0.00"), 17))
                End If
            End If

            ' Rows print only for a nonzero exempt amount or base. Each rate then prints its base
            ' and its tax as a pair. Bases use Format, while tax amounts go through My_Formati.
            If be > 0 Then
                Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left("TOTAL EXENTO " & Space(isizes), isizes - 18) & " " & _
                                    Microsoft.VisualBasic.Right(Space(17) & Mone.ToString & Microsoft.VisualBasic.Format(be, "#,##0.00"), 17))
            End If

            If b1 > 0 Then
                Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left("BI G (" & Microsoft.VisualBasic.Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & _
                                    Microsoft.VisualBasic.Right(Space(17) & Mone.ToString & Microsoft.VisualBasic.Format(b1, "#,##0.00"), 17))

                Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left("IVA G (" & Microsoft.VisualBasic.Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & _
                                    Microsoft.VisualBasic.Right(Space(17) & Mone.ToString & My_Formati(i1, "#,##0.00", 0), 17))
            End If
            If b2 > 0 Then
                Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left("BI G (" & Microsoft.VisualBasic.Format(Iva2, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & _
                                    Microsoft.VisualBasic.Right(Space(17) & Mone.ToString & Microsoft.VisualBasic.Format(b2, "#,##0.00"), 17))

                Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left("IVA G (" & Microsoft.VisualBasic.Format(Iva2, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & _
                                    Microsoft.VisualBasic.Right(Space(17) & Mone.ToString & My_Formati(i2, "#,##0.00", 0), 17))
            End If
            If b3 > 0 Then
                Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left("BI G (" & Microsoft.VisualBasic.Format(Iva3, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & _
                                    Microsoft.VisualBasic.Right(Space(17) & Mone.ToString & Microsoft.VisualBasic.Format(b3, "#,##0.00"), 17))
                Impr_thfka.SendCmd("800" & Microsoft.VisualBasic.Left("IVA G (" & Microsoft.VisualBasic.Format(Iva3, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & _
                                    Microsoft.VisualBasic.Right(Space(17) & Mone.ToString & My_Formati(i3, "#,##0.00", 0), 17))
            End If

            Impr_thfka.SendCmd("800" & StrDup(isizes, "-"))

            ' The total line uses the "80*" prefix unless isizes is above 78. Its label gets
            ' isizes-19, so this row is one column shorter than the other total rows.
            Dim pline = "80*"
            If isizes > 78 Then
                pline = "800"
            End If

            Impr_thfka.SendCmd(pline & Microsoft.VisualBasic.Left("TOTAL " & Space(isizes), isizes - 19) & " " & _
                               Microsoft.VisualBasic.Right(Space(17) & Mone.ToString & Microsoft.VisualBasic.Format(MontoApagar, "#,##0.00"), 17))

            Impr_thfka.SendCmd("800" & StrDup(isizes, "-"))

            ' Credit sales print fixed text. Cash sales print det_Pago uppercased, and a Nothing
            ' det_Pago throws into the Catch.
            If Cond_pago = True Then
                Impr_thfka.SendCmd("800" & "VENTA CREDITO")
            Else
                Impr_thfka.SendCmd("800" & det_Pago.ToUpper)
            End If

            ' The result of the closing command decides the return value. On failure, the status
            ' is read again before returning False.
            bloq = Impr_thfka.SendCmd("810   ")
            If bloq = False Then
                BIO_GetReadStatus()
                Return False
            End If

            Return True
        Catch ex As Exception
            ' This path catches exceptions from any step inside the Try, including grid value
            ' conversions and bad extra-line text. It cancels the transaction so a half-printed
            ' copy is not left open.
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical, "Error al imprimir")
            BIO_CancelTR()
            Return False
        End Try

    End Function
End Class
