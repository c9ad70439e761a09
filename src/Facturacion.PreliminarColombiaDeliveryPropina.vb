' Lays out three kinds of receipt on a narrow ticket through PrintPage handlers: a quote with
' items and subtotal, discount, tax and tip totals; a delivery slip with recipient, address and
' ordered items; and a tip receipt. The public print functions copy their arguments into shared
' class fields (string buffers, item grid, amount, vertical cursor Cory, item counters). Each then
' attaches its handler to a new PrintDocument and calls Print, whose PrintPage event runs that
' handler. Each handler moves Cory down line by line, draws everything on one page, resets the
' counters and sets HasMorePages to False. A tipoTicket of 1 selects a 32-character layout; any
' other value keeps 40.
Imports PrtFiscal_DevPrSeInst
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports System.Text

Partial Public Class Facturacion

    ''' <summary>
    ''' PrintPage handler for the quote ticket. It reads grid rows from ItemsImpresos up to
    ''' maximoTotal and the totals held in class fields (montoSub, Tot_Desc1, i4, Tot_Recargo1,
    ''' montoApagar1), so those must be set before printing.
    ''' </summary>
    Private Sub PreliminarTicket_CO(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim units As Rectangle
        Dim Headerfactura As New Font("Consolas", 8, FontStyle.Bold)
        Dim rightF As New StringFormat()
        Dim centerF = New StringFormat(StringFormatFlags.NoClip)
        Dim leftF = New StringFormat(StringFormatFlags.NoClip)
        centerF.Alignment = StringAlignment.Center : leftF.Alignment = StringAlignment.Near : rightF.Alignment = StringAlignment.Far
        ' The template value times 20 is the starting offset, so a value of 3 starts drawing 60
        ' units down.
        Cory = Convert.ToInt32(plantilla.t1.Value) * 20 'vertical start
        CorX = 0
        ' tamL is the width in characters and tamC the same width in page units; they change
        ' together, e.g. 32 characters with 204 units.
        Dim tamL As Int16 = 40
        Dim tamC As Int32 = 255
        If tipoTicket = 0 Then
            tamL = 40
        ElseIf tipoTicket = 1 Then
            tamL = 32 ''50mm
            tamC = 204
        End If
        ' TituloFacturaTicket_Best's return value becomes the cursor for everything below the
        ' title block.
        Cory = TituloFacturaTicket_Best(ev, Cory, CorX, tamL, tamC) 'ini vert y Hora
        Headerfactura.Dispose() : Headerfactura = New Font("Arial", 10, FontStyle.Bold)
        units = New Rectangle(CorX, Cory, tamC, Headerfactura.GetHeight(ev.Graphics))
        ev.Graphics.DrawString("PRESUPUESTO", Headerfactura, Brushes.Black, units, centerF)
        Cory = Cory + Headerfactura.GetHeight(ev.Graphics)
        units = New Rectangle(CorX, Cory, tamC, Headerfactura.GetHeight(ev.Graphics))
        ev.Graphics.DrawString(mensajeNuevo1.ToString(), Headerfactura, Brushes.Black, units, centerF)
        Cory = Cory + (Headerfactura.GetHeight(ev.Graphics) + 10)
        '' Introduciendo la secuencia de numero de factura 
        Dim di As String = "Numero de Secuencia # " + NlocalDoc1
        Headerfactura.Dispose() : Headerfactura = New Font("Consolas", 9, FontStyle.Bold)
        ' With Far alignment and a point origin the text ends at x = tamC, flush with the ticket's
        ' right edge.
        ev.Graphics.DrawString(di, Headerfactura, Brushes.Black, tamC, Cory, rightF)
        Cory = Cory + Headerfactura.GetHeight(ev.Graphics)
        '' Introduciendo fecha de emición de la factura 
        Dim Fech As String = "Fecha: " + FechaEmite1.ToString
        Headerfactura.Dispose() : Headerfactura = New Font("Consolas", 8, FontStyle.Bold)
        ev.Graphics.DrawString(Fech, Headerfactura, Brushes.Black, tamC, Cory, rightF)
        Cory = Cory + Headerfactura.GetHeight(ev.Graphics)
        '' Introduciendo la hora 
        Dim Hora = Format(TimeOfDay(), "hh:mm tt")
        Dim laHora As String = "Hora: " + Hora
        ev.Graphics.DrawString(laHora, Headerfactura, Brushes.Black, tamC, Cory, rightF)
        Cory = Cory + Headerfactura.GetHeight(ev.Graphics)
        '' Definiendo las dos columnas del detalle de productos
        Headerfactura.Dispose() : Headerfactura = New Font("Consolas", 8, FontStyle.Regular)
        ev.Graphics.DrawString(StrDup(tamL, "-"), Headerfactura, Brushes.Black, 0, Cory)
        Cory = Cory + Headerfactura.GetHeight(ev.Graphics)
        ev.Graphics.DrawString("DETALLE DE PRODUCTOS ", Headerfactura, Brushes.Black, CorX, Cory)
        ev.Graphics.DrawString("PRECIO", Headerfactura, Brushes.Black, tamC, Cory, rightF)
        Cory = Cory + Headerfactura.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(StrDup(tamL, "-"), Headerfactura, Brushes.Black, 0, Cory)
        Cory = Cory + Headerfactura.GetHeight(ev.Graphics)
        While ItemsImpresos <= maximoTotal
            ' One fixed-width line per row: column 0, a dash and column 2 padded or cut to tamL -
            ' 14 characters, then column 4 right-aligned in the last 14. With tamL 40 that is 26 +
            ' 14 = 40, so long descriptions are truncated, not wrapped.
            ev.Graphics.DrawString(Left(objtt(0, ItemsImpresos).Value & "-" & objtt(2, ItemsImpresos).Value & Space(tamL - 14), tamL - 14) & Right(Space(14) & objtt(4, ItemsImpresos).Value, 14), Headerfactura, Brushes.Black, 0, Cory)
            Cory = Cory + Headerfactura.GetHeight(ev.Graphics)
            ' Columns 12 to 14 hold optional pipe-separated notes; the text after the first pipe
            ' is printed, cut to 40 characters, on its own line under the item.
            If objtt(12, ItemsImpresos).Value <> "" Then
                Dim res3 = Split(objtt(12, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " + Left(res3(1), 40), Headerfactura, Brushes.Black, 0, Cory)
                Cory = Cory + Headerfactura.GetHeight(ev.Graphics)
            End If
            If objtt(13, ItemsImpresos).Value <> "" Then
                Dim res3 = Split(objtt(13, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " + Left(res3(1), 40), Headerfactura, Brushes.Black, 0, Cory)
                Cory = Cory + Headerfactura.GetHeight(ev.Graphics)
            End If
            If objtt(14, ItemsImpresos).Value <> "" Then
                Dim res3 = Split(objtt(14, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " + Left(res3(1), 40), Headerfactura, Brushes.Black, 0, Cory)
                Cory = Cory + Headerfactura.GetHeight(ev.Graphics)
            End If
            ' All rows go on this one page; the counters are class fields, so the loop starts from
            ' wherever the caller left them.
            ItemsImpresos = ItemsImpresos + 1
            ItemsActuales = ItemsActuales + 1
        End While

        ev.Graphics.DrawString(StrDup(tamL, "-"), Headerfactura, Brushes.Black, 0, Cory)
        Cory = Cory + Headerfactura.GetHeight(ev.Graphics)
        ' Right(Space(15) + value, 15) left-pads the formatted amount to 15 characters so figures
        ' line up.
        ev.Graphics.DrawString("SUB TOTAL " + Mone.ToString + " " + Right(Space(15) + My_Formati(montoSub, decTot, 1), 15), Headerfactura, Brushes.Black, tamC, Cory, rightF)
        Cory = Cory + Headerfactura.GetHeight(ev.Graphics)
        ' Discount and extra tax lines appear only for positive amounts.
        If Tot_Desc1 > 0 Then
            ev.Graphics.DrawString("DESCUENTOS " + CStr(prdes1) + " % " + Right(Space(15) + My_Formati(Tot_Desc1, decTot, 1), 15), Headerfactura, Brushes.Black, tamC, Cory, rightF)
            Cory = Cory + Headerfactura.GetHeight(ev.Graphics)
        End If
        If i4 > 0 Then

            ev.Graphics.DrawString(OtrImpuesto.ToString & " " & Iva4 & " % " & Right(Space(15) + My_Formati(i4, decTot, 1), 15), Headerfactura, Brushes.Black, tamC, Cory, rightF)
            Cory = Cory + Headerfactura.GetHeight(ev.Graphics)
        End If

        ' montoApagar1 already includes the tip, so subtracting Tot_Recargo1 gives the pre-tip
        ' total: a 110 total with a 10 tip prints 100 here and 110 on the final line.
        ev.Graphics.DrawString("TOTAL  S/PROPINA " + Mone.ToString + " " + Right(Space(15) + My_Formati(montoApagar1 - Tot_Recargo1, decTot, 1), 15), Headerfactura, Brushes.Black, tamC, Cory, rightF)
        Cory = Cory + Headerfactura.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(StrDup(tamL, "-"), Headerfactura, Brushes.Black, 0, Cory)
        Cory = Cory + Headerfactura.GetHeight(ev.Graphics)
        If Tot_Recargo1 > 0 Then
            ev.Graphics.DrawString("PROPINA VOLUNTARIA " + CStr(prRec1) + " % " + Right(Space(15) + My_Formati(Tot_Recargo1, decTot, 1), 15), Headerfactura, Brushes.Black, tamC, Cory, rightF)
            Cory = Cory + Headerfactura.GetHeight(ev.Graphics)
        End If

        ev.Graphics.DrawString("TOTAL CON PROPINA VOL " + Mone.ToString + " " + Right(Space(15) + My_Formati(montoApagar1, decTot, 1), 15), Headerfactura, Brushes.Black, tamC, Cory, rightF)
        Cory = Cory + Headerfactura.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(StrDup(tamL, "="), Headerfactura, Brushes.Black, 0, Cory)
        Cory = Cory + Headerfactura.GetHeight(ev.Graphics)
        Dim filler As String = Left(" No valido como factura ", tamL)
        ev.Graphics.DrawString(filler, Headerfactura, Brushes.Black, 0, Cory)
        Cory = Cory + Headerfactura.GetHeight(ev.Graphics)
        ' "**Cliente " is 10 characters, so tamL - 10 underscores fill exactly one line.
        filler = Left("**Cliente " & StrDup(tamL - 10, "_"), tamL)
        ev.Graphics.DrawString(filler, Headerfactura, Brushes.Black, 0, Cory)
        Cory = Cory + Headerfactura.GetHeight(ev.Graphics)
        ''aqui cedula de identidad
        filler = Left("**" & IDpais.ToString & " " & StrDup(tamL - IDpais.Length + 2, "_"), tamL)
        ev.Graphics.DrawString(filler, Headerfactura, Brushes.Black, 0, Cory)
        Cory = Cory + Headerfactura.GetHeight(ev.Graphics)
        ' A footer of one character or less is skipped.
        If mensajePre.Length > 1 Then
            '''imprimiendo el pie de pagina
            Dim lineas As Integer = 0
            Dim lin As Integer = 0
            Dim Varios As Integer = Len(mensajePre.ToString)
            ' Estimates the footer's wrapped lines: a line is counted whenever lin reaches tamL
            ' and again at the last index, then one more is added. A 50-character footer at tamL
            ' 40 counts at index 40 and 50, plus one, giving 3.
            For cola As Integer = 0 To Varios
                If lin = tamL Or cola = mensajePre.Length Then
                    lineas = lineas + 1
                    lin = 0
                Else
                    lin = lin + 1
                End If
            Next
            lineas = lineas + 1
            Headerfactura.Dispose() : Headerfactura = New Font("Arial", 9, FontStyle.Regular)
            ' DrawString wraps and centres the footer inside this rectangle; the cursor advances
            ' by the reserved height, not the drawn text.
            units = New Rectangle(CorX, Cory, tamC, lineas * Headerfactura.GetHeight(ev.Graphics))
            ev.Graphics.DrawString(mensajePre.ToString, Headerfactura, Brushes.Black, units, centerF)
            Cory = Cory + lineas * Headerfactura.GetHeight(ev.Graphics)
        End If
        ''Para partir la tira de papel
        Cory = Cory + 4 * Headerfactura.GetHeight(ev.Graphics)
        ev.Graphics.DrawString("-", Headerfactura, Brushes.Black, 0, Cory)
        Headerfactura.Dispose()
        ' Resetting the shared counters and cursor lets the next job start at the first row and
        ' top; HasMorePages False ends the job after this page.
        ItemsImpresos = 0
        ItemsActuales = 0
        CorX = 0
        Cory = 0
        ev.HasMorePages = False
    End Sub


    ''' <summary>
    ''' Prints a delivery slip, returning True once Print returns or False if anything in the Try
    ''' throws. detalles is the pipe-separated record Delivery_PRT reads, Obji the item grid,
    ''' Totalapagar the order total.
    ''' </summary>
    Public Function DeliveryPrint(ByVal ImpresoraAsignada As String, ByVal detalles As String, ByVal Obji As Object, ByVal Totalapagar As Double, ByVal fechaemite As String) As Boolean
        '' Inicio de codigo de la impresión del ticket
        ItemsImpresos = 0
        ItemsActuales = 0
        CorX = 0
        Cory = 20
        ' The handler reads the grid through objtt, up to its last row index maximoTotal.
        objtt = Obji
        ' An empty grid gives -1, so the item loop draws nothing.
        maximoTotal = objtt.Rows.Count - 1
        ' Setting Length to 0 empties the shared StringBuilder so the previous job's text does not
        ' remain.
        FechaEmite1.Length = 0
        FechaEmite1.Append(fechaemite)
        mensajeNuevo1.Length = 0
        mensajeNuevo1.Append(detalles)
        montoApagar1 = Totalapagar
        Dim pr As New Printing.PrintDocument
        ControladorImpresion.Usar(pr)

        Try


            AddHandler pr.PrintPage, AddressOf Delivery_PRT
            ' If ValPrinter rejects the name, PrinterName is left unchanged and the document keeps
            ' its default printer.
            If ValPrinter(ImpresoraAsignada) Then
                pr.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
            End If
            pr.Print()



            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function


    ''' <summary>
    ''' PrintPage handler for the delivery slip. It splits mensajeNuevo1 on pipes, using field 0 as
    ''' recipient, 2 as address, 3 as dispatcher and 6 as phone, so the record needs at least seven
    ''' fields. Lines are a fixed 15 units apart.
    ''' </summary>
    Private Sub Delivery_PRT(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim format As New StringFormat(StringFormatFlags.NoClip)
        Dim Texto As New Font("Consolas", 8, FontStyle.Regular)
        Dim tamL As Int16 = 40
        Dim TamIt As Integer = 15
        If tipoTicket = 0 Then
            tamL = 40
        ElseIf tipoTicket = 1 Then
            tamL = 32 ''50mm
        End If
        ev.Graphics.DrawString(Left(fantasia.ToString, tamL), Texto, Brushes.Blue, 0, Cory)
        Cory = Cory + TamIt
        Dim res3 = Split(mensajeNuevo1.ToString, "|")
        ev.Graphics.DrawString(Left("[:: DELIVERY - DESPACHO A DOMICILIO ::]", tamL), Texto, Brushes.Black, 0, Cory)
        Cory = Cory + TamIt
        ev.Graphics.DrawString(StrDup(tamL, "-"), Texto, Brushes.Black, 0, Cory)
        Cory = Cory + TamIt
        ev.Graphics.DrawString(Left(" Fecha: " + FechaEmite1.ToString, tamL), Texto, Brushes.Black, 0, Cory)
        Cory = Cory + TamIt
        ' The time comes from main.lblhora's text rather than the clock.
        ev.Graphics.DrawString(Left("  Hora: " + main.lblhora.Text, tamL), Texto, Brushes.Black, 0, Cory)
        Cory = Cory + TamIt
        ev.Graphics.DrawString(Left("Recibe: " + res3(0), tamL), Texto, Brushes.Black, 0, Cory)
        Cory = Cory + TamIt
        ev.Graphics.DrawString(Left("Telef: " + res3(6), tamL), Texto, Brushes.Black, 0, Cory)
        Cory = Cory + TamIt
        ' "Recibe: " takes 8 characters, so only the first tamL - 8 of the name fit above; this
        ' prints the rest from character tamL - 7. With tamL 40 a 50-character name shows 32 then
        ' 18; only one extra line is added, so characters past 72 are dropped.
        If res3(0).Length > (tamL - 8) Then
            ev.Graphics.DrawString(Mid(res3(0), tamL - 7, tamL), Texto, Brushes.Black, 0, Cory)
            Cory = Cory + TamIt
        End If
        Cory = Cory + TamIt
        ev.Graphics.DrawString(Left("Despachar en: ", tamL), Texto, Brushes.Black, 0, Cory)
        Cory = Cory + TamIt
        ' The address is cut into chunks of tamL - 1 characters: with tamL 40, 85 characters print
        ' as 1-39, 40-78 and 79-85, then v reaches 118 and the loop ends; an empty address prints
        ' nothing.
        Dim Largo As Integer = Len(res3(2))
        Dim v As Integer = 1
        Do While (v <= Largo)
            Dim filler1 As String = Mid(res3(2), v, tamL - 1)
            ev.Graphics.DrawString(filler1, Texto, Brushes.Black, 0, Cory)
            Cory = Cory + TamIt
            v = v + (tamL - 1)
            If v > Largo Then
                Exit Do
            End If
        Loop
        ev.Graphics.DrawString(StrDup(tamL, "-"), Texto, Brushes.Black, 0, Cory)
        Cory = Cory + TamIt
        ev.Graphics.DrawString(Left("[- Productos Despachados en Pedido -]", tamL), Texto, Brushes.Black, 0, Cory)
        Cory = Cory + TamIt
        While ItemsImpresos <= maximoTotal
            ' Items show only code and description cut to tamL, with no price.
            ev.Graphics.DrawString(Left(objtt(0, ItemsImpresos).Value & "-" & objtt(2, ItemsImpresos).Value & Space(tamL - 14), tamL), Texto, Brushes.Black, 0, Cory)
            Cory = Cory + TamIt
            If objtt(12, ItemsImpresos).Value <> "" Then
                Dim r1 = Split(objtt(12, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " + Left(r1(1), 40), Texto, Brushes.Black, 0, Cory)
                Cory = Cory + TamIt
            End If
            If objtt(13, ItemsImpresos).Value <> "" Then
                Dim r2 = Split(objtt(13, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " + Left(r2(1), 40), Texto, Brushes.Black, 0, Cory)
                Cory = Cory + TamIt
            End If
            If objtt(14, ItemsImpresos).Value <> "" Then
                Dim r3 = Split(objtt(14, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " + Left(r3(1), 40), Texto, Brushes.Black, 0, Cory)
                Cory = Cory + TamIt
            End If
            ItemsImpresos = ItemsImpresos + 1
            ItemsActuales = ItemsActuales + 1
        End While
        ' After the loop ItemsImpresos is maximoTotal + 1, so this test always passes and the
        ' totals block is always drawn, even for an empty grid.
        If ItemsImpresos >= maximoTotal Then
            ev.Graphics.DrawString(StrDup(tamL, "-"), Texto, Brushes.Black, 0, Cory)
            Cory = Cory + TamIt
            ' The total uses plain ToString, not My_Formati as on the quote.
            ev.Graphics.DrawString(Left("Total Pedido " + Mone.ToString + " " + montoApagar1.ToString, tamL), Texto, Brushes.Black, 0, Cory)
            Cory = Cory + TamIt
            ' The underscores leave a blank to fill in by hand; Left keeps the line within tamL.
            ev.Graphics.DrawString(Left("Costo del Despacho " + Mone.ToString + StrDup(tamL - 24, "_"), tamL), Texto, Brushes.Black, 0, Cory)
            Cory = Cory + TamIt
            ev.Graphics.DrawString(Left("Despachado por: " + res3(3).ToUpper, tamL), Texto, Brushes.Black, 0, Cory)
            Cory = Cory + TamIt
            Cory = Cory + (4 * TamIt)
            ev.Graphics.DrawString("-", Texto, Brushes.Black, 0, Cory)
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            ' The cursor is left at one line height; both print functions set it back to 20 before
            ' their next job.
            Cory = TamIt
            ev.HasMorePages = False
        End If
    End Sub


    ''' <summary>
    ''' Prints a tip receipt: nmeson becomes the recipient text, ndoc the document number and
    ''' Totalpropina the amount, stored in the same shared fields the delivery slip uses. Returns
    ''' False if anything in the Try throws.
    ''' </summary>
    Public Function PropinaPrint(ByVal ImpresoraAsignada As String, ByVal nmeson As String, ByVal Totalpropina As Double, ByVal fechaemite As String, ByVal ndoc As String) As Boolean
        '' Inicio de codigo de la impresión del ticket
        ItemsImpresos = 0
        ItemsActuales = 0
        CorX = 0
        Cory = 20
        FechaEmite1.Length = 0
        FechaEmite1.Append(fechaemite)
        mensajeNuevo1.Length = 0
        mensajeNuevo1.Append(nmeson)
        cajasbulticos1.Length = 0
        cajasbulticos1.Append(ndoc)
        montoApagar1 = Totalpropina
        Dim pr As New Printing.PrintDocument
        ControladorImpresion.Usar(pr)
        Try
            AddHandler pr.PrintPage, AddressOf Propina_PRT
            If ValPrinter(ImpresoraAsignada) Then
                pr.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada
            End If
            pr.Print()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function


    ''' <summary>
    ''' PrintPage handler for the tip receipt: a fixed sequence of single lines cut to tamL and
    ''' spaced 15 units apart, with no item grid.
    ''' </summary>
    Private Sub Propina_PRT(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim format As New StringFormat(StringFormatFlags.NoClip)
        Dim Texto As New Font("Consolas", 8, FontStyle.Regular)
        Dim tamL As Int16 = 40
        Dim TamIt As Integer = 15
        If tipoTicket = 0 Then
            tamL = 40
        ElseIf tipoTicket = 1 Then
            tamL = 32
        End If
        ev.Graphics.DrawString(Left("[:: RECIBI UNA PROPINA ::]", tamL), Texto, Brushes.Black, 0, Cory)
        Cory = Cory + TamIt
        ev.Graphics.DrawString(StrDup(tamL, "-"), Texto, Brushes.Black, 0, Cory)
        Cory = Cory + TamIt
        ev.Graphics.DrawString(Left(" Fecha: " + FechaEmite1.ToString, tamL), Texto, Brushes.Black, 0, Cory)
        Cory = Cory + TamIt
        ev.Graphics.DrawString(Left("  Hora: " + main.lblhora.Text, tamL), Texto, Brushes.Black, 0, Cory)
        Cory = Cory + TamIt
        ev.Graphics.DrawString(Left("Recibe: " + mensajeNuevo1.ToString, tamL), Texto, Brushes.Black, 0, Cory)
        Cory = Cory + TamIt
        ev.Graphics.DrawString(Left("Total Propina " + Mone.ToString + " " + montoApagar1.ToString, tamL), Texto, Brushes.Black, 0, Cory)
        Cory = Cory + TamIt
        ev.Graphics.DrawString(Left("Por documento # " + cajasbulticos1.ToString, tamL), Texto, Brushes.Black, 0, Cory)
        Cory = Cory + TamIt
        ' Four blank lines before a final dash leave room below the text, as in the other tickets.
        Cory = Cory + (4 * TamIt)
        ev.Graphics.DrawString("-", Texto, Brushes.Black, 0, Cory)
        ItemsImpresos = 0
        ItemsActuales = 0
        CorX = 0
        Cory = TamIt
        ev.HasMorePages = False
    End Sub

End Class
