' Loads a client's sales history from the ventas table into the dbg1 grid, totals it by document
' type into the lf/lg label pairs, prints it page by page, and prefills the enviarcorreo dialog
' for one client or for every client that has an address. cmdconsult_Click passes the RIF and the
' two date texts to Histori_clienteALL, which picks a date filter from cmbmoving, fills dbg1 and
' then calls SumarHistoricos, so the totals are recomputed after each load that reaches the
' database. Printing shares class state: Button2_Click_1 resets page1 and ItemsImpresos and sets
' maximoTotal, and ImprimeDetallesHistoricos advances ItemsImpresos across successive page events
' until every grid row is drawn. Each button and menu handler returns early while cmdsalvar is
' enabled.
Partial Public Class Clientes
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"
#End Region

#Region "Sumas de Historicos"
    ''' <summary>
    ''' Recomputes five totals from what is already in dbg1, reading column 1 as the document type,
    ''' column 5 as the condition and column 6 as the amount, so it depends on the column order that
    ''' Histori_clienteALL uses when it adds rows.
    ''' </summary>
    Private Sub SumarHistoricos()

        ' Captions and zeros are written first so that an empty grid shows zero totals instead of
        ' leaving the figures from a previous client on screen.
        lf1.Text = "Total compras a contado"
        lg1.Text = 0
        lf2.Text = "Total compras a crédito y N.Deb"
        lg2.Text = 0
        lf3.Text = "Total anulado x N. credito"
        lg3.Text = 0
        lf4.Text = "Total abonos a creditos"
        lg4.Text = 0
        lf5.Text = "Total Abonos x Apartados"
        lg5.Text = 0

        If dbg1.RowCount = 0 Then

        Else
            ' Only slots 0 to 4 are used: 0 cash invoices, 1 credit invoices plus debit notes, 2
            ' COB, 3 PAG, 4 NCD; the slot order does not follow the label order, so slot 4 goes to
            ' lg3 and slots 2 and 3 go to lg4 and lg5.
            Dim dblTemp(10) As Double
            For i As Integer = 0 To dbg1.Rows.Count - 1
                ' An FCT row counts only when its condition is exactly CONTADO or CREDITO; an FCT
                ' row with any other condition is added to no total.
                If dbg1.Item(1, i).Value = "FCT" And dbg1.Item(5, i).Value = "CONTADO" Then
                    ' Cells that IsNumeric rejects, such as blanks, are skipped, so a bad amount
                    ' cannot stop the loop.
                    If IsNumeric(dbg1.Item(6, i).Value) = True Then
                        dblTemp(0) = dblTemp(0) + dbg1.Item(6, i).Value
                    End If
                End If
                If dbg1.Item(1, i).Value = "FCT" And dbg1.Item(5, i).Value = "CREDITO" Then
                    If IsNumeric(dbg1.Item(6, i).Value) = True Then
                        dblTemp(1) = dblTemp(1) + dbg1.Item(6, i).Value
                    End If
                End If
                ' Debit notes land in the same slot as credit invoices; for example FCT/CREDITO 50
                ' plus NDB 20 gives 70.00 in lg2.
                If dbg1.Item(1, i).Value = "NDB" Then
                    If IsNumeric(dbg1.Item(6, i).Value) = True Then
                        dblTemp(1) = dblTemp(1) + dbg1.Item(6, i).Value
                    End If
                End If
                If dbg1.Item(1, i).Value = "NCD" Then
                    If IsNumeric(dbg1.Item(6, i).Value) = True Then
                        dblTemp(4) = dblTemp(4) + dbg1.Item(6, i).Value
                    End If
                End If
                If dbg1.Item(1, i).Value = "COB" Then
                    If IsNumeric(dbg1.Item(6, i).Value) = True Then
                        dblTemp(2) = dblTemp(2) + dbg1.Item(6, i).Value
                    End If
                End If
                If dbg1.Item(1, i).Value = "PAG" Then
                    If IsNumeric(dbg1.Item(6, i).Value) = True Then
                        dblTemp(3) = dblTemp(3) + dbg1.Item(6, i).Value
                    End If
                End If

            Next i
            ' Each total is shown with thousands separators and two decimals, so 1234.5 is
            ' displayed as 1,234.50.
            lg1.Text = Format(CDbl(dblTemp(0)), "#,##0.00")
            lg2.Text = Format(CDbl(dblTemp(1)), "#,##0.00")
            lg3.Text = Format(CDbl(dblTemp(4)), "#,##0.00")
            lg4.Text = Format(CDbl(dblTemp(2)), "#,##0.00")
            lg5.Text = Format(CDbl(dblTemp(3)), "#,##0.00")

        End If

    End Sub
#End Region

#Region "Buscar en la tabla Ventas"
    ''' <summary>
    ''' Queries only when a RIF is typed; the dates are passed as raw text, and their layout is
    ''' interpreted inside Histori_clienteALL according to cmbmoving.
    ''' </summary>
    Private Sub cmdconsult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdconsult.Click

        If txtrif.Text = "" Then
            Exit Sub
        End If
        If cmdsalvar.Enabled = True Then
            Exit Sub
        End If

        Call Histori_clienteALL(txtrif.Text, lblidcl.Text, date1.Text, date2.Text)
    End Sub
    ''' <summary>
    ''' Returns True only when at least one sale was loaded; it returns False when the connection
    ''' fails, when no rows match, or when the fill throws.
    ''' </summary>
    Private Function Histori_clienteALL(ByVal varFD As String, ByVal pid As String, ByVal fecha1 As String, ByVal fecha2 As String) As Boolean
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then
            Return False
        End If

        With dbg1
            .Columns(0).Width = 70
            .Columns(1).Width = 70
        End With

        Dim i As Integer

        ' Export stays disabled until rows have actually been loaded, so a failed or empty search
        ' cannot export the previous client's grid.
        cmdexport.Enabled = False

        myData = New DataTable
        myCommand.Connection = CoN
        ' myCommand is also used by the e-mail query, so parameters left over from an earlier run
        ' are cleared before new ones are added.
        myCommand.Parameters.Clear()
        ' The stored RIF has its hyphens and dots removed before it is compared, so the typed RIF
        ' only matches when it contains neither.
        myCommand.Parameters.AddWithValue("@rif", varFD)
        Dim Condicional As String
        ' For HOY and AYER, only fecha1 is used, and it must match fdate exactly as text.
        If cmbmoving.Text = "HOY" Or cmbmoving.Text = "AYER" Then

            myCommand.Parameters.AddWithValue("@fecha1", fecha1)
            myCommand.CommandText = "select Fpedid, fnumero, fdate, ftipo, fhora, fclienteid, fclienten, fclienterif, fclientedir, fclientetele, fmensaje, fcostot, ftotal, fpdesc, fprec, fbase1, fbase2, fbase3, fexento, fiva1, fiva2, fiva3, fdescuento, frecargo, fefe, ftr1, ftr2, fche, fotr, fncd, fpco, fcondicion, fvencimiento, ftransporte, fidvende, fvende, fcajas, fuser, fequipo, fcodetipo, ffctcontrol, fempty, fcobros, fretiva, fretisrl " & _
" from ventas " & _
     "where fdate =@fecha1 " & _
            "and replace(replace(fclienterif,'-',''),'.','') =@rif Order By fdate asc;"

        ElseIf cmbmoving.Text = "MES ACTUAL" Or cmbmoving.Text = "MES ANTERIOR" Then

            Condicional = "substring(fdate,4,7)=@f1"
            ' EF_fechas decides which character positions hold the month, and both branches then
            ' compare substrings of fdate taken at the same positions as the parameter.
            If EF_fechas(fecha1) = True Then
                Condicional = "substring(fdate,1,2)=@f1  and substring(fdate,7,4)=@f2"
                myCommand.Parameters.AddWithValue("@f1", Microsoft.VisualBasic.Left(fecha1, 2))
                myCommand.Parameters.AddWithValue("@f2", Mid(fecha1, 7, 4))
            Else
                Condicional = "substring(fdate,4,7)=@f1"
                ' With a dd/mm/yyyy text, characters 4 to 10 give mm/yyyy, so the month and year
                ' must both match.
                myCommand.Parameters.AddWithValue("@f1", Mid(fecha1, 4, 7))
            End If

            myCommand.CommandText = "select Fpedid, fnumero, fdate, ftipo, fhora, fclienteid, fclienten, fclienterif, fclientedir, fclientetele, fmensaje, fcostot, ftotal, fpdesc, fprec, fbase1, fbase2, fbase3, fexento, fiva1, fiva2, fiva3, fdescuento, frecargo, fefe, ftr1, ftr2, fche, fotr, fncd, fpco, fcondicion, fvencimiento, ftransporte, fidvende, fvende, fcajas, fuser, fequipo, fcodetipo, ffctcontrol, fempty, fcobros, fretiva, fretisrl " & _
" from ventas " & _
     "where  " & Condicional & _
" and replace(replace(fclienterif,'-',''),'.','') =@rif Order By fdate asc;"

        ElseIf cmbmoving.Text = "POR RANGO" Then
            Condicional = "substring(fdate,4,7)=@f1"
            If EF_fechas(fecha1) = True Then
                ' Both fdate and the bounds are rebuilt as year/month/day, so the text comparison
                ' in BETWEEN follows calendar order, provided the day and month are two digits.
                Condicional = " CONCAT(substring(fdate,7,4), '/', substring(fdate,1,2), '/', substring(fdate,4,2)) BETWEEN @f1 and @f2"
                ' In this layout the month comes first, so mm/dd/yyyy becomes yyyy/mm/dd; the Else
                ' branch reads dd/mm/yyyy and produces the same key.
                myCommand.Parameters.AddWithValue("@f1", Mid(fecha1, 7, 4) & "/" & Mid(fecha1, 1, 2) & "/" & Mid(fecha1, 4, 2))
                myCommand.Parameters.AddWithValue("@f2", Mid(fecha2, 7, 4) & "/" & Mid(fecha2, 1, 2) & "/" & Mid(fecha2, 4, 2))

            Else
                Condicional = " CONCAT(substring(fdate,7,4), '/', substring(fdate,4,2), '/', substring(fdate,1,2)) BETWEEN @f1 and @f2"
                myCommand.Parameters.AddWithValue("@f1", Mid(fecha1, 7, 4) & "/" & Mid(fecha1, 4, 2) & "/" & Mid(fecha1, 1, 2))
                myCommand.Parameters.AddWithValue("@f2", Mid(fecha2, 7, 4) & "/" & Mid(fecha2, 4, 2) & "/" & Mid(fecha2, 1, 2))

            End If


            myCommand.CommandText = "select Fpedid, fnumero, fdate, ftipo, fhora, fclienteid, fclienten, fclienterif, fclientedir, fclientetele, fmensaje, fcostot, ftotal, fpdesc, fprec, fbase1, fbase2, fbase3, fexento, fiva1, fiva2, fiva3, fdescuento, frecargo, fefe, ftr1, ftr2, fche, fotr, fncd, fpco, fcondicion, fvencimiento, ftransporte, fidvende, fvende, fcajas, fuser, fequipo, fcodetipo, ffctcontrol, fempty, fcobros, fretiva, fretisrl " & _
" from ventas " & _
     "where  " & Condicional & _
" and replace(replace(fclienterif,'-',''),'.','') =@rif Order By fdate asc;"

        End If


        myAdapter.SelectCommand = myCommand
        Try
            myAdapter.Fill(myData)
            ' The grid is cleared only after Fill succeeds, so if the query throws, the old rows
            ' stay visible.
            dbg1.Rows.Clear()
            If myData.Rows.Count > 0 Then

                For i = 0 To myData.Rows.Count - 1
                    ' The order of the grid columns matters: SumarHistoricos and the printout read
                    ' type at 1, condition at 5, total at 6 and seller name at 9 by index.
                    dbg1.Rows.Add(myData.Rows(i).Item("fdate").ToString, _
                                  myData.Rows(i).Item("ftipo").ToString, _
                                  myData.Rows(i).Item("fpedid").ToString, _
                                  myData.Rows(i).Item("fnumero").ToString, _
                                  myData.Rows(i).Item("fhora").ToString, _
                                  myData.Rows(i).Item("fcondicion").ToString, _
                                  Format(CDbl(Reemplazardecimales(myData.Rows(i).Item("ftotal").ToString)), "#,##0.00"), _
                                  myData.Rows(i).Item("fequipo").ToString, _
                                  myData.Rows(i).Item("fidvende").ToString, _
                                  myData.Rows(i).Item("fvende").ToString, _
                                  myData.Rows(i).Item("fvencimiento").ToString, _
                                  Format(CDbl(Reemplazardecimales(myData.Rows(i).Item("fcobros").ToString)), "#,##0.00"))
                Next i
                ' The connection is closed before the totals are computed, because SumarHistoricos
                ' reads only the grid.
                Call CN_Close(CoN)

                If dbg1.RowCount > 0 Then
                    cmdexport.Enabled = True
                End If

                Call SumarHistoricos()

                Return True
            Else

                Call CN_Close(CoN)

                cmdexport.Enabled = False
                ' Runs even with no rows, which resets every total to zero after the grid was
                ' cleared.
                Call SumarHistoricos()

                Return False
            End If
        Catch ex As Exception
            ' On an exception the grid, the totals and the disabled export button are left
            ' unchanged.
            Call CN_Close(CoN)
            Return False
        End Try

    End Function

#End Region

#Region "Enviar Correo al cliente"
    ''' <summary>
    ''' Prefills a message to the loaded client and opens the enviarcorreo dialog modally; the
    ''' dialog code itself does the sending.
    ''' </summary>
    Private Sub EnviarCorreoAClienteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnviarCorreoAClienteToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then
            Exit Sub
        End If

        If Val(lblidcl.Text) = 0 Then
            Exit Sub
        End If

        tab2.SelectTab(0)
        ' In Visual Basic an empty string compares equal to Nothing, so a blank email leaves
        ' whatever recipient the dialog already held.
        If txtemail.Text <> Nothing Then
            enviarcorreo.txtrecip.Text = txtemail.Text
        End If
        enviarcorreo.TextBox1.Text = "Notificación desde " & NombreEmpresa.ToString
        enviarcorreo.TextBox2.Text = ""
        ' The body greets the client by name and RIF and then lists the company name, RIF and
        ' phone, each on its own line.
        enviarcorreo.TextBox3.Text = "Apreciado Cliente  " & txtnombre.Text & " " & txtrif.Text & vbCrLf & NombreEmpresa.ToString & vbCrLf & _
                                            RifEmpresa.ToString & vbCrLf & TelEmpresa.ToString & vbCrLf

        enviarcorreo.txtrecip.Focus()
        enviarcorreo.ShowDialog()

    End Sub

    ''' <summary>
    ''' Requires a client to be loaded even though the query collects addresses from all clients.
    ''' </summary>
    Private Sub EnviarCorreoATodosLosClientesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnviarCorreoATodosLosClientesToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then
            Exit Sub
        End If

        If Val(lblidcl.Text) = 0 Then
            Exit Sub
        End If

        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then
            Exit Sub
        End If
        myData = New DataTable
        myCommand.Connection = CoN
        ' Rows with an empty ccorreo are filtered out in SQL, and sorting by address keeps the
        ' recipient list in a stable order.
        myCommand.CommandText = "select ccorreo FROM clientes where ccorreo <> '' order by ccorreo asc;"
        Dim i As Integer
        myAdapter.SelectCommand = myCommand

        Dim CorreosAgrupador As New System.Text.StringBuilder()

        Try
            myAdapter.Fill(myData)
            If myData.Rows.Count > 0 Then
                For i = 0 To myData.Rows.Count - 1
                    ' Spaces are stripped from each address and a semicolon follows each one,
                    ' leaving a trailing separator after the last address.
                    CorreosAgrupador.Append(Trim(Replace(myData.Rows(i).Item("ccorreo").ToString, " ", "")) & ";")

                Next i

            End If
            Call CN_Close(CoN)
        Catch ex As Exception
            Call CN_Close(CoN)
        Finally
            Call CN_Close(CoN)

        End Try

        ' Even when the query fails, the dialog still opens with whatever addresses were gathered,
        ' possibly none.
        enviarcorreo.txtrecip.Text = CorreosAgrupador.ToString
        enviarcorreo.TextBox1.Text = "Notificación desde " & NombreEmpresa.ToString
        enviarcorreo.TextBox2.Text = ""
        enviarcorreo.TextBox3.Text = "Apreciados Clientes " & vbCrLf & "Reciba un cordial saludo por parte de " & NombreEmpresa.ToString & vbCrLf & DirEmpresa.ToString & vbCrLf & TelEmpresa.ToString & vbCrLf


        enviarcorreo.txtrecip.Focus()
        enviarcorreo.ShowDialog()

    End Sub
