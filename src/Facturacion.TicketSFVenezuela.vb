' Draws one receipt-style ticket (an invoice, credit note or debit note) onto a print page as
' fixed-width text, laid out in columns by padding and trimming strings. A single running vertical
' offset, Cory, advances by ItemP after each printed row, passing from the header through customer
' data, item rows, totals and messages. Item rows are read from the objtt grid, starting at the
' shared ItemsImpresos counter and running through maximoTotal. The counters and offsets are
' class-level state, so they are reset at the end for the next print job. The handler always ends
' the document on this one page.
Imports System
Imports System.Text
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Data.SqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Drawing.Printing
Imports System.Convert

Partial Public Class Facturacion

    Private Sub FlegalTicket_SF_VE(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim strFormat As StringFormat
        ' NoClip lets text run past its layout box instead of being cut off at the edge of the
        ' drawing area.
        strFormat = New StringFormat(StringFormatFlags.NoClip)
        Dim Letra As System.Drawing.Font
        Letra = New System.Drawing.Font("Consolas", 8, FontStyle.Regular)
        ' Line width in characters. Every column layout below is derived from it, so the padded
        ' pieces of each row add up to exactly max.
        Dim max As Short = 40 'largo de caracteres
        ' Vertical step, in page units, between one printed row and the next.
        Dim ItemP As Integer = 15 'espacio entre renglones
        Dim descripcionP As String

        'Separa impuestos
        Dim sEstado As String() = Nothing
        Dim sEstado2 As String() = Nothing
        Dim sEstado3 As String() = Nothing

        Dim prefijo As String

        ' Even ticket types print 40 columns and odd types print 30. Any value outside 0 to 5
        ' keeps the default of 40.
        Select Case tipoTicket
            Case 0 : max = 40
            Case 1 : max = 30
            Case 2 : max = 40
            Case 3 : max = 30
            Case 4 : max = 40
            Case 5 : max = 30
        End Select
        ' Top margin is the template's t1 value times 20, so t1 = 2 starts printing 40 units down
        ' the page.
        Cory = Convert.ToInt32(plantilla.t1.Value) * 20
        CorX = 0
        If plantilla.chktitulo.CheckState = CheckState.Checked Then
            ' TituloFacturaTicket draws the optional title block and returns the offset at which
            ' printing continues.
            Cory = TituloFacturaTicket(ev, Cory, CorX, max, ItemP)
        End If
        Cory = Cory + ItemP
        ' This line is drawn whether or not mensajeNuevo1 is empty. The same text is printed again
        ' after the customer block when it is non-empty.
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(mensajeNuevo1.ToString(), max), Letra, Brushes.Black, 0, Cory)
        If plantilla.Chkserie.CheckState = CheckState.Checked Then
            Cory = Cory + ItemP
            ev.Graphics.DrawString("      Serie " & plantilla.txtserie.Text.ToUpper, Letra, Brushes.Black, 0, Cory)
        End If
        ' The prefix stays empty unless the template enables it. It is placed directly before the
        ' document number with no separator.
        prefijo = ""
        If plantilla.chkprefijo.CheckState = CheckState.Checked Then
            prefijo = plantilla.txtprefijo.Text
        End If
        ' Types 2/3 are credit notes and 4/5 are debit notes. Every other type prints as an
        ' invoice, labelled with DocSTR and numbered with NFacturaGeneral. The number line only
        ' appears when chkblack is checked.
        If tipoTicket = 2 Or tipoTicket = 3 Then
            If plantilla.chkblack.CheckState = CheckState.Checked Then
                Cory = Cory + ItemP
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("  Nota de Crédito # " & prefijo & NCreditoGeneral, max), Letra, Brushes.Black, 0, Cory)
            End If
        ElseIf tipoTicket = 4 Or tipoTicket = 5 Then
            If plantilla.chkblack.CheckState = CheckState.Checked Then
                Cory = Cory + ItemP
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("  Nota de Débito # " & prefijo & NDebitogeneral, max), Letra, Brushes.Black, 0, Cory)
            End If
        Else
            If plantilla.chkblack.CheckState = CheckState.Checked Then
                Cory = Cory + ItemP
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("  " & DocSTR.ToString & " " & prefijo & NFacturaGeneral, max), Letra, Brushes.Black, 0, Cory)
            End If
        End If
        Cory = Cory + ItemP
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("  Fecha: " & FechaEmite1.ToString(), max), Letra, Brushes.Black, 0, Cory)
        Cory = Cory + ItemP
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("  Hora: " & HoraEmite1.ToString(), max), Letra, Brushes.Black, 0, Cory)
        Cory = Cory + ItemP
        ' Notes print the linked invoice number and its date on two rows. These rows are not cut
        ' to max, so a long value can overflow the paper width.
        If tipoTicket = 2 Or tipoTicket = 3 Then
            ev.Graphics.DrawString("  Vinculada a la Factura # " & NdocAfectado1.ToString(), Letra, Brushes.Black, 0, Cory)
            Cory = Cory + ItemP
            ev.Graphics.DrawString("  De Fecha " & FechaAfecta1.ToString(), Letra, Brushes.Black, 0, Cory)
        ElseIf tipoTicket = 4 Or tipoTicket = 5 Then
            ev.Graphics.DrawString("  Vinculada a la Factura # " & NdocAfectado1.ToString(), Letra, Brushes.Black, 0, Cory)
            Cory = Cory + ItemP
            ev.Graphics.DrawString("  De Fecha " & FechaAfecta1.ToString(), Letra, Brushes.Black, 0, Cory)
        Else
            ' For invoices, Cond_pago1 chooses between credit terms, which show the due date, and
            ' a plain cash sale.
            If Cond_pago1 Then
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("  CREDITO - Vence: " & FechaVence1.ToString(), max), Letra, Brushes.Black, 0, Cory)
            Else
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("  CONTADO", max), Letra, Brushes.Black, 0, Cory)
            End If
        End If
        ' The extra 3 units leave a small gap before the customer block.
        Cory = Cory + ItemP + 3
        'Datos del Cliente
        If clinti1.ToString() <> Nothing Then
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(ClienteSTR.ToString(), max), Letra, Brushes.Black, 0, Cory)
            Cory = Cory + ItemP
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(clinti1.ToString().ToUpper(), max), Letra, Brushes.Black, 0, Cory)
            Cory = Cory + ItemP
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(IDpais.ToString() & " " & cii1.ToString().ToUpper(), max), Letra, Brushes.Black, 0, Cory)
            Cory = Cory + ItemP
            If diri1.ToString() <> Nothing Then
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("DIRECCION: " & diri1.ToString(), max), Letra, Brushes.Black, 0, Cory)
                Cory = Cory + ItemP
                ' The first address row holds "DIRECCION: " (11 chars) plus max - 11 address
                ' characters. With max 40 that is 29 characters, so the continuation starts at
                ' character 30 (max - 10). Anything beyond 69 characters is dropped.
                If Len(diri1.ToString()) > max - 11 Then
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Mid(diri1.ToString(), max - 10, max), Letra, Brushes.Black, 0, Cory)
                    Cory = Cory + ItemP
                End If
            End If
            If tili1.ToString() <> Nothing Then
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("TELEFONO: " & tili1.ToString(), max), Letra, Brushes.Black, 0, Cory)
                Cory = Cory + ItemP
            End If
            '#Mensaje
        End If 'Datos del Cliente'

        If mensajeNuevo1.ToString() <> Nothing Then
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(mensajeNuevo1.ToString(), max), Letra, Brushes.Black, 0, Cory)
            ' This advance uses the font's measured height plus 2 rather than ItemP, so the
            ' spacing here differs slightly from the other rows.
            Cory = Cory + (Letra.GetHeight(ev.Graphics) + 2)
        End If
        ' And evaluates both sides, so Vendedor1 is converted even when the seller option is off.
        If Vendedor1.ToString() <> Nothing And plantilla.chkvended.CheckState = CheckState.Checked Then
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Mesonero: " & Vendedor1.ToString().ToUpper(), max), Letra, Brushes.Black, 0, Cory)
            Cory = Cory + ItemP
        End If

        ev.Graphics.DrawString(Microsoft.VisualBasic.StrDup(max, "-"), Letra, Brushes.Black, 0, Cory)
        Cory = Cory + ItemP
        'Encabezada de Tabla
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("DESCRIPCION " & Microsoft.VisualBasic.Space(max - 7), max - 7) & "PRECIOS", Letra, Brushes.Black, 0, Cory)
        Cory = Cory + ItemP
        ev.Graphics.DrawString(Microsoft.VisualBasic.StrDup(max, "-"), Letra, Brushes.Black, 0, Cory)
        Cory = Cory + ItemP
        ' Both bounds are inclusive, so maximoTotal is the index of the last grid row to print.
        ' Printing resumes from wherever ItemsImpresos currently stands.
        While ItemsImpresos <= maximoTotal
            'productos
            descripcionP = objtt.Item(1, ItemsImpresos).Value & "-" & objtt.Item(2, ItemsImpresos).Value
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(objtt.Item(0, ItemsImpresos).Value & " X " & Mone.ToString() & " " & objtt.Item(3, ItemsImpresos).Value & " C/U", max), Letra, Brushes.Black, 0, Cory)
            Cory = Cory + ItemP
            ' The description is padded or cut to max - 13 chars, followed by a space and the
            ' amount right-aligned in 12 chars. With max 40 that gives 27 + 1 + 12 = 40.
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(descripcionP.ToUpper & Microsoft.VisualBasic.Space(max - 13), max - 13) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(12) & objtt.Item(4, ItemsImpresos).Value, 12), Letra, Brushes.Black, 0, Cory)

            ' Longer descriptions wrap once. A 35-character description prints characters 1-27 on
            ' the first row and 28-35 on the next, because Mid starts at max - 12.
            If descripcionP.Length > max - 13 Then
                Cory = Cory + ItemP
                ev.Graphics.DrawString(Microsoft.VisualBasic.Mid(descripcionP, max - 12, max), Letra, Brushes.Black, 0, Cory)
            End If
            Cory = Cory + ItemP

            'Linea de Serial
            If CStr(objtt.Item(12, ItemsImpresos).Value) <> "" Then
                sEstado = Split(objtt.Item(12, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " & Microsoft.VisualBasic.Left(sEstado(1), 40), Letra, Brushes.Black, 0, Cory)
                Cory = Cory + ItemP
            End If
            If CStr(objtt.Item(13, ItemsImpresos).Value) <> "" Then
                sEstado2 = Split(objtt.Item(13, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " & Microsoft.VisualBasic.Left(sEstado2(1), 40), Letra, Brushes.Black, 0, Cory)
                Cory = Cory + ItemP
            End If
            If CStr(objtt.Item(14, ItemsImpresos).Value) <> "" Then
                sEstado3 = Split(objtt.Item(14, ItemsImpresos).Value, "|")
                ev.Graphics.DrawString("*** " & Microsoft.VisualBasic.Left(sEstado3(1), 40), Letra, Brushes.Black, 0, Cory)
                Cory = Cory + ItemP
            End If
            '#Serial
            ItemsImpresos += 1
            ItemsActuales += 1
        End While
        ' When the loop above finishes, ItemsImpresos has gone past maximoTotal, so the totals
        ' block follows directly after the item rows.
        If ItemsImpresos >= maximoTotal Then
            ev.Graphics.DrawString(Microsoft.VisualBasic.StrDup(max, "-"), Letra, Brushes.Black, 0, Cory)
            Cory = Cory + ItemP
            ' Total rows use a label padded to max - 15 and a value right-aligned in 15
            ' characters. That makes 25 + 15 with max 40, or 15 + 15 with max 30. Values are
            ' formatted by My_Formati using decTot.
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" SUB TOTAL " & Microsoft.VisualBasic.Space(max - 15), max - 15) & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(15) & My_Formati(montoSub, decTot, 1), 15), Letra, Brushes.Black, 0, Cory)
            Cory = Cory + ItemP
            ' Discount and surcharge rows appear only when their amounts are positive. Each label
            ' shows its percentage next to it.
            If Tot_Desc1 > 0 Then
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("  DESCUENTOS " & prdes1 & " % " & Microsoft.VisualBasic.Space(max - 15), max - 15) & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(15) & My_Formati(Tot_Desc1, decTot, 1), 15), Letra, Brushes.Black, 0, Cory)
                Cory = Cory + ItemP
            End If
            If Tot_Recargo1 > 0 Then
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("  RECARGOS " & prRec1 & " % " & Microsoft.VisualBasic.Space(max - 15), max - 15) & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(15) & My_Formati(Tot_Recargo1, decTot, 1), 15), Letra, Brushes.Black, 0, Cory)
                Cory = Cory + ItemP
            End If
            If be > 0 Then
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" TOTAL EXENTO " & Microsoft.VisualBasic.Space(max - 15), max - 15) & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(15) & My_Formati(be, decTot, 1), 15), Letra, Brushes.Black, 0, Cory)
                Cory = Cory + ItemP
            End If
            ' Each of the three rate slots prints only when its tax amount is positive. The slot
            ' prints a taxable base row (b1/b2/b3) followed by the tax row labelled with IVApais
            ' and the rate.
            If i1 > 0 Then
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" BASE IMPONIBLE " & Iva1 & " % " & Microsoft.VisualBasic.Space(max - 15), max - 15) & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(15) & My_Formati(b1, decTot, 1), 15), Letra, Brushes.Black, 0, Cory)
                Cory = Cory + ItemP

                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" " & IVApais.ToString() & " " & Iva1 & " % " & Microsoft.VisualBasic.Space(max - 15), max - 15) & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(15) & My_Formati(i1, decTot, 1), 15), Letra, Brushes.Black, 0, Cory)
                Cory = Cory + ItemP
            End If
            If i2 > 0 Then
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" BASE IMPONIBLE " & Iva2 & " % " & Microsoft.VisualBasic.Space(max - 15), max - 15) & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(15) & My_Formati(b2, decTot, 1), 15), Letra, Brushes.Black, 0, Cory)
                Cory = Cory + ItemP

                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" " & IVApais.ToString() & " " & Iva2 & " % " & Microsoft.VisualBasic.Space(max - 15), max - 15) & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(15) & My_Formati(i2, decTot, 1), 15), Letra, Brushes.Black, 0, Cory)
                Cory = Cory + ItemP
            End If
            If i3 > 0 Then
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" BASE IMPONIBLE " & Iva3 & " % " & Microsoft.VisualBasic.Space(max - 15), max - 15) & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(15) & My_Formati(b3, decTot, 1), 15), Letra, Brushes.Black, 0, Cory)
                Cory = Cory + ItemP

                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" " & IVApais.ToString() & " " & Iva3 & " % " & Microsoft.VisualBasic.Space(max - 15), max - 15) & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(15) & My_Formati(i3, decTot, 1), 15), Letra, Brushes.Black, 0, Cory)
                Cory = Cory + ItemP
            End If
            If i4 > 0 Then
                ' The extra tax's rate is right-aligned in a 4-character field, which keeps the
                ' percent sign in a fixed column.
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" " & OtrImpuesto.ToString() & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(4) & Iva4, 4) & " % " & Microsoft.VisualBasic.Space(max - 15), max - 15) & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(15) & My_Formati(i4, decTot, 1), 15), Letra, Brushes.Black, 0, Cory)
                Cory = Cory + ItemP
            End If
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(" TOTAL    " & Microsoft.VisualBasic.Space(max - 15), max - 15) & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(15) & My_Formati(montoApagar1, decTot, 1), 15), Letra, Brushes.Black, 0, Cory)
            Cory = Cory + ItemP

            ev.Graphics.DrawString(Microsoft.VisualBasic.StrDup(max, "*"), Letra, Brushes.Black, 0, Cory)
            Cory = Cory + ItemP
            If plantilla.chktotal.CheckState = CheckState.Checked Then
                ' The total is repeated after the currency name, using whatever Num2Text returns
                ' for montoApagar1.
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Son " & Mone.ToString() & " " & Num2Text(montoApagar1), max), Letra, Brushes.Black, 0, Cory)
                Cory = Cory + ItemP
            End If
            If plantilla.chkmedios.CheckState = CheckState.Checked Then
                ' The payment breakdown is printed only for eTipoDoc 0. It uses a smaller bold
                ' font, which the Using block disposes straight away.
                If eTipoDoc = 0 Then
                    Using letraPago As New System.Drawing.Font("Arial", 6, FontStyle.Bold)
                        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Pagado en: " & MontosPagos1.ToString(), max), letraPago, Brushes.Black, 0, Cory)
                    End Using
                    Cory = Cory + ItemP
                End If
            End If
            'New modifications
            If Not FisMsgDynamic.ToString() = Nothing Then
                Cory = Cory + ItemP
                Letra.Dispose()
                Letra = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
                ev.Graphics.DrawString(FisMsgDynamic.ToString(), Letra, Brushes.Black, 0, Cory)
                Cory = Cory + ItemP
            End If
            'End modif
            '#Mensaje Fiscal
            If mensajeFac.ToString() <> "" Then
                ' The first max characters of the fiscal message go on this row. The loop below
                ' continues from character max + 1.
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(mensajeFac.ToString(), max), Letra, Brushes.Black, 0, Cory)
                Cory = Cory + ItemP
                If mensajeFac.ToString().Length > max Then
                    Dim l As Integer = max + 1
                    Dim band As Integer
                    Dim char1 As Integer
                    Dim car As Integer
                    Dim inicio As Integer = max + 1
                    char1 = mensajeFac.ToString().Length
                    ' Prints the rest of the message in chunks of max characters, each starting
                    ' where the last ended. With max 40 and a 100-character message, the first
                    ' line shows 1-40, then this loop prints 41-80 when car reaches max - 1 and 81-100
                    ' when l reaches the last character.
                    While l <= char1
                        If car = max - 1 Or l = mensajeFac.ToString().Length Then
                            band = 1
                            car = 0
                        Else
                            car = car + 1
                        End If
                        ' band marks that a full chunk, or the tail of the message, has been
                        ' reached. It is cleared again as soon as that chunk has been drawn.
                        If band = 1 Then
                            ev.Graphics.DrawString(Microsoft.VisualBasic.Mid(mensajeFac.ToString(), inicio, max), Letra, Brushes.Black, 0, Cory)
                            Cory = Cory + ItemP
                            inicio = inicio + max
                            band = 0
                        End If
                        l += 1
                    End While
                End If
            End If
            ' Bottom margin is the template's t4 value in rows plus 1 unit. A dash is drawn at
            ' that point so the printed content reaches that far down the page.
            Cory = CInt(Cory + Microsoft.VisualBasic.Val(plantilla.t4.Value) * ItemP + 1)
            ev.Graphics.DrawString("-", Letra, Brushes.Black, 0, Cory)
            ' The shared counters and offsets are reset so the next print starts again from the
            ' first item and the top of the page. HasMorePages is False, so the whole ticket goes
            ' onto this single page however long it is.
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            Cory = ItemP
            ev.HasMorePages = False
        End If
        ' This releases whichever font Letra holds at this point: Consolas, or the Arial font
        ' swapped in for the dynamic fiscal message.
        Letra.Dispose()
    End Sub
End Class
