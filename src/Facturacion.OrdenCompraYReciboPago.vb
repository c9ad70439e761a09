' Prints purchase orders and payment receipts through System.Drawing.Printing. OrdendeCompra
' copies its many arguments into class-level fields and resets the paging counters. It then either
' prints through a print dialog with OrdendeCompra_leg as the page handler, or opens a preview
' drawn by FpresuPuesto. OrdendeCompra_leg is called once per page by the print system: it reads
' those fields, resumes the row table at ItemsImpresos and requests further pages until every row
' is out, then draws the totals and resets the counters. RecibodePago stores the payment detail,
' takes a number from the "g" counter only once the dialog is confirmed, and prints through
' RecibosHojaCarta.
Imports System.Text
Imports System.Data.OleDb
Imports System.Data.Sql
Imports System.Data.SqlClient

Partial Public Class Facturacion

#Region "Atributos"
#End Region

#Region "Orden compra"
    ''' <summary>
    ''' Returns False only when printing or preview throws, after showing the error. Cancelling the
    ''' print dialog still returns True without printing. The page handler reads its data only from
    ''' the fields set here, so every assignment below must happen before Print or ShowDialog.
    ''' </summary>
    Public Function OrdendeCompra(ByVal nrft As String, ByVal det_Pago As String, ByVal Obji As Object, ByVal SubTotal As Double, _
                                  ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, _
                                  ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, _
                                  ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, _
                                  ByVal emailprov As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal OtroLoco As String, _
                                  ByVal Mipago As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, _
                                  ByVal b1a As Double, ByVal b2a As Double, ByVal b3a As Double, ByVal b4a As Double, ByVal bea As Double, _
                                  ByVal i1a As Double, ByVal i2a As Double, ByVal i3a As Double, ByVal i4a As Double, ByVal MoneD As String, _
                                  ByVal retencionIva As Double, ByVal retencionislr As Double, Optional ByVal chupe As Boolean = False) As Boolean

        ' The page handler resumes at row ItemsImpresos, so these counters must start at zero or a
        ' new order would skip rows left over from an earlier print.
        ItemsImpresos = 0
        ItemsActuales = 0
        CorX = 0
        Cory = 20
        Encabeza1 = True

        ' The rows are read late-bound through Rows.Count and Item(column, row).Value, so the
        ' object passed in must expose both members.
        objtt = Obji

        ' Each StringBuilder field is emptied before appending, so text from a previous order
        ' never carries over. The same pattern repeats for every text field below.
        det_pago1.Length = 0
        det_pago1.Append(det_Pago)

        clinti1.Length = 0
        Dim estaEmpresa As String = ""
        ' When ltrue is False, the provider name is printed with a "DEMO " prefix in front of the
        ' upper-cased name.
        If ltrue = False Then
            estaEmpresa = "DEMO "
        End If
        clinti1.Append(estaEmpresa + clinti.ToUpper)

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
        Vendedor1.Append(emailprov)

        Transportes1.Length = 0
        Transportes1.Append(Transporte)

        cajasbulticos1.Length = 0
        cajasbulticos1.Append(CajasBul)

        MontosPagos1.Length = 0
        MontosPagos1.Append(OtroLoco)

        mensajeNuevo1.Length = 0
        mensajeNuevo1.Append(mensajeNuevo)

        montoSub = SubTotal
        montoApagar1 = MontoApagar
        prdes1 = prdes
        Tot_Desc1 = Tot_Desc
        prRec1 = prRec
        Tot_Recargo1 = Tot_Recargo
        retIva = retencionIva
        retIslr = retencionislr
        Mipago1 = Mipago

        b1 = b1a : b2 = b2a : b3 = b3a : be = bea
        i1 = i1a : i2 = i2a : i3 = i3a : i4 = i4a

        Cond_pago1 = Cond_pago

        ' Val reads only the leading numeric part of nrft, so "12A" becomes 12 and a non-numeric
        ' string becomes 0.
        PedNum1 = Val(nrft)

        ' maximoTotal is the index of the last row. With 3 rows it is 2, and the page loop stops
        ' once ItemsImpresos reaches 3.
        maximoTotal = objtt.Rows.Count - 1
        Dim Pd As New Printing.PrintDocument
        ControladorImpresion.Usar(Pd)

        ' The default path prints on paper after the print dialog. Passing chupe as True shows an
        ' on-screen preview drawn by FpresuPuesto instead of OrdendeCompra_leg.
        If chupe = False Then
            Try
                Dim Pconf As New Printing.PageSettings
                Dim Vista_preliminar As New PrintPreviewDialog()
                Dim pd2 As New PrintDialog
                pd2.UseEXDialog = True
                Pd.DefaultPageSettings = Pconf
                pd2.Document = Pd
                Dim result As DialogResult = pd2.ShowDialog()
                If result = DialogResult.OK Then
                    ' The handler is attached only after OK, and Pd is created anew on each call,
                    ' so handlers never stack up across calls.
                    AddHandler Pd.PrintPage, AddressOf Me.OrdendeCompra_leg
                    Pd.DefaultPageSettings.Landscape = False
                    Pd.Print()
                End If
            Catch ex As Exception
                MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                Return False
            End Try
        Else
            Try
                Dim Pconf As New Printing.PageSettings
                Dim Vista_preliminar As New PrintPreviewDialog()
                Pd.DefaultPageSettings.Landscape = False
                Pd.DefaultPageSettings = Pconf
                AddHandler Pd.PrintPage, AddressOf Me.FpresuPuesto
                Vista_preliminar.Document = Pd
                Vista_preliminar.Document.DefaultPageSettings.Landscape = False
                Vista_preliminar.ShowDialog()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Return False
            End Try
        End If
        Return True
    End Function

    ''' <summary>
    ''' Runs once per printed page. Each page redraws the full header and column titles, then
    ''' continues the row table from ItemsImpresos. The totals block appears only on the page where
    ''' the last row is printed.
    ''' </summary>
    Private Sub OrdendeCompra_leg(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim reca As Rectangle
        Dim objStringFormat As New StringFormat
        Dim objfont As New Font("Arial", 8, FontStyle.Bold)
        Dim llS As New StringFormat(StringFormatFlags.NoClip)
        llS.Alignment = StringAlignment.Near
        objStringFormat.Alignment = StringAlignment.Far

        Cory = 20
        ' Left edge of the header and footer text sits 70 units left of the margin. With a left
        ' margin of 100, CorX is 30.
        CorX = ev.MarginBounds.Left - 70
        ' TituloFactura draws the company heading and returns the Y where drawing continues; 4
        ' units of spacing are added.
        Cory = TituloFactura(ev, Cory, CorX) + 4

        objfont = New Font("Arial", 16, FontStyle.Regular)
        ' objStringFormat aligns text Far, so the X given is where the text ends: the number is
        ' right-aligned near the page's right side.
        ev.Graphics.DrawString("Orden de Compra # " + PedNum1, objfont, Brushes.Black, ev.MarginBounds.Width + 50, Cory, objStringFormat)
        Cory = Cory + (objfont.GetHeight(ev.Graphics) + 2)

        objfont = New Font("Arial", 9, FontStyle.Regular)
        ev.Graphics.DrawString("Fecha: " + FechaEmite1.ToString, objfont, Brushes.Black, ev.MarginBounds.Width + 50, Cory, objStringFormat)
        Cory = Cory + (objfont.GetHeight(ev.Graphics) + 2)

        Cory = Cory + 2
        objfont = New Font("Arial", 7, FontStyle.Regular)
        ev.Graphics.DrawString("Proveedor", objfont, Brushes.Black, CorX, Cory)
        Cory = Cory + objfont.GetHeight(ev.Graphics)
        objfont = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(IDpais.ToString + ": " + cii1.ToString + " - " + clinti1.ToString, objfont, Brushes.Black, CorX, Cory)
        Cory = Cory + (objfont.GetHeight(ev.Graphics) + 2)

        objfont = New Font("Arial", 7, FontStyle.Regular)
        ev.Graphics.DrawString("Dirección", objfont, Brushes.Black, CorX, Cory)
        Cory = Cory + objfont.GetHeight(ev.Graphics)
        objfont = New Font("Arial", 8, FontStyle.Bold)

        Dim H1 As Integer
        Dim l1 As Integer

        ' The address gets a box two font-lines high so that long text can wrap inside it.
        reca = New Rectangle(CorX, Cory, ev.MarginBounds.Width + 160 - CorX, Val(objfont.GetHeight(ev.Graphics)) * 2)
        ev.Graphics.DrawString(diri1.ToString.ToUpper, objfont, Brushes.Black, reca, llS)
        Cory = Cory + (objfont.GetHeight(ev.Graphics) + 2)

        objfont = New Font("Arial", 7, FontStyle.Regular)
        ev.Graphics.DrawString("Teléfonos y Correos", objfont, Brushes.Black, CorX, Cory)
        Cory = Cory + objfont.GetHeight(ev.Graphics)
        objfont = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(tili1.ToString + "  /////  " + Vendedor1.ToString, objfont, Brushes.Black, CorX, Cory)

        Cory = Cory + (objfont.GetHeight(ev.Graphics) + 3)
        objfont = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Acuerdos y/o Metodos de Pago", objfont, Brushes.Black, CorX, Cory)
        Cory = Cory + objfont.GetHeight(ev.Graphics)
        objfont = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(Transportes1.ToString + "  ///  " + cajasbulticos1.ToString + "  ///  " + MontosPagos1.ToString, objfont, Brushes.Black, CorX, Cory)
        Cory = Cory + (objfont.GetHeight(ev.Graphics) + 8)
        ' Draws a frame around the column-title row that follows.
        ev.Graphics.DrawRectangle(Pens.Black, CorX, Cory, ev.MarginBounds.Width + 150, objfont.GetHeight(ev.Graphics) + 2)
        Cory = Cory + 2

        objfont = New Font("Arial", 8, FontStyle.Bold)
        ' Column X values are fixed: quantity ends at 90, code starts at 110, description at 210,
        ' price ends at 630, subtotal at 730 and tax rate at 775. The row loop below must use the
        ' same offsets.
        CorX = 90
        ev.Graphics.DrawString("Cantidad", objfont, Brushes.Black, CorX, Cory, objStringFormat)
        CorX = CorX + 20
        ev.Graphics.DrawString("Código", objfont, Brushes.Black, CorX, Cory)
        CorX = CorX + 100
        ev.Graphics.DrawString("Descripción", objfont, Brushes.Black, CorX, Cory)
        CorX = CorX + 420
        ev.Graphics.DrawString("Precio " + Mone.ToString, objfont, Brushes.Black, CorX, Cory, objStringFormat)
        CorX = CorX + 100
        ev.Graphics.DrawString("Sub Total " + Mone.ToString, objfont, Brushes.Black, CorX, Cory, objStringFormat)
        CorX = CorX + 45
        ev.Graphics.DrawString(IVApais.ToString, objfont, Brushes.Black, CorX, Cory, objStringFormat)
        Cory = Cory + (objfont.GetHeight(ev.Graphics) + 8)

        ' The exit test sits after the row is drawn, so each page prints at least one row.
        Do
            objfont.Dispose()
            objfont = New Font("Arial", 8, FontStyle.Regular)
            CorX = 90
            ' Row columns are read by index: 0 quantity, 1 code, 2 description, 3 tax rate, 4
            ' price, 5 subtotal.
            ev.Graphics.DrawString(objtt.Item(0, ItemsImpresos).Value, objfont, Brushes.Black, CorX, Cory, objStringFormat)
            CorX = CorX + 20
            ' Only the first 15 characters of the code are printed, to keep it clear of the
            ' description column.
            ev.Graphics.DrawString(Left(objtt.Item(1, ItemsImpresos).Value, 15), objfont, Brushes.Black, CorX, Cory)
            CorX = CorX + 100

            ' Descriptions longer than 50 characters get a two-line box and a 13-unit extra gap
            ' instead of 1. With a font height of 12, a long row advances Cory by 25 and a short
            ' one by 13.
            If CStr(objtt.Item(2, ItemsImpresos).Value).Length > 50 Then
                H1 = objfont.GetHeight(ev.Graphics) * 2
                l1 = 13
            Else
                H1 = objfont.GetHeight(ev.Graphics)
                l1 = 1
            End If
            reca = New Rectangle(CorX, Cory, 300, H1)
            ev.Graphics.DrawString(objtt.Item(2, ItemsImpresos).Value, objfont, Brushes.Black, reca, llS)
            CorX = CorX + 420
            ev.Graphics.DrawString(My_Formati(objtt.Item(4, ItemsImpresos).Value, decRen, 1), objfont, Brushes.Black, CorX, Cory, objStringFormat)
            CorX = CorX + 100
            ev.Graphics.DrawString(My_Formati(objtt.Item(5, ItemsImpresos).Value, decRen, 1), objfont, Brushes.Black, CorX, Cory, objStringFormat)
            CorX = CorX + 45
            ev.Graphics.DrawString(objtt.Item(3, ItemsImpresos).Value & " %", objfont, Brushes.Black, CorX, Cory, objStringFormat)
            ItemsImpresos = ItemsImpresos + 1
            ItemsActuales = ItemsActuales + 1

            Cory = Cory + (objfont.GetHeight(ev.Graphics) + l1)

            ' The page ends once Cory reaches 85 units above the bottom margin, or once all rows
            ' are printed, whichever comes first.
            If (Cory >= ev.MarginBounds.Bottom - 85 OrElse ItemsImpresos >= maximoTotal + 1) Then
                Exit Do
            End If

        Loop

        ' True only on the last page. Every earlier page takes the Else branch and asks for
        ' another page.
        If (ItemsImpresos >= maximoTotal + 1) Then
            CorX = ev.MarginBounds.Left - 70
            ev.Graphics.DrawLine(Pens.Black, CorX, Cory, ev.MarginBounds.Width + 150, Cory)
            Cory = Cory + (objfont.GetHeight(ev.Graphics) / 2)

            objfont = New Font("Arial", 8, FontStyle.Bold)
            ' corY1 remembers the top of the totals area so that the right-hand column of amounts
            ' can start level with the left-hand counts.
            Dim corY1 As Integer = Cory
            ev.Graphics.DrawString("Total Items / Renglones: " & ItemsImpresos, objfont, Brushes.Black, CorX, Cory)
            Cory = Cory + (objfont.GetHeight(ev.Graphics) + 1)
            ev.Graphics.DrawString("Total Productos / Articulos: " + mensajeNuevo1.ToString, objfont, Brushes.Black, CorX, Cory)
            Cory = Cory + (objfont.GetHeight(ev.Graphics) + 1)
            ev.Graphics.DrawString("Total Monto " + IVApais.ToString + " a Retener " + Mone.ToString + ": " + My_Formati(retIva, decTot, 1), objfont, Brushes.Black, CorX, Cory)
            Cory = Cory + (objfont.GetHeight(ev.Graphics) + 1)
            ev.Graphics.DrawString("Total Monto ISLR a Retener " + Mone.ToString + ": " + My_Formati(retIslr, decTot, 1), objfont, Brushes.Black, CorX, Cory)
            Cory = Cory + (objfont.GetHeight(ev.Graphics) + 1)

            ' The right column starts halfway across the table width. For a margin width of 650,
            ' the table spans 800, so ladS is 400.
            Dim ladS As Integer = Math.Abs(ev.MarginBounds.Width + 150) / 2
            CorX = CorX + ladS
            Cory = corY1
            objfont = New Font("Arial", 8, FontStyle.Regular)
            ev.Graphics.DrawString("SUB TOTAL " + Mone.ToString, objfont, Brushes.Black, CorX, Cory)
            objfont = New Font("Arial", 9, FontStyle.Bold)
            ' Amounts are right-aligned at the table's right edge (MarginBounds.Width + 150), the
            ' same edge the framing lines run to.
            ev.Graphics.DrawString(My_Formati(montoSub, decTot, 1), objfont, Brushes.Black, ev.MarginBounds.Width + 150, Cory, objStringFormat)
            Cory = Cory + (objfont.GetHeight(ev.Graphics) + 2)

            ' Exempt and tax-rate lines are printed only when their base is positive. Each tax
            ' line shows the rate, its base and the tax amount i1 to i3 on the right.
            If be > 0 Then
                objfont = New Font("Arial", 8, FontStyle.Regular)
                ev.Graphics.DrawString("TOTAL EXENTO " + Mone.ToString, objfont, Brushes.Black, CorX, Cory)
                objfont = New Font("Arial", 9, FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(be, decTot, 1), objfont, Brushes.Black, ev.MarginBounds.Width + 150, Cory, objStringFormat)
                Cory = Cory + (objfont.GetHeight(ev.Graphics) + 2)
            End If
            If (b1 > 0) Then
                objfont = New Font("Arial", 8, FontStyle.Regular)
                ev.Graphics.DrawString(IVApais.ToString + " " & Iva1 & " % Sobre B.I. " + My_Formati(b1, decTot, 1), objfont, Brushes.Black, CorX, Cory)
                objfont = New Font("Arial", 9, FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(i1, decTot, 1), objfont, Brushes.Black, ev.MarginBounds.Width + 150, Cory, objStringFormat)
                Cory = Cory + (objfont.GetHeight(ev.Graphics) + 2)
            End If
            If (b2 > 0) Then
                objfont = New Font("Arial", 8, FontStyle.Regular)
                ev.Graphics.DrawString(IVApais.ToString + " " & Iva2 & " % Sobre B.I. " + My_Formati(b2, decTot, 1), objfont, Brushes.Black, CorX, Cory)
                objfont = New Font("Arial", 9, FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(i2, decTot, 1), objfont, Brushes.Black, ev.MarginBounds.Width + 150, Cory, objStringFormat)
                Cory = Cory + (objfont.GetHeight(ev.Graphics) + 2)
            End If
            If b3 > 0 Then
                objfont = New Font("Arial", 8, FontStyle.Regular)
                ev.Graphics.DrawString(IVApais.ToString + " " & Iva3 & " % Sobre B.I. " + My_Formati(b3, decTot, 1), objfont, Brushes.Black, CorX, Cory)
                objfont = New Font("Arial", 9, FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(i3, decTot, 1), objfont, Brushes.Black, ev.MarginBounds.Width + 150, Cory, objStringFormat)
                Cory = Cory + (objfont.GetHeight(ev.Graphics) + 2)
            End If

            objfont = New Font("Arial", 8, FontStyle.Regular)
            ev.Graphics.DrawString("RETENIDO " + Mone.ToString, objfont, Brushes.Black, CorX, Cory)
            objfont = New Font("Arial", 9, FontStyle.Bold)
            ' RETENIDO shows both withholdings together. With retIva 16 and retIslr 4, it prints
            ' 20.
            ev.Graphics.DrawString(My_Formati(retIva + retIslr, decTot, 1), objfont, Brushes.Black, ev.MarginBounds.Width + 150, Cory, objStringFormat)
            Cory = Cory + (objfont.GetHeight(ev.Graphics) + 2)

            objfont = New Font("Arial", 12, FontStyle.Bold)
            ev.Graphics.DrawLine(Pens.Black, CorX, Cory, ev.MarginBounds.Width + 150, Cory)
            Cory = Cory + (objfont.GetHeight(ev.Graphics) / 2)
            ev.Graphics.DrawString("TOTAL ORDEN " + Mone.ToString, objfont, Brushes.Black, CorX, Cory)
            objfont = New Font("Arial", 13, FontStyle.Bold)
            ' The order total printed here is MontoApagar as passed in; it is not recomputed from
            ' the lines above.
            ev.Graphics.DrawString(My_Formati(montoApagar1, decTot, 1), objfont, Brushes.Black, ev.MarginBounds.Width + 150, Cory, objStringFormat)
            Cory = Cory + (objfont.GetHeight(ev.Graphics) + 2)
            ev.Graphics.DrawLine(Pens.Black, CorX, Cory, ev.MarginBounds.Width + 150, Cory)
            Cory = Cory + (objfont.GetHeight(ev.Graphics) / 2)

            CorX = ev.MarginBounds.Left - 70
            If Mone.ToString <> Mone.ToString Then
                If Mone.ToString = Mone1.ToString Then
                    ev.Graphics.DrawString("Total General en Moneda Nacional " + Mone.ToString + " " + My_Formati(montoApagar1, decTot, 1) + " Calculado en Base a " + Mone.ToString + " " & vmone1 & " Por " + Mone.ToString, objfont, Brushes.Black, CorX, Cory)
                Else
                    ev.Graphics.DrawString("Total General en Moneda Nacional " + Mone.ToString + " " + My_Formati(montoApagar1, decTot, 1) + " Calculado en Base a " + Mone.ToString + " " & vmone2 & " Por " + Mone.ToString, objfont, Brushes.Black, CorX, Cory)
                End If
                Cory = Cory + (objfont.GetHeight(ev.Graphics) + 2)
            End If
            objfont = New Font("Arial", 9, FontStyle.Bold)
            ' The total is repeated as the text returned by Num2Text, prefixed by "Son" and the
            ' currency.
            ev.Graphics.DrawString("Son " + Mone.ToString + " " + Num2Text(montoApagar1), objfont, Brushes.Black, CorX, Cory)

            Cory = Cory + (objfont.GetHeight(ev.Graphics) + 1)
            ev.Graphics.DrawLine(Pens.Black, CorX, Cory, ev.MarginBounds.Width + 150, Cory)

            ' Counters are reset after the last page so the next print job starts again at row 0
            ' with fresh coordinates.
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            Cory = 20
            ev.HasMorePages = False
            Return
        Else
            ' ItemsActuales holds only the rows printed on this page, because it is reset to 0 for
            ' every new page. ItemsImpresos keeps the overall position for the next page.
            ev.Graphics.DrawString("Items Impresos " & ItemsActuales & ",  Continua en la siguiente página ", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, CorX, Cory)
            ItemsActuales = 0
            Cory = 20
            ' Setting HasMorePages makes the print system call this handler again, which redraws
            ' the header and continues from ItemsImpresos.
            ev.HasMorePages = True
            Return
        End If
    End Sub
#End Region

#Region "Recibo de pagos"
    ''' <summary>
    ''' Returns False only when an exception occurs, after showing the error. A cancelled dialog
    ''' returns True with nothing printed and no number taken.
    ''' </summary>
    Public Function RecibodePago(ByVal ImpresoraGlobal As String, ByVal DETPAGO As String) As Boolean

        ' RecibosHojaCarta is the page handler; the payment detail is stored here so it can be
        ' read during printing.
        VarIstrD.Length = 0
        VarIstrD.Append(DETPAGO)
        Dim numeroTomado As Boolean = False

        Try
            Dim Pd As New Printing.PrintDocument
            ControladorImpresion.Usar(Pd)
            Dim Pconf As New Printing.PageSettings
            Dim Vista_preliminar As New PrintPreviewDialog()
            Dim pd2 As New PrintDialog
            Pd.DefaultPageSettings = Pconf
            pd2.Document = Pd

            Dim result As DialogResult = pd2.ShowDialog()
            If result = DialogResult.OK Then
                ' The receipt number is taken only after the user confirms, so cancelling the
                ' dialog never consumes a number.
                NordenEntrega = AumentarNumbers("g"c)
                ' This flag tells the Catch block whether a number was actually taken and must be
                ' given back.
                numeroTomado = True
                AddHandler Pd.PrintPage, AddressOf Me.RecibosHojaCarta
                Pd.Print()
            End If
        Catch ex As Exception
            ' If anything in the Try block throws after the increment, the "g" counter is
            ' decremented using the same key as the increment.
            If numeroTomado Then
                DisminuirNumbers("g"c)
            End If
            MsgBox("No se puede imprimir" & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
            Return False
        End Try
        Return True
    End Function
#End Region

End Class
