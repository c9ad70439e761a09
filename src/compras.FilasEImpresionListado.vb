' Provides the right-click editing and deleting of lines in the purchase item grid, and the
' landscape printing of the purchase listing. A mouse-up on db3 stores the chosen row in slrow1,
' and the edit and delete menu items act on that stored row. Both remove it from the grid, rewrite
' the purchase file through GuardaComprafile and recompute totals with sumarcompra. imprimirtodos
' builds a PrintDocument, sends it through a print dialog or a preview window, and attaches one of
' two page handlers. ImpLbcompras draws Dbcompra page by page, sharing ItemsImpresos, maximoTotal
' and Page1 so each PrintPage call resumes where the last page stopped.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Globalization.CultureInfo
Imports System.Drawing.Printing

Partial Public Class compras
    Inherits System.Windows.Forms.Form

    '--------imprimir

    Private Sub EditarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditarToolStripMenuItem.Click
        ' Works on slrow1, the row stored by db3_MouseUp, not necessarily the row selected when
        ' the menu item is clicked.
        If db3.Rows.Count < 1 Then Exit Sub

        lbloldcode.Text = db3.Item(1, slrow1).Value
        Buscar_producto_enCompras(lbloldcode.Text, 0)
        ' Assigned after Buscar_producto_enCompras, so the label shows the row's column 0 value
        ' even if that call sets it too.
        lbltotexis.Text = db3.Item(0, slrow1).Value

        txtdescproducto.Text = db3.Item(3, slrow1).Value
        cmbivacompra.Text = db3.Item(4, slrow1).Value
        txtcosto.Text = db3.Item(5, slrow1).Value
        lblelcostofull.Text = db3.Item(7, slrow1).Value
        txtprecio1.Text = db3.Item(8, slrow1).Value
        txtpr1.Text = db3.Item(9, slrow1).Value
        txtprecio2.Text = db3.Item(10, slrow1).Value
        txtpr2.Text = db3.Item(11, slrow1).Value
        ' Non-numeric cells in columns 29 and 30 are overwritten with 0 in the grid itself.
        If Not IsNumeric(db3.Item(29, slrow1).Value) Then db3.Item(29, slrow1).Value = 0
        If Not IsNumeric(db3.Item(30, slrow1).Value) Then db3.Item(30, slrow1).Value = 0

        txtexistencia.Text = db3.Item(20, slrow1).Value
        txtdeposito1.Text = db3.Item(21, slrow1).Value
        txtdeposito2.Text = db3.Item(22, slrow1).Value
        txtdeposito3.Text = db3.Item(23, slrow1).Value

        lblivapventa.Text = db3.Item(25, slrow1).Value
        ' A blank tax cell falls back to "EXENTO" for a non-contributor and to Iva1 otherwise.
        If lblivapventa.Text = "" Then
            If IsContribuyente = False Then
                lblivapventa.Text = "EXENTO"
            Else
                lblivapventa.Text = Iva1
            End If
        End If


        PrEdit = True
        ' The unit and factor come as a pair: either both from columns 26 and 27, or both reset to
        ' "UNIDAD" and 1. A unit whose factor in column 27 is not numeric is dropped for the
        ' default as well.
        If db3.Item(26, slrow1).Value = "" Then
            cmbunidas.Text = "UNIDAD"

            lblderiva.Text = "1"
        Else
            cmbunidas.Text = db3.Item(26, slrow1).Value

            If IsNumeric(db3.Item(27, slrow1).Value) Then
                lblderiva.Text = db3.Item(27, slrow1).Value

            Else
                lblderiva.Text = "1"
                cmbunidas.Text = "UNIDAD"
            End If
        End If
        ' A column 28 cell that compares equal to Nothing checks chktipoprod; any other value
        ' unchecks it.
        If db3.Item(28, slrow1).Value = Nothing Then
            chktipoprod.CheckState = CheckState.Checked
        Else
            chktipoprod.CheckState = CheckState.Unchecked
        End If
        TabControl1.SelectTab(1)
        TabC2.SelectTab(1)
        ' The line leaves the grid only after all its values are copied into the edit controls.
        ' The saved file and the totals below are then rebuilt without it while it is being
        ' edited.
        db3.Rows.RemoveAt(slrow1)
        GuardaComprafile(lblcompran.Text)

        sumarcompra()
        AplicarFormula()
        CalculoPreciosVenta()
        txtcosto.Focus()
    End Sub

    Private Sub db3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles db3.MouseUp
        If db3.Rows.Count = 0 Then Exit Sub
        ' Stores the index read by the edit and delete menu handlers.
        slrow1 = db3.CurrentRow.Index
        ' The context menu appears only while tlsalvar is enabled, so rows cannot be edited or
        ' removed from a purchase that can no longer be saved.
        If tlsalvar.Enabled = True Then cmstr.Show(db3, e.Location)

    End Sub

    Private Sub EliminarFilaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminarFilaToolStripMenuItem.Click
        Dim interrup As Int16

        If db3.Rows.Count < 1 Then Exit Sub

        ' MsgBox returns a MsgBoxResult, which is stored in an Int16 and compared with vbYes.
        interrup = MsgBox("Codigo # " & db3.Item(1, slrow1).Value & vbNewLine & "¿Confirme que desea eliminar este producto?", vbYesNo + vbQuestion, "Compras")

        If interrup = vbYes Then
            ' Same removal, save and total sequence as in editing, but without copying the row
            ' anywhere.
            db3.Rows.RemoveAt(slrow1)
            GuardaComprafile(lblcompran.Text)
            sumarcompra()
        End If

    End Sub

    Private Sub BuscarProductosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuscarProductosToolStripMenuItem.Click
        ' Delegates to Button2 and does nothing while that button is disabled.
        If Button2.Enabled = False Then Exit Sub
        Button2.PerformClick()

    End Sub
    ''' <summary>
    ''' i picks the layout: 0 prints with ImpLbcompras, 1 with IMP_LPcompras, and any other value
    ''' does nothing. iNorma True asks for a printer and prints directly, while False opens a
    ''' preview window.
    ''' </summary>
    Public Sub imprimirtodos(ByVal i As Int16, ByVal iNorma As Boolean)

        Dim PSSB As New Printing.PageSettings

        Dim DPD As New PrintPreviewDialog
        Dim pdcuadre As New PrintDialog
        Dim pdCuadre1 As New Printing.PrintDocument
        ControladorImpresion.Usar(pdCuadre1)
        Page1 = 1
        ' Printing from the preview window runs the pages again, so the count restarts there too.
        AddHandler pdCuadre1.BeginPrint, Sub() Page1 = 1
        If i = 0 Then
            Try

                pdCuadre1.DefaultPageSettings = PSSB
                pdcuadre.Document = pdCuadre1
                If iNorma = True Then
                    ' The PrintPage handler is attached only after the user confirms the dialog,
                    ' so a cancel prints nothing.
                    If pdcuadre.ShowDialog() = DialogResult.OK Then
                        AddHandler pdCuadre1.PrintPage, AddressOf ImpLbcompras
                        ' DefaultPageSettings is the PSSB object assigned above, so this sets
                        ' landscape on it.
                        pdCuadre1.DefaultPageSettings.Landscape = True
                        pdCuadre1.Print()

                    End If
                Else
                    AddHandler pdCuadre1.PrintPage, AddressOf ImpLbcompras
                    DPD.Document = pdCuadre1
                    pdCuadre1.DefaultPageSettings.Landscape = True
                    DPD.ShowDialog()
                End If


            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        ElseIf i = 1 Then
            Try

                pdCuadre1.DefaultPageSettings = PSSB
                pdcuadre.Document = pdCuadre1

                If iNorma = True Then
                    If pdcuadre.ShowDialog() = DialogResult.OK Then
                        AddHandler pdCuadre1.PrintPage, AddressOf IMP_LPcompras
                        pdCuadre1.DefaultPageSettings.Landscape = True
                        pdCuadre1.Print()

                    End If

                Else
                    AddHandler pdCuadre1.PrintPage, AddressOf IMP_LPcompras
                    DPD.Document = pdCuadre1
                    pdCuadre1.DefaultPageSettings.Landscape = True
                    DPD.ShowDialog()
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

        End If

    End Sub
    Private Sub ImpLbcompras(ByVal sender As Object, ByVal ev As PrintPageEventArgs)


        Dim Font3 As New Font("Arial", 12, FontStyle.Bold)
        Dim Font4 As New Font("Arial", 8, FontStyle.Bold)

        ' The origin sits 70 units above and left of the margins, and every x position below is
        ' relative either to this origin or to MarginBounds.Width.
        Dim ypos As Single = ev.MarginBounds.Top - 70
        Dim leftMargin As Single = ev.MarginBounds.Left - 70
        Dim StringForm As New StringFormat
        Dim centrar As New StringFormat(StringFormatFlags.NoClip)
        Dim larga As New StringFormat(StringFormatFlags.NoClip)

        centrar.Alignment = StringAlignment.Center
        larga.Alignment = StringAlignment.Near
        StringForm.Alignment = StringAlignment.Far

        Dim centrolinea As Rectangle



        Dim I As Integer
        ' The logo is optional. Using releases the image file once it is drawn.
        If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Servicios\logo.jpg") Then
            Using logo As Image = Image.FromFile(RGlobaL & Empfolder & "Servicios\logo.jpg")
                ev.Graphics.DrawImage(logo, ev.MarginBounds.Width + 70, ypos, 100, 100)
            End Using
        End If

        ev.Graphics.DrawString(NombreEmpresa.ToString, Font3, Brushes.DarkBlue, leftMargin, ypos)
        ypos += Font3.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(IDpais.ToString & " " & RifEmpresa.ToString, Font4, Brushes.Black, leftMargin, ypos)

        Font4.Dispose()
        Font4 = New System.Drawing.Font("Arial", 7, FontStyle.Regular)
        ' StringForm aligns to the far side, so x values passed with it mark the right edge of the
        ' text.
        ev.Graphics.DrawString("Fecha " & main.lblfecaja.Text, Font4, Brushes.Black, ev.MarginBounds.Width + 60, ypos, StringForm)
        ypos += Font4.GetHeight(ev.Graphics) + 3
        ev.Graphics.DrawString(DirEmpresa.ToString, Font4, Brushes.Black, leftMargin, ypos)
        ypos += Font4.GetHeight(ev.Graphics) + 2

        Font4.Dispose()
        Font4 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Teléfonos: " & TelEmpresa.ToString, Font4, Brushes.Black, leftMargin, ypos)
        ypos += Font4.GetHeight(ev.Graphics)
        ev.Graphics.DrawString("Pagina " & Page1, Font4, Brushes.Black, ev.MarginBounds.Width + 60, ypos, StringForm)
        '--------fin de cabezote 
        ypos += Font3.GetHeight(ev.Graphics) + 30

        centrolinea = New Rectangle(leftMargin, ypos, ev.MarginBounds.Width + 160, 20)

        ev.Graphics.DrawString(lblopcione.Text.ToUpper, Font3, Brushes.Blue, centrolinea, centrar)
        ypos += Font3.GetHeight(ev.Graphics) + 10


        './----linea de detalle
        Font4.Dispose()
        Font4 = New System.Drawing.Font("Arial", 6, FontStyle.Bold)
        ev.Graphics.DrawString("Nro", Font4, Brushes.Black, leftMargin + 10, ypos, StringForm)
        ev.Graphics.DrawString("Fecha", Font4, Brushes.Black, leftMargin + 20, ypos)
        ev.Graphics.DrawString("Proveedor", Font4, Brushes.Black, leftMargin + 80, ypos)
        ev.Graphics.DrawString(IDpais.ToString, Font4, Brushes.Black, leftMargin + 550, ypos)
        ev.Graphics.DrawString("Factura", Font4, Brushes.Black, ev.MarginBounds.Width - 260, ypos, StringForm)
        ev.Graphics.DrawString("Control", Font4, Brushes.Black, ev.MarginBounds.Width - 160, ypos, StringForm)
        ev.Graphics.DrawString("Referencia", Font4, Brushes.Black, ev.MarginBounds.Width - 40, ypos, StringForm)
        ev.Graphics.DrawString("Vencimiento", Font4, Brushes.Black, ev.MarginBounds.Width + 60, ypos, StringForm)
        ev.Graphics.DrawString("Total Compra " & Mone.ToString, Font4, Brushes.Black, ev.MarginBounds.Width + 160, ypos, StringForm)
        ypos += Font4.GetHeight(ev.Graphics) + 3
        '--------

        Font4.Dispose()
        Font4 = New System.Drawing.Font("Arial", 6, FontStyle.Regular)

        Do
            I = I + 1
            ev.Graphics.DrawString(I, Font4, Brushes.Black, leftMargin + 10, ypos, StringForm)
            ' Only the first 10 characters of the date cell are printed.
            ev.Graphics.DrawString(Strings.Left(Dbcompra.Item(1, ItemsImpresos).Value, 10), Font4, Brushes.Black, leftMargin + 20, ypos)

            Dim cuadro As New Rectangle(leftMargin + 80, ypos, 420, Font4.GetHeight(ev.Graphics))

            ev.Graphics.DrawString(Dbcompra.Item(5, ItemsImpresos).Value, Font4, Brushes.Black, cuadro, larga)
            ev.Graphics.DrawString(UCase(Dbcompra.Item(6, ItemsImpresos).Value), Font4, Brushes.Black, leftMargin + 550, ypos)
            ev.Graphics.DrawString(Dbcompra.Item(2, ItemsImpresos).Value, Font4, Brushes.Black, ev.MarginBounds.Width - 260, ypos, StringForm)
            ev.Graphics.DrawString(Dbcompra.Item(3, ItemsImpresos).Value, Font4, Brushes.Black, ev.MarginBounds.Width - 160, ypos, StringForm)
            ev.Graphics.DrawString(Dbcompra.Item(0, ItemsImpresos).Value, Font4, Brushes.Black, ev.MarginBounds.Width - 40, ypos, StringForm)
            ev.Graphics.DrawString(Dbcompra.Item(7, ItemsImpresos).Value, Font4, Brushes.Black, ev.MarginBounds.Width + 60, ypos, StringForm)
            ' Column 16 is converted with CDbl and rounded to decTot decimals.
            ev.Graphics.DrawString(Math.Round(CDbl(Dbcompra.Item(16, ItemsImpresos).Value), decTot).ToString, Font4, Brushes.Black, ev.MarginBounds.Width + 160, ypos, StringForm)
            ItemsImpresos = ItemsImpresos + 1

            ypos += Font4.GetHeight(ev.Graphics) + 2
            ' maximoTotal is the last row index printed inclusively. For example, with maximoTotal
            ' = 4, rows 0 to 4 print, and the loop stops once ItemsImpresos reaches 5. A page also
            ' ends when ypos passes the bottom margin.
            If ypos >= ev.MarginBounds.Bottom Or ItemsImpresos >= maximoTotal + 1 Then Exit Do

        Loop

        ' All rows are printed. ItemsImpresos goes back to 0 so the next print or preview run
        ' starts from the first row.
        If ItemsImpresos > maximoTotal Then
            ItemsImpresos = 0
            ev.Graphics.DrawLine(Pens.Gray, leftMargin, ypos, ev.MarginBounds.Width + 160, ypos)


            ypos += Font4.GetHeight(ev.Graphics)
            Font4.Dispose()
            Font4 = New System.Drawing.Font("Arial", 10, FontStyle.Bold)

            ev.Graphics.DrawString("Total Documentos (" & lblitemsall.Text & ")", Font4, Brushes.Black, leftMargin + 100, ypos)
            ev.Graphics.DrawString("Total Gastos " & Mone.ToString & "  " & lbtotalg.Text, Font4, Brushes.Black, ev.MarginBounds.Width + 160, ypos, StringForm)

            ypos += Font4.GetHeight(ev.Graphics)
            Font4.Dispose()
            Font4 = New System.Drawing.Font("Arial", 6, FontStyle.Regular)

            ' The footer sits 20 units below the bottom margin on each page.
            ev.Graphics.DrawString("Sistemas Fabrikam - Restaurant  Versión 1.0.49 - 23MR20 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.fabrikam.example", Font4, Brushes.Black, leftMargin, ev.MarginBounds.Bottom + 20)


            ev.HasMorePages = False
        Else

            ypos += Font4.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", Font4, Brushes.Black, leftMargin, ypos)
            ypos += Font4.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Sistemas Fabrikam - Restaurant  Versión 1.0.49 - 23MR20 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.fabrikam.example", Font4, Brushes.Black, leftMargin, ev.MarginBounds.Bottom + 20)
            ' The page count advances before HasMorePages makes the print system call this handler
            ' again for the next page.
            Page1 += 1
            ev.HasMorePages = True
        End If
        Font3.Dispose()
        Font4.Dispose()

    End Sub

End Class
