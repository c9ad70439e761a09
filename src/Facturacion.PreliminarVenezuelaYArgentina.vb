' Two PrintPage handlers of Facturacion draw a receipt-width ticket marked "No valido como
' factura" on a single page: header, one line per row of objtt, totals and an optional free-text
' message. Both read data already held in class fields and move the shared vertical cursor Cory
' down by salto pixels after each printed line. Rows are drawn from ItemsImpresos through
' maximoTotal. Afterwards ItemsImpresos, ItemsActuales, CorX and Cory are reset and HasMorePages
' is set to False, so the next print starts at the top. The Venezuelan variant prints totals taken
' from class fields, while the Argentine one recomputes each tax-inclusive price and sums its own
' subtotal.
#Region "Imports"
Imports MySql.Data.MySqlClient
Imports System
Imports System.IO.Ports
Imports TfhkaNet.IF

#End Region

Partial Public Class Facturacion


    ''' <summary>
    ''' Draws the Venezuelan ticket. When supersquiba is False it prints a quote with a price column
    ''' and a totals block; when True it prints an account detail with descriptions only.
    ''' </summary>
    Private Sub PreliminarTicket_VE(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim letra As New System.Drawing.StringFormat(Drawing.StringFormatFlags.NoClip)
        Dim tFont As New System.Drawing.Font("Consolas", 8, FontStyle.Regular)
        ' Ancho is the line width in characters of the monospace font. tipoTicket 0 gives 40 and 1
        ' gives 32; any other value keeps the default of 40.
        Dim Ancho As Short = 40
        Dim salto As Integer = 15
        '40 caracteres
        If tipoTicket = 0 Then
            Ancho = 40
        ElseIf tipoTicket = 1 Then
            Ancho = 32
        End If

        'Imprimir la cebecera
        ev.Graphics.DrawString(Left(NombreEmpresa.ToString, Ancho), tFont, Brushes.Blue, 0, Cory)
        Cory += salto

        ev.Graphics.DrawString(Left(IDpais.ToString & ": " & RifEmpresa.ToString, Ancho), tFont, Brushes.Black, 0, Cory)
        Cory += salto


        ev.Graphics.DrawString(Left(DirEmpresa.ToString, Ancho), tFont, Brushes.Black, 0, Cory)
        Cory += salto

        ' The address can spill onto a second line. Mid takes the next Ancho characters, so a
        ' 50-character address at Ancho 40 prints characters 1–40 and then 41–50. Anything past
        ' 2×Ancho is not printed.
        If DirEmpresa.ToString.Length > Ancho Then
            ev.Graphics.DrawString(Mid(DirEmpresa.ToString, Ancho + 1, Ancho), tFont, Brushes.Black, 0, Cory)
            Cory += salto
        End If

        ev.Graphics.DrawString(Left(TelEmpresa.ToString, Ancho), tFont, Brushes.Black, 0, Cory)
        Cory += salto

        ev.Graphics.DrawString(Left(mensajeOtro.ToString, Ancho), tFont, Brushes.Black, 0, Cory)
        Cory += salto
        If MensajeFiscaltodo.ToString.Length > 0 Then
            ev.Graphics.DrawString(Left(MensajeFiscaltodo.ToString, Ancho), tFont, Brushes.Black, 0, Cory)
            Cory += salto
        End If

        'Imprimir el header
        ev.Graphics.DrawString(Left(" Numero de Secuencia # " & NlocalDoc1, Ancho), tFont, Brushes.Black, 0, Cory)
        Cory += salto

        ev.Graphics.DrawString(Left(" Fecha: " & FechaEmite1.ToString, Ancho), tFont, Brushes.Black, 0, Cory)
        Cory += salto


        ' TimeOfDay is the clock at the moment the page is rendered, not a time stored with
        ' FechaEmite1.
        ev.Graphics.DrawString(Left("  Hora: " & (Format(TimeOfDay, "hh:mm tt")), Ancho), tFont, Brushes.Black, 0, Cory)
        Cory += salto

        ev.Graphics.DrawString(Left(" " & mensajeNuevo1.ToString, Ancho), tFont, Brushes.Black, 0, Cory)
        Cory += salto

        ev.Graphics.DrawString(StrDup(Ancho, "-"), tFont, Brushes.Black, 0, Cory)
        Cory += salto
        If supersquiba = False Then
            ev.Graphics.DrawString(Left("  *  P R E S U P U E S T O   *  ", Ancho), tFont, Brushes.Black, 0, Cory)
        Else
            ev.Graphics.DrawString(Left("DETALLE DE CUENTA ", Ancho), tFont, Brushes.Black, 0, Cory)
        End If

        Cory += salto
        ev.Graphics.DrawString(StrDup(Ancho, "-"), tFont, Brushes.Black, 0, Cory)
        Cory += salto

        'Empecemos con el cuerpo. 
        'Dibujaremos las líneas hasta que llegemos al final (maximoTotal)         
        Dim Array() As String
        Dim Array1() As String
        Dim Array2() As String
        ' The bound is inclusive, so the row at index maximoTotal is drawn too. The loop starts
        ' from whatever ItemsImpresos holds, which is 0 after a completed print.
        Do While ItemsImpresos <= maximoTotal
            If supersquiba = False Then
                'se division cantidad / descripcion
                ev.Graphics.DrawString(Left(CStr(objtt.Item(0, ItemsImpresos).Value & "-" & objtt.Item(2, ItemsImpresos).Value & Space(Ancho - 14)), Ancho - 14) & Right(CStr(Space(14) & objtt.Item(4, ItemsImpresos).Value), 14), tFont, Brushes.Black, 0, Cory)
            Else
                ev.Graphics.DrawString(Left(CStr(objtt.Item(0, ItemsImpresos).Value & "-" & objtt.Item(2, ItemsImpresos).Value & Space(Ancho - 14)), Ancho), tFont, Brushes.Black, 0, Cory)
            End If


            Cory += salto

            ' Columns 12–14 hold optional extra lines. A non-empty value must contain at least one
            ' "|", because only the second "|"-separated field is printed.
            If objtt.Item(12, ItemsImpresos).Value <> "" Then
                Array = Split(objtt.Item(12, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " & Left(Array(1), 40), tFont, Brushes.Black, 0, Cory)
                Cory += salto
            End If
            If objtt.Item(13, ItemsImpresos).Value <> "" Then
                Array1 = Split(objtt.Item(13, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " & Left(Array1(1), 40), tFont, Brushes.Black, 0, Cory)
                Cory += salto
            End If
            If objtt.Item(14, ItemsImpresos).Value <> "" Then
                Array2 = Split(objtt.Item(14, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " & Left(Array2(1), 40), tFont, Brushes.Black, 0, Cory)
                Cory += salto
            End If


            'Pasamos a la siguiente línea. 
            ItemsImpresos += 1
            ItemsActuales += 1
        Loop

        ' The loop exits only once ItemsImpresos is past maximoTotal, so this closing block runs
        ' every time the loop finishes.
        If ItemsImpresos >= maximoTotal Then
            ev.Graphics.DrawString(StrDup(Ancho, "-"), tFont, Brushes.Black, 0, Cory)
            Cory += salto
            If supersquiba = False Then
                ' montoSub and i1 are each rounded to decRen places before being added. The total
                ' is then formatted with decTot places into a right-aligned 16-character column,
                ' beside a 24-character label at Ancho 40.
                ev.Graphics.DrawString(Left(" SUB TOTAL " & Space(Ancho - 16), Ancho - 16) & Right(Space(16) & My_Formati(Math.Round(montoSub, decRen) + Math.Round(i1, decRen), decTot, 1), 16), tFont, Brushes.Black, 0, Cory)
                Cory += salto
                ev.Graphics.DrawString(Left(" DESCUENTO " & prdes1 & " % " & Space(Ancho - 16), Ancho - 16) & Right(Space(16) & My_Formati(Tot_Desc1, decTot, 1), 16), tFont, Brushes.Black, 0, Cory)
                Cory += salto
                ev.Graphics.DrawString(Left(" SERVICIO " & prRec1 & " % " & Space(Ancho - 16), Ancho - 16) & Right(Space(16) & My_Formati(Tot_Recargo1, decTot, 1), 16), tFont, Brushes.Black, 0, Cory)
                Cory += salto

                If i4 > 0 Then
                    ' The extra tax line appears only when i4 is positive.
                    ev.Graphics.DrawString(Left(OtrImpuesto.ToString & Iva4 & " % " & Space(Ancho - 16), Ancho - 16) & Right(Space(16) & My_Formati(i4, decTot, 1), 16), tFont, Brushes.Black, 0, Cory)
                    Cory += salto
                End If


                ev.Graphics.DrawString(Left(" TOTAL " & Space(Ancho - 16), Ancho - 16) & Right(Space(16) & My_Formati(montoApagar1, decTot, 1), 16), tFont, Brushes.Black, 0, Cory)
                Cory += salto
                ev.Graphics.DrawString(StrDup(Ancho, "-"), tFont, Brushes.Black, 0, Cory)
                Cory += salto

                ev.Graphics.DrawString(Left(" No valido como factura ", Ancho), tFont, Brushes.Black, 0, Cory)
                Cory += salto


                ev.Graphics.DrawString(Left(" Cliente " & StrDup(Ancho - 8, "-"), Ancho), tFont, Brushes.Black, 0, Cory)
                Cory += salto

                ' Left trims the ID label plus underscores back to Ancho, leaving a blank line for
                ' the customer to write on.
                ev.Graphics.DrawString(Left(" " & IDpais.ToString & " " & StrDup(Ancho - IDpais.Length + 2, "_"), Ancho), tFont, Brushes.Black, 0, Cory)
                Cory += salto
            End If

            If mensajePre.Length > 1 Then

                Dim contador As Integer
                Dim numero_lineas As Integer

                ' Estimates how many lines mensajePre needs at Ancho characters per line. A line
                ' is counted each time contador reaches Ancho, and one more at the end of the
                ' text; one further line is then added. For example, 85 characters at Ancho 40
                ' count lines at i=40, i=81 and i=85, and the extra one makes 4.
                For i = 0 To Len(mensajePre.ToString)
                    If contador = Ancho Or i = mensajePre.Length Then
                        numero_lineas += 1
                        contador = 0
                    Else
                        'es una letra cualquiera
                        contador += 1
                    End If
                Next i

                numero_lineas += 1

                Dim porimprimir As String
                Dim rectangulo As Rectangle
                ' The message is drawn in Arial 9, so the current font is disposed and replaced.
                ' The Dispose at the end of the method then releases whichever font is current.
                tFont.Dispose()
                tFont = New System.Drawing.Font("Arial", 9, FontStyle.Regular)

                porimprimir = mensajePre.ToString
                ' The message is wrapped inside a 255-pixel-wide box whose height is the estimated
                ' line count times the Arial line height. Cory then moves past that height.
                rectangulo = New Rectangle(CorX, Cory, 255, numero_lineas * tFont.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(porimprimir, tFont, Brushes.Black, rectangulo, letra)
                Cory += numero_lineas * tFont.GetHeight(ev.Graphics)
            End If
            Cory += salto * 4
            ' Four blank line steps followed by a lone dash leave a margin at the bottom of the
            ' ticket.
            ev.Graphics.DrawString("-", tFont, Brushes.Black, 0, Cory)
            ItemsImpresos = 0
            ItemsActuales = 0

            CorX = 0
            ' Cory restarts at salto, not 0, which matches the top offset for the next print.
            Cory = salto
            ev.HasMorePages = False

        End If

        tFont.Dispose()
        letra.Dispose()
    End Sub

    ''' <summary>
    ''' Draws the Argentine ticket: a shorter header, item prices that include tax, and a subtotal
    ''' and discount computed from those prices.
    ''' </summary>
    Private Sub PreliminarTicket_ARG(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim letra As New System.Drawing.StringFormat(Drawing.StringFormatFlags.NoClip)
        Dim tFont As New System.Drawing.Font("Consolas", 8, FontStyle.Regular)
        Dim Ancho As Short = 40
        Dim salto As Integer = 15
        '40 caracteres
        If tipoTicket = 0 Then
            Ancho = 40
        ElseIf tipoTicket = 1 Then
            Ancho = 32
        End If

        'Imprimir la cebecera
        ev.Graphics.DrawString(Left(fantasia.ToString, Ancho), tFont, Brushes.Black, 0, Cory)
        Cory += salto

        ev.Graphics.DrawString(Left(" Fecha: " & FechaEmite1.ToString, Ancho), tFont, Brushes.Black, 0, Cory)
        Cory += salto


        ev.Graphics.DrawString(Left("  Hora: " & (Format(TimeOfDay, "hh:mm tt")), Ancho), tFont, Brushes.Black, 0, Cory)
        Cory += salto

        ev.Graphics.DrawString(Left(" " & mensajeNuevo1.ToString, Ancho), tFont, Brushes.Black, 0, Cory)
        Cory += salto

        ev.Graphics.DrawString(StrDup(Ancho, "-"), tFont, Brushes.Black, 0, Cory)
        Cory += salto

        ' ppp sums the formatted per-item prices, so the subtotal equals the total of the prices
        ' shown on the ticket.
        Dim ppp As Double = 0

        Do While ItemsImpresos <= maximoTotal

            Dim Monto_item As Double = 0.0
            Dim precio1 As Double
            precio1 = 0
            Dim precio2 As String
            precio1 = CDbl(objtt.Item(4, ItemsImpresos).Value)
            ' Column 5 selects the rate. "IVA1", "IVA2" and "IVA3" use Iva1–Iva3 as percentages,
            ' and any other value adds no tax. For example, a price of 100 tagged IVA1 with Iva1 =
            ' 21 gives a tax of 21 and a printed price of 121 formatted with decRen places.
            If objtt.Item(5, ItemsImpresos).Value = "IVA1" Then
                Monto_item = precio1 * Iva1 / 100
            ElseIf objtt.Item(5, ItemsImpresos).Value = "IVA2" Then
                Monto_item = precio1 * Iva2 / 100
            ElseIf objtt.Item(5, ItemsImpresos).Value = "IVA3" Then
                Monto_item = precio1 * Iva3 / 100
            End If
            precio2 = My_Formati(precio1 + Monto_item, decRen, 0)
            ' The formatted string is parsed back with CDbl, so the subtotal adds exactly the
            ' figures shown on the item lines.
            ppp += CDbl(precio2)

            'se divide cantidad / descripcion
            ev.Graphics.DrawString(Left(CStr(objtt.Item(0, ItemsImpresos).Value & "-" & objtt.Item(2, ItemsImpresos).Value & Space(Ancho - 14)), Ancho - 14) & Right(CStr(Space(14)) & precio2, 14), tFont, Brushes.Black, 0, Cory)
            Cory += salto

            Dim Array() As String
            Dim Array1() As String
            Dim Array2() As String
            If objtt.Item(12, ItemsImpresos).Value <> "" Then
                Array = Split(objtt.Item(12, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " & Left(Array(1), 40), tFont, Brushes.Black, 0, Cory)
                Cory += salto
            End If
            If objtt.Item(13, ItemsImpresos).Value <> "" Then
                Array1 = Split(objtt.Item(13, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " & Left(Array1(1), 40), tFont, Brushes.Black, 0, Cory)
                Cory += salto
            End If
            If objtt.Item(14, ItemsImpresos).Value <> "" Then
                Array2 = Split(objtt.Item(14, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " & Left(Array2(1), 40), tFont, Brushes.Black, 0, Cory)
                Cory += salto
            End If


            'Pasamos a la siguiente línea. 
            ItemsImpresos += 1
            ItemsActuales += 1
        Loop

        If ItemsImpresos >= maximoTotal Then
            ev.Graphics.DrawString(StrDup(Ancho, "-"), tFont, Brushes.Black, 0, Cory)
            Cory += salto

            ' Unlike the Venezuelan variant, supersquiba does not change the item lines here. It
            ' only hides the totals block and the "No valido" line.
            If supersquiba = False Then


                ev.Graphics.DrawString(Left(" SUB TOTAL " & Space(Ancho - 16), Ancho - 16) & Right(Space(16) & My_Formati(ppp, decTot, 1), 16), tFont, Brushes.Black, 0, Cory)
                Cory += salto

                Dim Tot_DesRec As Double
                ' The discount is computed from the tax-inclusive subtotal: ppp 242 with prdes1 10
                ' gives 24.2.
                Tot_DesRec = ppp * prdes1 / 100
                ev.Graphics.DrawString(Left(" DESCUENTO " & prdes1 & " % " & Space(Ancho - 16), Ancho - 16) & Right(Space(16) & My_Formati(Tot_DesRec, decTot, 1), 16), tFont, Brushes.Black, 0, Cory)
                Cory += salto
                ' TOTAL prints montoApagar1 as held by the class; it is not derived from ppp or
                ' Tot_DesRec in this method.
                ev.Graphics.DrawString(Left(" TOTAL " & Space(Ancho - 16), Ancho - 16) & Right(Space(16) & My_Formati(montoApagar1, decTot, 1), 16), tFont, Brushes.Black, 0, Cory)
                Cory += salto

                ev.Graphics.DrawString(StrDup(Ancho, "-"), tFont, Brushes.Black, 0, Cory)
                Cory += salto

                ev.Graphics.DrawString(Left(" No valido como factura ", Ancho), tFont, Brushes.Black, 0, Cory)
                Cory += salto
            End If

            If mensajePre.Length > 1 Then

                Dim contador As Integer
                Dim numero_lineas As Integer

                ' Uses the same line estimate as the Venezuelan ticket: one line per Ancho
                ' characters, one at the end of the text, and one extra.
                For i = 0 To Len(mensajePre.ToString)
                    If contador = Ancho Or i = mensajePre.Length Then
                        numero_lineas += 1
                        contador = 0
                    Else
                        'es una letra cualquiera
                        contador += 1
                    End If
                Next i

                numero_lineas += 1

                Dim porimprimir As String
                Dim rectangulo As Rectangle
                tFont.Dispose()
                tFont = New System.Drawing.Font("Arial", 9, FontStyle.Regular)

                porimprimir = mensajePre.ToString
                rectangulo = New Rectangle(CorX, Cory, 255, numero_lineas * tFont.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(porimprimir, tFont, Brushes.Black, rectangulo, letra)
                Cory += numero_lineas * tFont.GetHeight(ev.Graphics)
            End If
            Cory += salto * 4
            ev.Graphics.DrawString("-", tFont, Brushes.Black, 0, Cory)
            ' Resetting the shared counters and cursor lets the next print start again from the
            ' first row at the top of the page.
            ItemsImpresos = 0
            ItemsActuales = 0

            CorX = 0
            Cory = salto
            ev.HasMorePages = False

        End If

        tFont.Dispose()
        letra.Dispose()
    End Sub


End Class
