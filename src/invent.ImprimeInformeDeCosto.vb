' Builds and draws a one-page inventory cost report when a print job asks for a page. ImprimeUno
' handles the PrintPage event: it connects, loads every product row, and adds them all into one
' array of running totals with a fixed slot for each figure. It then closes the connection and
' draws the report sections from top to bottom, moving a single y coordinate down the page.
' Movement figures are grouped by unit of measure, with GR and ML values divided by 1000 so they
' join the KG and LIT groups. The handler uses connection objects held by the class, takes the
' page header from Facturacion, and finishes with HasMorePages set to False.
Partial Public Class invent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The signature matches a PrintPage handler. Each call queries the database again and rebuilds
    ''' every total from zero, so a preview followed by a print runs the query twice. Nothing is
    ''' drawn until the whole table has been read and summed.
    ''' </summary>
    Private Sub ImprimeUno(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim yPos As Single, xPos As Single
        Dim sVenta As Double
        Dim Rec As Rectangle
        Dim Fuente_Titulo, FuenteD As Font
        ' Holds the row's pmoneydif value as read by Val. Val gives 0 when the text does not start
        ' with a number.
        Dim TotalMonedaDif As Integer
        ' Total quantity for the current row across all locations. It is overwritten on each row
        ' rather than added to, and is then used to weight the row's cost and price.
        Dim totexis As Double
        Dim fi As Facturacion
        ' Added to MarginBounds.Width to give the right end of the horizontal rules and the x of
        ' the rightmost right-aligned column. With a margin width of 650 that edge sits at 810.
        Const espacio_xx = 160

        ' If the connection cannot be opened, the handler returns with nothing drawn. HasMorePages
        ' keeps its default of False, so the job ends with this page.
        If ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) = False Then
            Exit Sub
        End If

        ' Slots 0 to 80 start at zero. Only some of them are written below; the highest written
        ' slot is 76. Slot 4 is never added to here, so it stays 0 in the sums that read it.
        Dim Msalida(80) As Double
        ' A new DataTable is made on every call, so rows from an earlier print are not counted
        ' twice. The command is bound again to CoN each time before it runs.
        myData = New DataTable
        myCommand.Connection = CoN
        ' All products are read with no filter, so the figures cover the whole catalogue. The sort
        ' order does not change any total, because only sums are printed.
        myCommand.CommandText = "select pcode, pcostosalen, pdescribe, pventa1, pmedida, pexiste, pdeposito1, pdeposito2, pdeposito3, pcomprometido, pproduce, pcostoinventi, pentradasx, psalidasx, pajustadox, ptotalentradas, ptotalsalidas, ptotalajustado, pinventarioinicial, pcosto, pinproduce, ptotinproduce, pproducido, ptotalproducido,pmoneydif FROM productos Order By pdescribe ASC;"

        myAdapter.SelectCommand = myCommand

        Try
            ' Fill runs inside the Try, so a query failure goes to the Catch below, which closes
            ' the connection and reports the error.
            myAdapter.Fill(myData)
            ' With no rows, the connection is closed here because the normal close after the loop
            ' is never reached.
            If (myData.Rows.Count = 0) Then
                MsgBox("¡No existen registros para imprimir este listado")
                CN_Close(CoN)
                Exit Sub
            End If

            ' Each row is added to the all-units totals first, then to exactly one unit-of-measure
            ' group chosen by pmedida.
            For n As Integer = 0 To myData.Rows.Count - 1

                ' Every field passes through Reemplazardecimales before CDbl. A value CDbl cannot
                ' parse throws into the Catch below, and then nothing is printed and the error is
                ' shown in a message.
                Msalida(0) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pexiste").ToString)) 'Existencia Local
                ' Slots 0 to 3 hold the stock summed over every product, one slot per location,
                ' and are printed in that order under the location headers.
                Msalida(1) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pdeposito1").ToString)) 'Deposito 1
                Msalida(2) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pdeposito2").ToString)) 'Deposito 2
                Msalida(3) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pdeposito3").ToString)) 'Deposito 3
                ' Adds zero on every row, so slot 5 stays 0 and adds nothing to the totals printed
                ' later.
                Msalida(5) += CDbl(0) 'Bloqueado
                Msalida(6) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pcomprometido").ToString)) 'Comprometido
                ' Slot 52 is the in-production quantity, printed under "En Producción" and
                ' included in both printed total-stock figures.
                Msalida(52) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pproduce").ToString)) 'en produccion
                ' Adds the same six fields that the all-units slots collect. For example, pexiste
                ' 10, deposits 5, 0 and 2, pproduce 1 and pcomprometido 3 give a totexis of 21.
                totexis = CDbl(Reemplazardecimales(myData.Rows(n).Item("pexiste").ToString)) + _
                        CDbl(Reemplazardecimales(myData.Rows(n).Item("pdeposito1").ToString)) + _
                        CDbl(Reemplazardecimales(myData.Rows(n).Item("pdeposito2").ToString)) + _
                        CDbl(Reemplazardecimales(myData.Rows(n).Item("pdeposito3").ToString)) + _
                        CDbl(Reemplazardecimales(myData.Rows(n).Item("pproduce").ToString)) + _
                        CDbl(Reemplazardecimales(myData.Rows(n).Item("pcomprometido").ToString))


                Msalida(7) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pentradasx").ToString)) 'Entradas x dcto
                Msalida(8) += CDbl(Reemplazardecimales(myData.Rows(n).Item("psalidasx").ToString)) 'Salidas x dcto
                Msalida(9) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pajustadox").ToString)) 'Ajuste x dcto

                Msalida(53) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pproducido").ToString)) 'Producido x dcto
                Msalida(54) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pinproduce").ToString)) 'Entradas por produccion x dcto


                Msalida(10) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotalentradas").ToString)) 'Total entradas 
                Msalida(11) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotalsalidas").ToString)) 'Total salidas 
                Msalida(12) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotalajustado").ToString))  'Total Ajuste 

                Msalida(55) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotalproducido").ToString))  'Total producido
                Msalida(56) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotinproduce").ToString))  'Total entradas por produccion


                ' Slot 13 adds pcostoinventi exactly as stored, without weighting by quantity. It
                ' is printed as "Costo Inicial".
                Msalida(13) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pcostoinventi").ToString)) 'costos iniciales
                ' Stock is weighted by pcostosalen. With totexis 21 and pcostosalen 4.5, this row
                ' adds 94.5 to slot 14, which is printed as "Costo Ponderado Actual".
                Msalida(14) += totexis * CDbl(Reemplazardecimales(myData.Rows(n).Item("pcostosalen").ToString)) 'Costos de salida
                ' Read with Val, not Reemplazardecimales. Any fraction is lost when the value is
                ' stored in the Integer variable.
                TotalMonedaDif = Val(myData.Rows(n).Item("pmoneydif").ToString)
                sVenta = CDbl(Reemplazardecimales(myData.Rows(n).Item("pventa1").ToString))
                ' The sale price is replaced by the value PriceInDifMoneyUP returns for this row's
                ' pmoneydif, before it is multiplied by the stock.
                sVenta = PriceInDifMoneyUP(sVenta, TotalMonedaDif)
                ' Slot 15 is the stock valued at the adjusted price. For example, 21 units at an
                ' adjusted price of 10 add 210. It is printed under "Total a Precio de Venta PVP".
                Msalida(15) += totexis * sVenta 'Total a precio de venta

                ' Slot 16 weights stock by pcosto, the same way slot 14 uses pcostosalen. It is
                ' printed as "Costo Full Actual".
                Msalida(16) += totexis * CDbl(Reemplazardecimales(myData.Rows(n).Item("pcosto").ToString))

                ' pmedida is matched against fixed strings. Any value that matches none of the
                ' branches, including an empty one, falls to the Else branch and is counted in the
                ' UNI group.
                If myData.Rows(n).Item("pmedida").ToString = "KG" Then

                    Msalida(17) += totexis
                    Msalida(22) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pentradasx").ToString))
                    Msalida(23) += CDbl(Reemplazardecimales(myData.Rows(n).Item("psalidasx").ToString))
                    Msalida(24) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pajustadox").ToString))
                    Msalida(57) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pproducido").ToString))
                    Msalida(58) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pinproduce").ToString))
                    Msalida(25) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotalentradas").ToString))
                    Msalida(26) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotalsalidas").ToString))
                    Msalida(27) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotalajustado").ToString))
                    Msalida(59) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotalproducido").ToString))
                    Msalida(60) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotinproduce").ToString))
                ElseIf myData.Rows(n).Item("pmedida").ToString = "GR" Then

                    ' Grams join the KG slots after division by 1000. A product with 2500 GR in
                    ' stock adds 2.5 to slot 17. Every value added in this branch is divided by
                    ' 1000 in the same way.
                    Msalida(17) += totexis / 1000
                    Msalida(22) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pentradasx").ToString)) / 1000
                    Msalida(23) += CDbl(Reemplazardecimales(myData.Rows(n).Item("psalidasx").ToString)) / 1000
                    Msalida(24) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pajustadox").ToString)) / 1000
                    Msalida(57) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pproducido").ToString)) / 1000
                    Msalida(58) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pinproduce").ToString)) / 1000
                    Msalida(25) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotalentradas").ToString)) / 1000
                    Msalida(26) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotalsalidas").ToString)) / 1000
                    Msalida(27) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotalajustado").ToString)) / 1000
                    Msalida(59) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotalproducido").ToString)) / 1000
                    Msalida(60) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotinproduce").ToString)) / 1000


                ElseIf myData.Rows(n).Item("pmedida").ToString = "MTS" Then
                    ' The MTS group uses slot 18 for stock, slots 28 to 33 for document figures
                    ' and slots 61 to 64 for production figures. No other measure adds to these
                    ' slots.
                    Msalida(18) += totexis
                    Msalida(28) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pentradasx").ToString))
                    Msalida(29) += CDbl(Reemplazardecimales(myData.Rows(n).Item("psalidasx").ToString))
                    Msalida(30) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pajustadox").ToString))
                    Msalida(61) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pproducido").ToString))
                    Msalida(62) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pinproduce").ToString))
                    Msalida(31) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotalentradas").ToString))
                    Msalida(32) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotalsalidas").ToString))
                    Msalida(33) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotalajustado").ToString))
                    Msalida(63) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotalproducido").ToString))
                    Msalida(64) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotinproduce").ToString))
                ElseIf myData.Rows(n).Item("pmedida").ToString = "LIT" Then

                    ' LIT and ML share slot 19 and slots 34 to 39 and 65 to 68. The LIT branch
                    ' adds its values unchanged.
                    Msalida(19) += totexis
                    Msalida(34) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pentradasx").ToString))
                    Msalida(35) += CDbl(Reemplazardecimales(myData.Rows(n).Item("psalidasx").ToString))
                    Msalida(36) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pajustadox").ToString))
                    Msalida(65) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pproducido").ToString))
                    Msalida(66) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pinproduce").ToString))
                    Msalida(37) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotalentradas").ToString))
                    Msalida(38) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotalsalidas").ToString))
                    Msalida(39) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotalajustado").ToString))
                    Msalida(67) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotalproducido").ToString))
                    Msalida(68) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotinproduce").ToString))
                ElseIf myData.Rows(n).Item("pmedida").ToString = "ML" Then

                    ' Millilitres become litres by dividing by 1000. For example, 750 ML adds 0.75
                    ' to slot 19.
                    Msalida(19) += totexis / 1000
                    Msalida(34) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pentradasx").ToString)) / 1000
                    Msalida(35) += CDbl(Reemplazardecimales(myData.Rows(n).Item("psalidasx").ToString)) / 1000
                    Msalida(36) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pajustadox").ToString)) / 1000
                    Msalida(65) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pproducido").ToString)) / 1000
                    Msalida(66) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pinproduce").ToString)) / 1000
                    Msalida(37) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotalentradas").ToString)) / 1000
                    Msalida(38) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotalsalidas").ToString)) / 1000
                    Msalida(39) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotalajustado").ToString)) / 1000
                    Msalida(67) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotalproducido").ToString)) / 1000
                    Msalida(68) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotinproduce").ToString)) / 1000


                ElseIf myData.Rows(n).Item("pmedida").ToString = "GAL" Then

                    ' The GAL group uses slot 20 and slots 40 to 45 and 69 to 72. No value is
                    ' scaled in this branch.
                    Msalida(20) += totexis
                    Msalida(40) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pentradasx").ToString))
                    Msalida(41) += CDbl(Reemplazardecimales(myData.Rows(n).Item("psalidasx").ToString))
                    Msalida(42) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pajustadox").ToString))
                    Msalida(69) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pproducido").ToString)) 'Producido x dcto
                    Msalida(70) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pinproduce").ToString))
                    Msalida(43) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotalentradas").ToString))
                    Msalida(44) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotalsalidas").ToString))
                    Msalida(45) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotalajustado").ToString))
                    Msalida(71) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotalproducido").ToString))
                    Msalida(72) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotinproduce").ToString))
                Else
                    ' Any unmatched measure counts as units: slot 21 for stock, slots 46 to 51 and
                    ' 73 to 76 for movements. These slots feed the "Por Unidades -UNI-" block.
                    Msalida(21) += totexis
                    Msalida(46) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pentradasx").ToString))
                    Msalida(47) += CDbl(Reemplazardecimales(myData.Rows(n).Item("psalidasx").ToString))
                    Msalida(48) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pajustadox").ToString))
                    Msalida(73) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pproducido").ToString))
                    Msalida(74) += CDbl(Reemplazardecimales(myData.Rows(n).Item("pinproduce").ToString))
                    Msalida(49) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotalentradas").ToString))
                    Msalida(50) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotalsalidas").ToString))
                    Msalida(51) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotalajustado").ToString))
                    Msalida(75) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotalproducido").ToString))
                    Msalida(76) += CDbl(Reemplazardecimales(myData.Rows(n).Item("ptotinproduce").ToString))
                End If
            Next n

            ' The connection is closed once all rows are summed, so nothing after this point
            ' touches the database.
            CN_Close(CoN)
        Catch ex As Exception
            ' Any failure while filling or summing ends the handler here. None of the totals built
            ' so far are drawn, and the message shows the exception text.
            CN_Close(CoN)
            MsgBox("No se pudo generar el listado: " + ex.Message)
            Exit Sub
        End Try

        'Definimos la fuente
        Fuente_Titulo = New Font("Arial", 12, System.Drawing.FontStyle.Bold)
        FuenteD = New Font("Arial", 8, System.Drawing.FontStyle.Bold)

        '//MARGEN//
        yPos = ev.MarginBounds.Top - 70
        ' The left x is a fixed page coordinate, not taken from MarginBounds. Every section
        ' heading is indented 30 beyond it.
        xPos = 40

        '//CABECERA//
        Dim formatoDerecha As New StringFormat()
        ' Each string drawn with formatoDerecha is placed at a point, and Far alignment makes it
        ' end at that x. Labels and numbers at 200, 320, 440, 560 and 680 therefore line up by
        ' their right edges.
        Dim formatoCentro As New StringFormat(StringFormatFlags.NoClip)
        Dim formatoIzquierda As New StringFormat(StringFormatFlags.NoClip)

        formatoCentro.Alignment = StringAlignment.Center
        formatoIzquierda.Alignment = StringAlignment.Near
        formatoDerecha.Alignment = StringAlignment.Far

        fi = New Facturacion
        ' The header is drawn by TituloReportes, and its return value is taken as the y just below
        ' it. 10 is added as a gap before the title.
        yPos = fi.TituloReportes(ev, yPos, xPos, page1) + 10

        ' The title rectangle runs from x 40 for MarginBounds.Width + 160 units and is one title
        ' line high. Its text is centred with no clipping.
        Rec = New Rectangle(xPos, yPos, ev.MarginBounds.Width + espacio_xx, Fuente_Titulo.GetHeight(ev.Graphics))
        ' The date shown comes from the text of main.lblfecaja at print time, not from the system
        ' clock.
        ev.Graphics.DrawString("INFORME DE COSTO DE INVENTARIOS AL DIA " + main.lblfecaja.Text, Fuente_Titulo, Brushes.Blue, Rec, formatoCentro)
        yPos += Fuente_Titulo.GetHeight(ev.Graphics) + 5
        ' Rules run from x 40 to MarginBounds.Width + 160. This is the same right edge used for
        ' the last column and for the rectangle above.
        ev.Graphics.DrawLine(Pens.Gray, xPos, yPos, ev.MarginBounds.Width + espacio_xx, yPos)

        ' FuenteD is replaced before each change of size or weight. Each line advances yPos by the
        ' height of the font in use at that moment plus a small gap.
        FuenteD = New Font("Arial", 10, System.Drawing.FontStyle.Bold)
        yPos += FuenteD.GetHeight(ev.Graphics) + 1
        ev.Graphics.DrawString("Existencias ", FuenteD, Brushes.Gray, xPos + 30, yPos)
        yPos += FuenteD.GetHeight(ev.Graphics) + 2

        FuenteD = New Font("Arial", 8, System.Drawing.FontStyle.Regular)
        ev.Graphics.DrawString("Existencia Local ", FuenteD, Brushes.Black, 200, yPos, formatoDerecha)
        ev.Graphics.DrawString("Deposito 1 ", FuenteD, Brushes.Black, 320, yPos, formatoDerecha)
        ev.Graphics.DrawString("Deposito 2 ", FuenteD, Brushes.Black, 440, yPos, formatoDerecha)
        ev.Graphics.DrawString("Deposito 3 ", FuenteD, Brushes.Black, 560, yPos, formatoDerecha)

        yPos += FuenteD.GetHeight(ev.Graphics) + 2
        ' The rounded Double is turned into text implicitly. For example, 12.34567 prints as
        ' 12.346.
        ev.Graphics.DrawString(Math.Round(Msalida(0), 3), FuenteD, Brushes.Black, 200, yPos, formatoDerecha)
        ev.Graphics.DrawString(Math.Round(Msalida(1), 3), FuenteD, Brushes.Black, 320, yPos, formatoDerecha)
        ev.Graphics.DrawString(Math.Round(Msalida(2), 3), FuenteD, Brushes.Black, 440, yPos, formatoDerecha)
        ev.Graphics.DrawString(Math.Round(Msalida(3), 3), FuenteD, Brushes.Black, 560, yPos, formatoDerecha)

        yPos += FuenteD.GetHeight(ev.Graphics) + 3
        ev.Graphics.DrawString("Comprometidos ", FuenteD, Brushes.Black, 200, yPos, formatoDerecha)
        ev.Graphics.DrawString("En Producción ", FuenteD, Brushes.Black, 320, yPos, formatoDerecha)

        FuenteD = New Font("Arial", 8, System.Drawing.FontStyle.Bold)
        ' The label is bold, and the font stays bold for the whole value row below, including the
        ' Comprometidos and En Producción numbers.
        ev.Graphics.DrawString("Existencias Totales ", FuenteD, Brushes.Black, 680, yPos, formatoDerecha)
        yPos += FuenteD.GetHeight(ev.Graphics) + 2
        ev.Graphics.DrawString(Math.Round(Msalida(6), 3), FuenteD, Brushes.Black, 200, yPos, formatoDerecha)
        ev.Graphics.DrawString(Math.Round(Msalida(52), 3), FuenteD, Brushes.Black, 320, yPos, formatoDerecha)
        ' Adds slots 0 to 6 and 52. Slots 4 and 5 hold 0, so this equals the sum of every row's
        ' totexis. Rows of 21 and 9 give 30. The same expression is repeated in the sale-price
        ' section.
        ev.Graphics.DrawString(Math.Round((Msalida(0) + Msalida(1) + Msalida(2) + Msalida(3) + Msalida(4) + Msalida(5) + Msalida(6) + Msalida(52)), 3), _
                FuenteD, Brushes.Black, 680, yPos, formatoDerecha)

        yPos += FuenteD.GetHeight(ev.Graphics) + 8
        ev.Graphics.DrawLine(Pens.Gray, xPos, yPos, ev.MarginBounds.Width + espacio_xx, yPos)

        'INFORME
        yPos += FuenteD.GetHeight(ev.Graphics) + 1

        FuenteD = New Font("Arial", 10, System.Drawing.FontStyle.Bold)
        ' Starts the per-unit statistics. Each block has a bold caption and two lines of
        ' quantity-and-amount pairs, and ends 8 units lower.
        ev.Graphics.DrawString("Estadistica de Existencias ", FuenteD, Brushes.Gray, xPos + 30, yPos)
        yPos += FuenteD.GetHeight(ev.Graphics) + 8

        FuenteD = New Font("Arial", 8, System.Drawing.FontStyle.Bold)
        ev.Graphics.DrawString("Por Unidades -UNI-", FuenteD, Brushes.Black, xPos + 30, yPos)
        FuenteD = New Font("Arial", 8, System.Drawing.FontStyle.Regular)
        yPos += FuenteD.GetHeight(ev.Graphics) + 2
        ' Quantities are rounded to 3 decimals and amounts are formatted as "#,##0.00", so 12345.6
        ' prints as 12,345.60. The three entries on a line start at x 70, 350 and 600 and are
        ' left-aligned.
        ev.Graphics.DrawString("Total Entradas ( " + Math.Round(Msalida(46), 3).ToString + " ) Uni. = " + Mone.ToString + " " + Format(Msalida(49), "#,##0.00"), FuenteD, Brushes.Black, xPos + 30, yPos)
        ev.Graphics.DrawString("Salidas ( " + Math.Round(Msalida(47), 3).ToString + " ) Uni. = " + Mone.ToString + " " + Format(Msalida(50), "#,##0.00"), FuenteD, Brushes.Black, 350, yPos)
        ev.Graphics.DrawString("Ajustado ( " + Math.Round(Msalida(48), 3).ToString + " ) Uni. = " + Mone.ToString + " " + Format(Msalida(51), "#,##0.00"), FuenteD, Brushes.Black, 600, yPos)
        yPos += FuenteD.GetHeight(ev.Graphics) + 2
        ' The second line of each block starts its second entry at 400 instead of 350, which
        ' leaves room for the longer "Entradas solo por Producción" caption.
        ev.Graphics.DrawString("Producidas ( " + Math.Round(Msalida(73), 3).ToString + " ) Uni. = " + Mone.ToString + " " + Format(Msalida(75), "#,##0.00"), FuenteD, Brushes.Black, xPos + 30, yPos)
        ev.Graphics.DrawString("Entradas solo por Producción ( " + Math.Round(Msalida(74), 3).ToString + " ) Uni. = " + Mone.ToString + " " + Format(Msalida(76), "#,##0.00"), FuenteD, Brushes.Black, 400, yPos)
        yPos += FuenteD.GetHeight(ev.Graphics) + 8


        FuenteD = New Font("Arial", 8, System.Drawing.FontStyle.Bold)
        ' The KG values include GR products, which were already divided by 1000 while summing.
        ev.Graphics.DrawString("Por Kilogramos -KG- / -GR-", FuenteD, Brushes.Black, xPos + 30, yPos)
        FuenteD = New Font("Arial", 8, System.Drawing.FontStyle.Regular)
        yPos += FuenteD.GetHeight(ev.Graphics) + 2
        ' Slot 22 is the quantity and slot 25 is the money total for KG and GR entries. The same
        ' offset of three separates quantity and amount for salidas (23, 26) and ajustado (24,
        ' 27).
        ev.Graphics.DrawString("Total Entradas ( " + Math.Round(Msalida(22), 3).ToString + " ) Kgs. = " + Mone.ToString + " " + Format(Msalida(25), "#,##0.00"), FuenteD, Brushes.Black, xPos + 30, yPos)
        ev.Graphics.DrawString("Salidas ( " + Math.Round(Msalida(23), 3).ToString + " ) Kgs. = " + Mone.ToString + " " + Format(Msalida(26), "#,##0.00"), FuenteD, Brushes.Black, 350, yPos)
        ev.Graphics.DrawString("Ajustado ( " + Math.Round(Msalida(24), 3).ToString + " ) Kgs. = " + Mone.ToString + " " + Format(Msalida(27), "#,##0.00"), FuenteD, Brushes.Black, 600, yPos)
        yPos += FuenteD.GetHeight(ev.Graphics) + 2
        ev.Graphics.DrawString("Producidas ( " + Math.Round(Msalida(57), 3).ToString + " ) Kgs. = " + Mone.ToString + " " + Format(Msalida(59), "#,##0.00"), FuenteD, Brushes.Black, xPos + 30, yPos)
        ev.Graphics.DrawString("Entradas solo por Producción ( " + Math.Round(Msalida(58), 3).ToString + " ) Kgs. = " + Mone.ToString + " " + Format(Msalida(60), "#,##0.00"), FuenteD, Brushes.Black, 400, yPos)
        yPos += FuenteD.GetHeight(ev.Graphics) + 8

        FuenteD = New Font("Arial", 8, System.Drawing.FontStyle.Bold)
        ' Reads slots 34 to 39 and 65 to 68, which combine LIT products with ML products already
        ' divided by 1000.
        ev.Graphics.DrawString("Por Litros -LIT- / -ML-", FuenteD, Brushes.Black, xPos + 30, yPos)
        FuenteD = New Font("Arial", 8, System.Drawing.FontStyle.Regular)
        yPos += FuenteD.GetHeight(ev.Graphics) + 2
        ev.Graphics.DrawString("Total Entradas ( " + Math.Round(Msalida(34), 3).ToString + " ) Lit. = " + Mone.ToString + " " + Format(Msalida(37), "#,##0.00"), FuenteD, Brushes.Black, xPos + 30, yPos)
        ev.Graphics.DrawString("Salidas ( " + Math.Round(Msalida(35), 3).ToString + " ) Lit. = " + Mone.ToString + " " + Format(Msalida(38), "#,##0.00"), FuenteD, Brushes.Black, 350, yPos)
        ev.Graphics.DrawString("Ajustado ( " + Math.Round(Msalida(36), 3).ToString + " ) Lit. = " + Mone.ToString + " " + Format(Msalida(39), "#,##0.00"), FuenteD, Brushes.Black, 600, yPos)
        yPos += FuenteD.GetHeight(ev.Graphics) + 2
        ev.Graphics.DrawString("Producidas ( " + Math.Round(Msalida(65), 3).ToString + " ) Lit. = " + Mone.ToString + " " + Format(Msalida(67), "#,##0.00"), FuenteD, Brushes.Black, xPos + 30, yPos)
        ev.Graphics.DrawString("Entradas solo por Producción ( " + Math.Round(Msalida(66), 3).ToString + " ) Lit. = " + Mone.ToString + " " + Format(Msalida(68), "#,##0.00"), FuenteD, Brushes.Black, 400, yPos)
        yPos += FuenteD.GetHeight(ev.Graphics) + 8

        FuenteD = New Font("Arial", 8, System.Drawing.FontStyle.Bold)
        ' Prints slots 28 to 33 and 61 to 64, which were filled only by the MTS branch.
        ev.Graphics.DrawString("Por Metros -MTS- / -CMT-", FuenteD, Brushes.Black, xPos + 30, yPos)
        FuenteD = New Font("Arial", 8, System.Drawing.FontStyle.Regular)
        yPos += FuenteD.GetHeight(ev.Graphics) + 2
        ev.Graphics.DrawString("Total Entradas ( " + Math.Round(Msalida(28), 3).ToString + " ) Mts. = " + Mone.ToString + " " + Format(Msalida(31), "#,##0.00"), FuenteD, Brushes.Black, xPos + 30, yPos)
        ev.Graphics.DrawString("Salidas ( " + Math.Round(Msalida(29), 3).ToString + " ) Mts. = " + Mone.ToString + " " + Format(Msalida(32), "#,##0.00"), FuenteD, Brushes.Black, 350, yPos)
        ev.Graphics.DrawString("Ajustado ( " + Math.Round(Msalida(30), 3).ToString + " ) Mts. = " + Mone.ToString + " " + Format(Msalida(33), "#,##0.00"), FuenteD, Brushes.Black, 600, yPos)
        yPos += FuenteD.GetHeight(ev.Graphics) + 2
        ev.Graphics.DrawString("Producidas ( " + Math.Round(Msalida(61), 3).ToString + " ) Mts. = " + Mone.ToString + " " + Format(Msalida(63), "#,##0.00"), FuenteD, Brushes.Black, xPos + 30, yPos)
        ev.Graphics.DrawString("Entradas solo por Producción ( " + Math.Round(Msalida(62), 3).ToString + " ) Mts. = " + Mone.ToString + " " + Format(Msalida(64), "#,##0.00"), FuenteD, Brushes.Black, 400, yPos)
        yPos += FuenteD.GetHeight(ev.Graphics) + 8

        FuenteD = New Font("Arial", 8, System.Drawing.FontStyle.Bold)
        ' Prints slots 40 to 45 and 69 to 72, which were filled only by the GAL branch.
        ev.Graphics.DrawString("Por Galones -GAL-", FuenteD, Brushes.Black, xPos + 30, yPos)
        FuenteD = New Font("Arial", 8, System.Drawing.FontStyle.Regular)
        yPos += FuenteD.GetHeight(ev.Graphics) + 2
        ev.Graphics.DrawString("Total Entradas ( " + Math.Round(Msalida(40), 3).ToString + " ) Gal. = " + Mone.ToString + " " + Format(Msalida(43), "#,##0.00"), FuenteD, Brushes.Black, xPos + 30, yPos)
        ev.Graphics.DrawString("Salidas ( " + Math.Round(Msalida(41), 3).ToString + " ) Gal. = " + Mone.ToString + " " + Format(Msalida(44), "#,##0.00"), FuenteD, Brushes.Black, 350, yPos)
        ev.Graphics.DrawString("Ajustado ( " + Math.Round(Msalida(42), 3).ToString + " ) Gal. = " + Mone.ToString + " " + Format(Msalida(45), "#,##0.00"), FuenteD, Brushes.Black, 600, yPos)
        yPos += FuenteD.GetHeight(ev.Graphics) + 2
        ev.Graphics.DrawString("Producidas ( " + Math.Round(Msalida(69), 3).ToString + " ) Gal. = " + Mone.ToString + " " + Format(Msalida(71), "#,##0.00"), FuenteD, Brushes.Black, xPos + 30, yPos)
        ev.Graphics.DrawString("Entradas solo por Producción ( " + Math.Round(Msalida(70), 3).ToString + " ) Gal. = " + Mone.ToString + " " + Format(Msalida(72), "#,##0.00"), FuenteD, Brushes.Black, 400, yPos)
        yPos += FuenteD.GetHeight(ev.Graphics) + 8


        FuenteD = New Font("Arial", 8, System.Drawing.FontStyle.Bold)
        ev.Graphics.DrawString("Todos -", FuenteD, Brushes.Black, xPos + 30, yPos)
        FuenteD = New Font("Arial", 8, System.Drawing.FontStyle.Regular)
        yPos += FuenteD.GetHeight(ev.Graphics) + 2
        ev.Graphics.DrawString("Total Entradas ( " + Math.Round(Msalida(7), 3).ToString + " ) Total = " + Mone.ToString + " " + Format(Msalida(10), "#,##0.00"), FuenteD, Brushes.Black, xPos + 30, yPos)
        ev.Graphics.DrawString("Salidas ( " + Math.Round(Msalida(8), 3).ToString + " ) Total = " + Mone.ToString + " " + Format(Msalida(11), "#,##0.00"), FuenteD, Brushes.Black, 350, yPos)
        ev.Graphics.DrawString("Ajustado ( " + Math.Round(Msalida(9), 3).ToString + " ) Total = " + Mone.ToString + " " + Format(Msalida(12), "#,##0.00"), FuenteD, Brushes.Black, 600, yPos)
        yPos += FuenteD.GetHeight(ev.Graphics) + 2
        ev.Graphics.DrawString("Producidas ( " + Math.Round(Msalida(53), 3).ToString + " ) Total = " + Mone.ToString + " " + Format(Msalida(55), "#,##0.00"), FuenteD, Brushes.Black, xPos + 30, yPos)
        ev.Graphics.DrawString("Entradas solo por Producción ( " + Math.Round(Msalida(54), 3).ToString + " ) Uni. = " + Mone.ToString + " " + Format(Msalida(56), "#,##0.00"), FuenteD, Brushes.Black, 400, yPos)

        yPos += FuenteD.GetHeight(ev.Graphics) + 8
        ev.Graphics.DrawLine(Pens.Gray, xPos, yPos, ev.MarginBounds.Width + espacio_xx, yPos)

        yPos += FuenteD.GetHeight(ev.Graphics) + 1

        FuenteD = New Font("Arial", 10, System.Drawing.FontStyle.Bold)
        ' Mone is printed before each cost heading and amount. Its text comes from outside this
        ' method.
        ev.Graphics.DrawString("Detalle de Costos " + Mone.ToString, FuenteD, Brushes.Gray, xPos + 30, yPos)
        yPos += FuenteD.GetHeight(ev.Graphics) + 2

        FuenteD = New Font("Arial", 8, System.Drawing.FontStyle.Regular)
        ev.Graphics.DrawString("Costo Inicial ", FuenteD, Brushes.Black, 250, yPos, formatoDerecha)
        FuenteD = New Font("Arial", 8, System.Drawing.FontStyle.Bold)
        ev.Graphics.DrawString("Costo Ponderado Actual ", FuenteD, Brushes.Black, 500, yPos, formatoDerecha)
        ' The third column is right-aligned to MarginBounds.Width + 160, so its edge moves with
        ' the page's margin width.
        ev.Graphics.DrawString("Costo Full Actual ", FuenteD, Brushes.Black, ev.MarginBounds.Width + espacio_xx, yPos, formatoDerecha)

        yPos += FuenteD.GetHeight(ev.Graphics) + 2
        ' The initial cost is printed at 8 points in the base text only, with no converted lines
        ' beneath it.
        ev.Graphics.DrawString(Mone.ToString + " " + Format(Msalida(13), "#,##0.00"), FuenteD, Brushes.Black, 250, yPos, formatoDerecha)

        FuenteD = New Font("Arial", 10, System.Drawing.FontStyle.Regular)

        ' The weighted cost (slot 14) and the full cost (slot 16) are printed at 10 points, each
        ' on the same baseline as its own column.
        ev.Graphics.DrawString(Mone.ToString + " " + Format(Msalida(14), "#,##0.00"), FuenteD, Brushes.Black, 500, yPos, formatoDerecha)
        ev.Graphics.DrawString(Mone.ToString + " " + Format(Msalida(16), "#,##0.00"), FuenteD, Brushes.Black, ev.MarginBounds.Width + espacio_xx, yPos, formatoDerecha)

        yPos += FuenteD.GetHeight(ev.Graphics) + 2
        ' The same two totals are passed to PriceInDifMoneyDown with 1, then with 2 on the next
        ' line. Each result is printed after Mone1 or Mone2 in its column.
        ev.Graphics.DrawString(Mone1.ToString + " " + Format(PriceInDifMoneyDown(Msalida(14), 1), "#,##0.00"), FuenteD, Brushes.Black, 500, yPos, formatoDerecha)
        ev.Graphics.DrawString(Mone1.ToString + " " + Format(PriceInDifMoneyDown(Msalida(16), 1), "#,##0.00"), FuenteD, Brushes.Black, ev.MarginBounds.Width + espacio_xx, yPos, formatoDerecha)
        yPos += FuenteD.GetHeight(ev.Graphics) + 2
        ev.Graphics.DrawString(Mone2.ToString + " " + Format(PriceInDifMoneyDown(Msalida(14), 2), "#,##0.00"), FuenteD, Brushes.Black, 500, yPos, formatoDerecha)
        ev.Graphics.DrawString(Mone2.ToString + " " + Format(PriceInDifMoneyDown(Msalida(16), 2), "#,##0.00"), FuenteD, Brushes.Black, ev.MarginBounds.Width + espacio_xx, yPos, formatoDerecha)
        yPos += FuenteD.GetHeight(ev.Graphics) + 2

        FuenteD = New Font("Arial", 8, System.Drawing.FontStyle.Regular)
        ev.Graphics.DrawLine(Pens.Gray, xPos, yPos, ev.MarginBounds.Width + espacio_xx, yPos)
        yPos += FuenteD.GetHeight(ev.Graphics) + 1

        FuenteD = New Font("Arial", 10, System.Drawing.FontStyle.Bold)
        ev.Graphics.DrawString("Detalle a precio de Venta " + Mone.ToString, FuenteD, Brushes.Gray, xPos + 30, yPos)
        yPos += FuenteD.GetHeight(ev.Graphics) + 2
        ' Label and value are both right-aligned at x 500, so their right edges line up.
        ev.Graphics.DrawString("Total a Precio de Venta PVP ", FuenteD, Brushes.Black, 500, yPos, formatoDerecha)
        yPos += FuenteD.GetHeight(ev.Graphics) + 2
        ' Repeats the total-stock sum from the existencias section. If slots are added to one of
        ' the two copies, the other must be changed in step or the two printed figures will
        ' differ.
        ev.Graphics.DrawString("Existencias Actuales ( " + Math.Round((Msalida(0) + Msalida(1) + Msalida(2) + Msalida(3) + Msalida(4) + Msalida(5) + Msalida(6) + Msalida(52)), 3).ToString + " )  = " + Mone.ToString + " " + Format(Msalida(15), "#,##0.00"), FuenteD, Brushes.Black, 500, yPos, formatoDerecha)
        yPos += FuenteD.GetHeight(ev.Graphics) + 2

        FuenteD = New Font("Arial", 9, System.Drawing.FontStyle.Regular)
        ' Slot 15 is converted twice, with 1 and then 2, and both results are shown on one 9-point
        ' line after Mone1 and Mone2.
        ev.Graphics.DrawString("PVP Valorado en " + Mone1.ToString + " (" + Format(PriceInDifMoneyDown(Msalida(15), 1), "#,##0.00") + ")//  " + Mone2.ToString + " (" + Format(PriceInDifMoneyDown(Msalida(15), 2), "#,##0.00") + ")", FuenteD, Brushes.Black, 500, yPos, formatoDerecha)
        yPos += FuenteD.GetHeight(ev.Graphics) + 2

        FuenteD = New Font("Arial", 8, System.Drawing.FontStyle.Regular)
        ev.Graphics.DrawLine(Pens.Gray, xPos, yPos, ev.MarginBounds.Width + espacio_xx, yPos)
        yPos += FuenteD.GetHeight(ev.Graphics) + 1

        FuenteD = New Font("Arial", 10, System.Drawing.FontStyle.Bold)
        ev.Graphics.DrawString("Discriminación de Existencias Actuales ", FuenteD, Brushes.Gray, xPos + 30, yPos)
        yPos += FuenteD.GetHeight(ev.Graphics) + 2

        FuenteD = New Font("Arial", 8, System.Drawing.FontStyle.Regular)
        ' Stock per group is printed with plain ToString, so it is not rounded and scaled GR or ML
        ' amounts can show long decimals. For example, 2500 GR plus 300 GR shows KG =(2.8).
        ev.Graphics.DrawString("Existencias  UNI =(" + Msalida(21).ToString + ") KG =(" + Msalida(17).ToString + ") LIT =(" + Msalida(19).ToString + ") MTS =(" + Msalida(18).ToString + ") GAL =(" + Msalida(20).ToString + ")", FuenteD, Brushes.Black, 500, yPos, formatoDerecha)

        yPos += FuenteD.GetHeight(ev.Graphics) + 5
        ev.Graphics.DrawLine(Pens.Gray, xPos, yPos, ev.MarginBounds.Width + espacio_xx, yPos)

        yPos += FuenteD.GetHeight(ev.Graphics) + 8

        xPos = 40

        FuenteD = New Font("Arial", 7, System.Drawing.FontStyle.Regular)
        ' The footnotes define the three cost columns in 7-point text. They start at x 40, the
        ' same x as the rules.
        ev.Graphics.DrawString("Costo Inicial: Costo de la mercancía al iniciar el mes (Resultado del mes anterior)", FuenteD, Brushes.Black, xPos, yPos)
        yPos += FuenteD.GetHeight(ev.Graphics) + 2

        ev.Graphics.DrawString("Costo Ponderado (Costo de Salida): Costo determinado para la salida de la mercancía, este es un costo real de lo que se pagó el calculo es:", FuenteD, Brushes.Black, xPos, yPos)
        yPos += FuenteD.GetHeight(ev.Graphics) + 1
        ' This formula is explanatory text only. The method does not compute it and uses each
        ' row's stored pcostosalen as it is.
        ev.Graphics.DrawString("CALCULO: (Existencia Anterior " + Mone.ToString + " + Total entradas " + Mone.ToString + ") / (UNI. Inv Inicial + UNI. Entradas Inv.)", FuenteD, Brushes.Black, xPos, yPos)
        yPos += FuenteD.GetHeight(ev.Graphics) + 2
        ev.Graphics.DrawString("Costo Full: Suma de todos los productos en base al ultimo precio de Costo", FuenteD, Brushes.Black, xPos, yPos)
        yPos += FuenteD.GetHeight(ev.Graphics) + 2
        ev.Graphics.DrawLine(Pens.Gray, xPos, yPos, ev.MarginBounds.Width + espacio_xx, yPos)

        ' The ItemsImpresos counter is set back to zero once the page is finished, so it starts
        ' empty on the next run.
        ItemsImpresos = 0 'Para ir acumulando las impresiones que se han realizado.
        ' The whole report goes on this single page. Anything drawn below the page bottom is not
        ' carried onto a later page.
        ev.HasMorePages = False

    End Sub

End Class
