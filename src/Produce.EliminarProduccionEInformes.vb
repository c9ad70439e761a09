' Handles a production's item list, its deletion and its reports. SET_CancelaProduceNew walks the
' dbcomproduce grid, undoes stock through the stock class and removes each undone row from
' produce_prd. AddProductInProd calls GetProductInProcess to refuse duplicates before inserting,
' then relists. All of them take the current production id from lblidproduce and reach the
' database through the shared connection, command, adapter and table fields or CrearVarios. The
' remaining handlers chain Enter-key focus across the entry fields, filter quantity keystrokes,
' and guard the delete, print and export buttons.
Imports MySql.Data.MySqlClient
Imports JalvaFen.modMaster
Partial Public Class Produce
    Inherits System.Windows.Forms.Form

#Region "MISC PRODUCCION"
    ''' <summary>
    ''' Returns False at once for an empty grid. Columns 0, 2, 6 and 7 give the code, quantity, kind
    ''' and product type. Rows that succeed are deleted from produce_prd even when others fail.
    ''' Example: with three rows where only the second returns 0, rows one and three are removed,
    ''' iprincipal ends at 1, the list is not reloaded and the result is False.
    ''' </summary>
    Public Function SET_CancelaProduceNew(ByVal ubica As String) As Boolean
        If dbcomproduce.RowCount = 0 Then Return False
        Dim vd As New stock
        Dim iprincipal As Integer
        iprincipal = 0
        Dim pmen As Int16
        pb1.Value = 0
        pb1.Maximum = dbcomproduce.RowCount
        For io = 0 To dbcomproduce.RowCount - 1
            pmen = 0
            ' Only rows marked "Producto" change stock; every other kind counts as succeeded.
            If dbcomproduce(6, io).Value = "Producto" Then
                If dbcomproduce(7, io).Value = "Compuesto" Then
                    ' Both stock calls receive the location text converted by DevubicaInt; the
                    ' composite call also gets a False flag.
                    pmen = vd.Des_ComBO_ProducirINI(dbcomproduce(0, io).Value, dbcomproduce(2, io).Value, DevubicaInt(ubica), False)
                Else
                    pmen = vd.Des_ProducirINI(dbcomproduce(0, io).Value, dbcomproduce(2, io).Value, DevubicaInt(ubica)) 'TRUE CUANDO SEA NORMAL
                End If
            Else
                pmen = 1 'TRUE CUANDO SEA SERVICIO O NO HAY DES
            End If
            ' Only a result of exactly 1 counts as success; any other value is counted as a
            ' failure.
            If pmen = 1 Then 'Condicion para seguir y retornar True
                ' The type from column 7 is converted by DevTipoProdINT and matched against
                ' pxcheck in the delete.
                RemoveProductsInProd(Val(lblidproduce.Text), dbcomproduce(0, io).Value, dbcomproduce(2, io).Value, DevTipoProdINT(dbcomproduce(7, io).Value))
            Else
                iprincipal = iprincipal + 1 'Condicion para no seguir y retornar False
            End If
            ' Lags one row behind the loop, so the bar is set to Maximum once the loop ends;
            ' Refresh repaints the form during the loop.
            pb1.Value = io
            Me.Refresh()
        Next
        pb1.Value = pb1.Maximum
        If iprincipal > 0 Then
            Return False
        End If
        ' Reached only when no row failed.
        ListarProductsInProcess(Val(lblidproduce.Text))
        Return True
    End Function
    ''' <summary>
    ''' True only when a produce_prd row matches code, list id and type. A failed connection or
    ''' query also returns False, so callers read an error as "not present".
    ''' </summary>
    Friend Function GetProductInProcess(ByVal unim As String, ByVal iformula As Integer, ByVal tipoprod As Integer) As Boolean
        If Not ConectaLe(Ser_localHost, User_root, Password_root, DBGlobal) Then
            Return False
        End If
        ' Reuses the form's shared command, adapter and table, so calls must not overlap.
        myData = New DataTable
        myCommand.Connection = CoN
        ' Only the code text is escaped; the two integers are concatenated directly.
        myCommand.CommandText = "select pxcode from produce_prd where pxcode='" & MySqlHelper.EscapeString(If(unim, "")) & "' and pxidlist=" & iformula & " and pxtipoprod=" & tipoprod & ";"
        myAdapter.SelectCommand = myCommand
        Try
            Dim resp As Boolean
            resp = False
            myAdapter.Fill(myData)
            If myData.Rows.Count > 0 Then
                resp = True
            End If
            ' The connection is closed on both the success and the error path.
            CN_Close(CoN)
            Return resp
        Catch expd As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Shows a warning and returns False if the same code, list and type already exist. On a
    ''' successful insert it reloads the list for fpidlist.
    ''' </summary>
    Public Function AddProductInProd(ByVal fpidlist As Integer, ByVal fpcode As String, ByVal fpproducto As String, ByVal fpqty As Double, ByVal fpmedida As Integer, ByVal fpcosto As Double, ByVal fptotalcosto As Double, ByVal fptipoprod As Integer, ByVal fpcheck As Integer) As Boolean
        Dim pre As Boolean
        pre = GetProductInProcess(fpcode, fpidlist, fptipoprod)
        If pre = True Then
            MsgBox("¡Ya existe este producto en la producción!", 48, "Producto existente en producción")
            Return False
        End If
        ' Doubles are turned into text with the current culture, so a decimal comma is swapped for
        ' a dot, e.g. 2,5 becomes 2.5 in the SQL.
        pre = CrearVarios("INSERT INTO produce_prd(pxidlist,pxcode,pxproducto,pxtipoprod,pxunidad,pxqty,pxcostouni,pxtotal,pxcheck) VALUES(" & fpidlist & ",'" & MySqlHelper.EscapeString(If(fpcode, "")) & "','" & MySqlHelper.EscapeString(If(fpproducto, "")) & "'," & fptipoprod & "," & fpmedida & "," & Replace(fpqty, ",", ".") & "," & Replace(fpcosto, ",", ".") & "," & Replace(fptotalcosto, ",", ".") & "," & fpcheck & ");")
        If pre = True Then
            ListarProductsInProcess(fpidlist)
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' The delete filters on list id, code and pxcheck; the result is whatever CrearVarios reports.
    ''' </summary>
    Public Function RemoveProductsInProd(ByVal fpidlist As Integer, ByVal fpcode As String, ByVal fpqty As Double, ByVal ftipolim As Integer) As Boolean
        Dim pre As Boolean
        pre = CrearVarios("DELETE FROM produce_prd where pxidlist=" & fpidlist & " and pxcode='" & MySqlHelper.EscapeString(If(fpcode, "")) & "' and pxcheck=" & ftipolim & ";")
        If pre = True Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Enter moves focus in order: name, quantity, start location, end location, lot, expiry date.
    ''' </summary>
    Private Sub txtnameproduce_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnameproduce.KeyPress
        If e.KeyChar = Chr(13) Then
            txtcant.Focus()
        End If
    End Sub
    Private Sub txtcant_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcant.KeyPress
        ' Units of "UNI" accept only digits, Backspace and Enter. Other units also accept a
        ' separator, first passed through Cambiadecimales. Any other key is suppressed.
        If lbltipounidad.Text = "UNI" Then
            Select Case e.KeyChar
                Case "0" To "9", ChrW(Keys.Back), ChrW(Keys.Enter)
                Case Else
                    e.KeyChar = ""
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                Case "0" To "9", ChrW(Keys.Back), ChrW(Keys.Enter), ",", "."
                Case Else
                    e.KeyChar = ""
            End Select
        End If
        ' On Enter, non-numeric text is reset to 0 and focus stays; numeric text moves on to the
        ' start location.
        If e.KeyChar = ChrW(Keys.Enter) Then
            If Not IsNumeric(txtcant.Text) Then
                txtcant.Text = 0
            Else
                cmbubicaini.Focus()
            End If
        End If
    End Sub
    Private Sub cmbubicaini_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbubicaini.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbubicafin.Focus()
        End If
    End Sub
    Private Sub cmbubicafin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbubicafin.KeyPress
        If e.KeyChar = Chr(13) Then
            txtlote.Focus()
        End If
    End Sub
    Private Sub txtlote_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtlote.KeyPress
        If e.KeyChar = Chr(13) Then
            txtfechavence.Focus()
        End If
    End Sub
    Private Sub txtfechavence_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfechavence.GotFocus
        If txtfechavence.Enabled = True Then
            txtfechavence.BackColor = Color.LightGreen
        End If
    End Sub
    ''' <summary>
    ''' Deletion is refused while editing (save enabled), with no production loaded, or when the
    ''' status shows started or finished.
    ''' </summary>
    Private Sub btnkill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnkill.Click
        If cmdsalvar.Enabled = True Then
            Exit Sub
        End If
        If Val(lblidproduce.Text) = 0 Then Exit Sub
        If lblstatusprod.Text = "Iniciada la producción" Then
            MsgBox("¡No puede eliminar una producción que ya está en proceso!", 48, "Producción en proceso")
            Exit Sub
        End If
        If lblstatusprod.Text = "Producción finalizada" Then
            MsgBox("¡No puede eliminar una producción finalizada!", 48, "Producción finalizada")
            Exit Sub
        End If
        Dim resp As Integer
        resp = MsgBox("¿Desea Eliminar esta producción (" & Val(lblidproduce.Text) & ")?", 36, "Eliminar Producción")
        If resp = vbNo Then
            Exit Sub
        End If
        ' Buttons are disabled while Seguro runs. Seguro must set HRespA to True to continue;
        ' otherwise the buttons are re-enabled.
        btnkill.Enabled = False
        btnedit.Enabled = False
        HRespA = False
        Seguro(96, "Producción a eliminar, Cod; (" & lblidproduce.Text & " " & lbldescribefinal.Text & ")")
        If HRespA = False Then
            btnkill.Enabled = True
            btnedit.Enabled = True
            Exit Sub
        End If
        ' Items are deleted only after the header delete succeeds, and the result of the item
        ' delete is not checked.
        If CrearVarios("DELETE FROM produce_list where plid=" & Val(lblidproduce.Text)) Then
            CrearVarios("DELETE FROM produce_prd where pxidlist=" & Val(lblidproduce.Text))
            limpiarAqui()
            ListarProduccionesActivas()
            MsgBox("¡Producción eliminada satisfactoriamente!", 64, "Producción Eliminada")
        Else
            MsgBox("¡Petición no realizada!", 64, "Error al Eliminar")
        End If
    End Sub
    ''' <summary>
    ''' Recalculates only while the box has focus, so text set by code leaves the total unchanged.
    ''' Example: typing 3 with lblqtyfinal at 2.5 shows 7.5; non-numeric text gives 0.
    ''' </summary>
    Private Sub txtcant_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcant.TextChanged
        If txtcant.Focused = False Then
            Exit Sub
        End If
        Dim pre As Double = 0
        If IsNumeric(txtcant.Text) = True Then
            pre = txtcant.Text
        End If
        lblproduceqtyfinal.Text = pre * lblqtyfinal.Text
    End Sub
    ''' <summary>
    ''' Each print button first checks that its grid has rows.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        If dbcomproduce.Rows.Count = 0 Then Exit Sub
        Imprimirtodos(2, True)
    End Sub
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        If cmdsalvar.Enabled = True Then
            Exit Sub
        End If
        TabControl1.SelectTab(1)
        btnnew.PerformClick()
    End Sub
    Private Sub tlinforme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlinforme.Click
        If dbhistoric.Rows.Count = 0 Then Exit Sub
        Imprimirtodos(4, False)
    End Sub
    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click
        If dbfinalpr.Rows.Count = 0 Then Exit Sub
        Imprimirtodos(3, True)
    End Sub
    ''' <summary>
    ''' The check uses dbfinalpr while db1 is the grid exported. Any exception raised by the dialog
    ''' or the export is discarded.
    ''' </summary>
    Private Sub ToolStripButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton11.Click
        If dbfinalpr.Rows.Count = 0 Then Exit Sub
        Dim sf As New SaveFileDialog
        sf.Title = "Exportar Informe "
        sf.Filter = "Archivo de Excel (*.xls) |*.xls| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If sf.ShowDialog = Windows.Forms.DialogResult.OK Then
                If ExportarReporteS(db1, Label24.Text, sf.FileName, lblprodprocc.Text) Then
                    MsgBox("¡Exportado satisfactoriamente!", 64, "Exportar")
                Else
                    MsgBox("Imposible Exportar", 48, "No Encontrado")
                End If
            End If
        Catch ex As Exception : End Try
    End Sub
    ''' <summary>
    ''' The mouse and key handlers both store the selected row in slrow1 and enable the report
    ''' button, so the report is available only after a row has been picked.
    ''' </summary>
    Private Sub dbhistoric_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dbhistoric.MouseUp
        If dbhistoric.Rows.Count = 0 Then Exit Sub
        slrow1 = dbhistoric.CurrentRow.Index
        tlinforme.Enabled = True
    End Sub
    Private Sub dbhistoric_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dbhistoric.KeyUp
        If dbhistoric.Rows.Count = 0 Then Exit Sub
        slrow1 = dbhistoric.CurrentRow.Index
        tlinforme.Enabled = True
    End Sub
    Private Sub ToolStripButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton12.Click
        ShowHelp1("producciones", "")
    End Sub
#End Region
End Class
