' Applies the stock and price adjustments listed in the db1 grid to the productos table in MySQL,
' and handles product lookup, tab tracking and printing for the same form. Button1_Click walks
' every grid row. Marked rows get a stock UPDATE plus history and inventory-movement records, and
' rows flagged in column 36 get a cost and price UPDATE. Unmarked rows and successfully adjusted
' rows are copied into db2 as the report. Outcomes are written back into db1 (column 37 YES or
' ERROR, column 36 set to 2, green or red cells), so pressing the button again retries only the
' stock rows that failed.
Imports MySql.Data.MySqlClient

Partial Public Class AjLista
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appending "" turns a Nothing cell into an empty string before MySqlHelper.EscapeString
    ''' escapes it, so the result can sit inside the single-quoted pcode literal of the UPDATE
    ''' statements.
    ''' </summary>
    Private Function SqlText(ByVal valor As Object) As String
        Return MySqlHelper.EscapeString(valor & "")
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If db1.Rows.Count = 0 Then Exit Sub
        ' Both counters are read with Val, so a blank or non-numeric label counts as 0; with
        ' nothing marked for stock and no price changes the run stops before any database work.
        If Val(lblmarcados.Text) = 0 And Val(lblchnprices.Text) = 0 Then Exit Sub
        Dim preguntas As Int16
        preguntas = MsgBox("¿Desea Aplicar los ajustes realizados", vbQuestion + vbYesNo, "Aplicar Ajustes")
        If preguntas = vbNo Then Exit Sub
        Pb1.Value = 0
        ' The maximum is RowCount - 1 because the loop sets Value to the zero-based row index i,
        ' so the last row fills the bar exactly.
        Pb1.Maximum = db1.RowCount - 1
        db2.Rows.Clear()
        Dim enc As Int32
        Dim a1, a2, a4, a5, a6, a7 As Double
        Dim a3 As Int32
        Dim seterror As Boolean
        Dim exex, sobra, falta As Int32

        Dim getit, unsobranteAJ As Double
        Dim susgrailin As String
        For i As Integer = 0 To db1.RowCount - 1

            ' A row is processed for stock when its code cell has red text or a previous press
            ' labelled it ERROR. A successful row gets white text and YES, so on a later press it
            ' falls through to the zero-quantity branch instead of being applied twice.
            If db1.Rows(i).Cells(0).Style.ForeColor = Color.Red Or CStr(db1.Rows(i).Cells(37).Value) = "ERROR" Then
                unsobranteAJ = 0
                getit = 0
                ' The sign of column 18 picks the direction. For example, -3 gives unsobranteAJ =
                ' 3 (an entry), 4 gives getit = 4 (an adjustment out), and 0 leaves both at 0,
                ' which goes through the entry branch with a zero quantity.
                If CDbl(db1.Rows(i).Cells(18).Value) < 0 Then
                    unsobranteAJ = Math.Abs(CDbl(db1.Rows(i).Cells(18).Value))
                Else
                    getit = CDbl(db1.Rows(i).Cells(18).Value)
                End If
                If CStr(db1.Rows(i).Cells(37).Value) <> "YES" Then
                    enc = 0
                    seterror = False
                    Try
                        If getit > 0 Then
                            ' CDbl values become text in the current culture, so Replace turns a
                            ' decimal comma into the point SQL expects. With cost 2.5 in column 21
                            ' and getit = 4, pajustadox grows by 4 and ptotalajustado by 10,
                            ' rounded to decRen digits. Existence and the three deposit columns
                            ' are overwritten with the grid's values, not added to.
                            seterror = CrearVarios("UPDATE productos SET pexiste = " & Replace(CDbl(db1.Rows(i).Cells(3).Value), ",", ".") & _
                                                           ", pdeposito1 = " & Replace(CDbl(db1.Rows(i).Cells(6).Value), ",", ".") & _
                                                           ", pdeposito2 = " & Replace(CDbl(db1.Rows(i).Cells(9).Value), ",", ".") & _
                                                           ", pdeposito3 = " & Replace(CDbl(db1.Rows(i).Cells(12).Value), ",", ".") & _
                                                           ", pajustadox = pajustadox + " & Replace(getit, ",", ".") & _
                                                           ", ptotalajustado = ptotalajustado +" & Replace(Math.Round(CDbl(db1.Rows(i).Cells(21).Value) * getit, decRen), ",", ".") & _
                                                           " WHERE pcode ='" & SqlText(db1.Rows(i).Cells(0).Value) & "';")
                            If seterror = True Then
                                ' CrearVarios returning True is treated as success, and only then
                                ' are the purchase-history line and the inventory movement (type
                                ' code 2 here, 0 in the entry branch) written. The history cost
                                ' here is rounded with decRen, while the entry branch rounds with
                                ' decTot.
                                Call Hist_comprasSave(main.lblfecaja.Text, db1.Rows(i).Cells(1).Value, "Autoconsumo o Ajuste ", 0, Math.Round(CDbl(db1.Rows(i).Cells(21).Value), decRen), getit, Math.Round(CDbl(db1.Rows(i).Cells(29).Value), decRen), db1.Rows(i).Cells(0).Value)
                                Call Modifica_inventarioTodos(main.lblfecaja.Text, 2, db1.Rows(i).Cells(0).Value, db1.Rows(i).Cells(1).Value, getit, db1.Rows(i).Cells(29).Value, db1.Rows(i).Cells(21).Value, main.lblfecaja.Text, main.lblhora.Text, "Ajuste / Autoconsumo mediante listado", UserOnline, YoSoy, False)
                                enc = 1
                            Else
                                enc = 0
                            End If
                        Else
                            ' Mirror of the branch above for entries. With column 18 = -3 and cost
                            ' 2.5, pentradasx grows by 3 and ptotalentradas by 7.5.
                            seterror = CrearVarios("UPDATE productos SET pexiste = " & Replace(CDbl(db1.Rows(i).Cells(3).Value), ",", ".") & _
                                                          ", pdeposito1 = " & Replace(CDbl(db1.Rows(i).Cells(6).Value), ",", ".") & _
                                                          ", pdeposito2 = " & Replace(CDbl(db1.Rows(i).Cells(9).Value), ",", ".") & _
                                                          ", pdeposito3 = " & Replace(CDbl(db1.Rows(i).Cells(12).Value), ",", ".") & _
                                                          ", pentradasx = pentradasx + " & Replace(unsobranteAJ, ",", ".") & _
                                                          ", ptotalentradas =ptotalentradas +" & Replace(Math.Round(CDbl(db1.Rows(i).Cells(21).Value) * unsobranteAJ, decRen), ",", ".") & _
                                                          " WHERE pcode ='" & SqlText(db1.Rows(i).Cells(0).Value) & "';")
                            If seterror = True Then
                                Call Hist_comprasSave(main.lblfecaja.Text, db1.Rows(i).Cells(1).Value, "Entrada x Ajuste ", unsobranteAJ, Math.Round(CDbl(db1.Rows(i).Cells(21).Value), decTot), 0, 0, db1.Rows(i).Cells(0).Value)
                                Call Modifica_inventarioTodos(main.lblfecaja.Text, 0, db1.Rows(i).Cells(0).Value, db1.Rows(i).Cells(1).Value, unsobranteAJ, db1.Rows(i).Cells(29).Value, db1.Rows(i).Cells(21).Value, main.lblfecaja.Text, main.lblhora.Text, "Entrada por Ajuste mediante listado", UserOnline, YoSoy, False)
                                enc = 1
                            Else
                                enc = 0
                            End If
                        End If
                    Catch ex As Exception
                        ' An exception before the product UPDATE succeeds leaves enc at 0, so the
                        ' row falls into the ERROR branch below. After a successful UPDATE the row
                        ' counts as applied, so pressing the button again does not repeat it.
                        If enc = 0 Then
                            If seterror = True Then enc = 1
                        End If
                    End Try
                    ' enc = 1 means the product UPDATE succeeded. The row turns green, is stamped
                    ' YES and counts in exex. Otherwise it turns red, is stamped ERROR and counts
                    ' in sobra.
                    If enc = 1 Then
                        db1.Rows(i).Cells(0).Style.BackColor = Color.Green
                        db1.Rows(i).Cells(0).Style.ForeColor = Color.White
                        db1.Rows(i).Cells(1).Style.ForeColor = Color.White
                        db1.Rows(i).Cells(1).Style.BackColor = Color.Green
                        db1.Rows(i).Cells(37).Style.BackColor = Color.Green
                        db1.Rows(i).Cells(37).Style.ForeColor = Color.White
                        db1.Rows(i).Cells(37).Value = "YES"
                        ' In db2 the tenth and eleventh values are the quantity in and out, and
                        ' the fourteenth and fifteenth are their values at column 21's cost.
                        ' Exactly one of each pair is non-zero, depending on the direction.
                        If getit > 0 Then
                            ' Math.Round rounds the line total to decRen digits, the same
                            ' rounding sent to the database.
                            db2.Rows.Add(db1.Rows(i).Cells(0).Value, db1.Rows(i).Cells(1).Value, db1.Rows(i).Cells(25).Value, db1.Rows(i).Cells(26).Value, db1.Rows(i).Cells(27).Value, db1.Rows(i).Cells(28).Value, db1.Rows(i).Cells(20).Value, db1.Rows(i).Cells(21).Value, db1.Rows(i).Cells(17).Value, 0, getit, db1.Rows(i).Cells(19).Value, db1.Rows(i).Cells(22).Value, 0, Math.Round(getit * CDbl(db1.Rows(i).Cells(21).Value), decRen), db1.Rows(i).Cells(24).Value, db1.Rows(i).Cells(29).Value, db1.Rows(i).Cells(30).Value, db1.Rows(i).Cells(31).Value, db1.Rows(i).Cells(32).Value, db1.Rows(i).Cells(33).Value)
                        Else
                            db2.Rows.Add(db1.Rows(i).Cells(0).Value, db1.Rows(i).Cells(1).Value, db1.Rows(i).Cells(25).Value, db1.Rows(i).Cells(26).Value, db1.Rows(i).Cells(27).Value, db1.Rows(i).Cells(28).Value, db1.Rows(i).Cells(20).Value, db1.Rows(i).Cells(21).Value, db1.Rows(i).Cells(17).Value, unsobranteAJ, 0, db1.Rows(i).Cells(19).Value, db1.Rows(i).Cells(22).Value, Math.Round(unsobranteAJ * CDbl(db1.Rows(i).Cells(21).Value), decRen), 0, db1.Rows(i).Cells(24).Value, db1.Rows(i).Cells(29).Value, db1.Rows(i).Cells(30).Value, db1.Rows(i).Cells(31).Value, db1.Rows(i).Cells(32).Value, db1.Rows(i).Cells(33).Value)
                        End If
                        exex = exex + 1
                    Else
                        ' sobra counts only failed stock rows; price updates that fail are not
                        ' added to it, so the error total in the final message covers stock only.
                        sobra = sobra + 1
                        db1.Rows(i).Cells(0).Style.BackColor = Color.Red
                        db1.Rows(i).Cells(0).Style.ForeColor = Color.White
                        db1.Rows(i).Cells(1).Style.ForeColor = Color.White
                        db1.Rows(i).Cells(1).Style.BackColor = Color.Red
                        db1.Rows(i).Cells(37).Style.BackColor = Color.Red
                        db1.Rows(i).Cells(37).Style.ForeColor = Color.White
                        db1.Rows(i).Cells(37).Value = "ERROR"
                    End If
                End If
            Else
                ' Rows not marked for stock still go into db2 with zero quantities and values, so
                ' the report lists the whole grid.
                db2.Rows.Add(db1.Rows(i).Cells(0).Value, db1.Rows(i).Cells(1).Value, db1.Rows(i).Cells(25).Value, db1.Rows(i).Cells(26).Value, db1.Rows(i).Cells(27).Value, db1.Rows(i).Cells(28).Value, db1.Rows(i).Cells(20).Value, db1.Rows(i).Cells(21).Value, db1.Rows(i).Cells(17).Value, 0, 0, db1.Rows(i).Cells(19).Value, db1.Rows(i).Cells(22).Value, 0, 0, db1.Rows(i).Cells(24).Value, db1.Rows(i).Cells(29).Value, db1.Rows(i).Cells(30).Value, db1.Rows(i).Cells(31).Value, db1.Rows(i).Cells(32).Value, db1.Rows(i).Cells(33).Value)
            End If
            ' Column 36 = "1" requests a cost and price rewrite. Success sets it to 2, so the same
            ' row is not sent again on a later press. a1 is the cost from column 20, and a5 and a6
            ' are the two sale prices from columns 29 and 30, each rounded to decRen.
            If CStr(db1.Rows(i).Cells(36).Value) = "1" Then
                a1 = 0 : a5 = 0 : a7 = 0 : a6 = 0 : a4 = 0
                a3 = Val(db1.Rows(i).Cells(35).Value)
                If IsNumeric(db1.Rows(i).Cells(20).Value) = True Then a1 = Math.Round(CDbl(db1.Rows(i).Cells(20).Value), decRen)
                If IsNumeric(db1.Rows(i).Cells(29).Value) = True Then
                    a5 = Math.Round(CDbl(db1.Rows(i).Cells(29).Value), decRen)
                    ' The margin percentages are computed from prices passed through
                    ' PriceInDifMoneyUP with the code in column 35, and DevPorcent compares them
                    ' with the cost. pventa1 and pventa2 themselves are stored as the unconverted
                    ' a5 and a6, and a column that is not numeric leaves both its price and its
                    ' percentage at 0.
                    a2 = PriceInDifMoneyUP(a5, a3)
                    a7 = DevPorcent(a1, a2)
                End If
                If IsNumeric(db1.Rows(i).Cells(30).Value) = True Then
                    a6 = Math.Round(CDbl(db1.Rows(i).Cells(30).Value), decRen)
                    a4 = PriceInDifMoneyUP(a6, a3)
                    a4 = DevPorcent(a1, a4)
                End If
                susgrailin = ""
                seterror = CrearVarios("UPDATE productos SET pcosto =" & Replace(a1, ",", ".") & _
                                                  ", pventa1 =" & Replace(a5, ",", ".") & _
                                                  ", pporc1 =" & Replace(a7, ",", ".") & _
                                                  ", pventa2 =" & Replace(a6, ",", ".") & _
                                                  ", pporc2 = " & Replace(a4, ",", ".") & _
                                                  " WHERE pcode ='" & SqlText(db1.Rows(i).Cells(0).Value) & "';")
                If seterror = True Then
                    db1.Rows(i).Cells(36).Value = 2
                    falta = falta + 1
                End If
            End If
            Pb1.Value = i
        Next i
        ' The grid, with its YES, ERROR and status marks, is saved to i46.msl before the outcome
        ' is checked, so a partial run leaves a file holding the failed rows.
        Call GuardarAqui(db1, RGlobaL & Empfolder & "Data\i46.msl")
        ' The run counts as complete only when the successes equal the marked totals. For example,
        ' with 5 stock rows and 2 price changes marked, exex = 5 and falta = 2 clear the list;
        ' exex = 4 takes the partial path.
        If exex + falta = Val(lblmarcados.Text) + Val(lblchnprices.Text) Then
            MsgBox("Realizados (" & exex & ") Ajustes de Existencias y (" & falta & ") Ajustes de Precios", MsgBoxStyle.Information, "Ajustes al Inventario")
            db1.Rows.Clear()
            lbltotalreg.Text = 0
            lblmarcados.Text = 0
            lblchnprices.Text = 0
            lblexttotal.Text = 0
            lblextfalta.Text = 0
            lblexsobra.Text = 0
            lblregchange.Text = exex
            lblpriceschange.Text = falta
            If db2.Rows.Count > 0 Then
                ' db2 is saved to i47.msl before AutOreport1 runs.
                Call GuardarAqui(db2, RGlobaL & Empfolder & "Data\i47.msl")
                Call AutOreport1()
            End If
            Pb1.Value = Pb1.Maximum
            TabControl1.SelectTab(1)

            ' After a complete run the snapshot written above is deleted and suply is cleared. A
            ' failed delete is swallowed, leaving suply unchanged.
            If My.Computer.FileSystem.FileExists(RGlobaL & Empfolder & "Data\i46.msl") = True Then
                Try
                    My.Computer.FileSystem.DeleteFile(RGlobaL & Empfolder & "Data\i46.msl")
                    suply = False
                Catch ex As Exception

                End Try
            End If
        Else
            ' The counters are reduced by what succeeded, so a retry compares its own successes
            ' against only the rows still pending.
            lblmarcados.Text = Val(lblmarcados.Text) - exex
            lblchnprices.Text = Val(lblchnprices.Text) - falta
            MsgBox("No se realizaron todos los Ajustes, están marcados en Rojo con la etiqueta de ERROR", MsgBoxStyle.Exclamation, "Surgieron " & sobra & " Errores en los Ajustes al Inventario")
        End If

    End Sub
    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        RegresarAVentasToolStripMenuItem.PerformClick()
    End Sub
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        If ltrue = False Then
            MsgBox("¡Activar Programa!", MsgBoxStyle.Critical, "Activar Programa") : Exit Sub
        End If
        If db1.Rows.Count > 0 Then
            Dim preg As Int16
            preg = MsgBox("¿Desea Borrar los datos actuales de la lista?", vbQuestion + vbYesNo, "Nuevo Ajuste")
            If preg = vbNo Then Exit Sub
        End If
        MsgBox("¡Importante: No se incluirá en el listado Productos del Tipo Compuesto!", MsgBoxStyle.Exclamation, "Productos a Listar")
        ' The user must confirm before a non-empty list is replaced; BuscaporBusqueda with an
        ' empty filter and 0 then rebuilds the list.
        BuscaporBusqueda("", 0)
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtsearch.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' A match moves slrow to the found row before serieOpcionesBUsqueda runs. In either
            ' case the message is shown and Timer1 clears it on its next tick.
            If losearch(txtsearch.Text) = True Then
                lblresponde.Text = "Producto (" & txtsearch.Text & ") Encontrado ..."
                Call serieOpcionesBUsqueda()
                Timer1.Enabled = True
                txtsearch.Text = ""
            Else
                lblresponde.Text = "Producto No Existe en Listado ----->"
                Timer1.Enabled = True
                txtsearch.Text = ""
            End If
        End If
    End Sub
    ''' <summary>
    ''' An empty search text leaves the function through Exit Function, which returns the default
    ''' False. Otherwise it does a case-insensitive comparison against column 0, and slrow is set to
    ''' the first matching row only.
    ''' </summary>
    Private Function losearch(ByVal bfind As String) As Boolean
        If bfind = "" Then Exit Function
        Dim flab As Boolean
        Dim getit As Integer
        flab = False
        For getit = 0 To db1.RowCount - 1
            If UCase(db1.Item(0, getit).Value) = UCase(bfind) Then
                flab = True
                slrow = getit
                Exit For
            End If
        Next
        If flab = True Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        lblresponde.Text = ""
        Timer1.Enabled = False
    End Sub

    Private Sub BuscarPorListadoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuscarPorListadoToolStripMenuItem.Click
        If db1.Rows.Count = 0 Then Exit Sub
        ' Tag "28" and the caption tell the shared Busqueda form which caller opened it. It is
        ' only opened when the list has rows.
        Busqueda.Tag = "28"
        Busqueda.lblllamada.Text = "Ajuste por Listado"
        Busqueda.btnadd.Enabled = True
        Busqueda.Show()
    End Sub

    Private Sub TabPage1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage1.Enter
        ' dondeestoy records the active tab (0 for the working list, 1 for the applied
        ' adjustments) and the totals are recomputed on entry; ToolStripButton3 reads it to choose
        ' which grid to print.
        dondeestoy = 0
        Call Sumar_AjustesenLinea()
    End Sub

    Private Sub TabPage2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage2.Enter
        dondeestoy = 1
        Call Sumar_AjustesHistoricos()
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        ' Printing is skipped when the grid for the current tab is empty; imprimirtodos receives 0
        ' for db1 or 1 for db2.
        If dondeestoy = 0 Then
            If db1.Rows.Count = 0 Then Exit Sub
            imprimirtodos(0, True)
        Else
            If db2.Rows.Count = 0 Then Exit Sub
            imprimirtodos(1, True)
        End If
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        BuscarPorListadoToolStripMenuItem.PerformClick()
    End Sub

End Class
