' Prints receipts and quotes through System.Drawing.Printing. ReciboPos sends a text file to a
' printer through ReciboPosV, taking the file's path from the shared buffer VarIstrD.
' RecibosHojaCarta draws a letter-page receipt from tab-separated fields held in that same buffer.
' PresupuestoImprimo copies its many arguments into class-level fields and then raises the
' PrintPage handler FpresuPuesto. The handlers receive nothing but the event arguments, so callers
' must fill VarIstrD or the other shared fields before Print runs. The layouts move down the page
' through the shared vertical cursor Cory, which is reset to 20 before drawing starts.
Imports System
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Drawing
Partial Public Class Facturacion

    ''' <summary>
    ''' Draws a one-page receipt from VarIstrD, which must hold at least ten tab-separated fields: 0
    ''' concept, 2 customer name, 3 customer id, 4 document number, 5 total debt, 6 date, 8 receipt
    ''' total, 9 payment method. With fewer fields, reading a missing index throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Private Sub RecibosHojaCarta(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Dim dts() As String = New String(12) {}
        ' Split replaces the preallocated array, so the number of fields comes from the buffer,
        ' not from the 13 slots allocated above.
        dts = Split(VarIstrD.ToString, vbTab)
        Dim drawFormat As New StringFormat
        ' Far alignment makes the X passed to DrawString the right edge of the text, so the
        ' receipt number ends at 500 and the receipt total at 600.
        drawFormat.Alignment = StringAlignment.Far
        Cory = 20

        ev.Graphics.DrawString(ModMaster.NombreEmpresa.ToString, New Font("Arial", 12, System.Drawing.FontStyle.Bold), System.Drawing.Brushes.Blue, 20, Cory)

        ' The logo is optional; when the file exists it is drawn 100 by 100 at the top right, and
        ' Using releases the image file after drawing.
        If My.Computer.FileSystem.FileExists(ModMaster.RGlobaL & ModMaster.Empfolder & "Servicios\logo.jpg") Then
            Using logo As System.Drawing.Image = System.Drawing.Image.FromFile(ModMaster.RGlobaL & ModMaster.Empfolder & "Servicios\logo.jpg")
                ev.Graphics.DrawImage(logo, 700, Cory, 100, 100)
            End Using
        End If

        Cory = Cory + 20
        ev.Graphics.DrawString(ModMaster.IDpais.ToString & " " & ModMaster.RifEmpresa.ToString, New Font("Arial", 8, System.Drawing.FontStyle.Regular), System.Drawing.Brushes.Black, 20, Cory)

        Cory = Cory + 20
        ev.Graphics.DrawString(ModMaster.DirEmpresa.ToString, New Font("Arial", 7, System.Drawing.FontStyle.Regular), System.Drawing.Brushes.Black, 20, Cory)

        Cory = Cory + 10
        ev.Graphics.DrawString(ModMaster.TelEmpresa.ToString, New Font("Arial", 7, System.Drawing.FontStyle.Regular), System.Drawing.Brushes.Black, 20, Cory)

        Cory = Cory + 20
        ' Val then Format pads the order number to six digits, so "42" prints as 000042; text that
        ' is not numeric gives 0 and prints 000000.
        ev.Graphics.DrawString("Recibo  # " & Format(Val(ModMaster.NordenEntrega), "000000"), New Font("Arial", 12, System.Drawing.FontStyle.Bold), System.Drawing.Brushes.Black, 500, Cory, drawFormat)

        Cory = Cory + 20
        ev.Graphics.DrawString("Fecha: " + main.lblfecaja.Text, New Font("Arial", 10, System.Drawing.FontStyle.Regular), System.Drawing.Brushes.Black, 100, Cory)
        Cory = Cory + 20
        ev.Graphics.DrawString("Razón Social: ", New Font("Arial", 8, System.Drawing.FontStyle.Regular), System.Drawing.Brushes.Black, 100, Cory)
        ' Left caps the customer name at 100 characters.
        ev.Graphics.DrawString(Left(dts(2), 100), New Font("Arial", 8, System.Drawing.FontStyle.Bold), System.Drawing.Brushes.Black, 180, Cory)
        Cory = Cory + 20
        ev.Graphics.DrawString(ModMaster.IDpais.ToString & ": ", New Font("Arial", 8, System.Drawing.FontStyle.Regular), System.Drawing.Brushes.Black, 100, Cory)
        ev.Graphics.DrawString(dts(3), New Font("Arial", 8, System.Drawing.FontStyle.Bold), System.Drawing.Brushes.Black, 180, Cory)
        Cory = Cory + 40
        ev.Graphics.DrawLine(Drawing.Pens.Black, 100, Cory, 700, Cory)
        Cory = Cory + 10
        ev.Graphics.DrawString("POR CONCEPTO DE: ", New Font("Arial", 12, System.Drawing.FontStyle.Bold), System.Drawing.Brushes.Black, 150, Cory)
        Cory = Cory + 30
        ev.Graphics.DrawString(dts(0), New Font("Arial", 10, System.Drawing.FontStyle.Regular), System.Drawing.Brushes.Black, 150, Cory)
        Cory = Cory + 20
        ev.Graphics.DrawString(" De fecha principal  " & dts(6) & "   Documento # " & dts(4), New Font("Arial", 10, System.Drawing.FontStyle.Regular), System.Drawing.Brushes.Black, 150, Cory)
        Cory = Cory + 20
        ev.Graphics.DrawString(" TOTAL DEUDA " & ModMaster.Mone.ToString & " " & dts(5), New Font("Arial", 10, System.Drawing.FontStyle.Regular), System.Drawing.Brushes.Black, 150, Cory)
        Cory = Cory + 20
        ev.Graphics.DrawString("Forma de Pago: " & dts(9).ToUpper, New Font("Arial", 8, System.Drawing.FontStyle.Regular), System.Drawing.Brushes.Black, 150, Cory)
        Cory = Cory + 30
        ev.Graphics.DrawLine(Drawing.Pens.Black, 100, Cory, 700, Cory)
        Cory = Cory + 10
        ev.Graphics.DrawString(" Total Recibo Por " & ModMaster.Mone.ToString & " " & dts(8), New Font("Arial", 14, System.Drawing.FontStyle.Regular), System.Drawing.Brushes.Black, 600, Cory, drawFormat)
        Cory = Cory + 30
        ev.Graphics.DrawLine(Drawing.Pens.Black, 100, Cory, 700, Cory)
        Cory = Cory + 30
        ev.Graphics.DrawString(ModMaster.NombreEmpresa.ToString & " - " & ModMaster.RifEmpresa.ToString & "  " & ModMaster.DirEmpresa.ToString & " - " & ModMaster.TelEmpresa.ToString, New Font("Arial", 7, System.Drawing.FontStyle.Regular), System.Drawing.Brushes.Gray, 100, Cory)
        Cory = Cory + 15
        ev.Graphics.DrawString("DordaBex Restaurant 1.0.49 - 23MR20", New Font("Arial", 6, System.Drawing.FontStyle.Regular), System.Drawing.Brushes.Gray, 100, Cory)
        Cory = Cory + 15
        ev.Graphics.DrawLine(Drawing.Pens.Gray, 100, Cory, 700, Cory)
        ' Cory goes back to 20 so the next page drawn by any of these layouts starts at the top.
        Cory = 20
        ev.HasMorePages = False
    End Sub
    ''' <summary>
    ''' Prints the text file whose full path is DETPAGO; the path is kept in VarIstrD because
    ''' ReciboPosV can read only shared state. When ValPrinter rejects the name, the document keeps
    ''' its default printer.
    ''' </summary>
    Public Function ReciboPos(ByVal ImpresoraAsignada As String, ByVal DETPAGO As String) As Boolean
        VarIstrD.Length = 0
        VarIstrD.Append(DETPAGO)
        Try
            Dim CapturaTicketPrint As New System.Drawing.Printing.PrintDocument 'lo hace un obj de printdoc
            ControladorImpresion.Usar(CapturaTicketPrint)
            AddHandler CapturaTicketPrint.PrintPage, AddressOf ReciboPosV

            If ValPrinter(ImpresoraAsignada) = True Then
                CapturaTicketPrint.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
            End If
            ' Print raises PrintPage synchronously, so errors inside ReciboPosV reach the Catch
            ' below. This still returns True when the file is missing or empty.
            CapturaTicketPrint.Print()


            Return True
        Catch ex As Exception
            ' Any printing error shows the full exception text and returns False.
            MsgBox("No se puede imprimir, Error: " + ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Prints each line of the file left-aligned in 8-point Consolas, 12 units apart, cut to 40
    ''' characters; a missing or empty file draws nothing.
    ''' </summary>
    Private Sub ReciboPosV(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Dim ItfontDetalle As Font = New Font("Consolas", 8, FontStyle.Regular)
        Dim jj As Integer
        Dim alto As Integer = 12
        Dim maxChar As Short = 40
        Try
            If Not My.Computer.FileSystem.FileExists(VarIstrD.ToString) Then
                Exit Sub
            End If
            Dim linefordotMatri As New System.Text.StringBuilder
            linefordotMatri.Length = 0
            Try
                ' File number 1 is fixed, so no other code may hold file 1 open while this runs;
                ' the Finally closes it even if reading throws.
                FileOpen(1, VarIstrD.ToString(), OpenMode.Input) 'en istrd viene la ruta mas el nombre del archivo a imprimir
                Dim dts() As String = New String(6) {}
                Dim line As String
                Do Until EOF(1)
                    line = LineInput(1)
                    ' Lines are joined with "|" so the split below can restore them; a "|" inside
                    ' a line splits it into two printed lines.
                    linefordotMatri.Append(line & "|")
                Loop
                FileClose(1)
            Finally
                FileClose(1)
            End Try
            If linefordotMatri.ToString = vbNullString Then Exit Sub
            ' Trace for the lines A and B: the text becomes "A|B||", Split gives A, B, "", "", and
            ' the loop up to UBound - 1 draws A, B and one empty line.
            Dim dato() As String = Split(linefordotMatri.ToString & "|", "|")
            Cory = 20
            For jj = 0 To UBound(dato) - 1
                'recibe la cadena con la info y comienza a imprimirla
                ev.Graphics.DrawString(Left(dato(jj), maxChar), ItfontDetalle, Drawing.Brushes.Black, 0, Cory)
                Cory = Cory + alto
            Next jj
        Finally
            ' The font is disposed on every exit, including the early Exit Sub paths.
            ItfontDetalle.Dispose()
        End Try
        ev.HasMorePages = False
    End Sub
    ''' <summary>
    ''' Copies every value the quote layout needs into class-level fields, because FpresuPuesto is a
    ''' PrintPage handler and receives nothing else. It then prints directly, through a print
    ''' dialog, or in an on-screen preview when chupe is True.
    ''' </summary>
    Public Function PresupuestoImprimo(ByVal nrft As String, ByVal ImpresoraGlobal As String, ByVal ImpresoraAsignada As String, ByVal det_Pago As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, ByVal Mipago As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal b1a As Double, ByVal b2a As Double, ByVal b3a As Double, ByVal bea As Double, ByVal i1a As Double, ByVal i2a As Double, ByVal i3a As Double, ByVal MoneD As String, ByVal retencionIva As Double, ByVal retencionislr As Double, Optional ByVal chupe As Boolean = False) As Boolean
        ' Loads the layout settings for this template type, falling back to the PR defaults when
        ' Abre_conf_Fact fails.
        If Not Abre_conf_Fact("PR" & ImpresoraGlobal) Then CargardefaultVal("PR")
        maxItems = Val(plantilla.t3.Value)
        ' The counters and cursor are reset on every call so state left by the previous print does
        ' not carry into this one.
        ItemsImpresos = 0 : ItemsActuales = 0   'inicio los contadores
        CorX = 0 : Cory = 20
        Encabeza1 = True

        objtt = Obji

        ' Each shared buffer is cleared by setting Length to 0 before Append; otherwise text from
        ' the previous quote would remain in front of the new text.
        det_pago1.Length = 0
        det_pago1.Append(det_Pago)

        clinti1.Length = 0
        Dim dems As String = ""
        ' When ltrue is False, the customer name is printed with a DEMO prefix.
        If ltrue = False Then dems = "DEMO "

        clinti1.Append(dems & clinti.ToUpper)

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

        Vendedor1.Length = 0
        Vendedor1.Append(vendedor)

        Transportes1.Length = 0
        Transportes1.Append(Transporte)


        cajasbulticos1.Length = 0
        cajasbulticos1.Append(CajasBul)

        MontosPagos1.Length = 0
        MontosPagos1.Append(OtroLoco)

        ' The buffer carries the template type ("Tipo 1" to "Tipo 3") that Presupuestos passes as
        ' ImpresoraGlobal; FpresuPuesto draws the framed layout for "Tipo 3".
        mensajeNuevo1.Length = 0
        mensajeNuevo1.Append(ImpresoraGlobal)

        montoSub = SubTotal
        montoApagar1 = MontoApagar

        prdes1 = prdes
        Tot_Desc1 = Tot_Desc
        prRec1 = prRec
        Tot_Recargo1 = Tot_Recargo
        retIva = retencionIva
        retIslr = retencionislr
        Mipago1 = Mipago

        b1 = b1a
        b2 = b2a
        b3 = b3a
        be = bea
        i1 = i1a
        i2 = i2a
        i3 = i3a


        Cond_pago1 = Cond_pago
        PedNum1 = PedNum
        ' Obji is used late-bound and must expose Rows; maximoTotal is the last row index, so an
        ' empty table gives -1.
        maximoTotal = objtt.Rows.Count - 1

        Dim CapturaTicketPrint As New System.Drawing.Printing.PrintDocument
        ControladorImpresion.Usar(CapturaTicketPrint)
        If chupe = False Then
            Try

                If ValPrinter(ImpresoraAsignada) Then
                    CapturaTicketPrint.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
                    AddHandler CapturaTicketPrint.PrintPage, AddressOf FpresuPuesto
                    CapturaTicketPrint.Print()
                    Return True
                Else
                    ' Without a valid printer the user chooses one. The quote number is stored and
                    ' the handler attached only on OK, so Cancel prints nothing and the function
                    ' falls through to return its default False.
                    Dim setupDialog2 As New PageSettings()
                    Dim impresora As New System.Windows.Forms.PrintPreviewDialog
                    Dim dialogo As New PrintDialog()
                    dialogo.UseEXDialog = True
                    CapturaTicketPrint.DefaultPageSettings = setupDialog2
                    dialogo.Document = CapturaTicketPrint
                    If (dialogo.ShowDialog() = DialogResult.OK) Then
                        ModMaster.NFacturaGeneral = Val(nrft)
                        AddHandler CapturaTicketPrint.PrintPage, AddressOf FpresuPuesto
                        CapturaTicketPrint.DefaultPageSettings.Landscape = False
                        CapturaTicketPrint.Print()
                        Return True
                    End If
                End If
            Catch ex As Exception
                MsgBox("No se puede imprimir, Error: " + ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                Return False
            End Try
        Else
            Try
                ' Preview mode hands the document to a PrintPreviewDialog, which raises PrintPage
                ' to render the pages on screen instead of sending them to a printer.
                Dim setupDialog2 As New PageSettings()
                Dim impresora As New System.Windows.Forms.PrintPreviewDialog
                CapturaTicketPrint.DefaultPageSettings.Landscape = False
                CapturaTicketPrint.DefaultPageSettings = setupDialog2
                AddHandler CapturaTicketPrint.PrintPage, AddressOf FpresuPuesto
                impresora.Document = CapturaTicketPrint
                impresora.Document.DefaultPageSettings.Landscape = False
                impresora.ShowDialog()
                Return True

            Catch ex As Exception
                ' Errors in preview show only the exception message, and the function then returns
                ' its default False.
                MessageBox.Show(ex.Message)
            End Try
        End If

    End Function
End Class
