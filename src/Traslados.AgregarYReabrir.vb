' Builds the list of items for a transfer between stock locations, lets a user reopen saved
' consumption or transfer records from a history grid, and prints that grid page by page. When a
' line is added, the header fields, the product code and the quantity are checked first, and stock
' is checked against the chosen origin before the row goes into dbtrl. Enter-key handlers move
' focus through the header fields in a fixed order. Opening a record depends on column 6 of db1,
' which decides which file prefix, form fields and tab are used. Printing keeps the counters
' ItemsImpresos and page1 from one PrintPage call to the next, so they must start at 0 and 1
' before a print run.
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient

Partial Public Class Traslados
    Inherits System.Windows.Forms.Form

    Private Sub cmdagrg_Click(sender As Object, e As EventArgs) Handles cmdagrg.Click
        ' The button does nothing while cmdpr is disabled, and adding a row is what enables cmdpr
        ' at the end of this handler.
        If cmdpr.Enabled = False Then : Exit Sub : End If
        ' The label holds placeholder text until cmbe4 sets it, so both the placeholder and an
        ' empty label count as having no origin.
        If lblori.Text = "¡No se ha Seleccionado origen!" Or lblori.Text = vbNullString Then
            MsgBox("¡Debe seleccionar el origen de los productos", MsgBoxStyle.Exclamation, "Traslados") : Exit Sub
        End If
        If lbldest.Text = "¡No se ha Seleccionado Destino!" Or lbldest.Text = vbNullString Then
            MsgBox("¡Debe seleccionar el Destino de los productos", MsgBoxStyle.Exclamation, "Traslados") : Exit Sub
        End If
        ' Both labels are filled from combo items, so equal text means the same location was
        ' picked twice.
        If lblori.Text = lbldest.Text Then
            MsgBox("¡El origen y el destino no puede ser el mismo!", MsgBoxStyle.Exclamation, "Traslados")
            cmbe4.Focus()
            Exit Sub
        End If
        If TXTE1.Text = "" Then
            MsgBox("¡Debe haber un responsable para esta acción!", MsgBoxStyle.Exclamation, "Traslados")
            TXTE1.Focus() : Exit Sub
        End If
        If txte5.Text = "" Then
            MsgBox("¡Alguien debe recibir este traslado!", MsgBoxStyle.Exclamation, "Traslados")
            txte5.Focus() : Exit Sub
        End If
        If CMBE2.Text = "" Then
            MsgBox("¡Debe especificar un motivo!", MsgBoxStyle.Exclamation, "Traslados")
            CMBE2.Focus() : Exit Sub
        End If
        ' An empty scanned code or an empty loaded product code ends the handler without a
        ' message.
        If te1.Text = vbNullString Then : Exit Sub : End If
        If lblcodigo.Text = vbNullString Then : Exit Sub : End If

        ' The comparison ignores case, so "ab12" typed against a loaded "AB12" is accepted.
        If te1.Text.ToUpper <> lblcodigo.Text.ToUpper Then
            MsgBox("¡Codigo Incorrecto!", MsgBoxStyle.Exclamation, "Codigo Incorrecto")
            Exit Sub
        End If

        ' A quantity that is not numeric is reset to 0 and focus returns to the field, with no
        ' message.
        If Not IsNumeric(txtc1.Text) Then
            txtc1.Text = 0
            txtc1.Focus()
            Exit Sub
        End If
        ' A quantity of 0 or less is refused.
        If (txtc1.Text) <= 0 Then
            txtc1.Text = 0
            txtc1.Focus()
            Exit Sub
        End If

        Dim existenciaOrigen As Double

        ' Items of type 1 are checked through the stock class, and every other type is checked
        ' against the quantities already shown on the form.
        If Val(txttip1.Text) = 1 Then
            Dim DeposiT As String = "EX"
            ' Any origin other than the three deposits is sent as "EX".
            If lblori.Text = "Deposito 1" Then
                DeposiT = "D1"
            ElseIf lblori.Text = "Deposito 2" Then
                DeposiT = "D2"
            ElseIf lblori.Text = "Deposito 3" Then
                DeposiT = "D3"
            Else
                DeposiT = "EX"
            End If
            Dim StK As New stock
            ' Only a return value of 1 counts as enough stock. On this path existenciaOrigen is
            ' left at 0, and that 0 is what ADDFila receives.
            Dim Existe As Integer = StK.Get_ExisteCombos(lblcodigo.Text, (txtc1.Text), DeposiT)
            If Existe <> 1 Then
                MsgBox("¡No existe suficiente existencia para Trasladar en " & lblori.Text & "!", MsgBoxStyle.Critical, "Existencia Insuficiente")
                txtc1.Focus()
                Exit Sub
            End If
        Else
            ' If the origin matches none of these four texts, existenciaOrigen stays 0 and every
            ' positive quantity fails the check below.
            If lblori.Text = "Existencia Local" Then
                existenciaOrigen = te6.Text
            ElseIf lblori.Text = "Deposito 1" Then
                existenciaOrigen = (te7.Text)
            ElseIf lblori.Text = "Deposito 2" Then
                existenciaOrigen = (te8.Text)
            ElseIf lblori.Text = "Deposito 3" Then
                existenciaOrigen = (te9.Text)
            End If
            ' The text is converted implicitly for the comparison. For example, a quantity of "5"
            ' against a te7 value of "3" for Deposito 1 shows the message and stops.
            If (txtc1.Text) > existenciaOrigen Then
                MsgBox("¡No existe suficiente existencia en " & lblori.Text & " para trasladar!", MsgBoxStyle.Critical, "Existencia Insuficiente")
                txtc1.Focus()
                Exit Sub
            End If
        End If


        ' If the check finds te1's code in dbtrl, the row is refused. Otherwise the row is added,
        ' and the totals and scrolling are updated.
        If comprobarCodigO(te1.Text, dbtrl) Then
            MsgBox("¡Ya existe este codigo en el listado!", MsgBoxStyle.Critical, "Traslados")
        Else
            ADDFila("Traslado", txtc1.Text, existenciaOrigen)
            suma_traslado()
            Grid_Autoscrolling(dbtrl)
            ' Once the list has at least one row, the controls for processing and cancelling the
            ' transfer are enabled.
            If dbtrl.Rows.Count > 0 Then
                AutoprotecT(False)
                grp2.Enabled = (True)
                cmdpr.Enabled = (True)
                cmdcl.Enabled = (True)
            End If
            ' The entry fields are cleared and focus goes back to the code box, ready for the next
            ' item.
            localClear(1)
            te1.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Enter moves through the fields in this order: TXTE1, CMBE2, txte3, cmbe4, txte5, txte6,
    ''' cmbe7, txte8, txte9, txte10, and finally btn1.
    ''' </summary>
    Private Sub TXTE1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXTE1.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            CMBE2.Focus()
        End If
    End Sub
    Private Sub cmbe2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CMBE2.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            txte3.Focus()
        End If
    End Sub
    Private Sub TXTE3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txte3.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            cmbe4.Focus()
        End If
    End Sub

    Private Sub cmbe4_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbe4.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            txte5.Focus()
        End If
    End Sub
    Private Sub TXTE5_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txte5.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            txte6.Focus()
        End If
    End Sub
    Private Sub TXTE6_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txte6.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            cmbe7.Focus()
        End If
    End Sub

    Private Sub cmbe7_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbe7.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            txte8.Focus()
        End If
    End Sub
    Private Sub TXTE8_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txte8.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            txte9.Focus()
        End If
    End Sub

    Private Sub TXTE9_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txte9.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            txte10.Focus()
        End If
    End Sub

    Private Sub TXTE10_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txte10.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            btn1.Focus()
        End If
    End Sub
    Private Sub cmbe4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbe4.SelectedIndexChanged
        ' lblori copies the selected item, and this is the text that the validation and the
        ' deposit mapping in cmdagrg_Click compare against.
        lblori.Text = cmbe4.SelectedItem

    End Sub

    Private Sub cmbe7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbe7.SelectedIndexChanged
        ' The group is hidden first and shown again only for the "Sucursales" destination while
        ' SucurRed is True.
        GP6.Visible = False
        lbldest.Text = cmbe7.SelectedItem
        If (SucurRed = True) And cmbe7.Text = "Sucursales" Then
            GP6.Visible = True
            ' Val reads the leading number of n1, so "3" gives "Sucursal 3" and text that is not
            ' numeric gives "Sucursal 0".
            lblrecibo.Text = "Sucursal " & Val(n1.Text)
        Else
            lblrecibo.Text = "Traslado Local"
        End If
    End Sub
    Private Sub db1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles db1.DoubleClick
        ' With no rows there is no current row to read, so the handler returns early.
        If db1.Rows.Count < 1 Then Exit Sub
        slrow3 = db1.CurrentRow.Index
        proceder(slrow3)
    End Sub

    Private Sub db1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles db1.KeyPress
        If db1.Rows.Count < 1 Then Exit Sub
        ' The row index is stored for any key, but a record opens only on Enter.
        slrow3 = db1.CurrentRow.Index
        If e.KeyChar = Chr(Keys.Enter) Then
            proceder(slrow3)
        End If
    End Sub
    Sub proceder(ByVal lin As Integer)
        ' No record is opened while the status menu reads "Ocupado".
        If EstadoToolStripMenuItem.Text = "Ocupado" Then : Exit Sub : End If
        ' Column 6 holds the destination, and the value "Autoconsumo" marks a consumption record
        ' instead of a transfer.
        If db1.Item(6, lin).Value = "Autoconsumo" Then
            ' A consumption record needs the file "Ar" plus the number from column 1 under
            ' Cuentas. A transfer needs the "Tr" file checked below.
            If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Cuentas\Ar" & db1.Item(1, lin).Value & ".dat") = False Then
                MsgBox("¡No se encuentra el registro solicitado", MsgBoxStyle.Critical, "Autoconsumo") : Exit Sub
            End If
            ' The grid values are copied into the form only when AbrirAutos reports success, and
            ' then tab index 1 is shown.
            If AbrirAutos(db1.Item(1, lin).Value) Then
                lblnu1.Text = db1.Item(1, lin).Value
                TextBox2.Text = db1.Item(0, lin).Value
                cmbmotivo.Text = db1.Item(2, lin).Value
                txt2.Text = db1.Item(3, lin).Value
                txt1.Text = db1.Item(4, lin).Value
                lblorigen.Text = db1.Item(5, lin).Value
                cmborigenA.Text = lblorigen.Text
                TextBox3.Text = db1.Item(14, lin).Value

                TabControl1.SelectTab(1)
                suma_autoconsumo()
            End If
        Else
            If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Cuentas\Tr" & db1.Item(1, lin).Value & ".dat") = False Then
                MsgBox("¡No se encuentra el registro solicitado", MsgBoxStyle.Critical, "Autoconsumo") : Exit Sub
            End If
            If AbrirTrasl(db1.Item(1, lin).Value) Then
                txtnro.Text = db1.Item(1, lin).Value
                txtfecha.Text = db1.Item(0, lin).Value
                CMBE2.Text = db1.Item(2, lin).Value
                txte3.Text = db1.Item(3, lin).Value
                TXTE1.Text = db1.Item(4, lin).Value
                lblori.Text = db1.Item(5, lin).Value
                cmbe4.Text = lblori.Text
                lbldest.Text = db1.Item(6, lin).Value
                cmbe7.Text = lbldest.Text
                txte5.Text = db1.Item(7, lin).Value
                txte6.Text = db1.Item(8, lin).Value
                ' These three fields are not stored in the grid columns, so they are reset to 0
                ' when a transfer is reopened.
                txte8.Text = 0
                txte9.Text = 0
                txte10.Text = 0
                txtfirma.Text = db1.Item(14, lin).Value
                ' The transfer is shown on tab index 2 and its totals are recomputed from the
                ' loaded rows.
                TabControl1.SelectTab(2)
                suma_traslado()
            End If
        End If
    End Sub
    ''' <summary>
    ''' PrintPage handler that prints one page of db1 per call, starting at row ItemsImpresos and
    ''' continuing until the bottom margin or the last row.
    ''' </summary>
    Private Sub Imprime_Lista(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim newfont1 As New System.Drawing.Font("Arial", 12, FontStyle.Bold)
        Dim newfont2 As New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        Dim y1, x1 As Single
        ' The header starts 70 units above and to the left of the margins, outside the area used
        ' for the rows.
        y1 = ev.MarginBounds.Top - 70 : x1 = ev.MarginBounds.Left - 70
        Dim alrJ As New StringFormat()
        Dim numP, sp1 As New StringFormat(StringFormatFlags.NoClip)
        numP.Alignment = StringAlignment.Center
        sp1.Alignment = StringAlignment.Near
        alrJ.Alignment = StringAlignment.Far

        If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Servicios\logo.jpg") = True Then
            ' Using disposes the image after drawing, which releases the file that Image.FromFile
            ' holds open.
            Using logo As Image = Image.FromFile(RGlobaL & Empfolder & "Servicios\logo.jpg")
                ev.Graphics.DrawImage(logo, (ev.MarginBounds.Width + 70), y1, 100, 100)
            End Using
        End If

        ev.Graphics.DrawString(NombreEmpresa.ToString(), newfont1, Brushes.DarkBlue, x1, y1) 'Nombre de la Empresa
        y1 = y1 + newfont1.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(IDpais.ToString() & " " & RifEmpresa.ToString(), newfont2, Brushes.Black, x1, y1) 'Rif
        ' newfont2 is disposed before each replacement, so only the current font stays allocated.
        newfont2.Dispose()
        newfont2 = New Font("Arial", 7, FontStyle.Regular)
        ev.Graphics.DrawString("Fecha " & main.lblfecaja.Text, newfont2, Brushes.Black, (ev.MarginBounds.Width + 60), y1, alrJ)
        y1 = y1 + newfont2.GetHeight(ev.Graphics) + 3
        ev.Graphics.DrawString(DirEmpresa.ToString(), newfont2, Brushes.Black, x1, y1) 'Direccion
        y1 = y1 + newfont2.GetHeight(ev.Graphics) + 2
        newfont2.Dispose()
        newfont2 = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Teléfonos: " & TelEmpresa.ToString(), newfont2, Brushes.Black, x1, y1) 'Telefonos
        y1 = y1 + newfont2.GetHeight(ev.Graphics)
        ev.Graphics.DrawString("Pagina " & CStr(page1), newfont2, Brushes.Black, (ev.MarginBounds.Width + 60), y1, alrJ)
        ' The spacing before the title uses the larger bold font's height, which leaves a wider
        ' gap.
        y1 = y1 + newfont1.GetHeight(ev.Graphics) + 20
        Dim pos2 As New Rectangle(x1, y1, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString(lblopcione.Text.ToUpper, newfont1, Brushes.Blue, pos2, numP)

        y1 = y1 + newfont1.GetHeight(ev.Graphics)
        ev.Graphics.DrawString("Fecha", newfont2, Brushes.Black, 20, y1)
        ev.Graphics.DrawString("Numero", newfont2, Brushes.Black, 140, y1, alrJ)
        ev.Graphics.DrawString("Motivo", newfont2, Brushes.Black, 150, y1)
        ev.Graphics.DrawString("Explica", newfont2, Brushes.Black, 300, y1)
        ev.Graphics.DrawString("Origen", newfont2, Brushes.Black, 400, y1)
        ev.Graphics.DrawString("Destino", newfont2, Brushes.Black, 470, y1)
        ev.Graphics.DrawString("Responsable", newfont2, Brushes.Black, 550, y1)
        ev.Graphics.DrawString("Total", newfont2, Brushes.Black, 720, y1, alrJ)
        ev.Graphics.DrawString("Cantidades", newfont2, Brushes.Black, 800, y1, alrJ)
        y1 = y1 + newfont2.GetHeight(ev.Graphics) + 1
        Dim rowFont As New Font("Arial", 7, FontStyle.Regular)
        Do
            ' Left cuts each value to a fixed number of characters so it fits between the fixed x
            ' positions of the columns.
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(db1.Item(0, ItemsImpresos).Value, 10), rowFont, Brushes.Black, 20, y1)
            ev.Graphics.DrawString(db1.Item(1, ItemsImpresos).Value, rowFont, Brushes.Black, 140, y1, alrJ)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(db1.Item(2, ItemsImpresos).Value, 30), rowFont, Brushes.Black, 150, y1)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(db1.Item(3, ItemsImpresos).Value, 18), rowFont, Brushes.Black, 300, y1)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(db1.Item(5, ItemsImpresos).Value, 14), rowFont, Brushes.Black, 400, y1)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(db1.Item(6, ItemsImpresos).Value, 14), rowFont, Brushes.Black, 470, y1)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(db1.Item(4, ItemsImpresos).Value, 15), rowFont, Brushes.Black, 550, y1)
            ' Column 10 is printed under "Total" and column 9 under "Cantidades", both
            ' right-aligned on their x position.
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(db1.Item(10, ItemsImpresos).Value, 20), rowFont, Brushes.Black, 720, y1, alrJ)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(db1.Item(9, ItemsImpresos).Value, 20), rowFont, Brushes.Black, 800, y1, alrJ)
            ItemsImpresos = ItemsImpresos + 1
            y1 = y1 + newfont2.GetHeight(ev.Graphics) + 1
            ' At least one row is drawn on each page. If maximoTotal is 2, rows 0, 1 and 2 print
            ' and ItemsImpresos ends at 3.
            If y1 >= ev.MarginBounds.Bottom OrElse ItemsImpresos >= maximoTotal + 1 Then Exit Do
        Loop
        ' Having gone past maximoTotal means the last row is printed, so the counter goes back to
        ' 0 for the next print run and no more pages are requested.
        If ItemsImpresos > maximoTotal Then
            y1 = y1 + newfont2.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Sistemas DordaBex - Restaurant  Versión 1.0.49 - 23MR20 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", New Font("Arial", 6, FontStyle.Regular), Brushes.Black, x1, (ev.MarginBounds.Bottom + 20))
            ItemsImpresos = 0
            ev.HasMorePages = False
        Else
            y1 = y1 + newfont2.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", newfont2, Brushes.Black, x1, y1)
            y1 = y1 + newfont2.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Sistemas DordaBex - Restaurant  Versión 1.0.49 - 23MR20 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", New Font("Arial", 6, FontStyle.Regular), Brushes.Black, x1, (ev.MarginBounds.Bottom + 20))
            ' Otherwise the page number is increased and another PrintPage call continues from the
            ' row where this one stopped.
            page1 = page1 + 1
            ev.HasMorePages = True
        End If
        rowFont.Dispose()
        newfont1.Dispose()
        newfont2.Dispose()
    End Sub

    Private Sub db1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles db1.KeyDown
        ' When the grid is empty there is no CurrentRow, so the handler returns before reading its
        ' index.
        If db1.Rows.Count = 0 Then
            Exit Sub
        End If
        ' slrow1 records the row that was current when the key went down.
        slrow1 = db1.CurrentRow.Index
    End Sub
    Private Sub t1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles t1.KeyPress
        ' The origin check runs on every keystroke before the Enter test, so typing with no origin
        ' shows the message on each key.
        If cmdproceder.Enabled = False Then : Exit Sub : End If
        If lblorigen.Text = "¡No se ha Seleccionado origen!" Or lblorigen.Text = vbNullString Then
            MsgBox("¡Debe seleccionar el origen de los productos", MsgBoxStyle.Exclamation, "Autoconsumo") : Exit Sub
        End If
        If e.KeyChar = Chr(Keys.Enter) Then
            ' On Enter, the typed text is passed to Find_Ajuste with False as the second argument.
            Call Find_Ajuste(t1.Text, False)
        End If
    End Sub
End Class