#End Region

#Region "Prepara la impresión"

    ''' <summary>
    ''' Draws one page each time it is called: the company title, the header and column captions,
    ''' then grid rows starting at ItemsImpresos; on the last page it also draws the totals and sets
    ''' HasMorePages to False.
    ''' </summary>
    Private Sub ImprimeDetallesHistoricos(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim printFont As System.Drawing.Font = New System.Drawing.Font("Arial", 12, System.Drawing.FontStyle.Bold)
        Dim printFont2 As System.Drawing.Font = New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Bold)

        ' Both margins are moved 70 units up and left from the printer margins to gain space at
        ' the top and left of the page.
        Dim topMargin As Single = ev.MarginBounds.Top - 70
        Dim leftMargin As Single = ev.MarginBounds.Left - 70
        Dim ln As Single

        'Centrar texto
        Dim centerFormat As StringFormat
        centerFormat = New StringFormat
        Dim centerFormat2 As StringFormat = New StringFormat(StringFormatFlags.NoClip)
        centerFormat2.Alignment = StringAlignment.Center
        centerFormat.Alignment = StringAlignment.Far
        Dim sPie As String

        '*****************************************************************
        '* PRIMERO TITULO DE LA EMPRESA EN LA PARTE SUPERIOR DEL REPORTE *
        '*****************************************************************
        Dim otroform As New Facturacion
        ' TituloReportes draws the company title using page1 and returns the vertical position
        ' below it, and the report continues 10 units lower.
        topMargin = otroform.TituloReportes(ev, topMargin, leftMargin, page1) + 10
        'titulo del reporte----------------------------
        Dim rHeader As Rectangle = New Rectangle(leftMargin, topMargin, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("DETALLES HISTORICOS DE (" & Me.txtnombre.Text & ", " & Me.txtrif.Text, printFont, Brushes.Blue, rHeader, centerFormat2)
        '-----------------------------------------------------------------
        topMargin += printFont.GetHeight(ev.Graphics) + 10
        ev.Graphics.DrawString(Me.cmbmoving.Text & " " & Me.date1.Text & "  -  " & Me.date2.Text, New System.Drawing.Font _
            ("Arial", 8, System.Drawing.FontStyle.Regular), Brushes.Black, 20, topMargin)
        '-----------------------------------------------------------------
        topMargin += printFont.GetHeight(ev.Graphics) + 10
        ev.Graphics.DrawString("Fecha", New System.Drawing.Font _
        ("Arial", 7, System.Drawing.FontStyle.Bold), Brushes.Black, 20, topMargin)
        ev.Graphics.DrawString("Tipo", New System.Drawing.Font _
        ("Arial", 7, System.Drawing.FontStyle.Bold), Brushes.Black, 100, topMargin)
        ev.Graphics.DrawString("Pedido", New System.Drawing.Font _
        ("Arial", 7, System.Drawing.FontStyle.Bold), Brushes.Black, 200, topMargin)
        ev.Graphics.DrawString("N. Doc.", New System.Drawing.Font _
        ("Arial", 7, System.Drawing.FontStyle.Bold), Brushes.Black, 300, topMargin)
        ev.Graphics.DrawString("Hora", New System.Drawing.Font _
        ("Arial", 7, System.Drawing.FontStyle.Bold), Brushes.Black, 400, topMargin)
        ev.Graphics.DrawString("Condición", New System.Drawing.Font _
        ("Arial", 7, System.Drawing.FontStyle.Bold), Brushes.Black, 500, topMargin)
        ' The total column uses far alignment at x 700, so the caption and every amount end at the
        ' same right edge.
        ev.Graphics.DrawString("Total " & Mone.ToString, New System.Drawing.Font _
        ("Arial", 7, System.Drawing.FontStyle.Bold), Brushes.Black, 700, topMargin, centerFormat)

        ev.Graphics.DrawString("Vendedor", New System.Drawing.Font _
        ("Arial", 7, System.Drawing.FontStyle.Bold), Brushes.Black, 720, topMargin)
        topMargin = topMargin + 20

        Dim rowFont As New Font("Arial", 7)
        Dim rowFont8 As New Font("Arial", 8)
        ' The body of the loop runs before the test, so at least one row is drawn on each page.
        Do
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbg1.Item(0, ItemsImpresos).Value, 12), rowFont, Brushes.Black, 20, topMargin)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbg1.Item(1, ItemsImpresos).Value, 5), rowFont, Brushes.Black, 100, topMargin)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbg1.Item(2, ItemsImpresos).Value, 8), rowFont, Brushes.Black, 200, topMargin)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbg1.Item(3, ItemsImpresos).Value, 20), rowFont, Brushes.Black, 300, topMargin)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbg1.Item(4, ItemsImpresos).Value, 8), rowFont, Brushes.Black, 400, topMargin)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbg1.Item(5, ItemsImpresos).Value, 10), rowFont, Brushes.Black, 500, topMargin)
            ' Column 6 holds text already formatted with thousands separators; it is converted
            ' back to Double and printed with two decimals and no separators.
            ev.Graphics.DrawString(Format(CDbl(dbg1.Item(6, ItemsImpresos).Value), "0.00"), rowFont8, Brushes.Black, 700, topMargin, centerFormat)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbg1.Item(9, ItemsImpresos).Value, 10), rowFont, Brushes.Black, 720, topMargin)

            ItemsImpresos = ItemsImpresos + 1

            'alto de la linea 
            ln = printFont2.GetHeight(ev.Graphics)

            ' Rows advance by the height of the 8-point bold font, which is taller than the
            ' 7-point font used to draw them.
            topMargin = topMargin + ln

        Loop While topMargin < ev.MarginBounds.Bottom AndAlso ItemsImpresos < maximoTotal + 1
        rowFont.Dispose()
        rowFont8.Dispose()

        ' ItemsImpresos exceeds maximoTotal only after the last row is drawn; for example, 3 rows
        ' give maximoTotal 2, and this branch is taken once ItemsImpresos reaches 3.
        If ItemsImpresos > maximoTotal Then

            topMargin += 15
            ev.Graphics.DrawLine(Pens.Gray, 20, topMargin, 800, topMargin)
            topMargin += 5
            ev.Graphics.DrawString("Totales " & Mone.ToString, New System.Drawing.Font _
                ("Arial", 8, System.Drawing.FontStyle.Bold), Brushes.Black, 20, topMargin)
            ' Each caption is right-aligned to end at a given x, and its value starts 20 units to
            ' the right, so captions and amounts line up in pairs.
            ev.Graphics.DrawString(lf1.Text, New System.Drawing.Font _
                ("Arial", 7, System.Drawing.FontStyle.Regular), Brushes.Black, 350, topMargin, centerFormat)
            ev.Graphics.DrawString(lg1.Text, New System.Drawing.Font _
                ("Arial", 8, System.Drawing.FontStyle.Bold), Brushes.Black, 370, topMargin)
            '-------------------------------------------------
            ev.Graphics.DrawString(lf2.Text, New System.Drawing.Font _
                ("Arial", 7, System.Drawing.FontStyle.Regular), Brushes.Black, 630, topMargin, centerFormat)
            ev.Graphics.DrawString(lg2.Text, New System.Drawing.Font _
                ("Arial", 8, System.Drawing.FontStyle.Bold), Brushes.Black, 650, topMargin)
            topMargin = topMargin + 20


            ev.Graphics.DrawString(lf3.Text, New System.Drawing.Font _
                ("Arial", 7, System.Drawing.FontStyle.Regular), Brushes.Black, 160, topMargin, centerFormat)
            ev.Graphics.DrawString(lg3.Text, New System.Drawing.Font _
                ("Arial", 8, System.Drawing.FontStyle.Bold), Brushes.Black, 180, topMargin)

            ev.Graphics.DrawString(lf4.Text, New System.Drawing.Font _
                ("Arial", 7, System.Drawing.FontStyle.Regular), Brushes.Black, 350, topMargin, centerFormat)
            ev.Graphics.DrawString(lg4.Text, New System.Drawing.Font _
                ("Arial", 8, System.Drawing.FontStyle.Bold), Brushes.Black, 370, topMargin)

            ev.Graphics.DrawString(lf5.Text, New System.Drawing.Font _
                ("Arial", 7, System.Drawing.FontStyle.Regular), Brushes.Black, 630, topMargin, centerFormat)
            ev.Graphics.DrawString(Me.lg5.Text, New System.Drawing.Font _
                ("Arial", 8, System.Drawing.FontStyle.Bold), Brushes.Black, 650, topMargin)

            topMargin = topMargin + 20

            ev.Graphics.DrawLine(Pens.Gray, 20, topMargin, 800, topMargin)


            topMargin = topMargin + 15

            sPie = ("Sistemas DordaBex - Restaurant  Versión 1.0.49 - 23MR20 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example")
            ev.Graphics.DrawString(sPie, New System.Drawing.Font _
                ("Arial", 6, System.Drawing.FontStyle.Regular), Brushes.Black, leftMargin, ev.MarginBounds.Bottom + 20)

            ' The counter is reset so that the next print run starts again from the first row.
            ItemsImpresos = 0

            ev.HasMorePages = False
        Else

            ' On a page that is not the last, a continuation notice and the footer are drawn, and
            ' the page number is incremented so the next call titles the following page.
            topMargin = topMargin + printFont2.GetHeight(ev.Graphics)

            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", printFont2, Brushes.Black, leftMargin, topMargin)
            topMargin = topMargin + printFont2.GetHeight(ev.Graphics)

            sPie = ("Sistemas DordaBex - Restaurant  Versión 1.0.49 - 23MR20 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example")
            ev.Graphics.DrawString(sPie, New System.Drawing.Font _
               ("Arial", 6, System.Drawing.FontStyle.Regular), Brushes.Black, leftMargin, ev.MarginBounds.Bottom + 20)

            page1 = page1 + 1
            ev.HasMorePages = True
        End If '******* END DE ITEMSIMPRESOS  Condicion para DETALLE DE LA FACTURA
    End Sub


#End Region

#Region "Llamada de impresión"
    ''' <summary>
    ''' Resets the shared print state before ImprimirOrdenes starts the job; without this a second
    ''' print would begin at the row where the previous one stopped.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        If cmdsalvar.Enabled = True Then
            Exit Sub
        End If

        If Val(lblidcl.Text) = 0 Then
            Exit Sub
        End If

        If dbg1.Rows.Count = 0 Then
            Exit Sub
        End If


        page1 = 1
        ItemsImpresos = 0

        ' maximoTotal is the index of the last row, not the row count, which is why the print loop
        ' compares against maximoTotal + 1.
        maximoTotal = dbg1.Rows.Count - 1
        Call ImprimirOrdenes(2)
    End Sub
#End Region

#Region "Color Verde Letra en Negro de las filas seleccionadas"
    Private Sub dbg1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dbg1.Click
        If dbg1.Rows.Count < 1 Then
            Exit Sub
        Else
            ' Stores the index of the clicked row in slrow1 only when the grid has rows, because
            ' CurrentRow would not be usable on an empty grid.
            slrow1 = dbg1.CurrentRow.Index
        End If
    End Sub
#End Region

#Region "Grid damble click"
    ''' <summary>
    ''' Both a double-click and Enter call proceder, but only when the grid has rows.
    ''' </summary>
    Private Sub dbg1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dbg1.DoubleClick
        If dbg1.Rows.Count < 1 Then
            Exit Sub
        Else
            proceder()
        End If
    End Sub
#End Region

#Region "Anular con KeyPress"
    Private Sub dbg1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dbg1.KeyPress
        If dbg1.Rows.Count < 1 Then
            Exit Sub
        End If

        ' Keys.Enter is 13, the same character code as the carriage return that Enter produces in
        ' KeyPress.
        If e.KeyChar = ChrW(Keys.Enter) Then
            proceder()
        End If

    End Sub

#End Region

End Class
