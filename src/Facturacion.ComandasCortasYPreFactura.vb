' Prints order slips and a preliminary bill through System.Drawing.Printing. The two PrintPage
' handlers draw the shared grid objtt in a monospaced font. They keep only rows whose column 10 is
' nonzero and equals aleCMD and whose column 11 is not "i", and each row may add note lines from
' columns 12 to 15. Both handlers move down the page through the shared Cory field and reset it to
' the top when they finish. PreFactura copies its arguments into class fields and attaches a page
' handler chosen by MyCodeCountry. It then takes a sequence number and prints the copies.
Imports JalvaFen.modMaster
Imports System.Runtime.CompilerServices
Imports System.Text
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Partial Public Class Facturacion

    '---------------------------PRE FACTURA


    Private Sub CommandAMinis(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim stp As System.Drawing.StringFormat

        stp = New System.Drawing.StringFormat(StringFormatFlags.NoClip)

        Dim size As Int32 = 8
        Dim PrintFont As System.Drawing.Font = New System.Drawing.Font("Consolas", size, System.Drawing.FontStyle.Regular)
        Dim c As Short
        Dim y2 As String
        Dim arrProd1() As String
        Dim ant1() As String
        Dim dis1() As String
        ' pod is the line width in characters: 40 for Preitem, 32 for Estandar and 40 for any
        ' other ticket type; it limits the rule length, truncation and wrapping below.
        Dim pod As Short = 40
        Dim esp As Int32 = 15
        If tipoTicket = Tikests.Preitem Then
            pod = 40
        ElseIf tipoTicket = Tikests.Estandar Then
            pod = 32
        End If


        ' Cory is the vertical drawing position; every printed line adds esp (15) to it, so the
        ' first line sits at 15 and the header rule at 45.
        Cory = esp
        Dim detallCant1 As String = cajasbulticos1.ToString & "  " & diri1.ToString
        ' When diri1 is "0" the header reads as a sale with its invoice number instead of showing
        ' the two values side by side.
        If diri1.ToString = "0" Then
            detallCant1 = "Venta " & cajasbulticos1.ToString & "  (Factura # " & cii1.ToString & ")"
        End If
        ev.Graphics.DrawString(detallCant1 & " /// SECUENCIA # " & NlocalDoc1 & " " & VipArea.ToString.ToUpper(), PrintFont, Brushes.Black, 0, Cory)

        Cory = Cory + esp
        ev.Graphics.DrawString("Fecha: " & FechaEmite1.ToString & "   Hora: " & FechaVence1.ToString(), PrintFont, Brushes.Black, 0, Cory)

        Cory = Cory + esp

        ev.Graphics.DrawString(StrDup(pod, "-"), PrintFont, Brushes.Black, 0, Cory)

        Cory = Cory + esp

        For c = 0 To objtt.RowCount - 1
            ' VB's And evaluates both sides, so columns 10 and 11 are read on every row even when
            ' column 10 is zero.
            If Val(objtt.Item(10, c).Value) <> 0 And objtt.Item(11, c).Value <> "i" Then
                If Val(objtt.Item(10, c).Value) = aleCMD Then

                    ' The quantity from column 0 is right-aligned in five characters; for example
                    ' "12", "Pizza", "Grande" gives "   12  Pizza-Grande".
                    y2 = Microsoft.VisualBasic.Right(Space(5) & objtt.Item(0, c).Value, 5) & "  " & objtt.Item(1, c).Value & "-" & objtt.Item(2, c).Value

                    ev.Graphics.DrawString(y2, PrintFont, Brushes.Black, 0, Cory)

                    ' Only one continuation line is drawn, holding characters pod+1 to 2*pod; for
                    ' instance a 90-character line at pod 40 shows characters 1-80.
                    If y2.Length > pod Then
                        Cory = Cory + esp
                        ev.Graphics.DrawString(Mid(y2, (pod + 1), pod), PrintFont, Brushes.Black, 0, Cory)
                    End If

                    ' Columns 12, 13 and 14 hold "code|text" values, each drawn as "  ***
                    ' (code)text" and cut to pod characters, e.g. "A1|Sin sal" prints "  ***
                    ' (A1)Sin sal"; an empty first part skips the line.
                    If objtt.Item(12, c).Value <> "" Then
                        ReDim arrProd1(5)
                        ' Split replaces the array sized by ReDim, so its length comes from the
                        ' number of "|" separators.
                        arrProd1 = Split(objtt.Item(12, c).Value, "|")

                        If arrProd1(0) <> "" Then
                            Cory = Cory + esp
                            ev.Graphics.DrawString("  *** " & Microsoft.VisualBasic.Left("(" & arrProd1(0) & ")" & arrProd1(1), pod), PrintFont, Brushes.Black, 0, Cory)

                        End If
                    End If
                    If objtt.Item(13, c).Value <> "" Then
                        ReDim dis1(5)
                        dis1 = Split(objtt.Item(13, c).Value, "|")

                        If dis1(0) <> "" Then
                            Cory = Cory + esp
                            ev.Graphics.DrawString("  *** " & Microsoft.VisualBasic.Left("(" & dis1(0) & ")" & dis1(1), pod), PrintFont, Brushes.Black, 0, Cory)
                        End If
                    End If
                    If objtt.Item(14, c).Value <> "" Then
                        ReDim ant1(5)
                        ant1 = Split(objtt.Item(14, c).Value, "|")

                        If ant1(0) <> "" Then
                            Cory = Cory + esp
                            ev.Graphics.DrawString("  *** " & Microsoft.VisualBasic.Left("(" & ant1(0) & ")" & ant1(1), pod), PrintFont, Brushes.Black, 0, Cory)
                        End If
                    End If

                    ' The column 15 note is wrapped in markers and printed in pod-sized chunks; a
                    ' 70-character y2 at pod 40 prints characters 1-40 then 41-70, since len2 goes
                    ' 0, 40, 80.
                    If objtt.Item(15, c).Value <> "" Then
                        y2 = "<¡- " & objtt.Item(15, c).Value & "-!>"
                        Dim lon1 As Integer = Len(y2)
                        Dim len2 As Integer = 0
                        ' The Do...Loop While form runs at least once, so a non-empty note always
                        ' gets one line.
                        Do
                            Cory = Cory + esp
                            ev.Graphics.DrawString(Mid(y2, len2 + 1, pod), PrintFont, Brushes.Black, 0, Cory)
                            len2 = len2 + pod
                        Loop While len2 < lon1
                    End If
                    ' Extra spacing after each printed product separates it from the next one.
                    Cory = Cory + esp
                End If
            End If
        Next c
        ev.Graphics.DrawString(" ", PrintFont, Brushes.Black, 0, Cory)
        Cory = Cory + esp
        ev.Graphics.DrawString("-", PrintFont, Brushes.Black, 0, Cory)

        CorX = 0


        ' Resetting Cory to esp lets the next print job start at the top without the caller
        ' resetting it.
        Cory = esp

        ' Everything is drawn on a single page; rows that run past the page bottom are not carried
        ' to a new page.
        ev.HasMorePages = False
        ' The font is created for each page, so it is disposed here; stp is left as is.
        PrintFont.Dispose()

    End Sub

    ''' <summary>
    ''' Prints the same product rows as CommandAMinis under a fuller preparation header with
    ''' station, client and optional waiter, and draws a closing rule after the items.
    ''' </summary>
    Private Sub CommandAMedia(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim stp As System.Drawing.StringFormat

        stp = New System.Drawing.StringFormat(StringFormatFlags.NoClip)

        Dim size As Int32 = 8
        Dim PrintFont As System.Drawing.Font = New System.Drawing.Font("Consolas", size, System.Drawing.FontStyle.Regular)
        Dim c As Short
        Dim y2 As String
        Dim arrProd1() As String
        Dim ant1() As String
        Dim dis1() As String
        Dim pod As Short = 40
        Dim esp As Int32 = 15
        If tipoTicket = Tikests.Preitem Then
            pod = 40
        ElseIf tipoTicket = Tikests.Estandar Then
            pod = 32
        End If


        Cory = esp
        ev.Graphics.DrawString("SECUENCIA # " & NlocalDoc1, PrintFont, Brushes.Black, 0, Cory)
        Cory = Cory + esp
        ev.Graphics.DrawString(VipArea.ToString.ToUpper, PrintFont, Brushes.Black, 0, Cory)
        Cory = Cory + esp
        ev.Graphics.DrawString("PREPARAR ESTA ORDEN ", PrintFont, Brushes.Black, 0, Cory)
        Cory = Cory + esp
        Cory = Cory + esp
        ev.Graphics.DrawString("Fecha: " & FechaEmite1.ToString & "   Hora: " & FechaVence1.ToString(), PrintFont, Brushes.Black, 0, Cory)
        Cory = Cory + esp
        If diri1.ToString = "0" Then
            ev.Graphics.DrawString("Venta " & cajasbulticos1.ToString & "  (Factura # " & cii1.ToString & ")", PrintFont, Brushes.Black, 0, Cory)

        Else
            ev.Graphics.DrawString(cajasbulticos1.ToString & "  " & diri1.ToString, PrintFont, Brushes.Black, 0, Cory)

        End If
        Cory = Cory + esp
        ev.Graphics.DrawString("Equipo: " & YoSoy, PrintFont, Brushes.Black, 0, Cory)
        Cory = Cory + esp
        ev.Graphics.DrawString("Cliente: " & clinti1.ToString, PrintFont, Brushes.Black, 0, Cory)
        Cory = Cory + esp
        ' The waiter line is printed only when Vendedor1 has text, and its label comes from
        ' MesoneroName.
        If Vendedor1.ToString <> "" Then
            ev.Graphics.DrawString(MesoneroName.ToString & ": " & Vendedor1.ToString, PrintFont, Brushes.Black, 0, Cory)
            Cory = Cory + esp
        End If
        ev.Graphics.DrawString("Cant.  Productos a Preparar", PrintFont, Brushes.Black, 0, Cory)

        Cory = Cory + esp


        ev.Graphics.DrawString(StrDup(pod, "-"), PrintFont, Brushes.Black, 0, Cory)

        Cory = Cory + esp

        For c = 0 To objtt.RowCount - 1
            If Val(objtt.Item(10, c).Value) <> 0 And objtt.Item(11, c).Value <> "i" Then
                If Val(objtt.Item(10, c).Value) = aleCMD Then

                    y2 = Microsoft.VisualBasic.Right(Space(5) & objtt.Item(0, c).Value, 5) & "  " & objtt.Item(1, c).Value & "-" & objtt.Item(2, c).Value

                    ev.Graphics.DrawString(y2, PrintFont, Brushes.Black, 0, Cory)

                    If y2.Length > pod Then
                        Cory = Cory + esp
                        ev.Graphics.DrawString(Mid(y2, (pod + 1), pod), PrintFont, Brushes.Black, 0, Cory)
                    End If

                    If objtt.Item(12, c).Value <> "" Then
                        ReDim arrProd1(5)
                        arrProd1 = Split(objtt.Item(12, c).Value, "|")

                        If arrProd1(0) <> "" Then
                            Cory = Cory + esp
                            ev.Graphics.DrawString("  *** " & Microsoft.VisualBasic.Left("(" & arrProd1(0) & ")" & arrProd1(1), pod), PrintFont, Brushes.Black, 0, Cory)

                        End If
                    End If
                    If objtt.Item(13, c).Value <> "" Then
                        ReDim dis1(5)
                        dis1 = Split(objtt.Item(13, c).Value, "|")

                        If dis1(0) <> "" Then
                            Cory = Cory + esp
                            ev.Graphics.DrawString("  *** " & Microsoft.VisualBasic.Left("(" & dis1(0) & ")" & dis1(1), pod), PrintFont, Brushes.Black, 0, Cory)
                        End If
                    End If
                    If objtt.Item(14, c).Value <> "" Then
                        ReDim ant1(5)
                        ant1 = Split(objtt.Item(14, c).Value, "|")

                        If ant1(0) <> "" Then
                            Cory = Cory + esp
                            ev.Graphics.DrawString("  *** " & Microsoft.VisualBasic.Left("(" & ant1(0) & ")" & ant1(1), pod), PrintFont, Brushes.Black, 0, Cory)
                        End If
                    End If

                    If objtt.Item(15, c).Value <> "" Then
                        y2 = "<¡- " & objtt.Item(15, c).Value & "-!>"
                        Dim lon1 As Integer = Len(y2)
                        Dim len2 As Integer = 0
                        Do
                            Cory = Cory + esp
                            ev.Graphics.DrawString(Mid(y2, len2 + 1, pod), PrintFont, Brushes.Black, 0, Cory)
                            len2 = len2 + pod
                        Loop While len2 < lon1
                    End If
                    Cory = Cory + esp
                End If
            End If
        Next c

        ' The closing rule uses pod dashes, matching the rule under the column title.
        ev.Graphics.DrawString(StrDup(pod, "-"), PrintFont, Brushes.Black, 0, Cory)

        Cory = Cory + esp
        ev.Graphics.DrawString(" ", PrintFont, Brushes.Black, 0, Cory)
        Cory = Cory + esp
        ev.Graphics.DrawString(" ", PrintFont, Brushes.Black, 0, Cory)
        Cory = Cory + esp
        ev.Graphics.DrawString("-", PrintFont, Brushes.Black, 0, Cory)

        CorX = 0


        Cory = esp

        ev.HasMorePages = False
        PrintFont.Dispose()

    End Sub

    ''' <summary>
    ''' Stores the totals and rates in class fields for the PreliminarTicket_* handlers to read. It
    ''' returns True once every copy has been sent to the printer and False when an exception
    ''' occurs.
    ''' </summary>
    Public Function PreFactura(ByVal ImpresoraAsignada As String, ByVal MesOx As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal bas1 As Double, _
                              ByVal SubEx As Double, ByVal i1a As Double, ByVal TTotal As Double, ByVal prRec As Double, _
                     ByVal Tot_Recargo As Double, ByVal prDes As Double, ByVal Tot_Descuento As Double, ByVal Tot_IVA4 As Double, _
                     ByVal FechaEmite As String, ByVal pcs As Boolean) As Boolean
        ' Counters and position are reset because these fields are shared with the other print
        ' routines; the preliminary bill starts at Cory 20.
        ItemsImpresos = 0
        ItemsActuales = 0
        CorX = 0
        Cory = 20

        objtt = Obji
        ' The StringBuilders are cleared before they are refilled; FechaVence1 is left empty for
        ' this document.
        FechaEmite1.Length = 0
        FechaEmite1.Append(FechaEmite)
        FechaVence1.Length = 0
        mensajeNuevo1.Length = 0
        mensajeNuevo1.Append(MesOx)

        montoSub = SubTotal
        montoApagar1 = TTotal
        prRec1 = prRec
        Tot_Recargo1 = Tot_Recargo
        prdes1 = prDes
        Tot_Desc1 = Tot_Descuento
        b1 = bas1
        be = SubEx
        i1 = i1a
        i4 = Tot_IVA4
        supersquiba = pcs

        ' maximoTotal is the last row index, which is -1 when the grid has no rows.
        maximoTotal = objtt.Rows.Count - 1


        Dim myDocAM As PrintDocument = New PrintDocument()
        Dim impreso As Boolean = False
        ControladorImpresion.Usar(myDocAM)

        Try

            ' Code 32 selects the _ARG handler and 170 the _CO handler; 862 and every other code
            ' use the _VE handler.
            If MyCodeCountry = 32 Then
                AddHandler myDocAM.PrintPage, AddressOf PreliminarTicket_ARG
            ElseIf MyCodeCountry = 170 Then
                AddHandler myDocAM.PrintPage, AddressOf PreliminarTicket_CO
            ElseIf MyCodeCountry = 862 Then
                AddHandler myDocAM.PrintPage, AddressOf PreliminarTicket_VE
            Else
                AddHandler myDocAM.PrintPage, AddressOf PreliminarTicket_VE
            End If


            ' A single sequence number is taken before printing, so every copy carries the same
            ' number.
            NlocalDoc1 = AumentarNumbers("e"c)
            ' The loop runs from 0 to ncopias1 inclusive, so ncopias1 = 1 prints two copies; a
            ' negative value prints none but still returns True.
            For I = 0 To ncopias1
                ' The printer name is assigned only when ValPrinter accepts it; otherwise the
                ' document's current printer is used.
                If ValPrinter(ImpresoraAsignada) Then
                    myDocAM.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                End If

                myDocAM.Print()
                ' This flag is set after the first Print call returns, so a failure on a later
                ' copy keeps the number.
                impreso = True
            Next I

            Return True
        Catch ex As Exception
            ' On any exception the sequence number taken above is handed back, unless a copy
            ' with it was already printed. False tells the caller that printing failed.
            If Not impreso Then DisminuirNumbers("e"c)
            Return False
        End Try
    End Function

End Class
