' Prints a paged list of the products in a purchase and handles the purchase form's date,
' document-type, mode and surcharge controls. IMP_LPcompras is a PrintPage handler that draws the
' header and column titles, then the rows of grid db3. It keeps its place across pages in the
' shared fields ItemsImpresos, maximoTotal and Page1. VistaPrevia must set ItemsImpresos and
' maximoTotal before printing starts. A menu action inserts the purchase into the lbcompras table
' through CrearVarios, and sumarValorLocal works out the local surcharge totals and percentages
' shown on the form.
Imports System.Data.OleDb
Imports JalvaFen.modMaster

Partial Public Class compras
    Inherits System.Windows.Forms.Form

    'Cambios Profundos segun requerimentos de la contabilidad 
    Private Sub IMP_LPcompras(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        ' PosicionY is the running vertical cursor: each drawn line moves it down by a font height
        ' plus a small gap, so adding, removing or reordering a line shifts everything drawn below
        ' it.
        Dim PosicionY, PosicionX As Single
        Dim Fontencabezado, Fontbody As Font

        Fontencabezado = New Font("Arial", 12, FontStyle.Bold)
        Fontbody = New Font("Arial", 8, FontStyle.Bold)
        ' Starting 70 units above and to the left of the margin bounds lets the header use part of
        ' the page margin.
        PosicionY = ev.MarginBounds.Top - 70
        PosicionX = ev.MarginBounds.Left - 70

        Dim formatofecha As StringFormat
        Dim formatoc As StringFormat
        formatoc = New StringFormat
        formatofecha = New StringFormat(StringFormatFlags.NoClip)
        Dim formatoDerecha As StringFormat = New StringFormat(StringFormatFlags.NoClip)

        formatofecha.Alignment = StringAlignment.Center
        formatoDerecha.Alignment = StringAlignment.Near
        formatoc.Alignment = StringAlignment.Far

        ' The logo is drawn only when the file exists under RGlobaL + Empfolder; the Using block
        ' disposes the image after drawing, which releases the file Image.FromFile keeps open.
        If My.Computer.FileSystem.FileExists(RGlobaL + Empfolder + "Servicios\logo.jpg") = True Then
            Using logo As Image = Image.FromFile(RGlobaL + Empfolder + "Servicios\logo.jpg")
                ' The logo's x is the margin width plus 70, not MarginBounds.Right, and it is
                ' always scaled to 100 by 100.
                ev.Graphics.DrawImage(logo, ev.MarginBounds.Width + 70, PosicionY, 100, 100)
            End Using
        End If
        ev.Graphics.DrawString(NombreEmpresa.ToString, Fontencabezado, Brushes.DarkBlue, PosicionX, PosicionY)
        PosicionY += Fontencabezado.GetHeight(ev.Graphics)

        ev.Graphics.DrawString(IDpais.ToString + " " + RifEmpresa.ToString, Fontbody, Brushes.Black, PosicionX, PosicionY)
        Fontbody = New Font("Arial", 7, FontStyle.Regular)
        ' formatoc is Far-aligned, so the right edge of the date text lands at the given x and the
        ' text grows leftward.
        ev.Graphics.DrawString("Fecha " + main.lblfecaja.Text, Fontbody, Brushes.Black, ev.MarginBounds.Width + 60, PosicionY, formatoc)
        PosicionY += Fontbody.GetHeight(ev.Graphics) + 3
        ev.Graphics.DrawString(DirEmpresa.ToString, Fontbody, Brushes.Black, PosicionX, PosicionY)
        PosicionY += Fontbody.GetHeight(ev.Graphics) + 2
        Fontbody = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Teléfonos: " + TelEmpresa.ToString, Fontbody, Brushes.Black, PosicionX, PosicionY)
        PosicionY += Fontbody.GetHeight(ev.Graphics)
        ' Page1 is not reset here; it only grows by one at the end of each page that is followed
        ' by another.
        ev.Graphics.DrawString("Pagina " & Page1, Fontbody, Brushes.Black, ev.MarginBounds.Width + 60, PosicionY, formatoc)
        PosicionY += Fontencabezado.GetHeight(ev.Graphics) + 30

        Dim RecAREANombre As Rectangle
        ' formatofecha is Center-aligned, so the title is centred across a band that starts at
        ' PosicionX and is the margin width plus 160 wide.
        RecAREANombre = New Rectangle(PosicionX, PosicionY, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("LISTADO DE PRODUCTOS EN COMPRA", Fontencabezado, Brushes.Blue, RecAREANombre, formatofecha)
        PosicionY += Fontencabezado.GetHeight(ev.Graphics)

        Fontbody = New Font("Arial", 8, FontStyle.Bold)
        ev.Graphics.DrawString("Proveedor: " + lblprov1.Text.ToUpper + " de Fecha: " + lblfecha1.Text, Fontbody, Brushes.Black, PosicionX, PosicionY)
        PosicionY += Fontbody.GetHeight(ev.Graphics) + 2
        ' label55 holds the document type set by rba or rnc ("Factura de Compra " or "Nota de
        ' Credito ").
        ev.Graphics.DrawString("Documento: " & label55.Text & " # " & lblfact1.Text & "Numero de Control # " + txtcontrol.Text, Fontbody, Brushes.Black, PosicionX, PosicionY)
        PosicionY += Fontencabezado.GetHeight(ev.Graphics) + 10
        Fontbody = New Font("Arial", 6, FontStyle.Regular)
        ' The x offsets of these titles must match the offsets used for the cells in the row loop;
        ' for right-aligned (formatoc) titles the offset is the right edge of the column.
        ev.Graphics.DrawString("Nro", Fontbody, Brushes.Black, PosicionX, PosicionY) '0
        ev.Graphics.DrawString("Cantidad", Fontbody, Brushes.Black, PosicionX + 60, PosicionY, formatoc) '0.
        ev.Graphics.DrawString("Codigo", Fontbody, Brushes.Black, PosicionX + 70, PosicionY) '1
        ev.Graphics.DrawString("Detalle", Fontbody, Brushes.Black, PosicionX + 140, PosicionY) '2
        ev.Graphics.DrawString("Costo " + Mone.ToString, Fontbody, Brushes.Black, PosicionX + 380, PosicionY, formatoc) '4
        ev.Graphics.DrawString("Desc %", Fontbody, Brushes.Black, PosicionX + 430, PosicionY, formatoc) '5
        ev.Graphics.DrawString("Iva", Fontbody, Brushes.Black, PosicionX + 470, PosicionY, formatoc) '6
        ev.Graphics.DrawString("Costo Full " + Mone.ToString, Fontbody, Brushes.Black, PosicionX + 550, PosicionY, formatoc) '7
        ev.Graphics.DrawString("Sub Total " + Mone.ToString, Fontbody, Brushes.Black, PosicionX + 630, PosicionY, formatoc) '8
        ev.Graphics.DrawString("Precio 1 " + Mone.ToString, Fontbody, Brushes.Black, PosicionX + 710, PosicionY, formatoc) '9
        ev.Graphics.DrawString("Por. %", Fontbody, Brushes.Black, PosicionX + 740, PosicionY, formatoc) '10
        ev.Graphics.DrawString("Precio 2 " + Mone.ToString, Fontbody, Brushes.Black, PosicionX + 820, PosicionY, formatoc) '11
        ev.Graphics.DrawString("Por. %", Fontbody, Brushes.Black, PosicionX + 850, PosicionY, formatoc) '12
        ev.Graphics.DrawString("Precio 3 " + Mone.ToString, Fontbody, Brushes.Black, PosicionX + 930, PosicionY, formatoc) '13
        ev.Graphics.DrawString("Por. %", Fontbody, Brushes.Black, PosicionX + 960, PosicionY, formatoc) '14
        ev.Graphics.DrawString("Precio 4 " + Mone.ToString, Fontbody, Brushes.Black, PosicionX + 1040, PosicionY, formatoc) '15
        ev.Graphics.DrawString("Por. %", Fontbody, Brushes.Black, PosicionX + 1070, PosicionY, formatoc) '16
        PosicionY += Fontbody.GetHeight(ev.Graphics)
        Dim contador As Integer
        Fontbody = New Font("Arial", 6, FontStyle.Regular)
        ' Do...Loop checks its condition after the body, so each page prints at least one row even
        ' when the cursor is already low; rows start at the shared index ItemsImpresos, which
        ' carries over from the previous page.
        Do
            ' contador is a local variable, so the row numbers start again at 1 on each printed
            ' page.
            contador += 1
            ev.Graphics.DrawString(contador, Fontbody, Brushes.Black, PosicionX, PosicionY)
            ' Grid column 0 is cut to 10 characters and right-aligned under Cantidad; column 1 is
            ' uppercased, cut to 60 characters and placed under Codigo.
            ev.Graphics.DrawString(Strings.Left(db3.Item(0, ItemsImpresos).Value, 10), Fontbody, Brushes.Black, PosicionX + 60, PosicionY, formatoc)
            ev.Graphics.DrawString(Strings.Left(UCase(db3.Item(1, ItemsImpresos).Value), 60), Fontbody, Brushes.Black, PosicionX + 70, PosicionY)
            Dim rec3 As Rectangle
            ' Column 2 is clipped to a 190-wide rectangle one text line tall, so a long detail
            ' ends at x+330 and stays clear of the Costo column at x+380.
            rec3 = New Rectangle(PosicionX + 140, PosicionY, 190, Fontbody.GetHeight(ev.Graphics))
            ev.Graphics.DrawString(db3.Item(2, ItemsImpresos).Value, Fontbody, Brushes.Black, rec3, formatoDerecha)
            ' Grid columns are not drawn in index order: 5 goes under Costo, 3 under Desc %, 4
            ' under Iva and 7 under Costo Full.
            ev.Graphics.DrawString(db3.Item(5, ItemsImpresos).Value, Fontbody, Brushes.Black, PosicionX + 380, PosicionY, formatoc)
            ev.Graphics.DrawString(db3.Item(3, ItemsImpresos).Value, Fontbody, Brushes.Black, PosicionX + 430, PosicionY, formatoc)
            ev.Graphics.DrawString(db3.Item(4, ItemsImpresos).Value, Fontbody, Brushes.Black, PosicionX + 470, PosicionY, formatoc)
            ev.Graphics.DrawString(db3.Item(7, ItemsImpresos).Value, Fontbody, Brushes.Black, PosicionX + 550, PosicionY, formatoc)
            ' Cells 6 and 8 to 15 must hold numeric values, because CDbl throws on text or DBNull.
            ' They are rounded to decTot decimals; for example, with decTot = 2, 12.3456 prints as
            ' 12.35.
            ev.Graphics.DrawString(Math.Round(CDbl(db3.Item(6, ItemsImpresos).Value), decTot), Fontbody, Brushes.Black, PosicionX + 630, PosicionY, formatoc)
            ev.Graphics.DrawString(Math.Round(CDbl(db3.Item(8, ItemsImpresos).Value), decTot), Fontbody, Brushes.Black, PosicionX + 710, PosicionY, formatoc)
            ev.Graphics.DrawString(Math.Round(CDbl(db3.Item(9, ItemsImpresos).Value), decTot), Fontbody, Brushes.Black, PosicionX + 740, PosicionY, formatoc)
            ev.Graphics.DrawString(Math.Round(CDbl(db3.Item(10, ItemsImpresos).Value), decTot), Fontbody, Brushes.Black, PosicionX + 820, PosicionY, formatoc)
            ev.Graphics.DrawString(Math.Round(CDbl(db3.Item(11, ItemsImpresos).Value), decTot), Fontbody, Brushes.Black, PosicionX + 850, PosicionY, formatoc)
            ev.Graphics.DrawString(Math.Round(CDbl(db3.Item(12, ItemsImpresos).Value), decTot), Fontbody, Brushes.Black, PosicionX + 930, PosicionY, formatoc)
            ev.Graphics.DrawString(Math.Round(CDbl(db3.Item(13, ItemsImpresos).Value), decTot), Fontbody, Brushes.Black, PosicionX + 960, PosicionY, formatoc)
            ev.Graphics.DrawString(Math.Round(CDbl(db3.Item(14, ItemsImpresos).Value), decTot), Fontbody, Brushes.Black, PosicionX + 1040, PosicionY, formatoc)
            ev.Graphics.DrawString(Math.Round(CDbl(db3.Item(15, ItemsImpresos).Value), decTot), Fontbody, Brushes.Black, PosicionX + 1070, PosicionY, formatoc)
            ' The loop stops when the cursor passes 50 units above the bottom margin or once index
            ' maximoTotal has been printed. For example, with 3 rows maximoTotal is 2, and the
            ' loop runs while ItemsImpresos < 3, printing indexes 0, 1 and 2.
            ItemsImpresos += 1
            PosicionY += Fontbody.GetHeight(ev.Graphics) + 2
        Loop While PosicionY < (ev.MarginBounds.Bottom - 50) And ItemsImpresos < maximoTotal + 1
        ' Only the page that prints the last row gets the totals block. It then resets
        ' ItemsImpresos to 0 so the next print run starts at the first row, and ends the job with
        ' HasMorePages = False.
        If ItemsImpresos > maximoTotal Then
            Fontbody = New Font("Arial", 8, FontStyle.Regular)
            PosicionY += Fontbody.GetHeight(ev.Graphics)
            ev.Graphics.DrawLine(Pens.Gray, PosicionX, PosicionY, ev.MarginBounds.Width + 160, PosicionY)

            PosicionY += Fontbody.GetHeight(ev.Graphics)
            ' Totals captions start at the margin width minus 100; the matching values are read
            ' from the form labels and right-aligned at the margin width plus 130.
            ev.Graphics.DrawString("Sub Total " + Mone.ToString, Fontbody, Brushes.Black, ev.MarginBounds.Width - 100, PosicionY)
            ev.Graphics.DrawString(lbls1.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, ev.MarginBounds.Width + 130, PosicionY, formatoc)

            PosicionY += Fontbody.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Descuentos Totales " + Mone.ToString, Fontbody, Brushes.Black, ev.MarginBounds.Width - 100, PosicionY)
            ev.Graphics.DrawString(lbld1.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, ev.MarginBounds.Width + 130, PosicionY, formatoc)

            PosicionY += Fontbody.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Recargos y Fletes " + Mone.ToString, Fontbody, Brushes.Black, ev.MarginBounds.Width - 100, PosicionY)
            ev.Graphics.DrawString(lbltfletes.Text, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, ev.MarginBounds.Width + 130, PosicionY, formatoc)

            PosicionY += Fontbody.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Total Compra " + Mone.ToString, Fontbody, Brushes.Black, ev.MarginBounds.Width - 100, PosicionY)
            ev.Graphics.DrawString(LBLSUBtotal.Text, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, ev.MarginBounds.Width + 130, PosicionY, formatoc)

            PosicionY += Fontbody.GetHeight(ev.Graphics) + 5
            ev.Graphics.DrawLine(Pens.Gray, PosicionX, PosicionY, ev.MarginBounds.Width + 160, PosicionY)
            PosicionY += Fontbody.GetHeight(ev.Graphics) + 2
            ' The footer is placed at a fixed point below the bottom margin, not at PosicionY, so
            ' it sits in the same place on every page.
            ev.Graphics.DrawString("Sistemas DordaBex - Restaurant  Versión 1.0.49 - 23MR20 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.sistemas-pos.example", New Font("Arial", 6, FontStyle.Regular), Brushes.Black, PosicionX, ev.MarginBounds.Bottom + 20)
            ItemsImpresos = 0
            ev.HasMorePages = False
        Else
            ' Else branch: rows remain, so a continuation note is printed and HasMorePages = True
            ' makes the print document call this handler again, starting at the current
            ' ItemsImpresos.
            PosicionY += Fontbody.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", Fontbody, Brushes.Black, PosicionX, PosicionY)

            PosicionY += Fontbody.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Sistemas DordaBex - Restaurant  Versión 1.0.49 - 23MR20 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.sistemas-pos.example", New Font("Arial", 6, FontStyle.Regular), Brushes.Black, PosicionX, ev.MarginBounds.Bottom + 20)
            Page1 += 1
            ev.HasMorePages = True
        End If
    End Sub


    Private Sub VistaPreviaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VistaPreviaToolStripMenuItem.Click
        ' An empty purchase leaves the shared print state untouched and prints nothing.
        If Dbcompra.Rows.Count = 0 Then Exit Sub
        ItemsImpresos = 0
        ' maximoTotal is the index of the last row, not the row count; both fields must be set
        ' before imprimirtodos so the page handler starts at row 0 and knows where to stop.
        maximoTotal = Dbcompra.Rows.Count - 1
        imprimirtodos(0, False)
    End Sub

    Private Sub txtvence_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtvence.KeyPress
        If e.KeyChar = Chr(13) Then txtnumfac.Focus()
    End Sub

    Private Sub txtemite_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtemite.KeyPress
        ' Enter on the issue date: for a cash purchase (Rbcont), the due date is set to the issue
        ' date and focus skips the due-date field.
        If e.KeyChar = Chr(13) Then ' verifica si presiono la tecla ENTER.

            If Rbcont.Checked = True Then
                txtvence.Value = txtemite.Value
                txtnumfac.Focus()
            Else
                txtvence.Focus()
            End If
        End If
    End Sub

    Private Sub txtemite_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtemite.LostFocus
        If Rbcont.Checked = True Then
            ' On leaving the issue date, a cash purchase copies the issue date text into the due
            ' date through eformatTime and CDate; otherwise the due-date field is enabled for
            ' editing.
            txtvence.Text = CDate(eformatTime(txtemite.Text))
        Else
            txtvence.Enabled = True
        End If
    End Sub

    Private Sub txtemite_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtemite.GotFocus
    End Sub

    ''' <summary>
    ''' Keeps the same cash rule when the date is changed with the mouse, which raises no KeyPress
    ''' or LostFocus.
    ''' </summary>
    Private Sub txtemite_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtemite.ValueChanged
        If Rbcont.Checked = True Then
            txtvence.Value = txtemite.Value
        Else
            txtvence.Enabled = True
        End If
        ' Only the month is compared, not the year. If txtaplica is on March 10 and the issue date
        ' changes to March 25, txtaplica becomes March 25; if the issue date moves to April 2, the
        ' months differ and txtaplica stays unchanged.
        If txtaplica.Value.Month = txtemite.Value.Month Then
            txtaplica.Text = txtemite.Text
        End If
    End Sub

    Private Sub VerificarEstaCompraEnElLibroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The action needs rows in db3 and a purchase reference in lblcompran, and refuses to run
        ' while tlsalvar or btnfinpaso1 is enabled, which the message treats as a purchase still
        ' being entered.
        If db3.Rows.Count < 1 Then Exit Sub
        If lblcompran.Text = Nothing Then Exit Sub
        If tlsalvar.Enabled = True Or btnfinpaso1.Enabled = True Then
            MsgBox("¡Se esta ejecutando una compra en este momento!", MsgBoxStyle.Exclamation, "Compras")
            Exit Sub
        End If

        ' Text values have their single quotes doubled before being placed in the SQL string.
        ' Numeric labels go through CDbl and back to text, and then each comma is replaced with a
        ' dot; in a comma-decimal culture "1234,5" becomes "1234.5". lbtipo, lbanula, lbnafec,
        ' lbreten and lgasto are always written as 0.
        If CrearVarios("INSERT INTO lbcompras(lbref,lbfecha,lbrif,lbnombre,lbnfac,lbctrl," _
        & "lbtipo,lbanula,lbnafec,lbtotal,lbexento,lbbase1,lbiva1,lbbase2,lbiva2,lbbase3,lbiva3,lbbase4,lbiva4,lbvaliv1,lbvaliv2,lbvaliv3,lbvaliv4,lbreten,lgasto) " _
        & "VALUES('" & Replace(lblcompran.Text, "'", "''") _
        & "','" & txtemite.Value _
        & "','" & Replace(Strings.Left(txtrifprov.Text.ToUpper, 150), "'", "''") _
        & "','" & Replace(txtprov.Text.ToUpper, "'", "''") _
        & "','" & Replace(txtnumfac.Text, "'", "''") _
        & "','" & Replace(txtcontrol.Text, "'", "''") _
        & "',0,0,0," & Replace(CDbl(label47.Text), ",", ".") & "," _
        & Replace(CDbl(lblex.Text), ",", ".") & "," _
        & Replace(CDbl(lbl1.Text), ",", ".") & "," _
        & Replace(CDbl(lbli1.Text), ",", ".") & "," _
        & Replace(CDbl(lbl2.Text), ",", ".") & "," _
        & Replace(CDbl(lbli2.Text), ",", ".") & "," _
        & Replace(CDbl(lbl3.Text), ",", ".") & "," _
        & Replace(CDbl(lbli3.Text), ",", ".") & "," _
        & Replace(CDbl(lbl4.Text), ",", ".") & "," _
        & Replace(CDbl(lbli4.Text), ",", ".") & "," _
        & Replace(Iva1, ",", ".") & "," _
        & Replace(Iva2, ",", ".") & "," _
        & Replace(Iva3, ",", ".") & "," _
        & Replace(Iva4, ",", ".") & ",0,0);") = True Then
            ' The two messages depend only on what CrearVarios returns: True is reported as
            ' validated and any other result as already in the book.
            MsgBox("¡Compra Validada Satisfactoriamente!", MsgBoxStyle.Information, "Compra Validada")
        Else
            MsgBox("¡Ya existe en el libro de compras!", MsgBoxStyle.Information, "Compra Validada")
        End If
    End Sub

    Private Sub rba_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rba.CheckedChanged
        ' Invoice mode: the txtna field is cleared and disabled, and label55 changes the document
        ' line printed by IMP_LPcompras.
        Label13.Text = "Factura #"
        label55.Text = "Factura de Compra "
        Label13.ForeColor = Color.Black
        txtna.Enabled = False
        txtna.Text = Nothing
        txtemite.Focus()
    End Sub

    Private Sub rnc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rnc.CheckedChanged
        ' Credit-note mode marks the number label in red and enables txtna, but keeps any text
        ' already in it.
        Label13.Text = "N.Credito"
        label55.Text = "Nota de Credito "
        Label13.ForeColor = Color.Red
        txtna.Enabled = True
        txtemite.Focus()
    End Sub

    Private Sub rbamb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbamb.CheckedChanged
        ' Local mode: disables the import button, enables the supplier and base groups, resets
        ' every import field through clearImport, then recalculates the local totals.
        btnimport.Enabled = False
        grppro.Enabled = True
        grpbase.Enabled = True
        clearImport()
        sumarValorLocal()
        txtemite.Focus()
    End Sub

    Private Sub clearImport()
        ' Resets the import amounts to 0 and both currency displays to the base currency Mone.
        lblid2.Text = 0
        txtprovee2.Text = ""
        cmbmoneda.Text = Mone.ToString
        lblformat.Text = Mone.ToString
        Label91.Text = 0
        txtfobi.Text = 0
        txtfletei.Text = 0
        txtseguroi.Text = 0
        txtajusti.Text = 0
        txtotri.Text = 0
        txtvcifi.Text = 0
        txtderi.Text = 0
        txtnaci.Text = 0
        txtajus2i.Text = 0
        txtivadeimp.Text = 0
        TextBox4.Text = 0
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        ' Import mode is the opposite of rbamb: the import button is enabled and the two groups
        ' are disabled, but the import fields are not cleared.
        sumarValorLocal()
        btnimport.Enabled = True
        grppro.Enabled = False
        grpbase.Enabled = False
        txtemite.Focus()
    End Sub

    Public Sub sumarValorLocal()
        ' Nothing is recalculated unless the base txtprobase is numeric. Non-numeric surcharge
        ' inputs are written back as 0, while lblf3 is read as it is and must already be numeric.
        If Not IsNumeric(txtprobase.Text) Then Exit Sub
        If Not IsNumeric(txtotr.Text) Then txtotr.Text = 0
        If Not IsNumeric(txtflt.Text) Then txtflt.Text = 0
        If Not IsNumeric(txtfl1.Text) Then txtfl1.Text = 0
        If Not IsNumeric(txtfl2.Text) Then txtfl2.Text = 0
        ' For example, otr 10, flt 20, fl1 0, fl2 0 and lblf3 5 give lblt1 = 35.00; the percentage
        ' label comes from DevPorcentDos with the base and that sum.
        lblt1.Text = Format(CDbl(txtotr.Text) + CDbl(txtflt.Text) + CDbl(txtfl1.Text) + CDbl(txtfl2.Text) + CDbl(lblf3.Text), "0.00")
        lblpr1.Text = DevPorcentDos(CDbl(txtprobase.Text), CDbl(lblt1.Text))

        If Not IsNumeric(txtindirec.Text) Then txtindirec.Text = 0
        ' Indirect cost is the base times the rate divided by 100; for example, base 1000 at 5
        ' gives 50.00, and with the sum above the total becomes 85.00.
        lblf2.Text = Format(CDbl(txtprobase.Text) * CDbl(txtindirec.Text) / 100, "0.00")
        lblpr2.Text = Format(CDbl(txtindirec.Text), "0.00")

        ' Adds lblf2 and lblt1 (which already holds lblf3) after each has been formatted to two
        ' decimals and read back in the same culture.
        lbltotalr.Text = Format(CDbl(lblf2.Text) + CDbl(lblt1.Text), "0.00")

    End Sub
End Class
