' Loads a supplier's purchases and expenses into a history grid with paid and outstanding amounts,
' and handles the supplier form's keyboard flow, edit and delete actions and the supplier picker
' grid. ListaHistorica opens a connection and reuses the shared myCommand, myAdapter and myData
' for two queries in sequence: purchases, then expenses. Both queries add rows to dbhistoricpay
' and accumulate into the same totals, which are then written to labels. The db1 handlers store
' the selected row index in slrow, and laccion1 reads it. slrow must therefore be set by a click
' or key press before Enter or a double-click acts on it.
Imports MySql.Data.MySqlClient
Imports System.Net.Mail
Imports System.Drawing.Text

Partial Public Class proveedor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the grid columns on every call and fills them from two sources. The filter comes
    ''' from buscar together with lblinforma.Text. Purchases are added first, then expenses, and
    ''' each row is tagged "Compra" or "Gasto" in the Origen column.
    ''' </summary>
    Private Function ListaHistorica(ByVal idproveedo As Integer, ByVal buscar As String, ByVal fecha1 As String, ByVal fecha2 As String) As Boolean
        ' If the connection cannot be opened, the function leaves before touching the grid, so the
        ' previous contents stay on screen.
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then Exit Function
        ' A new DataTable is created so that columns from an earlier call do not carry over into
        ' this fill.
        myData = New DataTable()
        myCommand.Connection = CoN
        dbhistoricpay.Columns.Clear()
        dbhistoricpay.Columns.Add(0, "Fecha")
        dbhistoricpay.Columns.Add(1, "Referencia")
        dbhistoricpay.Columns.Add(2, "Factura")
        dbhistoricpay.Columns.Add(3, "Control")
        dbhistoricpay.Columns.Add(4, "Vencimiento")
        ' The money columns include Mone in their header text, and columns 5 to 7 hold the
        ' formatted amounts added further down.
        dbhistoricpay.Columns.Add(5, "Total " + Mone.ToString())
        dbhistoricpay.Columns.Add(6, "Pagado " + Mone.ToString())
        dbhistoricpay.Columns.Add(7, "Por Pagar " + Mone.ToString())
        dbhistoricpay.Columns.Add(8, "Origen")

        dbhistoricpay.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbhistoricpay.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbhistoricpay.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbhistoricpay.Columns(1).Width = 150
        Dim query As String = ""
        Dim buscarx As String = ""
        Dim dates As String
        Dim desde As String
        Dim hasta As String
        Dim p As Integer
        Dim GranT As Double = 0
        Dim TotPagado As Double = 0
        Dim Gestructuras7 As Double
        Dim Gestructuras8 As Double

        If buscar = "Todos los Documentos" Then
            buscarx = ""
        Else
            If lblinforma.Text = "Documentos Pagados" Then
                buscarx = " and buy_pagado = buy_total"
            Else 'Documentos Pendientes
                buscarx = " and buy_pagado < buy_total"
            End If
        End If

        ' buy_fecha is compared as text, so both the column and the bounds are rearranged from
        ' dd/mm/yyyy into yyyy/mm/dd. Mid(fecha1,7,4) takes the year, Mid(fecha1,4,2) the month
        ' and Mid(fecha1,1,2) the day. With year first, BETWEEN on the strings follows calendar
        ' order.
        dates = " and CONCAT(substring(buy_fecha,7,4), '/', substring(buy_fecha,4,2), '/', substring(buy_fecha,1,2)) BETWEEN @fdesde and @fhasta"
        desde = Mid(fecha1, 7, 4) & "/" & Mid(fecha1, 4, 2) & "/" & Mid(fecha1, 1, 2)
        hasta = Mid(fecha2, 7, 4) & "/" & Mid(fecha2, 4, 2) & "/" & Mid(fecha2, 1, 2)

        ' When EF_fechas reports the alternate layout, month and day are read from positions 1 and
        ' 4 instead. The SQL expression and both bounds are switched together so they keep
        ' matching.
        If EF_fechas(fecha1) = True Then
            dates = " and CONCAT(substring(buy_fecha,7,4), '/', substring(buy_fecha,1,2), '/', substring(buy_fecha,4,2)) BETWEEN @fdesde and @fhasta"
            desde = Mid(fecha1, 7, 4) & "/" & Mid(fecha1, 1, 2) & "/" & Mid(fecha1, 4, 2)
            hasta = Mid(fecha2, 7, 4) & "/" & Mid(fecha2, 1, 2) & "/" & Mid(fecha2, 4, 2)
        End If

        ' Keeps only purchases with Buy_conforma 'Aplicada' and buy_doc '1' for this supplier.
        ' Rows are sorted descending on the raw buy_fecha text.
        myCommand.CommandText = "select buy_codigo, buy_fecha, buy_doc, buy_numerof, buy_ncontrol, buy_idprov, buy_fechavence, Buy_total, buy_pagado from lista_compras where buy_idprov ='" & idproveedo & "'" + dates + buscarx & " and Buy_conforma='Aplicada' and buy_doc ='1' order by buy_fecha Desc;"
        ' myCommand is shared, so its parameters are cleared before adding the date bounds. These
        ' same @fdesde/@fhasta values are still attached when the expense query runs later on this
        ' command.
        myCommand.Parameters.Clear()
        myCommand.Parameters.AddWithValue("@fdesde", desde)
        myCommand.Parameters.AddWithValue("@fhasta", hasta)

        myAdapter.SelectCommand = myCommand
        ' p counts documents from both queries that still have a positive balance.
        p = 0
        Try
            myAdapter.Fill(myData)
            dbhistoricpay.Rows.Clear()
            If myData.Rows.Count > 0 Then
                Dim Gest As Integer = 0
                For iG As Integer = Gest To myData.Rows.Count - 1
                    ' My_Formati with last argument 0 produces the numeric value kept in a Double,
                    ' and with 1 it produces the text shown in the grid and labels. Both go
                    ' through decTot.
                    Gestructuras7 = My_Formati(Reemplazardecimales(myData.Rows(iG)("Buy_total").ToString), decTot, 0)
                    Gestructuras8 = 0
                    Dim Gestructuras9 As Double = 0
                    ' A paid amount that is empty or not numeric counts as 0, so the whole total
                    ' shows as pending.
                    If IsNumeric(Reemplazardecimales(myData.Rows(iG)("Buy_pagado").ToString)) Then Gestructuras8 = My_Formati(Reemplazardecimales(myData.Rows(iG)("Buy_pagado").ToString), decTot, 0)
                    ' Balance = total − paid. For example, a total of 100 with 40 paid gives 60 in
                    ' "Por Pagar", and the row counts as pending.
                    Gestructuras9 = My_Formati(Gestructuras7 - Gestructuras8, decTot, 0)
                    dbhistoricpay.Rows.Add(myData.Rows.Item(iG)("buy_fecha").ToString(),
                                           myData.Rows.Item(iG)("buy_codigo").ToString(),
                                           myData.Rows.Item(iG)("buy_numerof").ToString,
                                           myData.Rows.Item(iG)("buy_ncontrol").ToString, myData.Rows.Item(iG)("buy_fechavence").ToString,
                                            My_Formati(Gestructuras7, decTot, 1),
                                           My_Formati(Gestructuras8, decTot, 1), My_Formati(Gestructuras9, decTot, 1), "Compra")

                    GranT += Gestructuras7
                    TotPagado += Gestructuras8
                    ' Pending rows get red text in the Fecha and Pagado cells and increase p.
                    ' Settled or overpaid rows, where the balance is ≤ 0, are set back to black.
                    If Gestructuras9 > 0 Then
                        p += 1
                        dbhistoricpay.Item(6, dbhistoricpay.RowCount - 1).Style.ForeColor = Color.Red
                        dbhistoricpay.Item(0, dbhistoricpay.RowCount - 1).Style.ForeColor = Color.Red
                    Else
                        dbhistoricpay.Item(6, dbhistoricpay.RowCount - 1).Style.ForeColor = Color.Black
                        dbhistoricpay.Item(0, dbhistoricpay.RowCount - 1).Style.ForeColor = Color.Black
                    End If

                    ' Compares the cash date in main.lblfecaja with the due date. A row that is
                    ' past due and still owes money is coloured light blue across the whole row.
                    ' The expense loop below has no such check.
                    If CDate(eformatTime(main.lblfecaja.Text)) > CDate(eformatTime(myData.Rows.Item(iG)("buy_fechavence").ToString)) And Gestructuras9 > 0 Then
                        ColorearUnaLinea(dbhistoricpay, dbhistoricpay.RowCount - 1, Color.LightSkyBlue)
                    End If
                Next
            End If

            'cargando los gastos
            If buscar = "Todos los Documentos" Then
                ' Repeats the status filter for expenses using gpagado and gbtotal.
                buscarx = ""
            Else
                If lblinforma.Text = "Documentos Pagados" Then
                    buscarx = " and gpagado=gbtotal"
                Else 'Documentos Pendientes
                    buscarx = " and gpagado<gbtotal"
                End If
            End If
            ' Applies the same year-first rearrangement to gfecha. desde and hasta are not
            ' recomputed because the parameters from the purchase query are reused.
            dates = " and CONCAT(substring(gfecha,7,4), '/', substring(gfecha,4,2), '/', substring(gfecha,1,2)) BETWEEN @fdesde and @fhasta"

            If EF_fechas(fecha1) = True Then
                dates = " and CONCAT(substring(gfecha,7,4), '/', substring(gfecha,1,2), '/', substring(gfecha,4,2)) BETWEEN @fdesde and @fhasta"
            End If
            ' Only the rows are cleared, so the loop below iterates just the expense rows returned
            ' by the second Fill.
            myData.Rows.Clear() 'guardo los gastos asi que borro datos de compras para cargar gastos
            ' Excludes expenses whose gnota is '1'. Otherwise the supplier match and the date and
            ' status conditions mirror the purchase query.
            myCommand.CommandText = "select gref, gfecha, gnumerof, gncontrol, gidprov, gfechavence, gbtotal, gtipo, gfiscal, gusuario, gequipo, bintro, gvarios, gpagado from lista_gastos where gidprov ='" & idproveedo & "'" + dates + buscarx & " and gnota <> '1' order by gfecha Desc;"
            myAdapter.SelectCommand = myCommand
            myAdapter.Fill(myData)
            If myData.Rows.Count > 0 Then
                Dim Gest As Integer = 0
                For iG As Integer = Gest To myData.Rows.Count - 1
                    Gestructuras7 = My_Formati(Reemplazardecimales(myData.Rows(iG)("gbtotal").ToString), decTot, 0)
                    Gestructuras8 = 0
                    Dim Gestructuras9 As Double = 0
                    If IsNumeric(Reemplazardecimales(myData.Rows(iG)("gpagado").ToString)) Then Gestructuras8 = My_Formati(Reemplazardecimales(myData.Rows(iG)("gpagado").ToString), decTot, 0)
                    Gestructuras9 = My_Formati(Gestructuras7 - Gestructuras8, decTot, 0)
                    ' The balance is computed twice with the same inputs, and the second result is
                    ' identical to the first.
                    Gestructuras9 = My_Formati(Gestructuras7 - Gestructuras8, decTot, 0)
                    dbhistoricpay.Rows.Add(myData.Rows.Item(iG)("gfecha").ToString(),
                                           myData.Rows.Item(iG)("gref").ToString(),
                                           myData.Rows.Item(iG)("gnumerof").ToString,
                                           myData.Rows.Item(iG)("gncontrol").ToString, myData.Rows.Item(iG)("gfechavence").ToString,
                                            My_Formati(Gestructuras7, decTot, 1),
                                           My_Formati(Gestructuras8, decTot, 1), My_Formati(Gestructuras9, decTot, 1), "Gasto")
                    GranT += Gestructuras7
                    TotPagado += Gestructuras8
                    ' Uses the same red/black marking and pending count as purchases, so p and
                    ' both totals combine the two sources.
                    If Gestructuras9 > 0 Then
                        p += 1
                        dbhistoricpay.Item(6, dbhistoricpay.RowCount - 1).Style.ForeColor = Color.Red
                        dbhistoricpay.Item(0, dbhistoricpay.RowCount - 1).Style.ForeColor = Color.Red
                    Else
                        dbhistoricpay.Item(6, dbhistoricpay.RowCount - 1).Style.ForeColor = Color.Black
                        dbhistoricpay.Item(0, dbhistoricpay.RowCount - 1).Style.ForeColor = Color.Black
                    End If
                Next

                CN_Close(CoN)
            End If

            ' Shows the pending document count, the grand total and the total paid across
            ' purchases and expenses.
            Label25.Text = p
            Label30.Text = My_Formati(GranT, decTot, 1)
            Label27.Text = My_Formati(TotPagado, decTot, 1)
        Catch ex As Exception
            ' Any failure in filling or converting closes the connection. The summary labels are
            ' then not updated for this call.
            CN_Close(CoN)
        End Try

    End Function

    ''' <summary>
    ''' Enter moves focus through the data fields in this order: txtrif, txtdescribe, txtdir,
    ''' txtcorreo, txttel, txtobserva, txtotros, txtvendedor, txtweb, txtimport, txtncuenta,
    ''' txtbanco, txtbancod.
    ''' </summary>
    Private Sub txtdescribe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdescribe.KeyPress
        If e.KeyChar = Chr(13) Then txtdir.Focus()
    End Sub

    Private Sub txtrif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtrif.KeyPress
        If e.KeyChar = Chr(13) Then txtdescribe.Focus()
    End Sub

    Private Sub txtdir_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdir.KeyPress
        If e.KeyChar = Chr(13) Then txtcorreo.Focus()
    End Sub

    ''' <summary>
    ''' Editing is refused while the save button is enabled or when no supplier is loaded in lblid.
    ''' HRespA is reset to False before Seguro(62) runs, and the method continues only if that call
    ''' leaves it True. Pcrea is then set to 1, save and cancel are enabled, and BloqCtrl(0) runs
    ''' before focus goes to the first field.
    ''' </summary>
    Private Sub EditarDatosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditarDatosToolStripMenuItem.Click
        If cmdsaLVAR.Enabled = True Then Exit Sub
        If lblid.Text = Nothing Then Exit Sub
        HRespA = False : Seguro(62, "")
        If HRespA = False Then Exit Sub
        Pcrea = 1
        cmdsaLVAR.Enabled = True : cmdcancel.Enabled = True
        BloqCtrl(0)
        txtrif.Focus()
    End Sub

    Private Sub EliminarProveedorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminarProveedorToolStripMenuItem.Click
        If cmdsaLVAR.Enabled = True Then Exit Sub
        If lblid.Text = Nothing Then Exit Sub
        ' A supplier with a positive debt or positive credit balance cannot be deleted. Both label
        ' texts are compared numerically.
        If lbldeuda.Text > 0 Or lblsaldo.Text > 0 Then MsgBox("¡No Puede Eliminar un Proveedor con Deuda o Saldo a Favor!", MsgBoxStyle.Exclamation, "Inconsistencia de Datos") : Exit Sub
        Dim aquest : aquest = MsgBox("¿Desea eliminar al proveedor?", MsgBoxStyle.Question + vbYesNo, "Proveedores")
        If aquest = vbNo Then Exit Sub
        ' The Seguro(8) check runs only after the user confirms the deletion, using the same
        ' HRespA reset-and-test pattern as editing.
        HRespA = False : Seguro(8, "")
        If HRespA = False Then Exit Sub
        ' The success message appears only when CrearVarios returns True, but CtrlClear(0) clears
        ' the form in either case.
        If CrearVarios("delete from proveedores where sproid ='" + lblid.Text + "';") = True Then MsgBox("¡Eliminado Satisfactoriamente!", MsgBoxStyle.Information, "Proveedores")
        CtrlClear(0)
    End Sub

    ''' <summary>
    ''' CellClick, Click and KeyDown all record the current row in slrow for laccion1. Each returns
    ''' early on an empty grid to avoid reading CurrentRow.
    ''' </summary>
    Private Sub db1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles db1.CellClick
        If db1.RowCount = 0 Then Exit Sub
        slrow = db1.CurrentRow.Index
    End Sub

    Private Sub db1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles db1.Click
        If db1.Rows.Count = 0 Then Exit Sub
        slrow = db1.CurrentRow.Index
    End Sub

    Private Sub db1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles db1.DoubleClick
        If db1.Rows.Count = 0 Then Exit Sub
        ' BeginInvoke queues laccion1 to run after this event handler returns, rather than inside
        ' it, since laccion1 may close and dispose the form.
        BeginInvoke(New MethodInvoker(AddressOf laccion1))
    End Sub

    Private Sub db1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles db1.KeyPress
        ' Enter acts on the row last stored in slrow, and calls laccion1 directly.
        If e.KeyChar = Chr(13) Then
            If db1.Rows.Count = 0 Then Exit Sub
            laccion1()
        End If
    End Sub

    Private Sub db1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles db1.KeyDown
        If db1.Rows.Count = 0 Then Exit Sub
        slrow = db1.CurrentRow.Index
    End Sub

    ''' <summary>
    ''' lblaccion.Text selects what happens to the chosen row. Mode 0 loads the supplier through
    ''' FindProvee and switches to tab 1 when it is found. Modes 1 to 7 copy cells of row slrow into
    ''' fields of another form, then close and dispose this one. Column 0 is the id and column 1 the
    ''' name in every mode. Any other value does nothing.
    ''' </summary>
    Private Sub laccion1()
        If lblaccion.Text = 0 Then
            Dim florecita : florecita = FindProvee(db1.Item(0, slrow).Value, 0)
            If florecita = True Then TabControl1.SelectTab(1)
        ElseIf lblaccion.Text = 1 Then
            ' Mode 1 fills the main supplier fields of compras from columns 1, 2 and 0.
            compras.txtprov.Text = db1.Item(1, slrow).Value : compras.txtrifprov.Text = db1.Item(2, slrow).Value
            compras.txtidprov.Text = db1.Item(0, slrow).Value : Me.Close() : Me.Dispose()
        ElseIf lblaccion.Text = 2 Then
            invent.txtprovee.Text = db1.Item(1, slrow).Value : invent.txtidprovee.Text = db1.Item(0, slrow).Value
            Me.Close() : Me.Dispose()
        ElseIf lblaccion.Text = 3 Then
            orden.txtprov.Text = db1.Item(1, slrow).Value : orden.txtrifprov.Text = db1.Item(2, slrow).Value
            ' Mode 3 copies the most data, taking columns 0, 1, 2, 3, 4 and 6 into the orden form.
            orden.txttelef.Text = db1.Item(3, slrow).Value : orden.txtidprov.Text = db1.Item(0, slrow).Value
            orden.txtdir.Text = db1.Item(4, slrow).Value
            orden.txtmail.Text = db1.Item(6, slrow).Value
            Me.Close() : Me.Dispose()
        ElseIf lblaccion.Text = 4 Then
            gastos.txtprov.Text = db1.Item(1, slrow).Value
            gastos.txtrifprov.Text = db1.Item(2, slrow).Value
            gastos.txtidprov.Text = db1.Item(0, slrow).Value
            Me.Close() : Me.Dispose()
        ElseIf lblaccion.Text = 5 Then
            ' Mode 5 fills the second supplier fields on compras (txtprovee2, lblid2), separate
            ' from those set by mode 1.
            compras.txtprovee2.Text = db1.Item(1, slrow).Value : compras.lblid2.Text = db1.Item(0, slrow).Value
            Me.Close() : Me.Dispose()
        ElseIf lblaccion.Text = 6 Then
            ' Mode 6 shows "id-name" as text on price.txtcriterio and keeps the bare id in its
            ' Tag.
            price.txtcriterio.Text = db1.Item(0, slrow).Value & "-" & db1.Item(1, slrow).Value
            price.txtcriterio.Tag = db1.Item(0, slrow).Value
            Me.Close() : Me.Dispose()
        ElseIf lblaccion.Text = 7 Then
            ' Mode 7 passes only the name and id to muebles.
            muebles.txtprovee.Text = db1.Item(1, slrow).Value
            muebles.txtidprov.Text = db1.Item(0, slrow).Value
            Me.Close() : Me.Dispose()
        End If
    End Sub

    Private Sub txttel_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttel.KeyPress
        If e.KeyChar = Chr(13) Then txtobserva.Focus()
    End Sub

    Private Sub txtcorreo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcorreo.KeyPress
        If e.KeyChar = Chr(13) Then txttel.Focus()
    End Sub

    Private Sub txtobserva_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtobserva.KeyPress
        If e.KeyChar = Chr(13) Then txtotros.Focus()
    End Sub

    Private Sub txtotros_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtotros.KeyPress
        If e.KeyChar = Chr(13) Then txtvendedor.Focus()
    End Sub

    Private Sub txtvendedor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtvendedor.KeyPress
        If e.KeyChar = Chr(13) Then txtweb.Focus()
    End Sub

    Private Sub txtweb_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtweb.KeyPress
        If e.KeyChar = Chr(13) Then txtimport.Focus()
    End Sub

    Private Sub txtimport_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtimport.KeyPress
        If e.KeyChar = Chr(13) Then txtncuenta.Focus()
    End Sub

    Private Sub txtncuenta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtncuenta.KeyPress
        If e.KeyChar = Chr(13) Then txtbanco.Focus()
    End Sub

    Private Sub txtbanco_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbanco.KeyPress
        If e.KeyChar = Chr(13) Then txtbancod.Focus()
    End Sub
End Class
